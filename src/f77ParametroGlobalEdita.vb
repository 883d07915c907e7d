' Edits an existing numbered global parameter or adds a new one, with values passed in and out
' through the shared P_Glo variables. Form_Load decodes P_GloContParam into one of four frames,
' chosen by the parameter number. The toolbar handler runs the required-field checks and then
' p_Criticas, which validates the content for each code and unloads the form. Form_Unload writes
' the frames back and sets P_CodRetorno, unless the form was cancelled or never confirmed.
' sDescrParam and sDescrPnl map a number to its frame, fixed denomination and help text, and run
' again whenever a number is entered or picked. lfLoading stays True while Form_Load fills
' controls, so the change handlers keep the toolbar in its initial layout.
Imports VBLibrary

Partial Friend Class f77ParametroGlobalEdita
    Inherits VBLibrary.VB6Form
	''' <summary>
	''' Set to -1 after CANCELA, or after SAI in include mode, and kept at 0 otherwise. Form_Load
	''' and SALVA reset it to 0, so an earlier SAI or cancel flag does not survive a later save.
	''' </summary>
	Dim lfCancela As Short
	''' <summary>
	''' True only inside Form_Load's edit branch while controls are filled. The change and click
	''' handlers check it, so those assignments do not switch the toolbar to its edited layout.
	''' </summary>
	Dim lfLoading As Boolean
	''' <summary>
	''' True only once p_Criticas has accepted the values and unloads the form.
	''' </summary>
	Dim lfConfirma As Boolean
	
    ''' <summary>
    ''' Fills the content box with the station number and name joined by a hyphen: number 12 with
    ''' name N gives "12-N". The button is visible only while txNroParam reads 84. For that number
    ''' txNroParam_Change disables the content box, so this button is how its content is entered.
    ''' </summary>
    Private Sub cmdBuscaEstacao_Click() Handles cmdBuscaEstacao.Click
        txContParam.Text = CStr(HSIS.NroEstacao) & "-" & HSIS.NomeEstacao
    End Sub

    ''' <summary>
    ''' Feeds txIdEcon for parameter 2. Points PL1 at the INDIC_ECONOMICO table, showing the code
    ''' and denomination columns ordered by code, then activates it. The hourglass set here is not
    ''' reset in this method; PL1_Change or PL1_TrapError restore the default pointer when PL1
    ''' reports back.
    ''' </summary>
    Private Sub cmdPlist_Click() Handles cmdPList.Click
        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

        ' PL1 reads through the same database class and connection held in HSIS.
        PL1.DBClasse = HSIS.BDClasse
        PL1.DBConexao = HSIS.BDConexao

        PL1.Tipo = CRPLst80.crEnumTipoPickList.crTipo1
        PL1.Titulo = "Indicadores Econômicos"
        PL1.Campo1 = "iecCodIndicEconomico"
        PL1.Campo2 = "iecDenominacao"
        PL1.Sql = "INDIC_ECONOMICO"
        PL1.SqlOrdCod = "ORDER BY iecCodIndicEconomico ASC"
        PL1.Ativa()
    End Sub
	
    ''' <summary>
    ''' Validates txContParam according to the parameter number. Only when every check for that
    ''' number passes does it set lfConfirma and unload, so Form_Unload copies the values out. A
    ''' failed check shows a message, puts focus back in the content box and returns with the form
    ''' still open. The number is matched as exact text, so a number not listed here, or one typed
    ''' with padding or leading zeros, is confirmed without any content check. Codes tested with
    ''' CDbl raise a conversion error on empty or non-numeric text; the error reaches the handler in
    ''' CRTBAR1_Clicado, the caller shown.
    ''' </summary>
    Private Sub p_Criticas()

        Dim varLinha As String
        Dim varCol As String
        Dim varPos As Short

        Select Case txNroParam.Text
            ' These codes only require content that is numeric after trimming. No range is
            ' enforced, so "15" and "-3" both pass.
            Case "8", "9", "10", "17", "20", "21", "22", "23", "24", "25", "26", "27", "28", "40", "41", "42", "43", "45", "46", "47", "49", "51", "55", "56", "57", "61", "63", "65", "67", "68", "70", "80", "81", "82", "83", "88", "89", "90", "91", "92", "93", "98"
                If Not VB6Methods.IsNumeric6(Trim(txContParam.Text)) Then
                    VB6Methods.MsgBox6("Parâmetro inválido!", MsgBoxStyle.Information, Nothing)
                    txContParam.SetFocus()
                    Exit Sub
                End If
            ' Accepts exactly 1 or 2: "2" passes and "3" is rejected. The And chain evaluates
            ' every CDbl, so non-numeric text raises a conversion error instead of reaching the
            ' message.
            Case "7", "12", "14", "16", "44", "48"
                If CDbl(Trim(txContParam.Text)) <> 1 And CDbl(Trim(txContParam.Text)) <> 2 Then
                    VB6Methods.MsgBox6("Parâmetro inválido!", MsgBoxStyle.Information, Nothing)
                    txContParam.SetFocus()
                    Exit Sub
                End If
            ' Accepts 1, 2 or 3, the three composition choices that sDescrPnl describes for code
            ' 11.
            Case "11"
                If CDbl(Trim(txContParam.Text)) <> 1 And CDbl(Trim(txContParam.Text)) <> 2 And CDbl(Trim(txContParam.Text)) <> 3 Then
                    VB6Methods.MsgBox6("Parâmetro inválido!", MsgBoxStyle.Information, Nothing)
                    txContParam.SetFocus()
                    Exit Sub
                End If
            ' Accepts 1 to 5, one value for each printing option described for code 13. A 6 is
            ' rejected.
            Case "13"
                If CDbl(Trim(txContParam.Text)) <> 1 And CDbl(Trim(txContParam.Text)) <> 2 And CDbl(Trim(txContParam.Text)) <> 3 And CDbl(Trim(txContParam.Text)) <> 4 And CDbl(Trim(txContParam.Text)) <> 5 Then
                    VB6Methods.MsgBox6("Parâmetro inválido!", MsgBoxStyle.Information, Nothing)
                    txContParam.SetFocus()
                    Exit Sub
                End If
            ' Accepts only a single S or N in either case, so "SN" or a whole word is rejected.
            Case "30", "73"
                If Trim(txContParam.Text) <> "S" And Trim(txContParam.Text) <> "N" And Trim(txContParam.Text) <> "s" And Trim(txContParam.Text) <> "n" Then
                    VB6Methods.MsgBox6("Parâmetro inválido!", MsgBoxStyle.Information, Nothing)
                    txContParam.SetFocus()
                    Exit Sub
                End If
            ' Requires exactly four characters after trimming, such as a four-digit year. The
            ' characters themselves are not tested as digits.
            Case "31"
                If VB6Methods.Len6(Trim(txContParam.Text)) > 4 Or VB6Methods.Len6(Trim(txContParam.Text)) < 4 Then
                    VB6Methods.MsgBox6("Parâmetro inválido!", MsgBoxStyle.Information, Nothing)
                    txContParam.SetFocus()
                    Exit Sub
                End If
            ' Expects the DD/MM/AAAA:NNN form shown in the help text. varPos is always 1, so the
            ' first colon must be the 11th character, which leaves exactly ten characters before
            ' it.
            Case "53"
                varPos = 1
                If InStr(varPos, txContParam.Text, ":") <> 11 Then
                    VB6Methods.MsgBox6("Parâmetro inválido!", MsgBoxStyle.Information, Nothing)
                    txContParam.SetFocus()
                    Exit Sub
                Else
                    ' With the colon at position 11, Mid takes characters 1 to 10 and Right takes
                    ' everything after the colon. For "DD/MM/AAAA:030" this gives varLinha
                    ' "DD/MM/AAAA" and varCol "030", which is 30 days.
                    varLinha = Trim(Mid(txContParam.Text, varPos, InStr(varPos, txContParam.Text, ":") - 1))
                    varCol = Strings.Right(txContParam.Text, VB6Methods.Len6(txContParam.Text) - InStr(varPos, txContParam.Text, ":"))
                    ' Trim can shorten the ten-character slice, so a start value with a leading or
                    ' trailing space fails here even when the colon is in place.
                    If VB6Methods.Len6(varLinha) <> 10 Then
                        VB6Methods.MsgBox6("Parâmetro inválido!", MsgBoxStyle.Information, Nothing)
                        txContParam.SetFocus()
                        Exit Sub
                    End If
                    If Not VB6Methods.IsNumeric6(Trim(varCol)) Then
                        VB6Methods.MsgBox6("Parâmetro inválido!", MsgBoxStyle.Information, Nothing)
                        txContParam.SetFocus()
                        Exit Sub
                    End If
                    ' The duration must lie between 1 and 365, so "000" or "400" is rejected. This
                    ' test runs after the numeric test, so CDbl gets a number here.
                    If CDbl(varCol) < 1 Or CDbl(varCol) > 365 Then
                        VB6Methods.MsgBox6("Parâmetro inválido!", MsgBoxStyle.Information, Nothing)
                        txContParam.SetFocus()
                        Exit Sub
                    End If
                    ' Finally, the ten characters before the colon must form a date that IsDate6
                    ' accepts.
                    If Not VB6Methods.IsDate6(Trim(varLinha)) Then
                        VB6Methods.MsgBox6("Parâmetro inválido!", MsgBoxStyle.Information, Nothing)
                        txContParam.SetFocus()
                        Exit Sub
                    End If
                End If
            ' Accepts 1 to 4, the four list options described for code 58.
            Case "58"
                If CDbl(Trim(txContParam.Text)) <> 1 And CDbl(Trim(txContParam.Text)) <> 2 And CDbl(Trim(txContParam.Text)) <> 3 And CDbl(Trim(txContParam.Text)) <> 4 Then
                    VB6Methods.MsgBox6("Parâmetro inválido!", MsgBoxStyle.Information, Nothing)
                    txContParam.SetFocus()
                    Exit Sub
                End If
            ' Accepts 0 to 3, matching the four column layouts listed for code 59.
            Case "59"
                If CDbl(Trim(txContParam.Text)) <> 0 And CDbl(Trim(txContParam.Text)) <> 1 And CDbl(Trim(txContParam.Text)) <> 2 And CDbl(Trim(txContParam.Text)) <> 3 Then
                    VB6Methods.MsgBox6("Parâmetro inválido!", MsgBoxStyle.Information, Nothing)
                    txContParam.SetFocus()
                    Exit Sub
                End If
            ' On/off codes that accept only 0 or 1.
            Case "71", "72", "74", "75", "86"
                If CDbl(Trim(txContParam.Text)) <> 0 And CDbl(Trim(txContParam.Text)) <> 1 Then
                    VB6Methods.MsgBox6("Parâmetro inválido!", MsgBoxStyle.Information, Nothing)
                    txContParam.SetFocus()
                    Exit Sub
                End If
            ' Accepts 0, 1 or 2, the three display choices for code 76.
            Case "76"
                If CDbl(Trim(txContParam.Text)) <> 0 And CDbl(Trim(txContParam.Text)) <> 1 And CDbl(Trim(txContParam.Text)) <> 2 Then
                    VB6Methods.MsgBox6("Parâmetro inválido!", MsgBoxStyle.Information, Nothing)
                    txContParam.SetFocus()
                    Exit Sub
                End If
            Case "77"
                ' Expects the eee-ffff form. InStr returns 0 when there is no hyphen and 1 when
                ' the hyphen comes first, so both cases are rejected before the halves are
                ' examined. For "001-0002" the hyphen is at 4, the left part "001" is not empty
                ' and the right part "0002" is numeric, so it passes.
                If InStr(txContParam.Text, "-") <= 1 Then
                    VB6Methods.MsgBox6("Parâmetro inválido!", MsgBoxStyle.Information, Nothing)
                    txContParam.SetFocus()
                    Exit Sub
                Else
                    ' Catches a left part made only of spaces, such as "  -5", which gets past the
                    ' position test.
                    If Trim(Strings.Left(txContParam.Text, InStr(txContParam.Text, "-") - 1)) = CStr("") Then
                        VB6Methods.MsgBox6("Parâmetro inválido!", MsgBoxStyle.Information, Nothing)
                        txContParam.SetFocus()
                        Exit Sub
                    End If
                    ' Only the first hyphen splits the text, so everything after it, including any
                    ' further hyphen, must be numeric as a whole.
                    If Not VB6Methods.IsNumeric6(Trim(Mid(txContParam.Text, InStr(txContParam.Text, "-") + 1))) Then
                        VB6Methods.MsgBox6("Parâmetro inválido!", MsgBoxStyle.Information, Nothing)
                        txContParam.SetFocus()
                        Exit Sub
                    End If
                End If
            ' Code 84 matches here and has no check. Its content comes from cmdBuscaEstacao_Click
            ' while the box is disabled.
            Case "84"
            Case "100"
                ' Empty text fails through ValidaEmail's null-or-empty branch, so this code cannot
                ' be left blank.
                If Not ValidaEmail(txContParam.Text) Then
                    VB6Methods.MsgBox6("E-mail inválido!", MsgBoxStyle.Information, Nothing)
                    txContParam.SetFocus()
                    Exit Sub
                End If
        End Select
        ' Reached when the matched Case found nothing wrong or no Case matched. lfConfirma must be
        ' set before Unload6, because Form_Unload reads it during the unload.
        lfConfirma = True
        VB6Methods.Unload6(Me)
    End Sub

    ''' <summary>
    ''' Returns False for Nothing or empty input without running the pattern. Otherwise the whole
    ''' text must match. It must start with a letter, digit or hyphen, continue with letters,
    ''' digits, dots or hyphens, and contain one @. A domain of the same characters follows, ending
    ''' in one of the listed suffixes or any two letters. The pattern is anchored at both ends, so
    ''' leading or trailing spaces make it fail.
    ''' </summary>
    Private Function ValidaEmail(email As String) As Boolean
        Dim expressaoRegular As String = "^[-a-zA-Z0-9][-.a-zA-Z0-9]*@[-.a-zA-Z0-9]+(\.[-.a-zA-Z0-9]+)*\.(com|edu|info|gov|int|mil|net|org|biz|name|museum|coop|aero|pro|tv|[a-zA-Z]{2})$"
        ' A new Regex is built on every call. The pattern is short and the method runs once per
        ' save.
        Dim myRegex As New System.Text.RegularExpressions.Regex(expressaoRegular, System.Text.RegularExpressions.RegexOptions.IgnorePatternWhitespace)
        Dim validou As Boolean = False

        If String.IsNullOrEmpty(email) Then
            validou = False
        Else
            validou = myRegex.IsMatch(email)
        End If

        Return validou
    End Function

    ''' <summary>
    ''' Opens f77ParametroGlobalLista with Show(1, ...) and reads P_ListNrPrGlo once that call
    ''' returns. DoEvents6 and Refresh repaint this form before the result is used. Number 1 is
    ''' refused with a message and leaves the current entry untouched. Any other number replaces
    ''' txNroParam, which fires txNroParam_Change, and then refreshes the frame, denomination and
    ''' help text.
    ''' </summary>
    Private Sub cmdPlstPr_Click() Handles cmdPlstPr.Click
        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
        f77ParametroGlobalLista.Show(1, Nothing)

        VB6Methods.DoEvents6()
        Me.Refresh()
        If P_ListNrPrGlo = 1 Then
            VB6Methods.MsgBox6("Este parâmetro é reservado do sistema!", MsgBoxStyle.Critical, "Seleção")
            Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
            Exit Sub
        End If
        txNroParam.Text = CStr(P_ListNrPrGlo)
        ' sDescrParam overwrites txDenom with the fixed denomination for the number, so a name
        ' typed earlier is replaced. An unknown number clears it.
        sDescrParam(CShort(Val(txNroParam.Text)))
        sDescrPnl(CShort(Val(txNroParam.Text)))
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Dispatches the toolbar buttons by key. Errors raised here or inside p_Criticas, such as CDbl
    ''' on non-numeric text, go to Process_Err. Process_Err reports them and resumes at Process_Exit
    ''' to restore the default pointer. The form stays open when the error comes before Unload6.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo Process_Err

        Select Case button.Key
            Case "SAI"
                ' SAI still validates through p_Criticas. In include mode it first sets lfCancela,
                ' so even a passing check unloads with P_CodRetorno 0 and nothing copied. In edit
                ' mode lfCancela keeps the 0 from Form_Load, so a passing check saves the values,
                ' but without SALVA's required-field checks.
                If P_ModoOperacao = 1 Then
                    lfCancela = -1
                End If
                Call p_Criticas()
            Case "SALVA"
                ' Clears any earlier cancel flag, then runs the required-field checks in order.
                ' Each failure shows a numbered message, moves focus and leaves the form open
                ' without calling p_Criticas.
                lfCancela = 0
                ' The empty test comes before any CDbl, so an empty number gets the message rather
                ' than a conversion error.
                If Trim(txNroParam.Text) = "" Then
                    Call CR77Lib.oErr.CR_Msg(13, 64, "Crítica")
                    txNroParam.SetFocus()
                    Exit Sub
                End If
                ' Val reads only the leading number, so both "1" and "1x" are refused as the
                ' reserved number.
                If Val(txNroParam.Text) = 1 Then
                    VB6Methods.MsgBox6("Este parâmetro é reservado do sistema!", MsgBoxStyle.Critical, "Inclusão")
                    Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
                    Exit Sub
                End If
                If Trim(txDenom.Text) = "" Then
                    Call CR77Lib.oErr.CR_Msg(14, 64, "Crítica")
                    txDenom.SetFocus()
                    Exit Sub
                End If
                ' A non-numeric number that got past the empty test, such as "x", raises a
                ' conversion error here, which Process_Err handles.
                If CDbl(txNroParam.Text) = 2 Then
                    ' Number 2 keeps its value in txIdEcon, which PL1_Change fills, so that box
                    ' must not be empty. Focus goes to the button that opens PL1.
                    If (Trim(txIdEcon.Text) = "") Then
                        Call CR77Lib.oErr.CR_Msg(24, 64, "Crítica")
                        cmdPList.SetFocus()
                        Exit Sub
                    End If
                ElseIf CDbl(txNroParam.Text) = 54 Then
                    ' Number 54 must be numeric and is then rewritten with two decimals and
                    ' thousands grouping, for example 1234.5 as "1,234.50" with comma grouping. 54
                    ' has no Case in p_Criticas, so this is its only content check.
                    If Not VB6Methods.IsNumeric6(txContParam.Text) Then
                        Call CR77Lib.oErr.CR_Msg(24, 64, "Crítica")
                        txContParam.SetFocus()
                        Exit Sub
                    End If
                    txContParam.Text = VB6Methods.Format6(CDbl(txContParam.Text), "#,##0.00", 0, 0)
                ElseIf CDbl(txNroParam.Text) > 4 Then
                    If Trim(txContParam.Text) = "" Then
                        Call CR77Lib.oErr.CR_Msg(24, 64, "Crítica")
                        txContParam.SetFocus()
                        Exit Sub
                    End If
                End If
                Call p_Criticas()
            Case "CANCELA"
                ' Unloads directly and skips p_Criticas. With lfCancela nonzero, Form_Unload
                ' reports 0 and copies nothing.
                lfCancela = -1
                VB6Methods.Unload6(Me)
            Case Else
' Process_Exit sits inside Case Else, so unknown keys and the Resume from Process_Err both restore
' the default pointer before Exit Sub.
Process_Exit:
                Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        End Select

        Exit Sub
Process_Err:
        ' Reports the error number and text, then Resume jumps back into Case Else to restore the
        ' pointer and leave.
        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)

        Resume Process_Exit
    End Sub

    ''' <summary>
    ''' Prepares the form from shared state. With P_ModoOperacao 0 it edits the parameter held in
    ''' P_GloNroSeql, P_GloNomeParam and P_GloContParam; otherwise it opens blank for a new one. The
    ''' three flags are reset at the end, so each load starts with no cancel, no confirmation and
    ''' loading over.
    ''' </summary>
    Private Sub Form_Load() Handles Me.Load
        Call CR77Lib.setaHelpContextID(Me)

        Me.Icon = FMDI.Icon

        'CALCULA A POSIÇÃO DO FORMULÁRIO
        CR77LibView.CR_s76CenterForm(Me)

        'MONTA BARRA DE FUNÇÕES
        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        ' Sets the initial toolbar layout. Once something is edited, the change and click handlers
        ' switch it to the "0001100" layout.
        CRTBAR1.CR_SetBarra("0002100")

        ' Edit mode locks the number and its list button. It decodes P_GloContParam into the frame
        ' for that number, the inverse of the mapping in Form_Unload.
        If P_ModoOperacao = 0 Then
            ' Raised before any control is filled, so their change and click handlers leave the
            ' toolbar alone.
            lfLoading = True

            lblTitulo.Caption = "Edita Parâmetros Globais"
            txNroParam.Enabled = False
            cmdPlstPr.Enabled = False
            ' Assigning the number fires txNroParam_Change, so for 84 this also disables the
            ' content box and shows cmdBuscaEstacao.
            txNroParam.Text = CStr(P_GloNroSeql)
            txDenom.Text = P_GloNomeParam
            ' Unlike sDescrParam, this Select also fills the frame's control and gives frLog a
            ' caption per number. The denomination keeps the stored P_GloNomeParam instead of
            ' sDescrParam's fixed text.
            Select Case P_GloNroSeql
                Case 1
                    frLog.Visible = True
                    frIdEcon.Visible = False
                    frFracHor.Visible = False
                    frGeral.Visible = False
                    frLog.Caption = "<" & "Reservado do Sistema" & ">"
                    ' For number 1, "1" selects the first option and any other value selects the
                    ' second, which Form_Unload saves as "0".
                    If P_GloContParam = "1" Then
                        opLog(0).Value = True
                    Else
                        opLog(1).Value = True
                    End If
                Case 2
                    frLog.Visible = False
                    frIdEcon.Visible = True
                    frFracHor.Visible = False
                    frGeral.Visible = False
                    txIdEcon.Text = P_GloContParam
                Case 3
                    frLog.Visible = False
                    frIdEcon.Visible = False
                    frFracHor.Visible = True
                    frGeral.Visible = False
                    ' For number 3, "1" selects the first option and any other value selects the
                    ' second, which Form_Unload writes back as "2".
                    If P_GloContParam = "1" Then
                        opFracHor(0).Value = True
                    Else
                        opFracHor(1).Value = True
                    End If
                Case 4
                    frLog.Visible = True
                    frIdEcon.Visible = False
                    frFracHor.Visible = False
                    frGeral.Visible = False

                    frLog.Caption = "Vinculação ao Sindicato"
                    ' Number 4 maps the other way round from number 1: "0" selects the first
                    ' option, and Form_Unload keeps that inversion when saving.
                    If P_GloContParam = "0" Then
                        opLog(0).Value = True
                    Else
                        opLog(1).Value = True
                    End If
                ' Every other number shows the general text frame holding the raw stored content.
                Case Else
                    frLog.Visible = False
                    frIdEcon.Visible = False
                    frFracHor.Visible = False

                    frGeral.Visible = True
                    txContParam.Text = P_GloContParam
            End Select
            ' Only the help panel is refreshed here. Calling sDescrParam would replace the stored
            ' denomination with its fixed text.
            sDescrPnl(P_GloNroSeql)

        Else
            ' Include mode opens the number for typing and enables the list button. The general
            ' frame is shown until a number is entered, and lfLoading is not raised in this
            ' branch.
            lblTitulo.Caption = "Inclui Parâmetros Globais"
            txNroParam.Enabled = True
            cmdPlstPr.Enabled = True
            txNroParam.Text = ""
            txDenom.Text = ""
            frLog.Visible = False
            frIdEcon.Visible = False
            frFracHor.Visible = False

            frGeral.Visible = True
            txContParam.Text = ""
        End If
        lfCancela = 0
        lfConfirma = False
        ' Cleared last, so only edits made after loading switch the toolbar.
        lfLoading = False
    End Sub
	
	Private Sub Form_Unload(ByRef Cancel As Short) Handles Me.Unload

        ' lfCancela is nonzero only after CANCELA, or after SAI in include mode, and lfConfirma is
        ' True only when p_Criticas accepted the values. Otherwise P_CodRetorno is 0 and no P_Glo
        ' value is touched. The caller tells the two outcomes apart by P_CodRetorno: 0 here, True
        ' below.
        If lfCancela <> 0 Or Not lfConfirma Then
            P_CodRetorno = 0
            Exit Sub
        End If
        ' Runs only on an unload from p_Criticas that is not a cancel, including SAI in edit mode,
        ' so txNroParam must then hold a whole number that CShort accepts. The Select below must encode each
        ' frame exactly as Form_Load decodes it, or a value changes on a plain open and close.
        P_GloNroSeql = CShort(txNroParam.Text)
        P_GloNomeParam = txDenom.Text
        ' Number 1 saves "1" for its first option and number 3 saves "1" for its first option.
        ' Number 4 saves "0" for its first option. Number 2 takes txIdEcon, and every other number
        ' takes the content text as typed.
        Select Case P_GloNroSeql
            Case 1
                If opLog(0).Value Then
                    P_GloContParam = "1"
                Else
                    P_GloContParam = "0"
                End If
            Case 2
                P_GloContParam = txIdEcon.Text
            Case 3
                If opFracHor(0).Value Then
                    P_GloContParam = "1"
                Else
                    P_GloContParam = "2"
                End If
            Case 4
                If opLog(0).Value Then
                    P_GloContParam = "0"
                Else
                    P_GloContParam = "1"
                End If
            Case Else
                P_GloContParam = txContParam.Text
        End Select
        P_CodRetorno = True

    End Sub
	
	
	''' <summary>
	''' After loading, any change of option switches the toolbar to its edited layout, the same as
	''' the text change handlers.
	''' </summary>
	Private Sub opFracHor_Click(ByRef Index As Short)
        If Not lfLoading Then CRTBAR1.CR_SetBarra("0001100")
    End Sub
	
	''' <summary>
	''' Same rule as opFracHor_Click, applied to the frLog options used by numbers 1 and 4.
	''' </summary>
	Private Sub opLog_Click(ByRef Index As Short)
        If Not lfLoading Then CRTBAR1.CR_SetBarra("0001100")
    End Sub
	
    ''' <summary>
    ''' When Status is True, copies PL1.Retorno1 into txIdEcon, which fires txIdEcon_Change. When
    ''' Status is False the box keeps its value. In both cases the pointer set by cmdPlist_Click is
    ''' restored.
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        If Status Then
            txIdEcon.Text = CStr(PL1.Retorno1)
        End If
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Reports PL1's error code and description through CR_TrataErros, then clears the hourglass
    ''' set by cmdPlist_Click.
    ''' </summary>
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        Call CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub
	
    ''' <summary>
    ''' Marks the content as edited once loading is over. During Form_Load, lfLoading suppresses
    ''' this.
    ''' </summary>
    Private Sub txContParam_Change() Handles txContParam.Change
        If Not lfLoading Then CRTBAR1.CR_SetBarra("0001100")
    End Sub
	
    ''' <summary>
    ''' Same edited-layout switch for the denomination box. It also fires when sDescrParam writes a
    ''' fixed denomination after loading.
    ''' </summary>
    Private Sub txDenom_Change() Handles txDenom.Change
        If Not lfLoading Then CRTBAR1.CR_SetBarra("0001100")
    End Sub
	
    ''' <summary>
    ''' Same edited-layout switch, which also runs when PL1_Change fills the box.
    ''' </summary>
    Private Sub txIdEcon_Change() Handles txIdEcon.Change
        If Not lfLoading Then CRTBAR1.CR_SetBarra("0001100")
    End Sub
	
    ''' <summary>
    ''' Runs on every change of the number, typed or assigned, with no lfLoading check. For "84" it
    ''' narrows and disables the content box and shows the station button. Any other text restores
    ''' the full width and enables typing.
    ''' </summary>
    Private Sub txNroParam_Change() Handles txNroParam.Change
        If Trim(txNroParam.Text) = "84" Then
            txContParam.Width = 6680
            txContParam.Enabled = False
            cmdBuscaEstacao.Visible = True
        Else
            txContParam.Width = 7080
            txContParam.Enabled = True
            cmdBuscaEstacao.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Swallows Enter (13) by setting KeyAscii to 0. For numeric text it refreshes the frame,
    ''' denomination and help. It then moves focus to the content box, except for 1 to 4, which use
    ''' other frames, and 84, whose box is disabled.
    ''' </summary>
    Private Sub txNroParam_KeyPress(ByRef KeyAscii As Short) Handles txNroParam.KeyPress
        If KeyAscii = 13 Then
            KeyAscii = 0

            ' IsNumeric6 runs first, so Val and CShort receive a number.
            If VB6Methods.IsNumeric6(txNroParam.Text) Then
                Call sDescrParam(CShort(Val(txNroParam.Text)))
                Call sDescrPnl(CShort(Val(txNroParam.Text)))
                If CDbl(txNroParam.Text) <> 1 And CDbl(txNroParam.Text) <> 2 And CDbl(txNroParam.Text) <> 3 And CDbl(txNroParam.Text) <> 4 And CDbl(txNroParam.Text) <> 84 Then
                    txContParam.SetFocus()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same refresh as the Enter key, run when the box loses focus. Number 1 is refreshed only when
    ''' HSIS.UsrNivel is 0; otherwise the frames and denomination stay as they were. Enter followed
    ''' by leaving the box runs the refresh twice, and each run assigns the same display values.
    ''' </summary>
    Private Sub txNroParam_LostFocus() Handles txNroParam.LostFocus
        If Val(txNroParam.Text) = 1 And HSIS.UsrNivel <> 0 Then
            Exit Sub
        End If

        If VB6Methods.IsNumeric6(txNroParam.Text) Then
            Call sDescrParam(CShort(Val(txNroParam.Text)))
            Call sDescrPnl(CShort(Val(txNroParam.Text)))
            If CDbl(txNroParam.Text) <> 1 And CDbl(txNroParam.Text) <> 2 And CDbl(txNroParam.Text) <> 3 And CDbl(txNroParam.Text) <> 4 And CDbl(txNroParam.Text) <> 84 Then
                txContParam.SetFocus()
            End If
        End If
    End Sub
	
	
	''' <summary>
	''' Selects the frame and fixed denomination for a number. The first Select shows exactly one of
	''' the four frames, and numbers 1 and 4 share frLog. The second Select overwrites txDenom. A
	''' number without a Case, such as 18, 29, 78 or 112, clears it, so SALVA then needs a typed
	''' denomination.
	''' </summary>
	Private Sub sDescrParam(ByRef pNroParam As Short)
		
		
		Select Case pNroParam
			Case 1, 4
				frLog.Visible = True
				frIdEcon.Visible = False
				frFracHor.Visible = False
				frGeral.Visible = False
            Case 2
                frLog.Visible = False
                frIdEcon.Visible = True
                frFracHor.Visible = False
                frGeral.Visible = False
			Case 3 
				frLog.Visible = False
				frIdEcon.Visible = False
				frFracHor.Visible = True
				frGeral.Visible = False
			Case Else
				frLog.Visible = False
				frIdEcon.Visible = False
				frFracHor.Visible = False
				frGeral.Visible = True
		End Select
		
		' Numbers 1, 38, 39, 85 and 94 to 97 all show the same reserved-for-system text.
		Select Case pNroParam
			Case 1
				txDenom.Text = "<" & "Reservado do Sistema" & ">"
			Case 2
				txDenom.Text = "Indicador Econômico Ativo"
			Case 3
				txDenom.Text = "Tratamento Fração Horária"
			Case 4
				txDenom.Text = "Vínculo Tab. Sal. a Sindicato"
			Case 5
				txDenom.Text = "Dir. de Customizações (Global)"
			Case 6
				txDenom.Text = "Código Identif. Customização"
			Case 7
				' Se alguém mexer tem de mecher no pl isis003.
				txDenom.Text = "Avos para Provisão de Férias"
			Case 8
				txDenom.Text = "Campo Usuário-Participação PAT"
			Case 9
				txDenom.Text = "Campo Usuário-Ind. de Alvará"
			Case 10
				txDenom.Text = "Campo Usuário-Pensão Alim.TRCT"
			Case 11
				txDenom.Text = "PPP - Descrição das Atividades"
			Case 12
				txDenom.Text = "PPP - Descrição da Função"
			Case 13
				txDenom.Text = "PPP - Exames Relacionados"
			Case 14
				txDenom.Text = "PPP - Gratificação de Função"
			Case 15
				txDenom.Text = "Prazos dos Contratos"
            Case 16
                txDenom.Text = "Período de Licença Maternidade"
			Case 17
				txDenom.Text = "Campo Usuário-Pensão Alim.FGTS"
			Case 20
				txDenom.Text = "Cmp.Usr.Férias na Rescisão"
			Case 21
				txDenom.Text = "Cmp.Usr.Hrs.Ext.Resc.-Bco.Hrs."
			Case 22
				txDenom.Text = "Cmp.Usr.Qtde.Meses Ref.Hr.Ext."
			Case 23
				txDenom.Text = "Cmp.Usr.Acr.Salar. na Rescisão"
			Case 24
				txDenom.Text = "Cmp.Usr.Qtd.Meses Ref.Acr.Sal."
			Case 25
				txDenom.Text = "Cmp.Usr.Outr. Acr.Sal.na Resc."
			Case 26
				txDenom.Text = "Cmp.Usr.Qtd.Meses Ref.Out.Acr."
			Case 27
				txDenom.Text = "Cmp.Usr.Multa Saldo de FGTS"
			Case 28
				txDenom.Text = "Cmp.Usr.Cód. Município Trab."
			Case 30
				txDenom.Text = "Inf. Rendimen.: Liberados(S/N)"
			Case 31
				txDenom.Text = "Inf. Rendimentos: Ano-base"
			Case 32
				txDenom.Text = "Inf. Rendimentos: Responsável"
            Case 33
                txDenom.Text = "Nome Preposto"
            Case 34
                txDenom.Text = "Identidade Preposto"
            Case 35
                txDenom.Text = "Cargo Preposto"
			Case 38
				txDenom.Text = "<" & "Reservado do Sistema" & ">"
			Case 39
				txDenom.Text = "<" & "Reservado do Sistema" & ">"
            Case 40
                txDenom.Text = "Cmp.Usr.Ind. Tipo de Vínculo"
            Case 41
                txDenom.Text = "Cmp.Usr.Ind. Tipo de Nomeação"
            Case 42
                txDenom.Text = "Cmp.Usr.Nro. Ato de Nomeação"
            Case 43
                txDenom.Text = "Cmp.Usr.Data Ato de Nomeação"
            Case 44
                txDenom.Text = "Seleção de Matrículas (Ordem)"
            Case 45
                txDenom.Text = "Campo Usuário-Ind. Tipo Pensão"
            Case 46
                txDenom.Text = "Campo Usuário-Valor Pensão"
            Case 47
                txDenom.Text = "Cmp.Usr.Ind. Sindicalizado"
            Case 48
                txDenom.Text = "Picklist (Ordem de exibição)"
            Case 49
                txDenom.Text = "Cmp.Usr.Def. Forma Pagamento"
            Case 50
                txDenom.Text = "Rec. Pagto: dia liberação "
            Case 51
                txDenom.Text = "Rec. Pagto: disponibilidade"
            Case 52
                txDenom.Text = "Banco/Agência Padrão para FGTS"
            Case 53
                txDenom.Text = "Período de edição do Portal"
            Case 54
                txDenom.Text = "Define o valor limite do TED"
            Case 55
                txDenom.Text = "Campo Usuário-Dt Aposentadoria"
            Case 56
                txDenom.Text = "Campo Usuário-Sit. Atual"
            Case 57
                txDenom.Text = "Campo Usuário-Dt Casamento"
            Case 58
                txDenom.Text = "Exib. Aniversarios - Portal"
            Case 59
                txDenom.Text = "Opção Exib. Aniversarios - Portal"
            Case 60
                txDenom.Text = "Tp Pessoa Exib. Aniv. - Portal"
            Case 61
                txDenom.Text = "Integração Financeira - Grupo de Rubricas"
            Case 62
                txDenom.Text = "Integração Financeira - Plano de Contas"
            Case 63
                txDenom.Text = "Integração Contábil - Grupo de Rubricas"
            Case 64
                txDenom.Text = "Integração Contábil - Plano de Contas"
            Case 65
                txDenom.Text = "NIT em Lote - CNPJ"
            Case 66
                txDenom.Text = "NIT em Lote - Razão Social"
            Case 67
                txDenom.Text = "Portal: Grupo de Rubricas Horas Extras"
            Case 68
                txDenom.Text = "Portal: Grupo de Rubricas Saldo Negativo"
            Case 69
                txDenom.Text = "Código de Afast. de Licença Prêmio"
            Case 70
                txDenom.Text = "Código de Usuário Mega"
            Case 71
                txDenom.Text = "Portal: Desativa Abono Pecuniário"
            Case 72
                txDenom.Text = "Portal: Desativa Adiant. 13 Salário"
            Case 73
                txDenom.Text = "Usa Integração Ponto Móvel (S/N)"
            Case 74
                txDenom.Text = "Portal: Desativa visualização His. Salarial"
            Case 75
                txDenom.Text = "Portal: Folha de Pagamento Fechada"
            Case 76
                txDenom.Text = "Portal: Exibe anuncio"
            Case 77
                txDenom.Text = "Empresa/Filial Responsável GFIP/GRRF (BPO)"
            Case 80
                txDenom.Text = "RAIS - Vínculo Aprendiz Grávida"
            Case 81
                txDenom.Text = "RAIS - Trabalho Parcial"
            Case 82
                txDenom.Text = "RAIS - Teletrabalho"
            Case 83
                txDenom.Text = "RAIS - Trabalho Intermitente"
            Case 84
                txDenom.Text = "ESTAÇÃO - Conexão serviço chave - Humanus"
            Case 85
                txDenom.Text = "<" & "Reservado do Sistema" & ">"
            Case 86
                txDenom.Text = "Integração Linx"
            Case 87
                txDenom.Text = "Empresa/Filial Responsável CAGED (BPO)"
            Case 88
                txDenom.Text = "MP-936 Cmp.Usr.Tipo Adesão"
            Case 89
                txDenom.Text = "MP-936 Cmp.Usr.Data Acordo"
            Case 90
                txDenom.Text = "MP-936 Cmp.Usr.Perc.Red.CH"
            Case 91
                txDenom.Text = "MP-936 Cmp.Usr.Dias Duração"
            Case 92
                txDenom.Text = "MP-936 Cmp.Usr.Tipo Conta"
            Case 93
                txDenom.Text = "Portal: Dashboard Custo de Rescisão"
            Case 94
                txDenom.Text = "<Reservado do Sistema>"
            Case 95
                txDenom.Text = "<Reservado do Sistema>"
            Case 96
                txDenom.Text = "<Reservado do Sistema>"
            Case 97
                txDenom.Text = "<Reservado do Sistema>"
            Case 98
                txDenom.Text = "Ponto Mais: Cód. Campo de Usuário Registra Ponto"
            Case 99
                txDenom.Text = "Consiga Linx: Código Token da API"
            Case 100
                txDenom.Text = "Consiga Linx: E-mail do Responsável para Notificações"
            Case 101
                txDenom.Text = "Consiga Linx: Cód. Rubrica de outros Consignados"
            Case 102
                txDenom.Text = "Portal: Indic. Movim. - Tipos de Pessoas"
            Case 103
                txDenom.Text = "Portal: Indic. Afast.: Tipos de Pessoas"
            Case 104
                txDenom.Text = "Portal: Indic. Afast.: Tipos de Afast."
            Case 105
                txDenom.Text = "Portal: Indic. Financ.: Tipos de Folhas"
            Case 106
                txDenom.Text = "Portal: Indic. Financ.: Grupo de Rubricas"
            Case 107
                txDenom.Text = "Portal: Indic. Financ.: Subgrupos de Rubricas"
            Case 108
                txDenom.Text = "Portal: Indic. Absent.: Tipos de Folhas"
            Case 109
                txDenom.Text = "Portal: Indic. Absent.: Grupo de Rubricas"
            Case 110
                txDenom.Text = "Portal: Indic. Absent.: Subgrupo Ausências"
            Case 111
                txDenom.Text = "Portal: Indic. Absent.: Subgrupo CH Planejada"
            Case Else
                txDenom.Text = ""
        End Select
    End Sub
	
	''' <summary>
	''' Sets the help panel text for a number. Where p_Criticas enforces a list of values, the
	''' options described here match it, for example 1 to 4 for 58 and 0 to 3 for 59.
	''' </summary>
	Private Sub sDescrPnl(ByRef pNroParam As Short)
		
		
		Select Case pNroParam
			Case 1
                pnlMsg.Caption = ""
			Case 2
                pnlMsg.Caption = "Indicador econômico atualmente ativo."
			Case 3
                pnlMsg.Caption = "Determina se a fração horária do movimento será informada em minutos ou centésimos."
			Case 4
                pnlMsg.Caption = "Tabela Salarial vinculada a sindicato."
			Case 5
                pnlMsg.Caption = "Identificação global do diretório de customizações."
			Case 6
                pnlMsg.Caption = "Código identificador do cliente para rotinas customizadas."
			Case 7
                pnlMsg.Caption = "Forma de apuração dos avos para a provisão de férias. A forma padrão (concede o avo"
                ' Se alguém mexer tem q mecher no pl isis003.
                pnlMsg.Caption &= " somente quando é conquistado) utiliza o código 1. A forma alternativa"
                pnlMsg.Caption &= " (concede 1 avo a cada competência) é ativada pelo códgo 2."
			Case 8
                pnlMsg.Caption = "Informe o número do Campo de Usuário que identifica os participantes do PAT."
                pnlMsg.Caption &= "O conteúdo do campo deve ser preenchido com 'S' ou 's'"
			Case 9
                pnlMsg.Caption = "Informe o número do Campo de Usuário que identifica a existência de Alvará Judicial para trabalhar."
                pnlMsg.Caption &= "O conteúdo do campo deve ser preenchido com 'S' ou 's"
			Case 10
                pnlMsg.Caption = "Informe o número do campo de usuário que contém o percentual de desconto da Pensão Alimentícia (TRCT)."
            Case 11
                pnlMsg.Caption = "Informe a composição do campo Descrição das Atividades, '1' utiliza a descrição sumária do cargo,"
                pnlMsg.Caption &= " '2' utiliza a descrição detalhada do cargo, '3' não utiliza nenhuma das duas."
            Case 12
                pnlMsg.Caption = "Informe a composição do campo Descrição das Atividades com relação à descrição da função"
                pnlMsg.Caption &= " do Módulo de Saúde Ocupacional, '1' utiliza, '2' não utiliza."
            Case 13
                pnlMsg.Caption = "Informe como são impressos os exames médicos no PPP, '1' imprime todos os exames realizados,"
                pnlMsg.Caption &= " '2' somente não imprime os do tipo ocupacional, '3' somente os exames"
                pnlMsg.Caption &= " identificados como sendo relacionados à riscos ambientais são impressos, '4' somente"
                pnlMsg.Caption &= " os exames do QI e QII, e '5' os exames identificados como sendo relacionados à riscos"
                pnlMsg.Caption &= " à riscos ambientais e os do QI e QII."
            Case 14
                pnlMsg.Caption = "Informe se o histórico de gratificações é utilizado para identificar situações de comando, chefia,"
                pnlMsg.Caption &= " supervisão, coordenação ou gerência, '1' utiliza, '2' não utiliza."
            Case 15
                ' Code 15 has no Case in p_Criticas, so content in this format is saved as typed.
                pnlMsg.Caption = "Informe o prazo dos contratos de trabalho conforme exemplo '1-060030;2-045015;', onde foram definidos"
                pnlMsg.Caption &= " prazos para dois contratos, isolados por ';', o primeiro contrato de tipo igual a '1' "
                pnlMsg.Caption &= " possui prazo de 60 dias (060) com prorrogação de mais 30 dias (030), se não houver"
                pnlMsg.Caption &= " prorrogação basta zerar a informação '000'. Podem ser definidos prazos para os tipos"
                pnlMsg.Caption &= " de contratos onde interessar o vencimento, não é necessário definir para todos."
            Case 16
                pnlMsg.Caption = "Informe o período de Licença Maternidade utilizado, '1' período de 120 dias,"
                pnlMsg.Caption &= " '2' período de 180 dias."
            Case 17
                pnlMsg.Caption = "Informe o número do campo de usuário que contém o percentual de desconto da Pensão Alimentícia (Saque FGTS)."
            Case 20
                pnlMsg.Caption = "Informe o número do campo de usuário que contém o valor das férias na rescisão de contrato de trabalho, vencidas e proporcionais."
            Case 21
                pnlMsg.Caption = "Informe o número do campo de usuário que contém o valor das horas extras não pagas durante o contrato de trabalho."
            Case 22
                pnlMsg.Caption = "Informe o número do campo de usuário que contém a quantidade de meses em que houve horas extras não pagas durante o contrato."
            Case 23
                pnlMsg.Caption = "Informe o número do campo de usuário que contém o valor de acréscimo salarial negociado na data-base pago somente na rescisão do contrato de trabalho."
            Case 24
                pnlMsg.Caption = "Informe o número do campo de usuário que contém a quantidade de meses em que houve acréscimo salarial negociado na data-base pago somente na rescisão"
                pnlMsg.Caption &= "  do contrato de trabalho."
            Case 25
                pnlMsg.Caption = "Informe o número do campo de usuário que contém o valor de outros tipos de acréscimos salariais pagos somente na rescisão do contrato de trabalho."
            Case 26
                pnlMsg.Caption = "Informe o número do campo de usuário que contém a quantidade de meses em que houve outros tipos de acréscimos salariais pagos somente na rescisão do contrato de trabalho."
            Case 27
                pnlMsg.Caption = "Informe o número do campo de usuário que contém o valor da multa por rescisão de contrato de trabalho sem justa causa, sobre o saldo do FGTS."
            Case 28
                pnlMsg.Caption = "Informe o número do campo de usuário que contém o código do município onde o empregado esteja trabalhando ou prestando serviço, caso este"
                pnlMsg.Caption &= "  seja diferente do município do declarante."
            Case 30
                pnlMsg.Caption = "Informe se os Comprovantes de Rendimentos para o IR estão liberados (S) ou não (N)."
            Case 31
                pnlMsg.Caption = "Informe o ano-base a que os Comprovantes de Rendimentos se referem."
            Case 32
                pnlMsg.Caption = "Informe o nome do responsável pela emissão dos Comprovantes de Rendimentos para o IR."
            Case 33
                pnlMsg.Caption = "Informação do nome do preposto para impressão no Termo de Rescisão"
            Case 34
                pnlMsg.Caption = "Informação da identidade do preposto para impressão no Termo de Rescisão"
            Case 35
                pnlMsg.Caption = "Informação do cargo do preposto para impressão no Termo de Rescisão"
            Case 38
                pnlMsg.Caption = ""
            Case 39
                pnlMsg.Caption = ""
            Case 40
                pnlMsg.Caption = "Informe o número do campo de usuário que contém o indicador do tipo de vínculo do trabalhador conforme o MANAD."
                pnlMsg.Caption &= "  Apenas para órgãos públicos."
            Case 41
                pnlMsg.Caption = "Informe o número do campo de usuário que contém o indicativo do tipo de nomeação conforme o MANAD."
                pnlMsg.Caption &= "  Apenas para órgãos públicos."
            Case 42
                pnlMsg.Caption = "Informe o número do campo de usuário que contém o número do ato de nomeação conforme o MANAD."
                pnlMsg.Caption &= "  Apenas para órgãos públicos."
            Case 43
                pnlMsg.Caption = "Informe o número do campo de usuário que contém a data do ato de nomeação conforme o MANAD."
                pnlMsg.Caption &= "  Apenas para órgãos públicos."
            Case 44
                pnlMsg.Caption = "Informe a ordem de exibição dos colaboradores/candidatos na pick-list de seleção, '1' exibe em"
                pnlMsg.Caption &= " ordem de matrícula, '2' exibe em ordem alfabética."
            Case 45
                pnlMsg.Caption = "Informe o número do Campo de Usuário que identifica o indicativo de Pensão Alimentícia, que deve"
                pnlMsg.Caption &= " ser preenchido com, 'N' - sem pensão, 'P'-pensão por percentual, 'V' - pensão por valor"
                pnlMsg.Caption &= " ou 'PV'- pensão por percentual e pensão por valor."
            Case 46
                pnlMsg.Caption = "Informe o número do Campo de Usuário que contém o valor da Pensão Alimentícia,"
                pnlMsg.Caption &= " caso o conteúdo do parâmetro 45 seja 'V'."
            Case 47
                pnlMsg.Caption = "RAIS - Informe o número do Campo de Usuário que identifica se o colaborador é sindicalizado ou não."
                pnlMsg.Caption &= " O conteúdo do campo de usuário deve ser preenchido com 'S' ou 's' em caso positivo,"
                pnlMsg.Caption &= " ou então com 'N' ou 'n' em caso negativo."
            Case 48
                pnlMsg.Caption = "Informe a ordem inicial de exibição das picklist´s (cargo, lotação, gps, etc.), '1' exibe em"
                pnlMsg.Caption &= " ordem de código, '2' exibe em ordem alfabética."
            Case 49
                pnlMsg.Caption = "Informe o número do Campo de Usuário que identifica de qual forma de pagamento o colaborador participará."
                pnlMsg.Caption &= " O conteúdo do Campo de Usuário identificado pelo parâmetro global deve ser preenchido"
                pnlMsg.Caption &= " somente para os casos de exceção, para as formas de pagamento 01 e 03 não é necessário"
                pnlMsg.Caption &= " informar."
                pnlMsg.Caption &= " O Campo de Usuário deve ser do tipo numérico (inteiro)."
            Case 50
                ' Code 50 has no Case in p_Criticas, so the per-sheet form described here is saved
                ' as free text.
                pnlMsg.Caption = "Informe a partir de que dia do mês da competência os recibos de pagamentos já estão liberados para"
                pnlMsg.Caption &= " emissão através do Portal Web do Humanus(r). Zero significa qualquer dia."
                pnlMsg.Caption &= " Informando o dia seguido do sinal de '+', indica que o dia é referente à competência seguinte."
                pnlMsg.Caption &= " É possível determinar dias de liberação diferentes para cada tipo de folha, separando, por exemplo, da seguinte forma: 0111=2+;0501=20;0701=30"
            Case 51
                pnlMsg.Caption = "Informe o número de meses retroativos em que os recibos de pagamento ainda podem ser impressos"
                pnlMsg.Caption &= " através do Portal Web do Humanus(r). Zero significa que não há restrição de tempo."
            Case 52
                pnlMsg.Caption = "Informe o código do Banco/Agência utilizado no Cadastro de Pessoal para determinar o"
                pnlMsg.Caption &= " formato da conta do FGTS, assim não é mais necessário selecionar o Banco/Agência"
                pnlMsg.Caption &= " antes de informar a conta do FGTS."
            Case 53
                pnlMsg.Caption = "Período em que o portal permite edição de dados: informe a data de início do período, seguido do"
                pnlMsg.Caption &= " número de dias de duração, no seguinte formato DD/MM/AAAA:NNN. NNN deverá estar entre"
                pnlMsg.Caption &= " 01 e 365."
            Case 54
                ' The digits-and-separators rule is enforced in SALVA by IsNumeric6, followed by
                ' the reformat to #,##0.00.
                pnlMsg.Caption = "Informe o valor do limite do TED para operações bancárias conforme o limite estabelecido"
                pnlMsg.Caption &= " pelo Banco Central, utilizando somente '.' (ponto) e ',' (vírgula) e números."
            Case 55
                pnlMsg.Caption = "Campo de usuário: Preencher a data de aposentadoria para fins de Cálculos da Aposentadoria."
            Case 56
                pnlMsg.Caption = "Campo de Usuário: Preencher a situação atual para fins de Cálculos da Aposentadoria."
            Case 57
                pnlMsg.Caption = "Campo de Usuário: Preencher a data de casamento para fins de Cálculos da Aposentadoria."
            Case 58
                ' Options are joined with vbCrLf, so each appears on its own line in the panel.
                pnlMsg.Caption = "Informe um valor para exibição da Lista de aniversariantes do portal:" & vbCrLf
                pnlMsg.Caption &= "  1. Não Apresenta Lista (Não Apresenta a Lista de Aniversariante no Portal Web Humanus)" & vbCrLf
                pnlMsg.Caption &= "  2. Aniversariantes do Dia (Apresenta a Lista de Aniversariante do Dia atual no Portal Web Humanus)" & vbCrLf
                pnlMsg.Caption &= "  3. Aniversariantes do Mês (Apresenta a Lista de Aniversariante do mês atual no Portal Web Humanus)" & vbCrLf
                pnlMsg.Caption &= "  4. Aniversariantes do Ano (Apresenta a Lista de Aniversariante do Ano no Portal Web Humanus)"
            Case 59
                pnlMsg.Caption = "Opção de exibição das colunas da Lista de aniversariantes do portal:" & vbCrLf
                pnlMsg.Caption &= "  0. Dia do Aniversário, Nome Colaborador." & vbCrLf
                pnlMsg.Caption &= "  1. Dia do Aniversário, Nome Colaborador, Nome da Lotação." & vbCrLf
                pnlMsg.Caption &= "  2. Dia do Aniversário, Nome Colaborador, Nome da Filial, Nome da Lotação." & vbCrLf
                pnlMsg.Caption &= "  3. Dia do Aniversário, Nome Colaborador, Nome da Empresa, Nome da Filial, Nome da Lotação."
            Case 60
                pnlMsg.Caption = "Opção de exibição da Lista de aniversariantes do portal conforme Tipo de Pessoa." & vbCrLf
                pnlMsg.Caption &= "Informar os tipos de pessoas que deverão ser listados, separados por vírgula. (Ex.: MM,HH,AU)"
            Case 61
                pnlMsg.Caption = "Código do Grupo de Rubricas utilizado pela Integração Financeira quando não foi definido o parâmetro de empresa 48"
            Case 62
                pnlMsg.Caption = "Código do Plano de Contas utilizado pela Integração Financeira quando não foi definido o parâmetro de empresa 49"
            Case 63
                pnlMsg.Caption = "Código do Grupo de Rubricas utilizado pela Integração Contábil quando não foi definido o parâmetro de empresa 50"
            Case 64
                pnlMsg.Caption = "Código do Plano de Contas utilizado pela Integração Contábil quando não foi definido o parâmetro de empresa 51"
            Case 65
                pnlMsg.Caption = "Informe CNPJ para geração do arquivo de NIT em Lote sem caracteres especiais (somente números)"
            Case 66
                pnlMsg.Caption = "Informe a Razão Social para geração do arquivo de NIT em Lote."
            Case 67
                pnlMsg.Caption = "Informe o grupamento de rubricas que será utilizado pelo Portal para exibição do somatório de Horas Extras do Banco de Horas."
            Case 68
                pnlMsg.Caption = "Informe o grupamento de rubricas que será utilizado pelo Portal para exibição do somatório de Saldo Negativo do Banco de Horas."
            Case 69
                pnlMsg.Caption = "Informe o Código cadastrado do tipo de afastamento referente a Rotina de Licença Prêmio."
            Case 70
                pnlMsg.Caption = "Informe o Código de Usuário Humanus na integração com o Mega (informar apenas números)"
            Case 71
                pnlMsg.Caption = "Padrão: 0-Ativado. Informe o número 1 para desativar e ocultar esta opção na tela de programação de férias do Portal."
            Case 72
                pnlMsg.Caption = "Padrão: 0-Ativado. Informe o número 1 para desativar e ocultar esta opção na tela de programação de férias do Portal."
            Case 73
                pnlMsg.Caption = "Informe se usa a integração com o ponto móvel. Sim 'S' ou não 'N'."
            Case 74
                pnlMsg.Caption = "Padrão: 0-Ativado. Informe o número 1 para desativar e ocultar esta opção do portal."
            Case 75
                pnlMsg.Caption = "Informe se o recibo de pagamento do colaborador deverá aparecer com a folha aberta através do "
                pnlMsg.Caption &= "Portal Web do Humanus(r). 0 (zero) significa que o sistema irá considerar o padrão, informando "
                pnlMsg.Caption &= "através do parâmetro global 50, caso seja preenchido com 1 (um), somente será exibido no portal "
                pnlMsg.Caption &= "as folhas de pagamento fechadas, independente da folha."
            Case 76
                pnlMsg.Caption = "Informe se deve ser exibido anúncio no Portal Web do Humanus(r)."
                pnlMsg.Caption &= " 0 (zero) significa não exibir (padrão), "
                pnlMsg.Caption &= " 1 (um), será exibido anúncio para gestor e colaboradores, no portal "
                pnlMsg.Caption &= " 2 (dois) exibe somente para colaboradores."
            Case 77
                ' p_Criticas checks the eee-ffff form for 77. Code 87, whose help text below
                ' describes the same form, has no Case there.
                pnlMsg.Caption = "Informe este parâmetro SOMENTE se a base de dados se referir à serviço de terceirização"
                pnlMsg.Caption &= " de folha de pagamento (BPO), onde a empresa/filial informada neste parâmetro"
                pnlMsg.Caption &= " é a responsável pelas informações prestadas na GFIP/GRRF. Informe a empresa/filial"
                pnlMsg.Caption &= " conforme o exemplo: eee-ffff onde 'eee' é o código da empresa e 'ffff' é o número"
                pnlMsg.Caption &= " de ordem da filial responsável."
            Case 80
                pnlMsg.Caption = "Informe o número do Campo de Usuário que identifica o vínculo de aprendiz grávida."
                pnlMsg.Caption &= " O conteúdo do campo de usuário identificado pelo parâmetro global 80"
                pnlMsg.Caption &= " deve ser preenchido com 'S' case seja a situação, por padrão será assumindo 'N'"
                pnlMsg.Caption &= "  quando não houver informação."
            Case 81
                pnlMsg.Caption = "Informe o número do Campo de Usuário que identifica se o contrato de trabalho"
                pnlMsg.Caption &= " do colaborador é por regime parcial. O conteúdo do campo de usuário identificado"
                pnlMsg.Caption &= " pelo parâmetro global 81 deve ser preenchido com 'S' caso seja a situação,"
                pnlMsg.Caption &= " por padrão será assumindo 'N' quando não houver informação."
            Case 82
                pnlMsg.Caption = "Informe o número do Campo de Usuário que identifica se a jornada de trabalho"
                pnlMsg.Caption &= " do colaborador está enquadrado no teletrabalho. O conteúdo do campo de usuário identificado"
                pnlMsg.Caption &= " pelo parâmetro global 82 deve ser preenchido com 'S' caso seja a situação,"
                pnlMsg.Caption &= " por padrão será assumindo 'N' quando não houver informação."
            Case 83
                pnlMsg.Caption = "Informe o número do Campo de Usuário que identifica se a jornada de trabalho"
                pnlMsg.Caption &= " do colaborador está enquadrado no trabalho intermitente. O conteúdo do campo de usuário identificado"
                pnlMsg.Caption &= " pelo parâmetro global 83 deve ser preenchido com 'S' caso seja a situação,"
                pnlMsg.Caption &= " por padrão será assumindo 'N' quando não houver informação."
            Case 84
                pnlMsg.Caption = "Informe a estação de trabalho que irá conectar ao servidor de licenças da Humanus,"
                pnlMsg.Caption &= " as liberações de chave criptografada, somente serão atualizadas ao acessar um"
                pnlMsg.Caption &= " módulo na estação parametrizada."
            Case 85
                pnlMsg.Caption = ""
            Case 86
                pnlMsg.Caption = "O Humanus(r) utiliza de integrações com ambiente Linx?"
                pnlMsg.Caption &= " 0 - Não utiliza."
                pnlMsg.Caption &= " 1 - Utiliza. Resulta na exibição das verbas no lugar da descrição dos grupos, dentre outros."
            Case 87
                pnlMsg.Caption = "Informe este parâmetro SOMENTE se a base de dados se referir à serviço de terceirização"
                pnlMsg.Caption &= " de folha de pagamento (BPO), onde a empresa/filial informada neste parâmetro"
                pnlMsg.Caption &= " é a responsável pelas informações prestadas no CAGED. Informe a empresa/filial"
                pnlMsg.Caption &= " conforme o exemplo: eee-ffff onde 'eee' é o código da empresa e 'ffff' é o número"
                pnlMsg.Caption &= " de ordem da filial responsável."
            Case 88
                pnlMsg.Caption = "MP-936 - Informe neste parâmetro o número do Campo de Usuário do tipo numérico que identifica o tipo de adesão ao benefício emergencial de preservação"
                pnlMsg.Caption &= " do emprego e da renda - BEm (MP 936)."
                pnlMsg.Caption &= " O conteúdo do campo de usuário deve ser preenchido com '0' caso se trate de uma suspensão"
                pnlMsg.Caption &= " ou então com '1' em se tratando de uma redução de carga horária."
            Case 89
                pnlMsg.Caption = "MP-936 - Informe neste parâmetro o número do Campo de Usuário do tipo data que identifica a data de adesão ao benefício emergencial de preservação"
                pnlMsg.Caption &= " do emprego e da renda - BEm (MP 936)."
                pnlMsg.Caption &= " O conteúdo do campo de usuário deve ser preenchido com a data de adesão do trabalhador."
            Case 90
                pnlMsg.Caption = "MP-936 - Informe neste parâmetro o número do Campo de Usuário do tipo numérico que  identifica o percentual de redução da carga horária com relação "
                pnlMsg.Caption &= " ao benefício emergencial de preservação do emprego e da renda - BEm (MP 936)."
                pnlMsg.Caption &= " O conteúdo do campo de usuário deve ser preenchido o percentual de redução (Ex.: 25 ou 50 ou 70, devendo ser preenchido"
                pnlMsg.Caption &= " somente caso se trate de uma redução de carga horária, sendo uma suspensão o campo de usuário não deve ser preenchido."
            Case 91
                pnlMsg.Caption = "MP-936 - Informe neste parâmetro o número do Campo de Usuário do tipo numérico que identifica a quantidade de dias de duração do acordo com relação"
                pnlMsg.Caption &= " ao benefício emergencial de preservação do emprego e da renda - BEm (MP 936)."
                pnlMsg.Caption &= " O conteúdo do campo de usuário deve ser preenchido com a quantidade de dias de duração do acordo."
            Case 92
                pnlMsg.Caption = "MP-936 - Informe neste parâmetro o número do Campo de Usuário do tipo numérico que identifica o tipo de conta para depósito com relação ao benefício emergencial de preservação"
                pnlMsg.Caption &= " do emprego e da renda - BEm (MP 936)."
                pnlMsg.Caption &= " O conteúdo do campo de usuário deve ser preenchido com '0' caso se trate de uma conta corrente"
                pnlMsg.Caption &= " ou então com '1' case se trate de uma conta poupança."
            Case 93
                pnlMsg.Caption = "Informe o código do Grupo de Rubricas para montar o gráfico Custo de Rescisão."
                pnlMsg.Caption &= " Este Grupo deve possuir um subgrupo ao qual deverá ser vinculada as rubricas que vão participar do cálculo, com seus devidos operadores de soma ou dedução."
            Case 94
                pnlMsg.Caption = ""
            Case 95
                pnlMsg.Caption = ""
            Case 96
                pnlMsg.Caption = ""
            Case 97
                pnlMsg.Caption = ""
            Case 98
                pnlMsg.Caption = "Integração Ponto Mais: Informe o número do campo de usuário para identificar se o colaborador Registra Ponto."
            Case 99
                pnlMsg.Caption = "Integração Consiga Linx: Informe o código Token da API."
            Case 100
                pnlMsg.Caption = "Integração Consiga Linx: Informe o e-mail do responsável que será notificado quando o Humanus receber as parcelas do Consiga Linx."
            Case 101
                pnlMsg.Caption = "Integração Consiga Linx: Informe o código das rubricas que a empresa possui consignado (exceto Consiga Linx). Separe os códigos por vírgula. Por ex.: 1, 2, 3." & vbCrLf & vbCrLf
                pnlMsg.Text &= "Caso o colaborador possua alguma das rubricas em sua ficha financeira no mês anterior, o Consiga Linx será notificado que o colaborador já possui outro consignado contratado."
            Case 102
                ' Codes 102 to 111 assign the panel through its Text property rather than Caption.
                pnlMsg.Text = "Informe os tipos de pessoas a serem utilizados pela rotina deste indicador, separando por vírgula. Por ex.: HH, MM"
            Case 103
                pnlMsg.Text = "Informe os tipos de pessoas a serem utilizados pela rotina deste indicador, separando por vírgula. Por ex.: HH, MM"
            Case 104
                pnlMsg.Text = "Informe os tipos de afastamentos do sistema (até o código 50) a serem utilizados pela rotina deste indicador, separando por vírgula. Por ex.: 1, 2, 3."
                pnlMsg.Text &= vbCrLf & "Para informar um intervalo de afastamentos, utilize 'dois-pontos' entre o primeiro e o último afastamento do intervalo. Ex.: 1:10"
                pnlMsg.Text &= "(Afastamentos de 1 a 10), ou intercalando intervalos com afastamentos específicos. Ex.: 1:10,12,15 (Afastamentos de 1 a 10 + 12 e 15)."
            Case 105
                pnlMsg.Text = "Informe os tipos de pessoas a serem utilizados pela rotina deste indicador, separando por vírgula. Por ex.: HH, MM"
            Case 106
                pnlMsg.Text = "Informe o grupo de rubricas alvo dos gráficos utilizado pela rotina. (Somente um)"
            Case 107
                pnlMsg.Text = "Informe os subgrupos referente ao grupo de rubricas do parâmetro 106 a ser utilizado pela rotina."
            Case 108
                pnlMsg.Text = "Informe os tipos de pessoas a serem utilizados pela rotina deste indicador, separando por vírgula. Por ex.: HH, MM"
            Case 109
                pnlMsg.Text = "Informe o grupo de rubricas alvo dos gráficos utilizado pela rotina. (Somente um)" & vbCrLf &
                                "Absenteísmo = (Ausências / Carga Horária Planejada) * 100"
            Case 110
                pnlMsg.Text = "Informe o subgrupo de ausências, referente ao grupo de rubricas do parâmetro 109 a ser utilizado pela rotina. (Somente um)"
            Case 111
                pnlMsg.Text = "Informe o subgrupo de carga horária planejada, referente ao grupo de rubricas do parâmetro 109 a ser utilizado pela rotina. (Somente um)"
            ' Unknown numbers clear any help left over from the previous number.
            Case Else
                pnlMsg.Caption = ""
        End Select
    End Sub

End Class
