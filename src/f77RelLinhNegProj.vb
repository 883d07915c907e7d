' Prints or exports a company-filtered report through a report manager. Form_Load creates the
' manager and sets up the toolbar before any button can be clicked. The toolbar handler logs on
' with the stored connection data and checks the option buttons. For the text or CSV choice it
' asks for a save path and exports to that file; otherwise it runs the report. Unloading clears
' the default form instance.
Option Strict Off
Option Explicit On
Imports CRRelMgr80

Partial Friend Class f77RelLinhNegProj
	Inherits VBLibrary.VB6Form

    Dim Report1 As New CRRelMgr80.CRGerenciadorRelatorios

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        optOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optOpc_002, optOpc_000, optOpc_001})
        Me.ObjectIsInitializing = False
    End Sub

    Private Sub CRTBAR1_Clicado(ByVal Button As Object) Handles CRTBAR1.Clicado

        ' Any error, including cancelling the save dialog, jumps to Erro, which shows the message
        ' and resumes at Saida so the cursor is restored.
        On Error GoTo Erro

        Dim x As Short
        Dim nome_arq As String = ""

        Select Case Button.key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub

            Case "IMPRIME"
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

                Call Report1.LogOnServer((CR_oRegConexao.FonteDados), (CR_oRegConexao.UserID), (CR_oRegConexao.UserPWD))

                ' If neither option is set, nome_arq stays empty and the report is run instead of
                ' exported.
                If Me.optOpc.Item(1).Value Then
                    With CR77LibConfig.oCmdDialog
                        .DialogTitle = "Salva como"
                        .InitDir = CR77LibLogin.HSIS.DiretorioTemp
                        .Filter = "(*.txt)|*.txt"
                        .FileName = "RelLinhaNegProjeto_o.txt"
                        ' With CancelError on, pressing Cancel raises an error and the export is
                        ' skipped.
                        .CancelError = True
                        .Action = 2
                        nome_arq = .FileName
                    End With
                ElseIf Me.optOpc.Item(2).Value Then
                    With CR77LibConfig.oCmdDialog
                        .DialogTitle = "Salva como"
                        .InitDir = CR77LibLogin.HSIS.DiretorioTemp
                        .Filter = "(*.csv)|*.csv"
                        .FileName = "RelLinhaNegProjeto_o.csv"
                        .CancelError = True
                        .Action = 2
                        nome_arq = .FileName
                    End With
                End If

                Report1.ReportFileName = CR_f76MontaNomeExterno("RelLinhaNegProjeto", False, 0)
                ' Formula slot 0 limits the report to the current company; slot 1 tells it whether
                ' it is exporting.
                Report1.SetFormula("Empresa = '" & CR77LibLogin.HSIS.CodEmpresa & "'", 0)

                If Me.optOpc.Item(1).Value = True Or Me.optOpc.Item(2).Value = True Then
                    Report1.SetFormula("OptExportar = 1", 1)

                    Report1.Destination = CRRelMgr80.crExpDestinationType.crptToFile
                    Report1.PrintFileName = nome_arq

                    Report1.PrintFormatType = CRRelMgr80.crExpFormatType.crptRichText
                    Call Report1.Exporta(False)
                Else

                    Report1.SetFormula("OptExportar = 0", 1) 'Especifica exportação em pdf
                    ' When Action(1) returns False, the manager's own error code and message are
                    ' shown.
                    If Report1.Action(1) = False Then
                        x = oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
                    End If
                End If

        End Select
Saida:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
Erro:
        x = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume Saida

    End Sub


    Private Sub Form_Load() Handles Me.Load

        Call setaHelpContextID(Me)

        Call CR_s76CenterForm(Me)

        ' Replaces the instance made at the field declaration, so each load starts with a new
        ' manager.
        Report1 = New CRGerenciadorRelatorios

        Call CR_s77SetRPreviewDim(Report1, "Documentos do Usuário")
        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        Call CRTBAR1.CR_SetBarra("0000001")

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles Me.Unload

        ' The next use of My.Forms then creates a new form.
        My.Forms.f77RelLinhNegProj = Nothing

    End Sub

End Class
