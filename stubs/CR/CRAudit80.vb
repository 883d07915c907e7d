' Stand-in for CRAudit80, the maker's audit trail: records each event in the table AUDITORIA.
Namespace CRAudit80

    Public Class CRAuditoria
        Public Property CR_aConexao As ADODB.Connection
        Public Property CR_aCodEmpresa As String = ""
        Public Property CR_aNroModulo As Short
        Public Property CR_aUserID As String = ""
        Public Property CR_aAtiva As Boolean = True

        Public Sub CR_Registra(ByVal pTexto As String)
            If Not CR_aAtiva OrElse CR_aConexao Is Nothing Then Return
            Dim lCmd As New ADODB.Command
            lCmd.ActiveConnection = CR_aConexao
            lCmd.CommandText = "INSERT INTO AUDITORIA (DataHora, CodUsuario, CodEmpresa, NroModulo, Texto) VALUES (CURRENT_TIMESTAMP, ?, ?, ?, ?)"
            lCmd.Parameters.Append(lCmd.CreateParameter("u", ADODB.DataTypeEnum.adVarChar, , , CR_aUserID))
            lCmd.Parameters.Append(lCmd.CreateParameter("e", ADODB.DataTypeEnum.adVarChar, , , CR_aCodEmpresa))
            lCmd.Parameters.Append(lCmd.CreateParameter("m", ADODB.DataTypeEnum.adInteger, , , CInt(CR_aNroModulo)))
            lCmd.Parameters.Append(lCmd.CreateParameter("t", ADODB.DataTypeEnum.adVarChar, , , pTexto))
            lCmd.Execute()
        End Sub
    End Class

End Namespace
