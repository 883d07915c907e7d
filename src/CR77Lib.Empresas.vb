Option Explicit On

Partial Module CR77Lib

	''' <summary>1 when matrículas are numbered per company (the filial is not part of a matrícula look-up).</summary>
	Public P_InsNumMatr As Short
	''' <summary>The company chosen in a screen for its person selector ("" none).</summary>
	Public I_EmprSelec As String = ""
	''' <summary>True while a screen passes the chosen company (I_EmprSelec) on to its person selector.</summary>
	Public I_AdmRecr As Boolean

	''' <summary>
	''' Fills a combo with the companies ("code - name") and selects pCodEmpresa (else the first), which
	''' raises the combo's Click. The register holds no per-user company list, so every company is listed.
	''' </summary>
	Public Sub CR_sCarregaEmpresas(ByVal pCombo As VBLibrary.VB6ComboBox, ByVal pUsuario As String, ByVal pNivel As Short, ByVal pCodEmpresa As String)
		Dim oEmp As New CREmpMgr80.CRGerenciadorEmpresas
		pCombo.Clear()
		oEmp.CR_BDConexao = CR77LibLogin.HSIS.BDConexao
		oEmp.CR_TotalSet = True
		oEmp.CR_BuscaEmpresas()
		Do While oEmp.CR_Retorno = 0
			pCombo.AddItem(oEmp.CR_CodEmpresa & " - " & oEmp.CR_RazaoSocial)
			oEmp.CR_LeProximo()
		Loop
		If pCombo.ListCount = 0 Then Exit Sub
		CR_sSetCbEmpresa(pCodEmpresa, pCombo)
		If pCombo.ListIndex = -1 Then pCombo.ListIndex = 0
	End Sub

	''' <summary>Selects the item "code - name" of company pCodEmpresa, if the combo holds it.</summary>
	Public Sub CR_sSetCbEmpresa(ByVal pCodEmpresa As String, ByVal pCombo As VBLibrary.VB6ComboBox)
		Dim i As Integer
		Dim lPos As Integer
		For i = 0 To pCombo.ListCount - 1
			lPos = InStr(pCombo.List(i), " - ")
			If lPos > 0 AndAlso Trim(Strings.Left(pCombo.List(i), lPos - 1)) = Trim(pCodEmpresa & "") Then
				pCombo.ListIndex = i
				Exit Sub
			End If
		Next
	End Sub

	''' <summary>Selects the item of filial pNroFilial ("0001" or "0001 - name"), if the combo holds it.</summary>
	Public Sub CR_sSetCbFilial(ByVal pNroFilial As Integer, ByVal pCombo As VBLibrary.VB6ComboBox)
		Dim i As Integer
		For i = 0 To pCombo.ListCount - 1
			If pCombo.List(i) <> "TODAS" AndAlso Val(pCombo.List(i)) = pNroFilial Then
				pCombo.ListIndex = i
				Exit Sub
			End If
		Next
	End Sub

	''' <summary>True when the collaborator's last situation (MATRICULA_EXTERNA) is not dismissed ("3").</summary>
	Public Function CR_f77VerificaSeColabAtivo(ByVal pCodPessoa As Integer) As Boolean
		Dim lCmd As New ADODB.Command
		lCmd.ActiveConnection = CR77LibLogin.HSIS.BDConexao
		lCmd.CommandText = "SELECT mteUltSituacao FROM MATRICULA_EXTERNA WHERE mteCodPessoa = ?"
		lCmd.Parameters.Append(lCmd.CreateParameter("p", ADODB.DataTypeEnum.adInteger, , , pCodPessoa))
		Dim lRs As ADODB.Recordset = lCmd.Execute()
		If lRs.EOF Then Return False
		Return Trim(lRs.Fields(0).Value & "") <> "3"
	End Function

End Module
