' Stand-in for CREmpMgr80, the maker's company manager: reads the company register (EMPRESA).
Namespace CREmpMgr80

    Public Class CRGerenciadorEmpresas
        Public Property CR_BDClasse As Short
        Public Property CR_BDConexao As ADODB.Connection
        Public Property CR_TotalSet As Boolean

        Private mRs As ADODB.Recordset

        Public Property CR_Retorno As Short
        Public Property CR_CodEmpresa As String = ""
        Public Property CR_RazaoSocial As String = ""

        ''' <summary>0 when the company register is empty, else the number of companies.</summary>
        Public Function CR_CadastroVazio() As Integer
            Return CInt(CR_BDConexao.Execute("SELECT COUNT(*) FROM EMPRESA").Fields(0).Value)
        End Function

        Public Sub CR_BuscaEmpresas()
            mRs = CR_BDConexao.Execute("SELECT empCodEmpresa, empRazaoSocial FROM EMPRESA ORDER BY empCodEmpresa")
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
        End Sub
    End Class

End Namespace
