' A form that prints the register of lotações in one of nine layouts chosen by option buttons. On
' load it hides the option buttons that do not apply to the current settings, resizes the frame
' and form to fit, and creates the report manager kept in Report1. A toolbar click with key
' IMPRIME runs sImprime. That routine fetches two edit masks and turns them into print patterns.
' It then builds a selection formula and numbered formula fields from whichever option is checked,
' picks the report file, and runs the report through the same Report1 instance.
Option Strict Off
Option Explicit On

Imports VBLibrary
Friend Class f77LotacaoImprime
	Inherits VB6Form
	
    ''' <summary>
    ''' Index order comes from the array built in InitializeComponents, not from the control name
    ''' suffixes: optOpc(0) is optOpc_006 and optOpc(5) is optOpc_000, so every optOpc(n) test in
    ''' sImprime refers to that position.
    ''' </summary>
    Public optOpc As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
	
	''' <summary>
	''' The format and mask fields are filled by CR_fGetMascEdicao at the start of each print, with
	''' code 9 for lotação and 10 for cost center.
	''' </summary>
	Private Lotacformat As String = ""
	Private Lotacmask As String = ""
	Private ccustoformat As String = ""
	Private ccustomask As String = ""
	
    ''' <summary>
    ''' Form_Load assigns a new instance over this one before any print can run.
    ''' </summary>
    Dim Report1 As CRRelMgr80.CRGerenciadorRelatorios = New CRRelMgr80.CRGerenciadorRelatorios()

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        optOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optOpc_006, optOpc_005, optOpc_004, optOpc_003, optOpc_002, optOpc_000, optOpc_001, optOpc_007, optOpc_008})
        Me.ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' Runs the report for the checked option, with the hourglass shown until the report finishes
    ''' or an error is shown.
    ''' </summary>
    Private Sub sImprime()
        On Error GoTo Err_Renamed

        Dim i As Short
        Dim NomPImpLot As String = ""
        Dim NomPImpCC As String = ""
        Dim SelectionFormula As String = ""

        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

        ' A return above zero means the mask could not be read, so a message is shown and the form
        ' closes without printing.
        If CR77Lib.oModObj.CR_fGetMascEdicao(9, "global", Lotacmask, Lotacformat) > 0 Then
            CR77Lib.oErr.CR_Msg(33, 64, "Crítica")
            Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
            VB6Methods.Unload6(Me)
            Exit Sub
        End If

        If CR77Lib.oModObj.CR_fGetMascEdicao(10, "global", ccustomask, ccustoformat) > 0 Then
            CR77Lib.oErr.CR_Msg(36, 64, "Crítica")
            Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
            VB6Methods.Unload6(Me)
            Exit Sub
        End If

        ' Converts the format into a print pattern: each @ becomes X, backslashes are dropped and
        ' other characters are copied, stopping at the first space or after 30 characters. For
        ' example, @@\.@@@ gives XX.XXX. Past the end of the string Mid returns an empty string,
        ' so shorter formats just add nothing.
        For i = 1 To 30
            Select Case Mid(Lotacformat, i, 1)
                Case " "
                    Exit For
                Case "@"
                    NomPImpLot = NomPImpLot & "X"
                Case "\"
                Case Else
                    NomPImpLot = NomPImpLot & Mid(Lotacformat, i, 1)
            End Select
        Next

        For i = 1 To 30
            Select Case Mid(ccustoformat, i, 1)
                Case " "
                    Exit For
                Case "@"
                    NomPImpCC = NomPImpCC & "X"
                Case "\"
                Case Else
                    NomPImpCC = NomPImpCC & Mid(ccustoformat, i, 1)
            End Select
        Next

        Call CR77LibRelats.CR_s77SetRPreviewDim(Report1, "Cadastro de Lotações")

        ' Logon uses the connection registry values before the formulas and the report file are
        ' set.
        Report1.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)

        ' INICIO TRATAMENTO DE LOTAÇÕES INATIVAS
        If optOpc(0).Value = True Then
            ' Every branch starts with the company filter, and the checkbox narrows it to rows
            ' with lotHabilitado = 0; the branches differ only in the link clause that follows.
            SelectionFormula = "{LOTACAO.lotCodEmpresa} = '" & P_EmpLotac & "'"
            If chkLotHabil.Value = VBRUN.CheckBoxConstants.vbChecked Then
                SelectionFormula = SelectionFormula & "  AND {LOTACAO.lotHabilitado} = 0"
            End If
        ElseIf optOpc(1).Value = True Then
            SelectionFormula = "{LOTACAO.lotCodEmpresa} = '" & P_EmpLotac & "'"
            If chkLotHabil.Value = VBRUN.CheckBoxConstants.vbChecked Then
                SelectionFormula = SelectionFormula & "  AND {LOTACAO.lotHabilitado} = 0"
            End If
            ' Options 1 and 7 keep lotações whose cost-center company is null, empty or equal to
            ' P_EmpCCusto.
            SelectionFormula = SelectionFormula + " and (IsNull({CENTRO_CUSTO.ccuCodEmpresa})"
            SelectionFormula = SelectionFormula + " OR {CENTRO_CUSTO.ccuCodEmpresa} in ['" & P_EmpCCusto & "',''])"
        ElseIf optOpc(2).Value = True Then
            SelectionFormula = "{LOTACAO.lotCodEmpresa} = '" & P_EmpLotac & "'"
            If chkLotHabil.Value = VBRUN.CheckBoxConstants.vbChecked Then
                SelectionFormula = SelectionFormula & "  AND {LOTACAO.lotHabilitado} = 0"
            End If
            ' Options 2 and 8 keep only lotações with no cost-center company, which feeds the
            ' unlinked listing.
            SelectionFormula = SelectionFormula + " and ({CENTRO_CUSTO.ccuCodEmpresa} in [''] OR IsNull({CENTRO_CUSTO.ccuCodEmpresa}))"
        ElseIf optOpc(3).Value = True Then
            SelectionFormula = "{LOTACAO.lotCodEmpresa} = '" & P_EmpLotac & "'"
            If chkLotHabil.Value = VBRUN.CheckBoxConstants.vbChecked Then
                SelectionFormula = SelectionFormula & "  AND {LOTACAO.lotHabilitado} = 0"
            End If
        ElseIf optOpc(4).Value = True Then
            SelectionFormula = "{LOTACAO.lotCodEmpresa} = '" & P_EmpLotac & "'"
            If chkLotHabil.Value = VBRUN.CheckBoxConstants.vbChecked Then
                SelectionFormula = SelectionFormula & "  AND {LOTACAO.lotHabilitado} = 0"
            End If
            ' Option 4 keeps lotações with an empty or null MAOOBRA subject code; option 3 adds no
            ' link clause.
            SelectionFormula = SelectionFormula + " and ({MAOOBRA.CADCODDETASSUNTO} in [''] OR IsNull({MAOOBRA.CADCODDETASSUNTO}))"
        ElseIf optOpc(5).Value = True Then
            SelectionFormula = "{LOTACAO.lotCodEmpresa} = '" & P_EmpLotac & "'"
            If chkLotHabil.Value = VBRUN.CheckBoxConstants.vbChecked Then
                SelectionFormula = SelectionFormula & "  AND {LOTACAO.lotHabilitado} = 0"
            End If
        ElseIf optOpc(6).Value = True Then
            SelectionFormula = "{LOTACAO.lotCodEmpresa} = '" & P_EmpLotac & "'"
            If chkLotHabil.Value = VBRUN.CheckBoxConstants.vbChecked Then
                SelectionFormula = SelectionFormula & "  AND {LOTACAO.lotHabilitado} = 0"
            End If
            ' Option 6 keeps lotações with no team code; option 5 adds no link clause.
            SelectionFormula = SelectionFormula + " and ({PROJETO_TIME.CODTIME} in [''] OR IsNull({PROJETO_TIME.CODTIME}))"
        ElseIf optOpc(7).Value = True Then
            SelectionFormula = "{LOTACAO.lotCodEmpresa} = '" & P_EmpLotac & "'"
            If chkLotHabil.Value = VBRUN.CheckBoxConstants.vbChecked Then
                SelectionFormula = SelectionFormula & "  AND {LOTACAO.lotHabilitado} = 0"
            End If
            SelectionFormula = SelectionFormula + " and (IsNull({CENTRO_CUSTO.ccuCodEmpresa})"
            SelectionFormula = SelectionFormula + " OR {CENTRO_CUSTO.ccuCodEmpresa} in ['" & P_EmpCCusto & "',''])"
        ElseIf optOpc(8).Value = True Then
            SelectionFormula = "{LOTACAO.lotCodEmpresa} = '" & P_EmpLotac & "'"
            If chkLotHabil.Value = VBRUN.CheckBoxConstants.vbChecked Then
                SelectionFormula = SelectionFormula & "  AND {LOTACAO.lotHabilitado} = 0"
            End If
            SelectionFormula = SelectionFormula + " and ({CENTRO_CUSTO.ccuCodEmpresa} in [''] OR IsNull({CENTRO_CUSTO.ccuCodEmpresa}))"
        End If
        ' FIM TRATAMENTO DE LOTAÇÕES INATIVAS
        Report1.SelectionFormula = SelectionFormula

        ' Formula slots 0 to 4 are set by index. Single quotes in the company name are doubled so
        ' the name stays inside the literal, for example A'B becomes A''B. Slot 3 is cleared here
        ' so that only options 2 and 8 fill it below.
        Report1.SetFormula("NomEmpr= '" & Replace(HSIS.NomeEmpresa, "'", "''") & "'", 0)
        Report1.SetFormula("maskImpLot= '" & NomPImpLot & "'", 1)
        Report1.SetFormula("", 3)

        ' Report files by option: 0 uses rpLota; 1 and 2 use rpvccc; 3 and 4 use rpvcmo; 5 and 6
        ' use rpvctm; 7 and 8 use rpvcca. Slot 2 holds the cost-center pattern or the unlinked
        ' title, depending on the layout.
        If optOpc(0).Value = True Then
            Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rpLota", False, 0)
            Report1.SetFormula("", 2)
        ElseIf optOpc(1).Value = True Then
            Report1.SetFormula("maskImpCCu= '" & NomPImpCC & "'", 2)
            Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rpvccc", False, 0)
        ElseIf optOpc(2).Value = True Then
            Report1.SetFormula("maskImpCCu= '" & NomPImpCC & "'", 2)
            Report1.SetFormula("SemVinc= 'Lotações sem Vínculo'", 3)
            Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rpvccc", False, 0)
        ElseIf optOpc(3).Value = True Then
            Report1.SetFormula("", 2)
            Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rpvcmo", False, 0)
        ElseIf optOpc(4).Value = True Then
            Report1.SetFormula("SemVinc= 'Lotações sem Vínculo'", 2)
            Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rpvcmo", False, 0)
        ElseIf optOpc(5).Value = True Then
            Report1.SetFormula("", 2)
            Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rpvctm", False, 0)
        ElseIf optOpc(6).Value = True Then
            Report1.SetFormula("SemVinc= 'Lotações sem Vínculo'", 2)
            Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rpvctm", False, 0)
        ElseIf optOpc(7).Value = True Then
            Report1.SetFormula("maskImpCCu= '" & NomPImpCC & "'", 2)
            Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rpvcca", False, 0)
        ElseIf optOpc(8).Value = True Then
            Report1.SetFormula("maskImpCCu= '" & NomPImpCC & "'", 2)
            Report1.SetFormula("SemVinc= 'Lotações sem Vínculo'", 3)
            Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rpvcca", False, 0)
        End If
        ' Slot 4 carries the cost-center company only for option 1 and is cleared for every other
        ' option.
        If optOpc(1).Value = True Then
            Report1.SetFormula("P_EmpCCusto= '" & P_EmpCCusto & "'", 4)
        Else
            Report1.SetFormula("", 4)
        End If

        ' Action(1) returning False shows the manager's own error code and message instead of
        ' raising a runtime error.
        If Not Report1.Action(1) Then
            i = CR77Lib.oErr.CR_ExibeErros((Report1.CodErro), Report1.MsgErro, 16, "Impressão", 0)
        End If
EndFunction:
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
' A runtime error anywhere above is shown and then resumes at EndFunction, so the mouse pointer is
' always restored.
Err_Renamed:
        i = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Impressão", 0)
        Resume EndFunction

    End Sub

    ''' <summary>
    ''' Routes the toolbar keys: SAI closes the form and IMPRIME prints. Any other key does nothing.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo Err_Renamed

        Dim ButtonKey As String : ButtonKey = button.Key

        Select Case ButtonKey
            Case "SAI"
                VB6Methods.Unload6(Me)
            Case "IMPRIME"
                sImprime()
        End Select

EndFunction:
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Err_Renamed:
        Dim i As Short
        i = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume EndFunction

    End Sub
	
	''' <summary>
	''' Adjusts which options are visible and the form geometry before the user can print, then
	''' prepares the report manager and toolbar.
	''' </summary>
	Private Sub Form_Load() Handles MyBase.Load
        setaHelpContextID(Me)
		CR_s76CenterForm(Me)
		'esconde opções de vinculação time e sem time (o cliente não usará este novo módulo)
		If P_TipoRateioProjeto = 0 Then
			optOpc(5).Visible = False
			optOpc(6).Visible = False
			' Moves the checkbox up and shrinks the frame and form to close the gap left by the
			' hidden team options.
			chkLotHabil.Top = 3240
            frRelat.Height = 1755
            Me.Height = 3915
		End If
        ' Só mostra opção com centro alternativo se tiver customização
        If (HSIS.CustomID <> "CST0003") Then
            optOpc(7).Visible = False
            optOpc(8).Visible = False
            chkLotHabil.Top = 3540
            frRelat.Height = 2055
            Me.Height = 4260
        Else
            optOpc(7).Visible = True
            optOpc(8).Visible = True
            chkLotHabil.Top = 4200
            frRelat.Height = 2595
            Me.Height = 4950
        End If

        ' Replaces the instance from the field initializer. Preview settings are applied here and
        ' applied again in sImprime.
        Report1 = New CRRelMgr80.CRGerenciadorRelatorios()
        Call CR77LibRelats.CR_s77SetRPreviewDim(Report1, "Cadastro de Lotações")

        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("0000001")

    End Sub
	
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
	End Sub
End Class
