' Prints a project-activity report through the report manager held in Report1, which is created
' here and created again on Load. Load positions the form, sets up the toolbar and enables the
' second option only when P_CAD.P_CodProjAtividade holds a code. The IMPRIME toolbar button logs
' on with the shared connection data and filters on that code when the option is chosen. It then
' passes the company name and runs the report. Errors show through the shared error routine, and
' the mouse pointer is reset.
Partial Class f77CadProjAtivImprime

    Private Report1 As CRRelMgr80.CRGerenciadorRelatorios = New CRRelMgr80.CRGerenciadorRelatorios

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        optOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optOpc_001, optOpc_000})
        Me.ObjectIsInitializing = False
    End Sub

    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo L3
        Select Case Button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub
            Case "IMPRIME"
                CR77LibRelats.CR_s77SetRPreviewDim(Report1, Me.Caption)
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                Report1.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)
                If optOpc(1).Value Then
                    ' Quotes are doubled to stay inside the formula literal, e.g. O'Neil becomes
                    ' O''Neil.
                    Report1.SelectionFormula = "{PROJETO.PRJCODPROJETO} = '" & Replace(P_CAD.P_CodProjAtividade, "'", "''") & "'"
                Else
                    ' Report1 persists between clicks, so this clears any filter from an earlier
                    ' print.
                    Report1.SelectionFormula = ""
                End If
                Report1.SetFormula("NomEmpr= '" & Replace(CR77LibLogin.HSIS.NomeEmpresa, "'", "''") & "'", 1)
                Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rpprat", False, 0)
                If Not Report1.Action(1) Then
                    CR77Lib.oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
                End If
        End Select
L2:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
' Resuming at L2 resets the hourglass even when a call raises.
L3:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume L2
    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        CR77Lib.setaHelpContextID(Me)
        CR77LibView.CR_s76CenterForm(Me)
        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("0000001")
        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        CR77LibRelats.CR_s77SetRPreviewDim(Report1, Me.Caption)
        ' optOpc(1) filters on this code, so it is disabled while the code is empty.
        If P_CAD.P_CodProjAtividade = "" Then
            optOpc(1).Enabled = False
        Else
            optOpc(1).Enabled = True
        End If
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

End Class
