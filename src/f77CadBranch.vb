' Maintains the branch records of company "000" on a form. A grid lists every branch, and clicking
' a row loads that branch into editable fields. Toolbar keys drive include, edit, delete, save,
' cancel and print. All data goes through oCadBranch: callers set CodEmpresa, CodBranch and
' TotalSet, call MontaSet, read properties while Retorno is 0 and call LeProximo to move on. Three
' shared fields coordinate this. lfLoading stops programmatic field fills from changing the
' toolbar, lfBuscandoGrid blocks grid clicks while the grid is filling, and lfModoEdicao tells
' Salva whether to insert or update. Form_Load must assign the database connection before the
' first grid load.
Option Explicit On
Imports VBRUN = VBLibrary.VBRUN

Friend Class f77CadBranch
	Inherits VBLibrary.VB6Form
	'=========================================================
	'Declaração da variável para os Relatórios
	'=========================================================
	Private Report1 As New CRRelMgr80.CRGerenciadorRelatorios ' Nome dado ao componente
	' Objeto da classe o77CadBranch
	Private oCadBranch As New o77CadBranch

	'=========================================================
	'/// Variaveis de Trabalho
	'=========================================================
	Private lfModoEdicao As Short '// Controla o Modo de Edição
	''' <summary>
	''' While True, every field Change handler leaves the toolbar alone. Form_Load, grFilial_Click
	''' and sLimpaTela set it before filling fields. sLimpaTela clears it, and sMostraBranch clears
	''' it only when the record was found.
	''' </summary>
	Private lfLoading As Boolean '// Controla quando esta carregando dados no grid
	''' <summary>
	''' sBuscaBranch calls DoEvents after each row, so grid clicks can run mid-fill. grFilial_Click
	''' returns at once while this is True.
	''' </summary>
	Private lfBuscandoGrid As Boolean '// True enquanto sBuscaBranch preenche o grid
	''' <summary>
	''' Passed to CR_f76ChecaUsrPriv by every privileged toolbar action. Form_Load sets it to empty.
	''' </summary>
	Private lsUsrPrivInd As String = ""
	''' <summary>
	''' Used only as the title of the error message shown by Form_Load.
	''' </summary>
	Private tabela As String = ""
	Private Sql As String = ""


	'=========================================================
	'Busca todas as Branchs da Empresa
	'=========================================================
	Private Sub sBuscaBranch()
		'Inicializa o Grid
		Dim lnLin As Short

		On Error GoTo SysErro
		MousePointer = VBRUN.MousePointerConstants.vbHourglass
		lfBuscandoGrid = True

		' Dropping to one row discards all old data rows and keeps only the header. The grid is
		' then padded to fill its height: a height of 2300 gives CInt(2300 / 230) = 10 rows.
		With grFilial
			.Rows = 1
			.Rows = CInt(.Height / 230)

			'Atribui valores para se o conjunto de Branchs
			With oCadBranch
				.CodEmpresa = "000"
				' TotalSet True makes MontaSet open every branch of the company. sMostraBranch
				' sets it False to fetch one code.
				.TotalSet = True
				.MontaSet()

				'Passar os dados para o Grid
				lnLin = 1
				' Each pass reads the current record from oCadBranch's properties. Any nonzero
				' Retorno ends the loop, so an empty set leaves the padded grid blank.
				Do While .Retorno = 0
					With grFilial
						.Row = CInt(lnLin)
						.Col = 0
						.ColAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom 'center
						.Text = CStr(oCadBranch.CodBranch)
						.Col = 1
						.ColAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
						.Text = oCadBranch.Descricao
						.Col = 2
						.ColAlignment(2) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom 'center
						' Habilitado equal to 1 is shown as "Não" and any other value as "Sim".
						.Text = If(oCadBranch.Habilitado = 1, "Não", "Sim")

						lnLin = lnLin + 1
						' Keeps a row ready for the next write. With 10 rows (0 to 9), writing row
						' 9 makes lnLin 10 > 9, so Rows becomes 11.
						If lnLin > .Rows - 1 Then .Rows = lnLin + 1
					End With
					.LeProximo()
					' Lets the form repaint and process input during long loads, which is why
					' lfBuscandoGrid exists.
					VBLibrary.VB6Methods.DoEvents6()
				Loop
			End With
		End With

' Both the normal end and the error path pass here, so the busy flag and the pointer are reset
' either way.
SysSai:
		lfBuscandoGrid = False
		MousePointer = VBRUN.MousePointerConstants.vbDefault
		Exit Sub

SysErro:
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, System.Windows.Forms.MessageBoxIcon.Error, "Exibição da Tela", 0)
		Resume SysSai
	End Sub


	'=========================================================
	'Seta o estado de habilitado e desabilitado
	'=========================================================
	Private Sub chkHabilitado_Click() Handles chkHabilitado.Click
		' Any user change marks the record as modified through the same toolbar state string used
		' by every field Change handler.
		If lfLoading = False Then
			Call CRTBAR1.CR_SetBarra("2221102")
		End If
	End Sub


	'=========================================================
	'Abre os Picklist dos Objetos do Branch
	'=========================================================
	Private Sub cmdPlist_Click(ByRef Index As Short)
		'* Executar a Carga do PickList
		MousePointer = VBRUN.MousePointerConstants.vbHourglass
		PL1.DBConexao = CR77LibLogin.HSIS.BDConexao
		PL1.DBClasse = CR77LibLogin.HSIS.BDClasse
		' The index is echoed back to PL1_Change, which uses it to decide which fields receive the
		' picked values.
		PL1.Indice = CShort(Index)
		' Index 4 opens the street-type list and index 1 opens the state list. Both are data
		' picklists named by their table.
		Select Case Index
			Case 4
				PL1.Tipo = CRPLst80.crEnumTipoPickList.CrPLsDados
				PL1.Titulo = "Tipos de Logradouros"
				PL1.Sql = "TPLOGRAD"
			Case 1
				PL1.Tipo = CRPLst80.crEnumTipoPickList.CrPLsDados
				PL1.Titulo = "Estados"
				PL1.Sql = "ESTADO"
		End Select
		PL1.Ativa()
		MousePointer = VBRUN.MousePointerConstants.vbDefault
	End Sub

	'=========================================================
	'Inicializando as variáveis
	'=========================================================
	Private Sub Form_Load() Handles MyBase.Load
		' Runs before the error handler is armed, so a failure here is not caught by
		' error_Renamed.
		Call CR77Lib.setaHelpContextID(Me)
		On Error GoTo error_Renamed
		Left = 45
		Top = 45

		CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
		' Initial toolbar state. CANCELA restores it and empty grid clicks also set it.
		CRTBAR1.CR_SetBarra("1222201")
		lsUsrPrivInd = ""
		lfModoEdicao = 0
		'Inicializando os grids
		With grFilial
			'Inicializar o Filial do Grid
			.Cols = 3
			' Same sizing rule as sBuscaBranch: one row per 230 units of grid height, row 0 being
			' the header.
			.Rows = CInt(.Height / 230)
			.Row = 0
			.FixedAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
			.FixedAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
			.FixedAlignment(2) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
			.ColWidth(0) = 1200
			.ColWidth(1) = 5340
			.ColWidth(2) = 1210
			.Col = 0
			.Text = "Branch"
			.Col = 1
			.Text = "Descrição"
			.Col = 2
			.Text = "Habilitada"
		End With
		' Showing the form before the data load lets the grid fill visibly.
		Me.Show()
		'Inicializa o Picklist
		With PL1
			.DBClasse = CR77LibLogin.HSIS.BDClasse
			.DBConexao = CR77LibLogin.HSIS.BDConexao
		End With

		'Inicializa o obhjeto com as bases de dados
		With oCadBranch
			' Connection and class must be set before sBuscaBranch, because MontaSet works through
			' them.
			.BDConexao = CR77LibLogin.HSIS.BDConexao
			.BDClasse = CR77LibLogin.HSIS.BDClasse
		End With

		Report1 = New CRRelMgr80.CRGerenciadorRelatorios()
		' Prepares the report manager for preview, using the form caption.
		Call CR77LibRelats.CR_s77SetRPreviewDim(Report1, Me.Caption)

		'Carrega as Branchs
		lfLoading = True
		Call sBuscaBranch()
		Exit Sub

error_Renamed:
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, System.Windows.Forms.MessageBoxIcon.Error, tabela, 0)
		MousePointer = VBRUN.MousePointerConstants.vbDefault
	End Sub

	'=========================================================
	'Controla a chamada ao Processar da Barra e a Saída do
	'Aplicativo.
	'=========================================================
	Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
		'/// Controle de Saída do Aplicativo. ID<<1.8>>
		If CRTBAR1.CR_BotaoAtivo(CRToolBar80.crEnumTBBotoes.CrTBBGravar) Then
			' Reached only while the save button is active, meaning there are unsaved edits. On
			' Yes the save is triggered and Cancel = -1 keeps the form open. On any other answer
			' the form closes and the edits are lost.
			If CR77Lib.oErr.CR_Msg(1, 36, "Aviso") = System.Windows.Forms.DialogResult.Yes Then
				Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CrTBBGravar)
				Cancel = -1
			End If
		End If
	End Sub

	'=========================================================
	'Finaliza as variáveis e objetos
	'=========================================================
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		On Error Resume Next ' Iniciar a rotina de erros
		MousePointer = VBRUN.MousePointerConstants.vbHourglass
		' Released on unload. Errors here are ignored by On Error Resume Next.
		oCadBranch = Nothing ' Finalizar o objeto
		MousePointer = VBRUN.MousePointerConstants.vbDefault
	End Sub

	'=========================================================
	'Trata os botões da barra de ferramentas
	'=========================================================
	Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button)
		On Error GoTo SysErro

		' Dispatches on the button key. Every branch except SAI ends at SysSai, which resets the
		' pointer.
		Select Case button.Key
			Case "SAI"
				VBLibrary.VB6Methods.Unload6(Me)
				Exit Sub
			Case "INCLUI"
				' Without the include privilege nothing changes on screen.
				If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crIncluir, 0) Then Exit Sub
				Call sLimpaTela()
				' sLimpaTela resets lfModoEdicao to 0, so insert mode (1) must be set after it.
				lfModoEdicao = 1
				txCodBranch.Text = ""
				' The code is editable only when including. sMostraBranch locks it for an existing
				' branch.
				txCodBranch.Enabled = True
				Call CRTBAR1.CR_SetBarra("2222102")
				txCodBranch.SetFocus()
			Case "EDITA"
				If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crEditar, 0) Then Exit Sub
				' Edit mode 0 makes Salva update. The code field stays locked from sMostraBranch.
				lfModoEdicao = 0
				Call CRTBAR1.CR_SetBarra("2222102")
				txDescricao.SetFocus()
			Case "EXCLUI"
				If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crExcluir, 0) Then Exit Sub
				If CR77Lib.oErr.CR_Msg(12, 292, "Exclusão") = MsgBoxResult.Yes Then
					With oCadBranch
						.CodEmpresa = "000"
						' A non-numeric or out-of-range code makes CShort raise, which goes to
						' SysErro.
						.CodBranch = CShort(txCodBranch.Text)
						.Exclui()
						If .Retorno = 0 Then CR77Lib.oAudit.CR_Registra("Cad. Branch/Exclui: " & txCodBranch.Text & "-" & txDescricao.Text)
					End With
				End If
				' Runs whether or not the deletion was confirmed or succeeded, clearing the screen
				' and reloading the grid.
				Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crCancela)
			Case "SALVA"
				' A numeric value beyond the Short range, such as 40000, passes this check but
				' makes CShort raise below, ending in SysErro.
				If Not VBLibrary.VB6Methods.IsNumeric6(txCodBranch.Text) Then
					CR77Lib.oErr.CR_Msg(13, 64, "Crítica")
					txCodBranch.SetFocus()
					Exit Sub
				End If
				If Trim(txDescricao.Text) = "" Then
					CR77Lib.oErr.CR_Msg(14, 64, "Crítica")
					txDescricao.SetFocus()
					Exit Sub
				End If
				' A state, when given, must be in the ESTADO list.
				If Trim(txEndEstado.Text) <> "" Then
					' Normalized before the lookup, so " sp " is checked and saved as "SP". An
					' empty lookup result means the state is not in the ESTADO list.
					txEndEstado.Text = UCase(Trim(txEndEstado.Text))
					If CR77Lib.oModObj.CR_fGetDescrCarac("ESTADO", txEndEstado.Text) = "" Then
						CR77Lib.oErr.CR_Msg(24, 64, "Crítica")
						txEndEstado.SetFocus()
						Exit Sub
					End If
				End If
				' Restored at SysSai on both success and error.
				MousePointer = VBRUN.MousePointerConstants.vbHourglass
				With oCadBranch
					.CodEmpresa = "000"
					.CodBranch = CShort(txCodBranch.Text)
					.Descricao = Trim(txDescricao.Text)
					.EndRua = Trim(txEndRua.Text)
					.EndNumero = Trim(txEndNumero.Text)
					.EndComplem = Trim(txEndComplem.Text)
					.EndBairro = Trim(txEndBairro.Text)
					.EndCidade = Trim(txEndCidade.Text)
					.EndEstado = Trim(txEndEstado.Text)
					.EndCEP = CStr(CRLib80.CRBiblioteca.GetTextBoxValue(txeEndCep))
					.Telefone = Trim(txTelefone.Text)
					.Ramal = Trim(txRamal.Text)
					.Fax = Trim(txFax.Text)
					' The checkbox value is stored as Habilitado unchanged.
					.Habilitado = chkHabilitado.Value
					.CodTipoLogradouro = Trim(txESCodTpLograd.Text)
					.TipoLogradouro = Trim(txESDenTpLograd.Text)
					' BuscaChave is called before Salva. Salva receives lfModoEdicao: 1 for an
					' include, 0 for an edit.
					.BuscaChave()
					.Salva(lfModoEdicao)
					' On a nonzero Retorno the screen keeps the typed data so the user can correct
					' it. On success, audit and a cancel click reset the form.
					If .Retorno = 0 Then
						CR77Lib.oAudit.CR_Registra("Cad. Branch/" & If(lfModoEdicao = 1, "Inclui: ", "Edita: ") & txCodBranch.Text & "-" & txDescricao.Text)
						Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crCancela)
					End If
				End With
			Case "CANCELA"
				' Clears the fields, unlocks the code, reloads the grid and restores the initial
				' toolbar.
				Call sLimpaTela()
				txCodBranch.Text = ""
				txCodBranch.Enabled = True
				Call sBuscaBranch()
				Call CRTBAR1.CR_SetBarra("1222201")
			Case "IMPRIME"
				If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crImprimir, 0) Then Exit Sub
				MousePointer = VBRUN.MousePointerConstants.vbHourglass
				' Logs the report on with the registered connection's data source and credentials.
				Report1.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)
				' Single quotes are doubled so a company name like A'B becomes 'A''B' and does not
				' end the formula's string literal early.
				Report1.SetFormula("NomEmpr= '" & Replace(CR77LibLogin.HSIS.NomeEmpresa, "'", "''") & "'", 0)
				' Limits the report to company "000", the same company used by every query on this
				' form.
				Report1.SelectionFormula = "{CAD_BRANCH.brhCodEmpresa} = '000'"
				Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rpbranch", False, 0)
				' A False result shows the report manager's own error code and message.
				If Not Report1.Action(1) Then Call CR77Lib.oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
		End Select

SysSai:
		MousePointer = VBRUN.MousePointerConstants.vbDefault
		Exit Sub

SysErro:
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, System.Windows.Forms.MessageBoxIcon.Error, "Operação", 0)
		Resume SysSai
	End Sub

	'=========================================================
	'Mostra os dados da Branch selecionado
	'=========================================================
	Private Sub sMostraBranch()
		On Error GoTo SysErro
		MousePointer = VBRUN.MousePointerConstants.vbHourglass

		With oCadBranch
			.CodEmpresa = "000"
			' The code comes from the grid cell copied by grFilial_Click.
			.CodBranch = CShort(txCodBranch.Text)
			.TotalSet = False
			.MontaSet()

			' If the branch is not found, the fields keep what grFilial_Click copied and lfLoading
			' stays True.
			If .Retorno = 0 Then ' Encontrou a Filial
				'Passa os dados para a tela.
				txDescricao.Text = .Descricao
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
				chkHabilitado.Value = .Habilitado
				txESCodTpLograd.Text = .CodTipoLogradouro
				txESDenTpLograd.Text = .TipoLogradouro
				'Bloqueia a codigo
				txCodBranch.Enabled = False
				' Field fills are done, so later user edits update the toolbar again.
				lfLoading = False
			End If
		End With

SysSai:
		MousePointer = VBRUN.MousePointerConstants.vbDefault
		Exit Sub

SysErro:
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, System.Windows.Forms.MessageBoxIcon.Error, "Busca os Dados", 0)
		Resume SysSai
		Resume
	End Sub

	'=========================================================
	' Carrega detalhes da Branch selecionado no grid
	'=========================================================
	Private Sub grFilial_Click() Handles grFilial.Click
		' The grid is still being filled from oCadBranch.
		If lfBuscandoGrid Then Exit Sub
		With grFilial
			.Col = 0
			' Blank padding rows have no code. Clicking one resets the toolbar and shows nothing.
			If .Text = "" Then
				Call CRTBAR1.CR_SetBarra("1222201")
				Exit Sub
			End If
			' Copying code and description can fire txDescricao_Change. The SetBarra call below
			' comes later, so it decides the final toolbar state.
			txCodBranch.Text = .Text
			.Col = 1
			txDescricao.Text = .Text
			.Col = 0
			' Extends the selection to the last column so the whole row is highlighted.
			.ColSel = .Cols - 1
			Call CRTBAR1.CR_SetBarra("2112101")

		End With
		' Set before sMostraBranch fills the fields, so those fills do not mark the record as
		' modified.
		lfLoading = True
		Call sMostraBranch()
	End Sub

	'=========================================================
	'Altera a Branch selecionada no grid
	'=========================================================
	Private Sub grFilial_DblClick() Handles grFilial.DblClick
		With grFilial
			.Col = 0
			' As in grFilial_Click, blank rows are ignored apart from resetting the toolbar.
			If .Text = "" Then
				Call CRTBAR1.CR_SetBarra("1222201")
				Exit Sub
			End If
			txCodBranch.Text = .Text
			.Col = 1
			txDescricao.Text = .Text
			.ColSel = .Cols - 1
			' Triggers the toolbar's Alterar button as if the user had pressed it.
			Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CrTBBAlterar)
		End With
	End Sub

	'=========================================================
	'Calbak do Picklist
	'=========================================================
	Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
		' Status True copies the returned values into the fields chosen by Indice. Otherwise those
		' same fields are cleared.
		If Status Then
			Select Case Indice
				Case 4
					txESCodTpLograd.Text = PL1.Retorno1
					txESDenTpLograd.Text = PL1.Retorno2
				Case 1
					txEndEstado.Text = PL1.Retorno1
			End Select
		Else
			Select Case Indice
				Case 4
					txESCodTpLograd.Text = ""
					txESDenTpLograd.Text = ""
				Case 1
					txEndEstado.Text = ""
			End Select
		End If
		' Restores the pointer that cmdPlist_Click set to busy.
		MousePointer = VBRUN.MousePointerConstants.vbDefault
	End Sub

	'=========================================================
	'Calbak do Picklist
	'=========================================================
	Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
		' Picklist errors go to the shared handler, titled "Picklist".
		Call CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, System.Windows.Forms.MessageBoxIcon.Error, "Picklist")
		MousePointer = VBRUN.MousePointerConstants.vbDefault
	End Sub

	'=========================================================
	'Prepara a barra de botões quando modificado o texto
	'=========================================================
	Private Sub txeEndCep_Change() Handles txeEndCep.Change
		' Typing a CEP marks the record as modified, like the other field Change handlers.
		If lfLoading = False Then
			Call CRTBAR1.CR_SetBarra("2221102")
		End If
	End Sub

	'=========================================================
	'Busca o Endereço
	'=========================================================
	Private Sub txeEndCep_KeyDown(ByRef KeyCode As Short, ByRef Shift As Short) Handles txeEndCep.KeyDown
		' On Enter the address is looked up by street text and CEP. On success I_LogrCep holds the
		' result.
		If KeyCode = 13 Then
			If CR77Lib.CR_f77BuscaLogradouro(txEndRua.Text, CRLib80.CRBiblioteca.GetTextBoxValue(txeEndCep), CR77Lib.I_LogrCep) Then
				txESCodTpLograd.Text = CR77Lib.I_LogrCep.TpLogr
				' The street-type description is fetched again from TPLOGRAD for the returned
				' code. These assignments also fire the fields' Change handlers.
				txESDenTpLograd.Text = CR77Lib.oModObj.CR_fGetDescrCarac("TPLOGRAD", txESCodTpLograd.Text)
				txEndRua.Text = CR77Lib.I_LogrCep.NoLogr
				txEndBairro.Text = CR77Lib.I_LogrCep.Bairro
				txEndCidade.Text = CR77Lib.I_LogrCep.Cidade
				txEndEstado.Text = CR77Lib.I_LogrCep.UnidFed
			End If
		End If
	End Sub

	'=========================================================
	'Seta o estado de habilitado e desabilitado
	'=========================================================
	Private Sub txEndBairro_Change() Handles txEndBairro.Change
		If lfLoading = False Then
			Call CRTBAR1.CR_SetBarra("2221102")
		End If
	End Sub

	'=========================================================
	'Seta o estado de habilitado e desabilitado
	'=========================================================
	Private Sub txEndCidade_Change() Handles txEndCidade.Change
		If lfLoading = False Then
			Call CRTBAR1.CR_SetBarra("2221102")
		End If
	End Sub

	'=========================================================
	'Seta o estado de habilitado e desabilitado
	'=========================================================
	Private Sub txEndComplem_Change() Handles txEndComplem.Change
		If lfLoading = False Then
			Call CRTBAR1.CR_SetBarra("2221102")
		End If
	End Sub

	'=========================================================
	'Seta o estado de habilitado e desabilitado
	'=========================================================
	Private Sub txEndEstado_Change() Handles txEndEstado.Change
		' Also fires when PL1_Change or the CEP lookup fills the state field, unless lfLoading is
		' True.
		If lfLoading = False Then
			Call CRTBAR1.CR_SetBarra("2221102")
		End If
	End Sub

	'=========================================================
	'Valida o Estado informado
	'=========================================================
	Private Sub txEndEstado_KeyDown(ByRef KeyCode As Short, ByRef Shift As Short) Handles txEndEstado.KeyDown
		' Same ESTADO check as SALVA, but it only upper-cases without trimming. SALVA repeats the
		' check, so an unknown state cannot be saved.
		If KeyCode = 13 Then
			If Trim(txEndEstado.Text) <> "" Then
				txEndEstado.Text = UCase(txEndEstado.Text)
				If CR77Lib.oModObj.CR_fGetDescrCarac("ESTADO", txEndEstado.Text) = "" Then
					Call CR77Lib.oErr.CR_Msg(24, 64, "Crítica")
					txEndEstado.SetFocus()
				End If
			End If
		End If
	End Sub

	'=========================================================
	'Seta o estado de habilitado e desabilitado
	'=========================================================
	Private Sub txEndNumero_Change() Handles txEndNumero.Change
		If lfLoading = False Then
			Call CRTBAR1.CR_SetBarra("2221102")
		End If
	End Sub

	'=========================================================
	'Seta o estado de habilitado e desabilitado
	'=========================================================
	Private Sub txEndRua_Change() Handles txEndRua.Change
		If lfLoading = False Then
			Call CRTBAR1.CR_SetBarra("2221102")
		End If
	End Sub

	'=========================================================
	'Seta o estado de habilitado e desabilitado
	'=========================================================
	Private Sub txESCodTpLograd_Change() Handles txESCodTpLograd.Change
		If lfLoading = False Then
			Call CRTBAR1.CR_SetBarra("2221102")
		End If
	End Sub

	'=========================================================
	'Valida o Tipo de Logradouro informado
	'=========================================================
	Private Sub txESCodTpLograd_KeyDown(ByRef KeyCode As Short, ByRef Shift As Short) Handles txESCodTpLograd.KeyDown
		Dim lsDenTpLogr As String
		lsDenTpLogr = ""
		If KeyCode = 13 Then
			If Trim(txESCodTpLograd.Text) <> "" Then
				' Pads or cuts the code to two characters: "5" becomes "05", and "123" becomes
				' "0123" and then "23".
				txESCodTpLograd.Text = Strings.Right("0" & txESCodTpLograd.Text, 2)
				lsDenTpLogr = CR77Lib.oModObj.CR_fGetDescrCarac("TPLOGRAD", txESCodTpLograd.Text)
				' An unknown code keeps the previous description and returns focus to the code.
				If lsDenTpLogr = "" Then
					Call CR77Lib.oErr.CR_Msg(24, 64, "Crítica")
					txESCodTpLograd.SetFocus()
				Else
					txESDenTpLograd.Text = lsDenTpLogr
				End If

			End If
		End If

	End Sub

	'=========================================================
	'Seta o estado de habilitado e desabilitado
	'=========================================================
	Private Sub txFax_Change() Handles txFax.Change
		If lfLoading = False Then
			Call CRTBAR1.CR_SetBarra("2221102")
		End If
	End Sub

	'=========================================================
	'Seta o estado de habilitado e desabilitado
	'=========================================================
	Private Sub txDescricao_Change() Handles txDescricao.Change
		If lfLoading = False Then
			Call CRTBAR1.CR_SetBarra("2221102")
		End If
	End Sub

	'=========================================================
	'Controla o código da Branch
	'=========================================================
	Private Sub txCodBranch_KeyPress(ByRef KeyAscii As Short) Handles txCodBranch.KeyPress
		' Enter is swallowed in the code field.
		If KeyAscii = 13 Then KeyAscii = 0
		' Comma (44) and period (46) are dropped so no decimal separator can be typed into the
		' code that CShort converts.
		If (KeyAscii = 44) Or (KeyAscii = 46) Then KeyAscii = 0

	End Sub

	'=========================================================
	'Seta o estado de habilitado e desabilitado
	'=========================================================
	Private Sub txRamal_Change() Handles txRamal.Change
		If lfLoading = False Then
			Call CRTBAR1.CR_SetBarra("2221102")
		End If
	End Sub

	'=========================================================
	'Limpa a tela para o cadastramento de uma nova Branch
	'=========================================================
	Private Sub sLimpaTela()
		On Error Resume Next ' Iniciar a rotina de erros
		MousePointer = VBRUN.MousePointerConstants.vbHourglass
		' Clearing fields would fire their Change handlers, so tracking is suspended until the
		' end.
		lfLoading = True
		' Always resets to edit mode. INCLUI sets insert mode after calling this.
		lfModoEdicao = 0
		txDescricao.Text = ""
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
		' The code field is not cleared here; INCLUI and CANCELA clear it themselves.
		chkHabilitado.Value = VBRUN.CheckBoxConstants.vbUnchecked
		txESCodTpLograd.Text = ""
		txESDenTpLograd.Text = ""
		' Tracking resumes, so the next user edit marks the record as modified.
		lfLoading = False
		MousePointer = VBRUN.MousePointerConstants.vbDefault
	End Sub

	'=========================================================
	'Seta o estado de habilitado e desabilitado
	'=========================================================
	Private Sub txTelefone_Change() Handles txTelefone.Change
		' Same rule as the other Change handlers: only user edits, with lfLoading False, change
		' the toolbar.
		If lfLoading = False Then
			Call CRTBAR1.CR_SetBarra("2221102")
		End If
	End Sub
End Class
