Option Explicit On

Partial Module CR77Lib

	Public Structure TD_Modulo
		Dim Nome As String
	End Structure

	Public oModObj As CRLib80.CRModObj
	Public oLib As CRLib80.CRBiblioteca
	Public oSQL As CRSql80.CRSql
	Public oAudit As CRAudit80.CRAuditoria
	Public oFAD As CRLib80.CRFAD
	Public oSegMgr As CRSegMgr80.CRGerenciadorSeguranca
	Public CR_oRegConexao As CRCnxMgr80.CRRegConexao

	''' <summary>
	''' True when the privilege string pPriv grants pTipo (the flag at that position is "1"), or the
	''' user's level is 0. A refusal is shown unless pSilencio is 1.
	''' </summary>
	Public Function CR_f76ChecaUsrPriv(ByVal pPriv As String, ByVal pTipo As Integer, ByVal pSilencio As Short) As Boolean
		If CR77LibLogin.HSIS.UsrNivel = 0 Then Return True
		If Mid(pPriv & "", pTipo, 1) = "1" Then Return True
		If pSilencio <> 1 Then VBLibrary.VB6Methods.MsgBox6("Usuário sem privilégio para esta operação!", MsgBoxStyle.Exclamation, "Privilégio")
		Return False
	End Function

	''' <summary>The module numbered pNroModulo in the suite's catalogue (SIS_MODULO).</summary>
	Public Function CR_vModulo(ByVal pNroModulo As Short) As TD_Modulo
		Dim lCmd As New ADODB.Command
		lCmd.ActiveConnection = CR77LibLogin.HSIS.BDConexao
		lCmd.CommandText = "SELECT Nome FROM SIS_MODULO WHERE NroModulo = ?"
		lCmd.Parameters.Append(lCmd.CreateParameter("m", ADODB.DataTypeEnum.adInteger, , , CInt(pNroModulo)))
		Dim lRs As ADODB.Recordset = lCmd.Execute()
		CR_vModulo.Nome = If(lRs.EOF, "", CStr(lRs.Fields(0).Value))
	End Function

	''' <summary>True when the table exists and, unless pColuna is "*", has that column.</summary>
	Public Function f77ExisteColunaTabela(ByVal pTabela As String, ByVal pColuna As String) As Boolean
		Dim lCmd As New ADODB.Command
		lCmd.ActiveConnection = CR77LibLogin.HSIS.BDConexao
		lCmd.CommandText = "SELECT COUNT(*) FROM information_schema.columns WHERE LOWER(table_name) = LOWER(?) AND (? = '*' OR LOWER(column_name) = LOWER(?))"
		lCmd.Parameters.Append(lCmd.CreateParameter("t", ADODB.DataTypeEnum.adVarChar, , , pTabela))
		lCmd.Parameters.Append(lCmd.CreateParameter("c", ADODB.DataTypeEnum.adVarChar, , , pColuna))
		lCmd.Parameters.Append(lCmd.CreateParameter("c2", ADODB.DataTypeEnum.adVarChar, , , pColuna))
		Return CInt(lCmd.Execute().Fields(0).Value) > 0
	End Function

End Module
