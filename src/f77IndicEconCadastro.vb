''' <summary>
''' Maintains economic indicators, their face-value compositions and their dated quotations on the
''' three tabs of SSTab1, through three data objects that Form_Load binds to the shared connection.
''' Toolbar clicks reach CRTBAR1_Clicado, which branches on liTabAtiva and calls the matching
''' object's Salva or Exclui, checking Retorno before writing an audit entry and cancelling back to
''' browse. Grid clicks copy the selected row's key into the edit fields; tabs 1 and 2 open only
''' after an indicator row is clicked. The grid fill routines read records while Retorno stays 0,
''' and lfLoading stops the Change and Click handlers from switching the toolbar to its save state
''' while code fills fields.
''' </summary>
Friend Class f77IndicEconCadastro
  Inherits VBLibrary.VB6Form

  ''' <summary>
  ''' Each object gets BD and TipoBanco in Form_Load before any MontaSet; a Retorno of 0 after a
  ''' call is what every caller here treats as success.
  ''' </summary>
  Dim oIndEco As New o77IndicadorEconomico
  Dim oIndFtr As New o77IndiceFator
  Dim oCmpCed As New o77ComposicaoCedular

  ''' <summary>
  ''' Replaced in Form_Load by a new instance that is then set up with the form's caption for report
  ''' previews.
  ''' </summary>
  Dim Report1 As New CRRelMgr80.CRGerenciadorRelatorios

  ''' <summary>
  ''' Privilege string read from P_CAD in Form_Load and passed to each privilege check before
  ''' include, edit, delete, save or print.
  ''' </summary>
  Dim lsUsrPrivInd As String = ""
  ''' <summary>
  ''' Passed straight to Salva on tabs 0 and 2; EDITA and CANCELA set it back to 0.
  ''' </summary>
  Dim liModoEdicao As Short
  ''' <summary>
  ''' Set to True and back to False around each fill done by code, so the edit fields' handlers only
  ''' react to the user.
  ''' </summary>
  Dim lfLoading As Boolean

  ''' <summary>
  ''' Copied from SSTab1.Tab on each tab click; CRTBAR1_Clicado uses it to choose which record set a
  ''' button acts on.
  ''' </summary>
  Dim liTabAtiva As Short

  ' Columns of the grids: grIE uses all five; grCot the first four (date, value, multiplier,
  ' divisor); grComp the first (face value).
  Private Const cgIndexGridCodigo As Short = 0
  Private Const cgIndexGridDenominacao As Short = 1
  Private Const cgIndexGridSimbolo As Short = 2
  Private Const cgIndexGridTpIndic As Short = 3
  Private Const cgIndexGridMoeda As Short = 4
  ' Indicator type codes (TipoIndicEconom), 1-based as opTpInd(code - 1): 3 is Fator.
  Private Const cgIndiceMensal As Short = 1
  Private Const cgIndiceAcumulado As Short = 2
  ' A checked box (ckMoeda.Value).
  Private Const cgCkMarcado As Short = 1

  <System.Diagnostics.DebuggerNonUserCode()> _
  Public Sub New()
    MyBase.New()
    InitializeComponents()
    ' The toolbar event is wired here by AddHandler, while the control events use Handles clauses.
    AddHandler CRTBAR1.Clicado, AddressOf CRTBAR1_Clicado
  End Sub

  <System.Diagnostics.DebuggerNonUserCode()> _
  Protected Overrides Sub InitializeComponents()
    MyBase.ObjectIsInitializing = True
    InitializeComponent()
    opTpInd = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opTpInd_000, opTpInd_001, opTpInd_002})
    MyBase.ObjectIsInitializing = False
  End Sub

  ''' <summary>
  ''' The toolbar acts on the tab in use: 0 the indicators, 1 the face values of the current
  ''' indicator, 2 its quotations. liModoEdicao 1 is an inclusion, 0 an edit. IMPRIME opens the
  ''' print screen of the composition on tab 1 and that of the quotations otherwise.
  ''' </summary>
  Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button)
    Dim i As Short

    ' A runtime error in any button action is shown by oErr and then resumes at PROC_EXIT, which
    ' restores the mouse pointer.
    On Error GoTo PROC_ERR

    Select Case button.Key
      Case "SAI"
        VBLibrary.VB6Methods.Unload6(Me)
        Exit Sub

      Case "INCLUI"
        If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivAtualiza, 0) Then Exit Sub
        liModoEdicao = 1
        Select Case liTabAtiva
          Case 0
            sLimpaTelaIC()
            ' The code box is enabled only for an inclusion; sLimpaTelaIC disables it and EDITA
            ' keeps it disabled, because the code is the indicator's key.
            txCodIndic.Enabled = True
            frEdIndicador.Caption = "Inclusão"
            frEdIndicador.Visible = True
            txCodIndic.SetFocus()
          Case 1
            ' Tab 1 opens no frame: the face value box is just cleared under lfLoading so the
            ' clearing does not flag a change.
            lfLoading = True
            txValorFacial.Text = ""
            lfLoading = False
            txValorFacial.SetFocus()
          Case 2
            sLimpaTelaCot()
            txIndData.Enabled = True
            frEdCotacao.Caption = "Inclusão"
            frEdCotacao.Enabled = True
            txIndData.SetFocus()
        End Select
        ' EDITA sets the same pattern, so include and edit leave the toolbar alike.
        CRTBAR1.CR_SetBarra("2222102")

      Case "EDITA"
        If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivAtualiza, 0) Then Exit Sub
        liModoEdicao = 0
        ' lfLoading covers the whole record load, so filling the fields from the database does not
        ' flag changes.
        lfLoading = True
        ' Every tab other than 2, tab 1 included, reloads the indicator whose code is in
        ' txCodIndic.
        If liTabAtiva = 2 Then
          ' Looks up the quotation by the indicator code and the date that the grid click already
          ' copied into txIndData.
          sBuscaCotacao()
          txIndData.Enabled = False
          frEdCotacao.Caption = "Edição"
          frEdCotacao.Enabled = True
        Else
          sBuscaIndicador()
          txCodIndic.Enabled = False
          frEdIndicador.Caption = "Edição"
          frEdIndicador.Visible = True
        End If
        lfLoading = False
        CRTBAR1.CR_SetBarra("2222102")

      Case "EXCLUI"
        If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivExclui, 0) Then Exit Sub
        ' Only a Yes goes on to the delete.
        If oErr.CR_Msg(12, 292, "Exclusão") <> MsgBoxResult.Yes Then Exit Sub
        Select Case liTabAtiva
          Case 0
            ' Each branch fills its object's keys from the form fields and stops on a nonzero
            ' Retorno, so a failed delete writes no audit entry and leaves the form as it was.
            With oIndEco
              .CodIndicEconomico = txCodIndic.Text
              .Exclui()
              If .Retorno <> 0 Then Exit Sub
            End With
            oAudit.CR_Registra("Indicadores Econômicos/Exclui/Cód.:" & txCodIndic.Text)
          Case 1
            With oCmpCed
              .CodIndicEconomico = txCodIndic.Text
              ' CDbl raises on an empty or non-numeric face value, and the error goes to PROC_ERR.
              .ValorFacial = CDbl(txValorFacial.Text)
              .Exclui()
              If .Retorno <> 0 Then Exit Sub
            End With
            oAudit.CR_Registra("Indicadores Econômicos/Composição/Exclui/Cód.:" & txCodIndic.Text & " " & txValorFacial.Text)
          Case 2
            With oIndFtr
              .CodIndicEconomico = txCodIndic.Text
              .DtInicVigencia = txIndData.FormattedText
              .Exclui()
              If .Retorno <> 0 Then Exit Sub
            End With
            oAudit.CR_Registra("Indicadores Econômicos/Cotação/Exclui/Cód.:" & txCodIndic.Text & " " & txIndData.FormattedText)
        End Select
        ' Pressing Cancel in code clears the edit area and reloads the grid of the current tab.
        CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)

      Case "SALVA"
        If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivAtualiza, 0) Then Exit Sub
        Select Case liTabAtiva
          Case 0
            ' The code is checked before the denomination; spaces alone count as empty.
            If Trim(txCodIndic.Text) = "" Then
              oErr.CR_Msg(13, 64, "Crítica")
              txCodIndic.SetFocus()
              Exit Sub
            ElseIf Trim(txDenom.Text) = "" Then
              oErr.CR_Msg(14, 64, "Crítica")
              txDenom.SetFocus()
              Exit Sub
            End If
            With oIndEco
              .CodIndicEconomico = Trim(txCodIndic.Text)
              .Denominacao = Trim(txDenom.Text)
              .SimboloIndicEconom = Trim(txSimbolo.Text)
              ' The type code is the checked option's index plus one.
              For i = 0 To 2
                If opTpInd(i).Value Then .TipoIndicEconom = i + 1
              Next
              ' smostragrid later shows this value as Sim only when it equals cgCkMarcado.
              .Moeda = ckMoeda.Value
              .Salva(liModoEdicao)
              ' 15 (code already there) and 45 (code gone) are shown as message numbers.
              If .Retorno > 2 Then oErr.CR_Msg(.Retorno, 16, "Salva")
              ' Retorno 1 or 2 exits without a message; Retorno 15, for example, shows message 15
              ' and then exits too, so no audit entry is written.
              If .Retorno <> 0 Then Exit Sub
              oAudit.CR_Registra("Indicadores Econômicos/" & If(liModoEdicao = 1, "Inclui", "Edita") & "/Cód.:" & .CodIndicEconomico)
            End With
          Case 1
            ' A non-numeric face value is refused here, before CDbl could raise.
            If Not VBLibrary.VB6Methods.IsNumeric6(txValorFacial.Text) Then
              oErr.CR_Msg(24, 16, "Crítica")
              txValorFacial.SetFocus()
              Exit Sub
            End If
            ' A face value is its own key: it is only ever included.
            With oCmpCed
              .CodIndicEconomico = txCodIndic.Text
              .ValorFacial = CDbl(txValorFacial.Text)
              .Salva(1)
              If .Retorno > 2 Then oErr.CR_Msg(.Retorno, 16, "Salva")
              If .Retorno <> 0 Then Exit Sub
            End With
            oAudit.CR_Registra("Indicadores Econômicos/Composição/Inclui/Cód.:" & txCodIndic.Text & " " & txValorFacial.Text)
          Case 2
            ' The date is the quotation's key, so it is checked before the numbers.
            If Not VBLibrary.VB6Methods.IsDate6(txIndData.FormattedText) Then
              VBLibrary.VB6Methods.MsgBox6("Data inválida!", MsgBoxStyle.Information, "Crítica")
              txIndData.SetFocus()
              Exit Sub
            End If
            ' The value is required; empty factors are saved as 0.
            If Not VBLibrary.VB6Methods.IsNumeric6(txIndValor.Text) _
              Or (Trim(txIndFtMult.Text) <> "" And Not VBLibrary.VB6Methods.IsNumeric6(txIndFtMult.Text)) _
              Or (Trim(txIndFtDiv.Text) <> "" And Not VBLibrary.VB6Methods.IsNumeric6(txIndFtDiv.Text)) Then
              oErr.CR_Msg(24, 16, "Crítica")
              txIndValor.SetFocus()
              Exit Sub
            End If
            With oIndFtr
              .CodIndicEconomico = txCodIndic.Text
              .DtInicVigencia = txIndData.FormattedText
              .ValorIndice = CDbl(txIndValor.Text)
              ' Example: a blank multiplier box saves FatorMultiplicacao 0, which the grid later
              ' shows through its seven-decimal format.
              .FatorMultiplicacao = If(Trim(txIndFtMult.Text) = "", 0, CDbl(txIndFtMult.Text))
              .FatorDivisao = If(Trim(txIndFtDiv.Text) = "", 0, CDbl(txIndFtDiv.Text))
              .Salva(liModoEdicao)
              If .Retorno > 2 Then oErr.CR_Msg(.Retorno, 16, "Salva")
              If .Retorno <> 0 Then Exit Sub
            End With
            oAudit.CR_Registra("Indicadores Econômicos/Cotação/" & If(liModoEdicao = 1, "Inclui", "Edita") & "/Cód.:" & txCodIndic.Text & " " & txIndData.FormattedText)
        End Select
        CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)

      Case "CANCELA"
        ' Cancel leaves edit mode and rebuilds only the grid of the tab in use.
        liModoEdicao = 0
        Select Case liTabAtiva
          Case 0
            frEdIndicador.Visible = False
            frEdIndicador.Caption = "<...>"
            sLimpaTelaIC()
            ' No indicator is selected any more, so its tabs wait for the next click.
            SSTab1.TabEnabled(1) = False
            SSTab1.TabEnabled(2) = False
            smostragrid()
            CRTBAR1.CR_SetBarra("1222201")
          Case 1
            lfLoading = True
            txValorFacial.Text = ""
            lfLoading = False
            smostragridComp()
            CRTBAR1.CR_SetBarra("1022201")
          Case 2
            sLimpaTelaCot()
            frEdCotacao.Caption = "<...>"
            frEdCotacao.Enabled = False
            sMostraGridCot()
            CRTBAR1.CR_SetBarra("1222201")
        End Select

      Case "IMPRIME"
        If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivImprime, 0) Then Exit Sub
        If liTabAtiva = 1 Then
          f77IndicEconCompCedularImprime.CodIndicador = txCodIndic.Text
          f77IndicEconCompCedularImprime.Show(0, Nothing)
        Else
          ' The quotations of the current indicator print over the range shown on tab 2.
          f77IndicEconCotacaoImprime.CodIndicador = txCodIndic.Text
          f77IndicEconCotacaoImprime.DataInicio = txeDataInicio.FormattedText
          f77IndicEconCotacaoImprime.DataFinal = txeDataFinal.FormattedText
          f77IndicEconCotacaoImprime.Show(0, Nothing)
        End If
        ' Lets pending window messages run, such as the painting of the print screen just shown,
        ' before the handler returns.
        VBLibrary.VB6Methods.DoEvents6()

    End Select

' Only the paths that fall through or come from PROC_ERR reach here; the Exit Sub lines above
' leave without it.
PROC_EXIT:
    Me.MousePointer = 0
    Exit Sub

PROC_ERR:
    oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
    Resume PROC_EXIT
  End Sub

  ''' <summary>
  ''' Clears the quotation fields without switching the toolbar to its save state.
  ''' </summary>
  Private Sub sLimpaTelaCot()
    ' lfLoading keeps the four Change handlers from switching the toolbar while the boxes are
    ' emptied.
    lfLoading = True
    txIndData.Text = ""
    txIndValor.Text = ""
    txIndFtMult.Text = ""
    txIndFtDiv.Text = ""
    lfLoading = False
  End Sub

  Private Sub ckMoeda_Click() Handles ckMoeda.Click
    ' A click made by the user switches the toolbar to the save pattern; clicks caused by code
    ' under lfLoading do not.
    If Not lfLoading Then CRTBAR1.CR_SetBarra("2221102") 'Salvar
  End Sub

  Private Sub cmdmostra_Click() Handles cmdMostra.Click

    ' Both ends of the range must parse as dates before the grid reloads; the first bad one
    ' receives the focus.
    If Not VBLibrary.VB6Methods.IsDate6(txeDataInicio.FormattedText) Then
      VBLibrary.VB6Methods.MsgBox6("Data inválida!", MsgBoxStyle.Information, "Crítica")
      txeDataInicio.SetFocus()
      Exit Sub
    ElseIf Not VBLibrary.VB6Methods.IsDate6(txeDataFinal.FormattedText) Then
      VBLibrary.VB6Methods.MsgBox6("Data inválida!", MsgBoxStyle.Information, "Crítica")
      txeDataFinal.SetFocus()
      Exit Sub
    Else
      sMostraGridCot()
    End If

  End Sub

  ''' <summary>
  ''' Sets up help, privileges, the three data objects and the grids, then fills the indicator grid;
  ''' BD and TipoBanco must be set before smostragrid calls MontaSet.
  ''' </summary>
  Private Sub Form_Load() Handles MyBase.Load

    CR77Lib.setaHelpContextID(Me)

    Me.Icon = FMDI.Icon

    lsUsrPrivInd = P_CAD.P_Priv.CadIndEcon

    CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
    CRTBAR1.CR_SetBarra("1222201")

    With oIndEco
      .BD = CR77LibLogin.HSIS.BDConexao
      .TipoBanco = CR77LibLogin.HSIS.BDClasse
    End With

    With oIndFtr
      .BD = CR77LibLogin.HSIS.BDConexao
      .TipoBanco = CR77LibLogin.HSIS.BDClasse
    End With

    With oCmpCed
      .BD = CR77LibLogin.HSIS.BDConexao
      .TipoBanco = CR77LibLogin.HSIS.BDClasse
    End With

    Report1 = New CRRelMgr80.CRGerenciadorRelatorios
    Call CR77LibRelats.CR_s77SetRPreviewDim(Report1, Me.Caption)

    ' They open only when grIE_Click selects an indicator.
    SSTab1.TabEnabled(1) = False
    SSTab1.TabEnabled(2) = False

    Me.Left = 45
    Me.Top = 45

    With grIE
      .Cols = 5
      ' Example: a grid 2300 high starts with 10 rows, the header plus 9; the fill routines later
      ' size by 235 instead.
      .Rows = .Height / 230

      .FixedAlignment(cgIndexGridCodigo) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
      .FixedAlignment(cgIndexGridDenominacao) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
      .FixedAlignment(cgIndexGridSimbolo) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
      .FixedAlignment(cgIndexGridTpIndic) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
      .FixedAlignment(cgIndexGridMoeda) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom

      .ColWidth(cgIndexGridCodigo) = 1000
      .ColWidth(cgIndexGridDenominacao) = 3400
      .ColWidth(cgIndexGridSimbolo) = 1000
      .ColWidth(cgIndexGridTpIndic) = 2000
      .ColWidth(cgIndexGridMoeda) = 625

      ' Row 0 is the header row; the fill routines write data from row 1.
      .Row = 0
      .Col = cgIndexGridCodigo
      .Text = "Código"
      .Col = cgIndexGridDenominacao
      .Text = "Denominação"
      .Col = cgIndexGridSimbolo
      .Text = "Símbolo"
      .Col = cgIndexGridTpIndic
      .Text = "Tipo de Indicador"
      .Col = cgIndexGridMoeda
      .Text = "Moeda"

    End With

    With grCot
      .Cols = 4
      .Rows = .Height / 230

      .FixedAlignment(cgIndexGridCodigo) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
      .FixedAlignment(cgIndexGridDenominacao) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
      .FixedAlignment(cgIndexGridSimbolo) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
      .FixedAlignment(cgIndexGridTpIndic) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom

      .ColWidth(cgIndexGridCodigo) = 1100
      .ColWidth(cgIndexGridDenominacao) = 1450
      .ColWidth(cgIndexGridSimbolo) = 1400
      .ColWidth(cgIndexGridTpIndic) = 1300
      .Row = 0
      .Col = cgIndexGridCodigo
      .Text = "Data"
      .Col = cgIndexGridDenominacao
      .Text = "Valor"
      .Col = cgIndexGridSimbolo
      .Text = "Multiplicador"
      .Col = cgIndexGridTpIndic
      .Text = "Divisor"

    End With

    With grComp
      .Cols = 1
      .Rows = .Height / 230

      .FixedAlignment(cgIndexGridCodigo) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
      .ColWidth(cgIndexGridCodigo) = 2000
      .Row = 0
      .Col = cgIndexGridCodigo
      .Text = "Valor Facial"
    End With

    ' Fills grIE with every indicator as soon as the form opens.
    Call smostragrid()


  End Sub

  Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
    On Error Resume Next
    ' Errors in this handler are ignored, so unloading is never blocked by it.
    Me.MousePointer = 11
    Me.MousePointer = 0

  End Sub


  Private Sub grComp_Click() Handles grComp.Click
    With grComp
      .Col = cgIndexGridCodigo
      ' A blank cell in column 0 marks an empty row: the toolbar returns to the browse pattern and
      ' nothing is copied.
      If Trim(.Text) = "" Then
        CRTBAR1.CR_SetBarra("1222201")
        Exit Sub
      End If
      ' Setting Text fires txValorFacial_Change with lfLoading False; the CR_SetBarra call below
      ' replaces the pattern that handler sets.
      txValorFacial.Text = .Text

      .Col = cgIndexGridCodigo
      ' Extending the selection to the last column highlights the whole row.
      .ColSel = .Cols - 1
      CRTBAR1.CR_SetBarra("2012101")
    End With
  End Sub

  Private Sub grCot_Click() Handles grCot.Click
    With grCot
      .Col = cgIndexGridCodigo
      If Trim(.Text) = "" Then
        CRTBAR1.CR_SetBarra("1222201")
        Exit Sub
      End If
      ' Only the date is copied; the value and factors are read from the database when EDITA calls
      ' sBuscaCotacao.
      txIndData.Text = .Text

      .Col = cgIndexGridCodigo
      .ColSel = .Cols - 1
      CRTBAR1.CR_SetBarra("2112101")
    End With
  End Sub

  Private Sub grCot_DblClick() Handles grCot.DblClick
    With grCot
      .Col = cgIndexGridCodigo
      If Trim(.Text) = "" Then
        CRTBAR1.CR_SetBarra("1222201")
        Exit Sub
      End If
      txIndData.Text = .Text

      ' Presses btManuInserir in code, so the toolbar's handling of that button follows the
      ' double-click.
      CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.btManuInserir)
    End With
  End Sub

  Private Sub grIE_Click() Handles grIE.Click
    With grIE
      .Col = cgIndexGridCodigo
      If Trim(.Text) = "" Then
        CRTBAR1.CR_SetBarra("1222201")
        Exit Sub
      End If
      ' Example: code 5 with denomination X gives the label 5-X on the quotation tab and, for a
      ' currency, on the composition tab.
      txCodIndic.Text = .Text
      .Col = cgIndexGridDenominacao
      txDenom.Text = .Text
      lblIECotacao.Caption = txCodIndic.Text & "-" & txDenom.Text
      ' Visual Basic names are case-insensitive, so this is cgIndexGridMoeda.
      .Col = cgIndexGridMOEDA
      ' Tab 1 opens only for rows whose Moeda column reads Sim; tab 2 opens for any selected
      ' indicator.
      If .Text = "Sim" Then
        lblIEComposicao.Caption = lblIECotacao.Caption
        SSTab1.TabEnabled(1) = True
      Else
        SSTab1.TabEnabled(1) = False
      End If
      SSTab1.TabEnabled(2) = True
      .Col = cgIndexGridCodigo
      .ColSel = .Cols - 1
      CRTBAR1.CR_SetBarra("2112102")

    End With

  End Sub

  Private Sub grIE_DblClick() Handles grIE.DblClick

    With grIE
      .Col = cgIndexGridCodigo
      ' A blank row starts a new indicator through btManuNovo; a filled row copies its code and
      ' presses btManuInserir.
      If Trim(.Text) = "" Then
        CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.btManuNovo) 'novo
        Exit Sub
      End If
      txCodIndic.Text = .Text

      CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.btManuInserir) 'consultar
    End With
  End Sub

  ''' <summary>
  ''' Reloads all indicators (TotalSet True) into grIE, one record per row from row 1, growing the
  ''' grid when records outnumber its rows.
  ''' </summary>
  Private Sub smostragrid()
    Dim i As Short

    On Error GoTo PROC_ERR

    Me.MousePointer = 11
    With grIE
      ' Dropping to one row first removes every old data row, so rows left from a longer earlier
      ' load do not remain; the grid is then regrown to its visible size.
      .Rows = 1
      .Rows = .Height / 235

      oIndEco.TotalSet = True
      oIndEco.MontaSet()

      i = 1
      ' The loop reads while Retorno stays 0 after MontaSet and each LeProximo; with no records
      ' the grid keeps only blank rows.
      While oIndEco.Retorno = 0
        grIE.Row = i

        grIE.Col = cgIndexGridCodigo
        grIE.ColAlignment(cgIndexGridCodigo) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftTop
        grIE.Text = oIndEco.CodIndicEconomico

        grIE.Col = cgIndexGridDenominacao
        grIE.ColAlignment(cgIndexGridDenominacao) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftTop
        grIE.Text = oIndEco.Denominacao

        grIE.Col = cgIndexGridSimbolo
        grIE.ColAlignment(cgIndexGridSimbolo) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftTop
        grIE.Text = oIndEco.SimboloIndicEconom

        grIE.Col = cgIndexGridTpIndic

        grIE.ColAlignment(cgIndexGridTpIndic) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftTop
        ' Any type other than 1 or 2 is shown as Fator.
        If oIndEco.TipoIndicEconom = cgIndiceMensal Then
          grIE.Text = "Índice Mensal"
        ElseIf oIndEco.TipoIndicEconom = cgIndiceAcumulado Then
          grIE.Text = "Índice Acumulado"
        Else
          grIE.Text = "Fator"
        End If

        grIE.Col = cgIndexGridMoeda
        grIE.ColAlignment(cgIndexGridMoeda) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
        If oIndEco.Moeda = cgCkMarcado Then
          grIE.Text = "Sim"
        Else
          grIE.Text = "Não"
        End If

        ' Example: with rows 0 to 9, writing row 9 makes i 10, so Rows grows to 11 and the next
        ' record has a row to go in.
        i = i + 1
        If i > .Rows - 1 Then
          .Rows = i + 1
        End If
        oIndEco.LeProximo()
        ' Lets the window handle pending events between records during a long load.
        VBLibrary.VB6Methods.DoEvents6()
      End While
    End With
PROC_EXIT:
    Me.MousePointer = 0
    Exit Sub

PROC_ERR:
    oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Exibição da Tela")
    Resume PROC_EXIT

  End Sub

  ''' <summary>
  ''' Loads the quotations of the indicator in txCodIndic, passing the two range dates to MontaSet,
  ''' into grCot with the value at two decimals and each factor at seven.
  ''' </summary>
  Private Sub sMostraGridCot()
    Dim i As Short

    On Error GoTo PROC_ERR

    Me.MousePointer = 11
    With grCot
      .Rows = 1
      .Rows = .Height / 235

      oIndFtr.TotalSet = True
      oIndFtr.CodIndicEconomico = txCodIndic.Text
      oIndFtr.dtInicio = txeDataInicio.FormattedText
      oIndFtr.DtFInal = txeDataFinal.FormattedText
      oIndFtr.MontaSet()

      ' A nonzero Retorno right after MontaSet leaves the grid with its cleared blank rows.
      If oIndFtr.Retorno <> 0 Then
        Me.MousePointer = 0
        Exit Sub
      End If

      i = 1
      While oIndFtr.Retorno = 0
        grCot.Row = i

        grCot.Col = cgIndexGridCodigo
        grCot.ColAlignment(cgIndexGridCodigo) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
        grCot.Text = oIndFtr.DtInicVigencia

        grCot.Col = cgIndexGridDenominacao
        grCot.ColAlignment(cgIndexGridDenominacao) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignRightCenter
        grCot.Text = VBLibrary.VB6Methods.Format6(oIndFtr.ValorIndice, "#,##0.00", 0, 0)

        grCot.Col = cgIndexGridSimbolo
        grCot.ColAlignment(cgIndexGridSimbolo) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignRightCenter
        grCot.Text = VBLibrary.VB6Methods.Format6(oIndFtr.FatorMultiplicacao, "#,##0.0000000", 0, 0)

        grCot.Col = cgIndexGridTpIndic
        grCot.ColAlignment(cgIndexGridTpIndic) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignRightCenter
        grCot.Text = VBLibrary.VB6Methods.Format6(oIndFtr.FatorDivisao, "#,##0.0000000", 0, 0)

        i = i + 1
        If i > .Rows - 1 Then
          .Rows = i + 1
        End If
        oIndFtr.LeProximo()


      End While
    End With

PROC_EXIT:
    Me.MousePointer = 0
    Exit Sub

PROC_ERR:
    oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")
    Resume PROC_EXIT

  End Sub

  ''' <summary>
  ''' Lists the face values of the indicator in txCodIndic in grComp; TpClassif is set to 1 before
  ''' MontaSet.
  ''' </summary>
  Private Sub smostragridComp()
    Dim i As Short

    On Error GoTo PROC_ERR

    Me.MousePointer = 11
    With grComp
      .Rows = 1
      .Rows = .Height / 235

      oCmpCed.CodIndicEconomico = txCodIndic.Text
      oCmpCed.TotalSet = True
      oCmpCed.TpClassif = 1
      oCmpCed.MontaSet()

      i = 1
      While oCmpCed.Retorno = 0
        grComp.Row = i

        grComp.Col = cgIndexGridCodigo
        grComp.ColAlignment(cgIndexGridCodigo) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignRightCenter
        grComp.Text = VBLibrary.VB6Methods.Format6(oCmpCed.ValorFacial, "#,##0.00", 0, 0)


        i = i + 1
        If i > grComp.Rows - 1 Then
          .Rows = i + 1
        End If
        oCmpCed.LeProximo()
        VBLibrary.VB6Methods.DoEvents6()
      End While
    End With
    ' The success path restores the pointer and leaves here; PROC_EXIT is reached only from
    ' PROC_ERR.
    Me.MousePointer = 0

    Exit Sub
PROC_EXIT:
    Me.MousePointer = 0
    Exit Sub
PROC_ERR:
    oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Exibição da Tela")
    Resume PROC_EXIT
  End Sub

  ''' <summary>
  ''' With TotalSet False and the code set, MontaSet is asked for that one indicator; the fields
  ''' keep their old contents when Retorno is nonzero.
  ''' </summary>
  Private Sub sBuscaIndicador()

    On Error GoTo PROC_ERR

    Me.MousePointer = 11

    With oIndEco
      .TotalSet = False
      .CodIndicEconomico = txCodIndic.Text
      .MontaSet()

      If oIndEco.Retorno = 0 Then
        txDenom.Text = .Denominacao
        txSimbolo.Text = .SimboloIndicEconom
        ' Type codes 1 to 3 map to options 0 to 2: type 3, Fator, checks opTpInd(2).
        opTpInd(.TipoIndicEconom - 1).Value = True
        ' EDITA sets lfLoading around this call, so these control updates leave the toolbar alone.
        ckMoeda.Value = .Moeda
      End If
    End With
PROC_EXIT:
    Me.MousePointer = 0
    Exit Sub

PROC_ERR:
    oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Busca Indicador")
    Resume PROC_EXIT
  End Sub

  ''' <summary>
  ''' Reads one quotation by indicator code and the date in txIndData, passed as dtInicio, and shows
  ''' it in the grid's number formats.
  ''' </summary>
  Private Sub sBuscaCotacao()

    On Error GoTo PROC_ERR

    Me.MousePointer = 11

    With oIndFtr
      .TotalSet = False
      .CodIndicEconomico = txCodIndic.Text
      .dtInicio = txIndData.FormattedText
      .MontaSet()

      If oIndFtr.Retorno = 0 Then
        txIndValor.Text = VBLibrary.VB6Methods.Format6(.ValorIndice, "#,##0.00", 0, 0)
        txIndFtMult.Text = VBLibrary.VB6Methods.Format6(.FatorMultiplicacao, "#,##0.0000000", 0, 0)
        txIndFtDiv.Text = VBLibrary.VB6Methods.Format6(.FatorDivisao, "#,##0.0000000", 0, 0)
      End If
    End With
PROC_EXIT:
    Me.MousePointer = 0
    Exit Sub

PROC_ERR:
    oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Busca Cotação")
    Resume PROC_EXIT
  End Sub

  ''' <summary>
  ''' Resets the indicator fields to an empty, non-currency entry with the first type option checked
  ''' and leaves the code box disabled; INCLUI enables it again after this call.
  ''' </summary>
  Private Sub sLimpaTelaIC()
    Me.MousePointer = 11
    lfLoading = True
    txCodIndic.Enabled = False

    txCodIndic.Text = ""
    txSimbolo.Text = ""
    txDenom.Text = ""
    opTpInd(0).Value = True
    ckMoeda.Value = 0
    lfLoading = False
    Me.MousePointer = 0


  End Sub

  Private Sub opTpInd_Click(ByRef Index As Short)
    ' Same rule as the text boxes: a type chosen by the user switches the toolbar to save.
    If Not lfLoading Then CRTBAR1.CR_SetBarra("2221102") 'Salvar
  End Sub

  Private Sub SSTab1_Click(ByRef PreviousTab As Short) Handles SSTab1.Click

    ' The tab is recorded first, because every later toolbar action depends on it.
    liTabAtiva = SSTab1.Tab

    ' Coming back to tab 0 from a data tab clears the quotation label.
    If PreviousTab > 0 AndAlso liTabAtiva = 0 Then lblIECotacao.Caption = ""

    If liTabAtiva = 0 Then
      ' Returning to tab 0 presses btManuNovo in code.
      CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.btManuNovo) 'novo
    ElseIf liTabAtiva = 1 Then
      smostragridComp()
      CRTBAR1.CR_SetBarra("1022201")  'somente consulta
    Else
      ' Tab 2 always reopens on the widest range, from 01/01/1900 to today, and reloads through
      ' cmdmostra_Click so the same date checks run.
      txeDataInicio.Text = VBLibrary.VB6Methods.Format6("01/01/1900", "dd/mm/yyyy", 0, 0)
      txeDataFinal.Text = VBLibrary.VB6Methods.Format6(Today, "dd/mm/yyyy", 0, 0)
      Call cmdmostra_Click()

      CRTBAR1.CR_SetBarra("1222201")  'somente consulta
    End If

  End Sub

  Private Sub txDenom_Change() Handles txDenom.Change
    ' The same rule holds for each Change handler below: only edits made by the user, outside
    ' lfLoading, switch the toolbar to save.
    If Not lfLoading Then CRTBAR1.CR_SetBarra("2221102") 'Salvar
  End Sub

  Private Sub txIndFtDiv_Change() Handles txIndFtDiv.Change
    If Not lfLoading Then CRTBAR1.CR_SetBarra("2221102") 'Salvar
  End Sub

  Private Sub txIndFtMult_Change() Handles txIndFtMult.Change
    If Not lfLoading Then CRTBAR1.CR_SetBarra("2221102") 'Salvar
  End Sub

  Private Sub txIndValor_Change() Handles txIndValor.Change
    If Not lfLoading Then CRTBAR1.CR_SetBarra("2221102") 'Salvar
  End Sub

  Private Sub txSimbolo_Change() Handles txSimbolo.Change
    If Not lfLoading Then CRTBAR1.CR_SetBarra("2221102") 'Salvar
  End Sub

  Private Sub txValorFacial_Change() Handles txValorFacial.Change
    If Not lfLoading Then CRTBAR1.CR_SetBarra("2221102") 'Salvar
  End Sub


End Class
