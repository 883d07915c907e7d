' Edits one supplier record in a tabbed window. The window opens blank for an inclusion or filled
' from the stored supplier, depending on P_ModoOperacao. Form_Load binds oFornec and the picklist
' PL1 to the session database, applies the edit masks to the document boxes and calls smostratela
' to fill or clear the screen while lfLoading is set. Each field's change handler switches the
' toolbar to its "00011" state, and Form_QueryUnload inspects the toolbar's save button to offer
' saving before the window closes. The SALVA button checks privileges and required fields, copies
' the screen into oFornec and calls Salva; on success it records an audit entry, sets P_CodRetorno
' and closes the window.
Option Strict Off
Option Explicit On

Partial Friend Class f77FornecedorEdita
    Inherits VBLibrary.VB6Form
	
	''' <summary>
	''' Holds the supplier being edited. smostratela fills it from the database and SALVA writes the
	''' screen back into it, so both rely on the BD and TipoBanco values that Form_Load assigns
	''' first.
	''' </summary>
	Private oFornec As New o76Fornecedor
	''' <summary>
	''' Document type, 1 to 3, chosen by opTpEmp_Click. smostratela selects option TipoEmpresa - 1
	''' from the stored value, and SALVA stores this value unchanged.
	''' </summary>
	Private iTipoEmpresa As Short
    ''' <summary>
    ''' True while code is filling the fields, so the Change and Click handlers leave the toolbar
    ''' alone. smostratela clears it at its end, including after an error.
    ''' </summary>
    Private lfLoading As Boolean
    ''' <summary>
    ''' These mask strings are filled by reference through CR_fGetMascEdicao in Form_Load and then
    ''' assigned to the masked boxes. The matching Format strings are filled by the same calls.
    ''' </summary>
    Dim CGCFormat As String = ""
    Dim cgcmask As String = ""
    Dim CeiFormat As String = ""
    Dim CEImask As String = ""
    Dim CPFFormat As String = ""
    Dim CPFmask As String = ""
    Dim InscrEstFormat As String = ""
    Dim InscrEstmask As String = ""
    Dim InscrMunFormat As String = ""
    Dim InscrMunmask As String = ""
    ''' <summary>
    ''' Privilege key read from P_CAD.P_Priv.Fornecedor in Form_Load and passed to
    ''' CR_f76ChecaUsrPriv before each save.
    ''' </summary>
    Dim lsUsrPrivInd As String = ""

	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponents()
		' The toolbar event is hooked here with AddHandler because CRTBAR1_Clicado has no Handles
		' clause.
		AddHandler CRTBAR1.Clicado, AddressOf CRTBAR1_Clicado
	End Sub

	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
		MyBase.ObjectIsInitializing = True
		InitializeComponent()
		cmdPlist = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPlist_001, cmdPlist_000})
		opTpEmp = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opTpEmp_000, opTpEmp_001, opTpEmp_002})
		MyBase.ObjectIsInitializing = False
	End Sub
	
	Private Sub chkClinica_Click() Handles chkClinica.Click
		' Value assignments made while lfLoading is set come from smostratela, not from the user,
		' so they must not mark the form as edited.
		If Not lfLoading Then CRTBAR1.CR_SetBarra("00011")
	End Sub
	
	Private Sub chkHabilitado_Click() Handles chkHabilitado.Click
		If Not lfLoading Then CRTBAR1.CR_SetBarra("00011")
	End Sub
    ''' <summary>
    ''' Opens PL1 for the field behind button Index: 0 lists the ESTADO table, and 1 lists TPFORNEC
    ''' ordered by cadCodDetAssunto. The hourglass set here is restored by PL1_Change or
    ''' PL1_TrapError. Setting .Indice tells PL1_Change which field the chosen row belongs to.
    ''' </summary>
    Private Sub cmdPlist_Click(ByRef Index As Short)

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        With PL1
            .Indice = Index
            Select Case Index
                Case 0 'ESTADOS
                    .Tipo = CRPLst80.crEnumTipoPickList.crPLLista
                    .Titulo = "Estados"
                    .Sql = "ESTADO"
                    .Ativa()
                Case 1
                    .Tipo = CRPLst80.crEnumTipoPickList.crPLLista
                    .Titulo = "Tipo de Fornecedor"
                    .Sql = "TPFORNEC"
                    .SqlOrdCod = "cadCodDetAssunto"
                    .Ativa()
            End Select
        End With
    End Sub
	
    ''' <summary>
    ''' Dispatches on the button Key. Trata_Erro reports any error raised in a branch and resumes at
    ''' Saida_Trata_Erro, which restores the mouse pointer. The normal ends of SALVA and CANCELA
    ''' reach the same label, so a failed save leaves the window open with the default pointer.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button)
        On Error GoTo Trata_Erro

        Select Case button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub

            Case "SALVA"
                ' P_ModoOperacao 1 includes, any other value edits the supplier that was loaded.
                If P_ModoOperacao = 1 Then
                    ' A denied privilege check ends the save before anything is copied into
                    ' oFornec or written.
                    If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.priInclui, 0) Then Exit Sub
                Else
                    If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivAtualiza, 0) Then Exit Sub
                End If

                ' Code and name are required; the save stops at the first empty one.
                If Trim(txCodFornec.Text) = "" Then
                    ' SetFocus needs the empty field on the visible page, so the tab is switched
                    ' first; the state check below switches to tab 1 for the same reason.
                    SSTab1.Tab = 0
                    Call oErr.CR_Msg(13, 64, "Crítica")
                    txCodFornec.SetFocus()
                    Exit Sub
                ElseIf Trim(txRazaoSocial.Text) = "" Then
                    SSTab1.Tab = 0
                    Call oErr.CR_Msg(14, 64, "Crítica")
                    txRazaoSocial.SetFocus()
                    Exit Sub
                End If
                ' A blank state is accepted; a filled-in one must exist in the ESTADO table.
                If Trim(txEndEstado.Text) <> "" Then
                    ' The state is trimmed and upper-cased both for storage and for the lookup, so
                    ' " sp" is checked and saved as "SP".
                    txEndEstado.Text = UCase(Trim(txEndEstado.Text))
                    If oModObj.CR_fGetDescrCarac("ESTADO", txEndEstado.Text) = "" Then
                        SSTab1.Tab = 1
                        Call oErr.CR_Msg(24, 64, "Crítica")
                        txEndEstado.SetFocus()
                        Exit Sub
                    End If
                End If

                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                With oFornec
                    ' Each value Salva receives is taken from the screen here. CodPrestador comes
                    ' from the code box, which smostratela disables for an edit, so an edit saves
                    ' under the loaded code.
                    .CustomID = CR77LibLogin.HSIS.CustomID
                    .CodEmpresa = CR77Lib.P_EmpPrest
                    .CodPrestador = Trim(txCodFornec.Text)
                    .RazaoSocial = txRazaoSocial.Text
                    .NomeFantasia = txNomeFantasia.Text
                    ' iTipoEmpresa is 1 CNPJ, 2 CEI or 3 CPF, as opTpEmp_Click sets it.
                    .TipoEmpresa = iTipoEmpresa
                    ' GetTextBoxValue reads the masked boxes. opTpEmp_Click emptied the boxes of
                    ' the types not chosen when the choice was made.
                    .CGCCompleto = CRLib80.CRBiblioteca.GetTextBoxValue(txeCGC)
                    .CEINumero = CRLib80.CRBiblioteca.GetTextBoxValue(txeCEI)
                    .CPFNumeroDigito = CRLib80.CRBiblioteca.GetTextBoxValue(txeCPF)
                    .Clinica = chkClinica.Value
                    .InscrEstadual = CRLib80.CRBiblioteca.GetTextBoxValue(txeInscrEst)
                    .InscrMunicipal = CRLib80.CRBiblioteca.GetTextBoxValue(txeInscrMun)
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
                    .NomeContato = txContato.Text
                    .RegistroANS = txRegistroANS.Text
                    ' Only the supplier type is trimmed; the other text fields go to oFornec as
                    ' typed.
                    .TipoFornecedor = Trim(txtTipoFornecedor.Text)
                    .Habilitado = chkHabilitado.Value
                    .Salva(P_ModoOperacao)

                    ' Salva shows its own message for a code already used (15) or gone (45),
                    ' except with CST0021, where 45 comes back to be shown here.
                    If .Retorno = 45 Then
                        Call oErr.CR_Msg(45, 16, "Crítica")
                    ElseIf .Retorno = 0 Then
                        ' The audit text names the operation and the supplier code, for example
                        ' "Cad. Fornecedores/Inclui: " followed by the code for an inclusion.
                        oAudit.CR_Registra("Cad. Fornecedores/" & If(P_ModoOperacao = 1, "Inclui: ", "Edita: ") & .CodPrestador)
                        ' A non-zero P_CodRetorno makes the list reload when this window closes.
                        P_CodRetorno = -1
                        ' The bar is reset before Unload6 because Form_QueryUnload asks about
                        ' saving whenever the bar's save button is active.
                        CRTBAR1.CR_SetBarra("00022")
                        VBLibrary.VB6Methods.Unload6(Me)
                        Exit Sub
                    End If
                End With

            Case "CANCELA"
                ' The screen goes back to what it held when opened: blank for an inclusion, the
                ' stored supplier for an edit.
                Call smostratela(If(P_ModoOperacao = 1, 1, 0))
                ' The bar is reset after smostratela, because its field assignments run under
                ' lfLoading and leave the bar untouched.
                CRTBAR1.CR_SetBarra("00022")

        End Select

Saida_Trata_Erro:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
Trata_Erro:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume Saida_Trata_Erro
    End Sub

	''' <summary>
	''' Prepares the window before it is shown. A failed mask lookup jumps to Insucesso and unloads
	''' the window. Trata_Erro has no Resume and runs straight into Insucesso, so any error here
	''' also closes the window.
	''' </summary>
	Private Sub Form_Load() Handles MyBase.Load
		CR77Lib.setaHelpContextID(Me)
        On Error GoTo Trata_Erro

        SSTab1.Tab = 0

        CR_s76CenterForm(Me)

        With CR77LibLogin.HSIS
            Select Case .CustomID
                Case "CST0027"
                    'Clinica Médica - exclusivo deste cliente
                    chkClinica.Visible = True
            End Select

        End With
        ' The supplier type box, its picklist button and its description label are shown only when
        ' fExisteTipoBeneficio returns True.
        If fExisteTipoBeneficio() Then
            lblTipoFornecedor.Visible = True
            txtTipoFornecedor.Visible = True
            cmdPlist(1).Visible = True
            lblTipoFornecedorDenominacao.Visible = True
        End If
        lsUsrPrivInd = P_CAD.P_Priv.Fornecedor

        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("00022")


        With oFornec
            ' oFornec and PL1 receive the session's connection and database class here, before
            ' smostratela runs MontaSet and before any picklist can open.
            .BD = CR77LibLogin.HSIS.BDConexao
            .TipoBanco = CR77LibLogin.HSIS.BDClasse
        End With

        With PL1
            .DBClasse = CR77LibLogin.HSIS.BDClasse
            .DBConexao = CR77LibLogin.HSIS.BDConexao
        End With

        ' Starts at zero, so closing without a successful save leaves the calling list as it was.
        P_CodRetorno = 0

        ' Set before the masks and fields are prepared, so any Change events raised meanwhile do
        ' not mark the form as edited; smostratela clears the flag.
        lfLoading = True
        Dim piCod As Short

        'CGC
        If (oModObj.CR_fGetMascEdicao(4, "global", cgcmask, CGCFormat) > 0) Then
            Call oErr.CR_Msg(31, 16, "Crítica")
            GoTo Insucesso
        Else
            txeCGC.Mask = cgcmask
        End If

        'CEI
        If (oModObj.CR_fGetMascEdicao(5, "global", CEImask, CeiFormat) > 0) Then
            Call oErr.CR_Msg(31, 16, "Crítica")
            GoTo Insucesso
        Else
            txeCEI.Mask = CEImask
        End If
        'CPF
        If (oModObj.CR_fGetMascEdicao(6, "global", CPFmask, CPFFormat) > 0) Then
            Call oErr.CR_Msg(32, 16, "Crítica")
            GoTo Insucesso
        Else
            txeCPF.Mask = CPFmask
        End If

        If (oModObj.CR_fGetMascEdicao(7, "global", InscrEstmask, InscrEstFormat) > 0) Then
            Call oErr.CR_Msg(33, 64, "Crítica")
            GoTo Insucesso
        Else
            txeInscrEst.Mask = InscrEstmask
        End If
        If (oModObj.CR_fGetMascEdicao(8, "global", InscrMunmask, InscrMunFormat) > 0) Then
            Call oErr.CR_Msg(34, 64, "Crítica")
            GoTo Insucesso
        Else
            txeInscrMun.Mask = InscrMunmask
        End If


        Me.Refresh()

        ' smostratela(1) clears the screen for a new supplier; 0 loads the supplier whose code is
        ' in P_CAD.P_CodFornecedor.
        If P_ModoOperacao = 1 Then
            lblOperacao.Caption = "Inclusão de  novo Fornecedor"
            Call smostratela(1)
        Else
            lblOperacao.Caption = "Manutenção dos dados do Fornecedor selecionado"
            Call smostratela(0)
        End If

        Exit Sub
Trata_Erro:
        piCod = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela", 0)

Insucesso:
        VBLibrary.VB6Methods.Unload6(Me)

	End Sub
	
	''' <summary>
	''' Runs before the window closes. If the bar's save button is active, the user is asked whether
	''' to save. Yes clicks Save and cancels this close, leaving SALVA to unload the window after a
	''' successful save or keep it open on failure. Any other answer lets the window close without
	''' saving.
	''' </summary>
	Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
		If CRTBAR1.CR_BotaoAtivo(CRToolBar80.crEnumTBBotoes.crBTSalvar) Then
			Select Case oErr.CR_Msg(1, 36, "Aviso")
				Case MsgBoxResult.Yes 
					CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crBTSalvar)
					Cancel = True
				Case Else
			End Select
		End If
	End Sub
	
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		On Error Resume Next
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
	End Sub
	
	''' <summary>
	''' The choice is read from the option values, not from Index. The box for the chosen type is
	''' enabled, and the other two are disabled and emptied. The trade name and Label16 are disabled
	''' only for the third type. For example, picking the third option sets iTipoEmpresa to 3,
	''' empties CGC and CEI, and disables the trade name.
	''' </summary>
	Private Sub opTpEmp_Click(ByRef Index As Short)
		
		If opTpEmp(0).Value = True Then
			txeCGC.Enabled = True
			txeCEI.Text = ""
			txeCEI.Enabled = False
			txeCPF.Enabled = False
			txeCPF.Text = ""
			Label16.Enabled = True
			txNomeFantasia.Enabled = True
			iTipoEmpresa = 1
		ElseIf opTpEmp(1).Value = True Then 
			txeCGC.Enabled = False
			txeCGC.Text = ""
			txeCEI.Enabled = True
			txeCPF.Enabled = False
			txeCPF.Text = ""
			Label16.Enabled = True
			txNomeFantasia.Enabled = True
			iTipoEmpresa = 2
		Else 
			txeCPF.Enabled = True
			txeCGC.Enabled = False
			txeCGC.Text = ""
			txeCEI.Enabled = False
			txeCEI.Text = ""
			Label16.Enabled = False
			txNomeFantasia.Enabled = False
			iTipoEmpresa = 3
		End If
		If Not lfLoading Then CRTBAR1.CR_SetBarra("00011")
	End Sub
	
	''' <summary>
	''' Receives the picklist result for the field that cmdPlist_Click opened, told apart by Indice.
	''' Status False means nothing was chosen, so the field is emptied. For the supplier type,
	''' Retorno1 fills the text box and Retorno2 the description label. Outside loading, these
	''' assignments mark the form as edited through the Change handlers.
	''' </summary>
	Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        Select Case Indice
            Case 0
                If Status Then
                    txEndEstado.Text = PL1.Retorno1
                Else
                    txEndEstado.Text = ""
                End If
            Case 1
                If Status Then
                    txtTipoFornecedor.Text = PL1.Retorno1
                    lblTipoFornecedorDenominacao.Caption = PL1.Retorno2
                Else
                    txtTipoFornecedor.Text = ""
                    lblTipoFornecedorDenominacao.Caption = ""
                End If
        End Select
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

	End Sub

    ''' <summary>
    ''' Reports a picklist failure and restores the pointer that cmdPlist_Click set to the
    ''' hourglass.
    ''' </summary>
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        Call oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub

    Private Sub txContato_Change() Handles txContato.Change
        If Not lfLoading Then CRTBAR1.CR_SetBarra("00011")

    End Sub

    Private Sub txeCei_Change() Handles txeCEI.Change
        If Not lfLoading Then CRTBAR1.CR_SetBarra("00011")

    End Sub

    Private Sub txeCGC_Change() Handles txeCGC.Change
        If Not lfLoading Then CRTBAR1.CR_SetBarra("00011")

    End Sub
    Private Sub txeCPF_Change() Handles txeCPF.Change
        If Not lfLoading Then CRTBAR1.CR_SetBarra("00011")

    End Sub
    ''' <summary>
    ''' Enter (key code 13) checks the CPF. The value read through GetTextBoxValue must have exactly
    ''' 11 characters and pass CR_fCalcDgCPF; otherwise message 275 is shown and focus returns to
    ''' the box.
    ''' </summary>
    Private Sub txeCPF_KeyDown(ByRef KeyCode As Short, ByRef Shift As Short) Handles txeCPF.KeyDown
        Dim pCPF As String

        pCPF = ""

        If KeyCode = 13 Then
            pCPF = CRLib80.CRBiblioteca.GetTextBoxValue(txeCPF)

            ' A value of 10 characters, for example, skips the digit check and goes straight to
            ' the message.
            If VBLibrary.VB6Methods.Len6(pCPF) = 11 Then
                If Not oLib.CR_fCalcDgCPF(pCPF) Then
                    Call oErr.CR_Msg(275, 64, "Crítica")
                    txeCPF.SetFocus()
                    Exit Sub
                End If
            Else
                Call oErr.CR_Msg(275, 64, "Crítica")
                txeCPF.SetFocus()
            End If

        End If
    End Sub

    Private Sub txeEndCep_Change() Handles txeEndCep.Change
        If Not lfLoading Then CRTBAR1.CR_SetBarra("00011")

    End Sub

    ''' <summary>
    ''' On Enter, CR_f77BuscaLogradouro receives the street text and the CEP from the masked box.
    ''' When it returns True, the street, district, city and state in I_LogrCep overwrite the four
    ''' address fields, which marks the form as edited through their Change handlers.
    ''' </summary>
    Private Sub txeEndCep_KeyDown(ByRef KeyCode As Short, ByRef Shift As Short) Handles txeEndCep.KeyDown
        If KeyCode = 13 Then
            If CR_f77BuscaLogradouro(txEndRua.Text, CRLib80.CRBiblioteca.GetTextBoxValue(txeEndCep), I_LogrCep) Then

                txEndRua.Text = I_LogrCep.NoLogr
                txEndBairro.Text = I_LogrCep.Bairro
                txEndCidade.Text = I_LogrCep.Cidade
                txEndEstado.Text = I_LogrCep.UnidFed
            End If
        End If
    End Sub

    Private Sub txeInscrEst_Change() Handles txeInscrEst.Change
        If Not lfLoading Then CRTBAR1.CR_SetBarra("00011")

    End Sub

    Private Sub txeInscrMun_Change() Handles txeInscrMun.Change
        If Not lfLoading Then CRTBAR1.CR_SetBarra("00011")

    End Sub

    Private Sub txEndBairro_Change() Handles txEndBairro.Change
        If Not lfLoading Then CRTBAR1.CR_SetBarra("00011")

    End Sub

    Private Sub txEndCidade_Change() Handles txEndCidade.Change
        If Not lfLoading Then CRTBAR1.CR_SetBarra("00011")

    End Sub

    Private Sub txEndComplem_Change() Handles txEndComplem.Change
        If Not lfLoading Then CRTBAR1.CR_SetBarra("00011")

    End Sub

    Private Sub txEndEstado_Change() Handles txEndEstado.Change
        If Not lfLoading Then CRTBAR1.CR_SetBarra("00011")

    End Sub

    ''' <summary>
    ''' On Enter, a typed state is checked against the ESTADO table, the same lookup SALVA repeats.
    ''' A blank state is accepted, and the text is upper-cased first, so "rj" is looked up as "RJ".
    ''' </summary>
    Private Sub txEndEstado_KeyDown(ByRef KeyCode As Short, ByRef Shift As Short) Handles txEndEstado.KeyDown

        If KeyCode = 13 Then
            If Trim(txEndEstado.Text) = "" Then Exit Sub
            txEndEstado.Text = UCase(txEndEstado.Text)
            If oModObj.CR_fGetDescrCarac("ESTADO", txEndEstado.Text) = "" Then
                Call oErr.CR_Msg(24, 64, "Crítica")
                txEndEstado.SetFocus()
            End If
        End If

    End Sub

    Private Sub txEndNumero_Change() Handles txEndNumero.Change
        If Not lfLoading Then CRTBAR1.CR_SetBarra("00011")

    End Sub

    Private Sub txEndRua_Change() Handles txEndRua.Change
        If Not lfLoading Then CRTBAR1.CR_SetBarra("00011")

    End Sub

    Private Sub txFax_Change() Handles txFax.Change
        If Not lfLoading Then CRTBAR1.CR_SetBarra("00011")

    End Sub

    Private Sub txNomeFantasia_Change() Handles txNomeFantasia.Change
        If Not lfLoading Then CRTBAR1.CR_SetBarra("00011")

    End Sub

    Private Sub txRamal_Change() Handles txRamal.Change
        If Not lfLoading Then CRTBAR1.CR_SetBarra("00011")

    End Sub

    Private Sub txRazaoSocial_Change() Handles txRazaoSocial.Change
        If Not lfLoading Then CRTBAR1.CR_SetBarra("00011")

    End Sub

    Private Sub txRegistroANS_Change() Handles txRegistroANS.Change
        If Not lfLoading Then CRTBAR1.CR_SetBarra("00011")

    End Sub

    Private Sub txTelefone_Change() Handles txTelefone.Change
        If Not lfLoading Then CRTBAR1.CR_SetBarra("00011")

    End Sub

    Private Sub txtTipoFornecedor_Change() Handles txtTipoFornecedor.Change
        If Not lfLoading Then CRTBAR1.CR_SetBarra("00011")

    End Sub

    ''' <summary>
    ''' Fills the screen according to pOper. A value of 1 empties every field for a new supplier and
    ''' focuses the code. Any other value loads the supplier whose code is in P_CAD.P_CodFornecedor.
    ''' Both paths run under lfLoading, so the assignments leave the toolbar alone.
    ''' </summary>
    Private Sub smostratela(ByRef pOper As Short)
        Dim piCod As Short

        On Error GoTo Trata_Erro

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass


        With Me
            Select Case pOper

                Case 1
                    lfLoading = True
                    txCodFornec.Enabled = True
                    txCodFornec.Text = ""
                    txRazaoSocial.Text = ""
                    txNomeFantasia.Text = ""
                    ' The first option is the default document type for a new supplier.
                    opTpEmp(0).Value = True
                    txeCGC.Text = ""
                    txeCEI.Text = ""
                    txeCPF.Text = ""
                    chkClinica.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
                    txeInscrEst.Text = ""
                    txeInscrMun.Text = ""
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
                    txContato.Text = ""
                    txRegistroANS.Text = ""
                    txtTipoFornecedor.Text = ""
                    lblTipoFornecedorDenominacao.Caption = ""
                    chkHabilitado.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
                    lfLoading = False
                    txCodFornec.SetFocus()
                    Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
                    ' This path returns here instead of reaching Fim_sMostraTela, so it clears
                    ' lfLoading and restores the pointer itself.
                    Exit Sub
                Case Else
                    ' The code box is disabled because the code identifies the supplier being
                    ' edited, and SALVA saves under whatever the box holds.
                    txCodFornec.Enabled = False
                    lfLoading = True


                    With oFornec
                        .CodEmpresa = CR77Lib.P_EmpPrest
                        .CodPrestador = P_CAD.P_CodFornecedor
                        ' MontaSet(0) loads the supplier named by CodEmpresa and CodPrestador. A
                        ' non-zero Retorno skips the filling and leaves the fields as they were.
                        .TotalSet = False
                        .MontaSet(0)
                        If .Retorno Then
                            GoTo Fim_sMostraTela
                        End If
                        'preenche os dados
                        txCodFornec.Text = .CodPrestador
                        txRazaoSocial.Text = .RazaoSocial
                        txNomeFantasia.Text = .NomeFantasia
                        ' TipoEmpresa 1 to 3 selects option 0 to 2. A value outside that range
                        ' raises an index error, which Trata_Erro reports.
                        opTpEmp(.TipoEmpresa - 1).Value = True
                        If opTpEmp(0).Value = True Then
                            txeCGC.Enabled = True
                            txeCGC.Text = .CGCCompleto
                            txeCEI.Text = ""
                        ElseIf opTpEmp(1).Value = True Then
                            txeCGC.Enabled = False
                            txeCEI.Enabled = True
                            txeCEI.Text = .CEINumero
                        Else
                            txeCPF.Text = .CPFNumeroDigito
                            txeCGC.Text = ""
                            txeCEI.Text = ""
                        End If
                        chkClinica.Value = .Clinica
                        txeInscrEst.Text = .InscrEstadual
                        txeInscrMun.Text = .InscrMunicipal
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
                        txContato.Text = .NomeContato
                        txRegistroANS.Text = .RegistroANS
                        ' Concatenating "" turns a Nothing value into an empty string before the
                        ' TPFORNEC description lookup below.
                        txtTipoFornecedor.Text = .TipoFornecedor & ""
                        lblTipoFornecedorDenominacao.Caption = oModObj.CR_fGetDescrCarac("TPFORNEC", VBLibrary.VB6SpecialMethods.ByVal6(Of String)(txtTipoFornecedor.Text))
                        chkHabilitado.Value = .Habilitado
                    End With

            End Select
        End With
Fim_sMostraTela:
        lfLoading = False
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Exit Sub

' When CR_ExibeErros returns 5, the statement after the failing one runs, so the remaining fields
' still load. Any other result jumps to Fim_sMostraTela, which clears lfLoading and restores the
' pointer.
Trata_Erro:
        piCod = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela", 0)
        If (piCod = 5) Then
            Resume Next
        Else
            Resume Fim_sMostraTela
        End If

    End Sub
End Class
