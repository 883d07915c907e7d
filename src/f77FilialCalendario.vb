' Edits one branch's holiday calendar a month at a time, and can also generate holiday records
' over a range of years. The caller sets CodEmpresa, NroFilial and DescFilial, then Form_Load
' builds the grid and colours and shows the current month through smostragrid. smostragrid gives
' each day one grid row, then reads stored occurrences through oHorarCal and marks type 2 as FER
' and type 3 as PFA. Marking a day recolours the calendar with MarcaCal and saves the month with
' sGravaGrid, which deletes the month's range and saves again each marked row. cmdGeraCalendario
' saves the dates collected in List1 as type 2, after first wiping the year range if asked to.
Option Strict Off
Option Explicit On

Imports VBLibrary
Friend Class f77FilialCalendario
	Inherits VBLibrary.VB6Form
    ''' <summary>
    ''' Single data object used for every read, save, delete and colour call. After each call its
    ''' Retorno is checked: in the save paths any nonzero value stops the work, and in the
    ''' MontaSet/LeProximo loop zero means a record is current.
    ''' </summary>
    Dim oHorarCal As New o77FilialCalendario
	''' <summary>
	''' PMonth and PYear hold the month shown in the grid and calendar. The navigation handlers and
	''' the date-range fields are rebuilt from them.
	''' </summary>
	Dim PMonth As Short
	Dim PYear As Short
	''' <summary>
	''' Day used when building a date for a new month or year. Form_Load fixes it at 1, so the built
	''' date is valid in any month, for example 01/02/2025.
	''' </summary>
	Dim DiaCorr As Short
	Dim lfCancela As Boolean
	''' <summary>
	''' True only while Form_Load sets up the calendar, so that CRCalendar1_Change does not reload
	''' the grid in the middle of setup.
	''' </summary>
	Dim lfLoading As Boolean
	Dim MesAnt As Short 'MFxx - 10.249
	Dim AnoAnt As Short 'MFxx - 10.249
	''' <summary>
	''' Raised by cmdDiaOk only while its save runs, and cleared on every exit of sGravaGrid.
	''' QueryUnload and Unload use it to decide whether unsaved marks must be written.
	''' </summary>
	Dim lfAlterou As Boolean 'MFxx - 10.332
	''' <summary>
	''' Number of days in the shown month, taken from CRCalendar1. It sets the grid row count, which
	''' is one header row plus one row per day.
	''' </summary>
	Dim DiasNoMes As Short
    Dim lsUsrPrivInd As String = ""
    ''' <summary>
    ''' Index of the day-type colour label last clicked. L_Click applies the chosen palette colour
    ''' to this index.
    ''' </summary>
    Dim liTipoDia As Short
    Dim liTabAtiva As Short
    Dim lItemIdx As Integer
    Dim IdGrupoHorarioPrincipal As Short 'MFxx - 10.812
    Dim IdGrupoPrincAlterado As Boolean = False 'MFxx - 10.812

    ''' <summary>
    ''' Company code, branch number and branch description come in through the write-only properties
    ''' below. They must be set before the form loads, because Form_Load shows the branch on the
    ''' status bar and every data call sends company and branch.
    ''' </summary>
    Dim mEmpresa As String = ""
    Dim mFilial As Short
    Dim dFilial As String = ""

    ''' <summary>
    ''' Write-only input set by the opener. It is stored in mFilial and sent with every oHorarCal
    ''' call.
    ''' </summary>
    Public WriteOnly Property NroFilial() As Short
        Set(ByVal Value As Short)
            mFilial = Value
        End Set
    End Property

    Public WriteOnly Property DescFilial() As String
        Set(ByVal Value As String)
            dFilial = Value
        End Set
    End Property

    Public WriteOnly Property CodEmpresa() As String
        Set(ByVal Value As String)
            mEmpresa = Value
        End Set
    End Property

    ''' <summary>
    ''' Adds one holiday date to List1 for later generation. The entry must be a valid date whose
    ''' year lies between txAnoInicial and txAnoFinal. If not, error 22 is shown and nothing is
    ''' added.
    ''' </summary>
    Private Sub cmdAdd_Click() Handles cmdAdd.Click
        Dim lNumero As Short
        Dim lsConta As Object = Nothing
        If Not VB6Methods.IsDate6(txeDataFeriado.FormattedText) Then
            lNumero = oErr.CR_ExibeErros(22, "", 16, "Inclusão de Data", 1)
            Exit Sub
        Else
            lsConta = txeDataFeriado.FormattedText
            If Year(lsConta) < Val(txAnoInicial.Text) Or Year(lsConta) > Val(txAnoFinal.Text) Then
                lNumero = oErr.CR_ExibeErros(22, "", 16, "Inclusão de Data", 1)
                Exit Sub
            End If
            ' Dates are stored as yyyy/mm/dd, so 25/12/2024 becomes 2024/12/25. cmdGeraCalendario
            ' depends on this layout to cut out the day (Mid 9,2) and the month (Mid 6,2). A
            ' duplicate is skipped without a message, and the input stays filled.
            If fJaExiste(VB6Methods.Format6(lsConta, "yyyy/mm/dd", 0, 0)) = False Then
                List1.AddItem(VB6Methods.Format6(lsConta, "yyyy/mm/dd", 0, 0), -1)
                List1.Refresh()
                txeDataFeriado.Text = ""
                txeDataFeriado.SetFocus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Linear scan of List1 that compares each entry with pData, which is already in yyyy/mm/dd
    ''' form. Returns True at the first exact match.
    ''' </summary>
    Private Function fJaExiste(ByVal pData As Object) As Boolean
        On Error Resume Next

        Dim liI As Short

        fJaExiste = False

        For liI = 0 To List1.ListCount - 1
            If List1.List(liI) = pData Then
                fJaExiste = True
                Exit For
            End If
        Next liI

    End Function
    Private Sub cmdCorSai_Click() Handles cmdCorSai.Click
        frCores.Visible = False
    End Sub

    ''' <summary>
    ''' Writes the holiday records for the List1 dates. Both years must be numeric and the final
    ''' year must not come before the initial one; otherwise message 168 or 703 is shown and focus
    ''' returns to the field at fault.
    ''' </summary>
    Private Sub cmdGeraCalendario_Click() Handles cmdGeraCalendario.Click
        On Error GoTo Err_cmdGeraCalendario_Click
        Dim LIni As Object = Nothing
        Dim LFim As Object = Nothing
        Dim dtData As Object = Nothing
        Dim lNumero As Short
        Dim liD As Short
        Dim liC As Short
        Dim liAno As Short
        Dim liPerc As Double

        If Not VB6Methods.IsNumeric6(txAnoInicial.Text) Then
            lNumero = oErr.CR_ExibeErros(168, "", 16, "Crítica", 1)
            txAnoInicial.SetFocus()
            Exit Sub
        End If
        If Not VB6Methods.IsNumeric6(txAnoFinal.Text) Then
            lNumero = oErr.CR_ExibeErros(168, "", 16, "Crítica", 1)
            txAnoFinal.SetFocus()
            Exit Sub
        End If
        If (CDbl(txAnoFinal.Text) - CDbl(txAnoInicial.Text)) < 0 Then
            lNumero = oErr.CR_ExibeErros(703, "", 16, "Crítica", 1)
            txAnoInicial.SetFocus()
            Exit Sub
        End If
        liAno = CDbl(txAnoFinal.Text) - CDbl(txAnoInicial.Text) + 1
        liPerc = 100 / (liAno * 365) 'sempre para Ano com 365 dias.

        ' With the clear option set, every record from 01/01 of the initial year to 31/12 of the
        ' final year is deleted first. For 2024 to 2025 that is 01/01/2024 through 31/12/2025.
        If chkLimpaCalendario.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
            With oHorarCal
                .CodEmpresa = mEmpresa
                .NroFilial = mFilial
                LIni = "01/01/" & txAnoInicial.Text
                LFim = "31/12/" & txAnoFinal.Text
                .Exclui(LIni, LFim)
            End With
        End If

        If List1.ListCount > 0 Then
            ' Progress is measured per list entry. With 4 entries liPerc is 25, and liC takes the
            ' values 0, 25, 50 and 75 as each entry finishes; the bar is reset to 0 after the
            ' loop.
            liPerc = 100 / (List1.ListCount)
            ProgBar.Value = 0
            For liD = 0 To List1.ListCount - 1

                ' With the all-years option set, the stored day and month are repeated for each
                ' year of the range. For example, 2024/12/25 with the range 2024–2026 saves
                ' 25/12/2024, 25/12/2025 and 25/12/2026. liAno is reused here as the loop year.
                If chkFerTodoInter.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
                    For liAno = CShort(txAnoInicial.Text) To CShort(txAnoFinal.Text)
                        dtData = VB6Methods.Format6(Mid(List1.List(liD), 9, 2) & "/" & Mid(List1.List(liD), 6, 2) & "/" & liAno, "dd/mm/yyyy", 0, 0)
                        With oHorarCal
                            .CodEmpresa = mEmpresa
                            .NroFilial = mFilial
                            .Data = dtData
                            .TipoOcorrencia = 2
                            Call .Salva()
                            ' A nonzero Retorno from Salva ends the whole generation at once. The
                            ' audit entry is not written and the progress bar keeps its current
                            ' value.
                            If .Retorno Then
                                Exit Sub
                            End If
                        End With
                    Next
                Else
                    ' Without the all-years option, only the listed date itself is saved,
                    ' reformatted from yyyy/mm/dd to dd/mm/yyyy.
                    dtData = VB6Methods.Format6(List1.List(liD), "dd/mm/yyyy", 0, 0)
                    With oHorarCal
                        .CodEmpresa = mEmpresa
                        .NroFilial = mFilial
                        .Data = dtData
                        .TipoOcorrencia = 2
                        Call .Salva()
                        If .Retorno Then
                            Exit Sub
                        End If
                    End With
                End If


                liC = liD * liPerc

                If liC > 100 Then
                    liC = 100
                End If

                ProgBar.Value = liC

                VB6Methods.DoEvents6()
            Next

        End If

        ' Audit entry written only after every list entry has been saved.
        Call oAudit.CR_Registra("Calendário/Geração Automática/Nro:" & mFilial)

        ProgBar.Value = 0
L_FIM:
        Exit Sub
Err_cmdGeraCalendario_Click:
        lNumero = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Geração do Calendário", 0)
        Resume L_FIM
    End Sub

    ''' <summary>
    ''' cmdTira is enabled by List1_Click and disabled again after each removal, so it normally acts
    ''' on an item the user has just selected.
    ''' </summary>
    Private Sub cmdTira_Click() Handles cmdTira.Click
        If List1.ListCount = 0 Then Exit Sub
        List1.RemoveItem(List1.ListIndex)
        cmdTira.Enabled = False
    End Sub

    ''' <summary>
    ''' Runs when the user picks a date in the calendar control. It copies the month and year into
    ''' PMonth and PYear, updates the weekday label, sets the month's first and last dates in the
    ''' range fields, and reloads the grid.
    ''' </summary>
    Private Sub CRCalendar1_Change() Handles CRCalendar1.Change
        If Not lfLoading Then
            PMonth = CRCalendar1.Mes
            PYear = CRCalendar1.Ano
            txAno.Text = CStr(PYear)
            txMes.Text = CStr(PMonth)
            Label6.Caption = oLib.CR_fDiaDaSemana(VB6Support.Weekday6(CDate(CRCalendar1.Data), 1))
            DiasNoMes = CRCalendar1.DiasNoMes
            txeDataInicio.Text = "01/" & VB6Methods.Format6(PMonth, "0#", 0, 0) & "/" & PYear
            txeDataFinal.Text = DiasNoMes & "/" & VB6Methods.Format6(PMonth, "0#", 0, 0) & "/" & PYear
            Call smostragrid()
        End If
    End Sub

    Private Sub CRCalendar1_TrapErro(ByVal CodErro As Integer, ByVal Descricao As String) Handles CRCalendar1.TrapErro
        Call oErr.CR_TrataErros(CodErro, Descricao, 16, "Calendário")
    End Sub

    ''' <summary>
    ''' Sets or clears the FER/PFA mark for the day selected in the calendar. Nothing happens if the
    ''' privilege check returns 0.
    ''' </summary>
    Private Sub cmdDiaOk_Click() Handles cmdDiaOk.Click
        If CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.msTraduz, 0) = 0 Then
            Exit Sub
        End If
        ' The flag is raised only while the save runs. sGravaGrid clears it on every exit path, so
        ' a failed save is not retried on unload.
        lfAlterou = True 'MFxx - 10.332
        ' Grid row i holds day i of the month, so the calendar's day number selects the row
        ' directly.
        grCot.Row = Day(CDate(CRCalendar1.Data))
        grCot.Col = 1
        grCot.ColAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
        ' Option 1 marks a holiday (FER) and option 3 marks PFA. Any other option clears the cell,
        ' and the day is then not saved.
        If optRep(1).Value Then
            grCot.Text = "FER"
        ElseIf optRep(3).Value Then
            grCot.Text = "PFA"
        Else
            grCot.Text = ""
        End If
        Call MarcaCal()
        ' The whole shown month is saved again, not only the changed day.
        Call sGravaGrid() 'MFxx - 10.332
        lfAlterou = False 'MFxx - 10.332
    End Sub

    Private Sub cmdSP1Dir_Click() Handles cmdSP1Dir.Click

        ' Moves forward one month, wrapping December to January of the next year. For example,
        ' 12/2024 becomes 1/2025, and the calendar is set to 01/01/2025 because DiaCorr is 1.
        PMonth = PMonth + 1
        If PMonth > 12 Then
            PMonth = 1
            PYear = PYear + 1
        End If
        txMes.Text = CStr(PMonth)
        txAno.Text = CStr(PYear)
        CRCalendar1.Data = VB6Methods.Format6(DiaCorr & "/" & PMonth & "/" & PYear, "dd/mm/yyyy", 0, 0)
        CRCalendar1.Refresh()
        DiasNoMes = CRCalendar1.DiasNoMes
        txeDataInicio.Text = "01/" & VB6Methods.Format6(PMonth, "0#", 0, 0) & "/" & PYear
        txeDataFinal.Text = DiasNoMes & "/" & VB6Methods.Format6(PMonth, "0#", 0, 0) & "/" & PYear
        Call smostragrid()
    End Sub

    Private Sub cmdSp1Esq_Click() Handles cmdSp1Esq.Click

        ' Moves back one month, wrapping January to December of the previous year. For example,
        ' 1/2025 becomes 12/2024.
        PMonth = PMonth - 1
        If PMonth < 1 Then
            PMonth = 12
            PYear = PYear - 1
        End If
        txMes.Text = CStr(PMonth)
        txAno.Text = CStr(PYear)
        CRCalendar1.Data = VB6Methods.Format6(DiaCorr & "/" & PMonth & "/" & PYear, "dd/mm/yyyy", 0, 0)
        CRCalendar1.Refresh()
        DiasNoMes = CRCalendar1.DiasNoMes
        txeDataInicio.Text = "01/" & VB6Methods.Format6(PMonth, "0#", 0, 0) & "/" & PYear
        txeDataFinal.Text = DiasNoMes & "/" & VB6Methods.Format6(PMonth, "0#", 0, 0) & "/" & PYear
        Call smostragrid()
    End Sub

    Private Sub cmdSP2Dir_Click() Handles cmdSP2Dir.Click

        ' Moves forward one year and keeps the month. The day count is read again because February
        ' changes length between years.
        PYear = PYear + 1
        txAno.Text = CStr(PYear)
        CRCalendar1.Data = VB6Methods.Format6(DiaCorr & "/" & PMonth & "/" & PYear, "dd/mm/yyyy", 0, 0)
        CRCalendar1.Refresh()
        DiasNoMes = CRCalendar1.DiasNoMes
        txeDataInicio.Text = "01/" & VB6Methods.Format6(PMonth, "0#", 0, 0) & "/" & PYear
        txeDataFinal.Text = DiasNoMes & "/" & VB6Methods.Format6(PMonth, "0#", 0, 0) & "/" & PYear
        Call smostragrid()
    End Sub

    Private Sub cmdSP2Esq_Click() Handles cmdSP2Esq.Click

        ' Moves back one year and keeps the month. The range fields and the grid are rebuilt as in
        ' the other navigation handlers.
        PYear = PYear - 1
        txAno.Text = CStr(PYear)
        CRCalendar1.Data = VB6Methods.Format6(DiaCorr & "/" & PMonth & "/" & PYear, "dd/mm/yyyy", 0, 0)
        CRCalendar1.Refresh()
        DiasNoMes = CRCalendar1.DiasNoMes
        txeDataInicio.Text = "01/" & VB6Methods.Format6(PMonth, "0#", 0, 0) & "/" & PYear
        txeDataFinal.Text = DiasNoMes & "/" & VB6Methods.Format6(PMonth, "0#", 0, 0) & "/" & PYear
        Call smostragrid()
    End Sub

    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo Err_CRTBAR1_Clicado
        Dim lNumero As Short
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        ' Only the SAI and CANCELA buttons act, and both unload the form, which goes through
        ' QueryUnload and Unload. Any other key just restores the mouse pointer.
        Select Case Button.Key
            Case "SAI"
                VB6Methods.Unload6(Me)
                Exit Sub
            Case "CANCELA"
                lfCancela = True
                VB6Methods.Unload6(Me)
                Exit Sub
        End Select
L_Sai:
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
Err_CRTBAR1_Clicado:
        lNumero = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela", 0)
        Resume L_Sai
    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        Dim i As Short

        setaHelpContextID(Me)

        On Error Resume Next

        Icon = FMDI.Icon
        CR_s76CenterForm(Me)
        liTabAtiva = 0
        IdGrupoHorarioPrincipal = 0 'MFxx - 10.812
        IdGrupoPrincAlterado = False 'MFxx - 10.812

        ' The database connection is given to oHorarCal before any colour or calendar data is read
        ' through it.
        With oHorarCal
            .BDConexao = HSIS.BDConexao
            .BDClasse = HSIS.BDClasse
        End With

        CRTBAR1.CR_SetBarra("0000000")

        stBar.Width = Width / 15 - 1

        stBar.Panels.Item(1).Text = mFilial
        stBar.Panels.Item(2).Text = dFilial


        With grCot
            .Cols = 2
            .Rows = .Height / 285
            .FixedAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
            .FixedAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
            .ColWidth(0) = 1250
            .ColWidth(1) = .Width - 1535
            .Row = 0
            .Col = 0
            .Text = "Data"
            .Col = 1
            .Text = "Tipo"
        End With

        ' Fills the 16 palette labels with the QBColor colours 0–15. L_Click copies these colours
        ' to the day types.
        For i = 0 To 15
            L(i).Caption = ""
            L(i).BackColor = VB6Support.FromOleColor6(QBColor(i))
        Next

        ' Day-type colours are loaded before smostragrid runs, because that routine paints days
        ' with lblCor(1), lblCor(2) and lblCor(3).
        Call sBuscaCores()
        optRep(1).Value = True

        ' Set before Dia, Mes and Ano are assigned, so that any Change event raised by the control
        ' is ignored. The grid is then loaded once, explicitly, below.
        lfLoading = True

        PMonth = Month(Today)
        PYear = Year(Today)
        DiaCorr = 1

        CRCalendar1.Dia = DiaCorr
        CRCalendar1.Mes = PMonth
        CRCalendar1.Ano = PYear
        txAno.Text = CStr(PYear)
        txMes.Text = CStr(PMonth)
        DiasNoMes = CRCalendar1.DiasNoMes
        txeDataInicio.Text = "01/" & VB6Methods.Format6(PMonth, "0#", 0, 0) & "/" & PYear
        txeDataFinal.Text = DiasNoMes & "/" & VB6Methods.Format6(PMonth, "0#", 0, 0) & "/" & PYear
        Label6.Caption = oLib.CR_fDiaDaSemana(VB6Support.Weekday6(CDate(CRCalendar1.Data), 1))
        'MFxx - 10.249
        MesAnt = 0
        AnoAnt = 0
        'MFxx - 10.249

        Call smostragrid()

        'MFxx - 10.332
        lfAlterou = False
        'MFxx - 10.332
        lfCancela = False
        lfLoading = False
    End Sub

    ''' <summary>
    ''' When marks are still pending, the user confirms with message 702. A No answer clears the
    ''' flag, so Unload discards the marks instead of saving them.
    ''' </summary>
    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
        If lfAlterou Then
            If oErr.CR_ExibeErros(702, "", 36, "Confirmação", 1) = MsgBoxResult.No Then
                lfAlterou = False
            End If
        End If


    End Sub

    ''' <summary>
    ''' Saves the grid on close only if the flag is still set. Errors are ignored so that the form
    ''' can always close.
    ''' </summary>
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        On Error Resume Next

        'MFxx - 10.332
        If lfAlterou Then
            Call sGravaGrid()
        End If
        'MFxx - 10.332
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Recolours every day of the calendar from the grid text: FER uses the lblCor(1) colour, PFA
    ''' uses lblCor(3), and any other text uses the normal colour lblCor(2).
    ''' </summary>
    Private Sub MarcaCal()
        Dim i As Short
        For i = 1 To grCot.Rows - 1
            grCot.Row = i
            grCot.Col = 1
            If grCot.Text = "FER" Then
                CRCalendar1.MarcaCor(i) = VB6Support.ToOleColor6(lblCor(1).BackColor)
            ElseIf grCot.Text = "PFA" Then
                CRCalendar1.MarcaCor(i) = VB6Support.ToOleColor6(lblCor(3).BackColor)
            Else
                CRCalendar1.MarcaCor(i) = VB6Support.ToOleColor6(lblCor(2).BackColor)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Saves the shown month by delete-then-rewrite. The range from txeDataInicio to txeDataFinal
    ''' is deleted first, then one record is saved for each FER (type 2) or PFA (type 3) row.
    ''' Unmarked rows simply stay deleted.
    ''' </summary>
    Private Sub sGravaGrid()
        On Error GoTo L_Err
        Dim Data As Object = Nothing
        Dim Tipo As Short
        Dim iCont As Short


        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        With oHorarCal
            .CodEmpresa = mEmpresa
            .NroFilial = mFilial
            Call .Exclui(txeDataInicio.FormattedText, txeDataFinal.FormattedText)
            ' If the delete fails, nothing is saved again. If a save fails later, the rows already
            ' saved remain and no audit entry is written.
            If .Retorno <> 0 Then 'MFxx - 10.332
                GoTo L_Sai
            End If

            For iCont = 1 To grCot.Rows - 1
                grCot.Row = iCont
                grCot.Col = 0
                Data = grCot.Text
                grCot.Col = 1
                If Trim(grCot.Text) = "FER" Then
                    Tipo = 2
                ElseIf Trim(grCot.Text) = "PFA" Then
                    Tipo = 3
                Else
                    Tipo = 0
                End If
                ' Tipo is 0 for unmarked rows, and only nonzero types are saved.
                If Tipo Then
                    .CodEmpresa = mEmpresa
                    .NroFilial = mFilial
                    .Data = Data
                    .TipoOcorrencia = Tipo
                    Call .Salva()
                    If .Retorno Then
                        GoTo L_Sai
                    End If
                End If
                VB6Methods.DoEvents6()
            Next
            Call oAudit.CR_Registra("Marcação do Calendário alterada/Grupo: " & mFilial) 'MFxx - 10.340
        End With
L_Sai:
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        lfAlterou = False
        Exit Sub
L_Err:
        Tipo = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Atualização", 0)
        Resume L_Sai
    End Sub

    ''' <summary>
    ''' Loads the colours for day types 0–5 into lblCor. Errors are skipped, so a colour that cannot
    ''' be read leaves that label's colour as it was.
    ''' </summary>
    Private Sub sBuscaCores()
        On Error Resume Next
        Dim liI As Short


        For liI = 0 To 5
            With oHorarCal
                lblCor(liI).BackColor = VB6Support.FromOleColor6(.GetCorDia(liI))
            End With
            VB6Methods.DoEvents6()
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds the grid for PMonth/PYear and reads the stored occurrences for the month. Redraw is
    ''' turned off while the grid is filled and turned back on at L_Sai on every path.
    ''' </summary>
    Private Sub smostragrid()
        On Error GoTo L_Err
        Dim i As Short
        Dim liAux As Short
        Dim lNumero As Short

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        With oHorarCal
            .BDConexao = HSIS.BDConexao
            .BDClasse = HSIS.BDClasse
            grCot.Redraw = False
            With grCot
                ' Shrinking the grid to the header row first discards the previous month's cells,
                ' so old FER/PFA text cannot carry over into the new month.
                .Rows = 1
                .Rows = DiasNoMes + 1
                For i = 1 To DiasNoMes
                    grCot.Row = i
                    grCot.Col = 0
                    grCot.ColAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
                    grCot.Text = VB6Methods.Format6(i & "/" & PMonth & "/" & PYear, "dd/mm/yyyy", 0, 0)
                    ' Every day starts with the normal colour, and stored occurrences then paint
                    ' over it.
                    CRCalendar1.MarcaCor(i) = VB6Support.ToOleColor6(lblCor(2).BackColor)
                    VB6Methods.DoEvents6()
                Next
                'Begin MFxx - 10.249
                MesAnt = PMonth
                AnoAnt = PYear


                With oHorarCal
                    .CodEmpresa = mEmpresa
                    .NroFilial = mFilial
                    ' The range comes from txeDataInicio and txeDataFinal, so callers must update
                    ' those fields before calling this routine.
                    .MontaSet((txeDataInicio.FormattedText), (txeDataFinal.FormattedText))
                    If .Retorno <> 0 Then
                        GoTo L_Sai
                    End If

                    i = 1

                    ' Reads records until Retorno becomes nonzero. Each record is placed by its
                    ' day number: for example, 15/03/2024 with type 2 puts FER in row 15 and uses
                    ' the holiday colour. Types other than 2 and 3 leave the row blank.
                    While .Retorno = 0

                        liAux = Day(CDate(.Data))
                        grCot.Row = liAux
                        grCot.Col = 1
                        grCot.ColAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
                        Select Case .TipoOcorrencia
                            Case 2
                                grCot.Text = "FER"
                                CRCalendar1.MarcaCor(liAux) = VB6Support.ToOleColor6(lblCor(1).BackColor)
                            Case 3
                                grCot.Text = "PFA"
                                CRCalendar1.MarcaCor(liAux) = VB6Support.ToOleColor6(lblCor(3).BackColor)
                        End Select
                        .LeProximo()
                        VB6Methods.DoEvents6()
                    End While

                End With

            End With

        End With
        'End MFxx - 10.249
L_Sai:
        grCot.Redraw = True
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
L_Err:
        lNumero = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela", 0)
        Resume L_Sai
    End Sub

    ''' <summary>
    ''' Applies the clicked palette colour to the day type chosen in lblCor_Click, stores it through
    ''' SetCorDia, hides the palette and repaints the calendar. lblCor_Click must run first to set
    ''' liTipoDia.
    ''' </summary>
    Private Sub L_Click(ByRef Index As Short)
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        lblCor(liTipoDia).BackColor = L(Index).BackColor
        Call oHorarCal.SetCorDia(liTipoDia, VB6Support.ToOleColor6(L(Index).BackColor))
        frCores.Visible = False
        Call MarcaCal()
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Remembers which day type is being recoloured and shows the palette frame on top of the other
    ''' controls.
    ''' </summary>
    Private Sub lblCor_Click(ByRef Index As Short)
        liTipoDia = Index
        frCores.Visible = True
        frCores.ZOrder(0)
    End Sub

    Private Sub List1_Click() Handles List1.Click
        If List1.ListCount = 0 Then Exit Sub
        cmdTira.Enabled = True
    End Sub

    Private Sub SSTab1_Click(ByRef PreviousTab As Short) Handles SSTab1.Click
        ' Refreshes the calendar whenever the first tab is shown.
        If SSTab1.Tab = 0 Then
            CRCalendar1.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' On Enter, a numeric year replaces PYear and moves the calendar to that year with the same
    ''' month. Non-numeric text shows message 22 and changes nothing.
    ''' </summary>
    Private Sub txAno_KeyPress(ByRef KeyAscii As Short) Handles txAno.KeyPress
        If KeyAscii = 13 Then
            If VB6Methods.IsNumeric6(txAno.Text) Then
                PYear = CShort(txAno.Text)
                CRCalendar1.Data = VB6Methods.Format6(DiaCorr & "/" & PMonth & "/" & PYear, "dd/mm/yyyy", 0, 0)
                CRCalendar1.Refresh()
            Else
                oErr.CR_Msg(22, 16, "Calendário")
            End If
        End If
    End Sub

    ''' <summary>
    ''' The Add button is enabled only while the date field holds a value.
    ''' </summary>
    Private Sub txeDataFeriado_Change() Handles txeDataFeriado.Change
        'MFxx - 10.812
        If CRLib80.CRBiblioteca.GetTextBoxValue(txeDataFeriado) = "" Then
            cmdAdd.Enabled = False
        Else
            cmdAdd.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Selects the first ten characters, which is the whole dd/mm/yyyy value, so that typing
    ''' replaces the previous date.
    ''' </summary>
    Private Sub txeDataFeriado_GotFocus() Handles txeDataFeriado.GotFocus
        txeDataFeriado.SelStart = 0
        txeDataFeriado.SelLength = 10
    End Sub

    Private Sub txeDataFeriado_KeyPress(ByRef KeyAscii As Short) Handles txeDataFeriado.KeyPress
        ' Enter in the date field works the same as clicking Add.
        If KeyAscii = 13 Then
            Call cmdAdd_Click()
        End If
    End Sub

    ''' <summary>
    ''' On Enter, a numeric month replaces PMonth and moves the calendar to that month in the
    ''' current year. Non-numeric text shows message 22.
    ''' </summary>
    Private Sub txMes_KeyPress(ByRef KeyAscii As Short) Handles txMes.KeyPress
        If KeyAscii = 13 Then
            If VB6Methods.IsNumeric6(txMes.Text) Then
                PMonth = CShort(txMes.Text)
                CRCalendar1.Data = VB6Methods.Format6(DiaCorr & "/" & PMonth & "/" & PYear, "dd/mm/yyyy", 0, 0)
                CRCalendar1.Refresh()
            Else
                oErr.CR_Msg(22, 16, "Calendário")
            End If
        End If
    End Sub
End Class
