' Maintains the business units of the current lotation company (P_EmpLotac) and which lotations
' belong to each one. Tab 0 holds a grid of all units. Tab 1 holds the code, the denomination and
' two lists: lotations still available on the left and lotations linked to the unit on the right.
' Toolbar clicks drive the form: INCLUI and EDITA open tab 1, SALVA writes the unit and then
' rewrites all its lotation links, EXCLUI deletes the unit and its links, and CANCELA clears the
' fields and reloads the grid. The shared o77UnidadeNegocio object is created in Form_Load and
' must exist before sMontaGrid runs.
Imports CRToolBar80
Imports CRSegMgr80

Partial Class F77CadUnidadeNegocio
    Inherits VBLibrary.VB6Form
    '================================================================================
    '   F77CadUnidadeNegocio - Cadastro de UNIDADES DE NEGÓCIO
    '================================================================================
    '   OBS: Diferente de outros cadastros, as lotações aqui são definidas por meio de
    '   lista. Assim, não precisamos de uma tela para cada Unidade.
    '   Cada objeto Unidade possui uma coleção (Set) de objetos
    '   o77UnidadeNegocioxLotacao, cuja finalidade é manter o vínculo com as
    '   lotações aos quais estão definidas em determinada Unidade.
    '================================================================================

    Private o77UnidadeNegocio As o77UnidadeNegocio
    ''' <summary>
    ''' fInclusao is set by INCLUI and cleared by EDITA and CANCELA; SALVA uses it to choose Inclui
    ''' over Edita. fLoad is held True while code fills controls, so the Change and Click handlers
    ''' don't enable Save for changes the user didn't make.
    ''' </summary>
    Private fInclusao As Boolean, fLoad As Boolean
    ''' <summary>
    ''' Filled from P_Priv.CadLotac in Form_Load and passed to every privilege check, so this form
    ''' follows the lotation-registration privileges.
    ''' </summary>
    Dim lsUsrPrivInd As String = ""

    ''' <summary>
    ''' Any toggle of the checkbox marks the record as changed by enabling Save, unless code is
    ''' filling the form.
    ''' </summary>
    Private Sub chkDesabilitado_Click()
        If fLoad Then Exit Sub
        CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBSalva, crEnumTBBotaoStatus.crEnabled)
    End Sub

    ''' <summary>
    ''' Moves every selected entry from the available list (index 0) to the linked list (index 1),
    ''' keeping the entry text unchanged so SALVA can parse the code from it later.
    ''' </summary>
    Private Sub cmdInclui_Click() Handles cmdInclui.Click
        Dim li As Short, liFim As Short

        If fLoad Or lstLotacao(0).SelCount < 1 Then Exit Sub

        liFim = lstLotacao(0).ListCount - 1
        ' RemoveItem shifts the later entries down by one, so li steps back and the end index
        ' shrinks. For example, with 4 entries and entries 1 and 2 selected, entry 1 is moved and
        ' li becomes 0 and then 1 again. The former entry 2 is then checked at index 1, and the
        ' loop stops at the new end, 2.
        Do While li <= liFim
            If lstLotacao(0).Selected(li) Then
                lstLotacao(1).AddItem(lstLotacao(0).List(li), -1)
                lstLotacao(0).RemoveItem(li)
                li = li - 1
                liFim = liFim - 1
            End If
            li = li + 1
        Loop

        CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBSalva, crEnumTBBotaoStatus.crEnabled)
    End Sub

    ''' <summary>
    ''' Mirror of cmdInclui_Click: moves the selected linked lotations back to the available list,
    ''' using the same index step-back.
    ''' </summary>
    Private Sub cmdRemove_Click() Handles cmdRemove.Click
        Dim li As Short, liFim As Short

        If fLoad Or lstLotacao(1).SelCount < 1 Then Exit Sub

        liFim = lstLotacao(1).ListCount - 1
        Do While li <= liFim
            If lstLotacao(1).Selected(li) Then
                lstLotacao(0).AddItem(lstLotacao(1).List(li), -1)
                lstLotacao(1).RemoveItem(li)
                li = li - 1
                liFim = liFim - 1
            End If
            li = li + 1
        Loop

        CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBSalva, crEnumTBBotaoStatus.crEnabled)
    End Sub

    ''' <summary>
    ''' Clears the selection of every entry in the list chosen by Index (0 available, 1 linked).
    ''' </summary>
    Private Sub cmdTodDes_Click(ByRef Index As Short)
        P_CAD.sMarcaDesmarcaTodos(lstLotacao(Index), False)
    End Sub

    ''' <summary>
    ''' Selects every entry in the list chosen by Index, so one click on cmdInclui or cmdRemove can
    ''' move the whole list.
    ''' </summary>
    Private Sub cmdTodSel_Click(ByRef Index As Short)
        P_CAD.sMarcaDesmarcaTodos(lstLotacao(Index), True)
    End Sub

    ''' <summary>
    ''' Single entry point for the toolbar. Several other handlers reach it indirectly through
    ''' CR_ClicaBotao, for example after a save, a delete, a grid double-click or a return to tab 0.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        Dim oSet As o77UnidadeNegocioxLotacao
        Dim liIn As Short

10000:  On Error GoTo ErroRotina
10005:
10010:
10015:
10020:
10025:
10030:  Select Case button.Key
            Case "SAI"
                '       Sai da Tela
10035:          VBLibrary.VB6Methods.Unload6(Me)
10040:          Exit Sub
            ' Only INCLUI unlocks the code field, because sLimpaTela locks it. An existing unit's
            ' key can't be retyped during an edit. The lotation lists are rebuilt for whatever
            ' code txtCod holds at this point.
            Case "INCLUI"
                '       Configura inclusão
10045:          If CR_f76ChecaUsrPriv(lsUsrPrivInd, crEnumPrivilegios.crPrivInclui, 0) = False Then Exit Sub
10050:          fInclusao = True
10055:          SSTab1.Tab = 1
10060:          SSTab1.TabEnabled(1) = True
10065:          SSTab1.TabCaption(1) = "Inclusão"
10070:          CRTBAR1.CR_SetBarra("222110100")
10075:          txtCod.Locked = False
10080:          txtCod.SetFocus()
                ' Monta lista de Lotações
10085:          sMontaListas()
            ' The delete happens only after confirmation. Links are removed only when the unit
            ' delete returns 0, using a link object keyed by company and unit with Exclui(0).
            ' CANCELA follows in both outcomes, so the grid is reloaded.
            Case "EXCLUI"
                '       Configura a Exclusão
10090:          If CR_f76ChecaUsrPriv(lsUsrPrivInd, crEnumPrivilegios.crPrivExclui, 0) = False Then Exit Sub

10095:          If oErr.CR_Msg(12, 292, "Confirmação") = vbYes Then
10100:              With o77UnidadeNegocio
10105:                  .CodEmpresaLotacao = P_EmpLotac
10110:                  .CodUnidade = txtCod.Text
10115:                  .TotalSet = False

                        '           Grava as informações para Exclusão
10120:                  .Exclui()
10125:                  If .Retorno = 0 Then
                            ' Apaga Registros do SET
10130:                      oSet = New o77UnidadeNegocioxLotacao()
10135:                      With oSet
10140:                          .BDConexao = HSIS.BDConexao
10145:                          .BDClasse = HSIS.BDClasse
10150:                          .CodEmpresaLotacaoUnidade = P_EmpLotac
10155:                          .CodUnidade = txtCod.Text
10160:                          .Exclui(0)
10165:                      End With

10170:                      CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crTBCancela)
10175:                  End If
10180:              End With
10185:          Else
10190:              CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crTBCancela)
10195:          End If
            ' Edit is gated by the include privilege, not a separate edit privilege. The lists are
            ' not rebuilt here because the grid click that selected the row already built them.
            Case "EDITA"
                '       Configura a Edição
10200:          If CR_f76ChecaUsrPriv(lsUsrPrivInd, crEnumPrivilegios.crPrivInclui, 0) = False Then Exit Sub

10205:          fInclusao = False
10210:          SSTab1.Tab = 1
10215:          SSTab1.TabCaption(1) = "Edição"
10220:          SSTab1.TabEnabled(1) = True
10225:          CRTBAR1.CR_SetBarra("221210100")
            ' Both code and denomination must be non-blank after trimming. Otherwise the first
            ' missing field is reported and focused, and nothing is written.
            Case "SALVA"
                '   Salva as informações Alteradas
10230:          If Trim(txtCod.Text) <> "" And Trim(txtDen.Text) <> "" Then
10235:              With o77UnidadeNegocio
10240:                  .CodEmpresaLotacao = P_EmpLotac
10245:                  .CodUnidade = txtCod.Text
10250:                  .Denominacao = txtDen.Text
10255:                  .TotalSet = False

10260:                  If fInclusao Then
10265:                      .Inclui()
10270:                  Else
10275:                      .Edita()
10280:                  End If
10285:                  Select Case .Retorno
                            ' The links are replaced, not merged. All links of company and unit
                            ' are deleted, and then one link is inserted per entry in the right
                            ' list. The code is read back from the first 17 characters of the
                            ' entry, matching the padding in sMontaListas. For example, "A12"
                            ' followed by 14 spaces, then " - Name", gives Left 17 and then Trim,
                            ' which yields "A12".
                            Case 0
                                ' Salva os registros no SET
10290:                          oSet = New o77UnidadeNegocioxLotacao()
10295:                          With oSet
10300:                              .BDConexao = HSIS.BDConexao
10305:                              .BDClasse = HSIS.BDClasse
10310:                              .CodEmpresaLotacaoUnidade = P_EmpLotac
10315:                              .CodUnidade = txtCod.Text
                                    ' Primeiro exclui as relações antigas ...
10320:                              .Exclui(0)
                                    ' Agora inclui os novos registros
10325:                              For liIn = 0 To lstLotacao(1).ListCount - 1
10330:                                  .CodEmpresaLotacao = P_EmpLotac
10335:                                  .CodLotacao = Trim(Strings.Left(lstLotacao(1).List(liIn), 17))
10340:                                  .CodEmpresaLotacaoUnidade = P_EmpLotac
10345:                                  .CodUnidade = txtCod.Text
10350:                                  .Inclui()
10355:                              Next
10360:                          End With

10365:                          CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crTBCancela)
                            ' Return 15 shows message 15 and leaves the form in edit mode so the
                            ' user can correct the data and save again.
                            Case 15
10370:                          liIn = oErr.CR_Msg(15, 16, "Crítica")
                            ' Return 45 is handled the same way, with message 45.
                            Case 45
10375:                          liIn = oErr.CR_Msg(45, 16, "Crítica")
10380:                  End Select
10385:              End With
10390:          Else
                    '       Caso não tenha informado nada!
10395:              If Trim(txtCod.Text) = "" Then
10400:                  VBLibrary.VB6Methods.MsgBox6("Informe o código da Unidade de Negócio", vbCritical, "Crítica")
10405:                  txtCod.SetFocus()
10410:                  Exit Sub
10415:              End If
10420:              If Trim(txtDen.Text) = "" Then
10425:                  VBLibrary.VB6Methods.MsgBox6("Informe a denominação da Unidade de Negócio", vbCritical, "Crítica")
10430:                  txtDen.SetFocus()
10435:                  Exit Sub
10440:              End If
10445:          End If
            ' Returns the form to browse mode: clears and locks the fields, rebuilds the grid from
            ' the database, and disables tab 1. Because saves and deletes end here, the grid
            ' always shows their result.
            Case "CANCELA"
                '   Cancela alterações
10450:          sLimpaTela()
10455:          sMontaGrid(msfDados)
10460:          SSTab1.Tab = 0
10465:          SSTab1.TabCaption(1) = "..."
10470:          SSTab1.TabEnabled(1) = False
10475:          fInclusao = False
10480:          CRTBAR1.CR_SetBarra("122220100")
            ' Opens the print form without blocking. DoEvents lets it paint before this handler
            ' returns.
            Case "IMPRIME"
                '       Imprime as Unidades de negócios com suas Lotações
10485:          If CR_f76ChecaUsrPriv(lsUsrPrivInd, crEnumPrivilegios.crPrivImprime, 0) = False Then Exit Sub

10490:          F77CadUnidadeNegocioImprime.Show(0, Nothing)
10495:          VBLibrary.VB6Methods.DoEvents6()
10500:  End Select
10505:
' Common exit for both normal flow and Resume after an error. It releases the link object and
' restores the mouse pointer.
GrvConst:
10510:  oSet = Nothing
10515:
10520:  Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
10525:  Exit Sub
10530:
' Reports the error with the button key and the Erl line label. Choosing Ignore retries from the
' next statement; any other answer goes to the cleanup exit.
ErroRotina:
10535:  liIn = oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "CRTBAR1_Clicado - Botão: " & button.Key & " - Linha: " & Erl(), 0)
10540:  If liIn = vbIgnore Then Resume Next
10545:  Resume GrvConst
    End Sub

    ''' <summary>
    ''' The business object is bound to the shared connection before sMontaGrid, which reads all
    ''' units through it. Tab 1 stays disabled until INCLUI or EDITA enables it.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load
        Dim liResp As Short

        setaHelpContextID(Me)
        On Error GoTo ErroRotina

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        lsUsrPrivInd = P_Priv.CadLotac
        Me.Icon = FMDI.Icon
        Me.Top = 120
        Me.Left = 120
        '   Instancia o objeto de banco
        o77UnidadeNegocio = New o77UnidadeNegocio
        With o77UnidadeNegocio
            .BDConexao = HSIS.BDConexao
            .BDClasse = HSIS.BDClasse
        End With

        SSTab1.Tab = 0
        SSTab1.TabCaption(1) = "..."
        SSTab1.TabEnabled(1) = False

        sMontaGrid(msfDados)

' Also reached by Resume after an error, so the toolbar and pointer are reset even when loading
' failed.
GrvConst:
        CRTBAR1.CR_SetBarra("122220100")
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

ErroRotina:
        liResp = oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Form_Load - Linha: " & Erl(), 0)
        If liResp = vbIgnore Then Resume Next
        Resume GrvConst

    End Sub

    ''' <summary>
    ''' On Error Resume Next keeps cleanup from raising during unload. Only the unit object is
    ''' released, because the link objects are local to each routine.
    ''' </summary>
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        On Error Resume Next
        '   Destterminação de objeto
        o77UnidadeNegocio = Nothing

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Reads company (column 0) and code (column 1) of the clicked row. Blank padding rows, which
    ''' sMontaGrid adds to fill the visible area, only reset the toolbar. A real row loads that
    ''' single unit (TotalSet False) into the fields and rebuilds the lotation lists.
    ''' </summary>
    Private Sub msfDados_Click() Handles msfDados.Click
        Dim lsCodEmpresaLotacao As String = "", lsCodigo As String = ""

        With msfDados
            .Col = 0
            lsCodEmpresaLotacao = .Text
            .Col = 1
            lsCodigo = .Text
            If Trim(lsCodEmpresaLotacao) = "" Or Trim(lsCodigo) = "" Then
                CRTBAR1.CR_SetBarra("122220100")
            Else
                '   Monta Set com as informações da grid
                With o77UnidadeNegocio
                    .CodEmpresaLotacao = lsCodEmpresaLotacao
                    .CodUnidade = lsCodigo
                    .TotalSet = False
                    .MontaSet()
                    '   Limpa a tela
                    sLimpaTela()
                    '   Caso tenha retornado registro
                    If .Retorno = 0 Then
                        txtCod.Text = .CodUnidade
                        txtDen.Text = .Denominacao
                    End If
                End With
                CRTBAR1.CR_SetBarra("211210100")
                ' Monta listas de lotação
                sMontaListas()
                ' Setting Col to 0 and ColSel to the last column highlights the whole clicked row.
                .Col = 0
                .ColSel = .Cols - 1
            End If
        End With
    End Sub

    ''' <summary>
    ''' Loads the row the same way as a single click, then presses EDITA through the toolbar, so the
    ''' privilege check and the tab switch apply. A blank row acts as CANCELA instead.
    ''' </summary>
    Private Sub msfDados_DblClick() Handles msfDados.DblClick
        Dim lsCodEmpresaLotacao As String = "", lsCodigo As String = ""

        With msfDados
            .Col = 0
            lsCodEmpresaLotacao = .Text
            .Col = 1
            lsCodigo = .Text
            If Trim(lsCodEmpresaLotacao) = "" Or Trim(lsCodigo) = "" Then
                CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crTBCancela)
            Else
                '   Monta Set com as informações da grid
                With o77UnidadeNegocio
                    .CodEmpresaLotacao = lsCodEmpresaLotacao
                    .CodUnidade = lsCodigo
                    .TotalSet = False
                    .MontaSet()
                    '   Limpa a tela
                    sLimpaTela()
                    '   Carrega a tela com as informações encontradas
                    If .Retorno = 0 Then
                        txtCod.Text = .CodUnidade
                        txtDen.Text = .Denominacao
                    End If
                End With
                .Col = 0
                CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crTBEdita)
                .ColSel = .Cols - 1
                ' Monta listas de lotação
                sMontaListas()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Leaving tab 1 for tab 0 acts as CANCELA, so unsaved edits are dropped and the grid is
    ''' refreshed.
    ''' </summary>
    Private Sub SSTab1_Click(ByRef PreviousTab As Short) Handles SSTab1.Click

        If fLoad = True Then Exit Sub

        If SSTab1.Tab = 0 Then
            CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crTBCancela)
        End If

    End Sub

    ''' <summary>
    ''' Any typed change to the code enables Save, unless fLoad marks a change made by code.
    ''' </summary>
    Private Sub txtCod_Change() Handles txtCod.Change
        If fLoad Then Exit Sub
        CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBSalva, crEnumTBBotaoStatus.crEnabled)
    End Sub

    ''' <summary>
    ''' Same rule for the denomination field.
    ''' </summary>
    Private Sub txtDen_Change() Handles txtDen.Change
        If fLoad Then Exit Sub
        CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBSalva, crEnumTBBotaoStatus.crEnabled)
    End Sub

    ''' <summary>
    ''' Clears both fields and relocks the code field. fLoad is held True meanwhile, and the error
    ''' path also resumes at GrvConst, so the flag is always reset to False.
    ''' </summary>
    Private Sub sLimpaTela()
        On Error GoTo ErroRotina

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        fLoad = True
        txtCod.Text = ""
        txtCod.Locked = True
        txtDen.Text = ""

GrvConst:
        fLoad = False
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

ErroRotina:
        Resume GrvConst
    End Sub

    ''' <summary>
    ''' Rebuilds the grid: setting Rows to 1 drops old data, and then Rows is set to Height/230 so
    ''' the visible area has blank rows. The company column gets width 0 (hidden) when P_EmpLotac is
    ''' "000". The last column takes the remaining width: with width 7000 and columns of 800 and
    ''' 2000, it gets 7000 - 2800 - 350 = 3850. All units are then read in OrdemSet 1 order until
    ''' Retorno is non-zero.
    ''' </summary>
    Private Sub sMontaGrid(ByRef pObj As VBLibrary.VB6MSFlexGrid)
        ' liRow counts the data rows written. Rows is increased only when the data goes past the
        ' blank rows created in advance.
        Dim li As Short, liTotal As Short, liLarg As Short, liRow As Integer, liResp As Short

10000:  On Error GoTo ErroRotina
10005:
10010:
10015:
10020:
10025:
10030:  With pObj

10035:      .Cols = 3
10040:      .Rows = 1
10045:      .Rows = .Height / 230
10050:      .Row = 0

10055:      .Col = 0
10060:      .Text = "Empresa"
10065:      .ColWidth(0) = If(P_EmpLotac <> "000", 800, 0)
10070:      .ColAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter

10075:      .Col = 1
10080:      .Text = "Código"
10085:      .ColWidth(1) = 2000
10090:      .ColAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter

10095:      .Col = 2
10100:      .Text = "Denominação"
10105:      .ColWidth(2) = 4070
10110:      .ColAlignment(2) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom

            ' ----------- Define o tamanho Total
10115:      liTotal = pObj.Width
            '        adiciona a largura de todas as colunas
10120:      For li = 0 To pObj.Cols - 1
10125:          liLarg = liLarg + pObj.ColWidth(li)
10130:      Next
            '        subtrai a ultima coluna
10135:      liLarg = liLarg - pObj.ColWidth(pObj.Cols - 1)
            '        atribui a largura da ultima coluna
10140:      pObj.ColWidth(pObj.Cols - 1) = liTotal - (liLarg) - 350
10145:  End With

10150:  With o77UnidadeNegocio
10155:      .TotalSet = True
10160:      .OrdemSet = 1 ' codigo
10165:      .MontaSet()

10170:      While .Retorno = 0

10175:          liRow = liRow + 1
10180:          With pObj
10185:              If liRow > (.Rows - 1) Then
10190:                  .Rows = liRow + 1
10195:              End If
10200:              .Row = liRow
10205:              .Col = 0
10210:              .Text = Me.o77UnidadeNegocio.CodEmpresaLotacao
10215:              .Col = 1
10220:              .Text = Me.o77UnidadeNegocio.CodUnidade
10225:              .Col = 2
10230:              .Text = Me.o77UnidadeNegocio.Denominacao
10235:          End With
10240:          .LeProximo()
10245:      End While
10250:  End With
10255:
' Error exit target; leaves the grid as far as it was filled.
GrvConst:
10260:  Exit Sub
10265:
' Ignore resumes at the next statement, so one failing row doesn't stop the rest of the load.
ErroRotina:
10270:  liResp = oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "sMontaGrid - Linha: " & Erl(), 0)
10275:  If liResp = vbIgnore Then Resume Next
10280:  Resume GrvConst
    End Sub

    ''' <summary>
    ''' Clears both lists and walks every active lotation (LotAtiva 1) of P_EmpLotac. For each one
    ''' it looks up a link to the unit in txtCod. A link whose company and unit match goes to the
    ''' right list; if no link is found, the lotation goes to the left list. Entries are the code
    ''' padded or cut to 17 characters, then " - ", then the denomination. SALVA relies on this
    ''' format.
    ''' </summary>
    Private Sub sMontaListas()
        Dim liRet As Short
        ' oSet is reused for every lookup, with its keys reset on each pass. oL1 iterates the
        ' lotations through MontaSet and LeProximo.
        Dim oSet As o77UnidadeNegocioxLotacao, oL1 As o76Lotacao

10000:  On Error GoTo ErroRotina
10005:
10010:
10015:
10020:  oSet = New o77UnidadeNegocioxLotacao()
10025:  With oSet
10030:      .BDConexao = HSIS.BDConexao
10035:      .BDClasse = HSIS.BDClasse
10040:  End With

10045:  lstLotacao(0).Clear()
10050:  lstLotacao(1).Clear()

        ' Declara o objeto oL1
10055:  oL1 = New o76Lotacao()
10060:  With oL1
10065:      .BD = HSIS.BDConexao
10070:      .BDClasse = HSIS.BDClasse
10075:      .TotalSet = True
10080:      .LotAtiva = 1
10085:      .CodEmpresa = P_EmpLotac
10090:      .MontaSet(crEnumLotSelectSet.cr0Lotacao)
10095:      Do While .Retorno = 0

                ' Verifica sua Unidade de negócio
10100:          With oSet
10105:              .CodEmpresaLotacao = oL1.CodEmpresa
10110:              .CodLotacao = oL1.CodLotacao
10115:              .CodEmpresaLotacaoUnidade = P_EmpLotac
10120:              .CodUnidade = txtCod.Text
10125:              .TotalSet = False
10130:              .MontaSet()
10135:              fLoad = True
10140:              If .Retorno = 0 Then
                        ' Verifica se achou o código e unidade e carrega na lista da direita
10145:                  If .CodEmpresaLotacaoUnidade = P_EmpLotac And .CodUnidade = txtCod.Text Then lstLotacao(1).AddItem(Strings.Left(.CodLotacao & Space(17), 17) & " - " & oL1.Denominacao, -1)
10150:              Else
                        ' Carrega no lista da esquerda
10155:                  lstLotacao(0).AddItem(Strings.Left(.CodLotacao & Space(17), 17) & " - " & oL1.Denominacao, -1)
10160:              End If
10165:              fLoad = False
10170:          End With

10175:          .LeProximo(crEnumLotSelectSet.cr0Lotacao)
10180:      Loop
10185:  End With
10190:
' Releases both objects on normal exit and after an error.
GrvConst:
10195:  oSet = Nothing
10200:  oL1 = Nothing

10205:  Exit Sub
10210:
' Ignore continues with the next statement, so the lists may end up holding only part of the
' lotations.
ErroRotina:
10215:  liRet = oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "sMontaListas - Linha: " & Erl(), 0)
10220:  If liRet = vbIgnore Then Resume Next
10225:  Resume GrvConst
    End Sub

End Class
