''' <summary>
''' Form that prints the result-centre register through a report manager. Form_Load creates the
''' manager, sets the preview title and sets up the toolbar. A toolbar click either unloads the form
''' or calls sImprime. sImprime logs on, filters the rows by the chosen option button, passes the
''' company name and code as formulas, picks the report file and runs the report, showing any
''' failure through oErr.
''' </summary>
Friend Class f77CentroResultadoImprime
    Inherits VBLibrary.VB6Form
    'Indica o formato do campo Lotacao
    Private Lotacformat As String = ""
    Private Lotacmask As String = ""
    'Declaração de variáveis
    Dim Report1 As New CRRelMgr80.CRGerenciadorRelatorios

    ''' <summary>
    ''' The array is built from optOpc_002, optOpc_000, optOpc_001, so Item(0) is optOpc_002,
    ''' Item(1) is optOpc_000 and Item(2) is optOpc_001.
    ''' </summary>
    Public optOpc As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        optOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optOpc_002, optOpc_000, optOpc_001})
        MyBase.ObjectIsInitializing = False
    End Sub

    Private Sub sImprime()
        On Error GoTo Trata_Erro

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        '== define o título da janela de Preview do ActiveReport
        CR_s77SetRPreviewDim(Report1, "Cadastro de Centros de Resultado")

        Report1.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)

        'INICIALIZAÇÃO DO RELATÓRIO

        '02/03/2004. Inconsistência no cálculo do centro de custo para a apuração contábil.
        'Todos os centros de resultado sem empresa devem aparecer para qualquer empresa


        If optOpc.Item(1).Value = True Then
            ' Keeps centres with no company, null or empty, plus those of company P_EmpCCusto.
            Report1.SelectionFormula = "IsNull({CENTRO_CUSTO.ccuCodEmpresa}) OR {CENTRO_CUSTO.ccuCodEmpresa} in ['" & P_EmpCCusto & "','']"
        ElseIf optOpc.Item(2).Value = True Then
            ' Keeps only centres with a null or empty company.
            Report1.SelectionFormula = "IsNull({CENTRO_CUSTO.ccuCodEmpresa}) OR {CENTRO_CUSTO.ccuCodEmpresa} in ['']"

        End If

        ' Single quotes are doubled so the company name stays inside the formula's string literal.
        Report1.SetFormula("NomEmpr= '" & Replace(HSIS.NomeEmpresa, "'", "''") & "'", 0)
        Report1.SetFormula("P_EmpCCusto= '" & P_EmpCCusto & "'", 1)

        ' With Item(0) chosen no selection formula is set here, and the rpcres report is used
        ' instead of rpcrcc.
        If optOpc.Item(0).Value = True Then
            Report1.ReportFileName = CR_f76MontaNomeExterno("rpcres", False, 0)
        Else
            Report1.ReportFileName = CR_f76MontaNomeExterno("rpcrcc", False, 0)
        End If

        ' A False result is shown with the report manager's own error code and message.
        If Not Report1.Action(1) Then
            Dim r77 As Short
            r77 = oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
        End If

TrataErroFin:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Trata_Erro:
        Dim c_Erro_GEN As Short
        c_Erro_GEN = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Impressão", 0)
        ' Resuming at TrataErroFin restores the default mouse pointer after an error.
        Resume TrataErroFin
    End Sub
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        ' Errors inside sImprime are handled there; this handler covers the rest of the click.
        On Error GoTo Trata_Erro_FIN


        Select Case button.Key
            Case "SAI" 'Se o botão pressionado foi 'Sai'
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub
            Case "IMPRIME" 'Se o botão pressionado foi 'Imprime'

                Call sImprime()

        End Select

' Reached both when the Select ends normally and after the error handler resumes.
Trata_Erro:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Trata_Erro_FIN:
        Dim r77 As Short
        r77 = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume Trata_Erro
    End Sub
    Private Sub Form_Load() Handles MyBase.Load
        'Centraliza o Form na Tela
        setaHelpContextID(Me)
        CR_s76CenterForm(Me)

        ' Replaces the instance created with the field, so each load starts with a new report
        ' manager.
        Report1 = New CRRelMgr80.CRGerenciadorRelatorios

        '== define o título da janela de Preview do ActiveReport
        CR_s77SetRPreviewDim(Report1, "Cadastro de Centros de Resultado")

        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("0000001")

    End Sub
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
    End Sub
End Class
