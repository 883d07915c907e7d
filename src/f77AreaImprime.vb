' A form that prints the area register report. A toolbar click on "IMPRIME" runs sImprime, which
' loads the structure mask format and turns it into a display mask. It then logs the report
' manager on to the connection's data source, sets selection and value formulas from the chosen
' option button and runs one of two report files. Form_Load builds a fresh report manager before
' any print can run.
#Region "Option "
Option Strict Off
Option Explicit On
#End Region

Friend Class f77AreaImprime
	Inherits VBLibrary.VB6Form

	'declaração de variáveis

    Dim Lotacformat As String = "" 'Formato da Máscara importado
    ''' <summary>
    ''' Both mask strings are filled by CR_fGetMascEdicao inside sImprime; only the format is read
    ''' afterwards.
    ''' </summary>
    Dim Lotacmask As String = "" 'Máscara de Estrutura de Lotação

	Dim Report1 As CRRelMgr80.CRGerenciadorRelatorios = New CRRelMgr80.CRGerenciadorRelatorios

    Public optOpc As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        optOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optOpc_002, optOpc_000, optOpc_001})
        Me.ObjectIsInitializing = False
    End Sub

    '****************************************************************************************
    '* sIMPRIME                                                                              *
    '* ========                                                                              *
    '* OBJETIVO: imprimir no relatório                                                         *
    '*                                                                                       *
    '****************************************************************************************
    Private Sub sImprime()
        On Error GoTo trata_erro
        Dim iI As Short
        Dim sDesc As String = ""
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        ' Any result above zero counts as failure: message 33 is shown and the form is closed
        ' without printing.
        If cr77lib.oModObj.CR_fGetMascEdicao(9, "global", Lotacmask, Lotacformat) > 0 Then
            cr77lib.oErr.CR_Msg(33, vbOKOnly + vbInformation, "Crítica")
            Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
            VBLibrary.VB6Methods.Unload6(Me)
            Exit Sub
        End If
        ' The format becomes a printable mask using its first 30 characters at most, stopping at
        ' the first space. '@' becomes 'X', a backslash is dropped and anything else is copied, so
        ' "@@\.@@" gives "XX.XX".
        For iI = 1 To 30
            Select Case Mid(Lotacformat, iI, 1)
                Case " "
                    Exit For
                Case "@"
                    sDesc = sDesc & "X"
                Case "\"
                    'PROXIMO
                Case Else
                    sDesc = sDesc & Mid(Lotacformat, iI, 1)
            End Select
        Next

        'INICIALIZA O RELATÓRIO
        '**************************************************************************************
        CR77LibRelats.CR_s77SetRPreviewDim(Report1, "Cadastro de Áreas")
        Report1.LogOnServer(cr77lib.CR_oRegConexao.FonteDados, cr77lib.CR_oRegConexao.UserID, cr77lib.CR_oRegConexao.UserPWD)

        '**************************************************************************************
        'FORMULAS FIXAS
        If optOpc(1).Value = True Then
            Report1.SelectionFormula = "IsNull({LOTACAO.lotCodEmpresa}) OR {LOTACAO.lotCodEmpresa} in ['" + cr77lib.P_EmpLotac + "','']"
        ElseIf optOpc(2).Value = True Then 'apenas empresa        
            Report1.SelectionFormula = "IsNull({LOTACAO.lotCodEmpresa}) OR {LOTACAO.lotCodEmpresa} in ['']"
        End If
        ' Single quotes in the company name are doubled so they cannot end the formula's string
        ' literal.
        Report1.SetFormula(("NomEmpr= '" + Replace(CR77LibLogin.HSIS.NomeEmpresa, "'", "''") + "'"), 0)


        Report1.SetFormula(("P_EmpLotac= '" + cr77Lib.P_EmpLotac + "'"), 1)
        ' Option 0 prints the "rparea" report with formula slot 2 empty; the others print "rpvclt"
        ' and pass the mask built above in that slot.
        If optOpc(0).Value = True Then
            Report1.ReportFileName = cr77lib.CR_f76MontaNomeExterno(("rparea"), False, 0)
            Report1.SetFormula(("" + ""), 2)
        Else
            Report1.SetFormula(("maskImpLot= '" + sDesc + "'"), 2)
            Report1.ReportFileName = cr77lib.CR_f76MontaNomeExterno(("rpvclt"), False, 0)
        End If
        ' A False result shows the report manager's own error code and message.
        If Report1.Action(1) = False Then
            iI = cr77lib.oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, vbOKOnly + vbCritical, "Impressão", 0)
        End If

label:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

' Runtime errors are shown, and then execution resumes at label so the cursor is restored.
trata_erro:
        iI = cr77lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbOKOnly + vbCritical, "Impressão", 0)
        Resume label
    End Sub

    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo trata_erro

        ' Keys other than "SAI" and "IMPRIME" do nothing.
        Select Case button.Key

            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub
            Case "IMPRIME"
                sImprime()
        End Select

label:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

trata_erro:
        Dim iresp As Short = cr77lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbOKOnly + vbCritical, "Operação", 0)
        Resume label
    End Sub

    Private Sub Form_Load() Handles MyBase.Load

        cr77Lib.setaHelpContextID(Me)

        cr77LibView.CR_s76CenterForm(Me)

        ' This replaces the instance created by the field initializer, so each load starts with a
        ' new report manager.
        Report1 = New CRRelMgr80.CRGerenciadorRelatorios

        'INICIALIZA
        CR77LibRelats.CR_s77SetRPreviewDim(Report1, "Cadastro de Áreas")

        CRTBAR1.CR_MostraTitulo((CR77LibLogin.HSIS.MostraTituloTBar))
        CRTBAR1.CR_SetBarra("0000001")
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

    End Sub
End Class
