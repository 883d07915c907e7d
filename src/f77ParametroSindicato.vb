''' <summary>
''' Maintains the general parameters of one union, whose code is read from the global
''' P_SindCodSindicato each time the list or a change needs it. grCot lists the numbered name and
''' content pairs, and the toolbar adds, edits, deletes and prints them through oParSind, whose
''' Retorno decides each outcome. The grid and the modal edit form share values through the globals
''' P_SindNroSeql, P_SindNomeParam, P_SindContParam, P_ModoOperacao and P_CodRetorno. After a change
''' is stored, the refresh button is clicked in code to reload the list. Form_Load sets oParSind's
''' connection before the first smostragrid.
''' </summary>
Friend Class f77ParametroSindicato
    Inherits VBLibrary.VB6Form
    ''' <summary>
    ''' Shared by listing, saving and deleting; each path sets union code and sequence again before
    ''' its call.
    ''' </summary>
    Private oParSind As New oParamSindicato
    ''' <summary>
    ''' Empty until Form_Load fills it, so every privilege check depends on the form being loaded.
    ''' </summary>
    Dim lsUsrPrivInd As String = ""
    Dim Report1 As New CRRelMgr80.CRGerenciadorRelatorios

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        Me.ObjectIsInitializing = False
    End Sub

    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        ' An error in any button is shown by TrataErro, which then resumes at Encerra so the
        ' pointer returns to default; cases that end in Exit Sub do not reach Encerra.
        On Error GoTo TrataErro

        Select Case button.Key

            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub

            Case "INCLUI"
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.Atualizar, 0) Then Exit Sub
                ' Mode 1 marks adding for the edit form; EDITA and CANCELA set 0.
                P_ModoOperacao = 1
                MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                ' Shown modally, so the lines after it wait until the edit form closes and then
                ' read P_CodRetorno and the P_Sind globals.
                f77ParametroSindicatoEdita.Show(1, Nothing)
                VBLibrary.VB6Methods.DoEvents6()
                Me.Refresh()
                ' When P_CodRetorno is 0 nothing is saved.
                If Not P_CodRetorno = 0 Then
                    With oParSind
                        .SindCodSindicato = P_SindCodSindicato
                        .SindNroSequencial = P_SindNroSeql
                        .SindNomeParametro = P_SindNomeParam
                        .SindConteudoParam = P_SindContParam
                        ' Salva(1) inserts and Salva(2) in EDITA updates. A Retorno above 2 is
                        ' reported, 0 is audited and reloads the list, and 1 or 2 end without a
                        ' message.
                        .Salva(1)
                        If .Retorno > 2 Then
                            oErr.CR_Msg(.Retorno, 16, "Salva")
                        ElseIf .Retorno = 0 Then
                            oAudit.CR_Registra("Parametros Sindicato/Inclui/Nro:" & P_SindNroSeql & "-" & P_SindNomeParam & ": " & P_SindContParam)
                            ' Cancelar (which reloads the list) is off in the list's first state: turned on first.
                            CRTBAR1.CR_SetBarra("1222101")
                            CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.Atualizar)
                        End If
                    End With
                End If

            Case "EDITA"
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.Atualizar, 0) Then Exit Sub
                ' The toolbar state a row pick sets in grCot_Click.
                CRTBAR1.CR_SetBarra("2112101")
                P_ModoOperacao = 0
                f77ParametroSindicatoEdita.Show(1, Nothing)
                VBLibrary.VB6Methods.DoEvents6()
                Me.Refresh()
                If Not P_CodRetorno = 0 Then
                    With oParSind
                        .SindCodSindicato = P_SindCodSindicato
                        .SindNroSequencial = P_SindNroSeql
                        .SindNomeParametro = P_SindNomeParam
                        .SindConteudoParam = P_SindContParam
                        .Salva(2)
                        If .Retorno > 2 Then
                            oErr.CR_Msg(.Retorno, 16, "Salva")
                        ElseIf .Retorno = 0 Then
                            oAudit.CR_Registra("Parametros Sindicato/Edita/Nro:" & P_SindNroSeql & "-" & P_SindNomeParam & ": " & P_SindContParam)
                            CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.Atualizar)
                        End If
                    End With
                End If

            Case "EXCLUI"
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.ExcluirReg, 0) Then Exit Sub
                ' Any answer other than 6 leaves the deletion undone.
                If oErr.CR_Msg(12, 292, "Exclusão") <> 6 Then Exit Select
                MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                ' Column 0 of grCot's current row, the row picked last, gives the sequence number
                ' to delete.
                grCot.Col = 0
                P_SindNroSeql = grCot.Text

                With oParSind
                    .SindCodSindicato = P_SindCodSindicato
                    .SindNroSequencial = P_SindNroSeql
                    .Exclui()
                    ' A non-zero Retorno leaves the list and the audit untouched.
                    If .Retorno = 0 Then
                        oAudit.CR_Registra("Parametros Sindicato/Exclui/Nro:" & P_SindNroSeql)
                        CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.Atualizar)
                    End If
                    MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
                End With

            Case "CANCELA"
                ' The toolbar state of Form_Load.
                CRTBAR1.CR_SetBarra("1222201")
                P_ModoOperacao = 0
                ' A non-empty box raises txCampo_Change and one reload here; smostragrid then runs
                ' again in every case.
                txCampo.Text = ""
                smostragrid()

            Case "IMPRIME"
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.Imprimir, 0) Then Exit Sub
                MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                Call Report1.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)
                ' Restricts the report to the union's rows. The code is placed inside
                ' quotes.
                Report1.SelectionFormula = "{SINDICATO_PARAM_GERAIS.spgCodSindicato} = '" & P_SindCodSindicato & "'"
                Report1.SetFormula("NomEmpr= '" & Replace(HSIS.NomeEmpresa, "'", "''") & "'", 0)
                Report1.ReportFileName = CR_f76MontaNomeExterno("rpPrSi", False, 0)

                ' The report's own error code and message are shown when Action returns False.
                If Not Report1.Action(1) Then
                    If oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0) = 0 Then
                    End If
                End If

        End Select

Encerra:

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Exit Sub

TrataErro:

        If oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0) = 0 Then
        End If
        Resume Encerra

    End Sub

    Private Sub Form_Load() Handles MyBase.Load

        setaHelpContextID(Me)

        Me.Icon = FMDI.Icon

        Me.Left = 45
        Me.Top = 45

        ' All privilege checks on this screen use the unions' indicator.
        lsUsrPrivInd = P_Priv.CadSindic

        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        Call CR_s77SetRPreviewDim(Report1, Me.Caption)

        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("1222201")

        With oParSind
            ' Connection and database type must be set before smostragrid runs at the end of this
            ' method.
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With

        With grCot
            .Cols = 3
            ' One row per 230 units of height, e.g. a height of 4600 gives 20 rows; smostragrid
            ' grows the grid when the data needs more.
            .Rows = (grCot.Height / 230)
            .set_FixedAlignment(0, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
            .set_FixedAlignment(1, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
            .set_FixedAlignment(2, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)

            .set_ColWidth(0, 750)
            .set_ColWidth(1, 4000)
            .set_ColWidth(2, 6000)
        End With

        ' grCotAux is shown in grCot's place during each reload; matching columns and widths keep
        ' the swap from moving anything.
        With grCotAux
            .Top = 1680
            .Cols = 3
            .Rows = 40
            .Rows = (grCot.Height / 230)
            .set_FixedAlignment(0, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
            .set_FixedAlignment(1, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
            .set_FixedAlignment(2, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)

            .set_ColWidth(0, 750)
            .set_ColWidth(1, 4000)
            .set_ColWidth(2, 6000)
        End With

        ' No selection is needed here; the union code already comes from P_SindCodSindicato.
        Call smostragrid()

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        On Error Resume Next

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub

    Private Sub grCot_Click() Handles grCot.Click

        With grCot

            .Col = 0

            ' A blank column 0 is an empty row past the data, and a click there refreshes the list
            ' instead of selecting.
            If Trim(.Text) = "" Then
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.Atualizar)
                Exit Sub

            End If

            ' The picked row's values go to the globals that the edit form and EDITA's save share.
            P_SindNroSeql = grCot.Text

            .Col = 1
            P_SindNomeParam = .Text

            .Col = 2

            P_SindContParam = grCot.Text


            .Col = 0

            CRTBAR1.CR_SetBarra("2112101")

            ' Selecting up to the last column highlights the whole row.
            grCot.ColSel = grCot.Cols - 1

        End With

    End Sub

    Private Sub grCot_DblClick() Handles grCot.DblClick

        On Error GoTo TrataErro

        With grCot

            .Col = 0

            ' Empty rows ignore double-clicks.
            If Trim(.Text) = "" Then GoTo Encerra

            If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.Atualizar, 0) Then GoTo Encerra

            MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

            P_SindNroSeql = .Text


            .Col = 1
            P_SindNomeParam = .Text

            .Col = 2

            P_SindContParam = .Text

            .Col = 0

            .ColSel = .Cols - 1

            ' Routes to EDITA, which repeats the privilege check and opens the edit form.
            CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.Editar)

        End With

Encerra:

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Exit Sub

TrataErro:

        oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Atualização")
        Resume Encerra

    End Sub

    ''' <summary>
    ''' Reloads grCot with the union's parameters, filtered by the search box.
    ''' </summary>
    Private Sub smostragrid()
        Dim i As Short

        On Error GoTo TrataErro

        ' grCot stays hidden and grCotAux, with headers only, stays shown until the rows are all
        ' written.
        grCot.Visible = False
        grCotAux.Visible = True
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        ' Clears the text but not the row count left by an earlier load.
        grCot.Clear()

        ' Rewrites row 0, which Clear emptied as well.
        Call sMontaCabec()

        With oParSind
            .SindCodSindicato = P_SindCodSindicato
            ' A leading 0 keeps the value numeric when the box is empty: "" gives "0" and "7"
            ' gives "07".
            .SindNroSequencial = CStr(0) & txCampo.Text
            .TotalSet = True
            .MontaSet()

            ' On a non-zero Retorno from MontaSet no row is listed and grCotAux stays on view.
            If Not oParSind.Retorno = 0 Then
                MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
                CRTBAR1.CR_SetBarra("1222202")
                Exit Sub

            End If

            ' Data rows begin at 1, under the header row.
            i = 1
            Do While .Retorno = 0

                grCot.Row = i
                grCot.Col = 0
                grCot.set_ColAlignment(0, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
                grCot.Text = CStr(.SindNroSequencial)

                grCot.Col = 1
                grCot.set_ColAlignment(1, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftTop)
                grCot.Text = .SindNomeParametro

                grCot.Col = 2
                grCot.set_ColAlignment(2, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftTop)

                grCot.Text = .SindConteudoParam

                i = i + 1
                ' Keeps one row beyond the last written: with 20 rows, after row 19 i is 20, above
                ' 19, so Rows becomes 21.
                If i > (grCot.Rows - 1) Then
                    grCot.Rows = i + 1
                End If
                ' Advances oParSind; the loop ends when Retorno turns non-zero.
                .LeProximo()
            Loop
        End With

        grCot.Visible = True
        grCotAux.Visible = False
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Exit Sub

TrataErro:

        oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub

    ''' <summary>
    ''' Puts the column titles in row 0 of both grids and sets grCotAux to 40 rows again.
    ''' </summary>
    Private Sub sMontaCabec()
        grCot.Row = 0

        grCot.Col = 0
        grCot.Text = "#"

        grCot.Col = 1
        grCot.Text = "Nome do Parâmetro"

        grCot.Col = 2
        grCot.Text = "Conteúdo do Parâmetro"

        grCotAux.Row = 0

        grCotAux.Col = 0
        grCotAux.Text = "#"

        grCotAux.Col = 1
        grCotAux.Text = "Nome do Parâmetro"

        grCotAux.Col = 2
        grCotAux.Text = "Conteúdo do Parâmetro"

        grCotAux.Rows = 40

    End Sub

    Private Sub txCampo_Change() Handles txCampo.Change
        ' Each edit to the filter reloads the list straight away.
        Call smostragrid()
    End Sub

    Private Sub txCampo_KeyPress(ByRef KeyAscii As Short) Handles txCampo.KeyPress

        ' Keeps only digits (codes 48 to 57) and backspace (8); any other key becomes 0 and is
        ' dropped, so the filter holds only numbers.
        If ((KeyAscii < 48) Or (KeyAscii > 57)) And KeyAscii <> 8 Then
            KeyAscii = 0
        End If

    End Sub
End Class
