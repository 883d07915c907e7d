' Lists characteristic headers in a three-column grid (code, denomination, maintenance flag),
' opens the detail editor for the selected header and prints its report. smostragrid fills the
' grid from oCarHea in the order chosen by optOrdem. A grid click enables the detail button, which
' copies the selected row into the shared P_CAD fields and then shows f77CACadastroDetalhe
' modally. Printing takes the code from column 0 of the current row and has fGerCaracDet rebuild
' the detail data through oCarDet. It then runs the report filtered by that code. Form_Load binds
' both data objects to the session connection, so it must run before any of these paths.
Option Strict Off
Option Explicit On

Partial Friend Class f77CACadastroHeader
	Inherits VBLibrary.VB6Form
	
    ''' <summary>
    ''' Header data source, read as a cursor: MontaSet opens it, Retorno = 0 means a current record
    ''' exists and LeProximo advances.
    ''' </summary>
    Private oCarHea As New oCaracHeader
    ''' <summary>
    ''' Privilege string for this screen, loaded in Form_Load. It is checked before printing and
    ''' handed to the detail form through P_CAD.
    ''' </summary>
    Private lsUsrPrivInd As String = ""
    ''' <summary>
    ''' Replaced with a fresh instance on every print, so formulas from an earlier print do not
    ''' carry over.
    ''' </summary>
    Private Report1 As New CRRelMgr80.CRGerenciadorRelatorios
    Private oCarDet As New o76CaracDetalhe

    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        optOrdem = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optOrdem_001, optOrdem_000})
        Me.ObjectIsInitializing = False
    End Sub
	
    ''' <summary>
    ''' Copies the current grid row into P_CAD for the detail form. Column 2 holds "Sim" or "Não",
    ''' and only "Sim" becomes maintenance flag 1. Errors are ignored so the cursor reset and the
    ''' modal Show still run.
    ''' </summary>
    Private Sub cmdCaract_Click() Handles cmdCaract.Click
        On Error Resume Next
		
        ' 11 is the hourglass pointer, and 0 restores the default.
        Me.MousePointer = 11
		
        grCot.Col = 0
        P_CAD.P_cahIdTab = grCot.Text
        grCot.Col = 1
        P_CAD.P_cahDenominacao = grCot.Text
        grCot.Col = 2
        If grCot.Text = "Sim" Then
            P_CAD.P_cahIdManutencao = 1
        Else
            P_CAD.P_cahIdManutencao = 0
        End If
		
        P_CAD.P_cahUsrPriv = lsUsrPrivInd
        Me.MousePointer = 0
		
        ' Show(1) is modal, so this handler waits until the detail form closes.
        f77CACadastroDetalhe.Show(1, Nothing)
		
    End Sub
	
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo L2
        Select Case button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)

            Case "IMPRIME"
                ' Printing needs the consult privilege. Without it the handler returns silently.
                If (CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.CRPrivConsulta, 0)) = False Then
                    Exit Sub
                End If

                'OBTÉM CHAVE E CARREGA VARIÁVEIS COM DADOS PARA EDIÇÃO
                grCot.Col = 0
                P_CAD.P_cahIdTab = grCot.Text

                ' fGerCaracDet returns 1 or 0, which converts to True or False. A 0, from a failed
                ' save or an error, cancels the print.
                Dim retorno As Boolean = fGerCaracDet()
                If retorno = False Then Exit Sub

                sOcupaTempo()

                Report1 = New CRRelMgr80.CRGerenciadorRelatorios()
                Report1.SelectionFormula = ""

                Report1.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)
                ' Single quotes are doubled so that a code containing a quote stays one string
                ' literal in the selection formula. For example, A'B becomes 'A''B'.
                Report1.SelectionFormula = "{CARACTERISTICA_HEADER.cahCodAssunto} = '" & Replace(P_CAD.P_cahIdTab, "'", "''") & "'"

                Report1.SetFormula("NomEmpr= '" & Replace(CR77LibLogin.HSIS.NomeEmpresa, "'", "''") & "'", 1)
                Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rpCara", False, 0)

                ' A False result from Action(1) means the report did not run, and its error code
                ' and message are shown.
                If Report1.Action(1) = False Then
                    Dim nRetorno As Short = CR77Lib.oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
                End If
                CRTBAR1.CR_SetBarra("0000002")
                VBLibrary.VB6Methods.DoEvents6()

                Me.Refresh()

        End Select

L1:
        Exit Sub

' Any error in the handler is shown once, and then execution resumes at L1, which exits.
L2:
        Dim lRetorno As Short
        lRetorno = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume L1

    End Sub

    ''' <summary>
    ''' Opens BANCO_AGENCIA ordered by its code and steps through every row, counting them in j.
    ''' Nothing is returned.
    ''' </summary>
    Private Sub sOcupaTempo()
        Dim lsSql As String
        Dim rs As ADODB.Recordset
        Dim j As Short

        lsSql = ""
        On Error GoTo ERRO_OCUPA_TEMPO

        lsSql = "SELECT * FROM BANCO_AGENCIA"
        lsSql = lsSql & " ORDER BY bcoCodBancoAgencia"
        rs = CR77LibLogin.HSIS.BDConexao.Execute(lsSql, , 0)
        While rs.EOF = False
            j = j + 1
            rs.MoveNext()
        End While

ENCERRA:

        ' If Execute failed, rs is still Nothing, so Close is skipped.
        If Not rs Is Nothing Then
            rs.Close()
        End If
        rs = Nothing

        Exit Sub

ERRO_OCUPA_TEMPO:
        j = CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Rotina de Varredura")
        ' When the error handler returns 5, execution continues after the failing statement. Any
        ' other result closes the recordset and leaves.
        If j = 5 Then
            Resume Next
        End If
        Resume ENCERRA

    End Sub
	
    ''' <summary>
    ''' Walks every header and, for the one whose code matches P_CAD.P_cahIdTab, saves all of its
    ''' detail records through oCarDet. Returns 1 on success. It returns 0 if a save reports
    ''' failure. On an error it falls through the handler and returns the Short default 0.
    ''' </summary>
    Private Function fGerCaracDet() As Short
        On Error GoTo CaracDet_Erro
        'PRIMEIRO METODO COM ARRAY*************************
        oCarDet.Limpa_CaracDet()
        '**************************************************
        With oCarHea

            .MontaSet()
            Do While .Retorno = 0

                ' The flags are reset at the start of each header, so only the matching header's
                ' Select Case result is copied into oCarDet.
                P_CAD.P_cadTbsRAIS = False
                P_CAD.P_cadTpCtrTRCT = False
                P_CAD.P_cadPrazos = False
                P_CAD.P_cadMatric = False
                P_CAD.P_cadTbsNvl = False
                P_CAD.P_cadCdResc = False
                P_CAD.P_cadTpAfHomologNet = False
                P_CAD.P_cadTpRescESocial = False
                P_CAD.P_cadTipoSalHmlg = False
                P_CAD.P_cadGrauInst = False
                P_CAD.P_cadCdAdm = 0
                P_CAD.P_cadTpLograd = False

                If .CodAssunto = P_CAD.P_cahIdTab Then
                    ' Inside this nested With, .Retorno, .MontaSet and .LeProximo refer to
                    ' oCarDet, not oCarHea.
                    With oCarDet
                        .CodAssunto = oCarHea.CodAssunto
                        Select Case oCarHea.CodAssunto
                            Case "TPADRAIS"
                                P_CAD.P_cadCdAdm = 3
                            Case "CPMDEPTO"
                                P_CAD.P_cadMatric = True

                            Case "TPADCAGE"
                                P_CAD.P_cadCdAdm = 1
                            Case "GRAUINST"
                                P_CAD.P_cadGrauInst = True
                            ' Each listed code only raises P_cadTbsRAIS. Codes that match no case
                            ' leave every flag False and P_cadCdAdm at 0.
                            Case "MOVRAIS", "RACAURES", "TPSLRAIS", "VINCRAIS", "TPEQUIP", "LOCACID", "HSTSALAR"
                                P_CAD.P_cadTbsRAIS = True

                            Case "TPADFGTS"
                                P_CAD.P_cadCdAdm = 2
                            Case "HABILID"
                                P_CAD.P_cadTbsNvl = True

                            Case "RACACOR", "CATEGTRA", "ESTCIVIL", "NACIONAL", "PARECMED", "TABOCOR"
                                P_CAD.P_cadTbsRAIS = True

                            Case "TIPOSAL"
                                P_CAD.P_cadTipoSalHmlg = True

                            Case "CAUSARES"
                                P_CAD.P_cadCdResc = True

                            Case "PRAZOSPD"
                                P_CAD.P_cadPrazos = True

                            Case "TIPCONTR"
                                P_CAD.P_cadTpCtrTRCT = True

                            Case "TPAFHNET"
                                P_CAD.P_cadTpAfHomologNet = True

                            Case "TPRSESOC"
                                P_CAD.P_cadTpRescESocial = True

                            Case "TPLOGRAD"
                                P_CAD.P_cadTpLograd = True

                        End Select

                        .IdTabRais = P_CAD.P_cadTbsRAIS
                        .IdTpCtrTRCT = P_CAD.P_cadTpCtrTRCT
                        .IdPrazo = P_CAD.P_cadPrazos
                        .IdMatric = P_CAD.P_cadMatric
                        .IdTabNivel = P_CAD.P_cadTbsNvl
                        .IdGrauInst = P_CAD.P_cadGrauInst
                        .IdCdResc = P_CAD.P_cadCdResc
                        .IdCdAdm = P_CAD.P_cadCdAdm
                        .IdTpLograd = P_CAD.P_cadTpLograd
                        .IdTpAfHomologNet = P_CAD.P_cadTpAfHomologNet
                        .IdTpRescEsocial = P_CAD.P_cadTpRescESocial
                        .IdTipoSalHmlg = P_CAD.P_cadTipoSalHmlg

                        .TotalSet = True
                        ' TotalSet = True with MontaSet(1) opens the detail records for
                        ' CodAssunto, which was set just above.
                        .MontaSet(1)

                        Do While .Retorno = 0
                            .CodAssunto = oCarHea.CodAssunto
                            .SalvaCaracGeral()

                            ' Any nonzero Retorno after a save stops both loops and returns 0.
                            If .Retorno Then Return 0

                            .LeProximo()
                        Loop

                    End With
                End If
                ' The outer loop goes on after a match, so every header is read even once the
                ' selected one has been saved.
                .LeProximo()
                VBLibrary.VB6Methods.DoEvents6()
            Loop
        End With
        'FIM PRIMEIRO METODO COM ARRAY*****************************
        Return 1

CaracDet_Erro:
        CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Impressão")
    End Function
	
    Private Sub Form_Load() Handles MyBase.Load
        Call CR77Lib.setaHelpContextID(Me)
        Me.Icon = CR77LibView.FMDI.Icon
        Me.Left = 45
        Me.Top = 45
		
        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)

        CRTBAR1.CR_SetBarra("0000002")

        lsUsrPrivInd = P_CAD.P_Priv.CadCarac

        'metodos e propriedades da classe
        '***************************************************
        With oCarHea
            ' Both data objects must share the session connection and database type before any
            ' MontaSet call.
            .BD = CR77LibLogin.HSIS.BDConexao
            .TipoBanco = CR77LibLogin.HSIS.BDClasse
        End With

        With oCarDet
            .BD = CR77LibLogin.HSIS.BDConexao
            .TipoBanco = CR77LibLogin.HSIS.BDClasse
        End With
        '***************************************************
        With grCot
            .Cols = 3
            ' The row count follows the control height, one row per 230 units. For example, a
            ' height of 2300 gives 10 rows, with row 0 as the fixed header.
            .Rows = (.Height / 230)
            .FixedAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
            .FixedAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
            .FixedAlignment(2) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
            .ColWidth(0) = 1250
            .ColWidth(1) = 3800
            .ColWidth(2) = 1200
            .Row = 0
            .Col = 0
            .Text = "Código"
            .Col = 1
            .Text = "Denominação"
            .Col = 2
            .Text = "Manutenção"
        End With
        ' Selects the first order option. optOrdem index 0 is optOrdem_001, as built in
        ' InitializeComponents.
        optOrdem(0).Value = True
		
    End Sub
	
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        Me.MousePointer = 11
        On Error Resume Next
        ' Closes the detail form together with this one. Errors are ignored in case it is not
        ' loaded.
        VBLibrary.VB6Methods.Unload6(f77CACadastroDetalhe)
        Me.MousePointer = 0
    End Sub
	
    Private Sub grCot_Click() Handles grCot.Click
		
        grCot.Col = 0
        ' A blank code in column 0 marks an empty row, so the detail button and the toolbar are
        ' set to their no-selection state.
        If Trim(grCot.Text) = "" Then
            cmdCaract.Enabled = False
            CRTBAR1.CR_SetBarra("0000002")
        Else
            CRTBAR1.CR_SetBarra("0000001")
            cmdCaract.Enabled = True
        End If
		
        ' Extends the selection to the last column so the whole row appears selected.
        grCot.ColSel = grCot.Cols - 1
        grCot.SetFocus()
		
    End Sub
	
    Private Sub smostragrid()
        Dim nLinha As Short

        On Error GoTo ERRO_MONTA_GRID

        Me.MousePointer = 11
        grCot.Redraw = False
		
        With grCot
            ' Shrinking the grid to the header row drops the previous data rows, and the grid then
            ' regrows to a height-based count of blank rows.
            .Rows = 1
            .Rows = (.Height / 235)
        End With
		
        With oCarHea
            ' Order 0 when the first option button is set, otherwise 1.
            .OrdemSet = If(optOrdem(0).Value, 0, 1)
            .MontaSet()
		
            ' A nonzero Retorno right after MontaSet means there are no headers. The grid stays
            ' empty and the Next button is disabled.
            If .Retorno Then
                Me.MousePointer = 0
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRBotaoProximo, CRToolBar80.crEnumTBBotaoStatus.CRBotaoDesabilitado)
            Else
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRBotaoProximo, CRToolBar80.crEnumTBBotaoStatus.CRBotaoHabilitado)

                nLinha = 1
                Do While .Retorno = 0
                    grCot.Row = nLinha
                    grCot.Col = 0

                    ' The five CPM codes are hidden unless the installation's CustomID equals
                    ' CST0037. Skipped headers use no grid row.
                    If CR77LibLogin.HSIS.CustomID = "CST0037" OrElse Not (.CodAssunto = "CPMDEPTO" Or .CodAssunto = "CPMLTRAB" Or .CodAssunto = "CPMCLDP1" _
                                    Or .CodAssunto = "CPMCLDP2" Or .CodAssunto = "CPMCLCRG") Then

                        grCot.ColAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftTop
                        grCot.Text = .CodAssunto

                        grCot.Col = 1
                        grCot.ColAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftTop
                        grCot.Text = .Denominacao

                        grCot.Col = 2
                        grCot.ColAlignment(2) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
                        If .IdManutencao = 1 Then
                            grCot.Text = "Sim"
                        Else
                            grCot.Text = "Não"
                        End If

                        nLinha = nLinha + 1
                        ' Keeps a row ready for the next write. With 10 rows (0 to 9), filling row
                        ' 9 sets nLinha to 10, which is greater than 9, so Rows becomes 11.
                        If nLinha > grCot.Rows - 1 Then
                            grCot.Rows = nLinha + 1
                        End If

                    End If
                    .LeProximo()
                    VBLibrary.VB6Methods.DoEvents6()
                Loop
            End If
        End With
        grCot.Redraw = True
' Reached on both the normal and the error path. Since no row is selected after a refill, the
' detail button is disabled.
ENCERRA:
        cmdCaract.Enabled = False
        Me.MousePointer = 0
        grCot.Redraw = True
        Exit Sub

ERRO_MONTA_GRID:
        Dim lRetorno As Short
        lRetorno = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela", 0)
        Resume ENCERRA
    End Sub
	
    Private Sub grCot_DblClick() Handles grCot.DblClick
        grCot.Col = 0
        ' Blank rows are ignored. Otherwise a double-click does the same as the detail button.
        If Trim(grCot.Text) = "" Then Exit Sub
        Call cmdCaract_Click()
    End Sub
	
    ''' <summary>
    ''' Any change of order rebuilds the grid from the data source.
    ''' </summary>
    Private Sub optOrdem_Click(ByRef Index As Short)
        Call smostragrid()
    End Sub

End Class
