' Maintains records through oSind, with a list tab (tab 0) and an edit tab (tab 1). Each toolbar
' press is routed by CRTBAR1_Clicado: it checks the user's privilege, switches tabs, clears or
' loads the fields, and saves, deletes or prints. liModoEdicao (1 insert, 0 edit) is shared by
' those steps and passed to Salva. lfLoading is raised while code fills fields, so the Change
' handlers react only to typing. Form_Load must give oSind its connection and database class
' before smostragrid reads any rows.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Friend Class f77Sindicato
    Inherits VBLibrary.VB6Form
	
	'f77Sind.cls
	
	'Gerenciador de relatório
	Dim Report1 As New CRRelMgr80.CRGerenciadorRelatorios 
	
	''' <summary>
	''' One object serves two roles. It is a cursor for the list (TpAcesso 0, MontaSet, then
	''' LeProximo until Retorno is not 0) and it also holds one record (TpAcesso 1). Its properties
	''' keep the values last read, and Salva sends whatever they hold.
	''' </summary>
	Dim oSind As New o77SindicatoNew
	''' <summary>
	''' Set to 1 by INCLUI and to 0 by EDITA and CANCELA. It is passed to Salva and chooses "Inclui"
	''' or "Edita" in the audit text.
	''' </summary>
	Dim liModoEdicao As Short
	''' <summary>
	''' True while sBuscaDados, sLimpaTela or Form_Load set field values, so the Change handlers
	''' leave the toolbar alone.
	''' </summary>
	Dim lfLoading As Boolean
	
	'Usuário possui privilégio de inclusão?
	'Esta mesma variável pode ser usada para consulta e alteração.
	Dim lsUsrPrivInd As String = ""
	
	' Variáveis para tratar o CGC
	Dim CGCFormat As String = "", cgcmask As String = ""
	
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
		MyBase.ObjectIsInitializing = True
		InitializeComponent()
		MyBase.ObjectIsInitializing = False
	End Sub
	
	''' <summary>
	''' A user change to the flag puts the toolbar in the same "2221102" state that every text
	''' Change handler uses.
	''' </summary>
	Private Sub chkHabilitado_Click() Handles chkHabilitado.Click
		
		If Not lfLoading Then
			CRTBAR1.CR_SetBarra("2221102")
		End If
		
	End Sub
	
	' Hooked to CRTBAR1.Clicado by the constructor (AddHandler), so it has no Handles clause.
	Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button)
		' Every error jumps to Trata_Erro, shows the message, then resumes at Sai_Rotina, which
		' restores the mouse pointer.
		On Error GoTo Trata_Erro
		
		Select Case button.Key
			
			Case "SAI"
				VBLibrary.VB6Methods.Unload6(Me)
				Exit Sub
				
			Case "INCLUI"
				' The insert and edit paths both require the Atualizar privilege, which
				' lsUsrPrivInd received in Form_Load. Without it nothing changes on screen.
				If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.Atualizar, 0) Then Exit Sub
				liModoEdicao = 1
				SSTab1.TabEnabled(1) = True
				SSTab1.TabCaption(1) = "Inclusão"
				SSTab1.Tab = 1
				sLimpaTela()
				txCodSind.SetFocus()
				CRTBAR1.CR_SetBarra("2222102")
				
			Case "EDITA"
				If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.Atualizar, 0) Then Exit Sub
				liModoEdicao = 0
				SSTab1.TabEnabled(1) = True
				SSTab1.TabCaption(1) = "Edição"
				SSTab1.Tab = 1
				' Loads the record whose code grid click or double click copied into txCodSind.
				' The code box is then disabled so an edit cannot change the key.
				sBuscaDados()
				txCodSind.Enabled = False
				CRTBAR1.CR_SetBarra("2222102")
				
			Case "EXCLUI"
				If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.ExcluirReg, 0) Then Exit Sub
				' Any answer other than Yes leaves the Select, and Sai_Rotina restores the
				' pointer.
				If CR77Lib.oErr.CR_Msg(12, 292, "Exclusão") <> MsgBoxResult.Yes Then Exit Select
				oSind.CodSindicato = txCodSind.Text
				oSind.Exclui()
				If oSind.Retorno = 0 Then
					CR77Lib.oAudit.CR_Registra("Cad. Sindicato/Exclui/Código: " & txCodSind.Text)
					' Pressing Cancel runs the CANCELA branch, which clears the fields and reloads
					' the grid without the deleted row.
					CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crCancel)
				End If
				
			Case "SALVA"
				' Checks run in order: code, then name, then state, and the first failure stops
				' the save. The hourglass is set only after all checks pass, so these early exits
				' leave no pointer to restore.
				If Trim(txCodSind.Text) = "" Then
					Call CR77Lib.oErr.CR_Msg(13, 64, "Crítica")
					txCodSind.SetFocus()
					Exit Sub
				ElseIf Trim(txNomeSind.Text) = "" Then
					Call CR77Lib.oErr.CR_Msg(14, 64, "Crítica")
					txNomeSind.SetFocus()
					Exit Sub
				End If
				If Trim(txEndEstado.Text) <> "" Then
					txEndEstado.Text = VB.UCase(txEndEstado.Text)
					' The state is uppercased before lookup. An unknown state (empty description)
					' blocks the save.
					If CR77Lib.oModObj.CR_fGetDescrCarac("ESTADO", txEndEstado.Text) = "" Then
						Call CR77Lib.oErr.CR_Msg(24, 64, "Crítica")
						txEndEstado.SetFocus()
						Exit Sub
					End If
				End If
				MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
				' Only this screen's fields are set; the averaging rules keep the values last read.
				With oSind
					.CodSindicato = txCodSind.Text
					.NomeSindicato = txNomeSind.Text
					' A text that does not form a valid date is stored as an empty string rather
					' than the raw masked text.
					.DataDissidio = IIf(IsDate(txeDtUltDissidio.FormattedText), txeDtUltDissidio.FormattedText, "")
					.DirigenteSindical = txDirigSind.Text
					' Val turns empty or non-numeric text into 0. For example, "" gives 0 and "12"
					' gives 12.
					.MesContribSind = Val(txMesContrib.Text)
					.EstabilLicMater = Val(txEstMater.Text)
					.EndRua = txEndRua.Text
					.EndNumero = txEndNumero.Text
					.EndComplem = txEndComplem.Text
					.EndBairro = txEndBairro.Text
					.EndCidade = txEndCidade.Text
					.EndEstado = txEndEstado.Text
					.EndCEP = CRLib80.CRBiblioteca.GetTextBoxValue(txeEndCep)
					.Telefone = txTelefone.Text
					.Ramal = txRamal.Text
					.Fax = txFax.Text
					.CGCCompleto = CRLib80.CRBiblioteca.GetTextBoxValue(txeCGC)
					.CodigoSindical = txCodSindical.Text
					.Habilitado = chkHabilitado.Value
					.Salva(liModoEdicao)
					' Retorno above 2 is shown as a message number. 0 records the audit and
					' returns to the list. 1 or 2 leave the edit tab open with no message here.
					If .Retorno > 2 Then
						Call CR77Lib.oErr.CR_Msg(.Retorno, 16, "Salva")
					ElseIf .Retorno = 0 Then
						CR77Lib.oAudit.CR_Registra("Cad. Sindicato/" & IIf(liModoEdicao = 1, "Inclui", "Edita") & "/Código: " & txCodSind.Text & "-" & txNomeSind.Text)
						CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crCancel)
					End If
				End With
				
			' Also reached programmatically after a successful save or delete. It resets mode,
			' tabs and fields, then refreshes the grid.
			Case "CANCELA"
				CRTBAR1.CR_SetBarra("1202201")
				liModoEdicao = 0
				SSTab1.Tab = 0
				SSTab1.TabCaption(1) = "..."
				SSTab1.TabEnabled(1) = False
				sLimpaTela()
				smostragrid()
				
			Case "IMPRIME"
				If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.Imprimir, 0) Then Exit Sub
				MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
				Report1.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)
				' Single quotes in the company name are doubled so the formula's quoted literal
				' stays intact. A name containing ' is sent with '' in its place.
				Report1.SetFormula("NomEmpr= '" & Replace(CR77LibLogin.HSIS.NomeEmpresa, "'", "''") & "'", 0)
				Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rpSind", False, 0)
				' Action returns False on failure, and the report manager's own code and message
				' are then displayed.
				If Not Report1.Action(1) Then Call CR77Lib.oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
				
		End Select
		
Sai_Rotina: 
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub
		
Trata_Erro: 
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
		Resume Sai_Rotina
	End Sub
	
	''' <summary>
	''' Opens the state picklist. The chosen value arrives later through PL1_Change, which also
	''' restores the pointer.
	''' </summary>
	Private Sub cmdPlist_Click() Handles cmdPList.Click
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		PL1.Indice = 0
		PL1.Tipo = 1
		PL1.Titulo = "Estados"
		PL1.Sql = "ESTADO"
		PL1.Ativa()
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
	End Sub
	
	Private Sub Form_Load() Handles MyBase.Load
		CR77Lib.setaHelpContextID(Me)
		On Error GoTo Err_Form_Load
		
		Me.Icon = CR77LibView.FMDI.Icon
		Me.Left = 45
		Me.Top = 45
		
		CRTBAR1.CR_MostraTitulo((CR77LibLogin.HSIS.MostraTituloTBar))
		CRTBAR1.CR_SetBarra("1202201")
		
		Report1 = New CRRelMgr80.CRGerenciadorRelatorios
		Call CR77LibRelats.CR_s77SetRPreviewDim(Report1, Me.Caption)
		
		lsUsrPrivInd = P_CAD.P_Priv.CadSindic
		
		SSTab1.Tab = 0
		SSTab1.TabEnabled(1) = False
		
		oSind.BD = CR77LibLogin.HSIS.BDConexao
		oSind.TipoBanco = CR77LibLogin.HSIS.BDClasse
		
		'DEFINE ABA DA PK_LIST
		PL1.DBClasse = CR77LibLogin.HSIS.BDClasse
		PL1.DBConexao = CR77LibLogin.HSIS.BDConexao
		
		grGrid.Cols = 3
		' Sizes the grid so its rows fill the visible height. For example, a height of 4600 gives
		' 4600 / 230 = 20 rows, including the header row.
		grGrid.Rows = grGrid.Height / 230
		grGrid.Row = 0
		
		'----------< Define coluna C¢digo >---------------
		grGrid.Col = 0
		grGrid.ColWidth(0) = 1200
		grGrid.FixedAlignment(0) = 4
		grGrid.Text = "Código"
		
		'----------< Define coluna DenominaćŲo >----------
		grGrid.Col = 1
		grGrid.ColWidth(1) = 5220
		grGrid.FixedAlignment(1) = 4
		grGrid.Text = "Denominação"
		
		grGrid.Col = 2
		grGrid.ColWidth(2) = 1100
		grGrid.FixedAlignment(2) = 3
		grGrid.Text = "Habilitado"
		
		' The form is shown and painted before the mask lookup and grid loading, so it is visible
		' while rows are read.
		Me.Show(0)
		VBLibrary.VB6Methods.DoEvents6()
		Me.Refresh()
		
		lfLoading = True
		' tratar a mascara do CPF / CNPJ
		If CR77Lib.oModObj.CR_fGetMascEdicao(4, "global", cgcmask, CGCFormat) > 0  Then
			Call CR77Lib.oErr.CR_Msg(30, 64, "Crítica")
			lfLoading = False
			Exit Sub
		End If
		
		txeCGC.Mask = cgcmask
		
		smostragrid()
		lfLoading = False
		Exit Sub
		
Err_Form_Load: 
		lfLoading = False
		CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Carga Sindicato")
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
	End Sub
	
	''' <summary>
	''' Rebuilds the list from scratch. Setting Rows to 1 discards earlier data, and the
	''' height-based row count is then restored. Records are written from row 1, under the header.
	''' </summary>
	Private Sub smostragrid()
		On Error GoTo Trata_Erro
		Dim N As Short
		
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		' normalmente tem 9 pixels do titulo da coluna
		' mais 1 da coluna + o contador incrementado - 1
		' por causa do +1 já

		grGrid.Rows = 1
		grGrid.Rows = grGrid.Height / 235
		With oSind
			.TpAcesso = 0 ' Somente consulta
			.MontaSet()
			N = 1
			
			' Reads until Retorno is not 0. If the first MontaSet returns nonzero, the grid stays
			' empty.
			Do While .Retorno = 0
				grGrid.Row = N
				grGrid.Col = 0
				grGrid.ColAlignment(0) = 0  ' 0 - Alinha texto ŕ esquerda
				grGrid.Text = .CodSindicato
				
				grGrid.Col = 1
				grGrid.ColAlignment(1) = 0  ' 0 - Alinha texto ŕ esquerda
				grGrid.Text = .NomeSindicato
				
				grGrid.Col = 2
				grGrid.ColAlignment(2) = 4
				' A stored 1 displays as "Não" and any other value displays as "Sim".
				grGrid.Text = IIf(.Habilitado = 1, "Não", "Sim")
				
				N = N + 1
				
				' The grid grows by one row when the next row index passes the last row. For
				' example, with 20 rows, filling row 19 makes N 20, and Rows becomes 21.
				If N > grGrid.Rows - 1 Then
					grGrid.Rows = N + 1
				End If
				
				.LeProximo()
				VBLibrary.VB6Methods.DoEvents6()
			Loop 
		End With
		
Err_Sindic: 
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub
		
Trata_Erro: 
		CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela", 0) 
		Resume Err_Sindic
	End Sub
	
	''' <summary>
	''' When the Cancel button is active (an edit is open), the user is asked first. Answer 6 (Yes)
	''' cancels the edit and sets Cancel to -1, which keeps the form open on the list. Any other
	''' answer lets the close go ahead.
	''' </summary>
	Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
		
		If CRTBAR1.CR_BotaoAtivo(CRToolBar80.crEnumTBBotoes.crCancel) Then
			If CR77Lib.oErr.CR_Msg(1, 36, "Aviso") = 6 Then
				CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crCancel)
				Cancel = -1
			End If
		End If
		
	End Sub
	
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		On Error Resume Next
		
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
	End Sub
	
	''' <summary>
	''' Only the first three characters of txCodSind are used as the key. lfLoading stays True while
	''' the fields are filled. The Err_Sindic label is reached on both the normal and the error
	''' path, so lfLoading is always cleared.
	''' </summary>
	Private Sub sBuscaDados() 
		On Error GoTo Trata_Erro
		
		lfLoading = True
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		With oSind
			.CodSindicato = VB.Left(txCodSind.Text, 3)
			.TpAcesso = 1
			.MontaSet()
			
			txCodSind.Text = .CodSindicato
			
			txeDtUltDissidio.Text = .DataDissidio
			
			txNomeSind.Text = .NomeSindicato
			txDirigSind.Text = .DirigenteSindical
			txMesContrib.Text = CStr(.MesContribSind)
			txEstMater.Text = CStr(.EstabilLicMater)
			txEndRua.Text = .EndRua
			txEndNumero.Text = .EndNumero
			txEndComplem.Text = .EndComplem
			txEndBairro.Text = .EndBairro
			txEndCidade.Text = .EndCidade
			txEndEstado.Text = .EndEstado
			txeEndCep.Text = .EndCEP
			txTelefone.Text = .Telefone
			txRamal.Text = .Ramal
			txFax.Text = .Fax
			txeCGC.Text = .CGCCompleto
			txCodSindical.Text = .CodigoSindical
			chkHabilitado.Value = .Habilitado
		End With
		
		
Err_Sindic: 
		lfLoading = False
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub
Trata_Erro: 
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 0, "Busca Sindicato", 0)
		Resume Err_Sindic
	End Sub
	
	''' <summary>
	''' A blank code cell (past the loaded records) selects toolbar state "1222201". Otherwise the
	''' code is copied for EDITA and EXCLUI, and the selection is widened across all columns.
	''' </summary>
	Private Sub grGrid_Click() Handles grGrid.Click
		
		With grGrid
			.Col = 0
			If Trim(.Text) = "" Then
				CRTBAR1.CR_SetBarra("1222201")
			Else
				txCodSind.Text = .Text
				.ColSel = .Cols - 1
				CRTBAR1.CR_SetBarra("2112101")
			End If
		End With
		
	End Sub
	
	''' <summary>
	''' A blank row triggers the Find button. A filled row copies the code and then triggers the
	''' Refresh button.
	''' </summary>
	Private Sub grGrid_DblClick() Handles grGrid.DblClick
		
		With grGrid
			.Col = 0
			If Trim(.Text) = "" Then
				CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crFind)
			Else
				txCodSind.Text = .Text
				.ColSel = .Cols - 1
				CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crRefresh)
			End If
		End With
		
	End Sub
	
	Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
		
		' Status False means nothing was picked. The pointer set by cmdPlist_Click is still
		' restored.
		If Status = False Then
			MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
			Exit Sub
		End If
		
		txEndEstado.Text = PL1.Retorno1
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		
	End Sub
	
	Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
		
		Call CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist") 
		
	End Sub
	
	''' <summary>
	''' Re-enables the code box, which EDITA disabled. lfLoading keeps the cleared fields from
	''' changing the toolbar state.
	''' </summary>
	Private Sub sLimpaTela()
		lfLoading = True 
		txCodSind.Enabled = True
		txeCGC.Text = ""
		txCodSind.Text = ""
		txeDtUltDissidio.Text = ""
		txNomeSind.Text = ""
		txDirigSind.Text = ""
		txMesContrib.Text = ""
		txEstMater.Text = ""
		txEndRua.Text = ""
		txEndNumero.Text = ""
		txEndComplem.Text = ""
		txEndBairro.Text = ""
		txEndCidade.Text = ""
		txEndEstado.Text = ""
		txeEndCep.Text = ""
		txTelefone.Text = ""
		txRamal.Text = ""
		txFax.Text = ""
		txCodSindical.Text = ""
		chkHabilitado.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
		lfLoading = False 
	End Sub
	
	''' <summary>
	''' Returning to the list tab triggers the Find button.
	''' </summary>
	Private Sub SSTab1_Click(ByRef PreviousTab As Short) Handles SSTab1.Click
		If SSTab1.Tab = 0 Then
			' chamar rotina para redesenhar o grid
			CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crFind)
		End If
	End Sub
	
	Private Sub txCodSindical_Change() Handles txCodSindical.Change
		
		If Not lfLoading Then
			CRTBAR1.CR_SetBarra("2221102")
		End If
	End Sub
	
	Private Sub txDirigSind_Change() Handles txDirigSind.Change
		
		If Not lfLoading Then
			CRTBAR1.CR_SetBarra("2221102")
		End If
		
	End Sub
	
	Private Sub txeCGC_Change() Handles txeCGC.Change
		
		If Not lfLoading Then
			CRTBAR1.CR_SetBarra("2221102")
		End If
		
	End Sub
	
	Private Sub txeDtUltDissidio_Change() Handles txeDtUltDissidio.Change
		
		If Not lfLoading Then
			CRTBAR1.CR_SetBarra("2221102")
		End If
		
	End Sub
	
	Private Sub txeEndCep_Change() Handles txeEndCep.Change
		If Not lfLoading Then
			CRTBAR1.CR_SetBarra("2221102")
		End If
	End Sub
	
	Private Sub txEndBairro_Change() Handles txEndBairro.Change
		
		If Not lfLoading Then
			CRTBAR1.CR_SetBarra("2221102")
		End If
		
	End Sub
	
	Private Sub txEndCidade_Change() Handles txEndCidade.Change
		
		If Not lfLoading Then
			CRTBAR1.CR_SetBarra("2221102")
		End If
		
	End Sub
	
	Private Sub txEndComplem_Change() Handles txEndComplem.Change
		
		If Not lfLoading Then
			CRTBAR1.CR_SetBarra("2221102")
		End If
		
	End Sub
	
	Private Sub txEndEstado_Change() Handles txEndEstado.Change
		
		If Not lfLoading Then
			CRTBAR1.CR_SetBarra("2221102")
		End If
		
	End Sub
	
	Private Sub txEndEstado_KeyDown(ByRef KeyCode As Short, ByRef Shift As Short) Handles txEndEstado.KeyDown
		' Pressing Enter (key 13) runs the same state check as SALVA, so a bad state is reported
		' before saving.
		If KeyCode = 13 And Trim(txEndEstado.Text) <> "" Then
			txEndEstado.Text = VB.UCase(txEndEstado.Text)
			If CR77Lib.oModObj.CR_fGetDescrCarac("ESTADO", txEndEstado.Text) = "" Then
				Call CR77Lib.oErr.CR_Msg(24, 64, "Crítica")
				txEndEstado.SetFocus()
			End If
		End If
		
	End Sub
	
	Private Sub txEndNumero_Change() Handles txEndNumero.Change
		If Not lfLoading Then
			CRTBAR1.CR_SetBarra("2221102")
		End If
	End Sub
	
	Private Sub txEndRua_Change() Handles txEndRua.Change
		
		If Not lfLoading Then
			CRTBAR1.CR_SetBarra("2221102")
		End If
		
	End Sub
	
	Private Sub txEstMater_Change() Handles txEstMater.Change
		
		If Not lfLoading Then
			CRTBAR1.CR_SetBarra("2221102")
		End If
		
	End Sub
	
	Private Sub txFax_Change() Handles txFax.Change
		
		If Not lfLoading Then
			CRTBAR1.CR_SetBarra("2221102")
		End If
		
	End Sub
	
	Private Sub txMesContrib_Change() Handles txMesContrib.Change
		
		If Not lfLoading Then
			CRTBAR1.CR_SetBarra("2221102")
		End If
		
	End Sub
	
	Private Sub txMesContrib_KeyPress(ByRef KeyAscii As Short) Handles txMesContrib.KeyPress
		
		' Only the digits 0 to 9 (codes 48 to 57) and backspace (code 8) pass without a beep.
		If (KeyAscii < 48 Or KeyAscii > 57) And KeyAscii <> 8 Then
			Beep()
			Beep()
			' Setting KeyAscii to 0 discards the rejected key, so it never reaches the box.
			KeyAscii = 0
		End If
		
	End Sub
	
	Private Sub txNomeSind_Change() Handles txNomeSind.Change
		
		If Not lfLoading Then
			CRTBAR1.CR_SetBarra("2221102")
		End If
		
	End Sub
	
	Private Sub txRamal_Change() Handles txRamal.Change
		
		If Not lfLoading Then
			CRTBAR1.CR_SetBarra("2221102")
		End If
		
	End Sub
	
	Private Sub txTelefone_Change() Handles txTelefone.Change
		
		If Not lfLoading Then
			CRTBAR1.CR_SetBarra("2221102")
		End If
		
	End Sub
End Class
