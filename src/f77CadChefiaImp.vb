' A print form that builds a Crystal Reports selection formula and then opens one of three report
' layouts. Each layout lists people filtered by the person types the user ticks in lstTpPes.
' Form_Load decides which scope options in optOpc are usable, fills the type list and prepares
' Report1. The toolbar's "IMPRIME" button then calls sImprime. That method reads the ticked types,
' the scope option, the active-only box and the layout in opRel, and combines them with the
' company code and P_CAD.P_chf's filial and lotação into the formula. opRel_Click keeps chkPagNova
' consistent with the chosen layout.
Partial Friend Class f77CadChefiaImp
	Inherits VBLibrary.VB6Form
	Dim CodPessoa As Integer
	Dim P_CodAgrupMatr As String = ""
	Dim P_TipoPessoa As String = ""
	Dim P_PesFisJur As Short
	Dim P_PesFisCadastro As Short
	Dim sLotac As String = ""
	Dim Report1 As New CRRelMgr80.CRGerenciadorRelatorios
	''' <summary>
	''' Filled by sImprime from index 1 upward, growing one slot per ticked type; index 0 stays
	''' unused. Earlier prints can leave extra slots, but only the first numSelTpPes are read.
	''' </summary>
	Dim vtTpPess() As Object
	Dim lsDtCompet As String = ""
	Dim llCompetencia As Integer
	
	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New()
		InitializeComponents()
	End Sub
	
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub InitializeComponents()
		Me.ObjectIsInitializing = True
		InitializeComponent()
		opRel = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opRel_002, opRel_000, opRel_001})
		optOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optOpc_003, optOpc_000, optOpc_001, optOpc_002})
		Me.ObjectIsInitializing = False
	End Sub
	
	Private Sub cmdDesmTodos_Click() Handles cmdDesmTodos.Click
		Dim i As Short
		
		For i = 0 To lstTpPes.ListCount - 1
			lstTpPes.Selected(i) = False
		Next 
	End Sub
	
	Private Sub sImprime()
		
		On Error GoTo L1
		
		Dim sSelect As String = ""
		Dim i As Short
		Dim numSelTpPes As Short = 0
		Dim tpPess As String = ""
		Dim pos As Short
		Dim flgTpPes As Boolean
		
		flgTpPes = True
		
		' Keeps the text before the first hyphen of each ticked item, e.g. "12-Name" gives pos 3
		' and Left(...,2) = "12". An item without a hyphen makes the length -1, which raises an
		' error handled at L1.
		For i = 0 To lstTpPes.ListCount - 1
			If lstTpPes.Selected(i) Then
				tpPess = lstTpPes.List(i)
				pos = InStr(tpPess, "-")
				tpPess = Microsoft.VisualBasic.Left(tpPess, pos - 1)
				numSelTpPes = numSelTpPes + 1
				ReDim Preserve vtTpPess(numSelTpPes)
				vtTpPess(numSelTpPes) = tpPess
			End If
		Next 
		
		' With nothing ticked, a message is shown and the method leaves before changing the cursor
		' or logging on.
		If numSelTpPes = 0 Then
			Call CR77Lib.oErr.CR_Msg(264, 16, "Crítica")
			Exit Sub
		End If
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		
		Call CR77LibRelats.CR_s77SetRPreviewDim(Report1, Me.Caption)
		
		Report1.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)
		
		If flgTpPes = True Then
			' optOpc(3) drops the company filter, so the formula starts at the candidate test.
			' Otherwise the company clause ends in AND to join it.
			If optOpc(3).Value = False Then
				sSelect = "{MATRICULA_EXTERNA.mteCodEmpresa} = '" & CR77LibLogin.HSIS.CodEmpresa & "' AND"
			End If
			
			sSelect = sSelect & " {MATRICULA_EXTERNA.mteCandidato} = 0"
			
			If chkSomenteAtivos.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
				sSelect = sSelect & " AND {MATRICULA_EXTERNA.mteUltSituacao} <> '3'"
			End If
			
			
			' optOpc(1) limits to P_chf's filial, and optOpc(2) also to its lotação. Option 0 adds
			' no scope clause.
			If optOpc(1).Value = True Then
				sSelect = sSelect & " and {MATRICULA_EXTERNA.mteNroFilial} = " & P_CAD.P_chf.NroFilial
			ElseIf optOpc(2).Value = True Then 
				sSelect = sSelect & " and {MATRICULA_EXTERNA.mteNroFilial} = " & P_CAD.P_chf.NroFilial
				sSelect = sSelect & " and {PESSOA_FUNC.pfuCodLotacao} = '" & P_CAD.P_chf.CodLotacao & "'"
			End If
			
			' Builds a Crystal "in" list. Codes "1" and "4" give " AND {PESSOA_PESS.pesTipoPessoa}
			' in ['1', '4'", and the bracket is closed below.
			For i = 1 To numSelTpPes
				If i = 1 Then
					sSelect = sSelect & " AND {PESSOA_PESS.pesTipoPessoa} in ['" & vtTpPess(i) & "'"
				Else
					sSelect = sSelect & ", '" & vtTpPess(i) & "'"
				End If
			Next 
			
			If numSelTpPes > 0 Then
				sSelect = sSelect & "]"
			End If
		Else
			If optOpc(3).Value = False Then
				If Not opRel(2).Value Then
					sSelect = "{LOTACAO_RESPONSAVEL.ltrCodEmpresa} = '" & CR77LibLogin.HSIS.CodEmpresa & "' AND"
				Else
					sSelect = "{MATRICULA_EXTERNA.mteCodEmpresa} = '" & CR77LibLogin.HSIS.CodEmpresa & "' AND"
				End If
			End If
			
			sSelect = sSelect & " {MATRICULA_EXTERNA.mteCandidato} = 0"
			
			If chkSomenteAtivos.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
				sSelect = sSelect & " AND {MATRICULA_EXTERNA.mteUltSituacao} <> '3'"
			End If
			
			If Not opRel(2).Value Then
				If optOpc(1).Value = True Then
					sSelect = sSelect & " and {LOTACAO_RESPONSAVEL.ltrNroFilial} = " & P_CAD.P_chf.NroFilial
				ElseIf optOpc(2).Value = True Then 
					sSelect = sSelect & " and {LOTACAO_RESPONSAVEL.ltrNroFilial} = " & P_CAD.P_chf.NroFilial
					sSelect = sSelect & " and {LOTACAO_RESPONSAVEL.ltrCodLotacao} = '" & P_CAD.P_chf.CodLotacao & "'"
				End If
			Else
				If optOpc(1).Value = True Then
					sSelect = sSelect & " and {MATRICULA_EXTERNA.mteNroFilial} = " & P_CAD.P_chf.NroFilial
				ElseIf optOpc(2).Value = True Then 
					sSelect = sSelect & " and {MATRICULA_EXTERNA.mteNroFilial} = " & P_CAD.P_chf.NroFilial
					sSelect = sSelect & " and {PESSOA_FUNC.pfuCodLotacao} = '" & P_CAD.P_chf.CodLotacao & "'"
				End If
			End If
			
			For i = 1 To numSelTpPes
				If i = 1 Then
					sSelect = sSelect & " AND {PESSOA_PESS.pesTipoPessoa} in ['" & vtTpPess(i) & "'"
				Else
					sSelect = sSelect & ", '" & vtTpPess(i) & "'"
				End If
			Next 
			
			If numSelTpPes > 0 Then
				sSelect = sSelect & "]"
			End If
		End If
		
		Report1.SelectionFormula = sSelect
		
		' Formulas are set by position. PagNova receives the checkbox's numeric value.
		Report1.SetFormula("QbrLot= 1", 1)
		'Sets a value for a Crystal Reports formula
		Report1.SetFormula("PagNova= " & chkPagNova.Value, 2)

		' Layouts 0, 1 and 2 map to the base names rpcchen, rpcchin and rpccho. Each name is
		' turned into a file name by CR_f76MontaNomeExterno.
		If opRel(0).Value Then
			Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rpcchen", False, 0)
		Else
			If opRel(1).Value Then
				Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rpcchin", False, 0)
			Else
				Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rpccho", False, 0)
			End If
		End If
		
		' A false result from Action(1) shows the report manager's own error code and message.
		If Not Report1.Action(1) Then
			i = CR77Lib.oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
		End If
		
' Reached both normally and through Resume L0, so the hourglass is always reset.
L0: 
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		
		Exit Sub

L1: 
		i = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Impressão", 0)
		Resume L0

	End Sub
	
	Private Sub cmdSelTodos_Click() Handles cmdSelTodos.Click
		Dim i As Short
		
		For i = 0 To lstTpPes.ListCount - 1
			lstTpPes.Selected(i) = True
		Next 
	End Sub
	
	Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
		On Error GoTo L1
		
		Dim i As Short
		
		' Keys other than "SAI" and "IMPRIME" are ignored. sImprime handles its own errors.
		Select Case button.Key
			
			Case "SAI"
				VBLibrary.VB6Methods.Unload6(Me)
			Case "IMPRIME"
				sImprime()
		End Select
		
		Exit Sub
		
L1: 
		i = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
	End Sub
	
	Private Sub Form_Load() Handles MyBase.Load
		CR77Lib.setaHelpContextID(Me)
		Me.Icon = CR77LibView.FMDI.Icon
		
		Call CR77LibView.CR_s76CenterForm(Me)
		
		' The whole-base scope is offered only when the restriction level is 0.
		If CR77Lib.oSegMgr.CR_Restricao = 0 Then
			optOpc(3).Enabled = True
		Else
			optOpc(3).Enabled = False
		End If
		
		' A filial of 0 disables both scoped options. A blank lotação disables only the one that
		' also needs it.
		If P_CAD.P_chf.NroFilial = 0 Then
			optOpc(1).Enabled = False
			optOpc(2).Enabled = False
		Else
			If Trim(P_CAD.P_chf.CodLotacao) = "" Then
				optOpc(2).Enabled = False
			End If
		End If
		
		CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
		CRTBAR1.CR_SetBarra("0000001")
		
		Call CR77Lib.oModObj.CR_sCarregaTpPessLstBox(lstTpPes, 2)
		
		' A new report manager is created and given the preview setup. sImprime repeats that setup
		' before each print.
		Report1 = New CRRelMgr80.CRGerenciadorRelatorios
		
		Call CR77LibRelats.CR_s77SetRPreviewDim(Report1, Me.Caption)
	End Sub
	
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
	End Sub
	
	''' <summary>
	''' Layout 2 forces PagNova to unchecked and locks it, so that layout always receives PagNova =
	''' 0. The other layouts re-enable the box without changing its value.
	''' </summary>
	Private Sub opRel_Click(ByRef Index As Short)
		If Index = 2 Then
			chkPagNova.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
			chkPagNova.Enabled = False
		Else
			chkPagNova.Enabled = True
		End If
	End Sub
End Class
