' This is the main MDI window of a registration module. On load it initializes the session and
' checks for updates. It then either opens the company registration, when no company exists, or
' loads the user's companies, and reads module options to show or hide menus and status panels.
' Choosing a company from the combo parses its text, saves the choice in the registry, passes the
' code to the shared model, security and audit objects, and enables menus when the access check
' passes. Locking works through the Tag of mnuArqOpc(3) together with fModuloBloqueado, which
' QueryUnload checks to refuse closing; fErroCargaMDI skips the exit confirmation after a failed
' load.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VBLibrary

Partial Friend Class MDICadastros
	Inherits VBLibrary.VB6MdiForm

#Region "campos privados"
#End Region

	''' <summary>
	''' The combo text must contain a hyphen, with the code before the first hyphen and the name
	''' after it.
	''' </summary>
	Private Sub cbEmpresa_Click() Handles cbEmpresa.Click
		Dim spDummy As Short
		
		Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
		cbEmpresa.ListIndex = cbEmpresa.SelectedIndex
		stBar.Panels.Item(2).Text = ""
		
		' Worked example: "01 - Matriz" gives CodEmpresa "01" and NomeEmpresa "Matriz", because
		' both parts are trimmed.
		HSIS.CodEmpresa = Trim(VB.Left(cbEmpresa.Text, InStr(cbEmpresa.Text, "-") - 1))
		HSIS.NomeEmpresa = Trim(Mid(cbEmpresa.Text, InStr(cbEmpresa.Text, "-") + 1))
		stBar.Panels.Item(2).Text = HSIS.CodEmpresa & "-" & HSIS.NomeEmpresa
		
		' If company initialization fails, the company registration opens and the selection panel
		' stays visible.
		If Not CR_f77IniciaEmpresa Then
			Call sSetCadOpc()
		Else
			' Records the selected company code in HKEY_LOCAL_MACHINE under SOFTWARE\Mitadex\ plus
			' the version.
			With oRegistry
				.CR_HKEY = CRRegMgr80.crEnumTipoHKEY.crConstHKEYLOCALMACHINE
				.CR_PermanentKey = "SOFTWARE"
				.CR_SubKey = "Mitadex\" & HSIS.VERSAO
				spDummy = .CR_GravaValor("UltimaSelecao", "Empresa", HSIS.CodEmpresa)
			End With
			
			With oModObj
				.CR_NroWSAtual = HSIS.NroEstacao
				.CR_CodEmpresa = HSIS.CodEmpresa
				.CR_TipoRestricao = oSegMgr.CR_TipoRestricao(HSIS.CodEmpresa)
			End With
			
			oAudit.CR_aCodEmpresa = HSIS.CodEmpresa
			' Menus are enabled first and disabled again only if the access check for this company
			' fails.
			Call sSetStatus(True)
			If Not P_fVerificaAcesso Then
				Call sSetStatus(False)
			End If
			
			picSelEmp.Visible = False
		End If
		Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
		
	End Sub
	
	Private Sub cmdFecha_Click() Handles cmdFecha.Click
		Dim spDummy As Short
		
		picSelEmp.Visible = False
		Toolbar.Buttons.Item("EMPRESA").Enabled = True
		' When no company is registered, closing the picker reopens the company registration.
		If fCadEmpVazio Then Call sSetCadOpc()
		
	End Sub

	''' <summary>
	''' Checks whether the current Windows identity is in the built-in Administrators role; any
	''' exception yields False.
	''' </summary>
	Public Function IsUsuarioAdministrador() As Boolean
		Try
			Dim oWindowsIdentity As System.Security.Principal.WindowsIdentity = System.Security.Principal.WindowsIdentity.GetCurrent()
			Dim oWindowsPrincipal As New System.Security.Principal.WindowsPrincipal(oWindowsIdentity)
			Return oWindowsPrincipal.IsInRole(System.Security.Principal.WindowsBuiltInRole.Administrator)
		Catch ex As UnauthorizedAccessException
			Return False
		Catch ex As Exception
			Return False
		End Try
	End Function


	Private Sub MDIForm_Load() Handles MyBase.Load
		' Any runtime error jumps to LBL_ERRO, shows the message, then falls through to LBL_FIM,
		' which unloads the form.
		On Error GoTo LBL_ERRO

		Dim iDummy As Short
		Dim sSQL As String = ""

		CR77LibView.CR_s76SetMDI(Me)

		mnuArqOpc(4).Checked = HSIS.MostraTituloTBar

		Me.WindowState = System.Windows.Forms.FormWindowState.Maximized

		' Reset here and set to True only at LBL_FIM, so QueryUnload can skip the exit
		' confirmation after a failed load.
		fErroCargaMDI = False

		Call sSetStatus(False)

		iDummy = App6.PrevInstance

		If Not CR_f77Inicializa(iDummy, Command(), HSIS.NroModulo) Then GoTo LBL_FIM
		iDummy = CR_f77VerificaAtualizacao()
		' Only results 0 and 1 of the update check let the load continue.
		If iDummy < 0 Or iDummy > 1 Then GoTo LBL_FIM

		fCadEmpVazio = False
		With oEmp
			.CR_BDClasse = HSIS.BDClasse
			.CR_BDConexao = HSIS.BDConexao
			' An empty company registry opens the registration screen; otherwise failing to load
			' the user's companies aborts the load.
			If .CR_CadastroVazio = 0 Then
				fCadEmpVazio = True
				Call sSetCadOpc()
			Else
				If Not CR_f76CarregaEmpresasUsuario() Then GoTo LBL_FIM
			End If
		End With

		VersaoAtualModulos()

		' Every "777" in the license version is shown as "800", for example "777.5" becomes
		' "800.5".
		stBar.Panels.Item(4).Text = "Versão: " & gVersaoLicenca.Replace("777", "800")
		iDummy = CR77LibView.CR_f77CarregaCustomizacoes()

		'---------------------------------------------------------------------
		'Inclusão da Opção de Módulo para esconder botão de Destaques
		oFAD.CR_fGetOpcaoModulo(9, 26, sSQL)

		' Option 9/26 equal to "1" hides the Destaques toolbar button.
		If sSQL.Trim() = "1" Then
			Me.Toolbar_Button99.Visible = False
		End If
		' fim
		'---------------------------------------------------------------------

		stBar_Panel5.Visible = False
		' The inactivity panel appears only when a timeout is set and a debugger is attached;
		' panel 2 shrinks by 130 to make room.
		If I_TempoMaxInatividade > 0 And Debugger.IsAttached Then
			stBar_Panel2.Size = New System.Drawing.Size(stBar_Panel2.Size.Width - 130, stBar_Panel2.Size.Height)
			stBar_Panel5.Width = 130
			stBar_Panel5.Visible = True
		End If
		App6.HelpFile = CR_f76SetCaminhoAjuda("CRCad77.chm")
		Call setaHelpContextID(Me)

		'Set the properties of the oOpc object
		With oOpcMgr
			.CR_Conexao = HSIS.BDConexao
			.CR_NroModulo = HSIS.NroModulo
			.CR_NomeModulo = CR_vModulo(HSIS.NroModulo).Nome
			.CR_ClasseBD = HSIS.BDClasse
			.CR_UserNivel = HSIS.UsrNivel
			.CR_NomeComputador = HSIS.NomeEstacao
			.CR_UserID = UCase(HSIS.UsrNome)
			.CR_AuditAtiva = HSIS.GeraTrilha

			' All properties must be set before CR_Inicializa; if it fails, the load aborts.
			If Not .CR_Inicializa() Then GoTo LBL_FIM
		End With

		Call P_sCarregaOpcoes()

		'Carrega o número do Grupo de Rubricas utilizados na integração do HOMOLOGNET
		sSQL = ""
		oFAD.CR_fGetOpcaoModulo(6, 26, sSQL)
		' Empty option means group 0; otherwise Val reads the leading number, so "12x" gives 12,
		' and a value above 32767 overflows CShort into the error handler.
		If sSQL = "" Then
			iHomologNetNroGrupoRubricas = 0
		Else
			iHomologNetNroGrupoRubricas = CShort(Val(sSQL))
		End If
		'---------------------------------------------------------------------
		'Define qual o Tipo de Rateio de Projeto utilizado
		oFAD.CR_fGetOpcaoModulo(6, 13, sSQL)

		' "1" and "2" select rateio types 1 and 2; any other value means 0.
		If Trim(sSQL) = "1" Then
			P_TipoRateioProjeto = 1
		ElseIf Trim(sSQL) = "2" Then
			P_TipoRateioProjeto = 2
		Else
			P_TipoRateioProjeto = 0
		End If

		' Without project rateio, menu items 14 and 15 are hidden.
		If P_TipoRateioProjeto = 0 Then
			mnuCadOpc(14).Visible = False
			mnuCadOpc(15).Visible = False
		End If
		' fim
		'---------------------------------------------------------------------

		fModuloBloqueado = False
		stBar_Panel3.Text = "ATIVO"
		mnuArqOpc(3).Tag = "D"

		'---------------------------------------------------------------------
		'Esconde os Spaces
		mnuCadOpc(2).Visible = False
		' These items are hidden through the indexed array and through the named items on FMDI.
		CR77LibView.FMDI.mnuCadOpc_032.Visible = False
		mnuCadOpc(33).Visible = False
		CR77LibView.FMDI.mnuCadOpc_040.Visible = False
		mnuCadOpc(41).Visible = False
		CR77LibView.FMDI.mnuCadOpc_042.Visible = False
		mnuCadOpc(43).Visible = False
		CR77LibView.FMDI.mnuCadOpc_044.Visible = False
		mnuCadOpc(45).Visible = False
		mnuCadOpc(46).Visible = False
		mnuCadOpc(47).Visible = False

		'---------------------------------------------------------------------
		'Exibe a opção se for o cliente Especificado
		Select Case HSIS.CustomID
			' Each customer ID shows its own items again; "DMS0000" shows none.
			Case "CST0003"
				mnuCadOpc(45).Visible = True
			Case "DMS0000"
			Case "CST0004"
				mnuCadOpc(35).Visible = True
				mnuCadOpc(36).Visible = True
				mnuCadOpc(37).Visible = True
			Case "CST0021"
				mnuCadOpc(2).Visible = True
				mnuCadOpc(41).Visible = True
			Case "CST0047"
				mnuCadOpc(33).Visible = True
			Case "CST0083"
				mnuCadOpc(43).Visible = True
			Case "CST0117"
				mnuCadOpc(46).Visible = True
		End Select

		' Item 47 appears only if the WEB_APROVACAO_STATUS table exists.
		If f77ExisteColunaTabela("WEB_APROVACAO_STATUS", "*") Then 'mostra a opção apenas se existir a tabela
			mnuCadOpc(47).Visible = True
		End If


		P_sUsaMega = ""
		iDummy = oFAD.CR_fGetOpcaoModulo(9, 20, P_sUsaMega)
		' Option 9/20 is read first; if it is not 1, option 9/22 is tried. A value of 1 shows
		' items 48 and 49.
		If Val(P_sUsaMega) <> 1 Then iDummy = oFAD.CR_fGetOpcaoModulo(9, 22, P_sUsaMega)
		If Val(P_sUsaMega) = 1 Then
			CR77LibView.FMDI.mnuCadOpc_048.Visible = True
			mnuCadOpc(49).Visible = True
		Else
			CR77LibView.FMDI.mnuCadOpc_048.Visible = False
			mnuCadOpc(49).Visible = False
		End If
		'---------------------------------------------------------------------
		Me.MousePointer = VBRUN.MousePointerConstants.vbDefault

		' Reached only when the load succeeds; Exit Sub keeps execution out of the error labels.
		Me.Show()

		Exit Sub

LBL_ERRO:
		iDummy = CInt(oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Carga da MDI", 0))
LBL_FIM:
		Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
		fErroCargaMDI = True
		Unload6(Me)

	End Sub

	Private Sub MDIForm_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles Me.QueryUnload
		
		' A locked module cannot close; otherwise the user confirms, except after a failed load.
		If fModuloBloqueado Then
			MsgBox6("Desbloqueie o Módulo para encerrar!", MsgBoxStyle.Critical, "Aviso")
			Cancel = True
			Exit Sub
		End If
		If Not fErroCargaMDI Then
			Cancel = CR_f76ConfirmaEncerramento()
		End If
		
	End Sub

	Private Sub MDIForm_Unload(ByRef Cancel As Short) Handles Me.Unload
		' Errors are ignored so that each cleanup step runs.
		On Error Resume Next

		Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
		CR_s77FechaCustomizacoes()
		HSIS.BDConexao = Nothing 'fecha a conexão com o Banco
		FMDI = Nothing
		Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
	End Sub

	''' <summary>
	''' Index 0 opens help; index 2 shows session info as a modal dialog.
	''' </summary>
	Private Sub mnuAjuOpc_Click(ByRef Index As Short)
		Select Case Index
			Case 0
				Call CR_s77ObtemAjuda(App6.HelpFile)
			Case 2
				Me.picSelEmp.Visible = False
				f77InfoSessao.Show(1)
		End Select
	End Sub

	Private Sub mnuArqOpc_click(ByRef Index As Short)
		Dim spDummy As Short
		Select Case Index
			Case 0
				' Changing company requires that no child form is open.
				If Not Me.ActiveForm Is Nothing Then
					MsgBox6("Feche todas as telas para selecionar Empresa!", MsgBoxStyle.Critical, "Seleção")
					Exit Sub
				End If
				Me.picSelEmp.Visible = True
				Call sSetStatus(False)
			Case 2 'Troca de Senha
				If oLogin.CR_TrocaSenha(HSIS.UsrNome) Then oAudit.CR_Registra("Troca de Senha")
			Case 3 'Bloqueia/Desbloqueia Módulo
				' Tag "D" marks the unlocked state; locking disables options 0, 2 and 4 but keeps
				' option 3 to unlock.
				If FMDI.mnuArqOpc(3).Tag = "D" Then
					If Not FMDI.ActiveForm Is Nothing Then
						MsgBox6("Feche todas as telas para bloquear o Módulo!", MsgBoxStyle.Critical, "Seleção")
						Exit Sub
					End If
					Call sSetStatus(False)
					FMDI.mnuArqOpc(0).Enabled = False
					FMDI.mnuArqOpc(3).Enabled = True
					FMDI.mnuArqOpc(2).Enabled = False
					FMDI.mnuArqOpc(4).Enabled = False
					FMDI.mnuArqOpc(3).Caption = "&Desbloqueia Módulo..."
					FMDI.mnuArqOpc(3).Tag = "B"
					picSelEmp.Visible = False
					Toolbar.Buttons.Item("EMPRESA").Enabled = False
					stBar.Panels.Item(3).Text = "BLOQUEADO"
					fModuloBloqueado = True
				Else
					Dim oUsuario As CRLgnMgr80.CRPerfil
					
					' Unlocking requires an internal login for the same user; a cancelled login or
					' an empty user ID leaves the module locked.
					oUsuario = oLogin.CR_LoginInterno(HSIS.UsrNome)
					If oUsuario Is Nothing Then Exit Sub
					If oUsuario.CR_UserID = "" Then Exit Sub
					Call sSetStatus(True)
					If Not P_fVerificaAcesso Then Call sSetStatus(False)
					FMDI.mnuArqOpc(3).Caption = "&Bloqueia Módulo..."
					FMDI.mnuArqOpc(3).Tag = "D"
					FMDI.mnuArqOpc(0).Enabled = True
					FMDI.mnuArqOpc(3).Enabled = True
					FMDI.mnuArqOpc(2).Enabled = True
					FMDI.mnuArqOpc(4).Enabled = True
					fModuloBloqueado = False
					stBar.Panels.Item(3).Text = "ATIVO"
				End If
			Case 4
				' Toggles the option and stores it in HSIS.
				mnuArqOpc(4).Checked = Not mnuArqOpc(4).Checked
				HSIS.MostraTituloTBar = mnuArqOpc(4).Checked
			Case 6
				Unload6(Me)
			' Indexes 1 and 5 take no action.
			Case 1, 5
		End Select

	End Sub

End Class
