''' <summary>
''' A form that prints a report of rows from INDICE_FATOR, either unfiltered or filtered by one
''' indicator code and a date range. The caller sets the code and both dates through the write-only
''' properties before printing. The toolbar's "IMPRIME" key and cmdImprime_Click run the same
''' sequence: log on, build an optional selection formula, pass the company name, resolve the report
''' file and run it. Form_Load creates the report manager and sets up its preview, so it must run
''' before any print.
''' </summary>
Friend Class f77IndicEconCotacaoImprime
    Inherits VBLibrary.VB6Form
    Private Report1 As New CRRelMgr80.CRGerenciadorRelatorios
    ''' <summary>
    ''' These stay empty until the caller sets them, and CDate of an empty string raises an error
    ''' that the print handlers catch and display.
    ''' </summary>
    Private mCodInd As String = ""
    Private mDataI As String = ""
    Private mDataF As String = ""
    ''' <summary>
    ''' Index 1 turns on filtering by code and dates, and index 0 prints without any selection
    ''' formula.
    ''' </summary>
    Public optOpc As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        optOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optOpc_000, optOpc_001})
        MyBase.ObjectIsInitializing = False
    End Sub

    Public WriteOnly Property CodIndicador() As String
        Set(ByVal Value As String)
            mCodInd = Value
        End Set
    End Property

    Public WriteOnly Property DataInicio() As String
        Set(ByVal Value As String)
            mDataI = Value
        End Set
    End Property
    Public WriteOnly Property DataFinal() As String
        Set(ByVal Value As String)
            mDataF = Value
        End Set
    End Property

    Private Sub cmdImprime_Click()
        Dim mReturn As Short

        On Error GoTo cmdImprime_Click_Error

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        ' The formula is cleared first so a filter from an earlier filtered run is not reused when
        ' option 0 is chosen.
        Report1.SelectionFormula = ""
        Report1.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)
        If optOpc(1).Value = True Then
            ' Each date is split by CDate in the current culture into Year, Month and Day, giving
            ' "in Date(y,m,d) to Date(y,m,d)", an inclusive range on ifaDtInicVigencia.
            Report1.SelectionFormula = "{INDICE_FATOR.ifaCodIndicEconomico} = '" & mCodInd & "'and {INDICE_FATOR.ifaDtInicVigencia} in Date(" & CStr(Year(CDate(mDataI))) & "," & CStr(Month(CDate(mDataI))) & "," & CStr(Day(CDate(mDataI))) & ") to  Date(" & CStr(Year(CDate(mDataF))) & "," & CStr(Month(CDate(mDataF))) & "," & CStr(Day(CDate(mDataF))) & ")"


        End If
        ' Doubling single quotes keeps a company name that contains an apostrophe from ending the
        ' quoted literal early.
        Report1.SetFormula("NomEmpr= '" & Replace(HSIS.NomeEmpresa, "'", "''") & "'", 1)
        Report1.ReportFileName = CR_f76MontaNomeExterno("rpIdft", False, 0)
        ' A False result is a report-manager failure, shown with the manager's own code and
        ' message rather than through the runtime error handler.
        If Not Report1.Action(1) Then
            mReturn = oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
        End If

' Both the success path and the error path arrive here, so the hourglass set above is always
' reset.
cmdImprime_Click_Exit:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

cmdImprime_Click_Error:
        mReturn = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Impressão", 0)
        Resume cmdImprime_Click_Exit
    End Sub

    Private Sub cmdTelaOK_Click()
        VBLibrary.VB6Methods.Unload6(Me)
    End Sub

    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        Dim mReturn As Short
        Dim sKey As String

        On Error GoTo CRTBAR1_Clicado_Error
        sKey = button.Key
        Select Case sKey
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub

            ' This repeats cmdImprime_Click step for step, so any change to the filter or formulas
            ' must be made in both places.
            Case "IMPRIME"

                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

                Report1.SelectionFormula = ""
                Report1.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)
                If optOpc(1).Value = True Then
                    Report1.SelectionFormula = "{INDICE_FATOR.ifaCodIndicEconomico} = '" & mCodInd & "'and {INDICE_FATOR.ifaDtInicVigencia} in Date(" & CStr(Year(CDate(mDataI))) & "," & CStr(Month(CDate(mDataI))) & "," & CStr(Day(CDate(mDataI))) & ") to  Date(" & CStr(Year(CDate(mDataF))) & "," & CStr(Month(CDate(mDataF))) & "," & CStr(Day(CDate(mDataF))) & ")"
                End If
                Report1.SetFormula("NomEmpr= '" & Replace(HSIS.NomeEmpresa, "'", "''") & "'", 1)
                Report1.ReportFileName = CR_f76MontaNomeExterno("rpIdft", False, 0)
                If Not Report1.Action(1) Then
                    mReturn = oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
                End If


        End Select

CRTBAR1_Clicado_Exit:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

CRTBAR1_Clicado_Error:
        ' The dialog title here is "Operação", unlike "Impressão" in cmdImprime_Click.
        mReturn = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume CRTBAR1_Clicado_Exit
    End Sub


    Private Sub Form_Load() Handles MyBase.Load

        setaHelpContextID(Me)
        CR_s76CenterForm(Me)
        ' The manager is created again here, so the preview settings below apply to the instance
        ' that the print handlers use.
        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        CR_s77SetRPreviewDim(Report1, "Relação de Cotações")

        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("0000001")
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
    End Sub
End Class
