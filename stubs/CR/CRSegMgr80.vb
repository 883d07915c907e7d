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

    ''' <summary>Positions (from 1) in a privilege string of "1"/"0" flags.</summary>
    Public Enum crEnumPrivilegios
        crPermissaoLeitura = 1
        crIncluir = 2
        crEditar = 3
        crExcluir = 4
        crImprimir = 5
        critem = 6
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

End Namespace
