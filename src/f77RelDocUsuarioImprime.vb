''' <summary>
''' Prints the user documents report through one report manager that the form keeps and reuses.
''' Form_Load sets up the preview and toolbar, and enables the second option only when a current
''' document identifier exists. The toolbar's IMPRIME button logs on, sets the selection and
''' company-name formulas, names the report file and runs the report. SAI unloads the form.
''' </summary>
Friend Class f77RelDocUsuarioImprime
    Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' Form_Load replaces this instance, so printing uses the one configured there.
    ''' </summary>
    Dim Report1 As New CRRelMgr80.CRGerenciadorRelatorios
    ''' <summary>
    ''' Selecting index 1 limits the report to P_rlhCodIdent; otherwise the selection formula stays
    ''' empty.
    ''' </summary>
    Public optOpc As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        optOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optOpc_000, optOpc_001})
        Me.ObjectIsInitializing = False
    End Sub

    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo L3
        Select Case button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
            Case "IMPRIME"

                ' 11 is the VB6 hourglass pointer, and L2 sets it back to 0.
                Me.MousePointer = 11
                Report1.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)
                ' Cleared on every print because Report1 is reused, so a filter from an earlier
                ' "Corrente" print would otherwise remain.
                Report1.SelectionFormula = ""
                If optOpc(1).Value Then
                    Report1.SelectionFormula = "{RELDOC_HEADER.rlhCodIdent} = '" & P_CAD.P_rlhCodIdent & "'"
                End If

                ' Doubling single quotes keeps a name like D'Ouro inside the formula's quoted
                ' literal.
                Report1.SetFormula("NomEmpr= '" & Replace(HSIS.NomeEmpresa, "'", "''") & "'", 1)
                Report1.ReportFileName = CR_f76MontaNomeExterno("rpRlDc", False, 0)
                If Not Report1.Action(1) Then oErr.CR_ExibeErros((Report1.CodErro), (Report1.MsgErro), 16, "Impressão", 0)

        End Select

L2:
        Me.MousePointer = 0
        Exit Sub
L3:
        oErr.CR_ExibeErros((Err.Number), (Err.Description), 16, "Operação", 0)
        ' Resuming at L2 restores the mouse pointer after any error.
        Resume L2
    End Sub
    Private Sub Form_Load() Handles MyBase.Load
        Call setaHelpContextID(Me)
        Call CR_s76CenterForm(Me)
        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        Call CR_s77SetRPreviewDim(Report1, "Documentos do Usuário")

        CRTBAR1.CR_MostraTitulo((HSIS.MostraTituloTBar))
        CRTBAR1.CR_SetBarra("0000001")

        ' "Corrente" filters on P_rlhCodIdent, so it stays disabled when no document is selected.
        If P_CAD.P_rlhCodIdent = "" Then optOpc(1).Enabled = False Else optOpc(1).Enabled = True
    End Sub
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

    End Sub
End Class
