' Prints a report of business lines through a report manager. A toolbar click either unloads the
' form or calls the print routine. That routine logs on to the data source, builds a selection
' formula from the chosen option, passes the company name as a formula, picks the report file and
' runs it. Errors in each path are shown through the shared error display, and the mouse pointer
' is then restored.
Option Strict Off
Option Explicit On

Imports VBLibrary
Imports CR77Lib
Imports CR77LibLogin
Imports CR77LibView
Imports CR77LibRelats
Imports CRRelMgr80
Imports VBLibrary.VBRUN

Friend Class f77LinhaNegocioImprime
	Inherits VB6Form
	
    Private Report1 As CRRelMgr80.CRGerenciadorRelatorios
    Public optOpc As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
	
	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New()
		MyBase.New()
        Report1 = New CRRelMgr80.CRGerenciadorRelatorios()
		
		InitializeComponents()
	End Sub
	
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub InitializeComponents()
		Me.ObjectIsInitializing = True
		InitializeComponent()
		optOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optOpc_002, optOpc_001})
		Me.ObjectIsInitializing = False
	End Sub
	
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
		
		On Error GoTo Trata_Erro
		
		Select Case button.Key
			Case "SAI"
				Unload6(Me)
				Exit Sub
			Case "IMPRIME"
				Call sImprime()
		End Select
		
Sai: 
		MousePointer = VBRUN.MousePointerConstants.vbDefault
		
		Exit Sub
		
Trata_Erro: 
		Select Case oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
		End Select
		' Jumping back to Sai restores the default pointer even when the failure happened after
		' the hourglass was set.
		Resume Sai
		
	End Sub
	
	Private Sub sImprime()
		On Error GoTo Trata_Erro
		
		MousePointer = VBRUN.MousePointerConstants.vbHourglass
		
		Call CR_s77SetRPreviewDim(Report1, "Cadastro de Linhas de Negócio")
		
        Report1.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)

        ' Item(n) is the option whose name ends in n (its VB6 Index): 1 the link of lotações,
        ' 2 the lotações without a business line.
        If optOpc.Item(1).Value Then
            Report1.SelectionFormula = "{LINHA_NEGOCIO.CODEMPRESA} = ['" & P_EmpCCusto & "'] and " & _
                                       "{LINHA_NEGOCIO_PROJETO.CODEMPPROJETO} = ['" & HSIS.CodEmpresa & "']"
        ElseIf optOpc.Item(2).Value Then
            ' The blank check runs before any formula is built, so the report is not run and
            ' nothing changes for this option.
            If mskDtResc.Text = "" Then
                MsgBox6("Informe a data de rescisão inicial para a pesquisa", MsgBoxStyle.Information, "AVISO")
                GoTo Sai
            End If
            ' The date is read as ddmmyyyy with no separators: "15032020" gives Right 4 = 2020,
            ' Mid(3,2) = 03, Left 2 = 15, so Date (2020,03,15).
            Report1.SelectionFormula = "(IsNull({LINHA_NEGOCIO_PROJETO.CODEMPLOTAC}) OR {LINHA_NEGOCIO_PROJETO.CODEMPLOTAC} in ['']) and " & _
                                        "{MATRICULA_EXTERNA.MTECODEMPRESA} = ['" & HSIS.CodEmpresa & "'] and " & _
                                            "{LOTACAO.LOTHABILITADO}=0 and (IsNull({PESSOA_FIS_FUNC.PFFDTRESCISAO}) or {PESSOA_FIS_FUNC.PFFDTRESCISAO} >= Date (" & Strings.Right(mskDtResc.Text, 4) & "," & Mid(mskDtResc.Text, 3, 2) & "," & Strings.Left(mskDtResc.Text, 2) & "))"
        End If

        ' Quotes in the name are doubled so it stays inside the single-quoted formula value, so
        ' A'B becomes 'A''B'.
        Report1.SetFormula("NomEmpr= '" & Replace(HSIS.NomeEmpresa, "'", "''") & "'", 0)


        ' When option 1 is not chosen, the second report file is used, even if no selection
        ' formula was set above.
        If optOpc.Item(1).Value Then
            Report1.ReportFileName = CR_f76MontaNomeExterno("rplnlt", False, 0)
        Else
            Report1.ReportFileName = CR_f76MontaNomeExterno("rplnsl", False, 0)
        End If

        ' A false result means the manager failed, and its own error code and message are shown
        ' instead of Err.
        If Not Report1.Action(1) Then
            Select Case oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
            End Select
        End If
		
Sai: 
		MousePointer = VBRUN.MousePointerConstants.vbDefault
		
		Exit Sub
		
Trata_Erro: 
		Select Case oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Impressão", 0)
		End Select
		Resume Sai
		
	End Sub
	
	Private Sub Form_Load() Handles MyBase.Load
		Call setaHelpContextID(Me)
		
		Call CR_s76CenterForm(Me)
        ' Replaces the instance created in the constructor. The print routine sets the preview
        ' title again before each run.
        Report1 = New CRGerenciadorRelatorios

        Call CR_s77SetRPreviewDim(Report1, "Cadastro de Linhas de Negócio")

        Call CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
		Call CRTBAR1.CR_SetBarra("0000001")
		
	End Sub
	
End Class
