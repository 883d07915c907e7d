' Keeps, for each routine code from 1 to 24, an approval chain of up to ten levels, along with a
' responsible person and an enabled flag. Each level is resolved by the immediate supervisor, by a
' number of chief levels up, or by a chosen person. The grid tab lists the configured routines,
' and the toolbar handler drives the rest: it moves between the grid and the edit tab, saves
' through oWebAprov, and checks oWebAprovStatus before a deletion. Level N uses the option group
' optNivelN, the txSN box and the CRMATR picker at index N-1, and mCodPessoa at that index holds
' the picker's person. lfLoading wraps every programmatic fill, so the change handlers mark the
' toolbar only on user edits.
Imports System.ComponentModel
Imports CRSql80.basDataAccess
Imports CRSelMat80.CRMATR
Imports CRToolBar80


Partial Friend Class f77CadNiveisAprovacao
    Inherits VBLibrary.VB6Form

    ''Propriedades de Formulário
    Private Report1 As New CRRelMgr80.CRGerenciadorRelatorios()
    ''' <summary>
    ''' Reads and writes the level set of one routine at a time; its connection and database type
    ''' are set in Form_Load, before any toolbar action.
    ''' </summary>
    Private oWebAprov As New o77WebAprovacao
    ''' <summary>
    ''' Used only by EXCLUI, to learn whether approvals of the routine are still pending.
    ''' </summary>
    Private oWebAprovStatus As New o77WebAprovacaoStatus

    ''' <summary>
    ''' True while code fills or clears controls; every change handler exits before CR_SetBarra
    ''' while it is set, so loading a record does not look like a user edit.
    ''' </summary>
    Private lfLoading As Boolean
    ''' <summary>
    ''' Privilege key passed to CR_f76ChecaUsrPriv by INCLUI, EDITA and EXCLUI.
    ''' </summary>
    Private lsUsrPrivInd As String = ""
    ''' <summary>1 while including a routine's levels, 2 while editing them (o77WebAprovacao.Salva's modes).</summary>
    Private liModoEdicao As Short

    Private CGCFormat As String = ""
    Private cgcmask As String = ""
    Private CodMnIBGEmask As String = ""
    Private CodMnIBGEFormat As String = ""

    'variavel criada para guardar o codes das pessoas
    Private mCodPessoa(10) As Integer
    ''' <summary>
    ''' Person chosen in CRMATRResp, or 0 when none; saved as CodPessoaResp.
    ''' </summary>
    Private mCodPessoaResp As Integer

    ''' <summary>
    ''' Disposed in Dispose when present.
    ''' </summary>
    Private components As IContainer
    Public txSN As VBLibrary.VB6ControlArray(Of VBLibrary.VB6TextBox)
    Public optNivel10 As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public optNivel9 As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public optNivel8 As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public optNivel7 As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public optNivel6 As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public optNivel5 As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public optNivel4 As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public optNivel3 As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public optNivel2 As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public optNivel1 As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)

    ''' <summary>
    ''' Opens the grid row in the edit tab. An empty first cell sends the user back to the grid
    ''' instead. Otherwise the combo item whose text equals the cell is selected, and EDITA then
    ''' reads the routine from that item. If no item matches, the combo keeps its earlier selection.
    ''' </summary>
    Private Sub grGrid_DblClick() Handles grGrid.DblClick
        Dim c As Short
        With grGrid
            .Col = 0
            If Trim(.Text) = "" Then
                CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.btnIrGrid)
                Exit Sub
            End If
            For c = 0 To cbRotina.ListCount - 1
                If cbRotina.List(c) = .Text Then
                    cbRotina.ListIndex = c
                    Exit For
                End If
            Next
            ' Selects the whole row, from the current column to the last, before switching to the
            ' edit screen.
            .ColSel = .Cols - 1
            CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.btnIrTela)
        End With
    End Sub

    ''Chamar a função de limpar tela
    Private Sub sLimpaTela()
        ' Inicializa sets option values, and that raises the optNivel click handlers and
        ' cbNiveis_Click; the flag keeps those from marking the toolbar. For this reason
        ' Inicializa locks the boxes and pickers itself rather than relying on the handlers.
        lfLoading = True
        Inicializa()
        lfLoading = False
    End Sub

    ''' <summary>
    ''' Each level's handler works the same way. It locks both the person picker and the number box,
    ''' then reopens only the one that the picked option needs: 2 (Colab. Selecionado) unlocks the
    ''' picker, and 1 (Nível Superior) enables the box. Option 0 leaves both locked.
    ''' </summary>
    Private Sub optNivel1_Click(ByRef Index As Short)
        If lfLoading Then Exit Sub
        CRTBAR1.CR_SetBarra("222110")
        CRMATR(0).CR_iBloqueado = True
        txSN(0).Enabled = False
        If Index = 2 Then
            CRMATR(0).CR_iBloqueado = False
        ElseIf Index = 1 Then
            txSN(0).Enabled = True
        End If
    End Sub

    Private Sub optNivel2_Click(ByRef Index As Short)
        If lfLoading Then Exit Sub
        CRTBAR1.CR_SetBarra("222110")
        CRMATR(1).CR_iBloqueado = True
        txSN(1).Enabled = False
        If Index = 2 Then
            CRMATR(1).CR_iBloqueado = False
        ElseIf Index = 1 Then
            txSN(1).Enabled = True
        End If
    End Sub

    Private Sub optNivel3_Click(ByRef Index As Short)
        If lfLoading Then Exit Sub
        CRTBAR1.CR_SetBarra("222110")
        CRMATR(2).CR_iBloqueado = True
        txSN(2).Enabled = False
        If Index = 2 Then
            CRMATR(2).CR_iBloqueado = False
        ElseIf Index = 1 Then
            txSN(2).Enabled = True
        End If
    End Sub

    Private Sub optNivel4_Click(ByRef Index As Short)
        If lfLoading Then Exit Sub
        CRTBAR1.CR_SetBarra("222110")
        CRMATR(3).CR_iBloqueado = True
        txSN(3).Enabled = False
        If Index = 2 Then
            CRMATR(3).CR_iBloqueado = False
        ElseIf Index = 1 Then
            txSN(3).Enabled = True
        End If
    End Sub

    Private Sub optNivel5_Click(ByRef Index As Short)
        If lfLoading Then Exit Sub
        CRTBAR1.CR_SetBarra("222110")
        CRMATR(4).CR_iBloqueado = True
        txSN(4).Enabled = False
        If Index = 2 Then
            CRMATR(4).CR_iBloqueado = False
        ElseIf Index = 1 Then
            txSN(4).Enabled = True
        End If
    End Sub

    Private Sub optNivel6_Click(ByRef Index As Short)
        If lfLoading Then Exit Sub
        CRTBAR1.CR_SetBarra("222110")
        CRMATR(5).CR_iBloqueado = True
        txSN(5).Enabled = False
        If Index = 2 Then
            CRMATR(5).CR_iBloqueado = False
        ElseIf Index = 1 Then
            txSN(5).Enabled = True
        End If
    End Sub

    Private Sub optNivel7_Click(ByRef Index As Short)
        If lfLoading Then Exit Sub
        CRTBAR1.CR_SetBarra("222110")
        CRMATR(6).CR_iBloqueado = True
        txSN(6).Enabled = False
        If Index = 2 Then
            CRMATR(6).CR_iBloqueado = False
        ElseIf Index = 1 Then
            txSN(6).Enabled = True
        End If
    End Sub

    Private Sub optNivel8_Click(ByRef Index As Short)
        If lfLoading Then Exit Sub
        CRTBAR1.CR_SetBarra("222110")
        CRMATR(7).CR_iBloqueado = True
        txSN(7).Enabled = False
        If Index = 2 Then
            CRMATR(7).CR_iBloqueado = False
        ElseIf Index = 1 Then
            txSN(7).Enabled = True
        End If
    End Sub

    Private Sub optNivel9_Click(ByRef Index As Short)
        If lfLoading Then Exit Sub
        CRTBAR1.CR_SetBarra("222110")
        CRMATR(8).CR_iBloqueado = True
        txSN(8).Enabled = False
        If Index = 2 Then
            CRMATR(8).CR_iBloqueado = False
        ElseIf Index = 1 Then
            txSN(8).Enabled = True
        End If
    End Sub

    Private Sub optNivel10_Click(ByRef Index As Short)
        If lfLoading Then Exit Sub
        CRTBAR1.CR_SetBarra("222110")
        CRMATR(9).CR_iBloqueado = True
        txSN(9).Enabled = False
        If Index = 2 Then
            CRMATR(9).CR_iBloqueado = False
        ElseIf Index = 1 Then
            txSN(9).Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Moving back to the list tab acts like the toolbar's go-to-grid button.
    ''' </summary>
    Private Sub SSTab1_Click(ByRef PreviousTab As Short) Handles SSTab1.Click
        If SSTab1.Tab = 0 Then CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.btnIrGrid)
    End Sub

    ''' <summary>
    ''' The person is stored before the loading check, so a responsible person set while loading a
    ''' record is still kept for SALVA. A failed or cleared selection resets it to 0.
    ''' </summary>
    Private Sub CRMATRResp_Resposta(ByVal Status As Boolean) Handles CRMATRResp.Resposta
        If Status Then
            With CRMATRResp
                mCodPessoaResp = .CR_oCodPessoa
            End With
        Else
            mCodPessoaResp = 0
        End If

        If lfLoading Then Exit Sub
        CRTBAR1.CR_SetBarra("222110")
    End Sub

    ''' <summary>
    ''' Typing in any level's number box marks the screen as changed unless it is being loaded.
    ''' </summary>
    Private Sub txSN_Change(ByRef Index As Short)
        If lfLoading Then Exit Sub
        CRTBAR1.CR_SetBarra("222110")
    End Sub

    ''' <summary>
    ''' Opens the inconsistencies screen with no state passed from this form.
    ''' </summary>
    Private Sub cmdInconsistencias_Click() Handles cmdInconsistencias.Click
        f77CadNiveisAprovacaoIncons.Show()
    End Sub

    ''' <summary>
    ''' Starts the screen: data objects on the session's database, the grid's titles, the routines
    ''' (1 to 24, "code - description" as smostragrid writes them) and the level counts, the person
    ''' selectors, then the list of routines already configured.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load
        ' This call comes before the error trap, so an error raised in it is not handled by
        ' LOCAL_Erro.
        Call CR77Lib.setaHelpContextID(Me)
        On Error GoTo LOCAL_Erro

        Dim i As Short
        Icon = CR77LibView.FMDI.Icon
        Left = 45
        Top = 45

        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        lsUsrPrivInd = P_CAD.P_Priv.NiveisAprovacao
        ' No mode until INCLUI (1) or EDITA (2); CANCELA returns it to 0.
        liModoEdicao = 0

        With oWebAprov
            .BD = CR77LibLogin.HSIS.BDConexao
            .TipoBanco = CR77LibLogin.HSIS.BDClasse
        End With
        With oWebAprovStatus
            .BD = CR77LibLogin.HSIS.BDConexao
            .TipoBanco = CR77LibLogin.HSIS.BDClasse
        End With

        ' A fresh report manager replaces the one built with the field, and it takes the form
        ' caption as its preview title.
        Report1 = New CRRelMgr80.CRGerenciadorRelatorios()
        CR77LibRelats.CR_s77SetRPreviewDim(Report1, Me.Caption)

        With grGrid
            .Cols = 3
            .Row = 0
            .Col = 0
            .ColWidth(0) = 6200
            .Text = "Rotina"
            .Col = 1
            .ColWidth(1) = 1300
            .Text = "Níveis"
            .Col = 2
            .ColWidth(2) = 1400
            .Text = "Habilitado"
            .Redraw = True
        End With

        ' The combos are filled under the loading flag so that their events do not mark the
        ' toolbar. The items of cbNiveis are "1" to "10", so ListIndex is always the level count
        ' minus one.
        lfLoading = True
        cbRotina.Clear()
        For i = 1 To 24
            cbRotina.AddItem(i & " - " & CR77Lib.fGetDescRotina(i))
        Next i
        cbNiveis.Clear()
        For i = 1 To 10
            cbNiveis.AddItem(CStr(i))
        Next i
        lfLoading = False

        ' The selector settings are set once here, ahead of the starts below, and are shared by
        ' the ten level pickers and the responsible-person picker.
        With CRLibMatric.MATRIC
            .Candidato = CShort(If(CR77LibLogin.HSIS.IndCandidato, 1, 0))
            .Cadastro = CRSelMat80.crEnumTipoCadastro.crEnumTCadTodos
            .Pessoa = CRSelMat80.crEnumTipoPessoa.crEnumTPesNaoDefinido
            .Situacao = CRSelMat80.crEnumUltimaSituacao.crEnumUSitNaoDefinido
            .PermiteSelecao = True
        End With
        For i = 0 To 9
            CRLibMatric.CR_fStartMATRIC(CRMATR(i))
        Next i
        CRLibMatric.CR_fStartMATRIC(CRMATRResp)

        SSTab1.Tab = 0
        ' The edit tab stays disabled until INCLUI or EDITA enables it.
        SSTab1.TabEnabled(1) = False
        sLimpaTela()
        smostragrid()
        CRTBAR1.CR_SetBarra("122220")
        Exit Sub

LOCAL_Erro:
        ' Reports the error and restores the default pointer; the form stays open with whatever
        ' had been set up before the failure.
        CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Carrega Níveis de Aprovação")
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Clears the edit tab: no level count, every level back to "Superv. Imediato" with its yes/no
    ''' box and person picker locked and empty, no responsible person, not deactivated. The routine
    ''' combo is left to the caller (EDITA keeps the routine picked in the grid).
    ''' </summary>
    Private Sub Inicializa()
        Dim i As Short
        ' With ListIndex -1, the call to cbNiveis_Click below leaves only the first level tab
        ' visible.
        cbNiveis.ListIndex = -1
        chkDesativado.Value = 0
        For i = 0 To 9
            mCodPessoa(i) = 0
            ' Option index 0 of each group is Superv. Imediato, the default that fOpcaoNivel also
            ' returns when nothing is checked.
            CType(Controls6("optNivel" & (i + 1), 0), VBLibrary.VB6OptionButton).Value = True
            txSN(i).Text = ""
            txSN(i).Enabled = False
            CRMATR(i).CR_Inicializa()
            CRMATR(i).CR_iBloqueado = True
        Next i
        mCodPessoaResp = 0
        CRMATRResp.CR_Inicializa()
        cbNiveis_Click()
        SSTabNiveis.Tab = 0
    End Sub

    ''' <summary>
    ''' Shows one tab per approval level, up to the count picked (level 1 always shows). sBuscaDados
    ''' calls this before it sets the options, which it finds among the controls of the shown tabs.
    ''' </summary>
    Private Sub cbNiveis_Click() Handles cbNiveis.Click
        Dim i As Short
        For i = 0 To 9
            ' For example, ListIndex 2 (item "3") shows tabs 0 to 2, and ListIndex -1 shows only
            ' tab 0. Tabs are hidden only, so values set on them stay in the controls; SALVA skips
            ' those levels by the count.
            SSTabNiveis.TabVisible(i) = (i = 0) Or (i <= cbNiveis.ListIndex)
        Next i
        If lfLoading Then Exit Sub
        CRTBAR1.CR_SetBarra("222110")
    End Sub

    Private Sub cbRotina_Change() Handles cbRotina.Change
        If lfLoading Then Exit Sub
        CRTBAR1.CR_SetBarra("222110")
    End Sub

    Private Sub chkDesativado_Click() Handles chkDesativado.Click
        If lfLoading Then Exit Sub
        CRTBAR1.CR_SetBarra("222110")
    End Sub

    ''' <summary>
    ''' The person picked for level Index+1 ("Colab. Selecionado"). Stored before the loading check,
    ''' as CRMATRResp_Resposta does, so sBuscaDados' check and SALVA see the loaded person.
    ''' </summary>
    Private Sub CRMATR_Resposta(ByRef Index As Short, ByVal Status As Boolean)
        ' Status False clears the stored person, so fValidaTela rejects a Colab. Selecionado level
        ' left without a valid choice.
        If Status Then
            mCodPessoa(Index) = CRMATR(Index).CR_oCodPessoa
        Else
            mCodPessoa(Index) = 0
        End If
        If lfLoading Then Exit Sub
        CRTBAR1.CR_SetBarra("222110")
    End Sub

    Private Sub cmdAcompanhaFluxo_Click() Handles cmdAcompanhaFluxo.Click
        sAbreFluxo(0)
    End Sub

    Private Sub cmdHistFluxo_Click() Handles cmdHistFluxo.Click
        sAbreFluxo(1)
    End Sub

    ''' <summary>
    ''' Opens the flow screen in follow-up (0) or history (1) mode. Exibe sets the mode once per load,
    ''' so a flow screen already open in the other mode is closed first.
    ''' </summary>
    Private Sub sAbreFluxo(ByVal pModo As Short)
        ' The flow screen is unloaded and loaded again so that Exibe runs on a fresh instance in
        ' the requested mode.
        VBLibrary.VB6Methods.Unload6(f77CadNiveisAprovacaoImp)
        VBLibrary.VB6Methods.Load6(f77CadNiveisAprovacaoImp)
        f77CadNiveisAprovacaoImp.Exibe(pModo)
        f77CadNiveisAprovacaoImp.Show()
    End Sub

    ''' <summary>The routine code of the combo's item: the text before its first "-".</summary>
    Private Function fRotinaSelecionada() As Short
        ' For example, for "12 - Description", InStr finds "-" at 4, Left keeps "12 ", and Trim
        ' gives 12. A dash inside the description does not matter, because only the first one is
        ' used. Text with no "-" makes Left get -1 and raises an error, which reaches the caller's
        ' error trap.
        Return CShort(Trim(Microsoft.VisualBasic.Left(cbRotina.Text, InStr(cbRotina.Text, "-") - 1)))
    End Function

    ''' <summary>The option picked for level pNivel (0-based): 0 Superv. Imediato, 1 Nível Superior, 2 Colab. Selecionado.</summary>
    Private Function fOpcaoNivel(ByVal pNivel As Short) As Short
        ' Options are looked up by name ("optNivel" plus the 1-based level) and index. The first
        ' checked option wins, and 0 is returned when none is checked.
        Dim k As Short
        For k = 0 To 2
            If CType(Controls6("optNivel" & CStr(pNivel + 1), k), VBLibrary.VB6OptionButton).Value Then Return k
        Next k
        Return 0
    End Function

    ''' <summary>
    ''' The checks before saving: a routine and a level count picked and, for each level in use, the
    ''' number of chief levels for "Nível Superior" and a person for "Colab. Selecionado".
    ''' </summary>
    Private Function fValidaTela() As Boolean
        Dim i As Short
        If cbRotina.ListIndex < 0 Then
            VBLibrary.VB6Methods.MsgBox6("Nenhuma rotina foi selecionada!", vbCritical, "Aviso")
            Return False
        End If
        If cbNiveis.ListIndex < 0 Then
            VBLibrary.VB6Methods.MsgBox6("A quantidade de níveis de aprovação não foi informada!", vbCritical, "Aviso")
            Return False
        End If
        ' Only the levels in use are checked: ListIndex 2 checks levels 1 to 3. cbNiveis.List(i)
        ' is the text "i+1", so the message names the level by its 1-based number. The failing
        ' level's tab is brought forward before the message.
        For i = 0 To CShort(cbNiveis.ListIndex)
            Select Case fOpcaoNivel(i)
                Case 1
                    ' Only Nível Superior needs a number; SALVA stores it through CInt, so it has
                    ' to be numeric here.
                    If Trim(txSN(i).Text) = "" Or Not IsNumeric(txSN(i).Text) Then
                        SSTabNiveis.Tab = i
                        VBLibrary.VB6Methods.MsgBox6("Nenhum nível de chefia foi informado para o Nível de aprovação " & cbNiveis.List(i), vbCritical, "Aviso")
                        Return False
                    End If
                Case 2
                    If mCodPessoa(i) = 0 Then
                        SSTabNiveis.Tab = i
                        VBLibrary.VB6Methods.MsgBox6("Nenhum colaborador selecionado para o Nível de aprovação " & cbNiveis.List(i), vbCritical, "Aviso")
                        Return False
                    End If
            End Select
        Next i
        Return True
    End Function

    ''' <summary>
    ''' The toolbar: INCLUI and EDITA open the edit tab (a new routine, or the one picked in the grid),
    ''' EXCLUI removes the routine's levels unless approvals of it are pending, SALVA writes the levels
    ''' (levels past the count are written empty), CANCELA returns to the list, SAI closes.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        ' Every path except SAI ends at SysSai, which restores the pointer, including the
        ' hourglass that SALVA sets and any error caught at SysErro.
        On Error GoTo SysErro

        Dim i As Short
        Dim liRotina As Short

        Select Case button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub

            Case "INCLUI"
                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crIncluir, 0) Then Exit Sub
                sLimpaTela()
                ' Clearing the routine under the flag keeps the new, empty screen unmarked. The
                ' combo is enabled so that a routine can be picked for inclusion.
                lfLoading = True
                cbRotina.ListIndex = -1
                lfLoading = False
                cbRotina.Enabled = True
                liModoEdicao = 1
                SSTab1.TabEnabled(1) = True
                SSTab1.TabCaption(1) = "Inclusão"
                SSTab1.Tab = 1
                CRTBAR1.CR_SetBarra("222210")

            Case "EDITA"
                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crEditar, 0) Then Exit Sub
                ' The routine comes from the combo, which grid double-click selects; with nothing
                ' selected the button does nothing.
                If cbRotina.ListIndex < 0 Then Exit Sub
                sLimpaTela()
                sBuscaDados()
                ' The routine is locked during an edit, so the levels are saved back to the
                ' routine they were loaded from.
                cbRotina.Enabled = False
                liModoEdicao = 2
                SSTab1.TabEnabled(1) = True
                SSTab1.TabCaption(1) = "Edição"
                SSTab1.Tab = 1
                CRTBAR1.CR_SetBarra("222210")

            Case "EXCLUI"
                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crExcluir, 0) Then Exit Sub
                If cbRotina.ListIndex < 0 Then Exit Sub
                liRotina = fRotinaSelecionada()
                ' Pending approvals (no DataAprov) still follow these levels.
                oWebAprovStatus.Rotina = liRotina
                If oWebAprovStatus.ExisteRotina() Then
                    VBLibrary.VB6Methods.MsgBox6("Existem aprovações pendentes para esta rotina! Os níveis não podem ser excluídos.", vbCritical, "Aviso")
                    Exit Sub
                End If
                ' Deletion happens only after the user confirms. The audit entry is written only
                ' when Retorno is 0, but the return to the grid happens either way.
                If CR77Lib.oErr.CR_Msg(12, 292, "Exclusão") = MsgBoxResult.Yes Then
                    With oWebAprov
                        .Rotina = liRotina
                        .ExcluiRotina()
                        If .Retorno = 0 Then CR77Lib.oAudit.CR_Registra("Níveis de Aprovação/Exclui: Rotina " & liRotina)
                    End With
                    CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.btnIrGrid)
                End If

            Case "SALVA"
                If Not fValidaTela() Then Exit Sub
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                liRotina = fRotinaSelecionada()
                With oWebAprov
                    .Rotina = liRotina
                    ' cbNiveis.Text is the count itself ("1" to "10"), whereas the loops compare
                    ' indexes with ListIndex, which is the count minus one.
                    .Niveis = CShort(cbNiveis.Text)
                    ' Each level's SNn gets the option index, and CodPessoan gets the number of
                    ' chief levels (option 1), the chosen person (option 2) or 0. For example,
                    ' with two levels, where level 1 is Superv. Imediato and level 2 is person
                    ' 345: SN1=0, CodPessoa1=0, SN2=2, CodPessoa2=345, and levels 3 to 10 get 0
                    ' and 0.
                    For i = 0 To 9
                        If i > cbNiveis.ListIndex Then
                            ' Properties are set by name through CallByName, so oWebAprov must
                            ' expose SN1 to SN10 and CodPessoa1 to CodPessoa10.
                            CallByName(oWebAprov, "SN" & (i + 1), CallType.Let, 0)
                            CallByName(oWebAprov, "CodPessoa" & (i + 1), CallType.Let, 0)
                        Else
                            CallByName(oWebAprov, "SN" & (i + 1), CallType.Let, fOpcaoNivel(i))
                            Select Case fOpcaoNivel(i)
                                Case 1
                                    CallByName(oWebAprov, "CodPessoa" & (i + 1), CallType.Let, CInt(txSN(i).Text))
                                Case 2
                                    CallByName(oWebAprov, "CodPessoa" & (i + 1), CallType.Let, mCodPessoa(i))
                                Case Else
                                    CallByName(oWebAprov, "CodPessoa" & (i + 1), CallType.Let, 0)
                            End Select
                        End If
                    Next i
                    .CodPessoaResp = mCodPessoaResp
                    ' Habilitado 0 is an active routine; the grid shows it as "Sim".
                    .Habilitado = CShort(If(chkDesativado.Value = 0, 0, 1))
                    .Salva(liModoEdicao)
                    ' 15: the routine already has levels (inclusion); 45: it has none (edit).
                    If .Retorno > 2 Then
                        CR77Lib.oErr.CR_Msg(.Retorno, vbCritical, "Salva")
                    ElseIf .Retorno = 0 Then
                        CR77Lib.oAudit.CR_Registra("Níveis de Aprovação/" & If(liModoEdicao = 1, "Inclui", "Edita") & ": Rotina " & liRotina)
                        CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.btnIrGrid)
                    End If
                End With

            ' Resets the edit tab to its starting state, refreshes the list and restores the
            ' toolbar state used at load.
            Case "CANCELA"
                SSTab1.Tab = 0
                SSTab1.TabCaption(1) = "..."
                SSTab1.TabEnabled(1) = False
                sLimpaTela()
                lfLoading = True
                cbRotina.ListIndex = -1
                lfLoading = False
                cbRotina.Enabled = True
                liModoEdicao = 0
                smostragrid()
                CRTBAR1.CR_SetBarra("122220")
        End Select

SysSai:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

SysErro:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Operação", 0)
        Resume SysSai
    End Sub

    ''' <summary>
    ''' The constructor builds the designer controls and the control arrays before Form_Load runs,
    ''' so the indexes used by txSN, CRMATR and the option groups exist from the first event.
    ''' </summary>
    <DebuggerNonUserCode()>
    Public Sub New()
        InitializeComponents()
    End Sub

    <DebuggerNonUserCode()>
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        txSN = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6TextBox)(New VBLibrary.VB6TextBox() {txSN_009, txSN_008, txSN_007, txSN_006, txSN_005, txSN_004, txSN_003, txSN_002, txSN_001, txSN_000})
        optNivel10 = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optNivel10_002, optNivel10_000, optNivel10_001})
        CRMATR = New VBLibrary.VB6ControlArray(Of CRSelMat80.CRMATR)(New CRSelMat80.CRMATR() {CRMATR_009, CRMATR_008, CRMATR_007, CRMATR_006, CRMATR_005, CRMATR_004, CRMATR_003, CRMATR_002, CRMATR_001, CRMATR_000})
        optNivel9 = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optNivel9_002, optNivel9_000, optNivel9_001})
        optNivel8 = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optNivel8_002, optNivel8_000, optNivel8_001})
        optNivel7 = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optNivel7_002, optNivel7_000, optNivel7_001})
        optNivel6 = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optNivel6_002, optNivel6_000, optNivel6_001})
        optNivel5 = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optNivel5_002, optNivel5_000, optNivel5_001})
        optNivel4 = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optNivel4_002, optNivel4_000, optNivel4_001})
        optNivel3 = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optNivel3_002, optNivel3_000, optNivel3_001})
        optNivel2 = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optNivel2_001, optNivel2_000, optNivel2_002})
        optNivel1 = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optNivel1_002, optNivel1_000, optNivel1_001})
        MyBase.ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' Disposes the designer container when present; the base form is disposed even if that step
    ''' throws.
    ''' </summary>
    <DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
