' Form_Load prepares the detail editor for the lookup table whose id is in P_CAD.P_cahIdTab. It
' first sets up the toolbar, icon and database objects, then resets the shared P_CAD flags and
' hides every optional input. One Select Case then lays out the grCot grid header, picks the
' frEdicao height and sets the flag that marks the table's extra code column. A second Select and
' a closing If set the input lengths for the code and description fields, and the If has the last
' word on txDenom. P_CAD is the shared state here: the table id, name and privilege are read from
' it, and the flags are written back into it. Only after all of this does the form show itself and
' call smostragrid.
Partial Class f77CACadastroDetalhe
    Inherits VBLibrary.VB6Form

    '*****************************************************************************
    '*  Evento   : Form_Load                                                     *
    '*****************************************************************************
    Private Sub Form_Load() Handles MyBase.Load

        CR77Lib.setaHelpContextID(Me)

        CR77LibView.CR_s76CenterForm(Me)

        ' The icon is taken from the form held in CR77LibView.FMDI, cast to VB6Form, so this
        ' window carries the same icon as that form.
        Me.Icon = CType(CR77LibView.FMDI, VBLibrary.VB6Form).Icon
        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        ' This button pattern is not final for every table: the length Select further down runs
        ' later and replaces it for TPFORNEC.
        CRTBAR1.CR_SetBarra("12222")
        With oCarDet
            ' The detail object and PL1 get the same connection and database class from the login
            ' session. Both are assigned before smostragrid runs at the end of this handler.
            .BD = CR77LibLogin.HSIS.BDConexao
            .TipoBanco = CR77LibLogin.HSIS.BDClasse
        End With
        With PL1
            ' PL1 uses the names DBClasse and DBConexao, while oCarDet uses TipoBanco and BD, but
            ' both receive the same two session values.
            .DBClasse = CR77LibLogin.HSIS.BDClasse
            .DBConexao = CR77LibLogin.HSIS.BDConexao
        End With

        '-- HEADER SUPERIOR
        stBar_Control.Width = Me.Width / 15 - 1
        ' The status bar width set just above is the form width divided by 15, minus 1, so a width
        ' of 9000 gives 599. Panel 1 then shows the table id and panel 2 its denomination, both
        ' read from P_CAD.
        With stBar
            .Panels(1).Text = P_CAD.P_cahIdTab
            .Panels(2).Text = P_CAD.P_cahDenominacao
        End With

        ' liOrdem restarts at 0 on every load, and lsUsrPrivInd keeps a copy of the privilege
        ' value that the caller left in P_CAD.
        liOrdem = 0
        lsUsrPrivInd = P_CAD.P_cahUsrPriv
        '-- DEFINIçãO DOS PRIVILÉGIOS
        P_CAD.P_cadTbsRAIS = False        '-- PODE EXISTIR UM CÓDIGO LIGADO À RAIS
        P_CAD.P_cadTpCtrTRCT = False      '-- PODE EXISTIR UM CÓDIGO LIGADO À AO TIPO DE CONTRATO ESOCIAL (TRCT)
        P_CAD.P_cadPrazos = False         '-- EXISTEM PRAZOS - INDICADOR PARA EXISTIR UM PRAZO
        P_CAD.P_cadMatric = False         '-- EXISTEM MATRÍCULAS - INDICADOR PARA EXISTIR UM CÓDIGO DE MATRÍCULA
        P_CAD.P_cadTbsNvl = False         '-- HÁ SUB-TABELAS "NIVEL"
        P_CAD.P_cadTpAfHomologNet = False '-- AFASTAMENTOS HOMOLOGNET
        P_CAD.P_cadTpRescESocial = False  '-- HÁ UMA TABELA QUE DEFINE O CÓD DE RESCISÃO DA TABELA ESOCIAL RESCISÃO EM VEZ DO CÓD FGT/RAIS
        P_CAD.P_cadTipoSalHmlg = False    '-- HOMOLOGNET T001
        P_CAD.P_cadTpLograd = False       '-- TPLOGRAD ESOCIAL

        '-- INICIALIZA OS CAMPOS DE ENTRADA DE DADOS DE ACORDO COM AS CONFIGURAÇÕES
        txCodNivel.Visible = False
        ' The nivel code box, its label and lookup button 0 start hidden. Only the HABILID case
        ' turns them back on.
        lblCodNvl.Visible = False
        cmdPlstPr(0).Visible = False

        ' The RAIS code box and its label are hidden here, and no case below makes them visible
        ' again.
        txCodRAIS.Visible = False
        lbCodRais.Visible = False

        ' lblNivel is emptied so that no text is shown next to the nivel code before a record is
        ' loaded.
        lblNivel.Caption = ""

        '-- FLAG DESTINADO AOS ATRIBUTOS CDFGTS, CDRELRAIS E CDMOVCAGED
        '   QUE DETERMINARÁ QUAL DOS 3 CÓDIGOS SERÁ INFORMADO
        P_CAD.P_cadCdResc = False

        ' The FGTS, RAIS and CAGED inputs and lookup buttons 1 to 3 start hidden. The CAUSARES and
        ' TPAD cases hide them again, so those codes appear only as grid columns. Later, TPAFHNET
        ' and TPRSESOC re-show button 1.
        lblCodFGTS.Visible = False
        txCodFGTS.Visible = False
        cmdPlstPr(1).Visible = False
        lblFGTS.Caption = ""
        ' P_cadCdAdm defaults to 0 here. The TPAD cases below set it to 1, 2 or 3.
        P_CAD.P_cadCdAdm = 0

        lblCodRsRAIS.Visible = False
        txCodRsRAIS.Visible = False
        cmdPlstPr(2).Visible = False
        lblRsRAIS.Caption = ""

        lblCodCAGED.Visible = False
        txCodCAGED.Visible = False
        cmdPlstPr(3).Visible = False
        lblCAGED.Caption = ""

        ' These frames start hidden. The shared seventeen-table case shows one of the eSocial
        ' frames for four of its tables, and TIPCONTR shows frTpContrESocial.
        frCargosCipa.Visible = False
        frIdentEquip.Visible = False
        frAltSalarial.Visible = False
        frTpContrESocial.Visible = False

        ' The grau de instrução flag starts False and is set only by the GRAUINST case.
        P_CAD.P_cadGrauInst = False

        P_CAD.P_cadNvlIdm = False
        ' The description box is given fixed coordinates and hidden. Only the four NVLIDM tables
        ' make it visible, and they also enlarge frEdicao to hold it.
        lblDescricao.Location = New Point(165, 87)
        txDescricao.Location = New Point(224, 84)
        lblDescricao.Visible = False
        txDescricao.Visible = False

        '-- DEFINIR OS PARÂMETROS DO GRID GRCOT
        Select Case P_CAD.P_cahIdTab
            ' Every Case builds grCot the same way. It sets the column count, derives the row
            ' count from the grid height, then sets header alignment and widths. Header text is
            ' written into row 0 by moving .Col before each .Text. Rows is Height / 230, so a grid
            ' 4600 high gets 20 rows.
            Case "NVLIDMEN", "NVLIDMES", "NVLIDMLE", "NVLIDMFA"
                With grCot
                    .Cols = 3
                    .Rows = .Height / 230
                    .FixedAlignment(0) = 5
                    .FixedAlignment(1) = 5
                    .FixedAlignment(2) = 5
                    ' Here 1500 + 5500 + 3150 = 10150. The seventeen-table layout (1500 + 6650 +
                    ' 2000) and the two-column Case Else layout (1500 + 8650) have the same total.
                    .ColWidth(0) = 1500
                    .ColWidth(1) = 5500
                    .ColWidth(2) = 3150
                    .Row = 0
                    .Col = 0
                    .Text = "Característica"
                    .Col = 1
                    .Text = "Denominação"
                    .Col = 2
                    .Text = "Descrição"
                    '-- PODE EXISTIR UM CÓDIGO LIGADO À TABELA DE NIVEIS
                    P_CAD.P_cadNvlIdm = True
                    lblDescricao.Visible = True
                    txDescricao.Visible = True
                    ' This case sets the whole Size of frEdicao. Every other case changes only its
                    ' Height.
                    frEdicao.Size = New System.Drawing.Size(677, 153)      '--- REDIMENSIONAR A ALTURA DO FRAME
                End With
            ' TPLOGRAD uses the same column widths as the NVLIDM tables, but its third header is
            ' the eSocial code. It sets P_cadTpLograd instead of showing the description box.
            Case "TPLOGRAD"
                With grCot
                    .Cols = 3
                    .Rows = .Height / 230
                    .FixedAlignment(0) = 5
                    .FixedAlignment(1) = 5
                    .FixedAlignment(2) = 5
                    .ColWidth(0) = 1500
                    .ColWidth(1) = 5500
                    .ColWidth(2) = 3150
                    .Row = 0
                    .Col = 0
                    .Text = "Característica"
                    .Col = 1
                    .Text = "Denominação"
                    .Col = 2
                    .Text = "Cód.eSocial"
                    '-- PODE CONSTAR A TABELA TPLOGRAD.ESOCIAL
                    P_CAD.P_cadTpLograd = True
                    frEdicao.Height = 1800
                End With
            ' Seventeen tables share this layout: a wide Denominação column and a narrower third
            ' column. The third column's header depends on the table, and every one of these
            ' tables sets P_cadTbsRAIS.
            Case "MOVRAIS", "RACAURES", "TPSLRAIS", "VINCRAIS", "TPDEFIC", _
                 "ESTCIVIL", "NACIONAL", "CATEGTRA", "TABOCOR", "PARECMED", _
                 "RISCOCUP", "CARGOCIP", "TBPAISES", "RACACOR", "TPEQUIP", _
                 "LOCACID", "HSTSALAR"
                With grCot
                    .Cols = 3
                    .Rows = .Height / 230
                    .FixedAlignment(0) = 5
                    .FixedAlignment(1) = 5
                    .FixedAlignment(2) = 5
                    .ColWidth(0) = 1500
                    .ColWidth(1) = 6650
                    .ColWidth(2) = 2000
                    .Row = 0
                    .Col = 0
                    .Text = "Característica"
                    .Col = 1
                    .Text = "Denominação"
                    .Col = 2
                    ' The third header is chosen by table id. For example, NACIONAL gets
                    ' Cód.eSocial/RFB, while a table not named in this chain, such as MOVRAIS or
                    ' VINCRAIS, falls to the Cód. RAIS header.
                    If P_CAD.P_cahIdTab = "ESTCIVIL" Or P_CAD.P_cahIdTab = "CATEGTRA" Or _
                       P_CAD.P_cahIdTab = "TABOCOR" Or P_CAD.P_cahIdTab = "PARECMED" Or _
                       P_CAD.P_cahIdTab = "TPLOGRAD" Or P_CAD.P_cahIdTab = "RACACOR" Then
                        .Text = "Cód.eSocial"
                    ElseIf P_CAD.P_cahIdTab = "NACIONAL" Then
                        .Text = "Cód.eSocial/RFB"
                    ElseIf P_CAD.P_cahIdTab = "RISCOCUP" Then
                        .Text = "Ordenação"
                    ElseIf P_CAD.P_cahIdTab = "CARGOCIP" Then
                        .Text = "Cód.Humanus"
                    ElseIf P_CAD.P_cahIdTab = "TBPAISES" Then
                        .Text = "Cód.Lote NIS"
                    ElseIf P_CAD.P_cahIdTab = "TPEQUIP" Then
                        .Text = "Id.Equip.eSocial"
                    ElseIf P_CAD.P_cahIdTab = "HSTSALAR" Then
                        .Text = "Cód.Alt. eSocial"
                    ElseIf P_CAD.P_cahIdTab = "LOCACID" Then
                        .Text = "Tp.Local Acid.(eSocial)"
                    Else
                        .Text = "Cód. RAIS"
                    End If
                    '-- HÁ UMA TABELA DE RAIS VINCULADA
                    P_CAD.P_cadTbsRAIS = True
                    ' CARGOCIP, TPEQUIP, HSTSALAR and LOCACID get a taller edit frame of 2300, and
                    ' each makes exactly one extra frame visible. The other thirteen tables in
                    ' this case use height 1515 and change no frame here.
                    If P_CAD.P_cahIdTab = "CARGOCIP" Then
                        frEdicao.Height = 2300
                        '-- NÃO EXISTE TPCONTR-ESOCIAL NA TABELA
                        frTpContrESocial.Caption = False
                        frCargosCipa.Visible = True
                        frIdentEquip.Visible = False
                        frAltSalarial.Visible = False
                        frTpLocAcid.Visible = False
                    ElseIf P_CAD.P_cahIdTab = "TPEQUIP" Then
                        frEdicao.Height = 2300
                        '-- NÃO EXISTE TPCONTR-ESOCIAL NA TABELA
                        frTpContrESocial.Caption = False
                        frCargosCipa.Visible = False
                        frIdentEquip.Visible = True
                        frAltSalarial.Visible = False
                        frTpLocAcid.Visible = False
                    ElseIf P_CAD.P_cahIdTab = "HSTSALAR" Then
                        frEdicao.Height = 2300
                        '-- NÃO EXISTE TPCONTR-ESOCIAL NA TABELA
                        frTpContrESocial.Caption = False
                        frCargosCipa.Visible = False
                        frIdentEquip.Visible = False
                        frAltSalarial.Visible = True
                        frTpLocAcid.Visible = False
                    ElseIf P_CAD.P_cahIdTab = "LOCACID" Then
                        frEdicao.Height = 2300
                        frCargosCipa.Visible = False
                        frIdentEquip.Visible = False
                        frAltSalarial.Visible = False
                        '-- NÃO EXISTE TPCONTR-ESOCIAL NA TABELA
                        frTpContrESocial.Caption = False
                        frTpLocAcid.Visible = True
                    Else
                        frEdicao.Height = 1515
                    End If
                End With
            ' GRAUINST is the only four-column layout that carries both a RAIS code and an eSocial
            ' code. It sets P_cadGrauInst.
            Case "GRAUINST"
                With grCot
                    .Cols = 4
                    .Rows = .Height / 230
                    .FixedAlignment(0) = 5
                    .FixedAlignment(1) = 5
                    .FixedAlignment(2) = 5
                    .FixedAlignment(3) = 5
                    .ColWidth(0) = 1500
                    .ColWidth(1) = 5500
                    .ColWidth(2) = 1500
                    .ColWidth(3) = 1500
                    .Row = 0
                    .Col = 0
                    .Text = "Característica"
                    .Col = 1
                    .Text = "Denominação"
                    .Col = 2
                    .Text = "Cód. RAIS"
                    .Col = 3
                    .Text = "Cód.eSocial"
                    '-- HÁ UM CÓDIGO DE GRAU DE INSTRUÇÃO PARA OS PROGRAMAS RETORNOS, AFASTAMENTOS E ADMISSÕES
                    P_CAD.P_cadGrauInst = True
                    frEdicao.Height = 1800
                End With
            ' HABILID is the only case that shows the nivel code box, its label and lookup button
            ' 0, which were hidden at the start.
            Case "HABILID"
                With grCot
                    .Cols = 3
                    .Rows = .Height / 230
                    .FixedAlignment(0) = 5
                    .FixedAlignment(1) = 5
                    .FixedAlignment(2) = 5
                    .ColWidth(0) = 1500
                    .ColWidth(1) = 5500
                    .ColWidth(2) = 1000
                    .Row = 0
                    .Col = 0
                    .Text = "Característica"
                    .Col = 1
                    .Text = "Denominação"
                    .Col = 2
                    .Text = "Cód. Nível"
                    '-- HÁ UMA TABELA DA SUBTABELA DE NIVEIS VINCULADA
                    P_CAD.P_cadTbsNvl = True
                    txCodNivel.Visible = True
                    lblCodNvl.Visible = True
                    cmdPlstPr(0).Visible = True
                    frEdicao.Height = 1515
                End With
            ' CAUSARES, TPADCAGE, TPADFGTS and TPADRAIS share a five-column layout with FGTS, RAIS
            ' and CAGED columns and an edit frame height of 2235. Among them, only CAUSARES sets
            ' P_cadCdResc.
            Case "CAUSARES"
                With grCot
                    .Cols = 5
                    .Rows = .Height / 230
                    .FixedAlignment(0) = 5
                    .FixedAlignment(1) = 5
                    .FixedAlignment(2) = 5
                    .FixedAlignment(3) = 5
                    .FixedAlignment(4) = 5
                    .ColWidth(0) = 1500
                    .ColWidth(1) = 5500
                    .ColWidth(2) = 1000
                    .ColWidth(3) = 1000
                    .ColWidth(4) = 1000
                    .Row = 0
                    .Col = 0
                    .Text = "Característica"
                    .Col = 1
                    .Text = "Denominação"
                    .Col = 2
                    .Text = "Cód. FGTS"
                    .Col = 3
                    .Text = "Cód. RAIS"
                    .Col = 4
                    .Text = "Cód. CAGED"
                    '-- NOVA ESTRUTURA DAS TABELAS RELACIONADAS A CÓDIGOS RAIS E CAGED
                    P_CAD.P_cadCdResc = True
                    ' Hiding these inputs again leaves them hidden after load for this table,
                    ' matching the state set before the Select.
                    lblCodFGTS.Visible = False
                    txCodFGTS.Visible = False
                    cmdPlstPr(1).Visible = False
                    lblCodRsRAIS.Visible = False
                    txCodRsRAIS.Visible = False
                    cmdPlstPr(2).Visible = False
                    lblCodCAGED.Visible = False
                    txCodCAGED.Visible = False
                    cmdPlstPr(2).Visible = False
                    frEdicao.Height = 2235
                End With
            ' P_cadCdAdm records which TPAD table is open: 1 for TPADCAGE and 2 for TPADFGTS here,
            ' and 3 for TPADRAIS in the next Case.
            Case "TPADCAGE", "TPADFGTS"
                With grCot
                    .Cols = 5
                    .Rows = .Height / 230
                    .FixedAlignment(0) = 5
                    .FixedAlignment(1) = 5
                    .FixedAlignment(2) = 5
                    .FixedAlignment(3) = 5
                    .FixedAlignment(4) = 5
                    .ColWidth(0) = 1500
                    .ColWidth(1) = 5500
                    .ColWidth(2) = 1000
                    .ColWidth(3) = 1000
                    .ColWidth(4) = 1000
                    .Row = 0
                    .Col = 0
                    .Text = "Característica"
                    .Col = 1
                    .Text = "Denominação"
                    .Col = 2
                    .Text = "Cód. FGTS"
                    .Col = 3
                    .Text = "Cód. RAIS"
                    .Col = 4
                    .Text = "Cód. CAGED"
                    '-- NOVA ESTRUTURA DAS TABELAS RELACIONADAS A CÓDIGOS RAIS E CAGED
                    If P_CAD.P_cahIdTab = "TPADCAGE" Then
                        P_CAD.P_cadCdAdm = 1
                    ElseIf P_CAD.P_cahIdTab = "TPADFGTS" Then
                        P_CAD.P_cadCdAdm = 2
                    End If
                    lblCodFGTS.Visible = False
                    txCodFGTS.Visible = False
                    cmdPlstPr(1).Visible = False
                    lblCodRsRAIS.Visible = False
                    txCodRsRAIS.Visible = False
                    cmdPlstPr(2).Visible = False
                    lblCodCAGED.Visible = False
                    txCodCAGED.Visible = False
                    cmdPlstPr(2).Visible = False
                    frEdicao.Height = 2235
                End With
            ' TPADRAIS repeats the CAUSARES grid layout exactly. It differs only in setting
            ' P_cadCdAdm to 3 rather than setting P_cadCdResc.
            Case "TPADRAIS"
                With grCot
                    .Cols = 5
                    .Rows = .Height / 230
                    .FixedAlignment(0) = 5
                    .FixedAlignment(1) = 5
                    .FixedAlignment(2) = 5
                    .FixedAlignment(3) = 5
                    .FixedAlignment(4) = 5
                    .ColWidth(0) = 1500
                    .ColWidth(1) = 5500
                    .ColWidth(2) = 1000
                    .ColWidth(3) = 1000
                    .ColWidth(4) = 1000
                    .Row = 0
                    .Col = 0
                    .Text = "Característica"
                    .Col = 1
                    .Text = "Denominação"
                    .Col = 2
                    .Text = "Cód. FGTS"
                    .Col = 3
                    .Text = "Cód. RAIS"
                    .Col = 4
                    .Text = "Cód. CAGED"
                    P_CAD.P_cadCdAdm = 3
                    lblCodFGTS.Visible = False
                    txCodFGTS.Visible = False
                    cmdPlstPr(1).Visible = False
                    lblCodRsRAIS.Visible = False
                    txCodRsRAIS.Visible = False
                    cmdPlstPr(2).Visible = False
                    lblCodCAGED.Visible = False
                    txCodCAGED.Visible = False
                    cmdPlstPr(2).Visible = False
                    frEdicao.Height = 2235
                End With
            ' TIPCONTR is the only table that shows frTpContrESocial. It sets P_cadTpCtrTRCT for
            ' its TRCT and eSocial columns.
            Case "TIPCONTR"
                With grCot
                    .Cols = 4
                    .Rows = .Height / 230
                    .FixedAlignment(0) = 5
                    .FixedAlignment(1) = 5
                    .FixedAlignment(2) = 5
                    .FixedAlignment(3) = 5
                    .ColWidth(0) = 1500
                    .ColWidth(1) = 5500
                    .ColWidth(2) = 1500
                    .ColWidth(3) = 1500
                    .Row = 0
                    .Col = 0
                    .Text = "Característica"
                    .Col = 1
                    .Text = "Denominação"
                    .Col = 2
                    .Text = "Tipo TRCT"
                    .Col = 3
                    .Text = "Tipo eSocial"
                    '-- HÁ UM CÓDIGO DO ESOCIAL NO ARQUIVO DE TRCT
                    P_CAD.P_cadTpCtrTRCT = True
                    frEdicao.Height = 2300
                    frCargosCipa.Visible = False
                    frIdentEquip.Visible = False
                    frAltSalarial.Visible = False
                    frTpLocAcid.Visible = False
                    frTpContrESocial.Visible = True
                End With
            ' PRAZOSPD and CPMDEPTO use the same three-column shape, with a Prazo or Matrícula
            ' third column. They are also the only tables whose txCodRAIS length is set in the
            ' next Select.
            Case "PRAZOSPD"
                With grCot
                    .Cols = 3
                    .Rows = .Height / 230
                    .FixedAlignment(0) = 5
                    .FixedAlignment(1) = 5
                    .FixedAlignment(2) = 5
                    .ColWidth(0) = 1500
                    .ColWidth(1) = 5500
                    .ColWidth(2) = 1000
                    .Row = 0
                    .Col = 0
                    .Text = "Característica"
                    .Col = 1
                    .Text = "Denominação"
                    .Col = 2
                    .Text = "Prazo"
                    '-- EXISTEM VALIDADES - PRAZOS
                    P_CAD.P_cadPrazos = True
                    frEdicao.Height = 1515
                End With
            Case "CPMDEPTO"
                With grCot
                    .Cols = 3
                    .Rows = .Height / 230
                    .FixedAlignment(0) = 5
                    .FixedAlignment(1) = 5
                    .FixedAlignment(2) = 5
                    .ColWidth(0) = 1500
                    .ColWidth(1) = 5500
                    .ColWidth(2) = 1000
                    .Row = 0
                    .Col = 0
                    .Text = "Característica"
                    .Col = 1
                    .Text = "Denominação"
                    .Col = 2
                    .Text = "Matrícula"
                    '-- EXISTEM MATRÍCULAS
                    P_CAD.P_cadMatric = True
                    frEdicao.Height = 1515
                End With
            ' TPAFHNET and TPRSESOC build identical grids with a Causa Resc. column. They differ
            ' only in which flag they set.
            Case "TPAFHNET"
                With grCot
                    .Cols = 3
                    .Rows = .Height / 230
                    .FixedAlignment(0) = 5
                    .FixedAlignment(1) = 5
                    .FixedAlignment(2) = 5
                    .ColWidth(0) = 1500
                    .ColWidth(1) = 5500
                    .ColWidth(2) = 1000
                    .Row = 0
                    .Col = 0
                    .Text = "Característica"
                    .Col = 1
                    .Text = "Denominação"
                    .Col = 2
                    .Text = "Causa Resc."
                    '-- EXISTE CÓD. DE AFASTAMENTO HOMOLOGNET
                    P_CAD.P_cadTpAfHomologNet = True
                    frEdicao.Height = 1515
                End With
            Case "TPRSESOC"
                With grCot
                    .Cols = 3
                    .Rows = .Height / 230
                    .FixedAlignment(0) = 5
                    .FixedAlignment(1) = 5
                    .FixedAlignment(2) = 5
                    .ColWidth(0) = 1500
                    .ColWidth(1) = 5500
                    .ColWidth(2) = 1000
                    .Row = 0
                    .Col = 0
                    .Text = "Característica"
                    .Col = 1
                    .Text = "Denominação"
                    .Col = 2
                    .Text = "Causa Resc."
                    '-- ADAPTAÇÃO DO CÓDIGO DE AFASTAMENTO HOMOLOGNET PARA RESCISÃO ESOCIAL
                    P_CAD.P_cadTpRescESocial = True
                    frEdicao.Height = 1515
                End With
            ' TIPOSAL has four columns, for the HomologNet and eSocial salary types, and sets
            ' P_cadTipoSalHmlg.
            Case "TIPOSAL"
                With grCot
                    .Cols = 4
                    .Rows = .Height / 230
                    .FixedAlignment(0) = 5
                    .FixedAlignment(1) = 5
                    .FixedAlignment(2) = 5
                    .FixedAlignment(3) = 5
                    .ColWidth(0) = 1500
                    .ColWidth(1) = 5500
                    .ColWidth(2) = 1500
                    .ColWidth(3) = 1500
                    .Row = 0
                    .Col = 0
                    .Text = "Característica"
                    .Col = 1
                    .Text = "Denominação"
                    .Col = 2
                    .Text = "Tipo HomologNet"
                    .Col = 3
                    .Text = "Tipo eSocial"
                    '-- CÓDIGO DO TIPO DE SALÁRIO ESOCIAL T002
                    P_CAD.P_cadTipoSalHmlg = True
                    frEdicao.Height = 1800
                End With
            ' A table with no Case above gets two columns and the smallest edit frame, 1215, and
            ' sets none of the flags.
            Case Else
                With grCot
                    .Cols = 2
                    .Rows = .Height / 230
                    .FixedAlignment(0) = 5
                    .FixedAlignment(1) = 5
                    .ColWidth(0) = 1500
                    .ColWidth(1) = 8650
                    .Row = 0
                    .Col = 0
                    .Text = "Característica"
                    .Col = 1
                    .Text = "Denominação"
                    frEdicao.Height = 1215
                End With
        End Select

        ' This 30 is always overwritten by the If that follows. The txDenom values in the Select
        ' below are overwritten only for the tables that If lists.
        txDenom.MaxLength = 30
        ' This Select sets the code length for each table and, for some, a description length. A
        ' table not listed gets a 10-character code and keeps txDenom at 30 until the If below.
        Select Case P_CAD.P_cahIdTab
            ' For TPOCDISC, the 50 set below is the same value the final If assigns to a table it
            ' does not list and that is still at 30.
            Case "AFARAIS", "AFAREMAG", "CARGOSIN", "TPOCDISC"
                ' These four tables share a 2-character code. TPOCDISC is the only one of them
                ' that also sets a description length here.
                txCodCaract.MaxLength = 2
                If P_CAD.P_cahIdTab = "TPOCDISC" Then
                    txDenom.MaxLength = 50
                End If
            ' AGCAUAC and AGCAUDC are not in either If list. The 50 set here is also what the If
            ' would have given them from 30.
            Case "AGCAUAC"
                txDenom.MaxLength = 50
            Case "AGCAUDC"
                txDenom.MaxLength = 50
            Case "AREA"
                ' AREA sets only the code length, so txDenom is still 30 when the If runs and ends
                ' at 50.
                txCodCaract.MaxLength = 3
            Case "CARGOCIP"
                txCodCaract.MaxLength = 2
                txDenom.MaxLength = 50
            Case "CATEGTRA"
                txCodCaract.MaxLength = 2
                txDenom.MaxLength = 50
            Case "CAUSARES"
                txCodCaract.MaxLength = 2
            Case "CDACTRAB"
                txCodCaract.MaxLength = 3
            Case "CDDOEOCP"
                txCodCaract.MaxLength = 3
            Case "CDRETIR"
                txCodCaract.MaxLength = 10
                txDenom.MaxLength = 50
            Case "CLASSEAG"
                txCodCaract.MaxLength = 10
                txDenom.MaxLength = 50
            Case "CODRECEB"
                txCodCaract.MaxLength = 1
            Case "ESPECIAL"
                txCodCaract.MaxLength = 8
            Case "ESTADO"
                txCodCaract.MaxLength = 2
            Case "ESTCIVIL"
                txCodCaract.MaxLength = 2
            Case "FATOR"
                txCodCaract.MaxLength = 4
            Case "FGCAURES"
                txCodCaract.MaxLength = 2
            Case "GRAUINST"
                txCodCaract.MaxLength = 2
            Case "GRAVIDAD"
                txCodCaract.MaxLength = 2
            Case "GRCHEFIA"
                txCodCaract.MaxLength = 4
                ' GRCHEFIA and SAUTCUTL set 40 and are not in the If lists, so the final ElseIf
                ' leaves their 40 alone.
                txDenom.MaxLength = 40
            Case "HABILID"
                txCodCaract.MaxLength = 4
            Case "HSTSALAR"
                txCodCaract.MaxLength = 2
            Case "INTEXAUD"
                txCodCaract.MaxLength = 3
                txDenom.MaxLength = 50
            Case "LIMITAC"
                txCodCaract.MaxLength = 4
            ' LOCALATG sets no description length here, but it is in the If's first list, so its
            ' txDenom ends at 100.
            Case "LOCALATG"
                txCodCaract.MaxLength = 3
            Case "MAOOBRA"
                txCodCaract.MaxLength = 2
            Case "MONITBIO"
                txCodCaract.MaxLength = 3
            Case "MOTCONTR"
                txCodCaract.MaxLength = 2
            Case "MOTVOSAI"
                txCodCaract.MaxLength = 3
            Case "MOVCAGED"
                txCodCaract.MaxLength = 2
            Case "MOVRAIS"
                txCodCaract.MaxLength = 2
            Case "MOVREMAG"
                txCodCaract.MaxLength = 2
            Case "NACIONAL"
                txCodCaract.MaxLength = 3
            Case "NIVELCUR"
                txCodCaract.MaxLength = 2
            Case "PARECMED"
                txCodCaract.MaxLength = 3
            Case "RACACOR"
                txCodCaract.MaxLength = 2
            Case "RACAURES"
                txCodCaract.MaxLength = 2
            Case "SAUTCUTL"
                txCodCaract.MaxLength = 10
                txDenom.MaxLength = 40
            Case "SITUACAO"
                txCodCaract.MaxLength = 2
            Case "TABCDREC"
                txCodCaract.MaxLength = 3
                txDenom.MaxLength = 50
            Case "TABOCOR"
                txCodCaract.MaxLength = 2
                txDenom.MaxLength = 50
            Case "TBPAISES"
                txCodCaract.MaxLength = 3
            Case "TIPBENEF"
                txCodCaract.MaxLength = 2
            Case "TIPCONTR"
                txCodCaract.MaxLength = 2
            Case "TPCTTRCT"
                txCodCaract.MaxLength = 2
            Case "TIPOSAL"
                txCodCaract.MaxLength = 1
            Case "TIPVACIN"
                txCodCaract.MaxLength = 2
            Case "TPADFGTS"
                txCodCaract.MaxLength = 2
            Case "TPADRAIS"
                txCodCaract.MaxLength = 2
            Case "TPCEBNPR"
                txCodCaract.MaxLength = 2
            Case "TPAGENTE", "TPDEFIC", "TPAPRDEF"
                txCodCaract.MaxLength = 10
                txDenom.MaxLength = 50
            Case "TPEQUIP"
                txCodCaract.MaxLength = 8
            Case "TPREFER"
                txCodCaract.MaxLength = 2
            Case "TPSLRAIS"
                txCodCaract.MaxLength = 2
            Case "UNBENEF"
                txCodCaract.MaxLength = 2
            Case "VINCRAIS"
                txCodCaract.MaxLength = 2
            Case "VINCULO"
                txCodCaract.MaxLength = 10
            Case "PRAZOSPD"
                ' PRAZOSPD and CPMDEPTO are the only tables that give txCodRAIS a length, 10
                ' characters, which matches their code length.
                txCodRAIS.MaxLength = 10
                txCodCaract.MaxLength = 10
            Case "CPMDEPTO"
                txCodRAIS.MaxLength = 10
                txCodCaract.MaxLength = 10
            Case "TPFORNEC"
                txCodCaract.MaxLength = 8
                ' This Select runs after the toolbar was set up at the start of the handler, so
                ' for TPFORNEC this pattern replaces the one set there.
                CRTBAR1.CR_SetBarra("000000000")
            Case "TPAFHNET"
                txCodCaract.MaxLength = 3
                txDenom.MaxLength = 100
                ' The first Select hid lookup button 1. Because this Select runs later, TPAFHNET
                ' (and TPRSESOC below) get the button back while txCodRAIS is disabled.
                txCodRAIS.Enabled = False
                cmdPlstPr(1).Visible = True
            Case "RBSOCIAL"
                txCodCaract.MaxLength = 4
            Case "TPRSESOC"
                txCodCaract.MaxLength = 2
                txDenom.MaxLength = 100
                txCodRAIS.Enabled = False
                cmdPlstPr(1).Visible = True
            Case "TABOCESO"
                txCodCaract.MaxLength = 2
            Case "TPDPESOC"
                txCodCaract.MaxLength = 2
            Case "TPLOGRAD", "MOVESOC", "MOTAFAES"
                txCodCaract.MaxLength = 2
            Case "CATTRAES"
                txCodCaract.MaxLength = 3
            Case "TPESSERV"
                txCodCaract.MaxLength = 4
            Case "RELFNTPG"
                txCodCaract.MaxLength = 3
            Case "TIPOREND"
                txCodCaract.MaxLength = 4
            Case "FORMTRIB"
                txCodCaract.MaxLength = 2
            Case "TPDOCUM"
                txCodCaract.MaxLength = 3
                ' TPDOCUM is in neither If list, and its 70 is not 30, so it keeps 70.
                txDenom.MaxLength = 70
            Case Else
                ' Any table not named above gets a 10-character code, including the four tables of
                ' the If's 250 branch. The If then sets their description length.
                txCodCaract.MaxLength = 10
        End Select

        ' This If replaces the 30 set before the Select, and the txDenom value set inside it for
        ' the tables it lists. For example, GRCHEFIA keeps its 40 from the Select, and TPAFHNET's
        ' 100 is also listed below. A description length for a listed table therefore has to be
        ' set in this block.
        If P_CAD.P_cahIdTab = "SUBCONTR" Or P_CAD.P_cahIdTab = "PROCPED" Or _
           P_CAD.P_cahIdTab = "TPAFHNET" Or P_CAD.P_cahIdTab = "TPCTTRCT" Or _
           P_CAD.P_cahIdTab = "TPRSESOC" Or P_CAD.P_cahIdTab = "RBSOCIAL" Or _
           P_CAD.P_cahIdTab = "MOVESOC" Or P_CAD.P_cahIdTab = "TPRSESOC" Or _
           P_CAD.P_cahIdTab = "TABOCESO" Or P_CAD.P_cahIdTab = "CATTRAES" Or _
           P_CAD.P_cahIdTab = "TPDPESOC" Or P_CAD.P_cahIdTab = "TPESSERV" Or _
           P_CAD.P_cahIdTab = "SITGRCAT" Or P_CAD.P_cahIdTab = "LOCALATG" Or _
           P_CAD.P_cahIdTab = "RISCOCUP" Or P_CAD.P_cahIdTab = "NATLESAO" Or _
           P_CAD.P_cahIdTab = "MOTAFAES" Or P_CAD.P_cahIdTab = "MONITBIO" Or _
           P_CAD.P_cahIdTab = "RELFNTPG" Or P_CAD.P_cahIdTab = "TIPOREND" Or _
           P_CAD.P_cahIdTab = "FORMTRIB" Or P_CAD.P_cahIdTab = "NORREGUL" Or _
           P_CAD.P_cahIdTab = "FTRSINPE" Or P_CAD.P_cahIdTab = "FTRSAPES" Or _
           P_CAD.P_cahIdTab = "LOCACID" Or P_CAD.P_cahIdTab = "ESTAGAT" Then
            ' These tables get 100 whatever the Select gave them. RISCOCUP, for example, has no
            ' description length set anywhere else.
            txDenom.MaxLength = 100
        ElseIf P_CAD.P_cahIdTab = "FTRSMATR" Or P_CAD.P_cahIdTab = "TPACTRAB" Or _
               P_CAD.P_cahIdTab = "TPBNPRPP" Or P_CAD.P_cahIdTab = "TPCTRPRZ" Then
            ' FTRSMATR, TPACTRAB, TPBNPRPP and TPCTRPRZ reach this branch with 30 from the Case
            ' Else path and end at 250.
            txDenom.MaxLength = 250
        ElseIf txDenom.MaxLength = 30 Then
            ' Only a field still at 30, meaning the Select gave it no description length, is
            ' raised to 50. A value the Select chose, such as 40 or 70, is kept.
            txDenom.MaxLength = 50
        End If

        ' The form is shown and repainted only after all layout, flags and length limits are set.
        ' smostragrid is called last, when the grid header and the P_CAD flags already hold their
        ' final values.
        Me.Show()
        Me.Refresh()
        smostragrid()

    End Sub

End Class
