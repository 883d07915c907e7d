' Stand-in for CROpcMgr80, the maker's module-options manager: reads the options of the current
' module from the table OPCAO_MODULO (NroModulo, NroOpcao, Valor).
Namespace CROpcMgr80

    Public Class CRGerenciadorOpcoes
        Public Property CR_Conexao As ADODB.Connection
        Public Property CR_NroModulo As Short
        Public Property CR_NomeModulo As String = ""
        Public Property CR_ClasseBD As Short
        Public Property CR_UserNivel As Short
        Public Property CR_NomeComputador As String = ""
        Public Property CR_UserID As String = ""
        Public Property CR_AuditAtiva As Boolean

        Public Function CR_Inicializa() As Boolean
            Return CR_Conexao IsNot Nothing
        End Function

        ''' <summary>The value of option pNroOpcao of the current module, "" when unset.</summary>
        Public Function CR_GetValorOpcao(ByVal pNroOpcao As Short) As String
            Return OpcaoModulo.Valor(CR_Conexao, CR_NroModulo, pNroOpcao)
        End Function
    End Class

    Public Module OpcaoModulo
        Public Function Valor(ByVal pCn As ADODB.Connection, ByVal pModulo As Integer, ByVal pOpcao As Integer) As String
            Dim lCmd As New ADODB.Command
            lCmd.ActiveConnection = pCn
            lCmd.CommandText = "SELECT Valor FROM OPCAO_MODULO WHERE NroModulo = ? AND NroOpcao = ?"
            lCmd.Parameters.Append(lCmd.CreateParameter("m", ADODB.DataTypeEnum.adInteger, , , pModulo))
            lCmd.Parameters.Append(lCmd.CreateParameter("o", ADODB.DataTypeEnum.adInteger, , , pOpcao))
            Dim lRs As ADODB.Recordset = lCmd.Execute()
            If lRs.EOF OrElse IsDBNull(lRs.Fields(0).Value) Then Return ""
            Return CStr(lRs.Fields(0).Value)
        End Function
    End Module

End Namespace
