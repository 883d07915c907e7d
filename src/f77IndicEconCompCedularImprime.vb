Option Explicit On

''' <summary>
''' Print dialog for the economic-indicator report. A toolbar click either closes the form or, for
''' "IMPRIME", logs on, optionally filters by the code passed through CodIndicador, and runs the
''' report.
''' </summary>
Friend Class f77IndicEconCompCedularImprime
    Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' Form_Load replaces this instance before applying preview settings, so the object created
    ''' here is discarded. Every print click then reuses the same manager.
    ''' </summary>
    Private Report1 As New CRRelMgr80.CRGerenciadorRelatorios
    ''' <summary>
    ''' Holds the code the caller sets through CodIndicador. It is read only when optOpc(1) is
    ''' selected.
    ''' </summary>
    Private mCodInd As String = ""
    Public optOpc As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)

    Public WriteOnly Property CodIndicador() As String
        Set(ByVal value As String)
            mCodInd = value
        End Set
    End Property

    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo Trata_Erro
        Select Case button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub
            Case "IMPRIME"
                Dim Erro As Short
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                ' Clearing the formula first stops a filter left from an earlier print from
                ' carrying over when the other option is chosen.
                Report1.SelectionFormula = ""
                Report1.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)
                ' Index 1 narrows the report to the single indicator, and any other choice prints
                ' every row.
                If optOpc(1).Value = True Then
                    ' Single quotes are doubled so a quote inside the code cannot end the
                    ' formula's string literal.
                    Report1.SelectionFormula = "{COMPOSICAO_CEDULAR.cceCodIndicEconomico} = '" & Replace(mCodInd, "'", "''") & "'"
                End If
                ' The company name gets the same doubling of quotes.
                Report1.SetFormula("NomEmpr= '" & Replace(CR77LibLogin.HSIS.NomeEmpresa, "'", "''") & "'", 1)
                Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rpcpce", False, 0)
                ' A False result from Action(1) shows the manager's own error code and message,
                ' not an exception.
                If Not Report1.Action(1) Then
                    Erro = CShort(CR77Lib.oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0))
                End If

        End Select
' The IMPRIME case falls through to here, while SAI leaves earlier because the form is already
' unloaded.
Fim:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
Trata_Erro:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        ' Resuming at Fim puts the pointer back to default after any error.
        Resume Fim
    End Sub

    Private Sub Form_Load() Handles Me.Load
        CR77Lib.setaHelpContextID(Me)
        CR77LibView.CR_s76CenterForm(Me)
        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        CR77LibRelats.CR_s77SetRPreviewDim(Report1, "Composição Cedular")
        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("0000001")
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles Me.Unload
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        optOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optOpc_000, optOpc_001})
        Me.ObjectIsInitializing = False
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

End Class
