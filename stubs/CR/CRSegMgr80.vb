' Stand-in for CRSegMgr80, the maker's security manager: the privileges each user holds on the
' resources of a module, read from the table SEG_RECURSO (CodUsuario, NroModulo, ItemID, Privilegio).
Namespace CRSegMgr80

    Public Enum crEnumModoBusca
        crGetFirst = 0
        crGetNext = 1
    End Enum

    Public Enum crEnumRetorno
        crOK = 0
        crEOF = 1
        crFAIL = 2
    End Enum

    ''' <summary>Positions (from 1) in a privilege string of "1"/"0" flags: read, include, edit, delete, print, export, all items, item, translate.</summary>
    Public Enum crEnumPrivilegios
        crPermissaoLeitura = 1
        CRPrivConsulta = 1
        cadDetalhar = 1
        crIncluir = 2
        crINCLUI = 2
        crPriv_Inclui = 2
        crPrivInclui = 2
        crPrivIncluir = 2
        crPrivInclusao = 2
        Inclui = 2
        priInclui = 2
        crEditar = 3
        crAlteracao = 3
        crPrivALTERA = 3
        crPrivAlteracao = 3
        crPrivAlterar = 3
        CRPrivEditar = 3
        PrivAlterar = 3
        Atualizar = 3
        crPrivAtualiza = 3
        crGravar = 3
        crPrivSalva = 3
        crExcluir = 4
        cadExcluir = 4
        crEXCLUI = 4
        CRPRIV_EXCLUI = 4
        crPrivExclui = 4
        CRPrivExcluir = 4
        crPrivExclusao = 4
        ExcluirReg = 4
        priExclui = 4
        PrivExcluir = 4
        crImprimir = 5
        crIMPRIME = 5
        CRPRIV_IMPRIME = 5
        crPrivImprime = 5
        CRPrivImprimir = 5
        Imprime = 5
        Imprimir = 5
        priImprime = 5
        crPrivExportar = 6
        crETAcessAll = 7
        msTraduz = 9
    End Enum

    Public Class CRGerenciadorSeguranca
        Friend Shared Conexao As ADODB.Connection

        Public Property CR_Conexao As ADODB.Connection
            Get
                Return Conexao
            End Get
            Set(value As ADODB.Connection)
                Conexao = value
            End Set
        End Property

        ''' <summary>The data restriction of the user: 0, none (all companies may be seen).</summary>
        Public ReadOnly Property CR_Restricao As Short
            Get
                Return 0
            End Get
        End Property

        ''' <summary>The kind of data restriction the user has on a company: 0, none.</summary>
        Public Function CR_TipoRestricao(ByVal pCodEmpresa As String) As Short
            Return 0
        End Function
    End Class

    Public Class RecursoSistema
        Public Property CustomID As String = ""
        Public Property NroModulo As Short
        Public Property CodUsuario As String = ""
        Public Property Retorno As crEnumRetorno
        Public Property ItemID As String = ""
        Public Property PrivilegioIndividual As String = ""

        Private mRs As ADODB.Recordset

        Public Sub BuscaRecurso(ByVal pModo As crEnumModoBusca)
            Try
                Dim lCmd As New ADODB.Command
                lCmd.ActiveConnection = CRGerenciadorSeguranca.Conexao
                lCmd.CommandText = "SELECT ItemID, Privilegio FROM SEG_RECURSO WHERE CodUsuario = ? AND NroModulo = ? ORDER BY ItemID"
                lCmd.Parameters.Append(lCmd.CreateParameter("u", ADODB.DataTypeEnum.adVarChar, , , CodUsuario))
                lCmd.Parameters.Append(lCmd.CreateParameter("m", ADODB.DataTypeEnum.adInteger, , , CInt(NroModulo)))
                mRs = lCmd.Execute()
                MoveDados()
            Catch ex As Exception
                Retorno = crEnumRetorno.crFAIL
            End Try
        End Sub

        Public Sub BuscaProximo(ByVal pModo As crEnumModoBusca)
            mRs.MoveNext()
            MoveDados()
        End Sub

        Private Sub MoveDados()
            If mRs.EOF Then
                Retorno = crEnumRetorno.crEOF
                Return
            End If
            Retorno = crEnumRetorno.crOK
            ItemID = Trim(CStr(mRs.Fields("ItemID").Value))
            PrivilegioIndividual = Trim(CStr(mRs.Fields("Privilegio").Value & ""))
        End Sub
    End Class

    ''' <summary>A user of the suite and the profiles given to it (table SEG_USUARIO_PERFIL).</summary>
    Public Class Usuario
        Public Property Codigo As String = ""
        Public Property CodPerfil As String = ""
        Public Property Retorno As Short

        Private mRs As ADODB.Recordset

        Public Sub BuscaPerfil(ByVal pTodos As Boolean)
            Dim lCmd As New ADODB.Command
            lCmd.ActiveConnection = CRGerenciadorSeguranca.Conexao
            lCmd.CommandText = "SELECT CodPerfil FROM SEG_USUARIO_PERFIL WHERE CodUsuario = ? ORDER BY CodPerfil"
            lCmd.Parameters.Append(lCmd.CreateParameter("u", ADODB.DataTypeEnum.adVarChar, , , Codigo))
            mRs = lCmd.Execute()
            MoveDados()
        End Sub

        Public Sub BuscaProximoPerfil()
            mRs.MoveNext()
            MoveDados()
        End Sub

        Private Sub MoveDados()
            Retorno = CShort(If(mRs.EOF, 1, 0))
            If Retorno = 0 Then CodPerfil = Trim(CStr(mRs.Fields("CodPerfil").Value))
        End Sub
    End Class

    ''' <summary>The profiles of the suite (table SEG_PERFIL).</summary>
    Public Class Perfil
        Public Property Codigo As String = ""
        Public Property Retorno As Short

        Private mRs As ADODB.Recordset

        Public Sub Busca(ByVal pTodos As Boolean)
            mRs = CRGerenciadorSeguranca.Conexao.Execute("SELECT CodPerfil FROM SEG_PERFIL ORDER BY CodPerfil")
            MoveDados()
        End Sub

        Public Sub LeProximo()
            mRs.MoveNext()
            MoveDados()
        End Sub

        Private Sub MoveDados()
            Retorno = CShort(If(mRs.EOF, 1, 0))
            If Retorno = 0 Then Codigo = Trim(CStr(mRs.Fields("CodPerfil").Value))
        End Sub
    End Class

End Namespace

''' <summary>The security library's privilege positions that the program uses unqualified.</summary>
Public Module CRPrivilegiosConstantes
    Public Const PRIV_INCLUI As Integer = CRSegMgr80.crEnumPrivilegios.crIncluir
    Public Const PRIV_EXCLUI As Integer = CRSegMgr80.crEnumPrivilegios.crExcluir
    Public Const PRIV_IMPRIME As Integer = CRSegMgr80.crEnumPrivilegios.crImprimir
    Public Const crPrivEdicao As Short = CRSegMgr80.crEnumPrivilegios.crPrivAlteracao
    Public Const crPrivExclusao As Short = CRSegMgr80.crEnumPrivilegios.crPrivExclusao
End Module
