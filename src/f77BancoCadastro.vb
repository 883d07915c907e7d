' Maintains bank and agency records in a two-tab form. The first tab lists every record in grGrid,
' and the second tab edits one record; a single oBancoAgencia object carries data to and from the
' database for listing, loading, saving and deleting. Toolbar clicks reach CRTBAR1_Clicado, which
' branches on the button key. A grid click puts the selected code into txCodBcoAg, and EDITA or
' EXCLUI then act on that code. liModoEdicao (0 browse, 1 insert, 2 edit) decides how Salva
' writes. lfLoading stops the many change handlers from resetting the toolbar while code fills the
' fields. Form_Load must give oBcoAg its connection before the first grid load.
Partial Friend Class f77BancoCadastro
    Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' Form_Load replaces this with a new instance before setting its preview size; apart from that
    ''' setup, only the IMPRIME case uses it.
    ''' </summary>
    Private Report1 As New CRRelMgr80.CRGerenciadorRelatorios
    ''' <summary>
    ''' Shared by the list, the single-record load, save and delete. The caller sets CodBancoAgencia
    ''' and TpAcesso before MontaSet; Retorno 0 means the last call succeeded.
    ''' </summary>
    Private oBcoAg As New oBancoAgencia
    Private iGrupoBancoAnt As Integer
    ''' <summary>
    ''' 0 while browsing, 1 after INCLUI, 2 after EDITA. Salva receives it, and the audit text uses
    ''' it to pick "Inclui/" or "Edita/".
    ''' </summary>
    Private liModoEdicao As Short
    ''' <summary>
    ''' Nonzero while sBuscaDados or sLimpaTela fill the fields, so the change handlers skip
    ''' CR_SetBarra and a fill done by code does not look like a user edit.
    ''' </summary>
    Private lfLoading As Short
    ''' <summary>
    ''' The four mask/format strings are filled ByRef by the CR_fGetMascEdicao lookups. Each keeps
    ''' the value of its last successful lookup until the next one replaces it.
    ''' </summary>
    Private bancoFormat As String = ""
    Private bancoMask As String = ""
    Private agenciaFormat As String = ""
    Private agenciaMask As String = ""
    ''' <summary>
    ''' Set in Form_Load. Every guarded toolbar action passes it to CR_f76ChecaUsrPriv together with
    ''' the privilege the action needs (update, delete or print).
    ''' </summary>
    Private lsUsrPrivInd As String = ""
    Private tabela As String = ""

    ''' <summary>
    ''' Built in InitializeComponents from two buttons. Index 0 maps to record type 1 and index 1 to
    ''' type 2.
    ''' </summary>
    Public opTpBanco As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    ''' <summary>
    ''' Wraps a single button, at index 0.
    ''' </summary>
    Public cmdPList As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        ' InitializeComponents runs first, so the controls exist before the toolbar handler is
        ' attached below.
        MyBase.New()
        InitializeComponents()
        ' CRTBAR1_Clicado has no Handles clause, so this line is the only link from the toolbar to
        ' it.
        AddHandler CRTBAR1.Clicado, AddressOf CRTBAR1_Clicado
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        opTpBanco = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opTpBanco_000, opTpBanco_001})
        cmdPList = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPList_000})
        Me.ObjectIsInitializing = False
    End Sub

    Private Sub chkDesabilitada_Click() Handles chkDesabilitada.Click

        ' Only a user click on the box resets the toolbar; a change made by sBuscaDados or
        ' sLimpaTela is skipped.
        If Me.lfLoading = 0 Then
            CRTBAR1.CR_SetBarra("2201100")
        End If

    End Sub

    Private Sub cmdGruposxAgencia_Click() Handles cmdGruposxAgencia.Click
        ' Passes the current code box value, which is empty until a grid row is clicked or a
        ' record is loaded.
        f77VincAgenciaxGrupo.CodBancoAgencia = Me.txCodBcoAg.Text
        ' Show(0) opens the linked form modeless, so this form stays usable behind it.
        f77VincAgenciaxGrupo.Show(0)
    End Sub

    ''' <summary>
    ''' Sets up the shared picklist PL1 for the given index and opens it with Ativa. The chosen
    ''' value comes back through PL1_Change, which acts only on index 0. PL1_Change and
    ''' PL1_TrapError also reset the mouse pointer.
    ''' </summary>
    Private Sub cmdPlist_Click(ByRef Index As Short)

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        ' configuracao do picklist
        PL1.DBConexao = CR77LibLogin.HSIS.BDConexao
        PL1.DBClasse = CR77LibLogin.HSIS.BDClasse
        PL1.Indice = Index

        ' valores variaveis de acordo com o indice
        Select Case Index
            Case 0
                ' Index 0 lists the character-keyed ESTADO table; its result fills txEndEstado.
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crpTabCaracter
                PL1.Titulo = "Estados"
                PL1.Sql = "ESTADO"

            Case 1
                ' Index 1 names the code and name columns of BANCO_AGRUPAMENTO and gives one ORDER
                ' BY for code order and one for alphabetical order.
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crpTabTodos
                PL1.Titulo = "Agrupamento de Bancos"
                PL1.Campo1 = "bcaCodAgrup"
                PL1.Campo2 = "bcaDenominacao"
                PL1.Sql = "BANCO_AGRUPAMENTO"
                PL1.SqlOrdCod = "ORDER BY bcaCodAgrup ASC"
                PL1.SqlOrdAlfa = "ORDER BY bcaDenominacao ASC"
        End Select

        PL1.Ativa()

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub

    ''' <summary>
    ''' Every action goes through this handler. A runtime error jumps to Trata_Erros, which shows it
    ''' and resumes at Sai_Rotina to restore the pointer. The early Exit Sub lines all run before
    ''' any hourglass is set, so none of them leaves the pointer busy.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button)

        On Error GoTo Trata_Erros

        Select Case button.Key

            Case "SAI"

                ' Unloading runs QueryUnload and Unload. The Exit Sub keeps the handler from
                ' touching the form after that.
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub

            Case "INCLUI"

                ' Without update privilege the handler returns and the form is left unchanged.
                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivAtualiza, 0) Then Exit Sub
                ' Clearing happens before the mode switch. That way the field changes made by
                ' sLimpaTela, which run under lfLoading, do not touch the toolbar state set
                ' further down.
                sLimpaTela()
                ' sLimpaTela selects "Estabelecimento Bancário", whose address frame is enabled.
                Me.frBanco.Enabled = True
                ' Mode 1 makes the later SALVA insert a new record.
                liModoEdicao = 1
                Me.SSTab1.TabEnabled(1) = True
                Me.SSTab1.Tab = 1
                Me.SSTab1.TabCaption(1) = "Inclusão"
                Me.txCodBcoAg.SetFocus()
                CRTBAR1.CR_SetBarra("2202100")

            Case "EDITA"

                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivAtualiza, 0) Then Exit Sub
                liModoEdicao = 2
                Me.SSTab1.TabEnabled(1) = True
                Me.SSTab1.Tab = 1
                Me.SSTab1.TabCaption(1) = "Edição"
                ' Loads the record whose code is in txCodBcoAg, placed there by a grid click or
                ' double-click. It also disables the code box so the key cannot change during the
                ' edit.
                sBuscaDados()
                CRTBAR1.CR_SetBarra("2202100")

            Case "EXCLUI"

                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivExclui, 0) Then Exit Sub

                ' Only a Yes answer deletes. Any other answer falls through to Sai_Rotina.
                If CR77Lib.oErr.CR_Msg(12, 292, "Exclusão") = MsgBoxResult.Yes Then
                    Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                    With oBcoAg
                        .CodBancoAgencia = Trim(txCodBcoAg.Text)
                        .Exclui()
                        ' After a failed delete (Retorno nonzero), the form stays on the current
                        ' tab with no audit entry.
                        If .Retorno = 0 Then
                            CR77Lib.oAudit.CR_Registra("Bancos/Agências/Exclui/Cód.:" & .CodBancoAgencia)
                            ' Clicking Cancela runs the CANCELA case, which clears the fields,
                            ' returns to the list tab and reloads the grid so the deleted row is
                            ' gone.
                            CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)
                        End If
                    End With
                End If

            Case "SALVA"

                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivAtualiza, 0) Then Exit Sub

                ' Code and name are required; the save stops at the first empty one.
                If Trim(txCodBcoAg.Text) = "" Then
                    CR77Lib.oErr.CR_Msg(13, 64, "Crítica")
                    txCodBcoAg.SetFocus()
                    Exit Sub
                ElseIf Trim(txNomeBco.Text) = "" Then
                    CR77Lib.oErr.CR_Msg(14, 64, "Crítica")
                    txNomeBco.SetFocus()
                    Exit Sub
                End If
                ' A blank state is accepted; a filled-in one must exist in the ESTADO table.
                If Trim(txEndEstado.Text) <> "" Then
                    ' The trimmed, upper-cased state is checked and is also what gets saved. For
                    ' example, " sp " becomes "SP".
                    txEndEstado.Text = UCase(Trim(txEndEstado.Text))
                    If CR77Lib.oModObj.CR_fGetDescrCarac("ESTADO", txEndEstado.Text) = "" Then
                        CR77Lib.oErr.CR_Msg(24, 64, "Crítica")
                        txEndEstado.SetFocus()
                        Exit Sub
                    End If
                End If

                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                With oBcoAg
                    .CodBancoAgencia = Trim(txCodBcoAg.Text)
                    ' opTpBanco(0) is type 1 and opTpBanco(1) type 2, as sBuscaDados reads them.
                    .TipoBancoAgencia = If(opTpBanco(0).Value, 1, 2)
                    .NomeBanco = txNomeBco.Text
                    ' The masked boxes (txe prefix) are read through GetTextBoxValue; the plain
                    ' text boxes go into the object as typed, without trimming.
                    .CodBanco = CRLib80.CRBiblioteca.GetTextBoxValue(txeCodBco)
                    .NroAgenciaDigito = CRLib80.CRBiblioteca.GetTextBoxValue(txeNroAg)
                    .NomeAgencia = txNomeAg.Text
                    .PracaAgencia = txPracaAg.Text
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
                    ' The grid later shows "Não" in the Habilitado column when this value is 1. So
                    ' a checked box (1) lists the record as not enabled.
                    .Habilitado = chkDesabilitada.Value
                    ' Mode 1 inserts and mode 2 updates. In mode 0 both tabs' flow blocks SALVA,
                    ' because INCLUI or EDITA set the mode first.
                    .Salva(liModoEdicao)
                    ' Retorno values above 2 (15 code exists, 45 code not found) are message
                    ' numbers; 1 and 2 keep the form as it is.
                    If .Retorno > 2 Then
                        CR77Lib.oErr.CR_Msg(.Retorno, 16, "Salva")
                    ElseIf .Retorno = 0 Then
                        ' For example, editing code 341 records "Bancos/Agências/Edita/Cód.:341".
                        CR77Lib.oAudit.CR_Registra("Bancos/Agências/" & If(liModoEdicao = 1, "Inclui/", "Edita/") & "Cód.:" & .CodBancoAgencia)
                        CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)
                    End If
                End With

            Case "CANCELA"

                ' Order matters here: clear the fields, drop to mode 0, go to the list tab, lock
                ' the edit tab, then reload the grid so it shows any save or delete.
                sLimpaTela()
                liModoEdicao = 0
                Me.SSTab1.Tab = 0
                Me.SSTab1.TabCaption(1) = "<...>"
                Me.SSTab1.TabEnabled(1) = False
                sMostraGrid()
                CRTBAR1.CR_SetBarra("1202201")

            Case "IMPRIME"

                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivImprime, 0) Then Exit Sub
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                ' Logs the report on with the registered data source and credentials before any
                ' formula or file is set.
                Report1.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)
                ' Single quotes in the company name are doubled so the formula literal stays
                ' closed. For example, A'B becomes 'A''B'.
                Report1.SetFormula("NomEmpr= '" & Replace(CR77LibLogin.HSIS.NomeEmpresa, "'", "''") & "'", 0)
                ' Builds the report file path from the base name "rpcbco".
                Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rpcbco", False, 0)
                ' Action(1) returning False shows the report's own error code and message, not a
                ' runtime error.
                If Not Report1.Action(1) Then CR77Lib.oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)

        End Select

Sai_Rotina:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Trata_Erros:
        ' Any runtime error in the cases above ends up here, then goes back to Sai_Rotina.
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume Sai_Rotina
    End Sub

    ''' <summary>
    ''' Prepares the toolbar, tabs, privilege key, data objects and both grids, then loads the list.
    ''' The connection set on oBcoAg must come before sMostraGrid, which queries through it.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load

        CR77Lib.setaHelpContextID(Me)
        On Error GoTo logErr1

        Me.Icon = CR77LibView.FMDI.Icon
        Me.Left = 45
        Me.Top = 45

        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        CR77LibRelats.CR_s77SetRPreviewDim(Report1, Me.Caption)
        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("1202201")
        SSTab1.Tab = 0
        ' The edit tab stays locked until INCLUI or EDITA enables it.
        SSTab1.TabEnabled(1) = False
        lsUsrPrivInd = P_CAD.P_Priv.CadBcoAge
        liModoEdicao = 0

        With oBcoAg
            .BD = CR77LibLogin.HSIS.BDConexao
            .TipoBanco = CR77LibLogin.HSIS.BDClasse
        End With

        With PL1
            .DBClasse = CR77LibLogin.HSIS.BDClasse
            .DBConexao = CR77LibLogin.HSIS.BDConexao
        End With

        With grGrid
            .Cols = 3
            ' Makes the row count fill the grid's height at 230 units per row. For example, a
            ' height of 4600 gives 20 rows: the header plus 19 blank rows.
            .Rows = .Height / 230
            .Row = 0
            .Col = 0
            .ColWidth(0) = 1200
            .FixedAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .Text = "Código"

            .Col = 1
            .ColWidth(1) = 6150
            .FixedAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .Text = "Nome"

            .Col = 2
            .ColWidth(2) = 1200
            .FixedAlignment(2) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .Text = "Habilitado"
        End With

        ' A hidden twin of grGrid with the same columns. sMostraGrid shows it while grGrid is
        ' hidden and being refilled.
        With msfFake
            .Cols = 3
            .Rows = .Height / 230
            .Row = 0
            .Col = 0
            .ColWidth(0) = 1200
            .FixedAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .Text = "Código"

            .Col = 1
            .ColWidth(1) = 6150
            .FixedAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .Text = "Nome"

            .Col = 2
            .ColWidth(2) = 1200
            .FixedAlignment(2) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .Text = "Habilitado"
            .Visible = False
        End With

        sMostraGrid()
        Exit Sub

logErr1:
        ' Errors during setup are reported, and the rest of the setup is skipped.
        CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, tabela)
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' An active save button means there are unsaved changes. A Yes answer clicks save and cancels
    ''' the unload, so the form stays open; any other answer lets it close without saving.
    ''' </summary>
    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
        If (CRTBAR1.CR_BotaoAtivo(CRToolBar80.crEnumTBBotoes.btGravar)) Then
            If (CR77Lib.oErr.CR_Msg(1, 36, "Aviso") = vbYes) Then
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.btGravar)
                Cancel = True
            End If
        End If
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Reads column 0 of the clicked row. Blank rows, which are the padding rows sMostraGrid adds,
    ''' give an empty code and only change the toolbar. Otherwise the code is copied for EDITA or
    ''' EXCLUI and the whole row is selected.
    ''' </summary>
    Private Sub grGrid_Click() Handles grGrid.Click

        With grGrid
            .Col = 0
            If (.Text = "") Then
                CRTBAR1.CR_SetBarra("1222201")
            Else
                txCodBcoAg.Text = .Text
                ' Stretches the selection to the last column so the full row is highlighted.
                .ColSel = .Cols - 1
                CRTBAR1.CR_SetBarra("2112102")
            End If
        End With

    End Sub

    ''' <summary>
    ''' A double-click on a blank row clicks the toolbar's new button. On a filled row it stores the
    ''' code and clicks the open button.
    ''' </summary>
    Private Sub grGrid_DblClick() Handles grGrid.DblClick

        With grGrid
            .Col = 0
            If (.Text = "") Then
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.btNovo)
            Else
                txCodBcoAg.Text = .Text
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.btAbrir)
            End If
        End With

    End Sub

    ''' <summary>
    ''' frBanco is enabled only when option 0 (type 1) is chosen. As with the other inputs, the
    ''' toolbar changes only for a user click, not during loading.
    ''' </summary>
    Private Sub opTpBanco_click(ByRef Index As Short)

        If opTpBanco(0).Value Then
            Me.frBanco.Enabled = True
        Else
            Me.frBanco.Enabled = False
        End If

        If Me.lfLoading = 0 Then
            CRTBAR1.CR_SetBarra("2201100")
        End If

    End Sub

    ''' <summary>
    ''' Loads one record: TpAcesso 1 makes MontaSet read by the code in txCodBcoAg. On a nonzero
    ''' Retorno no field changes. lfLoading is raised for the whole fill and cleared at logEnd on
    ''' every path, including errors.
    ''' </summary>
    Private Sub sBuscaDados()
        On Error GoTo logErr1

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        lfLoading = True

        With oBcoAg
            .CodBancoAgencia = txCodBcoAg.Text
            ' TpAcesso 1 reads a single record; sMostraGrid uses 0 to walk the whole list.
            .TpAcesso = 1
            .MontaSet()

            If .Retorno = 0 Then
                ' Type 1 selects opTpBanco(0) and type 2 selects opTpBanco(1). Any other type
                ' fails the index, and the error is handled by logErr1.
                opTpBanco(.TipoBancoAgencia - 1).Value = True
                ' frBanco is enabled here only for the bank type.
                Me.frBanco.Enabled = opTpBanco(0).Value
                ' Type 2 records skip the mask lookup and keep whatever masks the boxes already
                ' hold.
                If Not oBcoAg.TipoBancoAgencia = 2 Then
                    ' A result other than vbEmpty counts as failure. The code's own mask is tried
                    ' first, then the "global" one; if both fail, a message is shown and the fill
                    ' stops before any field is set.
                    If (CR77Lib.oModObj.CR_fGetMascEdicao(1, txCodBcoAg.Text, bancoMask, bancoFormat)) <> vbEmpty Then
                        If (CR77Lib.oModObj.CR_fGetMascEdicao(1, "global", bancoMask, bancoFormat)) <> vbEmpty Then
                            CR77Lib.oErr.CR_Msg(28, 64, "Crítica")
                            GoTo logEnd
                        End If
                    End If
                    txeCodBco.Mask = bancoMask
                    ' Same two-step lookup for the agency mask; kind 2 is the agency, kind 1 the
                    ' bank.
                    If (CR77Lib.oModObj.CR_fGetMascEdicao(2, txCodBcoAg.Text, agenciaMask, agenciaFormat)) <> vbEmpty Then
                        If (CR77Lib.oModObj.CR_fGetMascEdicao(2, "global", agenciaMask, agenciaFormat)) <> vbEmpty Then
                            CR77Lib.oErr.CR_Msg(29, 64, "Crítica")
                            GoTo logEnd
                        End If
                    End If
                    txeNroAg.Mask = agenciaMask
                End If

                ' Locks the key while editing. sLimpaTela unlocks it again.
                Me.txCodBcoAg.Enabled = False
                Me.txCodBcoAg.Text = .CodBancoAgencia
                Me.txNomeBco.Text = .NomeBanco
                Me.txeCodBco.Text = .CodBanco
                Me.txeNroAg.Text = .NroAgenciaDigito
                Me.txNomeAg.Text = .NomeAgencia
                Me.txPracaAg.Text = .PracaAgencia

                Me.txEndRua.Text = .EndRua
                Me.txEndNumero.Text = .EndNumero
                Me.txEndComplem.Text = .EndComplem
                Me.txEndBairro.Text = .EndBairro
                Me.txEndCidade.Text = .EndCidade
                Me.txEndEstado.Text = .EndEstado
                Me.txeEndCep.Text = .EndCEP

                Me.txTelefone.Text = .Telefone
                Me.txRamal.Text = .Ramal
                Me.txFax.Text = .Fax
                Me.chkDesabilitada.Value = .Habilitado
            End If
        End With

logEnd:
        lfLoading = False
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

logErr1:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Exibição da Tela")
        Resume logEnd

    End Sub

    ''' <summary>
    ''' Going back to the list tab leaves edit mode like CANCELA does, but the fields are not
    ''' cleared and the grid is not reloaded.
    ''' </summary>
    Private Sub SSTab1_Click(ByRef PreviousTab As Short) Handles SSTab1.Click

        If SSTab1.Tab = 0 Then
            SSTab1.TabCaption(1) = "<...>"
            SSTab1.TabEnabled(1) = False
            liModoEdicao = 0
            CRTBAR1.CR_SetBarra("1202201")
        End If

    End Sub

    Private Sub txCodBcoAg_LostFocus() Handles txCodBcoAg.LostFocus
        ' The masks are looked up by the code held in oBcoAg, which is the one set by the last
        ' load, save or delete, not by the text just typed. If both lookups for a kind fail, the
        ' handler exits silently.
        If oBcoAg.CodBancoAgencia <> "" Then
            If (CR77Lib.oModObj.CR_fGetMascEdicao(1, oBcoAg.CodBancoAgencia, bancoMask, bancoFormat)) <> vbEmpty Then
                If (CR77Lib.oModObj.CR_fGetMascEdicao(1, "global", bancoMask, bancoFormat)) <> vbEmpty Then
                    Exit Sub
                End If
            End If
            txeCodBco.Mask = bancoMask
            If (CR77Lib.oModObj.CR_fGetMascEdicao(2, oBcoAg.CodBancoAgencia, agenciaMask, agenciaFormat)) <> vbEmpty Then
                If (CR77Lib.oModObj.CR_fGetMascEdicao(2, "global", agenciaMask, agenciaFormat)) <> vbEmpty Then
                    Exit Sub
                End If
            End If
        End If
        ' This runs even when oBcoAg holds no code, and then applies whatever agenciaMask already
        ' holds.
        txeNroAg.Mask = agenciaMask
    End Sub

    Private Sub txeCodBco_Change() Handles txeCodBco.Change

        If Me.lfLoading = 0 Then
            CRTBAR1.CR_SetBarra("2201100")
        End If

    End Sub

    'DEMANDA_CR_104711 ' 23-08-06 ' trare a mascara de banco.
    Private Sub txeCodBco_KeyPress(ByRef KeyAscii As Short) Handles txeCodBco.KeyPress
        ' Enter is swallowed so it does not reach the box. The masks are then looked up by the
        ' bank code typed, falling back to "global", and messages 28 and 29 report a failure for
        ' the bank and agency masks.
        If KeyAscii = 13 Then
            KeyAscii = 0 ' nulifica a tecla pressionada
            If (CR77Lib.oModObj.CR_fGetMascEdicaoCodBcoBacen(1, CRLib80.CRBiblioteca.GetTextBoxValue(txeCodBco), bancoMask, bancoFormat)) <> vbEmpty Then
                If (CR77Lib.oModObj.CR_fGetMascEdicao(1, "global", bancoMask, bancoFormat)) <> vbEmpty Then
                    CR77Lib.oErr.CR_Msg(28, 64, "Crítica")
                    Exit Sub
                End If
            End If
            txeCodBco.Mask = bancoMask
            If (CR77Lib.oModObj.CR_fGetMascEdicaoCodBcoBacen(2, CRLib80.CRBiblioteca.GetTextBoxValue(txeCodBco), agenciaMask, agenciaFormat)) <> vbEmpty Then
                If (CR77Lib.oModObj.CR_fGetMascEdicao(2, "global", agenciaMask, agenciaFormat)) <> vbEmpty Then
                    CR77Lib.oErr.CR_Msg(29, 64, "Crítica")
                    Exit Sub
                End If
            End If
            txeNroAg.Mask = agenciaMask
        End If
    End Sub


    ''' <summary>
    ''' Does the same lookup as pressing Enter, but without messages, and only when the bank code
    ''' box is not empty.
    ''' </summary>
    Private Sub txeCodBco_LostFocus() Handles txeCodBco.LostFocus
        If CRLib80.CRBiblioteca.GetTextBoxValue(txeCodBco) <> "" Then
            If (CR77Lib.oModObj.CR_fGetMascEdicaoCodBcoBacen(1, CRLib80.CRBiblioteca.GetTextBoxValue(txeCodBco), bancoMask, bancoFormat)) <> vbEmpty Then
                If (CR77Lib.oModObj.CR_fGetMascEdicao(1, "global", bancoMask, bancoFormat)) <> vbEmpty Then
                    Exit Sub
                End If
            End If
            txeCodBco.Mask = bancoMask
            If (CR77Lib.oModObj.CR_fGetMascEdicaoCodBcoBacen(2, CRLib80.CRBiblioteca.GetTextBoxValue(txeCodBco), agenciaMask, agenciaFormat)) <> vbEmpty Then
                If (CR77Lib.oModObj.CR_fGetMascEdicao(2, "global", agenciaMask, agenciaFormat)) <> vbEmpty Then
                    Exit Sub
                End If
            End If
            txeNroAg.Mask = agenciaMask
        End If
    End Sub

    Private Sub txeEndCep_Change() Handles txeEndCep.Change

        If Me.lfLoading = 0 Then
            CRTBAR1.CR_SetBarra("2201100")
        End If

    End Sub

    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change

        ' Status True copies the chosen code into the state box; False clears it. Either way the
        ' pointer left busy by cmdPlist_Click is reset.
        If (Status) Then

            Select Case Indice
                Case 0 ' ESTADO
                    txEndEstado.Text = PL1.Retorno1
            End Select
        Else

            ' valores variaveis de acordo com o indice
            Select Case Indice
                Case 0 ' ESTADO
                    txEndEstado.Text = ""
            End Select

        End If

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub

    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError

        ' Reports picklist errors under the "Picklist" title and restores the pointer, because
        ' PL1_Change will not run to do it.
        CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub

    Private Sub txeEndCep_KeyDown(ByRef KeyCode As Short, ByRef Shift As Short) Handles txeEndCep.KeyDown

        ' Enter looks up the postal code, with the street text also passed in. On success it
        ' overwrites street, district, city and state from CR77Lib.I_LogrCep; on failure the
        ' fields stay as they are.
        If KeyCode = 13 Then
            If CR77Lib.CR_f77BuscaLogradouro(txEndRua.Text, CRLib80.CRBiblioteca.GetTextBoxValue(txeEndCep), CR77Lib.I_LogrCep) Then
                txEndRua.Text = CR77Lib.I_LogrCep.NoLogr
                txEndBairro.Text = CR77Lib.I_LogrCep.Bairro
                txEndCidade.Text = CR77Lib.I_LogrCep.Cidade
                txEndEstado.Text = CR77Lib.I_LogrCep.UnidFed
            End If
        End If

    End Sub

    Private Sub txEndBairro_Change() Handles txEndBairro.Change

        If Me.lfLoading = 0 Then
            CRTBAR1.CR_SetBarra("2201100")
        End If

    End Sub

    Private Sub txEndCidade_Change() Handles txEndCidade.Change

        If Me.lfLoading = 0 Then
            CRTBAR1.CR_SetBarra("2201100")
        End If

    End Sub

    Private Sub txEndComplem_Change() Handles txEndComplem.Change

        If Me.lfLoading = 0 Then
            CRTBAR1.CR_SetBarra("2201100")
        End If

    End Sub

    Private Sub txEndEstado_Change() Handles txEndEstado.Change

        If Me.lfLoading = 0 Then
            CRTBAR1.CR_SetBarra("2201100")
        End If

    End Sub

    Private Sub txEndEstado_KeyDown(ByRef KeyCode As Short, ByRef Shift As Short) Handles txEndEstado.KeyDown
        ' Enter checks the state against ESTADO the same way SALVA does. It upper-cases the text
        ' but does not trim it, and an unknown state keeps the focus in the box.
        If (KeyCode = 13) Then
            If Trim(txEndEstado.Text) <> "" Then
                txEndEstado.Text = UCase(txEndEstado.Text)
                If CR77Lib.oModObj.CR_fGetDescrCarac("ESTADO", txEndEstado.Text) = "" Then
                    CR77Lib.oErr.CR_Msg(24, 64, "Crítica")
                    txEndEstado.SetFocus()
                End If
            End If
        End If
    End Sub

    Private Sub txEndNumero_Change() Handles txEndNumero.Change

        If Me.lfLoading = 0 Then
            CRTBAR1.CR_SetBarra("2201100")
        End If

    End Sub

    Private Sub txEndRua_Change() Handles txEndRua.Change

        If Me.lfLoading = 0 Then
            CRTBAR1.CR_SetBarra("2201100")
        End If

    End Sub

    Private Sub txeNroAg_Change() Handles txeNroAg.Change

        If Me.lfLoading = 0 Then
            CRTBAR1.CR_SetBarra("2201100")
        End If

    End Sub

    Private Sub txFax_Change() Handles txFax.Change

        If Me.lfLoading = 0 Then
            CRTBAR1.CR_SetBarra("2201100")
        End If

    End Sub

    Private Sub txNomeAg_Change() Handles txNomeAg.Change

        If Me.lfLoading = 0 Then
            CRTBAR1.CR_SetBarra("2201100")
        End If

    End Sub

    Private Sub txNomeBco_Change() Handles txNomeBco.Change

        If Me.lfLoading = 0 Then
            CRTBAR1.CR_SetBarra("2201100")
        End If

    End Sub

    Private Sub txPracaAg_Change() Handles txPracaAg.Change

        If Me.lfLoading = 0 Then
            CRTBAR1.CR_SetBarra("2201100")
        End If

    End Sub

    Private Sub txRamal_Change() Handles txRamal.Change

        If Me.lfLoading = 0 Then
            CRTBAR1.CR_SetBarra("2201100")
        End If

    End Sub

    Private Sub txTelefone_Change() Handles txTelefone.Change

        If Me.lfLoading = 0 Then
            CRTBAR1.CR_SetBarra("2201100")
        End If

    End Sub

    ''' <summary>
    ''' Reloads the list; it is called as sMostraGrid. grGrid is hidden and msfFake shown while
    ''' MontaSet (TpAcesso 0, ordered by Bacen code when the box is checked) and LeProximo fill rows
    ''' until Retorno turns nonzero. DoEvents keeps the window responsive during the loop.
    ''' </summary>
    Private Sub smostragrid()

        On Error GoTo logErr1
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        Dim liIndex As Integer

        With grGrid
            ' Dropping to one row first removes the old data rows, and growing back to the
            ' height-based count leaves blank rows.
            .Rows = 1
            .Rows = .Height / 230
            .Visible = False
        End With

        msfFake.Visible = True

        With oBcoAg
            .TpAcesso = 0
            .OrdenaPorBacen = chkOrdenaBacen.Checked
            .MontaSet()
            If .Retorno = 0 Then
                liIndex = 1
                While (.Retorno = 0)

                    With grGrid
                        .Row = liIndex
                        .Col = 0
                        .ColAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftTop
                        .Text = oBcoAg.CodBancoAgencia

                        .Col = 1
                        .ColAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftTop
                        ' Joins bank and agency names with "/" only when the agency name is not
                        ' blank. For example, "BANCO X" with agency "CENTRO" shows "BANCO
                        ' X/CENTRO".
                        .Text = oBcoAg.NomeBanco & If(Trim(oBcoAg.NomeAgencia) = "", "", "/" & oBcoAg.NomeAgencia)

                        .Col = 2
                        .ColAlignment(2) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterTop
                        ' A Habilitado of 1 shows "Não"; any other value shows "Sim".
                        .Text = If(Trim(oBcoAg.Habilitado) = 1, "Não", "Sim")

                        liIndex = liIndex + 1
                        ' Adds a row ahead of the next write. With 20 rows (indexes 0 to 19),
                        ' writing row 19 sets liIndex to 20, and Rows becomes 21. So at least one
                        ' blank row always follows the data.
                        If (liIndex > (.Rows - 1)) Then .Rows = (liIndex + 1)
                    End With
                    .LeProximo()
                    VBLibrary.VB6Methods.DoEvents6()

                End While
                ' After the loop the real grid comes back. Each data row's three cells and column
                ' alignments are then copied into msfFake so the hidden twin matches grGrid.
                grGrid.Visible = True
                msfFake.Visible = False
                msfFake.Rows = grGrid.Rows
                For liIndex = 1 To grGrid.Rows - 1
                    With grGrid
                        .Row = liIndex
                        .Col = 0
                        Me.msfFake.Row = .Row
                        Me.msfFake.Col = .Col
                        msfFake.ColAlignment(.Col) = .ColAlignment(.Col)
                        msfFake.Text = grGrid.Text

                        .Col = 1
                        Me.msfFake.Row = .Row
                        Me.msfFake.Col = .Col
                        Me.msfFake.ColAlignment(.Col) = grGrid.ColAlignment(.Col)
                        Me.msfFake.Text = grGrid.Text

                        .Col = 2
                        Me.msfFake.Row = grGrid.Row
                        Me.msfFake.Col = grGrid.Col
                        Me.msfFake.ColAlignment(.Col) = grGrid.ColAlignment(.Col)
                        Me.msfFake.Text = CStr(.Text)
                    End With
                Next
            Else
                ' When MontaSet finds nothing or fails, the new-tab button is disabled; grGrid
                ' stays hidden and msfFake stays visible.
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.btNovoAba, CRToolBar80.crEnumTBBotaoStatus.stDesabilitado)
            End If
        End With

logEnd:
        VBLibrary.VB6Methods.DoEvents6()
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

logErr1:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela", 0)
        Resume logEnd

    End Sub

    Private Sub smostragrid2()

    End Sub

    ''' <summary>
    ''' Empties every field with lfLoading raised, so the change handlers leave the toolbar alone.
    ''' It re-enables the code box that sBuscaDados disabled and sets the type back to option 0.
    ''' </summary>
    Private Sub sLimpaTela()

        lfLoading = True
        Me.frBanco.Enabled = False
        txCodBcoAg.Enabled = 1

        Me.txCodBcoAg.Text = ""
        Me.txNomeBco.Text = ""
        Me.txeCodBco.Text = ""
        Me.txeNroAg.Text = ""
        Me.txNomeAg.Text = ""
        Me.txPracaAg.Text = ""

        Me.txEndRua.Text = ""
        Me.txEndNumero.Text = ""
        Me.txEndComplem.Text = ""
        Me.txEndBairro.Text = ""
        Me.txEndCidade.Text = ""
        Me.txEndEstado.Text = ""
        Me.txeEndCep.Text = ""

        Me.txTelefone.Text = ""
        Me.txRamal.Text = ""
        Me.txFax.Text = ""
        Me.chkDesabilitada.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked

        iGrupoBancoAnt = 0
        opTpBanco(0).Value = True

        lfLoading = False

    End Sub

    Private Sub txEndRua_GotFocus() Handles txEndRua.GotFocus
        On Error Resume Next
        ' Selecting the whole text on entry means the first key typed replaces the old value.
        ' Errors are ignored so focus changes never stop here.
        txEndRua.SelStart = 0
        txEndRua.SelLength = VBLibrary.VB6Methods.Len6(txEndRua.Text)
    End Sub

    Private Sub txEndRua_KeyPress(ByRef KeyAscii As Short) Handles txEndRua.KeyPress
        ' Each typed character is upper-cased. For example, 97 ("a") becomes 65 ("A"), so the
        ' street is stored in capitals.
        KeyAscii = Asc(UCase(VBLibrary.VB6VariantMethods.Chr6(KeyAscii)))
    End Sub

    Private Sub txEndComplem_GotFocus() Handles txEndComplem.GotFocus
        On Error Resume Next
        txEndComplem.SelStart = 0
        txEndComplem.SelLength = VBLibrary.VB6Methods.Len6(txEndComplem.Text)
    End Sub

    Private Sub txEndComplem_KeyPress(ByRef KeyAscii As Short) Handles txEndComplem.KeyPress
        ' The complement field is upper-cased as it is typed, the same way as the street.
        KeyAscii = Asc(UCase(VBLibrary.VB6VariantMethods.Chr6(KeyAscii)))
    End Sub

    Private Sub txEndCidade_GotFocus() Handles txEndCidade.GotFocus
        On Error Resume Next
        txEndCidade.SelStart = 0
        txEndCidade.SelLength = VBLibrary.VB6Methods.Len6(txEndCidade.Text)
    End Sub

    Private Sub txEndCidade_KeyPress(ByRef KeyAscii As Short) Handles txEndCidade.KeyPress
        ' The city field is upper-cased as it is typed.
        KeyAscii = Asc(UCase(VBLibrary.VB6VariantMethods.Chr6(KeyAscii)))
    End Sub

    Private Sub txPracaAg_GotFocus() Handles txPracaAg.GotFocus
        On Error Resume Next
        txPracaAg.SelStart = 0
        txPracaAg.SelLength = VBLibrary.VB6Methods.Len6(txPracaAg.Text)
    End Sub

    Private Sub txPracaAg_KeyPress(ByRef KeyAscii As Short) Handles txPracaAg.KeyPress
        ' The place field is upper-cased as it is typed.
        KeyAscii = Asc(UCase(VBLibrary.VB6VariantMethods.Chr6(KeyAscii)))
    End Sub

    Private Sub txTelefone_GotFocus() Handles txTelefone.GotFocus
        On Error Resume Next
        txTelefone.SelStart = 0
        txTelefone.SelLength = VBLibrary.VB6Methods.Len6(txTelefone.Text)
    End Sub

    Private Sub txTelefone_KeyPress(ByRef KeyAscii As Short) Handles txTelefone.KeyPress
        ' The phone field is also upper-cased as it is typed, so any letters are stored in
        ' capitals.
        KeyAscii = Asc(UCase(VBLibrary.VB6VariantMethods.Chr6(KeyAscii)))
    End Sub

    Private Sub chkOrdenaBacen_CheckedChanged(sender As Object, e As EventArgs) Handles chkOrdenaBacen.CheckedChanged
        ' Changing the Bacen order reloads the list. The handle check skips reloads while the
        ' control has no window yet, so setting its state during initialization does not query the
        ' database.
        If chkOrdenaBacen.IsHandleCreated Then sMostraGrid()
    End Sub
End Class
