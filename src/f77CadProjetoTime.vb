''' <summary>
''' Maintains a list of project teams (code, name, enabled flag) in a grid with an edit frame,
''' driven by the toolbar. Grid clicks pick a team code into sCodProjetoTime, and the toolbar
''' handler uses that code to load, save or delete through oProjTime, whose Retorno of 0 means
''' success. After a save the handler presses the cancel button itself, which clears the frame and
''' refills the grid. The fLoading flag is raised while fields are filled by code, so only user
''' edits enable the save and cancel buttons.
''' </summary>
Friend Class f77CadProjetoTime
    Inherits VBLibrary.VB6Form
    ' Objetos ************************************************************************

    Private Dim oProjTime As New o77CadProjetoTime

    Dim Report1 As New CRRelMgr80.CRGerenciadorRelatorios

    ' Variaveis **********************************************************************
    Private iModoEdicao As Short

    ' Indica se o programar esta ou nao lendo dados
    Dim fLoading As Boolean

    ''' <summary>
    ''' Code of the team picked in the grid. An empty value means no team is picked, and EDITA and
    ''' EXCLUI then do nothing.
    ''' </summary>
    Private sCodProjetoTime As String = ""

    ''' <summary>
    ''' Privilege indicator, filled in Form_Load and passed to every privilege check in the toolbar
    ''' handler.
    ''' </summary>
    Private lsUsrPrivInd As String = ""

    ' The toolbar's buttons and the enabled state, as this form names them.
    Private Const CRTB_EDIT As Short = CRToolBar80.crEnumTBBotoes.crTBEditar
    Private Const CRTB_SAVE As Short = CRToolBar80.crEnumTBBotoes.crTBGravar
    Private Const CRTB_UNDO As Short = CRToolBar80.crEnumTBBotoes.crTBCancelar
    Private Const CRTBST_ENA As Short = CRToolBar80.crEnumTBBotaoStatus.crTBNormal

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
        AddHandler CRTBAR1.Clicado, AddressOf CRTBAR1_Clicado
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        MyBase.ObjectIsInitializing = False
    End Sub


    ' Metodos ************************************************************************

    Private Function fExcluiProjeto() As Boolean
        ' Returns True only when the team was actually deleted. A refused link check, a declined
        ' confirmation, a non-zero Retorno or a runtime error all leave it False.
        Dim lsSql As String
        fExcluiProjeto = False

        ' verificacao de vinculacao

        lsSql = "SELECT pfuCodTime FROM  PESSOA_FUNC WHERE"
        ' Quotes in the code are doubled before being placed in the literal, so a code A'B becomes
        ' 'A''B' in the query. Any PESSOA_FUNC row still pointing at the team makes the check
        ' refuse the delete.
        lsSql = lsSql & " pfuCodTime" & "='" & Replace(sCodProjetoTime, "'", "''") & "'"

        If CR77Lib.oModObj.CR_fNaoPodeExcluir(lsSql, "Vinculação") Then Exit Function

        ' Confirmacao do usuario
        If CR77Lib.oErr.CR_Msg(12, 292, "Exclusão") = vbYes Then

            ' The local handler is armed only after confirmation. An error in the link check above
            ' goes to the calling toolbar handler's Trata_Erros instead.
            On Error GoTo L1

            MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

            With oProjTime
                .CodTime = sCodProjetoTime
                .Exclui()

                If .Retorno = 0 Then
                    CR77Lib.oAudit.CR_Registra("Cad. Times de Projetos/Exclui: " & sCodProjetoTime)
                    fExcluiProjeto = True
                    ' On success the grid is refilled so the deleted row disappears.
                    ' sCodProjetoTime still holds the deleted code.
                    smostragrid()
                End If
            End With

            MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        End If

L0:
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Function
L1:
        ' Any runtime error during the delete reports failure. L0 then restores the pointer.
        fExcluiProjeto = False
        Resume L0

    End Function

    ''' <summary>
    ''' The toolbar of the teams (hooked in New). INCLUI and EDITA open the edit frame, SALVA writes it
    ''' through oProjTime (iModoEdicao 1 inserts, 2 updates), EXCLUI goes through fExcluiProjeto,
    ''' CANCELA clears the frame and lists the teams again.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button)

        On Error GoTo Trata_Erros

        Select Case button.Key

            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub

            Case "INCLUI"
                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivIncluir, 0) Then Exit Sub
                ' Clearing the frame before enabling it makes a new entry start from empty fields
                ' and an unchecked box.
                sSetTelaOperacao("OFF", "")
                sSetTelaOperacao("ON", "Inclusão")
                ' The selection is cleared because the new code is typed into txCodProjetoTime,
                ' which is enabled here. sBuscaProjeto disables it during edits so the key cannot
                ' change.
                sCodProjetoTime = ""
                iModoEdicao = 1
                txCodProjetoTime.Enabled = True
                txCodProjetoTime.SetFocus()
                CRTBAR1.CR_SetBarra("2222101")

            Case "EDITA"
                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivAlterar, 0) Then Exit Sub
                If sCodProjetoTime = "" Then Exit Sub
                sSetTelaOperacao("ON", "Edição")
                iModoEdicao = 2
                ' Loads the picked team into the frame with fLoading raised, so filling the fields
                ' does not light the save button.
                sBuscaProjeto()
                txDenominacao.SetFocus()
                CRTBAR1.CR_SetBarra("2222101")

            Case "EXCLUI"
                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivExcluir, 0) Then Exit Sub
                If sCodProjetoTime = "" Then Exit Sub
                fExcluiProjeto()

            Case "SALVA"
                ' Both fields are checked before the hourglass is set. An empty code or name stops
                ' the save with a message and focus on the empty field.
                If Trim(txCodProjetoTime.Text) = "" Then
                    CR77Lib.oErr.CR_Msg(13, 64, "Crítica")
                    txCodProjetoTime.SetFocus()
                    Exit Sub
                End If
                If Trim(txDenominacao.Text) = "" Then
                    CR77Lib.oErr.CR_Msg(14, 64, "Crítica")
                    txDenominacao.SetFocus()
                    Exit Sub
                End If

                MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                With oProjTime
                    .CodTime = Trim(txCodProjetoTime.Text)
                    .Denominacao = Trim(txDenominacao.Text)
                    ' The checkbox value is stored as Habilitado. smostragrid shows "Sim" for 0
                    ' and "Não" otherwise, so a checked box lists the team as "Não".
                    .Habilitado = chkDesabilitada.Value
                    .Salva(iModoEdicao)
                    ' 15 (code already there) and 45 (code gone) are shown as messages.
                    If .Retorno > 2 Then
                        CR77Lib.oErr.CR_Msg(.Retorno, 16, "Salva")
                    ' A Retorno of 1 or 2 gives neither a message nor an audit record, and the
                    ' frame stays open.
                    ElseIf .Retorno = 0 Then
                        CR77Lib.oAudit.CR_Registra("Cad. Times de Projetos/" & If(iModoEdicao = 1, "Inclui: ", "Edita: ") & .CodTime)
                        ' Pressing cancel in code runs the CANCELA branch, which resets the frame
                        ' and refills the grid so the saved row appears.
                        CRTBAR1.CR_ClicaBotao(CRTB_UNDO)
                    End If
                End With

            Case "CANCELA"
                iModoEdicao = 0
                sCodProjetoTime = ""
                sSetTelaOperacao("OFF", "")
                txCodProjetoTime.Enabled = True
                smostragrid()

            Case "IMPRIME"
                ' No report of the teams is named by the files: only the privilege is checked.
                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivImprime, 0) Then Exit Sub

        End Select

' Every branch that does not exit falls through to this label after End Select, so the pointer set
' by SALVA is restored here as well as after errors.
Sai_Rotina:
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Trata_Erros:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume Sai_Rotina
    End Sub

    ''' <summary>
    ''' User toggles enable save and cancel. Changes made by code while fLoading is set are ignored.
    ''' </summary>
    Private Sub chkDesabilitada_Click() Handles chkDesabilitada.Click
        'avisa que houve uma modificacao
        If Not fLoading Then
            CRTBAR1.CR_SetBotao(CRTB_SAVE, CRTBST_ENA)
            CRTBAR1.CR_SetBotao(CRTB_UNDO, CRTBST_ENA)
        End If
    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        CR77Lib.setaHelpContextID(Me)

        'configura a icone principal
        Me.Icon = FMDI.Icon

        ' The connection must be set before smostragrid runs below, since that call queries
        ' oProjTime.
        oProjTime.BDConexao = HSIS.BDConexao
        oProjTime.BDClasse = HSIS.BDClasse

        'Verifica a Privilégio do usuário (Indefinindo, Liberação, Bloqueio)
        lsUsrPrivInd = P_CAD.P_Priv.CadProjeto

        'Barra de acesso rapido
        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("1222201")

        Left = 45
        Top = 45

        With grCot
            'configura o numero de colunas
            .Cols = 3
            ' Pre-sizes the grid to fill its visible height: a height of 2300 gives CInt(10) = 10
            ' rows, with row 0 holding the headings.
            .Rows = CInt(grCot.Height / 230)
            .set_FixedAlignment(0, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
            .set_FixedAlignment(1, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
            .set_FixedAlignment(2, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterTop)
            .set_ColWidth(0, 1800)
            .set_ColWidth(1, 4400)
            .set_ColWidth(2, 1350)
            .Row = 0
            .Col = 0
            .Text = "Código"
            .Col = 1
            .Text = "Denominação"
            .Col = 2
            .Text = "Habilitado"
            smostragrid()
        End With

        ' Configura o tamanho e titulo dos relatorios (previews)
        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        ' Sizes the report preview and titles it with the form's caption.
        CR77LibRelats.CR_s77SetRPreviewDim(Report1, Me.Caption)

    End Sub

    Private Sub sBuscaProjeto()
        On Error GoTo L1

        txCodProjetoTime.Text = sCodProjetoTime
        ' Disabled so an edit cannot change the key that the update is made by.
        txCodProjetoTime.Enabled = False
        fLoading = True

        With oProjTime
            .CodTime = sCodProjetoTime
            ' With TotalSet False and CodTime set, only one team is read. smostragrid sets it True
            ' and walks every team with LeProximo.
            .TotalSet = False
            .MontaSet()
            ' The fields are filled only on Retorno 0. Otherwise the code box shows the picked
            ' code and the other fields keep their values.
            If .Retorno = 0 Then
                txDenominacao.Text = .Denominacao
                chkDesabilitada.Value = .Habilitado
            End If
        End With
L0:
        ' fLoading is lowered here on both the normal and the error path, so later user edits are
        ' noticed again.
        fLoading = False
        Exit Sub

L1:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela", 0)
        Resume L0
    End Sub

    ''' <summary>
    ''' Only "ON" enables the frame with the given title. Any other mode disables it and clears
    ''' every field with fLoading raised, so the clearing does not enable save.
    ''' </summary>
    Private Sub sSetTelaOperacao(ByVal pModo As String, ByVal pTitulo As String)
        'configura a tela de acordo com o modo de operacao
        If pModo = "ON" Then
            frEdicaoCC.Caption = pTitulo
            frEdicaoCC.Enabled = True
        Else
            fLoading = True
            frEdicaoCC.Caption = "<>"
            frEdicaoCC.Enabled = False
            txCodProjetoTime.Text = ""

            txDenominacao.Text = ""

            chkDesabilitada.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked

            ' Resets the grid's selected range to the first column.
            grCot.Col = 0
            grCot.ColSel = 0
            fLoading = False
        End If
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        ' Errors while releasing oProjTime are ignored so unloading does not stop.
        On Error Resume Next

        oProjTime = Nothing

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub


    Private Sub grCot_Click() Handles grCot.Click
        With grCot
            ' Reads the code column of the clicked row. Blank rows after the data act as a cancel.
            .Col = 0
            If Trim(.Text) = "" Then
                sCodProjetoTime = ""
                CRTBAR1.CR_ClicaBotao(CRTB_UNDO)
            Else
                sCodProjetoTime = grCot.Text
                CRTBAR1.CR_SetBarra("2112101")
                ' Extends the selection over the code and name columns.
                .ColSel = 1
            End If
        End With
    End Sub

    Private Sub smostragrid()
        On Error GoTo L1
        'exibe o grid
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        With grCot
            ' Setting Rows to 1 drops every old data row before the grid is resized and refilled.
            .Rows = 1
            .Rows = CInt(grCot.Height / 235)
            oProjTime.TotalSet = True
            oProjTime.MontaSet()
            ' A non-zero Retorno on the first read means no teams. The grid stays blank and a
            ' different toolbar pattern is set.
            If oProjTime.Retorno Then
                MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
                CRTBAR1.CR_SetBarra("1022202")
            Else
                Dim liGrid As Short
                With oProjTime
                    liGrid = 1
                    Do While .Retorno = 0
                        'preenche o grid com os dados
                        'cada vez que mostrar uma linha
                        grCot.Row = liGrid
                        grCot.Col = 0
                        grCot.set_ColAlignment(0, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
                        grCot.Text = .CodTime
                        grCot.Col = 1
                        grCot.set_ColAlignment(1, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
                        grCot.Text = .Denominacao
                        grCot.Col = 2
                        grCot.set_ColAlignment(2, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterTop)
                        ' Habilitado 0 is listed as "Sim", any other value as "Não".
                        If .Habilitado = 0 Then
                            grCot.Text = "Sim"
                        Else
                            grCot.Text = "Não"
                        End If
                        liGrid = liGrid + 1
                        ' The grid grows one row past the row just written. With 10 rows, writing
                        ' row 9 sets Rows to 11, so row 10 is blank unless another team fills it.
                        If liGrid > grCot.Rows - 1 Then
                            grCot.Rows = liGrid + 1
                        End If
                        ' The loop ends when LeProximo leaves a non-zero Retorno.
                        .LeProximo()
                    Loop
                End With
                CRTBAR1.CR_SetBarra("1022201")
            End If
        End With
L0:    'retorno aos valores originais
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
L1:
        '<EhErr> - inserido pelo VBCleaner
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela", 0)
        Resume L0
    End Sub

    Private Sub grCot_DblClick() Handles grCot.DblClick
        With grCot
            .Col = 0
            If Trim(.Text) = "" Then
                sCodProjetoTime = ""
                CRTBAR1.CR_ClicaBotao(CRTB_UNDO)
            Else
                sCodProjetoTime = grCot.Text
                ' Goes through the toolbar's EDITA branch, so the privilege check and record load
                ' run as for a button click.
                CRTBAR1.CR_ClicaBotao(CRTB_EDIT)
                .ColSel = 1
            End If
        End With
    End Sub


    ''' <summary>
    ''' Only typing by the user enables save and cancel. Text set by sBuscaProjeto or
    ''' sSetTelaOperacao is ignored through fLoading.
    ''' </summary>
    Private Sub txDenominacao_Change() Handles txDenominacao.Change
        'avisa que houve uma modificacao
        If Not fLoading Then
            CRTBAR1.CR_SetBotao(CRTB_SAVE, CRTBST_ENA)
            CRTBAR1.CR_SetBotao(CRTB_UNDO, CRTBST_ENA)
        End If
    End Sub

End Class
