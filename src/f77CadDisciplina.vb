' Maintains discipline records: a grid on the first tab lists each code and denomination, and the
' second tab edits one record plus its links to the lotações of company P_EmpLotac that have
' LotAtiva set to 1. Toolbar clicks drive the flow. INCLUI or EDITA open the edit tab. SALVA
' writes the record through o77CST_DISCIPLINA and then rewrites its links through
' o77CST_DISCIPLINA_X_LOTACAO. CANCELA clears the screen and reloads the grid. The list boxes hold
' unlinked (index 0) and linked (index 1) lotações, and the fLoad flag marks filling done by the
' code itself.
Imports CRToolBar80
Imports VBLibrary

Partial Class f77CadDisciplina

    ''' <summary>
    ''' Single business object created in Form_Load and reused by grid loading, row clicks, saving
    ''' and deleting; each caller sets cadCodDetAssunto and TotalSet before MontaSet, Inclui, Edita
    ''' or Exclui, so the key state left by one call is overwritten by the next.
    ''' </summary>
    Private o77CST_DISCIPLINA As o77CST_DISCIPLINA

    ''' <summary>
    ''' Set by INCLUI and cleared by EDITA and CANCELA; SALVA reads it to choose Inclui over Edita.
    ''' </summary>
    Private fInclusao As Boolean
    ''' <summary>
    ''' Raised while the code itself writes to the text boxes or list boxes; the change, tab and
    ''' move handlers exit early while it is set, so programmatic filling is not treated as a user
    ''' edit.
    ''' </summary>
    Private fLoad As Boolean

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        ' InitializeComponents must run after base construction because it builds the cmdTodSel,
        ' cmdTodDes and lstLotacao control arrays that the handlers index with 0 and 1.
        MyBase.New()
        'Esta chamada é necessária pelo Windows Form Designer.
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        cmdTodSel = New VB6ControlArray(Of VB6CommandButton)(New VB6CommandButton() {cmdTodSel_001, cmdTodSel_000})
        cmdTodDes = New VB6ControlArray(Of VB6CommandButton)(New VB6CommandButton() {cmdTodDes_001, cmdTodDes_000})
        lstLotacao = New VB6ControlArray(Of VB6ListBox)(New VB6ListBox() {lstLotacao_001, lstLotacao_000})
        Me.ObjectIsInitializing = False
    End Sub
    '=========================================================================
    Private Sub cmdInclui_Click() Handles cmdInclui.Click

        Dim i As Short
        Dim iUltimo As Short
        ' Moves each selected item of the unlinked list into the linked list; nothing happens
        ' while lists are being filled or when no item is selected.
        If fLoad Or lstLotacao(0).SelCount < 1 Then Exit Sub
        i = 0
        iUltimo = lstLotacao(0).ListCount - 1
        Do While (i <= iUltimo)
            If lstLotacao(0).Selected(i) Then
                lstLotacao(1).AddItem(lstLotacao(0).List(i))
                lstLotacao(0).RemoveItem(i)
                ' RemoveItem shifts later items up, so the index and the upper bound both step
                ' back to re-examine the same position. With A, B, C where A and B are selected: A
                ' moves (bound becomes 1), B now sits at 0 and moves (bound 0), then C is checked
                ' and the loop ends.
                i = i - 1
                iUltimo = iUltimo - 1
            End If
            i = i + 1
        Loop
        ' The link set has changed, so saving is enabled.
        Me.CRTBAR1.CR_SetBotao(crEnumTBBotoes.TBBotaoGrava, crEnumTBBotaoStatus.TBHabilita)

    End Sub
    Private Sub cmdRemove_Click() Handles cmdRemove.Click

        Dim ii As Short
        Dim iiUltimo As Short
        ' Mirror of cmdInclui_Click: selected linked lotações go back to the unlinked list, with
        ' the same index step-back after each removal.
        If fLoad Or lstLotacao(1).SelCount < 1 Then Exit Sub
        ii = 0
        iiUltimo = lstLotacao(1).ListCount - 1
        Do While (ii <= iiUltimo)
            If lstLotacao(1).Selected(ii) Then
                lstLotacao(0).AddItem(lstLotacao(1).List(ii))
                lstLotacao(1).RemoveItem(ii)
                ii = ii - 1
                iiUltimo = iiUltimo - 1
            End If
            ii = ii + 1
        Loop
        Me.CRTBAR1.CR_SetBotao(crEnumTBBotoes.TBBotaoGrava, crEnumTBBotaoStatus.TBHabilita)

    End Sub
    Private Sub cmdTodDes_Click(ByRef Index As Short)
        ' Deselects every item of list Index through the shared helper; cmdTodSel_Click passes
        ' True to select them all.
        P_CAD.sMarcaDesmarcaTodos(Me.lstLotacao.Item(Index), False)
    End Sub
    Private Sub cmdTodSel_Click(ByRef Index As Short)
        P_CAD.sMarcaDesmarcaTodos(Me.lstLotacao.Item(Index), True)
    End Sub
    Private Sub CRTBAR1_Clicado(ByVal button As VB6Button) Handles CRTBAR1.Clicado
10000:
        On Error GoTo TrataErro
10005:
        Dim oDisciplinaLotacao As o77CST_DISCIPLINA_X_LOTACAO
10010:
        Dim lErro As Short
10015:
        Dim sSql As String = ""
10020:
        ' button.Key decides the action, and each CR_SetBarra string sets the toolbar state used
        ' for the new mode.
        Select Case button.Key
            Case "SAI"
10025:
                VB6Methods.Unload6(Me)
10030:
                Exit Sub
            Case "INCLUI"
10035:
                fInclusao = True
10040:
                Me.SSTab1.Tab = 1
10045:
                Me.SSTab1.TabEnabled(1) = True
10050:
                Me.SSTab1.TabCaption(1) = "Inclusão"
10055:
                Me.CRTBAR1.CR_SetBarra("2221100")
10060:
                ' The code can be typed only during inclusion; sLimpaTela locks it again.
                Me.txtCod.Locked = False
10065:
                Me.txtCod.SetFocus()
10070:
                ' txtCod is not cleared here, so the lists are built against whatever code it
                ' currently holds.
                sMontaListas()
            Case "EXCLUI"
10075:
                ' Apostrophes in the code are doubled before it is embedded in the query;
                ' CR_fNaoPodeExcluir returning True stops the deletion.
                sSql = "SELECT * FROM PESSOA_FUNC " & "WHERE pfuIDFuncionario = '" & Replace(txtCod.Text, "'", "''") & "'"
10080:
                If oModObj.CR_fNaoPodeExcluir(sSql, "Cadastro de Pessoal") Then
10085:
                    Exit Sub
10090:
                End If
10095:
                With Me.o77CST_DISCIPLINA
10100:
                    .cadCodDetAssunto = txtCod.Text
10105:
                    .TotalSet = False
10110:
                    .Exclui()
10115:
                    ' Links are deleted only when the discipline itself was deleted with Retorno
                    ' 0; clicking Cancel then clears the form and reloads the grid.
                    If .Retorno = 0 Then
10120:
                        oDisciplinaLotacao = New o77CST_DISCIPLINA_X_LOTACAO
10125:
                        With oDisciplinaLotacao
10130:
                            .BDConexao = HSIS.BDConexao
10135:
                            .BDClasse = HSIS.BDClasse
10140:
                            .cadCodDetAssunto = txtCod.Text
10145:
                            .Exclui()
10150:
                        End With
10155:
                        Me.CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.TBBotaoCancela)
10160:
                    End If
10165:
                End With
            Case "EDITA"
10170:
                fInclusao = False
10175:
                Me.SSTab1.Tab = 1
10180:
                Me.SSTab1.TabCaption(1) = "Edição"
10185:
                Me.SSTab1.TabEnabled(1) = True
10190:
                Me.CRTBAR1.CR_SetBarra("2212100")
            Case "SALVA"
10195:
                ' A blank code aborts the save through TrataSai without touching the database.
                If Trim(Me.txtCod.Text) = "" Then
10200:
                    VB6Methods.MsgBox6("Informe o código da Disciplina", MsgBoxStyle.Critical, "Crítica")
10205:
                    txtCod.SetFocus()
10210:
                    GoTo TrataSai
10215:
                End If
10220:
                With Me.o77CST_DISCIPLINA
10225:
                    .cadCodDetAssunto = Me.txtCod.Text
10230:
                    .cadDenominacao = Me.txtDen.Text
10235:
                    .TotalSet = False
10240:
                    If fInclusao Then
10245:
                        .Inclui()
10250:
                    Else
10255:
                        .Edita()
10260:
                    End If
10265:
                    ' Retorno values 15 and 45 are shown through oErr.CR_Msg; other non-zero
                    ' values get no handling here and the form stays in edit mode.
                    Select Case .Retorno
                        Case 0
                            Dim ii As Short
10270:
                            oDisciplinaLotacao = New o77CST_DISCIPLINA_X_LOTACAO
10275:
                            With oDisciplinaLotacao
10280:
                                .BDConexao = HSIS.BDConexao
10285:
                                .BDClasse = HSIS.BDClasse
10290:
                                .cadCodDetAssunto = Me.txtCod.Text
10295:
                                ' Links are replaced rather than merged: every link of this code
                                ' is deleted, then one is inserted per item in the linked list.
                                .Exclui()
10300:
                                For ii = 0 To Me.lstLotacao(1).ListCount - 1
10305:
                                    .P_EmpLotac = P_EmpLotac
10310:
                                    ' Each list item starts with the lotação code padded to 17
                                    ' characters (see sMontaListas), so taking 17 characters and
                                    ' trimming recovers the code; for "L1" the item "L1" plus 15
                                    ' spaces plus " - name" yields "L1".
                                    .CodLotacao = Trim(Strings.Left(Me.lstLotacao(1).List(ii), 17))
10315:
                                    .cadCodDetAssunto = Me.txtCod.Text
10320:
                                    .Inclui()
10325:
                                Next ii
10330:
                            End With
10335:
                            ' Success returns to the grid through the CANCELA branch, which also
                            ' reloads it.
                            Me.CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.TBBotaoCancela)
                        Case 15
10340:
                            lErro = oErr.CR_Msg(15, 16, "Crítica")
                        Case 45
10345:
                            lErro = oErr.CR_Msg(45, 16, "Crítica")
10350:
                    End Select
10355:
                End With
            Case "CANCELA"
10360:
                ' Clears and locks the edit fields, reloads the grid from the database and
                ' disables the edit tab.
                Me.sLimpaTela()
10365:
                Me.sMontaGrid(msfDados)
10370:
                Me.SSTab1.Tab = 0
10375:
                Me.SSTab1.TabCaption(1) = "..."
10380:
                Me.SSTab1.TabEnabled(1) = False
10385:
                fInclusao = False
10390:
                Me.CRTBAR1.CR_SetBarra("1222200")
            Case "IMPRIME"
10395:
        End Select
10400:
' Common exit for the blank-code check and for the error handler; it releases the link object and
' restores the cursor.
TrataSai:
10405:
        oDisciplinaLotacao = Nothing
10410:
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
10415:
        Exit Sub
10420:
TrataErro:
10425:
        ' Erl() reports the numbered label before the failing statement; when CR_ExibeErros
        ' returns 5 execution continues after that statement, and any other value goes to
        ' TrataSai.
        lErro = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "CRTBAR1_Clicado" & " - " & "Botão: " & button.Key & " - " & "Linha: " & Erl(), 0)
10430:
        If lErro = 5 Then
            Resume Next
        End If
10435:
        Resume TrataSai
    End Sub
    Private Sub Form_Load() Handles MyBase.Load
        Dim lErro As Short
        ' Runs before the error handler is installed.
        Call setaHelpContextID(Me)
10000:
        On Error GoTo TrataErro
10005:
10010:
        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
10015:
        Me.Icon = FMDI.Icon
10020:
        Me.Top = 120
10025:
        Me.Left = 120
        ' The business object must exist before sMontaGrid iterates it.
        Me.o77CST_DISCIPLINA = New o77CST_DISCIPLINA
        With Me.o77CST_DISCIPLINA
            .BDConexao = HSIS.BDConexao
            .BDClasse = HSIS.BDClasse
        End With
10030:
        Me.SSTab1.Tab = 0
10035:
        Me.SSTab1.TabCaption(1) = "..."
10040:
        Me.SSTab1.TabEnabled(1) = False
10070:
        sMontaGrid(msfDados)
10075:
' Also reached after an error, so the toolbar and cursor are reset on both paths.
TrataSai:
10080:
        Me.CRTBAR1.CR_SetBarra("1222200")
10085:
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
10090:
        Exit Sub
10095:
TrataErro:
10100:
        lErro = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Form_Load - Linha: " & Erl(), 0)
10105:
        If lErro = 5 Then
            Resume Next
        End If
10110:
        Resume TrataSai
    End Sub
    'Nome:
    ' Form_Unload
    'Descrição:
    ' Este procedimento é ativado quando um form é descarregado.
    'Parâmetros
    ' Cancel: 0 = Ok para descarregar o form
    '         1 = Não descarrega o form
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
        On Error Resume Next
        ' Releases the business object; errors are ignored so unloading continues.
        Me.o77CST_DISCIPLINA = Nothing
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub
    Private Sub msfDados_Click() Handles msfDados.Click

        Dim sKey As String = ""

        With msfDados
            .Col = 0
            ' Column 0 of the clicked row holds the code; a blank value, such as an empty filler
            ' row, only resets the toolbar.
            sKey = .Text
            If Trim(sKey) = "" And Trim(sKey) = "" Then
                Me.CRTBAR1.CR_SetBarra("1222200")
            Else
                With Me.o77CST_DISCIPLINA
                    .cadCodDetAssunto = sKey
                    .TotalSet = False
                    .MontaSet()
                    ' sLimpaTela runs after MontaSet but before the fields are read back, so a
                    ' failed lookup leaves the fields empty and locked.
                    sLimpaTela()
                    If .Retorno = 0 Then
                        Me.txtCod.Text = .cadCodDetAssunto
                        Me.txtDen.Text = .cadDenominacao
                    End If
                End With
                ' The lists are rebuilt afterwards because sMontaListas compares each link with
                ' txtCod.Text; the row is then highlighted across all columns.
                Me.CRTBAR1.CR_SetBarra("2112100")
                '
                sMontaListas()
                '
                .Col = 0
                .ColSel = .Cols - 1
            End If
        End With
    End Sub
    '
    Private Sub msfDados_DblClick() Handles msfDados.DblClick

        Dim sKey As String = ""

        With msfDados
            .Col = 0
            sKey = .Text
            If Trim(sKey) = "" And Trim(sKey) = "" Then
                Me.CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.TBBotaoCancela)
            Else
                With Me.o77CST_DISCIPLINA
                    .cadCodDetAssunto = sKey
                    .TotalSet = False
                    .MontaSet()
                    sLimpaTela()
                    If .Retorno = 0 Then
                        Me.txtCod.Text = .cadCodDetAssunto
                        Me.txtDen.Text = .cadDenominacao
                    End If
                End With
                .Col = 0
                ' Loads the record as a single click does, then enters edit mode by clicking
                ' Edita; the lists are rebuilt last, against the loaded code.
                Me.CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.TBBotaoEdita)
                .ColSel = .Cols - 1
                sMontaListas()
                '
            End If
        End With
    End Sub
    Private Sub SSTab1_Click(ByRef PreviousTab As Short) Handles SSTab1.Click
        If Me.fLoad Then Exit Sub
        ' Returning to the grid tab acts as Cancel.
        If Me.SSTab1.Tab = 0 Then Me.CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.TBBotaoCancela)
    End Sub
    Private Sub txtCod_Change() Handles txtCod.Change
        If Me.fLoad Then Exit Sub
        ' Any user edit of the code or name enables saving.
        Me.CRTBAR1.CR_SetBotao(crEnumTBBotoes.TBBotaoGrava, crEnumTBBotaoStatus.TBHabilita)
    End Sub
    Private Sub txtDen_Change() Handles txtDen.Change
        If Me.fLoad Then Exit Sub
        Me.CRTBAR1.CR_SetBotao(crEnumTBBotoes.TBBotaoGrava, crEnumTBBotaoStatus.TBHabilita)
    End Sub
    'Nome:
    ' sLimpaTela
    'Descrição:
    ' Este procedimento é utilizado para limpar os campos da tela.
    'Retorno:
    ' Sem retorno
    Private Sub sLimpaTela()

        On Error GoTo TrataErro
        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
        '
        Me.fLoad = True
        ' fLoad is raised just before this so that clearing the text boxes does not enable saving;
        ' TrataSai lowers it on both the normal and error paths.
        Me.txtCod.Text = ""
        Me.txtCod.Locked = True
        Me.txtDen.Text = ""
TrataSai:
        Me.fLoad = False
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
        '
TrataErro:
        Resume TrataSai


    End Sub
    '
    Private Sub sMontaGrid(ByRef pObj As VBLibrary.VB6MSFlexGrid)
        '
10000:
        On Error GoTo TrataErro
10005:
        Dim xx As Short
10010:
        Dim lColWidth As Short
10015:
        Dim cont2 As Integer
10020:
        Dim lWidth As Short
10025:
        Dim lErro As Short
10030:
        With pObj
10035:
            .Cols = 2
10040:
            .Rows = 1
10045:
            ' Resetting Rows to 1 drops the previous data rows; the grid is then pre-sized to one
            ' row per 230 units of its height.
            .Rows = .Height / 230
10050:
            .Row = 0
10055:
            .Col = 0
10060:
            .Text = "Código"
10065:
            .ColWidth(0) = 2000
10070:
            .ColAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
10075:
            .Col = 1
10080:
            .Text = "Denominação"
10085:
            .ColWidth(1) = 4070
10090:
            .ColAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
            'Redimensionando as colunas da Grid
10095:
            lWidth = .Width
10100:
            For xx = 0 To .Cols - 1
10105:
                lColWidth = lColWidth + .ColWidth(xx)
10110:
            Next xx
10115:
            lColWidth = lColWidth - .ColWidth(.Cols - 1)
10120:
            ' The last column takes the width the others leave, minus 350. For a grid 6500 wide:
            ' 2000 + 4070 summed, less the last column's 4070, leaves 2000, so column 1 becomes
            ' 6500 - 2000 - 350 = 4150.
            .ColWidth(.Cols - 1) = (lWidth - lColWidth) - 350
10125:
        End With
10130:
        With Me.o77CST_DISCIPLINA
10135:
            ' TotalSet True with OrdemSet 1 opens the full record set; MontaSet and LeProximo
            ' advance through it until Retorno is non-zero.
            .TotalSet = True
10140:
            .OrdemSet = 1
10145:
            .MontaSet()
10150:
            While .Retorno = 0
10155:
                cont2 = cont2 + 1
10160:
                With pObj
10165:
                    ' Rows are added only when records outnumber the pre-sized rows; row 0 stays
                    ' the header.
                    If cont2 > .Rows - 1 Then
10170:
                        .Rows = cont2 + 1
10175:
                    End If
10180:
                    .Row = cont2
10185:
                    .Col = 0
10190:
                    .Text = Me.o77CST_DISCIPLINA.cadCodDetAssunto
10195:
                    .Col = 1
10200:
                    .Text = Me.o77CST_DISCIPLINA.cadDenominacao
10205:
                End With
10210:
                .LeProximo()
10215:
            End While
10220:
        End With
10225:
TrataSai:
10230:
        Exit Sub
10235:
TrataErro:
10240:
        lErro = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "sMontaGrid - Linha: " & Erl(), 0)
10245:
        If lErro = 5 Then
            Resume Next
        End If
10250:
        Resume TrataSai

    End Sub
    '
    Private Sub sMontaListas()
        On Error GoTo TrataErro

        Dim oDisciplinasxLotacao As o77CST_DISCIPLINA_X_LOTACAO
        Dim oLotacao As o76Lotacao
        Dim lErro As Short
        '
        oDisciplinasxLotacao = New o77CST_DISCIPLINA_X_LOTACAO
        With oDisciplinasxLotacao
            .BDConexao = HSIS.BDConexao
            .BDClasse = HSIS.BDClasse
        End With
        '
        '  Carrega todas as Lotações/Int da Ativas da Empresa
        '
        lstLotacao(0).Clear()
        lstLotacao(1).Clear()

        ' Walks each lotação of company P_EmpLotac with LotAtiva 1 and looks up its discipline
        ' link.
        oLotacao = New o76Lotacao
        With oLotacao
            .BD = HSIS.BDConexao
            .BDClasse = HSIS.BDClasse
            .TotalSet = True
            .LotAtiva = 1
            .CodEmpresa = P_EmpLotac
            .MontaSet(crEnumLotSelectSet.cr0Lotacao)
        End With

        Do While oLotacao.Retorno = 0
            '
            With oDisciplinasxLotacao
                .P_EmpLotac = P_EmpLotac
                .CodLotacao = oLotacao.CodLotacao
                .TotalSet = False
                ' The link is looked up by lotação only. A link to the code in txtCod puts the
                ' lotação in the linked list, no link puts it in the unlinked list, and a link to
                ' another discipline puts it in neither.
                .MontaSet()
                fLoad = True
                If .Retorno = 0 Then
                    If .cadCodDetAssunto = txtCod.Text Then
                        ' Item text is the code padded or cut to 17 characters, then " - " and the
                        ' name; SALVA relies on this layout to read the code back.
                        lstLotacao(1).AddItem(Strings.Left(.CodLotacao & Space(17), 17) & " - " & oLotacao.Denominacao)
                    End If
                Else
                    lstLotacao(0).AddItem(Strings.Left(.CodLotacao & Space(17), 17) & " - " & oLotacao.Denominacao)
                End If
                fLoad = False
            End With
            oLotacao.LeProximo(crEnumLotSelectSet.cr0Lotacao)
        Loop

TrataSai:

        ' Both lookup objects are released on the normal path and after any error that resumes
        ' here.
        oDisciplinasxLotacao = Nothing
        oLotacao = Nothing
        Exit Sub
TrataErro:
        lErro = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "sMontaListas - Linha: " & Erl(), 0)
        If lErro = 5 Then
            Resume Next
        End If
        Resume TrataSai

    End Sub
End Class
