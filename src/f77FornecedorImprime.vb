Friend Class f77FornecedorImprime
    Inherits VBLibrary.VB6Form
    'Declaração de variáveis
    Dim Report1 As New CRRelMgr80.CRGerenciadorRelatorios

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
        optOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optOpc_000, optOpc_001})
        MyBase.ObjectIsInitializing = False
    End Sub

    Private Sub sImprime()
        On Error GoTo Trata_Erro

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        ' Report1 is reused across clicks, so the filter is built anew each time.
        Report1.SelectionFormula = ""
        Report1.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)

        ' "Emissão Geral" lists every supplier of the company; "Fornecedor Corrente" only the one
        ' picked in the list. Quotes are doubled so an apostrophe cannot end the literal.
        Report1.SelectionFormula = "{PRESTADOR_BENEFICIO.prsCodEmpresa} = '" & Replace(P_EmpPrest, "'", "''") & "'"
        If optOpc(1).Value = True Then
            Report1.SelectionFormula = Report1.SelectionFormula & " AND {PRESTADOR_BENEFICIO.prsCodPrestador} = '" & Replace(P_CAD.P_CodFornecedor, "'", "''") & "'"
        End If

        Report1.SetFormula("NomEmpr= '" & Replace(HSIS.NomeEmpresa, "'", "''") & "'", 0)

        Report1.ReportFileName = CR_f76MontaNomeExterno("rpcfor", False, 0)

        ' On failure the report manager's own error code and message are shown.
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
        Resume TrataErroFin
    End Sub

    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo Trata_Erro_FIN

        Select Case button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub
            Case "IMPRIME"
                Call sImprime()
        End Select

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

        Report1 = New CRRelMgr80.CRGerenciadorRelatorios

        '== define o título da janela de Preview
        CR_s77SetRPreviewDim(Report1, "Cadastro de Fornecedores")

        ' "Fornecedor Corrente" is offered only when a supplier is picked in the list.
        If Trim(P_CAD.P_CodFornecedor) = "" Then
            optOpc(1).Enabled = False
        Else
            optOpc(1).Text = "Fornecedor Corrente: " & P_CAD.P_CodFornecedor
        End If

        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("0000001")

    End Sub
End Class
