''' <summary>
''' Maintains e-mail type records, listed in a grid on tab 0 and edited on tab 1, with every action
''' dispatched by key in CRTBAR1_Clicado. Exibe must run after the form loads: it builds the grid
''' headers, fills the grid through sCarregaGrade and shows the form. A grid click sets sCodigo, and
''' sCarregaObjeto then reads that record through oCadCadEml into the fields; SALVA copies the
''' fields back into oCadEml and calls Inclui or Edita according to fInclusao. While code fills
''' controls, fLoading is True, so only user edits enable the Confirm button. Two lookup forms
''' return a corporate e-mail and a signature through their Selecao events.
''' </summary>
Friend Class f77CadCadastroEmail
	Inherits VBLibrary.VB6Form

    ' Implementa um evento Selecao que devolve o codigo selecionado
    ' para o formulario chamador
    Public Event Selecao(ByVal oCadEml As o77CadastroEmail)

    ' Formularios de interface com o usuário
    Private WithEvents fCadEcr As f77CadEmailCorpor
    Private WithEvents fCadAssinatura As f77CadEmailAssinatura

    ''' <summary>
    ''' Data access for the e-mail type records: Carrega, Proximo, Inclui, Edita and Exclui all go
    ''' through this object.
    ''' </summary>
    Dim oCadCadEml As New o77CadCadastroEmail(CR77LibLogin.HSIS.BDConexao)
    ''' <summary>
    ''' Used only by sCarregaObjeto to look up the description of the stored corporate e-mail code.
    ''' </summary>
    Dim oCadEmlCorpor As New o77CadEmailCorpor(CR77LibLogin.HSIS.BDConexao)
    ''' <summary>
    ''' Current record. SALVA fills it, sCarregaObjeto replaces it, and the grid loop in
    ''' sCarregaGrade reassigns it, so SELECT passes on whichever record was assigned last.
    ''' </summary>
    Dim oCadEml As New o77CadastroEmail
    ''' <summary>
    ''' Report manager used by IMPRIME; Form_Load replaces it with a fresh instance before setting
    ''' its preview size.
    ''' </summary>
    Dim Report1 As New CRRelMgr80.CRGerenciadorRelatorios
    ''' <summary>
    ''' True while code fills controls, so the Change and Click handlers leave the Confirm button
    ''' alone.
    ''' </summary>
    Dim fLoading As Boolean
    ''' <summary>
    ''' True from INCLUI until the next Cancel; it routes SALVA to Inclui rather than Edita and
    ''' chooses the audit text.
    ''' </summary>
    Dim fInclusao As Boolean
    ''' <summary>
    ''' Copied from the ModoSelecao argument of Exibe and cleared once the first grid load has
    ''' opened the preset code, so later reloads do not open it again.
    ''' </summary>
    Dim fModoExibe As Boolean

    ''' <summary>
    ''' Privilege key read in Form_Load and checked before EDITA, INCLUI, SALVA, EXCLUI and IMPRIME.
    ''' </summary>
    Dim sUsrPrivInd As String = ""
    ''' <summary>
    ''' Code of the record to load or highlight; Exibe and the grid clicks set it, and sCarregaGrade
    ''' and sCarregaObjeto read it.
    ''' </summary>
    Dim sCodigo As String = ""

    ''' <summary>
    ''' As in the other Change and Click handlers below, a user edit turns on the Confirm button,
    ''' while fLoading keeps fills from sCarregaObjeto and sLimpaTela from doing so.
    ''' </summary>
    Private Sub chkAutomatico_Click() Handles chkAutomatico.Click

        If Not fLoading Then

            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBConfirma, 1)

        End If

    End Sub

    Private Sub chkHabilitado_Click() Handles chkHabilitado.Click

        If Not fLoading Then

            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBConfirma, 1)

        End If

    End Sub

    ''' <summary>
    ''' Fields are enabled or locked by list position, and each position is the type code minus one,
    ''' as loaded in Form_Load. For example, index 10 is type 11, so the automatic box is forced off
    ''' and the attachment and text fields are disabled.
    ''' </summary>
    Private Sub cmbTipoEmail_Click() Handles cmbTipoEmail.Click

        ' Every selection first re-enables these fields, so a type chosen earlier cannot leave
        ' them disabled. Only the cases below turn some of them off again.
        Me.txAnexoEmail.Enabled = True
        Me.cmdAnexo.Enabled = True
        Me.txTextoEmail1.Enabled = True
        Me.chkAutomatico.Enabled = True

        ' Index -1, which INCLUI sets, matches no case and leaves every field enabled. Indexes 6,
        ' 7, 8, 11 and 16 also keep everything enabled.
        Select Case cmbTipoEmail.ListIndex

            ' Types 1, 3, 4, 5, 6, 10 and 16 are always automatic: the box is ticked and locked.
            Case 0, 2, 3, 4, 5, 9, 15

                Me.chkAutomatico.Value = 1

                Me.chkAutomatico.Enabled = False

            ' Type 2 leaves the automatic choice to the user.
            Case 1

                Me.chkAutomatico.Enabled = True

            Case 10

                Me.chkAutomatico.Value = 0

                Me.chkAutomatico.Enabled = False

                Me.txAnexoEmail.Enabled = False
                Me.cmdAnexo.Enabled = False

                Me.txTextoEmail1.Enabled = False
            ' Types 13 to 15 disable the attachment and the text but, unlike index 10, leave the
            ' automatic box as it was.
            Case 12, 13, 14
                Me.txAnexoEmail.Enabled = False
                Me.cmdAnexo.Enabled = False

                Me.txTextoEmail1.Enabled = False

        End Select

        If Not fLoading Then

            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBConfirma, 1)

        End If

    End Sub

    ''' <summary>
    ''' Lets the user pick an attachment file through the shared common dialog, starting in the
    ''' system temp folder, and writes the chosen FileName into the attachment box.
    ''' </summary>
    Private Sub cmdAnexo_Click() Handles cmdAnexo.Click

        Dim iRet As Short

        On Error GoTo TratErro

        With CR77LibConfig.oCmdDialog

            ' With CancelError set, closing the dialog without a choice raises an error instead of
            ' returning an empty name.
            .CancelError = True

            .DialogTitle = "Selecione o Anexo..."

            .Filter = "*.* | *.*"

            .InitDir = CR77LibLogin.HSIS.DiretorioTemp

            ' Action 1 opens the Open dialog, and execution waits here until it closes.
            .Action = 1

            txAnexoEmail.Text = .FileName

        End With

SaidaSub:
        Exit Sub

TratErro:
        ' Error 32755 leaves without any message.
        If Err.Number = 32755 Then
            Resume SaidaSub
        End If

        ' Any other error goes to the shared handler. A return of 5 resumes after the failing
        ' statement; any other value exits.
        iRet = CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "cmdAnexo_Click")

        If iRet = 5 Then
            Resume Next
        End If

        Resume SaidaSub

    End Sub

    ''' <summary>
    ''' Opens the corporate e-mail form in selection mode on the current code. Assigning the
    ''' WithEvents field wires its Selecao event to fCadEcr_Selecao.
    ''' </summary>
    Private Sub cmdCodEmailCorp_Click() Handles cmdCodEmailCorp.Click

        fCadEcr = New f77CadEmailCorpor

        VBLibrary.VB6Methods.Load6(fCadEcr)

        fCadEcr.Exibe(True, txCodEmailCorp.Text)

    End Sub

    ''' <summary>
    ''' Fills in the code and description of the chosen account; the code change then enables
    ''' Confirm through txCodEmailCorp_Change.
    ''' </summary>
    Private Sub fCadEcr_Selecao(ByVal EmailCorpor As o77EmailCorpor) Handles fCadEcr.Selecao

        txCodEmailCorp.Text = EmailCorpor.CodEmailCorp
        lblEmailCorp.Caption = EmailCorpor.Descricao

    End Sub

    ''' <summary>
    ''' Same pattern for the signature lookup opened by cmdCodAssinaturaEmail_Click.
    ''' </summary>
    Private Sub fCadAssinatura_Selecao(ByVal assinatura As oEmailAssinatura) Handles fCadAssinatura.Selecao
        txCodAssinaturaEmail.Text = assinatura.Id
        lblAssinaturaEmail.Caption = assinatura.Descricao
    End Sub

    ''' <summary>
    ''' An error in any branch goes to TratErro, which shows the message and then passes through
    ''' SaidaClicado to restore the cursor.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button)

        On Error GoTo TratErro

        Select Case button.Key

            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub

            Case "SELECT"
                ' The listener receives oCadEml as it currently stands, which is the record last
                ' assigned to it, not necessarily the highlighted grid row.
                RaiseEvent Selecao(oCadEml)
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub

            Case "EDITA"                'Edição do Objeto
                ' Editing needs the change privilege; without it the button does nothing further.
                If Not CR77Lib.CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.PrivAlterar, 0) Then
                    Exit Sub
                End If
                ' The type code stays disabled, so the key cannot change; fInclusao False routes
                ' SALVA to Edita.
                fInclusao = False
                SSTab1.Tab = 1
                SSTab1.set_TabCaption(1, "Edição")
                SSTab1.set_TabEnabled(1, True)
                CRTBAR1.CR_SetBarra("2212100")
                txDescricao.SetFocus()

            Case "INCLUI"                'Inclusão do Objeto
                If Not CR77Lib.CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.PrivAlterar, 0) Then
                    Exit Sub
                End If
                ' Clears the fields and disables the code box before the new code is written in.
                sLimpaTela()
                fInclusao = True
                ' Proximo supplies the new code; the user never types it.
                Me.txCodTipoEmail.Text = oCadCadEml.Proximo()
                ' No type is preselected, so SALVA rejects the record until the user picks one.
                Me.cmbTipoEmail.ListIndex = -1
                CRTBAR1.CR_SetBarra("2221100")
                SSTab1.Enabled = True
                SSTab1.Tab = 1
                SSTab1.set_TabEnabled(1, True)
                SSTab1.set_TabCaption(1, "Inclusão")
                txDescricao.SetFocus()

            Case "EXCLUI"                'Exclusão do Objeto
                If Not CR77Lib.CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.PrivExcluir, 0) Then
                    Exit Sub
                End If

                ' Every action ends by clicking Cancel, which returns to tab 0, clears the fields
                ' and reloads the grid.
                If CR77Lib.oErr.CR_Msg(12, 292, "Confirmação") <> MsgBoxResult.Yes Then
                    CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.tbBtnCancel)
                Else
                    ' Only the code is needed for the delete. It is read from the box, which grid
                    ' clicks and sCarregaObjeto keep filled.
                    oCadEml.CodTipoEmail = Trim(txCodTipoEmail.Text)
                    oCadCadEml.Exclui(oCadEml)
                    CR77Lib.oAudit.CR_Registra("Cad. E-mail/Exclui/Código: " & txCodTipoEmail.Text)
                    CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.tbBtnCancel)
                End If

            Case "SALVA"                 'Gravação do Objeto
                If Not CR77Lib.CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.PrivAlterar, 0) Then
                    Exit Sub
                End If

                'críticas de tela
                If Trim(txDescricao.Text) = "" Then
                    ' The checks run in screen order and stop at the first failure, moving focus
                    ' to the field at fault.
                    CR77Lib.oErr.CR_Msg(152, 64, "Crítica")
                    txDescricao.SetFocus()
                    Exit Sub
                End If

                If cmbTipoEmail.ListIndex < 0 Then
                    CR77Lib.oErr.CR_Msg(24, 64, "Crítica")
                    cmbTipoEmail.Focus()
                    Exit Sub
                End If

                ' The sending account, picked from the corporate e-mails, is required.
                If Trim(txCodEmailCorp.Text) = "" Then
                    CR77Lib.oErr.CR_Msg(24, 64, "Crítica")
                    txCodEmailCorp.SetFocus()
                    Exit Sub
                End If

                ' Hourglass cursor until SaidaClicado resets it.
                Me.MousePointer = 11

                With oCadEml
                    .CodTipoEmail = Trim(txCodTipoEmail.Text)
                    .Descricao = txDescricao.Text
                    ' The stored type is the item's data, not its position; for example, index 10
                    ' stores 11.
                    .TipoEmail = cmbTipoEmail.ItemData(cmbTipoEmail.ListIndex)
                    .CodEmailCorp = Trim(txCodEmailCorp.Text)
                    ' The signature is optional: none is kept as 0.
                    .CodAssinatura = Val(txCodAssinaturaEmail.Text)
                    .Habilitado = chkHabilitado.Value
                    .Automatico = chkAutomatico.Value
                    .AnexoEmail = txAnexoEmail.Text
                    ' The text is kept in ten parts of 245 characters, the 2450 the box takes.
                    .TextoEmail1 = Mid(txTextoEmail1.Text, 1, 245)
                    ' For a 500-character text, part 1 holds characters 1–245, part 2 holds
                    ' 246–490 and part 3 holds the last 10. Parts 4 to 10 are empty because Mid
                    ' past the end of the string returns an empty string.
                    .TextoEmail2 = Mid(txTextoEmail1.Text, 246, 245)
                    .TextoEmail3 = Mid(txTextoEmail1.Text, 491, 245)
                    .TextoEmail4 = Mid(txTextoEmail1.Text, 736, 245)
                    .TextoEmail5 = Mid(txTextoEmail1.Text, 981, 245)
                    .TextoEmail6 = Mid(txTextoEmail1.Text, 1226, 245)
                    .TextoEmail7 = Mid(txTextoEmail1.Text, 1471, 245)
                    .TextoEmail8 = Mid(txTextoEmail1.Text, 1716, 245)
                    .TextoEmail9 = Mid(txTextoEmail1.Text, 1961, 245)
                    .TextoEmail10 = Mid(txTextoEmail1.Text, 2206, 245)
                End With

                If fInclusao Then
                    oCadCadEml.Inclui(oCadEml)
                Else
                    oCadCadEml.Edita(oCadEml)
                End If

                ' The audit text names the action from fInclusao; for example, a new record with
                ' code 7 logs Cad. E-mail/Inclui/Código: 7.
                CR77Lib.oAudit.CR_Registra("Cad. E-mail/" & If(fInclusao, "Inclui/", "Edita/") & "Código: " & txCodTipoEmail.Text)

                ' Cancel reloads the grid so the saved record appears. This is reached only if
                ' Inclui or Edita did not raise an error.
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.tbBtnCancel)

            ' Returns to the list: disables the edit tab, resets fInclusao, clears the fields and
            ' reloads the grid.
            Case "CANCELA"
                CRTBAR1.CR_SetBarra("1222201")
                SSTab1.Tab = 0
                SSTab1.set_TabCaption(1, "...")
                SSTab1.set_TabEnabled(1, False)
                fInclusao = False
                sLimpaTela()
                sCarregaGrade()

            Case "IMPRIME"
                ' Printing is checked against its own print privilege.
                If Not CR77Lib.CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.CRPrivImprimir, 0) Then
                    Exit Sub
                End If
                Me.MousePointer = 11
                With Report1
                    .LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)
                    .SelectionFormula = ""
                    ' Single quotes in the company name are doubled so the name stays inside the
                    ' quoted formula literal.
                    .SetFormula("NomEmpr= '" & Replace(CR77LibLogin.HSIS.NomeEmpresa, "'", "''") & "'", 1)
                    .ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rpCadEml", False, 0)
                    ' Action(1) returns False on failure, and the report's own error code and text
                    ' are then shown.
                    If Not .Action(1) Then
                        CR77Lib.oErr.CR_ExibeErros(.CodErro, .MsgErro, 16, "Impressão", 0)
                    End If
                End With

        End Select

SaidaClicado:
        ' Both the normal and the error path pass through here, so the cursor is always restored.
        Me.MousePointer = 0
        Exit Sub

TratErro:
        Call CR77Lib.CR_s77ExibeMsg(Err, "Operação")
        Resume SaidaClicado

    End Sub

    ''' <summary>
    ''' Prepares the form once: help context, icon, position, report preview, a disabled edit tab,
    ''' the privilege key and the type list. Exibe must still be called to fill the grid.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load

        ' Seta o Help Context ID
        CR77Lib.setaHelpContextID(Me)

        Me.Icon = CR77LibView.FMDI.Icon

        ' Seta a posicao canto superior esquerdo (0,0) do MDIForm
        CR77Lib.CR_s77SetLeftPos(Me, 0)

        ' Carrega as configuraes de impressao do formulario
        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        ' The preview dimensions are applied to the fresh Report1 created just above.
        CR77LibRelats.CR_s77SetRPreviewDim(Report1, lblTitulo.Caption)

        SSTab1.Tab = 0
        SSTab1.set_TabCaption(1, "...")
        SSTab1.set_TabEnabled(1, False)

        ' Pega o privilegio de seguranca de acesso
        sUsrPrivInd = P_CAD.P_Priv.CadEmail

        ' Items are added in type order with ItemData equal to the type, so list position is
        ' always the type minus one; sCarregaObjeto and cmbTipoEmail_Click rely on this.
        Me.cmbTipoEmail.AddItem("1-Aviso de admissão", -1)
        Me.cmbTipoEmail.set_ItemData(Me.cmbTipoEmail.NewIndex, 1)

        Me.cmbTipoEmail.AddItem("2-Candidato reprovado", -1)
        Me.cmbTipoEmail.set_ItemData(Me.cmbTipoEmail.NewIndex, 2)

        Me.cmbTipoEmail.AddItem("3-Vencimento Contrato", -1)
        Me.cmbTipoEmail.set_ItemData(Me.cmbTipoEmail.NewIndex, 3)

        Me.cmbTipoEmail.AddItem("4-Vencimento Férias", -1)
        Me.cmbTipoEmail.set_ItemData(Me.cmbTipoEmail.NewIndex, 4)

        Me.cmbTipoEmail.AddItem("5-Aviso de Curso", -1)
        Me.cmbTipoEmail.set_ItemData(Me.cmbTipoEmail.NewIndex, 5)

        Me.cmbTipoEmail.AddItem("6-Aviso de Audiência", -1)
        Me.cmbTipoEmail.set_ItemData(Me.cmbTipoEmail.NewIndex, 6)

        Me.cmbTipoEmail.AddItem("7-Vencimento Exame", -1)
        Me.cmbTipoEmail.set_ItemData(Me.cmbTipoEmail.NewIndex, 7)

        Me.cmbTipoEmail.AddItem("8-Avaliação e Desempenho", -1)
        Me.cmbTipoEmail.set_ItemData(Me.cmbTipoEmail.NewIndex, 8)

        Me.cmbTipoEmail.AddItem("9-Alertas do Sistema", -1)
        Me.cmbTipoEmail.set_ItemData(Me.cmbTipoEmail.NewIndex, 9)

        ' Only the caption of item 10 depends on the installation's custom ID; its data is 10
        ' either way.
        If CR77LibLogin.HSIS.CustomID = "CST0013" Then

            Me.cmbTipoEmail.AddItem("10-Aprovações Salariais (Cargos e Salários)", -1)
            Me.cmbTipoEmail.set_ItemData(Me.cmbTipoEmail.NewIndex, 10)

        Else

            Me.cmbTipoEmail.AddItem("10-E-mails do Portal", -1)
            Me.cmbTipoEmail.set_ItemData(Me.cmbTipoEmail.NewIndex, 10)

        End If


        Me.cmbTipoEmail.AddItem("11-Recibo de Pagamentos", -1)
        Me.cmbTipoEmail.set_ItemData(Me.cmbTipoEmail.NewIndex, 11)

        Me.cmbTipoEmail.AddItem("12-Pirâmide de Segurança", -1)
        Me.cmbTipoEmail.set_ItemData(Me.cmbTipoEmail.NewIndex, 12)

        Me.cmbTipoEmail.AddItem("13-Controle de Horas", -1)
        Me.cmbTipoEmail.set_ItemData(Me.cmbTipoEmail.NewIndex, 13)

        Me.cmbTipoEmail.AddItem("14-Estado Civil", -1)
        Me.cmbTipoEmail.set_ItemData(Me.cmbTipoEmail.NewIndex, 14)

        Me.cmbTipoEmail.AddItem("15-Retorno Afastamento", -1)
        Me.cmbTipoEmail.set_ItemData(Me.cmbTipoEmail.NewIndex, 15)

        Me.cmbTipoEmail.AddItem("16-Parcelas Consiga Linx", -1)
        Me.cmbTipoEmail.set_ItemData(Me.cmbTipoEmail.NewIndex, 16)

        Me.cmbTipoEmail.AddItem("17-Trabalhe Conosco", -1)
        Me.cmbTipoEmail.set_ItemData(Me.cmbTipoEmail.NewIndex, 17)

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

        ' Errors during release are ignored, and each remaining step still runs.
        On Error Resume Next

        ' Seta a posicao canto superior esquerdo (0,0) do MDIForm
        CR77Lib.CR_s77SetLeftPos(Me, 1)

        ' Destroi todos os objetos ja instanciados
        fCadEcr = Nothing

        oCadCadEml = Nothing
        oCadEml = Nothing
        fCadAssinatura = Nothing
    End Sub

    ''' <summary>
    ''' Runs when the form first appears. If table EML_CADASTRO_EMAIL lacks column CodAssinatura,
    ''' the user is told to run a service and the form closes before any use.
    ''' </summary>
    Private Sub f77CadCadastroEmail_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If Not CR77Lib.oModObj.CR_fGetExisteTabela("EML_CADASTRO_EMAIL", "CodAssinatura") Then
            MsgBox("Para continuar é necessário executar o Serviço 875.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Atualização do sistema")
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Column 0 holds the code. An empty cell clears the selection; otherwise the record is loaded
    ''' and the whole row is highlighted.
    ''' </summary>
    Private Sub grGrid_Click() Handles grGrid.Click

        With grGrid
            .Col = 0

            ' Rows past the loaded records are empty because sCarregaGrade pads the grid to 30
            ' rows.
            If .Text = "" Then
                sCodigo = ""

                CRTBAR1.CR_SetBarra("1222201")

            Else

                sCodigo = .Text
                txCodTipoEmail.Text = sCodigo

                sCarregaObjeto()

                CRTBAR1.CR_SetBarra("2112101")
                .ColSel = (.Cols - 1)

            End If
        End With

    End Sub

    ''' <summary>
    ''' Works like a single click but then presses the toolbar's Altera button instead of only
    ''' setting the bar state.
    ''' </summary>
    Private Sub grGrid_DblClick() Handles grGrid.DblClick

        With grGrid
            .Col = 0

            If .Text = "" Then

                sCodigo = ""

                CRTBAR1.CR_SetBarra("1222201")

            Else

                sCodigo = .Text
                txCodTipoEmail.Text = sCodigo

                sCarregaObjeto()

                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBAltera)

                .ColSel = (.Cols - 1)

            End If
        End With

    End Sub

    ''' <summary>
    ''' Leaving tab 1 through the tab strip presses the toolbar's Desiste button, ending the edit
    ''' the same way the toolbar would.
    ''' </summary>
    Private Sub SSTab1_Click(ByRef PreviousTab As Short) Handles SSTab1.Click

        If PreviousTab = 1 Then
            CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBDesiste)
        End If

    End Sub

    Private Sub txAnexoEmail_Change() Handles txAnexoEmail.Change

        If Not fLoading Then

            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBConfirma, 1)

        End If

    End Sub

    ' Eventos associados a troca de foco/saida do campo Email Corporativo
    Private Sub txCodEmailCorp_Change() Handles txCodEmailCorp.Change

        ' A typed code does not refresh the description beside it; only the lookup form fills that
        ' label.
        If Not fLoading Then

            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBConfirma, 1)

        End If

    End Sub

    ''' <summary>
    ''' Clearing the code also clears the label beside it, so the description never stays next to an
    ''' empty code.
    ''' </summary>
    Private Sub txCodEmailCorp_LostFocus() Handles txCodEmailCorp.LostFocus

        If Me.txCodEmailCorp.Text = "" Then

            Me.lblEmailCorp.Caption = ""

        End If

    End Sub
    ' Eventos associados a troca de foco/saida do campo Assinatura de Email
    Private Sub txCodAssinaturaEmail_Change() Handles txCodAssinaturaEmail.Change
        If Not fLoading Then

            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBConfirma, 1)

        End If
    End Sub
    ''' <summary>
    ''' Same rule for the signature code and its label.
    ''' </summary>
    Private Sub txCodAssinaturaEmail_LostFocus() Handles txCodAssinaturaEmail.LostFocus
        If Me.txCodAssinaturaEmail.Text = "" Then
            Me.lblAssinaturaEmail.Caption = ""
        End If
    End Sub

    Private Sub txDescricao_Change() Handles txDescricao.Change

        If Not fLoading Then

            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBConfirma, 1)

        End If

    End Sub

    Private Sub txTextoEmail1_Change() Handles txTextoEmail1.Change
        If Not fLoading Then

            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBConfirma, 1)

        End If
    End Sub

    ' Esta rotina e chamada logo apos o form_load
    ' Seta algumas propriedades e exibe o formulario
    Public Sub Exibe(Optional ByVal ModoSelecao As Boolean = False, Optional ByVal pCodigo As String = "")

        ' ModoSelecao enables the SELECT button and, together with pCodigo, makes the first grid
        ' load open that record for change.
        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)

        CRTBAR1.CR_PermiteSelecao = ModoSelecao

        CRTBAR1.CR_SetBarra("1222201")

        fModoExibe = ModoSelecao
        sCodigo = pCodigo

        With grGrid
            ' Six columns, filled in this order by sCarregaGrade: code, description, type caption,
            ' attachment, enabled flag and automatic flag.
            .Cols = 6

            .Row = 0
            .Col = 0
            .set_ColAlignment(0, 2)
            .set_ColWidth(0, 1200)
            .Text = "Cód. Tipo"

            .Col = 1
            .set_ColAlignment(1, 2)
            .set_ColWidth(1, 4300)
            .Text = "Denominação"

            .Col = 2
            .set_ColAlignment(2, 2)
            .set_ColWidth(2, 2600)
            .Text = "Tipo E-mail"

            .Col = 3
            .set_ColAlignment(3, 3)
            .set_ColWidth(3, 550)
            .Text = "Anexo"

            .Col = 4
            .set_ColAlignment(4, 3)
            .set_ColWidth(4, 840)
            .Text = "Habilitado"

            .Col = 5
            .set_ColAlignment(5, 3)
            .set_ColWidth(5, 900)
            .Text = "Automático"
        End With

        ' The grid is filled before Show, so the form appears already populated.
        sCarregaGrade()
        Me.Show()

    End Sub

    ''' <summary>
    ''' Lets callers turn the toolbar title on or off after Exibe.
    ''' </summary>
    Public Sub MostraTituloTBar(ByVal Mostra As Boolean)
        CRTBAR1.CR_MostraTitulo(Mostra)
    End Sub

    ' Carrega a grade com as categorias cadastradas
    Private Sub sCarregaGrade()

        ' Grid row whose code equals sCodigo; it stays 0, the header row, if no record matches.
        Dim iQtdLinGrid As Short
        Dim iLinNum As Short

        On Error GoTo TratErro

        Me.MousePointer = 11

        fLoading = True

        With grGrid

            ' Setting 1 row drops the old data, and 30 rows then give a fixed blank area that
            ' grows only when more records arrive.
            .Rows = 1
            .Rows = 30
            iLinNum = 0

            With oCadCadEml
                .Carrega("")

                ' The loop variable is the form field oCadEml, so after the loop it refers to the
                ' last listed record.
                For Each oCadEml In .CadastroEmails

                    iLinNum = iLinNum + 1

                    With grGrid

                        ' Verifica se tem necessidade de alterar o numero de
                        ' linhas do grid
                        If iLinNum > (.Rows - 1) Then

                            ' Row 0 is the header, so 29 records fit at first; the 30th record
                            ' finds Rows = 30 and sets it to 31.
                            .Rows = iLinNum + 1

                        End If

                        .Row = iLinNum
                        .Col = 0

                        .Text = oCadEml.CodTipoEmail

                        If sCodigo = oCadEml.CodTipoEmail Then
                            iQtdLinGrid = iLinNum
                        End If

                        .Col = 1
                        .Text = oCadEml.Descricao & ""

                        .Col = 2

                        Select Case oCadEml.TipoEmail

                            Case 1

                                .Text = "1-Aviso de admissão"

                            Case 2

                                .Text = "2-Candidato reprovado"

                            Case 3

                                .Text = "3-Vencto. Contrato"

                            Case 4

                                .Text = "4-Vencto. Férias"

                            Case 5

                                .Text = "5-Aviso de Curso"

                            Case 6

                                .Text = "6-Aviso de Audiência"

                            Case 7

                                .Text = "7-Vencimento Exame"

                            Case 8

                                .Text = "8-Avaliação e Desempenho"

                            Case 9

                                .Text = "9-Alertas do Sistema"

                            Case 10

                                .Text = "10-Aviso de Aprovações"

                            Case 11

                                .Text = "11-Recibo de Pagamentos"

                            Case 12

                                .Text = "12-Pirâmide de Segurança"

                            Case 13

                                .Text = "13-Controle de Horas"

                        Case 14

                            .Text = "14-Estado Civil"

                        Case 15

                            .Text = "15-Retorno de Afastamento"

                        Case 16

                            .Text = "16-Parcelas ConsigaLinx"

                        Case 17

                            .Text = "17-Trabalhe Conosco"

                            Case Else

                                .Text = ""

                        End Select

                        .Col = 3

                        ' Any non-blank attachment path shows Sim.
                        .Text = If(Trim(oCadEml.AnexoEmail) <> "", "Sim", "Não")

                        .Col = 4

                        .Text = If(oCadEml.Habilitado = 0, "Sim", "Não")

                        .Col = 5

                        .Text = If(oCadEml.Automatico = 1, "Sim", "Não")

                    End With

                    ' Lets the window repaint during long loads; fLoading stays True, so events
                    ' raised meanwhile do not enable Confirm.
                    VBLibrary.VB6Methods.DoEvents6()

                Next

            End With

            If iLinNum > 0 Then

                SSTab1.Enabled = True

                ' Only a load in selection mode with a preset code opens that record, and
                ' fModoExibe is cleared so this happens once.
                If fModoExibe And sCodigo <> "" Then

                    ' Carrega os dados
                    sCarregaObjeto()

                    grGrid.Row = iQtdLinGrid
                    grGrid.Col = 0
                    grGrid.ColSel = grGrid.Cols - 1

                    CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBAltera)
                    fModoExibe = False

                End If

            End If

        End With

' The normal path and the error path both reset fLoading and the cursor here.
SaidaSub:
        fLoading = False
        Me.MousePointer = 0

        Exit Sub

TratErro:
        Call CR77Lib.CR_s77ExibeMsg(Err, "Carga da Tela")
        Resume SaidaSub

    End Sub

    ''' <summary>
    ''' Loads the record for sCodigo into every field while fLoading is set; the type list is
    ''' positioned at TipoEmail minus one, so type 11 selects index 10. If the load returns no
    ''' collection, the fields keep their previous values.
    ''' </summary>
    Private Sub sCarregaObjeto()
        Dim lAssinatura As oEmailAssinatura

        On Error GoTo TratErro

        Me.MousePointer = 11
        fLoading = True

        With oCadCadEml

            .Carrega(sCodigo)

            If Not .CadastroEmails Is Nothing Then

                Me.oCadEml = .Item(1)

                With oCadEml

                    ' Codigo do Tipo Email
                    Me.txCodTipoEmail.Text = .CodTipoEmail

                    ' Descricao
                    Me.txDescricao.Text = .Descricao

                    ' Codigo Email Corporativo, with the account's description beside it
                    Me.txCodEmailCorp.Text = .CodEmailCorp
                    Me.lblEmailCorp.Caption = ""
                    If Trim(.CodEmailCorp) <> "" Then
                        oCadEmlCorpor.Carrega(.CodEmailCorp)
                        If oCadEmlCorpor.Contador > 0 Then Me.lblEmailCorp.Caption = oCadEmlCorpor.Item(1).Descricao
                    End If

                    ' A signature code of 0 or less, which is what SALVA stores for none, shows as
                    ' blank.
                    Me.txCodAssinaturaEmail.Text = IIf(.CodAssinatura <= 0, "", .CodAssinatura)
                    Me.lblAssinaturaEmail.Caption = ""
                    If .CodAssinatura > 0 Then
                        ' A new lookup object fetches the signature description each time; if none
                        ' is found, the label stays blank.
                        lAssinatura = New oCadEmailAssinatura(CR77LibLogin.HSIS.BDConexao).Buscar(.CodAssinatura)
                        If Not lAssinatura Is Nothing Then Me.lblAssinaturaEmail.Caption = lAssinatura.Descricao
                    End If

                    ' Tipo de Email
                    Me.cmbTipoEmail.ListIndex = .TipoEmail - 1

                    ' Ativo/Inativo
                    Me.chkHabilitado.Value = .Habilitado

                    ' Automatico
                    Me.chkAutomatico.Value = .Automatico

                    ' Anexo
                    Me.txAnexoEmail.Text = .AnexoEmail

                    ' Texto do Email

                    Me.txTextoEmail1.Text = .TextoEmail1 & ""
                    ' AppendText joins the ten parts back into one text, reversing the split done
                    ' in SALVA.
                    Me.txTextoEmail1.AppendText(.TextoEmail2 & "")
                    Me.txTextoEmail1.AppendText(.TextoEmail3 & "")
                    Me.txTextoEmail1.AppendText(.TextoEmail4 & "")
                    Me.txTextoEmail1.AppendText(.TextoEmail5 & "")
                    Me.txTextoEmail1.AppendText(.TextoEmail6 & "")
                    Me.txTextoEmail1.AppendText(.TextoEmail7 & "")
                    Me.txTextoEmail1.AppendText(.TextoEmail8 & "")
                    Me.txTextoEmail1.AppendText(.TextoEmail9 & "")
                    Me.txTextoEmail1.AppendText(.TextoEmail10 & "")

                End With

            End If

        End With

SaidaSub:
        fLoading = False
        Me.MousePointer = 0

        Exit Sub

TratErro:
        Call CR77Lib.CR_s77ExibeMsg(Err, "Busca Dados")
        Resume SaidaSub

    End Sub

    ''' <summary>
    ''' Empties the edit fields while fLoading is set and disables the code box, which INCLUI then
    ''' fills from Proximo. The type list and the enabled states of the fields are not reset here.
    ''' </summary>
    Private Sub sLimpaTela()

        On Error GoTo TratErro

        Me.MousePointer = 11

        fLoading = True

        Me.txCodTipoEmail.Text = ""
        Me.txCodTipoEmail.Enabled = False

        Me.txDescricao.Text = ""

        Me.txCodEmailCorp.Text = ""
        Me.chkHabilitado.Value = 0
        Me.chkAutomatico.Value = 0
        Me.txAnexoEmail.Text = ""
        Me.txTextoEmail1.Text = ""
        Me.lblEmailCorp.Caption = ""
        Me.txCodAssinaturaEmail.Text = ""
        Me.lblAssinaturaEmail.Caption = ""
SaidaSub:
        fLoading = False
        Me.MousePointer = 0

        Exit Sub

TratErro:
        Call CR77Lib.CR_s77ExibeMsg(Err, "Limpeza da Tela")
        Resume SaidaSub

    End Sub

    ''' <summary>
    ''' Opens the signature form in selection mode on the current code; its Selecao event returns to
    ''' fCadAssinatura_Selecao.
    ''' </summary>
    Private Sub cmdCodAssinaturaEmail_Click() Handles cmdCodAssinaturaEmail.Click
        fCadAssinatura = New f77CadEmailAssinatura
        VBLibrary.VB6Methods.Load6(fCadAssinatura)
        fCadAssinatura.Exibe(True, txCodAssinaturaEmail.Text)
    End Sub

End Class
