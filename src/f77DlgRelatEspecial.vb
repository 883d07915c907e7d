Option Strict Off
Option Explicit On

''' <summary>Relatórios > Especiais: the module's special reports, the chosen one requested from the report engine.</summary>
Friend Class f77DlgRelatEspecial
	Inherits VBLibrary.VB6Form

	Private Report1 As CRRelMgr80.CRGerenciadorRelatorios
	''' <summary>
	''' File names, kept in the same order as the list items, so list index i selects lsArquivos(i).
	''' </summary>
	Private lsArquivos As New List(Of String)

	Private Sub Form_Load() Handles MyBase.Load
		Me.Icon = CR77LibView.FMDI.Icon
		Report1 = New CRRelMgr80.CRGerenciadorRelatorios
		CR77LibRelats.CR_s77SetRPreviewDim(Report1, Me.Caption)
		Dim lCmd As New ADODB.Command
		lCmd.ActiveConnection = HSIS.BDConexao
		lCmd.CommandText = "SELECT Descricao, Arquivo FROM SIS_RELATORIO_ESPECIAL WHERE NroModulo = ? ORDER BY Descricao"
		' The module number is passed as a parameter, not joined into the SQL text.
		lCmd.Parameters.Append(lCmd.CreateParameter("m", ADODB.DataTypeEnum.adInteger, , , CInt(HSIS.NroModulo)))
		Dim lRs As ADODB.Recordset = lCmd.Execute()
		Do While Not lRs.EOF
			' Appending an empty string turns a null field into text before Trim.
			lstRelatorios.AddItem(Trim(lRs.Fields("Descricao").Value & ""))
			lsArquivos.Add(Trim(lRs.Fields("Arquivo").Value & ""))
			lRs.MoveNext()
		Loop
		' The first report is preselected; with no rows, printing stays disabled.
		If lstRelatorios.ListCount > 0 Then lstRelatorios.ListIndex = 0
		cmdImprime.Enabled = lstRelatorios.ListCount > 0
	End Sub

	Private Sub cmdImprime_Click() Handles cmdImprime.Click
		If lstRelatorios.ListIndex < 0 Then Exit Sub
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		Report1.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)
		' Quotes in the company name are doubled so it stays one formula literal.
		Report1.SetFormula("NomEmpr= '" & Replace(HSIS.NomeEmpresa, "'", "''") & "'", 0)
		Report1.SelectionFormula = "{EMPRESA.EMPCODEMPRESA} = '" & HSIS.CodEmpresa & "'"
		' The selected list index picks the matching file name, relying on the order set at load.
		Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno(lsArquivos(lstRelatorios.ListIndex), True, 0)
		' When Action(1) returns False, the engine's error code and message are shown.
		If Not Report1.Action(1) Then CR77Lib.oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
	End Sub

	Private Sub cmdFecha_Click() Handles cmdFecha.Click
		VBLibrary.VB6Methods.Unload6(Me)
	End Sub

End Class
