' Maintains the cost centres of company P_EmpCCusto and, on a second tab, the numbered breaks of
' the cost-centre code structure (start position, length, name). Both tabs work through one
' o76CentroCusto object, which reads with MontaSet and LeProximo, writes with Salva and deletes
' with Exclui, and reports its status in Retorno. The toolbar handler CRTBAR1_Clicado runs the
' operations and uses liTabAtiva to pick the tab it acts on. Grid clicks store the selection in
' sCodCCusto or liNroPosicao, and Edita and Exclui need that selection before they act. A
' successful save, and a delete once a selection exists, end by pressing Cancelar, which clears
' the edit frame and reloads the active grid. Form_Load must run first because it connects oCCusto
' to the database, lays out the columns and reads the code format that the grid and the report
' use.
Imports System.Runtime.InteropServices.Marshal
Imports VB = Microsoft.VisualBasic
Imports System.String
Imports VBLibrary
Imports CRToolBar80

Friend Class f77CentroCustoCadastro
    Inherits VBLibrary.VB6Form
    '=========================================================================================
    '= CADASTROS: Uso das informações de Empresa, Patrimônio e Contabilidade                 =
    '=========================================================================================
    '  Nome Form:     F77CCC001.FRM
    '  Objetivo:      Manter Centro de Custo

    '=========================================================================================
    '= Variavies Locais - Uso exclusivo do form =============================================
    '   Geral para o Form
    '   Dependentes do Form
    '   Uso na Carga de Combos
    '-----------------------------------------------------------------------------------------

    Private Report1 As New CRRelMgr80.CRGerenciadorRelatorios

    ''' <summary>
    ''' One o76CentroCusto serves both tabs and every list, so each routine sets the key properties
    ''' it needs just before MontaSet, Salva or Exclui and then checks Retorno.
    ''' </summary>
    Dim oCCusto As New o76CentroCusto
    ''' <summary>
    ''' Filled, together with ccustomask, by the mask read in Form_Load; the grid formats codes with
    ''' it and Imprime derives the print mask from it.
    ''' </summary>
    Dim ccustoformat As String = ""
    Dim ccustomask As String = ""
    Dim maskImpCCu As String = ""
    ''' <summary>
    ''' vtCodCC(n) holds the raw code shown on grCot row n, because the grid cell holds only the
    ''' formatted text.
    ''' </summary>
    Dim vtCodCC() As String
    Dim lsUsrPrivInd As String = ""

    ''' <summary>
    ''' Empty means no cost centre is selected, and Edita and Exclui then do nothing.
    ''' </summary>
    Dim sCodCCusto As String = ""
    ''' <summary>
    ''' -1 means no structure break is selected.
    ''' </summary>
    Dim liNroPosicao As Short
    'Variaveis de uso standard
    Dim iModoEdicao As Short   ' Modo de edicao: operacao sendo realizada
    ''' <summary>
    ''' Raised while code writes the edit fields, so the Change handlers leave the toolbar buttons
    ''' alone.
    ''' </summary>
    Dim fLoading As Boolean    ' Sinalizador de Carga do Form na Memoria
    ' Indices de Tabulacao Ativada no SSTAB
    Const CT_TABCC As Short = 0      ' 1. aba - Centros de Custo
    Const CT_TABEST As Short = 1     ' 2. aba - Estruturação da Posição (Modalidades 1 e 2)

    ''' <summary>
    ''' Starts at 0, which is CT_TABCC, matching the tab that Form_Load selects.
    ''' </summary>
    Dim liTabAtiva As Short

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
        ' The handler is attached only after InitializeComponents, which creates CRTBAR1 through
        ' InitializeComponent.
        AddHandler CRTBAR1.Clicado, AddressOf CRTBAR1_Clicado
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        ObjectIsInitializing = True
        InitializeComponent()
        ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' The toolbar acts on the tab in use: the cost centres (liTabAtiva = CT_TABCC) or the breaks
    ''' of the code structure (CT_TABEST). iModoEdicao 1 is an inclusion, 0 an edit.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button)
        ' Any runtime error in the handler shows a message and resumes at Sai_Rotina, which
        ' restores the mouse pointer.
        On Error GoTo Trata_Erros
        Dim i As Short

        Select Case button.Key
            Case "SAI"
                VB6Methods.Unload6(Me)
                Exit Sub

            Case "INCLUI"
                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivAtualiza, 0) Then Exit Sub
                iModoEdicao = 1
                ' The frame is first turned OFF, which blanks every field under fLoading, and then
                ' turned ON with the Inclusão caption. The key box is enabled only here, because
                ' sBuscaCCusto locks it for edits and Cancelar disables both key boxes.
                sSetTelaOperacao("OFF", "")
                sSetTelaOperacao("ON", "Inclusão")
                ' The previous selection is dropped, so a later Edita or Exclui finds nothing
                ' selected until a row is clicked again.
                If liTabAtiva = CT_TABCC Then
                    sCodCCusto = ""
                    txCodCentroCusto.Enabled = True
                    txCodCentroCusto.SetFocus()
                Else
                    liNroPosicao = -1
                    txNroParam.Enabled = True
                    txNroParam.SetFocus()
                End If
                CRTBAR1.CR_SetBarra("2222101")

            Case "EDITA"
                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivAtualiza, 0) Then Exit Sub
                iModoEdicao = 0
                ' An edit needs a prior grid selection; the frame is opened and then filled from
                ' the database by the Busca routine of the active tab.
                If liTabAtiva = CT_TABCC Then
                    If sCodCCusto = "" Then Exit Sub
                    sSetTelaOperacao("ON", "Edição")
                    sBuscaCCusto()
                Else
                    ' A sequence number of 0 or below counts as no selection, matching the -1
                    ' stored by Cancelar and by clicks on empty rows.
                    If liNroPosicao <= 0 Then Exit Sub
                    sSetTelaOperacao("ON", "Edição")
                    sBuscaEstrutura()
                End If
                CRTBAR1.CR_SetBarra("2222101")

            Case "EXCLUI"
                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivExclui, 0) Then Exit Sub
                ' A cost centre goes through fExcluiCCusto, which checks references before asking
                ' for confirmation. A structure break is deleted after the confirmation alone, and
                ' only a return of 6 from CR_Msg goes ahead.
                If liTabAtiva = CT_TABCC Then
                    If sCodCCusto = "" Then Exit Sub
                    fExcluiCCusto()
                Else
                    If liNroPosicao <= 0 Then Exit Sub
                    If CR77Lib.oErr.CR_Msg(12, 292, "Exclusão") = 6 Then
                        With oCCusto
                            .EstCCNroSequencial = liNroPosicao
                            .Exclui(crEnumCCustoSelectSet.cr1Estrutura)
                            ' The audit entry and the grid refresh happen only when Retorno is 0.
                            If .Retorno = 0 Then
                                oAudit.CR_Registra("Cad. Centros de Custos/Estrutura/Exclui/Nro.:" & liNroPosicao)
                                sMostraGridEstrut()
                            End If
                        End With
                    End If
                End If
                ' A refused or declined delete leaves the selection: Cancelar closes it and reloads.
                CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.COD_CANCELAR)

            Case "SALVA"
                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivAtualiza, 0) Then Exit Sub
                If liTabAtiva = CT_TABCC Then
                    ' The code is checked before the denomination; spaces alone count as empty.
                    If VB.Trim(txCodCentroCusto.Text) = "" Then
                        CR77Lib.oErr.CR_Msg(13, 64, "Crítica")
                        txCodCentroCusto.SetFocus()
                        Exit Sub
                    ElseIf VB.Trim(txDenomCentroCusto.Text) = "" Then
                        CR77Lib.oErr.CR_Msg(14, 64, "Crítica")
                        txDenomCentroCusto.SetFocus()
                        Exit Sub
                    End If
                    ' P_EmpCCusto is the company used by save, list, read and delete alike, so a
                    ' saved record appears in the list after the reload.
                    With oCCusto
                        .CodEmpresa = P_EmpCCusto
                        .CodCentroCusto = VB.Trim(txCodCentroCusto.Text)
                        .Denominacao = VB.Trim(txDenomCentroCusto.Text)
                        .CodCentroCustoMega = VB.Trim(txCodCentroCustoMega.Text)
                        .CodPatrAfetacao = VB.Trim(TxCodPatrAfetacao.Text)
                        ' The checkbox value is stored as it is, and smostragrid reads it back for
                        ' the Habilitado column.
                        .Habilitado = chkDesabilitada.Value
                        .Salva(iModoEdicao)
                        ' On a failed save the routine exits with the frame still open and the
                        ' typed values kept, so the user can correct them; no audit entry is
                        ' written.
                        If .Retorno <> 0 Then Exit Sub
                        oAudit.CR_Registra("Cad. Centros de Custos/" & If(iModoEdicao = 1, "Inclui", "Edita") & "/Cód.:" & .CodCentroCusto)
                    End With
                Else
                    ' All three numbers must pass IsNumeric. A value such as 40000 passes this
                    ' test but overflows CShort below and ends in Trata_Erros.
                    If Not VB.IsNumeric(txNroParam.Text) Or Not VB.IsNumeric(txPosInic.Text) Or Not VB.IsNumeric(txQtdePos.Text) Then
                        CR77Lib.oErr.CR_Msg(24, 16, "Crítica")
                        Exit Sub
                    ElseIf VB.Trim(txDenom.Text) = "" Then
                        CR77Lib.oErr.CR_Msg(14, 64, "Crítica")
                        txDenom.SetFocus()
                        Exit Sub
                    End If
                    With oCCusto
                        .EstCCNroSequencial = CShort(txNroParam.Text)
                        .EstCCPosInicial = CShort(txPosInic.Text)
                        .EstCCQtdePosicoes = CShort(txQtdePos.Text)
                        .EstCCDenominacao = VB.Trim(txDenom.Text)
                        .Salva(iModoEdicao, crEnumCCustoSelectSet.cr1Estrutura)
                        If .Retorno <> 0 Then Exit Sub
                        oAudit.CR_Registra("Cad. Centros de Custos/Estrutura/" & If(iModoEdicao = 1, "Inclui", "Edita") & "/Nro.:" & .EstCCNroSequencial)
                    End With
                End If
                ' After a successful save, Cancelar clears the frame and reloads the active grid,
                ' so the new or changed row appears.
                CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.COD_CANCELAR)

            Case "CANCELA"
                ' Cancelar resets the mode to 0 and disables both key boxes whatever tab is
                ' active. It then clears only the active tab's selection and reloads that tab's
                ' grid.
                iModoEdicao = 0
                sSetTelaOperacao("OFF", "")
                txCodCentroCusto.Enabled = False
                txNroParam.Enabled = False
                If liTabAtiva = CT_TABCC Then
                    sCodCCusto = ""
                    smostragrid()
                Else
                    liNroPosicao = -1
                    sMostraGridEstrut()
                End If

            Case "IMPRIME"
                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivImprime, 0) Then Exit Sub
                Me.MousePointer = 11
                ' The print mask comes from the edit format: "@" becomes "X" and a backslash is
                ' dropped while the character after it is kept, so "@@\.@@@" gives "XX.XXX".
                maskImpCCu = ""
                ' At most 30 format characters are read, and the first space ends the mask. Past
                ' the end of the format Mid returns an empty string, which adds nothing.
                For i = 1 To 30
                    Select Case VB.Mid(ccustoformat, i, 1)
                        Case " "
                            Exit For
                        Case "@"
                            maskImpCCu = maskImpCCu & "X"
                        Case "\"
                        Case Else
                            maskImpCCu = maskImpCCu & VB.Mid(ccustoformat, i, 1)
                    End Select
                Next
                ' The report connects with the application's data source and credentials and lists
                ' only the rows of company P_EmpCCusto.
                Report1.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)
                Report1.SelectionFormula = "{CENTRO_CUSTO.ccuCodEmpresa} = '" & P_EmpCCusto & "'"
                ' Apostrophes in the company name are doubled so the name stays inside the quoted
                ' formula string.
                Report1.SetFormula("NomEmpr= '" & VB.Replace(HSIS.NomeEmpresa, "'", "''") & "'", 0)
                Report1.SetFormula("maskImpCCu= '" & maskImpCCu & "'", 1)
                Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rpccus", False, 0)
                ' A failed report run shows the report's own error code and message, and control
                ' then falls through to Sai_Rotina.
                If Not Report1.Action(1) Then CR77Lib.oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)

        End Select

' Cases that run to the end reach this label, which restores the pointer that Imprime set.
Sai_Rotina:
        Me.MousePointer = 0
        Exit Sub

Trata_Erros:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume Sai_Rotina
    End Sub

    ''' <summary>
    ''' Runs four reference checks in turn and stops at the first whose CR_fNaoPodeExcluir call
    ''' returns True: employees, then accounting accounts of company P_EmpPlnContbl, then cost maps
    ''' of company P_EmpLotac, then movements. The employee and movement queries match the code in
    ''' any company. Each code is embedded with its apostrophes doubled, so a code A'B is written as
    ''' 'A''B'. The user is asked to confirm only after every check has passed.
    ''' </summary>
    Private Function fExcluiCCusto() As Boolean
        '..Consiste integridade referencial
        Dim lsSql As String = "SELECT pfuCodPessoa FROM PESSOA_FUNC WHERE"
        fExcluiCCusto = False
        lsSql = lsSql & " pfuCodCentroCusto='" & VB.Replace(sCodCCusto, "'", "''") & "'"
        If (CR77Lib.oModObj.CR_fNaoPodeExcluir(lsSql, "Colaborador")) Then Exit Function
        lsSql = "SELECT ccoCodPlanoContas FROM CONTA_CONTABIL WHERE"
        lsSql = lsSql & " ccoCaracOrgCentroCusto='" & VB.Replace(sCodCCusto, "'", "''") & "'"
        lsSql = lsSql & " AND ccoCodEmpresa='" & VB.Replace(P_EmpPlnContbl, "'", "''") & "'"
        If (CR77Lib.oModObj.CR_fNaoPodeExcluir(lsSql, "Conta Contábil")) Then Exit Function
        lsSql = "SELECT mapCodCentroCusto FROM MAPA_CUSTO WHERE"
        lsSql = lsSql & " mapCodEmpresa='" & VB.Replace(P_EmpLotac, "'", "''") & "'"
        lsSql = lsSql & " AND mapCodCentroCusto='" & VB.Replace(sCodCCusto, "'", "''") & "'"
        If (CR77Lib.oModObj.CR_fNaoPodeExcluir(lsSql, "Mapeamento")) Then Exit Function
        lsSql = "SELECT movCodCentroCusto FROM MOVIMENTO WHERE"
        lsSql = lsSql & " movCodCentroCusto='" & VB.Replace(sCodCCusto, "'", "''") & "'"
        If (CR77Lib.oModObj.CR_fNaoPodeExcluir(lsSql, "Movimento")) Then Exit Function
        '..Prossegue ...
        Dim liRetorno As Short
        ' Only a return of 6 deletes; any other answer leaves the record and the grid unchanged.
        liRetorno = CR77Lib.oErr.CR_Msg(12, 292, "Exclusão")
        If liRetorno = 6 Then
            ' From here on, errors are skipped line by line, so the pointer is reset on every
            ' path.
            On Error Resume Next
            Me.MousePointer = 11
            With oCCusto
                .CodEmpresa = P_EmpCCusto
                .CodCentroCusto = sCodCCusto
                .Exclui()
                ' On success the deletion is audited and the list is reloaded, which also rebuilds
                ' vtCodCC.
                If .Retorno = 0 Then
                    oaudit.CR_Registra("Cad. Centros de Custos/Exclui/Cód.:" & sCodCCusto)
                    smostragrid()
                End If
            End With
            Me.MousePointer = 0
        End If
Fim_fExcluiCCusto:
        Me.MousePointer = 0
        Exit Function
Erro_fExcluiCCusto:
        fExcluiCCusto = False
        Resume Fim_fExcluiCCusto
    End Function
    ''' <summary>
    ''' Rewrites the header row of grCot, which grCot.Clear in smostragrid also wipes. The column
    ''' positions must match the Cols set in Form_Load and the columns that smostragrid fills.
    ''' Habilitado is column 2 only with project allocation on; Código Mega is then column 3, and
    ''' otherwise column 2.
    ''' </summary>
    Private Sub sMontaCabec()
        grCot.Row = 0  'posiciona na primeira linha  
        grCot.Col = 0
        grCot.Text = "Código"
        grCot.Col = 1
        grCot.Text = "Denominação"
        If P_CAD.P_TipoRateioProjeto <> 0 Then
            grCot.Row = 0  'posiciona na primeira linha  
            grCot.Col = 2
            grCot.Text = "Habilitado"

            If Val(P_CAD.P_sUsaMega) = 1 Then
                grCot.Col = 3
                grCot.Text = "Código Mega"
            End If
        ElseIf (Val(P_CAD.P_sUsaMega) = 1) Then
            grCot.Col = 2
            grCot.Text = "Código Mega"
        End If
    End Sub
    ''' <summary>
    ''' Lists every structure break in grEstrut, one row for each LeProximo step while Retorno stays
    ''' 0, and adds rows when the records run past the visible size.
    ''' </summary>
    Private Sub sMostraGridEstrut()
        Dim liRow As Short
        On Error GoTo Erro_MostraEstrutura
        'limpa o grid
        With grEstrut
            ' Setting Rows to 1 drops every data row, so the next line recreates them blank. With
            ' a Height of 3075 that gives CInt(3075 / 235) = 13 rows, row 0 being the header.
            .Rows = 1
            .Rows = CInt(.Height / 235)
        End With
        Me.MousePointer = 11
        'leitura em set das entidade
        With oCCusto
            .TotalSet = True
            .MontaSet(crEnumCCustoSelectSet.cr1Estrutura)
            ' When no break exists the grid stays blank and the bar is set for an empty result.
            If .Retorno <> 0 Then
                CRTBAR1.CR_SetBarra("1022202") ' Operacao cancelada / Nao foram encontrados registros
                GoTo fim_montaestrut
            End If
            liRow = 1
            Do While .Retorno = 0
                ' insere a linha no grid
                With grEstrut
                    .Row = liRow
                    .Col = 0
                    .ColAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
                    .Text = oCCusto.EstCCNroSequencial
                    .Col = 1
                    .ColAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
                    .Text = oCCusto.EstCCPosInicial
                    .Col = 2
                    .ColAlignment(2) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
                    .Text = oCCusto.EstCCQtdePosicoes

                    .Col = 3
                    .ColAlignment(3) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftCenter
                    .Text = oCCusto.EstCCDenominacao


                    liRow = liRow + 1
                    ' With 13 rows (0 to 12), writing row 12 makes liRow 13, so Rows becomes 14
                    ' and a blank row always follows the last record.
                    If liRow > .Rows - 1 Then
                        .Rows = liRow + 1
                    End If
                End With
                .LeProximo(crEnumCCustoSelectSet.cr1Estrutura)
                ' Lets the form repaint and handle messages during a long read.
                VB6Methods.DoEvents6()
            Loop
        End With
        CRTBAR1.CR_SetBarra("1022201") ' Operacao efetuada com sucesso
fim_montaestrut:
        Me.MousePointer = 0
        Exit Sub
Erro_MostraEstrutura:
        Dim errosys As Short
        errosys = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela", 0)
        Resume fim_montaestrut

    End Sub

    ''' <summary>
    ''' A toggle counts as a user edit only outside a programmatic fill, because sBuscaCCusto and
    ''' sSetTelaOperacao set the box with fLoading raised.
    ''' </summary>
    Private Sub chkDesabilitada_Click() Handles chkDesabilitada.Click
        If Not fLoading Then
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.COD_GRAVAR, crEnumTBBotaoStatus.HABILITADO)
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.COD_CANCELAR, crEnumTBBotaoStatus.HABILITADO)
        End If
    End Sub

    ''' <summary>
    ''' Order matters here: oCCusto gets its database connection and the format mask is read before
    ''' smostragrid, which needs both.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load

        CR77Lib.setaHelpContextID(Me)
        Me.Icon = FMDI.Icon
        ' lsUsrPrivInd is the value that every toolbar privilege check is made against.
        lsUsrPrivInd = P_CAD.P_Priv.CadCCusto          ' Privilegios do Usr no Fonte

        SSTab1.Tab = CT_TABCC

        'Configurações Iniciais
        'Verifica o tipo de rateio do projeto
        If P_CAD.P_TipoRateioProjeto <> 0 Then
            TxCodPatrAfetacao.Enabled = True
            Me.Height = 7695
            Me.SSTab1.Height = 6000
            oCCusto.TipoRateioProj = "1"
            chkDesabilitada.Visible = True
            Label8.Visible = True
            TxCodPatrAfetacao.Visible = True

            frEdicaoCC.Height = 1560
            If Val(P_CAD.P_sUsaMega) = 1 Then
                lblMega.Visible = True
                txCodCentroCustoMega.Visible = True
                frEdicaoCC.Height = 1800
                SSTab1.Height = 6000
                Me.Height = 7920
            End If
        Else
            oCCusto.TipoRateioProj = "0"
            chkDesabilitada.Visible = False
            Label8.Visible = False
            TxCodPatrAfetacao.Visible = False

            frEdicaoCC.Height = 1140
            Me.SSTab1.Height = 6000
            Me.Height = 7350

            If Val(P_CAD.P_sUsaMega) = 1 Then
                lblMega.Visible = True
                txCodCentroCustoMega.Visible = True
                lblMega.Top = 1035
                txCodCentroCustoMega.Top = 1005

                frEdicaoCC.Height = 1540
                SSTab1.Height = 6000
                Me.Height = 7560
            End If

        End If

        With oCCusto
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With
        'Mostra o titulo de acordo com o parametro do Segurança
        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)

        CRTBAR1.CR_SetBarra("1022201")

        ' top e left de tela ( 1% da tela = 15 1/4 pixels
        Me.Left = 45
        Me.Top = 45
        'Altera tab "Centros de Custo"

        ' inicializacao do grid com os centros de custos cadastrados/existentes
        grCot.Cols = 2
        ' The row count fills the visible height at about 230 units per row; smostragrid adds rows
        ' beyond that as needed.
        grCot.Rows = CInt(grCot.Height / 230)

        grCot.FixedAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
        grCot.FixedAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter

        grCot.ColWidth(0) = 2500
        grCot.ColWidth(1) = 3750

        ' grCotAux takes the same columns and headers as grCot but gets no data rows in this code.
        ' smostragrid shows it in grCot's place while loading.
        grCotAux.Cols = 2
        grCotAux.Rows = CInt(grCot.Height / 230)
        grCotAux.FixedAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
        grCotAux.FixedAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter

        grCotAux.ColWidth(0) = 2500
        grCotAux.ColWidth(1) = 3750

        grCotAux.Row = 0  'posiciona na primeira linha  
        grCotAux.Col = 0
        grCotAux.Text = "Código"
        grCotAux.Col = 1
        grCotAux.Text = "Denominação"

        'Mostra o Grid Centro de Custo
        If P_CAD.P_TipoRateioProjeto <> 0 Then 'Descritivo da coluna Habilitor (O grid configura as colunas usada apenas no rateio por projeto).

            If Val(P_CAD.P_sUsaMega) = 1 Then

                ' With allocation and Mega on, the four columns are 1500, 2350, 940 and 1500 wide.
                ' Each branch sets grCot and grCotAux alike, so the swap in smostragrid shows the
                ' same headers.
                grCotAux.Cols = 4
                grCotAux.FixedAlignment(2) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter

                grCotAux.ColWidth(0) = 1500
                grCotAux.ColWidth(1) = 2350
                grCotAux.ColWidth(2) = 940
                grCotAux.ColWidth(3) = 1500

                grCotAux.Row = 0
                grCotAux.Col = 2
                grCotAux.Text = "Habilitado"

                grCotAux.Col = 3
                grCotAux.Text = "Código Mega"

                grCot.Cols = 4
                grCot.FixedAlignment(2) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter

                grCot.ColWidth(0) = 1500
                grCot.ColWidth(1) = 2350
                grCot.ColWidth(2) = 940
                grCot.ColWidth(3) = 1500

                grCot.Row = 0 'posiciona na primeira linha  
                grCot.Col = 2
                grCot.Text = "Habilitado"
                grCot.Col = 3
                grCot.Text = "Código Mega"

            Else

                grCotAux.Cols = 3
                grCotAux.FixedAlignment(2) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter

                grCotAux.ColWidth(0) = 1800
                grCotAux.ColWidth(1) = 3350
                grCotAux.ColWidth(2) = 1140

                grCotAux.Row = 0  'posiciona na primeira linha  
                grCotAux.Col = 2
                grCotAux.Text = "Habilitado"

                grCot.Cols = 3
                grCot.FixedAlignment(2) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter

                grCot.ColWidth(0) = 1800
                grCot.ColWidth(1) = 3350
                grCot.ColWidth(2) = 1140

                grCot.Row = 0 'posiciona na primeira linha  
                grCot.Col = 2
                grCot.Text = "Habilitado"

            End If

        ElseIf (Val(P_CAD.P_sUsaMega) = 1) Then
            grCotAux.Cols = 3
            grCotAux.FixedAlignment(2) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter

            grCotAux.ColWidth(0) = 1500
            grCotAux.ColWidth(1) = 3350
            grCotAux.ColWidth(2) = 1440

            grCotAux.Row = 0  'posiciona na primeira linha  
            grCotAux.Col = 2
            grCotAux.Text = "Código Mega"

            grCot.Cols = 3
            grCot.FixedAlignment(2) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter

            grCot.ColWidth(0) = 1500
            grCot.ColWidth(1) = 3350
            grCot.ColWidth(2) = 1440

            grCot.Row = 0 'posiciona na primeira linha  
            grCot.Col = 2
            grCot.Text = "Código Mega"
        End If
        ' inicializacao do grid com estrutura propriamente dita - windows de cad/insere estrut
        With grEstrut
            .Cols = 4
            ' grEstrut's row count comes from grCot's height, and is set before grEstrut's own
            ' height is reduced below.
            .Rows = CInt(grCot.Height / 230)
            .FixedAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .FixedAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .FixedAlignment(2) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .FixedAlignment(3) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter

            .ColWidth(0) = 750
            .ColWidth(1) = 750
            .ColWidth(2) = 1150
            .ColWidth(3) = 3750

            .Row = 0  'posiciona na primeira linha  
            .Col = 0
            .Text = "#"
            .Col = 1
            .Text = "Posição Inicial"
            .Col = 2
            .Text = "Quantidade"
            .Col = 3
            .Text = "Denominação"
        End With
        ' With neither allocation nor Mega the cost-centre frame is at its shortest, and the
        ' structure grid and its frame are resized and moved to match.
        If P_CAD.P_TipoRateioProjeto = 0 And Val(P_CAD.P_sUsaMega) = 0 Then

            grEstrut.Height = 3075
            frEdicaoEst.Top = 3480
            frEdicaoEst.Height = 1755

        End If

        ' leitura de mascaras
        If (CR77Lib.oModObj.CR_fGetMascEdicao(10, "global", ccustomask, ccustoformat)) > 0 Then
            CR77Lib.oErr.CR_Msg(36, 64, "Crítica")
            GoTo Final_Load
        End If

        smostragrid()

        ' A new report manager replaces the one created with the field and receives its preview
        ' settings along with the form caption.
        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        CR77LibRelats.CR_s77SetRPreviewDim(Me.Report1, Me.Caption)

Final_Load:
    End Sub
    ''' <summary>
    ''' Fills the structure fields for liNroPosicao. The key is assigned and TotalSet is False,
    ''' unlike the list routines, which set TotalSet True and walk the set with LeProximo. When
    ''' Retorno is not 0 the fields are left as they were. fLoading is cleared at the label on every
    ''' path, because errors resume at the next line.
    ''' </summary>
    Private Sub sBuscaEstrutura()
        On Error Resume Next
        'controla habilitação do text de numero de parametro (chave primaria)
        txNroParam.Enabled = False
        fLoading = True
        'busca as informações referntes à estrutura da posição
        With oCCusto
            .EstCCNroSequencial = liNroPosicao
            .TotalSet = False
            .MontaSet(crEnumCCustoSelectSet.cr1Estrutura)
            If .Retorno <> 0 Then
                GoTo fim_sBuscaestrut
            End If
            txNroParam.Text = .EstCCNroSequencial
            txPosInic.Text = .EstCCPosInicial
            txQtdePos.Text = .EstCCQtdePosicoes
            txDenom.Text = .EstCCDenominacao
        End With
fim_sBuscaestrut:
        fLoading = False

    End Sub

    ''' <summary>
    ''' Reads with P_EmpCCusto as the company, the same one the list and the delete use. The
    ''' patrimônio and checkbox values are only loaded when allocation is on.
    ''' </summary>
    Private Sub sBuscaCCusto()
        On Error Resume Next
        'controla habilitação do text de centro de custo
        txCodCentroCusto.Text = sCodCCusto
        txCodCentroCusto.Enabled = False
        fLoading = True
        'busca as informações referentes ao centro de custo
        With oCCusto
            .CodEmpresa = P_EmpCCusto
            .CodCentroCusto = sCodCCusto
            .TotalSet = False
            .MontaSet(crEnumCCustoSelectSet.cr0CCusto)
            If .Retorno <> 0 Then
                GoTo fim_sBuscacCusto
            End If
            txDenomCentroCusto.Text = .Denominacao
            If P_CAD.P_TipoRateioProjeto <> 0 Then
                TxCodPatrAfetacao.Text = .CodPatrAfetacao
                chkDesabilitada.Value = .Habilitado
            End If
            ' The Mega code is loaded whenever Mega is on, whatever the allocation setting.
            If Val(P_CAD.P_sUsaMega) = 1 Then
                txCodCentroCustoMega.Text = .CodCentroCustoMega
            End If


        End With
fim_sBuscacCusto:
        fLoading = False


    End Sub


    ''' <summary>
    ''' Opens or closes the edit frame of the tab in liTabAtiva, so that variable must already name
    ''' the intended tab. ON only sets the caption and enables the frame. Any other pModo clears the
    ''' fields under fLoading, unchecks the box and moves the grid selection back to column 0.
    ''' </summary>
    Private Sub sSetTelaOperacao(ByVal pModo As String, ByVal pTitulo As String)
        'verifica a tab ativa
        Select Case liTabAtiva
            Case CT_TABCC
                'inicializa e habilita/desabilita a tela de edicao
                If pModo = "ON" Then
                    Me.frEdicaoCC.Caption = pTitulo
                    Me.frEdicaoCC.Enabled = True
                Else
                    fLoading = True
                    Me.frEdicaoCC.Caption = "<>"
                    Me.frEdicaoCC.Enabled = False

                    txCodCentroCusto.Text = ""
                    txCodCentroCustoMega.Text = ""
                    txDenomCentroCusto.Text = ""
                    TxCodPatrAfetacao.Text = ""

                    chkDesabilitada.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked

                    grCot.Col = 0
                    grCot.ColSel = 0
                    fLoading = False
                End If

            Case CT_TABEST
                'inicializa e habilita/desabilita a tela de edicao
                If pModo = "ON" Then
                    Me.frEdicaoEst.Caption = pTitulo
                    Me.frEdicaoEst.Enabled = True
                Else
                    fLoading = True
                    Me.frEdicaoEst.Caption = "<>"
                    Me.frEdicaoEst.Enabled = False

                    txNroParam.Text = ""
                    txPosInic.Text = ""
                    txQtdePos.Text = ""
                    txDenom.Text = ""

                    grEstrut.Col = 0
                    grEstrut.ColSel = 0
                    fLoading = False
                End If

        End Select

    End Sub

    ''' <summary>
    ''' Releases the business object and the code array when the form closes; errors here do not
    ''' stop the routine.
    ''' </summary>
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        Me.MousePointer = 11
        On Error Resume Next
        oCCusto = Nothing
        VB6ArrayMethods.Erase6(vtCodCC)
        Me.MousePointer = 0
    End Sub

    ''' <summary>
    ''' Reads column 0 of the clicked row. A blank cell means an empty row and triggers Cancelar.
    ''' Otherwise the raw code is taken from vtCodCC at the same row index, because the cell holds
    ''' the formatted code, and ColSel = 1 highlights the code and Denominação cells.
    ''' </summary>
    Private Sub grCot_Click() Handles grCot.Click


        With grCot
            .Col = 0
            If VB.Trim(.Text) = "" Then
                sCodCCusto = ""
                CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.COD_CANCELAR)
            Else
                'le codigo do centro de custo selecionado, para posterior leitura
                sCodCCusto = vtCodCC(.Row)
                CRTBAR1.CR_SetBarra("2112101")
                .ColSel = 1
            End If
        End With
    End Sub
    ''' <summary>
    ''' Rebuilds grCot from every cost centre of P_EmpCCusto. grCot stays hidden behind grCotAux
    ''' while it fills. When the first read fails, the early jump leaves grCotAux showing, so a
    ''' company with no cost centres gets a grid with headers only.
    ''' </summary>
    Private Sub smostragrid()
        Dim liRows As Short
        On Error GoTo Erro_smostragrid
        Me.MousePointer = 11
        'Limpa o grid
        grCot.Clear()
        sMontaCabec()
        grCot.Visible = False
        grCotAux.Visible = True
        With oCCusto
            .CodEmpresa = P_EmpCCusto
            .TotalSet = True
            .MontaSet(crEnumCCustoSelectSet.cr0CCusto)
            If .Retorno <> 0 Then
                Me.MousePointer = 0
                CRTBAR1.CR_SetBarra("1022202") ' Operacao cancelada / Nao foram encontrados registros
                GoTo fim_smostragrid
            End If
            liRows = 1
            Do While .Retorno = 0
                ' insere a linha no grid
                With grCot
                    .Row = liRows
                    ' vtCodCC grows with the rows, so vtCodCC(n) matches grid row n; index 0
                    ' belongs to the header and is never set here.
                    ReDim Preserve vtCodCC(liRows)
                    vtCodCC(liRows) = oCCusto.CodCentroCusto
                    .Col = 0
                    .ColAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
                    ' The "!" prefix makes Format fill the placeholders from the left, so a code
                    ' shorter than the mask lines up at its start.
                    .Text = VB6Methods.Format6(oCCusto.CodCentroCusto, "!" & ccustoformat, 0, 0)
                    .Col = 1
                    .ColAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftCenter
                    .Text = oCCusto.Denominacao

                    If P_CAD.P_TipoRateioProjeto <> 0 Then
                        .Col = 2
                        ' A Habilitado of 0 (Desabilitada unchecked) is shown as Sim, and any
                        ' other value as Não.
                        If oCCusto.Habilitado = 0 Then
                            .Text = "Sim"
                        Else
                            .Text = "Não"
                        End If

                        If Val(P_CAD.P_sUsaMega) = 1 Then
                            .Col = 3
                            .Text = oCCusto.CodCentroCustoMega
                        End If
                    ElseIf (Val(P_CAD.P_sUsaMega) = 1) Then
                        .Col = 2
                        .Text = oCCusto.CodCentroCustoMega
                    End If

                    liRows = liRows + 1
                    If liRows > (grCot.Rows - 1) Then
                        .Rows = liRows + 1
                    End If
                End With
                .LeProximo(crEnumCCustoSelectSet.cr0CCusto)
                VB6Methods.DoEvents6()
            Loop
        End With
        grCotAux.Visible = False
        grCot.Visible = True
        CRTBAR1.CR_SetBarra("1022201")
fim_smostragrid:
        Me.MousePointer = 0
        Exit Sub
Erro_smostragrid:
        Dim errosys As Short
        errosys = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela", 0)
        Resume fim_smostragrid

    End Sub
    ''' <summary>
    ''' Selects a row the same way as grCot_Click, but instead of setting the bar it presses the
    ''' toolbar's Exibir button with the code already stored.
    ''' </summary>
    Private Sub grCot_DblClick() Handles grCot.DblClick

        With grCot
            .Col = 0
            If VB.Trim(.Text) = "" Then
                sCodCCusto = ""
                CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.COD_CANCELAR)
            Else
                'le codigo do centro de custo selecionado, para posterior leitura
                sCodCCusto = vtCodCC(.Row)
                'gera evento de click no botao da toolbar "exibir"
                CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.COD_EXIBIR)
                .ColSel = 1
            End If
        End With
    End Sub

    ''' <summary>
    ''' Column 0 holds the sequence number as plain text, so it is converted directly without a
    ''' lookup array, and ColSel = 3 highlights the whole row.
    ''' </summary>
    Private Sub grEstrut_Click() Handles grEstrut.Click

        With grEstrut
            .Col = 0
            If VB.Trim(.Text) = "" Then
                liNroPosicao = -1
                CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.COD_CANCELAR)
            Else
                'le o numero da posicao selecionada, para posterior leitura
                liNroPosicao = CShort(.Text)
                CRTBAR1.CR_SetBarra("2112101")
                .ColSel = 3
            End If
        End With
    End Sub

    Private Sub grEstrut_DblClick() Handles grEstrut.DblClick

        With grEstrut
            .Col = 0
            If VB.Trim(.Text) = "" Then
                liNroPosicao = -1
                CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.COD_CANCELAR)
            Else
                'le o numero da posicao selecionada, para posterior leitura
                liNroPosicao = CShort(.Text)
                'gera evento de click no botao da toolbar "exibir"
                CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.COD_EXIBIR)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Cancelar is pressed before liTabAtiva changes, so it clears the frame of the tab being left
    ''' and reloads that tab's grid. The new tab's grid is loaded afterwards.
    ''' </summary>
    Private Sub SSTab1_Click(ByRef PreviousTab As Short) Handles SSTab1.Click
        CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.COD_CANCELAR)
        If SSTab1.Tab = CT_TABEST Then
            liTabAtiva = CT_TABEST
            CRTBAR1.CR_SetBarra("1022201")
            sMostraGridEstrut()
        Else
            liTabAtiva = CT_TABCC
            smostragrid()
        End If
    End Sub

    ''' <summary>
    ''' Each Change handler enables Gravar and Cancelar only when the user types, because code that
    ''' fills these boxes raises fLoading first.
    ''' </summary>
    Private Sub txCodCentroCustoMega_Change() Handles txCodCentroCustoMega.Change
        If Not fLoading Then
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.COD_GRAVAR, crEnumTBBotaoStatus.HABILITADO)
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.COD_CANCELAR, crEnumTBBotaoStatus.HABILITADO)
        End If

    End Sub

    Private Sub TxCodPatrAfetacao_Change() Handles TxCodPatrAfetacao.Change
        If Not fLoading Then
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.COD_GRAVAR, crEnumTBBotaoStatus.HABILITADO)
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.COD_CANCELAR, crEnumTBBotaoStatus.HABILITADO)
        End If

    End Sub

    Private Sub txDenom_Change() Handles txDenom.Change
        ' controles de habilita/desabilita de botoes da toolbar
        If Not fLoading Then
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.COD_GRAVAR, crEnumTBBotaoStatus.HABILITADO)
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.COD_CANCELAR, crEnumTBBotaoStatus.HABILITADO)
        End If

    End Sub

    Private Sub txDenomCentroCusto_Change() Handles txDenomCentroCusto.Change
        ' controles de habilita/desabilita de botoes da toolbar
        If Not fLoading Then
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.COD_GRAVAR, crEnumTBBotaoStatus.HABILITADO)
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.COD_CANCELAR, crEnumTBBotaoStatus.HABILITADO)
        End If

    End Sub

    Private Sub txPosInic_Change() Handles txPosInic.Change
        ' controles de habilita/desabilita de botoes da toolbar
        If Not fLoading Then
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.COD_GRAVAR, crEnumTBBotaoStatus.HABILITADO)
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.COD_CANCELAR, crEnumTBBotaoStatus.HABILITADO)
        End If

    End Sub

    ''' <summary>
    ''' sBuscaEstrutura fills txPosInic, txQtdePos and txDenom with fLoading raised, so opening a
    ''' break for editing does not enable Gravar by itself.
    ''' </summary>
    Private Sub txQtdePos_Change() Handles txQtdePos.Change

        ' controles de habilita/desabilita de botoes da toolbar
        If Not fLoading Then
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.COD_GRAVAR, crEnumTBBotaoStatus.HABILITADO)
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.COD_CANCELAR, crEnumTBBotaoStatus.HABILITADO)
        End If

    End Sub

End Class
