''' <summary>
''' A form that maintains header records, each a code and a denomination, through the oRelHea
''' object. It lists them in a two-column grid and edits them in a frame driven by toolbar keys.
''' CRTBAR1_Clicado routes every key: INCLUI or EDITA opens the frame and sets liModoEdicao, SALVA
''' validates and passes that mode to Salva, and CANCELA clears the fields and reloads the grid via
''' smostragrid. Grid clicks copy a row into the text boxes, while lfLoading keeps
''' txDenominacao_Change from altering the toolbar. The current code reaches other forms through
''' shared P_ variables.
''' </summary>
Friend Class f77RelDocUsuario
	Inherits VBLibrary.VB6Form
    '
    Private oRelHea As New oRelatHeader
    ''' <summary>
    ''' Privilege indicator read from P_Priv.CadRDUsr in Form_Load and passed to every privilege
    ''' check in the toolbar handler.
    ''' </summary>
    Private lsUsrPrivInd As String = ""
    ''' <summary>
    ''' True while code fills the text boxes, so txDenominacao_Change leaves the toolbar unchanged.
    ''' </summary>
    Private lfLoading As Boolean
    ''' <summary>
    ''' Set to 1 by INCLUI and to 0 by EDITA and CANCELA, then handed to Salva.
    ''' </summary>
    Private liModoEdicao As Short
    '
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        MyBase.ObjectIsInitializing = False
    End Sub
    '
    Private Sub cmdRelat_Click() Handles cmdRelat.Click
        '
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        ' The detail form reads these shared values, so they must be set before it opens; Show(1)
        ' is modal, so the pointer is restored only after it closes.
        P_rlhCodIdent = txCodIdent.Text
        P_rlhDenominacao = txDenominacao.Text
        f77RelDocUsuarioDetalhe.Show(1, Nothing)
        VBLibrary.VB6Methods.DoEvents6()
        Me.Refresh()
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        '
    End Sub
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        ' Any error jumps to TrataErro, which reports it and resumes at Saida to restore the
        ' pointer.
        On Error GoTo TrataErro
    Dim lsSQL As String = ""

        Select Case button.Key
      Case "SAI"

        VBLibrary.VB6Methods.Unload6(Me)
        Exit Sub

      Case "INCLUI"
        If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.Inclui, 0) Then Exit Sub
        frEdicao.Enabled = True
        frEdicao.Caption = "Inclusão"
        liModoEdicao = 1
        lfLoading = True
        txCodIdent.Text = ""
        txDenominacao.Text = ""
        txCodIdent.Enabled = True
        txCodIdent.SetFocus()
        CRTBAR1.CR_SetBarra("2221102")
        lfLoading = False

      Case "EDITA"
        ' EDITA checks the same Inclui privilege as INCLUI; mode 0 makes Salva treat the record as
        ' existing.
        If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.Inclui, 0) Then Exit Sub
        frEdicao.Enabled = True
        frEdicao.Caption = "Edição"
        liModoEdicao = 0
        CRTBAR1.CR_SetBarra("2221101")

      Case "EXCLUI"
        If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivExclui, 0) Then Exit Sub

        ' Deletion is refused while RELDOC_DETAL still holds rows with this code; quotes are
        ' doubled, so O'X becomes O''X inside the literal.
        lsSQL = "SELECT rldCodIdent FROM RELDOC_DETAL WHERE "
        lsSQL = lsSQL & " rldCodIdent='" & Replace(txCodIdent.Text, "'", "''") & "'"
        If oModObj.CR_fNaoPodeExcluir(lsSQL, "Colaborador") <> 0 Then Exit Sub

        If oErr.CR_Msg(12, 292, "Exclusão") = MsgBoxResult.Yes Then
          ' From here on errors no longer reach TrataErro; only a Retorno of 0 leads to the audit
          ' entry and the reset.
          On Error Resume Next
            Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
            With oRelHea
                .CodIdent = txCodIdent.Text
                .Exclui()
                If .Retorno = 0 Then
                    oAudit.CR_Registra("Relatórios e Doc. de Usuário/Exclui: " & txCodIdent.Text)
                    ' Clicking CANCELA reuses its reset path, which also reloads the grid.
                    CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.tbCANCELA)
                    Exit Sub
                End If
            End With
        End If

      Case "SALVA"
        ' Trim rejects fields that hold only spaces.
        If Trim(txCodIdent.Text) = "" Then
            Call oErr.CR_Msg(13, 64, "Crítica")
            txCodIdent.SetFocus()
            Exit Sub
        End If

        If Trim(txDenominacao.Text) = "" Then
            Call oErr.CR_Msg(14, 64, "Crítica")
            txDenominacao.SetFocus()
            Exit Sub
        End If

        With oRelHea
            .CodIdent = txCodIdent.Text
            .Denominacao = txDenominacao.Text
            .Salva(liModoEdicao)
            If .Retorno = 0 Then
                oAudit.CR_Registra("Relatórios e Doc. de Usuário/Inclui/Edita: " & txCodIdent.Text)
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.tbCANCELA)
            End If
        End With


        '** CANCELA **
      Case "CANCELA"
        frEdicao.Enabled = False
        frEdicao.Caption = "<...>"
        txCodIdent.Enabled = False
        txCodIdent.Text = ""
        txDenominacao.Text = ""
        liModoEdicao = 0
        Call smostragrid()
        ' The report button stays disabled until a filled grid row is clicked.
        cmdRelat.Enabled = False
        CRTBAR1.CR_SetBarra("1222201")

      Case "IMPRIME"
        ' Checa o privilegio de Impressão
        If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.Imprime, 0) Then Exit Sub
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        grCot.Col = 0
        P_rlhCodIdent = txCodIdent.Text
        ' Show(0) is non-modal, so the pointer returns to default at once.
        f77RelDocUsuarioImprime.Show(0, Nothing)
        VBLibrary.VB6Methods.DoEvents6()
        Me.Refresh()
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Select
' Reached both after the Select ends and from TrataErro.
Saida:
        '
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
        '
TrataErro:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume Saida
    End Sub
    Private Sub Form_Load() Handles MyBase.Load
        Call setaHelpContextID(Me)
        Me.Icon = FMDI.Icon
        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("1222201") '-- Padrao --
        lsUsrPrivInd = P_Priv.CadRDUsr
        ' The connection and database type must be set before smostragrid calls MontaSet.
        oRelHea.BD = HSIS.BDConexao                '-- Repassa o connection para o objeto--
        oRelHea.TipoBanco = HSIS.BDClasse    '-- Repassa o indice para o objeto   --
        Me.Left = 45
        Me.Top = 45

        With grCot
            .Cols = 2
            ' Row count follows the grid height, for example a height of 2300 gives 10 rows.
            .Rows = CInt(grCot.Height / 230)
            .FixedAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
            .FixedAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
            .ColWidth(0) = 1500
            .ColWidth(1) = 4000
            .Row = 0
            .Col = 0
            .Text = "Categoria"
            .Col = 1
            .Text = "Denominação"
        End With
        '
        Call smostragrid()
        '
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        On Error Resume Next
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub grCot_Click() Handles grCot.Click
        '
        With grCot
            .Col = 0
            ' An empty first cell marks a blank filler row, so the toolbar returns to its default
            ' pattern.
            If Trim(.Text) = "" Then
                CRTBAR1.CR_SetBarra("1222201")
                Exit Sub
            End If
            lfLoading = True  '-- Para nao aveliar o botao da barra --
            txCodIdent.Text = .Text
            .Col = 1
            txDenominacao.Text = .Text
            .Col = 0
            ' Extends the selection across both columns so the whole row is highlighted.
            .ColSel = .Cols - 1
            CRTBAR1.CR_SetBarra("2112101")
            lfLoading = False
            cmdRelat.Enabled = True
        End With
        '
    End Sub
    Private Sub smostragrid()
        '
    Dim wI As Short

        On Error GoTo TrataErro
        '
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        '
        With grCot
            ' Dropping to 1 row discards old data and keeps the header; the rows are then rebuilt
            ' blank, for example a height of 2350 gives 10.
            .Rows = 1         '-- Limpa a grid --
            .Rows = CInt(.Height / 235)
            With oRelHea
                ' MontaSet opens the set; each pass writes the current record and LeProximo
                ' advances until Retorno is nonzero.
                .MontaSet()
                wI = 1
                While .Retorno = 0
                    grCot.Row = wI
                    grCot.Col = 0
                    grCot.ColAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftTop
                    grCot.Text = .CodIdent
                    grCot.Col = 1
                    grCot.ColAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftTop
                    grCot.Text = .Denominacao
                    wI = wI + 1
                    ' This keeps a spare row after the data; with 10 rows, writing row 9 makes wI
                    ' 10, so Rows becomes 11.
                    If wI > grCot.Rows - 1 Then grCot.Rows = wI + 1
                    .LeProximo()
                    VBLibrary.VB6Methods.DoEvents6()
                End While
            End With
        End With
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
TrataErro:
        ' Rows already written before the error stay in the grid.
        Call oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        '
    End Sub

    Private Sub grCot_DblClick() Handles grCot.DblClick
        '
        With grCot
            .Col = 0
            If Trim(.Text) = "" Then
                ' Double-clicking a blank row behaves like CANCELA.
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.tbCANCELA)
                Exit Sub
            End If
            lfLoading = True  '-- Para nao aveliar o botao da barra --
            txCodIdent.Text = .Text
            .Col = 1
            txDenominacao.Text = .Text
            .Col = 0
            .ColSel = .Cols - 1
            ' EDITA runs while lfLoading is still True, after the text boxes already hold the row.
            CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.tbEDITA)
            lfLoading = False
        End With
        '
    End Sub
    Private Sub txDenominacao_Change() Handles txDenominacao.Change
        ' Typing in the denomination switches the toolbar to the same pattern INCLUI sets.
        If lfLoading Then Exit Sub '---- Pq esta carregando dados do grid (dblclick) ----
        CRTBAR1.CR_SetBarra("2221102")
    End Sub
End Class
