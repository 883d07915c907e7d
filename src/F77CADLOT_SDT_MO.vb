' Maintains the records that tie a lotação of the current company to a sindicato and a mão de
' obra. Form_Load creates the shared o77LotacaoxSindicatoxMO object and gives it the login
' connection, then sMontaGrid lists every record of the company in msfDados. Clicking a grid row
' loads that record's codes and denominations into the second tab, and toolbar buttons switch
' between inclusion, edition, deletion and saving. The three code boxes are filled through the PL1
' picklist. A successful delete or save clicks Cancel, which clears the screen, rebuilds the grid
' and returns to the first tab.
Option Strict Off
Option Explicit On

Imports CRCfgMgr80.cConfiguracao

Imports ADODB

''' <summary>
''' Form that browses and edits lotação × sindicato × mão de obra links through a grid tab and a
''' detail tab.
''' </summary>
Friend Class F77CadLOT_SDT_MO
    Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' Single data object used both to walk the full list in sMontaGrid and to read, delete or
    ''' insert one record, so its key properties are overwritten before each use.
    ''' </summary>
    Private o77LotacaoxSindicatoxMO As o77LotacaoxSindicatoxMO

    ''' <summary>
    ''' Set True by INCLUI and False by EDITA and CANCELA.
    ''' </summary>
    Private fInclusao As Boolean
    ''' <summary>
    ''' True only while sLimpaTela clears the controls, so txtCod_Change and SSTab1_Click ignore the
    ''' events raised by that clearing.
    ''' </summary>
    Private fLoad As Boolean

    ''' <summary>
    ''' Privilege key read in Form_Load and passed to every privilege check in the toolbar handler.
    ''' </summary>
    Private lsUsrPrivInd As String = ""

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        cmdPL1 = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPL1_002, cmdPL1_001, cmdPL1_000})
        txtCod = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6TextBox)(New VBLibrary.VB6TextBox() {txtCod_002, txtCod_001, txtCod_000})
        lblDen = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6Label)(New VBLibrary.VB6Label() {lblDen_002, lblDen_001, lblDen_000})
        Label1 = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6Label)(New VBLibrary.VB6Label() {Label1_002, Label1_001, Label1_000})
        Me.ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' Index selects the picklist: 0 lotações, 1 sindicatos, 2 mãos de obra, matching the txtCod
    ''' and lblDen slots that PL1_Change fills.
    ''' </summary>
    Private Sub cmdPL1_Click(ByRef Index As Short)

        ' The hourglass stays on until PL1_Change or PL1_TrapError restores the default pointer.
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass


        PL1.DBClasse = CR77LibLogin.HSIS.BDClasse
        PL1.DBConexao = CR77LibLogin.HSIS.BDConexao

        ' PL1 echoes Indice back in its Change event, which is how the chosen value reaches the
        ' right text box.
        PL1.Indice = Index

        Select Case Index
            Case 0
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crCod_Den
                PL1.Titulo = "Lotações"
                PL1.Campo1 = "lotCodlotacao"
                PL1.Campo2 = "lotDenominacao"

                ' Only lotações of the current company are listed; single quotes in the company
                ' code are doubled so the value stays inside the SQL literal, e.g. O'X becomes
                ' O''X.
                PL1.Sql = "LOTACAO WHERE lotCodEmpresa = '" & Replace(CStr(CR77Lib.P_EmpLotac), "'", "''") & "'"


                ' Two orderings are supplied so the picklist can sort either by code or by name.
                PL1.SqlOrdCod = " ORDER BY lotCodlotacao ASC"
                PL1.SqlOrdAlfa = " ORDER BY lotDenominacao ASC"

            Case 1
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crCod_Den
                PL1.Titulo = "Sindicatos"
                PL1.Campo1 = "sinCodSindicato"
                PL1.Campo2 = "sinNomeSindicato"

                ' Here Sql is just the table name, so sindicatos are not filtered by company.
                PL1.Sql = "SINDICATO"

                PL1.SqlOrdCod = " ORDER BY sinCodSindicato ASC"
                PL1.SqlOrdAlfa = " ORDER BY sinNomeSindicato ASC"

            Case 2
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crCod_Den
                PL1.Titulo = "Mãos de Obra"
                PL1.Campo1 = "cadCodDetAssunto"
                PL1.Campo2 = "cadDenominacao"

                PL1.Sql = "MAOOBRA"

                PL1.SqlOrdCod = " ORDER BY cadCodDetAssunto ASC"
                PL1.SqlOrdAlfa = " ORDER BY cadDenominacao ASC"

        End Select

        ' Opens the picklist; the selection comes back asynchronously through PL1_Change.
        PL1.Ativa()

    End Sub

    ''' <summary>
    ''' The numbered lines feed Erl, so an error message names the button key and the failing line.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        '*********************************************************************************************
        'PARTE REFERENTE à BARRA DE FERRAMENTAS '*****************************************************
        '*********************************************************************************************
        'Ação baseada no botão clicado

        Dim i As Short

10000:  On Error GoTo Err_CRTBAR1_Clicado
10005:
10010:  Select Case button.Key
            Case "SAI"
10015:          VBLibrary.VB6Methods.Unload6(Me)
10020:          Exit Sub
            ' Inclusion needs the include privilege, opens tab 1 as "Inclusão" and enables all
            ' picklist buttons so the three keys can be chosen.
            Case "INCLUI"
10025:          If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crIncluir, 0) Then Exit Sub
10030:          fInclusao = True
10035:          SSTab1.Tab = 1
10040:          SSTab1.TabEnabled(1) = True
10045:          SSTab1.TabCaption(1) = "Inclusão"
10050:          CRTBAR1.CR_SetBarra("222110100")
10055:          For i = 0 To cmdPL1.Count - 1
10060:              cmdPL1.Item(i).Enabled = True
10065:          Next
            ' Keys come from the text boxes filled by a grid click; on Retorno 0 the Cancel click
            ' rebuilds the grid, and declining the confirmation also cancels.
            Case "EXCLUI"
10070:          If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crExcluir, 0) Then Exit Sub
10075:          If CR77Lib.oErr.CR_Msg(12, 292, "Confirmação") = 6 Then
10080:              With Me.o77LotacaoxSindicatoxMO
10085:                  .CodEmpresaLotacao = CR77Lib.P_EmpLotac
10090:                  .CodLotacao = txtCod.Item(0).Text
10095:                  .CodSindicato = txtCod.Item(1).Text
10100:                  .CodMO = txtCod.Item(2).Text
10105:                  .Exclui()
10110:                  If .Retorno = 0 Then
10115:                      CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancelar)
10120:                  End If
10125:              End With
10130:          Else
10135:              CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancelar)
10140:          End If
            ' Edition is checked against the crIncluir privilege and disables the picklist
            ' buttons, so the three keys keep the values loaded from the grid.
            Case "EDITA"
10145:          If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crIncluir, 0) Then Exit Sub
10150:          fInclusao = False
10155:          SSTab1.Tab = 1
10160:          SSTab1.TabCaption(1) = "Edição"
10165:          SSTab1.TabEnabled(1) = True
10170:          CRTBAR1.CR_SetBarra("221210100")
10175:          For i = 0 To cmdPL1.Count - 1
10180:              cmdPL1.Item(i).Enabled = False
10185:          Next
            ' Saving needs all three codes; it deletes any record with the same keys and then
            ' inserts, so one path serves both inclusion and edition.
            Case "SALVA"
10190:          If Trim(txtCod.Item(0).Text) <> "" And _
                    Trim(txtCod.Item(1).Text) <> "" And _
                    Trim(txtCod.Item(2).Text) <> "" Then
10195:              With Me.o77LotacaoxSindicatoxMO
10200:                  .CodEmpresaLotacao = CR77Lib.P_EmpLotac
10205:                  .CodLotacao = txtCod.Item(0).Text
10210:                  .CodSindicato = txtCod.Item(1).Text
10215:                  .CodMO = txtCod.Item(2).Text
10220:                  .Exclui()
10225:                  .Inclui()
10230:                  Select Case .Retorno
                            ' Only Retorno 0 returns to the grid; any other value leaves the user
                            ' on tab 1 with the entered data.
                            Case 0
10235:                          CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancelar)
10240:                  End Select
10245:              End With
10250:          Else
10255:              If Trim(txtCod.Item(0).Text) = "" Then
10260:                  VBLibrary.VB6Methods.MsgBox6("Informe o Código da Lotação.", MsgBoxStyle.Critical, "Crítica")
10265:                  txtCod.Item(0).SetFocus()
10270:                  Exit Sub
10275:              End If
10280:              If Trim(txtCod.Item(1).Text) = "" Then
10285:                  VBLibrary.VB6Methods.MsgBox6("Informe o Sindicato.", MsgBoxStyle.Critical, "Crítica")
10290:                  txtCod.Item(1).SetFocus()
10295:                  Exit Sub
10300:              End If
10305:              If Trim(txtCod.Item(2).Text) = "" Then
10310:                  VBLibrary.VB6Methods.MsgBox6("Informe o Código da Mão de Obra.", MsgBoxStyle.Critical, "Crítica")
10315:                  txtCod.Item(2).SetFocus()
10320:                  Exit Sub
10325:              End If
10330:          End If
            ' Resets the screen, reloads the grid from the database and goes back to tab 0 with
            ' the browsing toolbar state.
            Case "CANCELA"
10335:          sLimpaTela()
10340:          sMontaGrid(msfDados)
10345:          SSTab1.Tab = 0
10350:          fInclusao = False
10355:          CRTBAR1.CR_SetBarra("122220100")
10360:          Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
            ' Printing only checks the print privilege and lets pending events run.
            Case "IMPRIME"
10365:          If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crImprimir, 0) Then Exit Sub
10370:          VBLibrary.VB6Methods.DoEvents6()
10375:  End Select
10380:
' Normal exit, also reached after an error that is not resumed.
Fim_CRTBAR1_Clicado:
10385:  Exit Sub
10390:
' CR_ExibeErros shows the error and returns the user's choice; 5 resumes at the next statement,
' anything else restores the pointer and leaves.
Err_CRTBAR1_Clicado:
10395:  i = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "CRTBAR1_Clicado - Botão: " & button.Key & " - Linha: " & CStr(Erl), 0)
10400:  If i = 5 Then Resume Next
10405:  Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
10410:  Resume Fim_CRTBAR1_Clicado
    End Sub

    ''' <summary>
    ''' The data object must be created and given its connection before sMontaGrid, which queries
    ''' through it.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load

        Dim uErr As Short

        ' Runs before the error handler is installed, so a failure here is not caught by
        ' Err_Form_Load.
        CR77Lib.setaHelpContextID(Me)
10000:  On Error GoTo Err_Form_Load
10005:
10010:  Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
10015:  lsUsrPrivInd = P_CAD.P_Priv.CadLotac
10020:  Me.Icon = CR77LibView.FMDI.Icon
10025:  Me.Top = 120
10030:  Me.Left = 120
10035:  SSTab1.Tab = 0
10040:  SSTab1.TabCaption(1) = "..."
10045:  SSTab1.TabEnabled(1) = False
10050:  Me.o77LotacaoxSindicatoxMO = New o77LotacaoxSindicatoxMO
10055:  With Me.o77LotacaoxSindicatoxMO
10060:      .BDConexao = CR77LibLogin.HSIS.BDConexao
10065:      .BDClasse = CR77LibLogin.HSIS.BDClasse
10070:  End With
10075:  sLimpaTela()
10080:  sMontaGrid(msfDados)
10085:
' The toolbar state and pointer are reset here both after a normal load and after an error that is
' not resumed.
Fim_Form_Load:
10090:  CRTBAR1.CR_SetBarra("122220100")
10095:  Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
10100:  Exit Sub
10105:
Err_Form_Load:
10110:  uErr = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Form_Load - Linha: " & CStr(Erl), 0)
10115:  If uErr = 5 Then Resume Next
10120:  Resume Fim_Form_Load
    End Sub

    ''' <summary>
    ''' Releases the data object; errors are ignored so unloading always finishes.
    ''' </summary>
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        On Error Resume Next
        Me.o77LotacaoxSindicatoxMO = Nothing
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Reads company (col 0), lotação (1), sindicato (3) and mão de obra (5) from the clicked row.
    ''' The header or a blank filler row gives empty keys, and then only the toolbar is reset.
    ''' </summary>
    Private Sub msfDados_Click() Handles msfDados.Click


        Dim sCodEmpr As String = ""
        Dim sCodLotac As String = ""
        Dim sCodSind As String = ""
        Dim sCodMO As String = ""

        With msfDados
            .Col = 0
            sCodEmpr = .Text
            .Col = 1
            sCodLotac = .Text
            .Col = 3
            sCodSind = .Text
            .Col = 5
            sCodMO = .Text

            If Trim(sCodEmpr) = "" Or _
                Trim(sCodLotac) = "" Or _
                Trim(sCodSind) = "" Or _
                Trim(sCodMO) = "" Then

                CRTBAR1.CR_SetBarra("122220100")

            Else
                ' TotalSet False makes MontaSet fetch the single record for the keys set above.
                ' sLimpaTela runs after the lookup, so stale values are cleared even when Retorno
                ' is not 0.
                With Me.o77LotacaoxSindicatoxMO
                    .CodEmpresaLotacao = sCodEmpr
                    .CodLotacao = sCodLotac
                    .CodSindicato = sCodSind
                    .CodMO = sCodMO
                    .TotalSet = False
                    Call .MontaSet("", "", "", "")
                    sLimpaTela()
                    If .Retorno = 0 Then
                        txtCod.Item(0).Text = .CodLotacao
                        lblDen.Item(0).Caption = .DenLotacao
                        txtCod.Item(1).Text = .CodSindicato
                        lblDen.Item(1).Caption = .DenSindicato
                        txtCod.Item(2).Text = .CodMO
                        lblDen.Item(2).Caption = .DenMO
                    End If
                End With
                ' Selecting from column 0 to the last column highlights the whole row.
                .Col = 0
                CRTBAR1.CR_SetBarra("211210100")
                .ColSel = .Cols - 1
            End If
        End With
    End Sub

    ''' <summary>
    ''' Same lookup as a single click, but a valid row clicks Editar to open the detail tab
    ''' directly, while a blank row clicks Cancelar.
    ''' </summary>
    Private Sub msfDados_DblClick() Handles msfDados.DblClick

        Dim sCodEmpr As String = ""
        Dim sCodLotac As String = ""
        Dim sCodSind As String = ""
        Dim sCodMO As String = ""

        With msfDados
            .Col = 0
            sCodEmpr = .Text
            .Col = 1
            sCodLotac = .Text
            .Col = 3
            sCodSind = .Text
            .Col = 5
            sCodMO = .Text

            If Trim(sCodEmpr) = "" Or _
                Trim(sCodLotac) = "" Or _
                Trim(sCodSind) = "" Or _
                Trim(sCodMO) = "" Then

                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancelar)
            Else
                With Me.o77LotacaoxSindicatoxMO
                    .CodEmpresaLotacao = sCodEmpr
                    .CodLotacao = sCodLotac
                    .CodSindicato = sCodSind
                    .CodMO = sCodMO
                    .TotalSet = False
                    Call .MontaSet("", "", "", "")
                    sLimpaTela()
                    If .Retorno = 0 Then
                        txtCod.Item(0).Text = .CodLotacao
                        lblDen.Item(0).Caption = .DenLotacao
                        txtCod.Item(1).Text = .CodSindicato
                        lblDen.Item(1).Caption = .DenSindicato
                        txtCod.Item(2).Text = .CodMO
                        lblDen.Item(2).Caption = .DenMO
                    End If
                End With
                .Col = 0
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBEditar)
                .ColSel = .Cols - 1
            End If
        End With
    End Sub

    ''' <summary>
    ''' Status False means no selection, so the slot is cleared; concatenating with "" turns a
    ''' Nothing result into an empty string.
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        If Not Status Then
            txtCod.Item(Indice).Text = ""
            lblDen.Item(Indice).Caption = ""
        Else
            txtCod.Item(Indice).Text = "" & PL1.Retorno1
            lblDen.Item(Indice).Caption = "" & PL1.Retorno2
        End If
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Picklist errors are reported through the shared error handler, and the hourglass set in
    ''' cmdPL1_Click is restored.
    ''' </summary>
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Returning to tab 0 disables tab 1 again, so the detail tab opens only through the toolbar.
    ''' </summary>
    Private Sub SSTab1_Click(ByRef PreviousTab As Short) Handles SSTab1.Click

        If fLoad Then 'Esta condição anula o evento da mudança do tab no momento em que é feito o LOAD do Form.
        ElseIf SSTab1.Tab = 0 Then
            'LIBERA O PREVIOUSTAB QUANDO O CURRENTTAB FOR = 0.
            SSTab1.TabCaption(1) = "..."
            SSTab1.TabEnabled(1) = False
        End If
    End Sub

    ''' <summary>
    ''' Any user edit of a code enables Salvar; changes made by sLimpaTela are skipped because fLoad
    ''' is set then.
    ''' </summary>
    Private Sub txtCod_Change(ByRef Index As Short)
        'Esta condição anula os eventos que antecedem o LOAD form.
        If Not fLoad Then
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalvar, CRToolBar80.crEnumTBBotaoStatus.crTBStHabilitado)
        End If
    End Sub

    ''' <summary>
    ''' Any error jumps to Fim_sLimpaTela, so fLoad is always set back to False.
    ''' </summary>
    Private Sub sLimpaTela()
        On Error GoTo Err_sLimpaTela
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        fLoad = True

        For i As Short = 0 To txtCod.Count - 1
            txtCod.Item(i).Text = ""
        Next

        For i As Short = 0 To lblDen.Count - 1
            lblDen.Item(i).Caption = ""
        Next

Fim_sLimpaTela:
        fLoad = False
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Err_sLimpaTela:
        Resume Fim_sLimpaTela
    End Sub

    ''' <summary>
    ''' Builds seven columns (company, then code and denomination for lotação, sindicato and mão de
    ''' obra) and fills one row per record.
    ''' </summary>
    Private Sub sMontaGrid(ByRef pObj As VBLibrary.VB6MSFlexGrid)

        Dim iLin As Integer
        Dim iLargTotal As Short
        Dim iLargColuna As Short
        Dim i As Short
        Dim uErr As Short

        On Error GoTo Err_sMontaGrid

        With pObj
            .Cols = 7
            ' Setting Rows to 1 first drops the old data rows before the grid is resized.
            .Rows = 1
            ' Pre-sizes the grid to the rows that fit its height, e.g. Height 4600 gives 20 rows,
            ' leaving blank rows below short lists.
            .Rows = CInt(.Height / 230)
            .Row = 0
            'COLUNAS
            .Col = 0
            .Text = "Empresa"
            ' The company column gets width 0, and so is hidden, when P_EmpLotac is "000".
            .ColWidth(0) = If(CR77Lib.P_EmpLotac <> "000", 800, 0)
            .ColAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .Col = 1
            .Text = "Lotação"
            .ColWidth(1) = 2000
            .ColAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .Col = 2
            .Text = "Denominação"
            .ColWidth(2) = 3200
            .ColAlignment(2) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
            '-> Sindicato
            .Col = 3
            .Text = "Sindicato"
            .ColWidth(3) = 800
            .ColAlignment(3) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .Col = 4
            .Text = "Denominação"
            .ColWidth(4) = 3200
            .ColAlignment(4) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
            '-> Mão de Obra
            .Col = 5
            .Text = "Mão de Obra"
            .ColWidth(5) = 1100
            .ColAlignment(5) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .Col = 6
            .Text = "Denominação"
            .ColWidth(6) = 3200
            .ColAlignment(6) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom

            ' The last column absorbs the leftover width. With the company column shown, the
            ' others sum to 11100, so a Width of 15000 gives the last column 15000 - 11100 - 350 =
            ' 3550.
            iLargTotal = .Width

            For i = 0 To .Cols - 1
                iLargColuna = iLargColuna + .ColWidth(i)
            Next i

            ' The loop summed every column, so the last one is subtracted to keep only the fixed
            ' widths.
            iLargColuna = iLargColuna - .ColWidth(.Cols - 1)

            .ColWidth(.Cols - 1) = iLargTotal - iLargColuna - 350
        End With

        'CONSULTA
        With Me.o77LotacaoxSindicatoxMO
            ' TotalSet True with OrdemSet 1 requests the whole set for the company; rows are read
            ' until Retorno is no longer 0, advancing with LeProximo.
            .TotalSet = True
            .OrdemSet = 1

            .MontaSet(CR77Lib.P_EmpLotac, "", "", "")

            Do While .Retorno = 0
                iLin = iLin + 1
                With pObj
                    ' Adds a row whenever the records outnumber the rows pre-sized from the grid
                    ' height.
                    If iLin > .Rows - 1 Then
                        .Rows = iLin + 1
                    End If
                    .Row = iLin
                    .Col = 0
                    .Text = Me.o77LotacaoxSindicatoxMO.CodEmpresaLotacao
                    .Col = 1
                    .Text = Me.o77LotacaoxSindicatoxMO.CodLotacao
                    .Col = 2
                    .Text = Me.o77LotacaoxSindicatoxMO.DenLotacao
                    .Col = 3
                    .Text = Me.o77LotacaoxSindicatoxMO.CodSindicato
                    .Col = 4
                    .Text = Me.o77LotacaoxSindicatoxMO.DenSindicato
                    .Col = 5
                    .Text = Me.o77LotacaoxSindicatoxMO.CodMO
                    .Col = 6
                    .Text = Me.o77LotacaoxSindicatoxMO.DenMO
                End With
                .LeProximo()
            Loop
        End With

Fim_sMontaGrid:
        Exit Sub

' Same error protocol as the other handlers: 5 resumes at the next statement, otherwise the grid
' build stops.
Err_sMontaGrid:
        uErr = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "sMontaGrid - Linha: " & CStr(Erl), 0)
        If uErr = 5 Then Resume Next
        Resume Fim_sMontaGrid
    End Sub
End Class
