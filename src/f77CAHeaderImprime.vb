' Prints the characteristics report. Form_Load points both data objects at the shared connection,
' sets up the report manager, and enables the second option only when P_cahIdTab holds a subject.
' On the IMPRIME button, fGerCaracDet first rebuilds detail rows for each header subject, or only
' for P_cahIdTab's subject. Only if it returns nonzero does the click run sOcupaTempo, set the
' filter and company-name formula, and launch the report. The P_cad* globals carry each subject's
' flags into oCarDet before its MontaSet.
Imports ADODB
Imports CadGer.P_CAD
Imports CadGer.CR77Lib

Friend Class f77CAHeaderImprime
    Inherits VBLibrary.VB6Form
    ''' <summary>
    ''' Header cursor whose CodAssunto and Retorno drive the generation loop in fGerCaracDet.
    ''' </summary>
    Private oCarHea As New oCaracHeader
    Private oCarDet As New o76CaracDetalhe
    ''' <summary>
    ''' Form_Load replaces this instance with a new one before any use.
    ''' </summary>
    Private Report1 As New CRRelMgr80.CRGerenciadorRelatorios

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        optOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optOpc_001, optOpc_000})
        MyBase.ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' Reads every BANCO_AGENCIA row, only counting them, between detail generation and report
    ''' launch.
    ''' </summary>
    Private Sub sOcupaTempo()
        Dim iCont As Short
        Dim sSQL As String
        Dim Rst As ADODB.Recordset

        On Error GoTo Erro_Teste
        sSQL = ""
        sSQL = "SELECT * FROM BANCO_AGENCIA"
        sSQL = sSQL & " ORDER BY bcoCodBancoAgencia"

        Rst = HSIS.BDConexao.Execute(sSQL)
        Do While Not Rst.EOF
            iCont = iCont + 1
            Rst.MoveNext()
        Loop

Erro_TesteFim:
        ' Keeps Close from raising again when Execute failed and Rst is still Nothing.
        On Error Resume Next
        Rst.Close()
        Rst = Nothing
        Exit Sub
Erro_Teste:
        ' iCont is reused to hold the handler's answer: 5 resumes at the next statement, anything
        ' else jumps to cleanup.
        iCont = oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Rotina de Varredura")
        If iCont = 5 Then
            Resume Next
        Else
            Resume Erro_TesteFim
        End If
    End Sub


    ''' <summary>
    ''' Returns 1 after a full pass over the headers, and 0 if any save fails or an error is
    ''' trapped. Detail data is cleared first, so every run starts empty.
    ''' </summary>
    Private Function fGerCaracDet() As Short
        On Error GoTo Erro_Geracao

        oCarDet.Limpa_CaracDet()

        oCarHea.MontaSet()
        Do While oCarHea.Retorno = 0
            ' Flags are reset for each header so one subject's flag never carries into the next.
            P_cadTbsRAIS = False
            P_cadTpCtrTRCT = False
            P_cadPrazos = False
            P_cadMatric = False
            P_cadTbsNvl = False
            P_cadCdResc = False
            P_cadTpAfHomologNet = False
            P_cadTpRescESocial = False
            P_cadTipoSalHmlg = False
            P_cadCdAdm = 0

            ' Option 0 generates every header; otherwise only the header whose subject equals
            ' P_cahIdTab.
            If optOpc(0).Value = True Or oCarHea.CodAssunto = P_cahIdTab Then
                'GERA SOH A CARACTERISTICAS MARCADAS COMO AUXILIARES
                With oCarDet
                    .CodAssunto = oCarHea.CodAssunto

                    ' Example: "TPADFGTS" sets P_cadCdAdm to 2 with every boolean false. A subject
                    ' not listed here leaves all flags false and P_cadCdAdm at 0.
                    Select Case oCarHea.CodAssunto
                        Case "GRAUINST", "MOVRAIS", "RACAURES", "TPSLRAIS", "VINCRAIS"
                            'Totalizações de Tabelas Auxiliares
                            P_cadTbsRAIS = True
                        Case "TPADRAIS"
                            P_cadCdAdm = 3
                        Case "TPADCAGE"
                            P_cadCdAdm = 1
                        Case "TPADFGTS"
                            P_cadCdAdm = 2
                        Case "HABILID"
                            P_cadTbsNvl = True
                        Case "CAUSARES"
                            P_cadCdResc = True
                        Case "TIPCONTR"
                            P_cadTpCtrTRCT = True
                        Case "TPAFHNET"
                            P_cadTpAfHomologNet = True
                        Case "TPRSESOC"
                            P_cadTpRescESocial = True
                        Case "TIPOSAL"
                            P_cadTipoSalHmlg = True
                        Case "PRAZOSPD"
                            P_cadPrazos = True
                        Case "CPMDEPTO"
                            P_cadMatric = True
                    End Select

                    .IdTabRais = P_cadTbsRAIS
                    .IdTpCtrTRCT = P_cadTpCtrTRCT
                    .IdPrazo = P_cadPrazos
                    .IdMatric = P_cadMatric
                    .IdTabNivel = P_cadTbsNvl
                    .IdCdResc = P_cadCdResc
                    .IdCdAdm = P_cadCdAdm
                    .IdTpAfHomologNet = P_cadTpAfHomologNet
                    .IdTpRescEsocial = P_cadTpRescESocial
                    .IdTipoSalHmlg = P_cadTipoSalHmlg

                    ' TotalSet is turned on before MontaSet(1) opens the detail set for this
                    ' subject.
                    .TotalSet = True
                    .MontaSet(1)
                    Do While .Retorno = 0
                        ' Reassigned before each save so every row is written under the current
                        ' header's subject.
                        .CodAssunto = oCarHea.CodAssunto
                        'GERA O DETALHE DO PERIODO
                        .SalvaCaracGeral()
                        If .Retorno <> 0 Then
                            ' Aborts the remaining headers; the caller then skips printing.
                            Return 0
                        End If
                        .LeProximo()
                    Loop
                End With
            End If
            oCarHea.LeProximo()
            ' Lets the form repaint and process messages during long generation.
            VBLibrary.VB6Methods.DoEvents6()
        Loop

        Return 1
Erro_Geracao:
        Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Impressão")
        Return 0
    End Function


    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo Erro_Botao
        Select Case button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub
            Case "IMPRIME"
                'Garante que iMouse permaneça ampulheta durante todo o processamento
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

                'Rotina de Emissão de Detalhes
                If fGerCaracDet() Then
                    sOcupaTempo()

                    ' Cleared so a filter from an earlier click does not stay when option 0 is
                    ' chosen.
                    Report1.SelectionFormula = ""
                    Report1.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)

                    If optOpc(1).Value = True Then
                        ' Quotes in the subject are doubled so it stays a valid string literal in
                        ' the formula.
                        Report1.SelectionFormula = "{CARACTERISTICA_HEADER.cahCodAssunto} = '" & Replace(P_cahIdTab, "'", "''") & "'"
                    End If

                    Report1.SetFormula("NomEmpr= '" & Replace(HSIS.NomeEmpresa, "'", "''") & "'", 1)

                    Report1.ReportFileName = CR_f76MontaNomeExterno("rpCara", False, 0)

                    ' A false return from Action(1) shows the manager's own error code and
                    ' message.
                    If Not (Report1.Action(1)) Then
                        Call oErr.CR_ExibeErros((Report1.CodErro), (Report1.MsgErro), 16, "Impressão", 0)
                    End If
                End If

        End Select
' Reached both after a normal finish and via Resume, so the hourglass is always restored, except
' on SAI, which exits first.
Erro_BotaoPdr:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
Erro_Botao:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume Erro_BotaoPdr
    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        setaHelpContextID(Me)
        CR_s76CenterForm(Me)
        oCarHea.BD = HSIS.BDConexao
        oCarHea.TipoBanco = HSIS.BDClasse
        oCarDet.BD = HSIS.BDConexao
        oCarDet.TipoBanco = HSIS.BDClasse

        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("0000001")

        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        CR_s77SetRPreviewDim(Report1, "Relação de Características")

        ' With no subject in P_cahIdTab, the single-subject option cannot be chosen.
        If P_cahIdTab = "" Then
            optOpc(1).Enabled = False
        Else
            optOpc(1).Enabled = True
        End If
    End Sub


    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload 'trata o término do processo
        On Error Resume Next
        ' Ends with pointer 0, the default, whatever state the processing left.
        Me.MousePointer = 11
        Me.MousePointer = 0
    End Sub


End Class
