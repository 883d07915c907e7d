' Lists global parameters in a grid and lets the user add, edit, delete and print them from a
' toolbar, filtered by the number typed in txCampo. smostragrid reads records from oParGlo with
' MontaSet, then LeProximo until Retorno is non-zero, turning stored codes into display labels.
' Grid clicks copy the chosen row back into P_CAD, turning labels back into codes. INCLUI and
' EDITA open f77ParametroGlobalEdita modally and exchange values with it only through P_CAD (mode,
' return code, number, name, content), then save through oParGlo. Row number 1 is reserved: it is
' shown without name or content, and clicks on it never load it for editing.
Option Strict Off
Option Explicit On
Imports VBLibrary
Partial Friend Class f77ParametroGlobal
    Inherits VB6Form

    ''' <summary>
    ''' Single data object shared by listing, saving and deleting; each call overwrites its fields
    ''' and Retorno. BD and TipoBanco must be set (Form_Load does so) before its first use.
    ''' </summary>
    Dim oParGlo As New oParamGlobal
    ''' <summary>
    ''' Privilege string loaded from P_CAD.P_Priv.ParGlobais in Form_Load and passed to every
    ''' privilege check below.
    ''' </summary>
    Dim lsUsrPrivInd As String = ""
    Dim Report1 As New CRRelMgr80.CRGerenciadorRelatorios

    ''' <summary>
    ''' Runs the action for button.Key. Any error jumps to trataErro, shows the error and resumes at
    ''' Fim, so the mouse pointer is always reset. SAI is the one branch that leaves before Fim.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        Dim liRetOp As Short
        On Error GoTo trataErro
        Select Case button.Key
            Case Is = "SAI"
                VB6Methods.Unload6(Me)
                Exit Sub
            Case Is = "INCLUI"
                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPriv_Inclui, 0) Then Exit Sub
                ' CANCELA enabled, so that the reload after the save below runs.
                CRTBAR1.CR_SetBarra("2222101")
                ' Mode 1 tells the edit form this is an insert. Show(1) is modal, so the lines
                ' after it run only once that form closes, and a non-zero P_CodRetorno means the
                ' user confirmed.
                P_CAD.P_ModoOperacao = 1
                Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
                f77ParametroGlobalEdita.Show(1, Nothing)
                VB6Methods.DoEvents6()
                Me.Refresh()
                If P_CAD.P_CodRetorno <> 0 Then
                    With oParGlo
                        .GloNroSequencial = P_CAD.P_GloNroSeql
                        .GloNomeParametro = P_CAD.P_GloNomeParam
                        .GloConteudoParam = P_CAD.P_GloContParam
                        ' Salva(1) inserts and Salva(2) updates. Retorno 0 audits and clicks
                        ' NovaPesquisa, above 2 shows the error, and 1 or 2 does neither.
                        .Salva(1)
                        If .Retorno > 2 Then
                            oErr.CR_Msg(.Retorno, 16, "Salva")
                        ElseIf .Retorno = 0 Then
                            oAudit.CR_Registra("Parametros Globais/Inclui/Nro:" & P_CAD.P_GloNroSeql & "-" & P_CAD.P_GloNomeParam & ": " & P_CAD.P_GloContParam)
                            CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.NovaPesquisa)
                        End If
                    End With
                    ' Runs after every confirmed insert, whatever Salva returned. The EDITA branch
                    ' calls it at the same point.
                    CR77Lib.fVerificaChaveCripto()
                End If
            Case Is = "EDITA"
                ' Editing is gated by the insert privilege, not a separate edit privilege.
                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPriv_Inclui, 0) Then Exit Sub
                CRTBAR1.CR_SetBarra("2112102")
                ' Mode 0 tells the edit form to edit the record whose values a grid click already
                ' put in P_CAD.
                P_CAD.P_ModoOperacao = 0
                f77ParametroGlobalEdita.Show(1, Nothing)
                VB6Methods.DoEvents6()
                Me.Refresh()
                If P_CAD.P_CodRetorno <> 0 Then
                    With oParGlo
                        .GloNroSequencial = P_CAD.P_GloNroSeql
                        .GloNomeParametro = P_CAD.P_GloNomeParam
                        .GloConteudoParam = P_CAD.P_GloContParam
                        .Salva(2)
                        If .Retorno > 2 Then
                            oErr.CR_Msg(.Retorno, 16, "Salva")
                        ElseIf .Retorno = 0 Then
                            oAudit.CR_Registra("Parametros Globais/Edita/Nro:" & P_CAD.P_GloNroSeql & "-" & P_CAD.P_GloNomeParam & ": " & P_CAD.P_GloContParam)
                            CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.NovaPesquisa)
                        End If
                        CR77Lib.fVerificaChaveCripto()
                    End With
                End If
            Case Is = "EXCLUI"
                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPriv_Exclui, 0) Then Exit Sub
                ' Deletion runs only when the confirmation message returns vbYes.
                If oErr.CR_Msg(12, 292, "Exclusão") = vbYes Then
                    ' From here errors are skipped rather than handled, so a failed read or delete
                    ' shows nothing. Only Retorno decides whether the deletion is audited.
                    On Error Resume Next
                    Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
                    ' The key is taken from column 0 of the grid's current row, which is the row
                    ' last clicked. It overwrites P_GloNroSeql.
                    grCot.Col = 0
                    P_CAD.P_GloNroSeql = grCot.Text
                    With oParGlo
                        .GloNroSequencial = P_CAD.P_GloNroSeql
                        .Exclui()
                        If .Retorno = 0 Then
                            oAudit.CR_Registra("Parametros Globais/Exclui/Nro:" & P_CAD.P_GloNroSeql)
                            CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.NovaPesquisa)
                        End If
                    End With
                End If
            Case Is = "CANCELA"
                CRTBAR1.CR_SetBarra("1222201")
                P_CAD.P_ModoOperacao = 0
                ' If the filter held text, clearing it fires txCampo_Change, which reloads the
                ' grid once before the call below reloads it again.
                Me.txCampo.Text = ""
                smostragrid()
            Case Is = "IMPRIME"
                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPriv_Imprime, 0) Then Exit Sub
                Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
                ' Logs the report on with the current connection's data source, user and password
                ' before the report file is chosen.
                Report1.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)
                ' Single quotes in the company name are doubled, so a name A'B becomes the literal
                ' 'A''B' and the formula stays valid.
                Report1.SetFormula("NomEmpr= '" & Replace(HSIS.NomeEmpresa, "'", "''") & "'", 1)
                Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rpprgl", False, 0)
                ' When Action(1) fails, the report's own error code and message are shown instead
                ' of raising an error.
                If Not Report1.Action(1) Then
                    liRetOp = oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
                End If
        End Select
Fim:
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
trataErro:
        liRetOp = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume Fim
    End Sub

    ''' <summary>
    ''' Order matters: the privilege string, report and toolbar are set first, and oParGlo gets its
    ''' connection before smostragrid reads from it.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load
        CR77Lib.setaHelpContextID(Me)
        Me.Icon = FMDI.Icon
        Me.Left = 45
        Me.Top = 45
        lsUsrPrivInd = P_CAD.P_Priv.ParGlobais
        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        CR77LibRelats.CR_s77SetRPreviewDim(Report1, Me.Caption)
        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("1222201")
        oParGlo.BD = HSIS.BDConexao
        oParGlo.TipoBanco = HSIS.BDClasse
        With grCot
            .Cols = 3
            ' Sizes the row count to the grid height. It is reset below to 1 and then to
            ' Height/235, e.g. a height of 4700 gives 20 rows, the header plus 19 data lines.
            .Rows = .Height / 230
            .FixedAlignment(0) = vbCenter
            .FixedAlignment(1) = vbCenter
            .FixedAlignment(2) = vbCenter
            .ColWidth(0) = 750
            .ColWidth(1) = 4000
            .ColWidth(2) = 6000
            .Row = 0
            .Col = 0
            .Text = "#"
            .Col = 1
            .Text = "Nome do Parâmetro"
            .Col = 2
            .Text = "Conteúdo do Parâmetro"
            With grCot
                .Rows = 1
                .Rows = .Height / 235
            End With
        End With
        ' grCotAux is a 40-row grid with the same headers, shown in place of grCot while grCot is
        ' being filled.
        grCotAux.Top = 1680
        With grCotAux
            .Cols = 3
            .Rows = 40
            .FixedAlignment(0) = vbCenter
            .FixedAlignment(1) = vbCenter
            .FixedAlignment(2) = vbCenter
            .ColWidth(0) = 750
            .ColWidth(1) = 4000
            .ColWidth(2) = 6000
            .Row = 0
            .Col = 0
            .Text = "#"
            .Col = 1
            .Text = "Nome do Parâmetro"
            .Col = 2
            .Text = "Conteúdo do Parâmetro"
        End With
        Call smostragrid()

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
        ' Sets the hourglass and immediately restores the default pointer. Nothing else is
        ' released on unload.
        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' A blank key cell clicks NovaPesquisa. For the reserved row 1 only P_GloNroSeql is set, so
    ''' name and content in P_CAD keep their old values and the toolbar is unchanged.
    ''' </summary>
    Private Sub grCot_Click() Handles grCot.Click
        With grCot
            .Col = 0
            If Trim(.Text) = "" Then
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.NovaPesquisa)
                Exit Sub
            Else
                P_CAD.P_GloNroSeql = .Text
                If P_CAD.P_GloNroSeql <> 1 Then
                    .Col = 1
                    P_CAD.P_GloNomeParam = .Text
                    .Col = 2
                    ' Inverse of the display mapping in smostragrid. For parameter 3, "Minutos"
                    ' gives "1" and any other text gives "2". For parameter 4, "Não" gives "0" and
                    ' anything else gives "1".
                    Select Case P_CAD.P_GloNroSeql
                        Case 1
                            P_CAD.P_GloContParam = "0"
                        Case 2
                            P_CAD.P_GloContParam = .Text
                        Case 3
                            If .Text = "Minutos" Then
                                P_CAD.P_GloContParam = "1"
                            Else
                                P_CAD.P_GloContParam = "2"
                            End If
                        Case 4
                            If .Text = "Não" Then
                                P_CAD.P_GloContParam = "0"
                            Else
                                P_CAD.P_GloContParam = "1"
                            End If
                        Case Else
                            P_CAD.P_GloContParam = .Text
                    End Select
                    .Col = 0
                    CRTBAR1.CR_SetBarra("2112101")
                    ' Extends the selection from column 0 to the last column, highlighting the
                    ' whole row.
                    .ColSel = .Cols - 1
                End If
            End If
        End With
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Loads the row into P_CAD exactly as a click does, then clicks Editar so the EDITA branch
    ''' opens with these values.
    ''' </summary>
    Private Sub grCot_DblClick() Handles grCot.DblClick
        On Error GoTo trataErro
        With grCot
            .Col = 0
            If Trim(.Text) = "" Then
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.NovaPesquisa)
                Exit Sub
            Else
                ' A double-click requires the insert privilege and then raises EDITA through the
                ' toolbar. The EDITA branch checks the same privilege itself.
                If CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPriv_Inclui, 0) Then
                    Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
                    ' With Option Strict Off, the cell text is converted for the comparison with
                    ' 1. Non-numeric text raises an error that goes to trataErro.
                    P_CAD.P_GloNroSeql = .Text
                    If P_CAD.P_GloNroSeql <> 1 Then
                        .Col = 1
                        P_CAD.P_GloNomeParam = .Text
                        .Col = 2
                        Select Case P_CAD.P_GloNroSeql
                            Case 1
                                P_CAD.P_GloContParam = "0"
                            Case 2
                                P_CAD.P_GloContParam = .Text
                            Case 3
                                If .Text = "Minutos" Then
                                    P_CAD.P_GloContParam = "1"
                                Else
                                    P_CAD.P_GloContParam = "2"
                                End If
                            Case 4
                                If .Text = "Não" Then
                                    P_CAD.P_GloContParam = "0"
                                Else
                                    P_CAD.P_GloContParam = "1"
                                End If
                            Case Else
                                P_CAD.P_GloContParam = .Text
                        End Select
                        .Col = 0
                        .ColSel = .Cols - 1
                        CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.Editar)
                    End If
                End If
            End If
        End With
Fim:
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
trataErro:
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Atualização")
        Resume Fim
    End Sub

    ''' <summary>
    ''' Clear also wipes the header row, so the headers are rewritten before loading. grCot stays
    ''' hidden behind grCotAux until the read loop ends.
    ''' </summary>
    Private Sub smostragrid()
        grCot.Clear()
        grCot.Row = 0
        grCot.Col = 0
        grCot.Text = "#"
        grCot.Col = 1
        grCot.Text = "Nome do Parâmetro"
        grCot.Col = 2
        grCot.Text = "Conteúdo do Parâmetro"
        On Error GoTo TrataErro
        grCotAux.Visible = True
        grCot.Visible = False
        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
        With oParGlo
            ' Prefixing "0" keeps the key numeric when the filter is empty: "" becomes "0", and
            ' "12" becomes "012", which is 12.
            .GloNroSequencial = 0 & txCampo.Text
            .TotalSet = True
            .MontaSet()
            ' When MontaSet returns any non-zero Retorno, no rows are written and grCotAux stays
            ' visible in place of grCot.
            If .Retorno Then
                Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
                CRTBAR1.CR_SetBarra("1222202")
                Exit Sub
            End If
            Dim liConta As Short = 1
            Dim liGridTam As Short
            liGridTam = grCot.Rows - 1
            ' Each record goes to row liConta, starting at 1 below the header. LeProximo advances
            ' and sets Retorno, and the first non-zero value ends the loop.
            Do While .Retorno = 0
                With grCot
                    .Row = liConta
                    .Col = 0
                    .ColAlignment(0) = vbCenter
                    .Text = oParGlo.GloNroSequencial
                    .Col = 1
                    .ColAlignment(1) = vbLeftJustify
                    If oParGlo.GloNroSequencial = 1 Then
                        .Text = "<Reservado do Sistema>"
                    Else
                        .Text = oParGlo.GloNomeParametro
                    End If
                    .Col = 2
                    .ColAlignment(2) = vbLeftJustify
                    ' Parameter 3 shows "Minutos" only for stored "1", and "Centesimal" for any
                    ' other value. Parameter 4 shows "Não" only for "0", and "Sim" for any other
                    ' value.
                    Select Case oParGlo.GloNroSequencial
                        Case 1
                            .Text = ""
                        Case 3
                            If oParGlo.GloConteudoParam = "1" Then
                                .Text = "Minutos"
                            Else
                                .Text = "Centesimal"
                            End If
                        Case 4
                            If oParGlo.GloConteudoParam = "0" Then
                                .Text = "Não"
                            Else
                                .Text = "Sim"
                            End If
                        Case Else
                            .Text = oParGlo.GloConteudoParam
                    End Select
                    liConta = liConta + 1
                    ' Grows the grid one row ahead. With 20 rows (indices 0–19), writing row 19
                    ' makes liConta 20, so Rows becomes 21 and row 20 exists for the next record.
                    If liConta > liGridTam Then
                        liGridTam = liConta
                        grCot.Rows = liGridTam + 1
                    End If
                    oParGlo.LeProximo()
                End With
            Loop
        End With
        grCotAux.Visible = False
        grCot.Visible = True
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
TrataErro:
        ' Ignore resumes at the statement after the failing one. Any other answer leaves the
        ' routine with only the pointer reset, so grCotAux may stay visible.
        Dim liRetOp As Short = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")
        If liRetOp = vbIgnore Then Resume Next
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub
    Private Sub txCampo_Change() Handles txCampo.Change
        ' Every keystroke that changes the filter reloads the whole list.
        smostragrid()
    End Sub

    Private Sub txCampo_KeyPress(ByRef KeyAscii As Short) Handles txCampo.KeyPress
        ' Only the digits 0–9 (codes 48–57) and backspace (8) pass. Any other key is zeroed, so it
        ' never reaches the text box.
        If (KeyAscii < 48 Or KeyAscii > 57) And (KeyAscii <> 8) Then KeyAscii = 0
    End Sub
End Class
