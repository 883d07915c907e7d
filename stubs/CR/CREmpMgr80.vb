' Stand-in for CREmpMgr80, the maker's company manager: the company register in the table EMPRESA
' (search, read next, save, empty-register check, logo, holding, activation key).
Namespace CREmpMgr80

    Public Class CRGerenciadorEmpresas
        Public Property CR_BDClasse As Short
        Public Property CR_BDConexao As ADODB.Connection
        ''' <summary>True: CR_BuscaEmpresas reads every company; False: only CR_CodEmpresa.</summary>
        Public Property CR_TotalSet As Boolean
        Public Property CR_NroEstacao As String = ""
        Public Property CR_TempPath As String = ""

        Public Property CR_Retorno As Short
        Public Property CR_CodEmpresa As String = ""
        Public Property CR_RazaoSocial As String = ""
        Public Property CR_NomeFantasia As String = ""
        Public Property CR_TipoEmpresa As String = ""
        Public Property CR_CodEmpresaHolding As String = ""
        Public Property CR_ChaveAtivacao As Integer

        Private mRs As ADODB.Recordset

        Private Function Comando(ByVal pSql As String, ParamArray pValores() As Object) As ADODB.Command
            Dim lCmd As New ADODB.Command
            lCmd.ActiveConnection = CR_BDConexao
            lCmd.CommandText = pSql
            For Each lValor As Object In pValores
                lCmd.Parameters.Append(lCmd.CreateParameter("", If(TypeOf lValor Is Byte(), ADODB.DataTypeEnum.adLongVarBinary, ADODB.DataTypeEnum.adVarChar), , , lValor))
            Next
            Return lCmd
        End Function

        ''' <summary>0 when the company register is empty, else the number of companies.</summary>
        Public Function CR_CadastroVazio() As Integer
            Return CInt(CR_BDConexao.Execute("SELECT COUNT(*) FROM EMPRESA").Fields(0).Value)
        End Function

        Public Sub CR_BuscaEmpresas()
            Const lCampos As String = "SELECT empCodEmpresa, empRazaoSocial, empNomeFantasia, empTipoEmpresa, empCodEmpresaHolding, empChaveAtivacao FROM EMPRESA"
            If CR_TotalSet Then
                mRs = CR_BDConexao.Execute(lCampos & " ORDER BY empCodEmpresa")
            Else
                mRs = Comando(lCampos & " WHERE empCodEmpresa = ?", CR_CodEmpresa).Execute()
            End If
            MoveDados()
        End Sub

        Public Sub CR_LeProximo()
            mRs.MoveNext()
            MoveDados()
        End Sub

        Private Sub MoveDados()
            If mRs.EOF Then
                CR_Retorno = 1
                Return
            End If
            CR_Retorno = 0
            CR_CodEmpresa = Trim(CStr(mRs.Fields("empCodEmpresa").Value))
            CR_RazaoSocial = Trim(CStr(mRs.Fields("empRazaoSocial").Value & ""))
            CR_NomeFantasia = Trim(CStr(mRs.Fields("empNomeFantasia").Value & ""))
            CR_TipoEmpresa = Trim(CStr(mRs.Fields("empTipoEmpresa").Value & ""))
            CR_CodEmpresaHolding = Trim(CStr(mRs.Fields("empCodEmpresaHolding").Value & ""))
            CR_ChaveAtivacao = CInt(Val(mRs.Fields("empChaveAtivacao").Value & ""))
        End Sub

        ''' <summary>Saves the company: pModo 1 inserts, else updates. CR_Retorno 0 on success.</summary>
        Public Sub CR_Salva(ByVal pModo As Short)
            Try
                If pModo = 1 Then
                    Comando("INSERT INTO EMPRESA (empRazaoSocial, empNomeFantasia, empTipoEmpresa, empCodEmpresaHolding, empChaveAtivacao, empCodEmpresa) VALUES (?, ?, ?, ?, ?, ?)",
                            CR_RazaoSocial, CR_NomeFantasia, CR_TipoEmpresa, CR_CodEmpresaHolding, CStr(CR_ChaveAtivacao), CR_CodEmpresa).Execute()
                Else
                    Comando("UPDATE EMPRESA SET empRazaoSocial = ?, empNomeFantasia = ?, empTipoEmpresa = ?, empCodEmpresaHolding = ?, empChaveAtivacao = ? WHERE empCodEmpresa = ?",
                            CR_RazaoSocial, CR_NomeFantasia, CR_TipoEmpresa, CR_CodEmpresaHolding, CStr(CR_ChaveAtivacao), CR_CodEmpresa).Execute()
                End If
                CR_Retorno = 0
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Empresas")
                CR_Retorno = 2
            End Try
        End Sub

        Public Sub CR_AlteraChaveAtivacao(ByVal pChave As Integer)
            CR_ChaveAtivacao = pChave
            Comando("UPDATE EMPRESA SET empChaveAtivacao = ? WHERE empCodEmpresa = ?", CStr(pChave), CR_CodEmpresa).Execute()
        End Sub

        ''' <summary>Stores the picture file as the company's logo; True on success.</summary>
        Public Function CR_InsereLogotipo(ByVal pArquivo As String) As Boolean
            Comando("UPDATE EMPRESA SET empLogotipo = ? WHERE empCodEmpresa = ?", System.IO.File.ReadAllBytes(pArquivo), CR_CodEmpresa).Execute()
            Return True
        End Function

        ''' <summary>Writes the company's logo to a file in CR_TempPath and returns its path; "" when it has none.</summary>
        Public Function CR_BuscaLogotipo() As String
            Dim lRs As ADODB.Recordset = Comando("SELECT empLogotipo FROM EMPRESA WHERE empCodEmpresa = ?", CR_CodEmpresa).Execute()
            If lRs.EOF OrElse IsDBNull(lRs.Fields(0).Value) Then Return ""
            Dim lArquivo As String = System.IO.Path.Combine(If(CR_TempPath <> "", CR_TempPath, System.IO.Path.GetTempPath()), "Logo" & CR_NroEstacao & ".img")
            System.IO.File.WriteAllBytes(lArquivo, CType(lRs.Fields(0).Value, Byte()))
            Return lArquivo
        End Function

        ''' <summary>1 when the register does not have exactly one holding (a company that is its own holding), else 0.</summary>
        Public Function CR_HoldingUnica() As Short
            Dim lQtde As Integer = CInt(CR_BDConexao.Execute("SELECT COUNT(*) FROM EMPRESA WHERE empCodEmpresa = empCodEmpresaHolding").Fields(0).Value)
            Return CShort(If(lQtde = 1, 0, 1))
        End Function
    End Class

End Namespace
