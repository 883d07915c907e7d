''' <summary>
''' Maintains integration agents on two tabs: a list grid of code and name, and a detail tab for one
''' record. Toolbar keys drive the flow. INCLUI clears the detail tab, EDITA loads the code held in
''' txCodInst, SALVA validates and saves through oAgInt, EXCLUI first checks for collaborators that
''' use the code, and CANCELA returns to the list and reloads the grid. Selecting a grid row is what
''' puts the code into txCodInst for later actions. lfLoading keeps the many _Change handlers from
''' switching the toolbar to its edited state while code fills fields, and picklist PL1 answers
''' through PL1_Change, keyed by the index cmdPlist_Click stores.
''' </summary>
Friend Class f77AgenteIntegracao
    Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' Created again in Form_Load, where its preview settings are taken from the form caption.
    ''' </summary>
    Private Report1 As New CRRelMgr80.CRGerenciadorRelatorios

    ''' <summary>
    ''' The one data object shared by the grid fill, the detail load, save and delete, so the key
    ''' and cursor state left by one call are still there for the next.
    ''' </summary>
    Dim oAgInt As New o77EsoAgIntegracao 'agentes de integração
    '
    Private liModoEdicao As Short
    ''' <summary>
    ''' Set True around code that fills fields (sLimpaTela, sBuscaDados, Form_Load) so the _Change
    ''' handlers leave the toolbar alone.
    ''' </summary>
    Private lfLoading As Boolean ' se esta carregando o form para edicao
    ''' <summary>
    ''' Filled in Form_Load and checked at level 2 for include and edit, 3 for delete and 4 for
    ''' print.
    ''' </summary>
    Dim lsUsrPrivInd As String = ""
    '
    Dim CGCFormat As String = ""
    Dim cgcmask As String = ""

    'IBGE
    Dim CodMnIBGEmask As String = ""
    Dim CodMnIBGEFormat As String = ""

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        cmdPList = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPList_002, cmdPList_001})
        Me.ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' Index 1 opens the state list and 2 the street-type list; PL1.Indice keeps the index so
    ''' PL1_Change knows which fields to fill when the picklist returns.
    ''' </summary>
    Private Sub cmdPlist_Click(ByRef Index As Short)

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        '
        PL1.DBConexao = CR77LibLogin.HSIS.BDConexao
        PL1.DBClasse = CR77LibLogin.HSIS.BDClasse
        PL1.Indice = Index
        '
        Select Case Index
            Case 1
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crTipoLista
                PL1.Titulo = "Estados"
                PL1.Sql = "ESTADO"
            Case 2
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crTipoLista
                PL1.Titulo = "Tipos de Logradouros"
                PL1.Sql = "TPLOGRAD"
        End Select
        '
        PL1.Ativa()
        '
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        '
    End Sub

    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        ' An error in any branch is shown by Trata_Erro, which resumes at SAIR so the hourglass
        ' pointer is always reset.
        On Error GoTo Trata_Erro

        Dim lsSql As String = ""

        Select Case button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub

            Case "INCLUI"
                ' Without level 2 privilege the call returns before the tab or the edit mode
                ' changes.
                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, 2, 0) Then Exit Sub
                SSTab1.Tab = 1
                SSTab1.set_TabCaption(1, "Inclusão")
                SSTab1.set_TabEnabled(1, True)
                ' sLimpaTela runs with lfLoading set, so clearing the fields does not override the
                ' toolbar state set a few lines below.
                sLimpaTela()
                txCodInst.Enabled = True
                txCodInst.SetFocus()
                liModoEdicao = 1
                CRTBAR1.CR_SetBarra("222210")

            Case "EDITA"
                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, 2, 0) Then Exit Sub
                SSTab1.Tab = 1
                SSTab1.set_TabCaption(1, "Edição")
                SSTab1.set_TabEnabled(1, True)
                liModoEdicao = 0
                ' Loads the record whose code a grid click put into txCodInst.
                sBuscaDados()
                CRTBAR1.CR_SetBarra("222210")

            Case "EXCLUI"
                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, 3, 0) Then Exit Sub

                lsSql = "SELECT pffCodPessoa FROM PESSOA_FIS_FUNC WHERE"
                ' Looks for collaborators that point at this agent; a quote in the code is doubled
                ' so it stays inside the SQL literal, and a nonzero result from CR_fNaoPodeExcluir
                ' stops the delete.
                lsSql = lsSql & " pffESESCodAgenteIntegracao='" & Replace(txCodInst.Text, "'", "''") & "'"

                If CR77Lib.oModObj.CR_fNaoPodeExcluir(lsSql, "Colaborador") <> 0 Then Exit Sub

                ' 6 is the Yes reply; any other answer leaves the record untouched.
                If CR77Lib.oErr.CR_Msg(12, 292, "Exclusão") = 6 Then
                    With oAgInt
                        .CodAgenteIntegr = txCodInst.Text
                        .Exclui()
                    End With
                    CR77Lib.oAudit.CR_Registra("Cad.Agente Integração/Exclui/Código: " & txCodInst.Text)
                    '
                    CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crRetornaLista)
                End If

            Case "SALVA"
                ' Checks run in order: code, then name, then state; the first failure focuses its
                ' field and exits before the pointer changes.
                If Trim(txCodInst.Text) = "" Then
                    CR77Lib.oErr.CR_Msg(13, 64, "Crítica")
                    txCodInst.SetFocus()
                    Exit Sub
                End If
                '
                If Trim(txNomeInst.Text) = "" Then
                    CR77Lib.oErr.CR_Msg(14, 64, "Crítica")
                    txNomeInst.SetFocus()
                    Exit Sub
                End If
                '
                If Trim(txEndEstado.Text) <> "" Then
                    txEndEstado.Text = UCase(txEndEstado.Text)
                    If (CR77Lib.oModObj.CR_fGetDescrCarac("ESTADO", txEndEstado.Text) = "") Then
                        CR77Lib.oErr.CR_Msg(24, 64, "Crítica")
                        txEndEstado.SetFocus()
                        Exit Sub
                    End If
                End If

                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                '
                With oAgInt
                    .CodAgenteIntegr = txCodInst.Text
                    .NomeAgenteIntegr = txNomeInst.Text
                    .TpLogradouroAgent = txESCodTpLograd.Text
                    .DescLogradouroAgent = txEndRua.Text
                    .NrLogradouroAgent = txEndNumero.Text
                    .ComplemLogrAgent = txEndComplem.Text
                    .BairroAgent = txEndBairro.Text
                    .CidadeAgent = txEndCidade.Text
                    .UFAgent = txEndEstado.Text
                    ' The masked boxes are read through GetTextBoxValue rather than through their
                    ' raw Text.
                    .CEPAgent = CStr(CRLib80.CRBiblioteca.GetTextBoxValue(txeEndCep))
                    .CNPJAgenteIntegr = CStr(CRLib80.CRBiblioteca.GetTextBoxValue(txeCGC))
                    'IBGE
                    .CodMunicipioAgent = CStr(CRLib80.CRBiblioteca.GetTextBoxValue(txeCodMunIBGE))
                    ' BuscaChave runs right before Salva; only Retorno = 0 writes the audit entry
                    ' and returns to the list, so a failed save stays on the detail tab.
                    .BuscaChave()
                    .Salva(liModoEdicao)
                    '
                    If .Retorno = 0 Then
                        CR77Lib.oAudit.CR_Registra("Cad.Agente Integração/" & If(liModoEdicao = 1, "Inclui", "Edita") & "/Código: " & txCodInst.Text)
                        CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crRetornaLista)
                    End If
                End With

            Case "CANCELA"
                SSTab1.Tab = 0
                ' Resets the detail tab, clears the fields and reloads the grid so rows added or
                ' removed by a save or delete show up.
                SSTab1.set_TabCaption(1, "<...>")
                SSTab1.set_TabEnabled(1, False)
                sLimpaTela()
                liModoEdicao = 0
                smostragrid()
                CRTBAR1.CR_SetBarra("122220")

            Case "IMPRIME"
                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, 4, 0) Then Exit Sub 'PRIV_IMP

        End Select
        '
SAIR:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        '
        Exit Sub
Trata_Erro:
        ' The message is shown first; Resume SAIR then restores the pointer.
        Dim lResult As Short = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        '
        Resume SAIR
    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        '
        Call CR77Lib.setaHelpContextID(Me)
        '
        On Error GoTo trata_Erro
        '
        Me.Icon = CR77LibView.FMDI.Icon
        Me.Left = 45
        Me.Top = 45
        '
        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        ' Starting toolbar state, before any row is selected.
        CRTBAR1.CR_SetBarra("120220")
        '
        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        CR77LibRelats.CR_s77SetRPreviewDim(Report1, Me.Caption)
        '
        lsUsrPrivInd = P_CAD.P_Priv.CadEstagio
        '
        SSTab1.Tab = 0
        ' The detail tab stays disabled until INCLUI or EDITA enables it.
        SSTab1.set_TabEnabled(1, False)
        '
        oAgInt.BDConexao = CR77LibLogin.HSIS.BDConexao
        oAgInt.BDClasse = CR77LibLogin.HSIS.BDClasse
        '
        PL1.DBClasse = CR77LibLogin.HSIS.BDClasse
        PL1.DBConexao = CR77LibLogin.HSIS.BDConexao
        '
        With grGrid
            .Cols = 2
            ' Rows are sized from the grid height; for example a height of 4600 gives 20 rows.
            ' smostragrid sizes them again, dividing by 235.
            .Rows = CInt(.Height / 230)
            '
            .Row = 0
            .Col = 0
            .set_ColWidth(0, 1200)
            .set_FixedAlignment(0, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
            .Text = "Código"
            '
            .Col = 1
            .set_ColWidth(1, 7750)
            .set_FixedAlignment(1, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
            .Text = "Denominação"
        End With
        '
        Me.Show(0, Nothing)
        VBLibrary.VB6Methods.DoEvents6()
        Me.Refresh()
        '
        lfLoading = True
        '
        If CR77Lib.oModObj.CR_fGetMascEdicao(4, "global", cgcmask, CGCFormat) > 0 Then
            CR77Lib.oErr.CR_Msg(30, 64, "Crítica")
            Exit Sub
        End If
        '
        txeCGC.Mask = cgcmask
        '
        'IBGE
        If CR77Lib.oModObj.CR_fGetMascEdicao(12, "global", CodMnIBGEmask, CodMnIBGEFormat) > 0 Then
            VBLibrary.VB6Methods.MsgBox6("Não há máscara de edição para o código do município (IBGE)!", MsgBoxStyle.Critical, "Crítica")
            Exit Sub
        End If
        '
        txeCodMunIBGE.Mask = CodMnIBGEmask
        '
        Call smostragrid()
        '
        lfLoading = False
        '
        Exit Sub
trata_Erro:
        ' Load errors go to CR_TrataErros with no Resume, so the rest of the load is skipped.
        CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Carga Sindicato")
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        '
    End Sub

    ''' <summary>
    ''' Rebuilds the list from every record: MontaSet with TotalSet True opens the set, and
    ''' LeProximo advances until Retorno is nonzero, one grid row per record starting at row 1.
    ''' </summary>
    Private Sub smostragrid()
        '
        On Error GoTo TrataErro
        '
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        '
        With grGrid
            ' Dropping to 1 row first discards the text of the previous load before the grid is
            ' sized again.
            .Rows = 1
            .Rows = CInt(.Height / 235)
        End With
        '
        Dim I As Short
        '
        With oAgInt
            .TotalSet = True
            .MontaSet()
            I = 1
            Do While .Retorno = 0
                '
                grGrid.Row = I
                grGrid.Col = 0
                grGrid.set_ColAlignment(0, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftTop)
                grGrid.Text = .CodAgenteIntegr

                grGrid.Col = 1
                grGrid.set_ColAlignment(1, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftTop)
                grGrid.Text = .NomeAgenteIntegr
                '
                I = I + 1
                ' Always keeps one spare row past the last one filled; for example, with Rows =
                ' 10, filling row 9 makes I = 10, so Rows becomes 11.
                If I > grGrid.Rows - 1 Then grGrid.Rows = I + 1
                '
                .LeProximo()
                '
                VBLibrary.VB6Methods.DoEvents6()
            Loop
        End With
        '
        '
SAIR:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        '
        Exit Sub
        '
TrataErro:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela", 0)
        Resume SAIR
        '
    End Sub

    ''' <summary>
    ''' While the cancel button is active, the user is asked first; on Yes the cancel runs and
    ''' Cancel = -1 keeps the form open on the list, while any other answer lets the form close.
    ''' </summary>
    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
        '
        If CRTBAR1.CR_BotaoAtivo(CRToolBar80.crEnumTBBotoes.crCancela) Then
            If CR77Lib.oErr.CR_Msg(1, 36, "Aviso") = vbYes Then CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crCancela) : Cancel = -1
        End If
        '
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        '
        On Error Resume Next
        '
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        '
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        '
    End Sub

    ''' <summary>
    ''' Loads one record by its key (TotalSet False) and copies every field back, code included; the
    ''' street-type description is looked up from TPLOGRAD because the object holds only the code.
    ''' </summary>
    Private Sub sBuscaDados()
        '
        On Error GoTo trata_Erro
        '
        lfLoading = True
        '
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        '
        With oAgInt
            .CodAgenteIntegr = txCodInst.Text
            .TotalSet = False
            .MontaSet()
            '
            txCodInst.Text = .CodAgenteIntegr
            txNomeInst.Text = .NomeAgenteIntegr
            '
            txESCodTpLograd.Text = .TpLogradouroAgent
            txESDenTpLograd.Text = CR77Lib.oModObj.CR_fGetDescrCarac("TPLOGRAD", txESCodTpLograd.Text)
            txEndRua.Text = .DescLogradouroAgent
            txEndNumero.Text = .NrLogradouroAgent
            txEndComplem.Text = .ComplemLogrAgent
            txEndBairro.Text = .BairroAgent
            txEndCidade.Text = .CidadeAgent
            txeEndCep.Text = .CEPAgent
            txEndEstado.Text = .UFAgent
            txeCGC.Text = .CNPJAgenteIntegr
            'IBGE
            txeCodMunIBGE.Text = .CodMunicipioAgent
            '
        End With
        '
SAIR:
        ' Reached on success and on error alike, so lfLoading is always cleared here.
        lfLoading = False
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        '
        Exit Sub
        '
trata_Erro:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 0, "Busca Instituição de Ensino", 0)
        Resume SAIR
        '
    End Sub

    ''' <summary>
    ''' Reads column 0 of the clicked row; a blank row, such as the spare last row, returns the
    ''' toolbar to its list state.
    ''' </summary>
    Private Sub grGrid_Click() Handles grGrid.Click
        '
        With grGrid
            .Col = 0
            If Trim(.Text) = "" Then Me.CRTBAR1.CR_SetBarra("122220") : Exit Sub
            ' Setting txCodInst here fires its Change handler with lfLoading False, which sets
            ' "222110"; the CR_SetBarra call below runs later and wins.
            txCodInst.Text = .Text
            .ColSel = .Cols - 1
            Me.CRTBAR1.CR_SetBarra("211210")
        End With
        '
    End Sub

    ''' <summary>
    ''' Double-click on a filled row acts like the consult button; on a blank row it returns to the
    ''' list.
    ''' </summary>
    Private Sub grGrid_DblClick() Handles grGrid.DblClick
        '
        With grGrid
            .Col = 0
            If Trim(.Text) = "" Then Me.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crRetornaLista) : Exit Sub
            txCodInst.Text = .Text
            .ColSel = .Cols - 1
            Me.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crConsulta)
        End With
        '
    End Sub

    ''' <summary>
    ''' Status True copies the chosen values in (the code, plus the description for street types)
    ''' and False clears the same fields; Indice is the value cmdPlist_Click set.
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        '
        If Status Then
            If Indice = 1 Then
                txEndEstado.Text = CStr(PL1.Retorno1)
            ElseIf Indice = 2 Then
                txESCodTpLograd.Text = CStr(PL1.Retorno1)
                txESDenTpLograd.Text = CStr(PL1.Retorno2)
            End If
        Else
            If Indice = 1 Then
                txEndEstado.Text = ""
            ElseIf Indice = 2 Then
                txESCodTpLograd.Text = ""
                txESDenTpLograd.Text = ""
            End If
        End If
        '
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        '
    End Sub

    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        '
        Call CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        '
    End Sub

    ''' <summary>
    ''' lfLoading brackets the clearing so the _Change handlers do not mark the form as edited.
    ''' </summary>
    Private Sub sLimpaTela()
        '
        lfLoading = True
        '
        txCodInst.Enabled = True
        txeCGC.Text = ""
        txCodInst.Text = ""
        txNomeInst.Text = ""
        '
        txESCodTpLograd.Text = ""
        txESDenTpLograd.Text = ""
        txEndRua.Text = ""
        txEndNumero.Text = ""
        txEndComplem.Text = ""
        txEndBairro.Text = ""
        txEndCidade.Text = ""
        txEndEstado.Text = ""
        txeEndCep.Text = ""
        txeCodMunIBGE.Text = "" 'IBGE
        '
        lfLoading = False
        '
    End Sub

    ''' <summary>
    ''' Clicking back to the list tab does the same as the return-to-list button.
    ''' </summary>
    Private Sub SSTab1_Click(ByRef PreviousTab As Short) Handles SSTab1.Click
        If SSTab1.Tab = 0 Then CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crRetornaLista)
    End Sub

    ''' <summary>
    ''' Each field's Change handler follows the same rule: a user edit switches the toolbar to its
    ''' edited state, and changes made while lfLoading is set do not.
    ''' </summary>
    Private Sub txCodInst_Change() Handles txCodInst.Change
        '
        If Not lfLoading Then CRTBAR1.CR_SetBarra("222110")
        '
    End Sub

    Private Sub txeCGC_Change() Handles txeCGC.Change
        '
        If Not lfLoading Then CRTBAR1.CR_SetBarra("222110")
        '
    End Sub

    Private Sub txeCodMunIBGE_Change() Handles txeCodMunIBGE.Change
        '
        If Not lfLoading Then CRTBAR1.CR_SetBarra("222110")

    End Sub

    Private Sub txeEndCep_Change() Handles txeEndCep.Change
        '
        If Not lfLoading Then CRTBAR1.CR_SetBarra("222110")
        '
    End Sub

    ''' <summary>
    ''' Enter looks up the address from the street text and the CEP; on success it overwrites the
    ''' street type, street, district, city, state and IBGE code, but not the number or complement.
    ''' </summary>
    Private Sub txeEndCep_KeyDown(ByRef KeyCode As Short, ByRef Shift As Short) Handles txeEndCep.KeyDown
        '
        If KeyCode = 13 Then
            If CR77Lib.CR_f77BuscaLogradouro(txEndRua.Text, CStr(CRLib80.CRBiblioteca.GetTextBoxValue(txeEndCep)), CR77Lib.I_LogrCep) Then
                txESCodTpLograd.Text = CR77Lib.I_LogrCep.TpLogr
                txESDenTpLograd.Text = CR77Lib.oModObj.CR_fGetDescrCarac("TPLOGRAD", txESCodTpLograd.Text)
                txEndRua.Text = CR77Lib.I_LogrCep.NoLogr
                txEndBairro.Text = CR77Lib.I_LogrCep.Bairro
                txEndCidade.Text = CR77Lib.I_LogrCep.Cidade
                txEndEstado.Text = CR77Lib.I_LogrCep.UnidFed
                txeCodMunIBGE.Text = CR77Lib.I_LogrCep.CodMun
            End If
        End If
        '
    End Sub

    Private Sub txEndBairro_Change() Handles txEndBairro.Change
        '
        If Not lfLoading Then CRTBAR1.CR_SetBarra("222110")
        '
    End Sub

    Private Sub txEndCidade_Change() Handles txEndCidade.Change
        '
        If Not lfLoading Then CRTBAR1.CR_SetBarra("222110")

    End Sub

    Private Sub txEndComplem_Change() Handles txEndComplem.Change
        '
        If Not lfLoading Then CRTBAR1.CR_SetBarra("222110")
        '
    End Sub

    Private Sub txEndEstado_Change() Handles txEndEstado.Change
        '
        If Not lfLoading Then CRTBAR1.CR_SetBarra("222110")
        '
    End Sub

    ''' <summary>
    ''' Same state check as in SALVA, but a bad value here only warns and refocuses; it does not
    ''' stop the save.
    ''' </summary>
    Private Sub txEndEstado_KeyDown(ByRef KeyCode As Short, ByRef Shift As Short) Handles txEndEstado.KeyDown
        '
        If KeyCode = 13 Then
            If Trim(txEndEstado.Text) <> "" Then
                txEndEstado.Text = UCase(txEndEstado.Text)
                If (CR77Lib.oModObj.CR_fGetDescrCarac("ESTADO", txEndEstado.Text) = "") Then
                    CR77Lib.oErr.CR_Msg(24, 64, "Crítica")
                    txEndEstado.SetFocus()
                End If
            End If
        End If
        '
    End Sub

    Private Sub txEndNumero_Change() Handles txEndNumero.Change
        '
        If Not lfLoading Then CRTBAR1.CR_SetBarra("222110")
        '
    End Sub

    Private Sub txEndRua_Change() Handles txEndRua.Change
        '
        If Not lfLoading Then CRTBAR1.CR_SetBarra("222110")
        '
    End Sub

    Private Sub txESCodTpLograd_Change() Handles txESCodTpLograd.Change
        '
        If Not lfLoading Then CRTBAR1.CR_SetBarra("222110")
        '
    End Sub

    Private Sub txESCodTpLograd_KeyDown(ByRef KeyCode As Short, ByRef Shift As Short) Handles txESCodTpLograd.KeyDown
        '
        Dim lsResult As String = ""
        '
        If KeyCode = 13 Then
            If Trim(txESCodTpLograd.Text) <> "" Then
                ' Pads the code to two characters from the left: "5" becomes "05", and "123"
                ' becomes "23" because only the last two characters of "0123" are kept.
                txESCodTpLograd.Text = Strings.Right("0" & txESCodTpLograd.Text, 2)
                lsResult = CR77Lib.oModObj.CR_fGetDescrCarac("TPLOGRAD", txESCodTpLograd.Text)
                ' An unknown code warns and refocuses, and the description field keeps its
                ' previous text.
                If lsResult = "" Then
                    CR77Lib.oErr.CR_Msg(24, 64, "Crítica")
                    txESCodTpLograd.SetFocus()
                    Exit Sub
                Else
                    txESDenTpLograd.Text = lsResult
                End If
            End If
            '
        End If
        '
    End Sub

    Private Sub txNomeInst_Change() Handles txNomeInst.Change
        '
        If Not lfLoading Then CRTBAR1.CR_SetBarra("222110")
        '
    End Sub
End Class
