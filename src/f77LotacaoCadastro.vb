' Maintains the company's lotações and the positional structure of the lotação code on two tabs:
' the lotações list (grCot) with its edit frame, and the structure levels (grEstrut) with theirs.
' CRTBAR1_Clicado carries out include, edit, delete and save through oLot, while grid clicks
' record the selection in sCodLotac or liNroPosicao and press the toolbar's change or undo button
' themselves. liTabAtiva decides which tab's fields a toolbar action uses, liModoEdicao holds the
' edit mode, and lfLoading stops field changes made by code from enabling Save. Form_Load must run
' first, because it connects every data object to HSIS's connection and sets the code mask and
' format. Saves and deletes set Modific and bAlterou, and these flags make the close sequence
' offer the hierarchical structuring and rebuild the access keys.
Option Strict Off
Option Explicit On

Imports CRToolBar80
Friend Class f77LotacaoCadastro
    Inherits VBLibrary.VB6Form

	''' <summary>
	''' Serves both tabs: the cr0Lotacao set for lotações and the cr3Estrutura set for code levels.
	''' Its properties carry over from one call to the next, so every caller sets the key fields it
	''' needs (CodEmpresa, CodLotacao or LotacaoNroSeql) before MontaSet, Salva or Exclui.
	''' </summary>
	Dim oLot As New o76Lotacao
    ''' <summary>
    ''' These five objects are used only by sCopiaDadosLotGemea, which copies the twin lotação's
    ''' rows. Form_Load gives each of them the connection and database type.
    ''' </summary>
    Dim oSauLotCrgEx As New o76SauLotCrgExm
    Dim oSauLotCrgExPer As New o76SauLotCrgExmPer
    Dim oSauMapaRis As New o76SauMapaRisco
    Dim oSauMapaRisEq As New oSauMpRsEqp
    Dim oSauLotLoc As New oSauLotacLocal
    '
	Dim Lotacformat As String = ""
	Dim Lotacmask As String = ""
	''' <summary>
	''' Holds the raw code of the grid row last picked, taken from vtCodLotac and not from the
	''' formatted cell. An empty string means no row is selected, and Edit and Delete then do
	''' nothing.
	''' </summary>
	Dim sCodLotac As String = ""
	''' <summary>
	''' The display format for codes. It is empty when the code is not structured, so Format6
	''' receives an empty format; sMostraGridEstrut also reloads it.
	''' </summary>
	Dim sFormato As String = ""
	''' <summary>
	''' The input mask shared by txCodLotacao and txCodLotacaoGemea. It is empty when the code is
	''' not structured.
	''' </summary>
	Dim sMascara As String = ""
	Dim iOrdem As Short
	''' <summary>
	''' Indexed by grid row: element N holds the code shown on row N of grCot. Element 0 goes with
	''' the header row and is never filled.
	''' </summary>
	Dim vtCodLotac() As TD_CodLotac
	''' <summary>
	''' The privilege string read from P_CAD.P_Priv.CadLotac. Every privilege check passes it, and
	''' it is also handed to the linking forms through P_CAD.
	''' </summary>
	Dim lsUsrPrivInd As String = ""
    ''' <summary>
    ''' Counts the rows from the last smostragrid load. cmdEstrutHierarq_Click walks vtCodLotac from
    ''' 1 to this value.
    ''' </summary>
    Dim lTotReg As Integer
    ''' <summary>
    ''' Set after any successful save or delete on either tab, and cleared once the structuring has
    ''' run. Form_QueryUnload offers the structuring while it is set.
    ''' </summary>
    Dim Modific As Boolean
    '
    'temporario
    Const CT_TABLOT As Short = 0
    ''' <summary>
    ''' These values match SSTab1.Tab: index 0 is the lotações tab and index 1 is the structure tab,
    ''' as SSTab1_Click assigns them.
    ''' </summary>
    Const CT_TABEST As Short = 1
    '
    'parametros
    Private liTabAtiva As Short
    ''' <summary>
    ''' 0 means no edit is open, 1 means inclusion and 2 means edition. SALVA passes the value
    ''' straight to Salva as its mode, and smostragrid resets the toolbar only when it is 0.
    ''' </summary>
    Private liModoEdicao As Short
    ''' <summary>
    ''' True while code fills or clears fields. The Change and Click handlers check it so that
    ''' loading does not enable Save and Undo.
    ''' </summary>
    Private lfLoading As Boolean
    ''' <summary>
    ''' Set only when a lotação is saved. Form_Unload rebuilds the access keys when it is set.
    ''' </summary>
    Private bAlterou As Boolean
    '
    Private liNroPosicao As Short
    ''' <summary>
    ''' Form_Load creates this manager again before it sets the preview.
    ''' </summary>
    Dim Report1 As CRRelMgr80.CRGerenciadorRelatorios = New CRRelMgr80.CRGerenciadorRelatorios
    '
    'estrutura
    '
    Private Sub sCopiaDadosLotGemea()
        ' Copies five kinds of dependent rows from the twin lotação (P_lotCodLotGemea) to the
        ' lotação just saved (P_lotCodLotac), so the caller must set both P_CAD codes first. Each
        ' set is opened on the twin's code. For each row read, the code is switched to the target
        ' and BuscaChave is called, and the row is inserted with Salva(1) only when the target has
        ' no such key. Rows the target already has are left as they are.
        On Error GoTo L1
        '
        With oSauLotCrgExPer
            .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
            .CodLotacao = P_CAD.P_lotCodLotGemea
            .TotalSet = False
            .MontaSet()
            Do While .Retorno = 0
                .CodLotacao = P_CAD.P_lotCodLotac
                If Not .BuscaChave() Then
                    .Salva(1)
                End If
                .LeProximo()
            Loop
        End With
        '
        With oSauLotCrgEx
            .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
            .CodLotacao = P_CAD.P_lotCodLotGemea
            .HablLotacSql = 1
            .MontaSet(CR77Lib.P_EmpLotac, CR77Lib.P_EmpExMed)
            Do While .Retorno = 0
                .CodLotacao = P_CAD.P_lotCodLotac
                If Not .BuscaChave() Then
                    .Salva(1)
                End If
                .LeProximo()
            Loop
        End With
        '
        With oSauMapaRis
            .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
            .CodLotacao = P_CAD.P_lotCodLotGemea
            .HablLotSql = 1
            .MontaSet(CR77Lib.P_EmpLotac, CR77Lib.P_EmpExMed)
            Do While .Retorno = 0
                .CodLotacao = P_CAD.P_lotCodLotac
                ' The date typed on the form is set before BuscaChave, so both the lookup and the
                ' inserted row carry that date in place of the twin's.
                .DataRegistro = txeDataRegistro.FormattedText
                If Not .BuscaChave() Then
                    .Salva(1)
                End If
                .LeProximo()
            Loop
        End With
        '
        With oSauMapaRisEq
            .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
            .CodLotacao = P_CAD.P_lotCodLotGemea
            .HablLotSql = 1
            .MontaSet()
            Do While .Retorno = 0
                .CodLotacao = P_CAD.P_lotCodLotac
                ' The equipment rows of the risk map take the typed date in the same way, before
                ' the key is looked up.
                .DataRegistro = txeDataRegistro.FormattedText
                If Not .BuscaChave() Then
                    .Salva(1)
                End If
                .LeProximo()
            Loop
        End With
        '
        With oSauLotLoc
            .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
            .CodLotacao = P_CAD.P_lotCodLotGemea
            .HablLotSql = 1
            .TotalSet = False
            .MontaSet(CR77Lib.P_EmpLotac)
            Do While .Retorno = 0
                .CodLotacao = P_CAD.P_lotCodLotac
                If Not .BuscaChave() Then
                    .Salva(1)
                End If
                .LeProximo()
            Loop
        End With
        Exit Sub
L0:
        ' Any error that is not resumed ends here, where pressing Undo closes the edit frame and
        ' reloads the grid.
        CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crtxUndo)
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
L1:
        ' When the error display returns 5, execution continues after the failing statement and
        ' the copy goes on. Any other answer cancels through L0.
        Select Case CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, _
                                "CopiaDados: Lotação Gêmea", 0)
            Case 5
                Resume Next
        End Select
        Resume L0
    End Sub
    ''' <summary>
    ''' The toolbar (hooked in New). On the Lotações tab it includes, edits, deletes (fExcluiLotac)
    ''' and saves a lotação, copying the twin lotação's health data when asked; on the Estrutura do
    ''' Código tab it does the same with a level of the code. Cancelar leaves the edit and reloads
    ''' the tab's grid; Imprimir opens the lotação print.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button)
        Dim sCodigo As String = ""
        Dim sCodGemea As String = ""
        '
        On Error GoTo L1
        '
        Select Case button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub
                '
            Case "INCLUI"
                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivInclusao, 0) Then
                    Exit Sub
                End If
                ' Closing the screen first clears the fields left from an earlier edit, and only
                ' then does ON open the frame. The lfLoading pair around the resets keeps them
                ' from enabling Save.
                sSetTelaOperacao("OFF", "")
                liModoEdicao = 1
                sSetTelaOperacao("ON", "Inclusão")
                lfLoading = True
                If liTabAtiva = CT_TABLOT Then
                    txCodLotacao.Enabled = True
                    txCodLotacaoReduzido.Text = ""
                    txCodLotacaoMega.Text = ""
                    lblChave.Caption = ""
                    chkDesabilitada.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
                    chkVincProjeto.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
                    chkLotGemea.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
                Else
                    ' Only inclusion unlocks the level number. sBuscaEstrutura locks it for
                    ' edition, so an edit keeps the level's key.
                    txNroParam.Enabled = True
                End If
                lfLoading = False
                CRTBAR1.CR_SetBarra("222210222")
                '
            Case "EDITA"
                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, crPrivEdicao, 0) Then
                    Exit Sub
                End If
                If liTabAtiva = CT_TABLOT Then
                    ' Nothing to edit until a row of the grid is picked.
                    If sCodLotac = "" Then Exit Sub
                    liModoEdicao = 2
                    sSetTelaOperacao("ON", "Edição")
                    lfLoading = True
                    ' chkLotGemea_Click does not check lfLoading, so unchecking the box here also
                    ' clears the twin code and date and disables their picklist.
                    chkLotGemea.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
                    lfLoading = False
                    ' Loads the record for sCodLotac into the fields and locks the code box, so an
                    ' edit cannot change the key.
                    sBuscaLotacao()
                    CRTBAR1.CR_SetBarra("222210222")
                Else
                    If liNroPosicao <= 0 Then Exit Sub
                    liModoEdicao = 2
                    sSetTelaOperacao("ON", "Edição")
                    sBuscaEstrutura()
                    ' A level being edited can also be deleted.
                    CRTBAR1.CR_SetBarra("221210222")
                End If
                '
            Case "EXCLUI"
                If liTabAtiva = CT_TABLOT Then
                    If sCodLotac = "" Then Exit Sub
                    ' fExcluiLotac checks the privilege and what uses the lotação; False keeps the
                    ' row selected.
                    If fExcluiLotac() Then
                        CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crtxUndo)
                    End If
                Else
                    If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, crPrivExclusao, 0) Then
                        Exit Sub
                    End If
                    If liNroPosicao <= 0 Then Exit Sub
                    If CR77Lib.oErr.CR_Msg(12, 292, "Exclusão") = vbYes Then
                        With oLot
                            ' The level is deleted by its sequence number only; no company is set
                            ' on this path.
                            .LotacaoNroSeql = liNroPosicao
                            .Exclui(crEnumLotSelectSet.cr3Estrutura)
                            If .Retorno = 0 Then
                                CR77Lib.oAudit.CR_Registra("Cad. Lotações/Estrutura/Exclui/" & _
                                                           "Nível: " & liNroPosicao)
                                Modific = True
                                CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crtxUndo)
                            End If
                        End With
                    End If
                End If
                '
            Case "SALVA"
                ' The privilege checked depends on the mode: inclusion for mode 1 and edition for
                ' any other mode.
                If liModoEdicao = 1 Then
                    If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivInclusao, 0) Then
                        Exit Sub
                    End If
                ElseIf Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, crPrivEdicao, 0) Then
                    Exit Sub
                End If
                If liTabAtiva = CT_TABLOT Then
                    ' The code is saved as typed, without the literals of its mask.
                    sCodigo = Trim(CRLib80.CRBiblioteca.GetTextBoxValue(txCodLotacao))
                    If sCodigo = "" Then
                        CR77Lib.oErr.CR_Msg(13, 64, "Crítica")
                        Exit Sub
                    End If
                    If Trim(txDenominacao.Text) = "" Then
                        CR77Lib.oErr.CR_Msg(14, 64, "Crítica")
                        txDenominacao.SetFocus()
                        Exit Sub
                    End If
                    If chkLotGemea.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
                        ' The box's text leaves out the mask's literals (TextMaskFormat).
                        sCodGemea = Trim(txCodLotacaoGemea.Text)
                        If sCodGemea = "" Then
                            CR77Lib.oErr.CR_Msg(13, 64, "Crítica")
                            Exit Sub
                        End If
                    End If
                    With oLot
                        .CodEmpresa = CR77Lib.P_EmpLotac
                        .CodLotacao = sCodigo
                        .Denominacao = Trim(txDenominacao.Text)
                        ' The "Desabilitada" box value is stored directly as Habilitado, so a
                        ' checked box (1) is saved as 1, which the grid shows as "D", and 0 shows
                        ' as "H".
                        .Habilitado = chkDesabilitada.Value
                        .VincProjeto = chkVincProjeto.Value
                        ' Option 1 stores TipoLotacao 1, shown in the grid as "S"; anything else
                        ' stores 0, shown as "A". sBuscaLotacao reverses this with
                        ' optTipo(.TipoLotacao).
                        If optTipo(1).Value Then
                            .TipoLotacao = 1
                        Else
                            .TipoLotacao = 0
                        End If
                        ' In inclusion mode, txCodLotacao_Change fills this box with the typed
                        ' code unless a parent is then picked or typed.
                        .NodoPai = Trim(txLotacaoPai.Text)
                        .CodLotacaoReduzido = Trim(txCodLotacaoReduzido.Text)
                        .CodLotacaoMega = Trim(txCodLotacaoMega.Text)
                        ' Mode 1 inserts and mode 2 updates the record keyed by company and code.
                        .Salva(liModoEdicao)
                        ' 15 (code already there) and 45 (code gone) are shown; the edit stays open.
                        If .Retorno > 2 Then
                            CR77Lib.oErr.CR_Msg(.Retorno, 16, "Salva")
                        End If
                        ' Any nonzero Retorno skips the audit and the flags, including values 1
                        ' and 2, which show no message. The frame stays open with the typed
                        ' values.
                        If .Retorno <> 0 Then GoTo L0
                    End With
                    CR77Lib.oAudit.CR_Registra("Cad. Lotações/" & IIf(liModoEdicao = 1, "Inclui/", "Edita/") & _
                                               "Código: " & sCodigo)
                    ' The access keys are rebuilt when the form closes, and the hierarchical
                    ' structuring is offered then.
                    bAlterou = True
                    Modific = True
                    ' sCodGemea is filled only when the twin box was checked. The copy therefore
                    ' runs only then, and only after the new lotação exists.
                    If sCodGemea <> "" Then
                        P_CAD.P_lotCodLotac = sCodigo
                        P_CAD.P_lotCodLotGemea = sCodGemea
                        sCopiaDadosLotGemea()
                    End If
                Else
                    ' Val turns empty or non-numeric text into 0. For example, "", "0" or "x" in
                    ' any of the three boxes is rejected.
                    If Val(txNroParam.Text) <= 0 Or Val(txPosInic.Text) <= 0 Or Val(txQtdePos.Text) <= 0 Then
                        CR77Lib.oErr.CR_Msg(13, 64, "Crítica")
                        Exit Sub
                    End If
                    If Trim(txDenom.Text) = "" Then
                        CR77Lib.oErr.CR_Msg(14, 64, "Crítica")
                        txDenom.SetFocus()
                        Exit Sub
                    End If
                    With oLot
                        ' In edition the number box is locked and holds the loaded number, so the
                        ' save updates the level that was loaded.
                        .LotacaoNroSeql = Val(txNroParam.Text)
                        .LotacaoPosInic = Val(txPosInic.Text)
                        .LotacaoQtdePos = Val(txQtdePos.Text)
                        .LotacaoDenominacao = Trim(txDenom.Text)
                        .Salva(liModoEdicao, crEnumLotSelectSet.cr3Estrutura)
                        If .Retorno > 2 Then
                            CR77Lib.oErr.CR_Msg(.Retorno, 16, "Salva")
                        End If
                        If .Retorno <> 0 Then GoTo L0
                    End With
                    CR77Lib.oAudit.CR_Registra("Cad. Lotações/Estrutura/" & IIf(liModoEdicao = 1, "Inclui/", "Edita/") & _
                                               "Nível: " & Val(txNroParam.Text))
                    Modific = True
                End If
                ' After a successful save on either tab, pressing Undo closes the frame and
                ' reloads the tab's grid.
                CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crtxUndo)
                '
            Case "CANCELA"
                sSetTelaOperacao("OFF", "")
                liModoEdicao = 0
                If liTabAtiva = CT_TABEST Then
                    ' The selection is cleared before the reload, so Edit and Delete are refused
                    ' until a row is clicked again.
                    liNroPosicao = -1
                    sMostraGridEstrut()
                Else
                    sCodLotac = ""
                    smostragrid()
                End If
                CRTBAR1.CR_SetBarra("112220111")
                '
            Case "IMPRIME"
                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivImprime, 0) Then
                    Exit Sub
                End If
                ' Show(0) opens the print form without blocking, and DoEvents lets it draw before
                ' this handler returns.
                f77LotacaoImprime.Show(0, Nothing)
                VBLibrary.VB6Methods.DoEvents6()
        End Select
L0:
        ' Failed saves also arrive here, which leaves the mode and the frame unchanged.
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
L1:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, _
                        "Operação", 0)
        Resume L0
    End Sub
    ''' <summary>
    ''' Writes the header row of grEstrut. sMostraGridEstrut calls it right after Clear, because
    ''' Clear also erases row 0.
    ''' </summary>
    Private Sub sMontaCabecgrEstrut()
        With grEstrut
            .Row = 0
            .Col = 0
            .Text = "#"
            .Col = 1
            .Text = "Posição Inicial"
            .Col = 2
            .Text = "Quantidade"
            .Col = 3
            .Text = "Denominação"
        End With
    End Sub
    Private Sub chkDesabilitada_Click() Handles chkDesabilitada.Click
        ' Only a change made by the user enables Save and Undo. The same pattern is repeated in
        ' the other field handlers below.
        If Not lfLoading Then
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.crtxSave, crEnumTBBotaoStatus.crHabilitado)
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.crtxUndo, crEnumTBBotaoStatus.crHabilitado)
        End If
    End Sub
    '
    Private Sub chkLotAtivas_Click() Handles chkLotAtivas.Click
        ' Reloads the grid at once. smostragrid turns the box into LotAtiva 1 or 0.
        smostragrid()
    End Sub
    '
    Private Sub chkLotGemea_Click() Handles chkLotGemea.Click
        ' Unchecking clears and locks the twin code, the date and the twin picklist button (index
        ' 1), so SALVA reads the twin code only while the box is checked.
        If chkLotGemea.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked Then
            cmdPlist(1).Enabled = False
            txCodLotacaoGemea.Text = ""
            txeDataRegistro.Text = ""
            txeDataRegistro.Enabled = False
        Else
            cmdPlist(1).Enabled = True
            txeDataRegistro.Enabled = True
        End If
    End Sub
    '
    Private Sub chkOrdenaPeloPai_Click() Handles chkOrdenaPeloPai.Click
        ' Reloads the grid with OrdemSet 1 when the box is checked and 0 when it is not.
        smostragrid()
    End Sub
    '
    Private Sub chkVincProjeto_Click() Handles chkVincProjeto.Click
        If Not lfLoading Then
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.crtxSave, crEnumTBBotaoStatus.crHabilitado)
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.crtxUndo, crEnumTBBotaoStatus.crHabilitado)
        End If
    End Sub
    '
    Private Sub cmdCst86MetasLotacao_Click() Handles cmdCst86MetasLotacao.Click
        ' The code comes from sCodLotac, and the name comes from column 1 of grCot's current row,
        ' which is the row last clicked. The form is loaded before its properties are set and
        ' Exibe is called.
        VBLibrary.VB6Methods.Load6(f77WLotacaoMetas)
        f77WLotacaoMetas.CodEmpresa = CR77Lib.P_EmpLotac
        grCot.Col = 0
        f77WLotacaoMetas.CodLotacao = sCodLotac
        grCot.Col = 1
        f77WLotacaoMetas.NomeLotacao = grCot.Text
        f77WLotacaoMetas.Exibe()
    End Sub
    '
    Private Sub cmdEstrutHierarq_Click() Handles cmdEstrutHierarq.Click
        ' For each lotação from the last grid load, this finds the name of its ancestor at every
        ' level and stores the level sizes and names with SalvaSubDv. The ancestor at level k is
        ' the first liQtdPos(k) characters of the code. For example, if liQtdPos holds 2, 4 and 6
        ' and the code is "010203", level 1 looks up "01" when Yes is answered. When No is
        ' answered it looks up "010000", which is "01" padded with zeros and cut to 6.
        Dim sMsgTxt As String = ""
        Dim liCont, liQtdPos() As Short
        Dim lrCont As Integer
        Dim liQtdNiveis As Short
        Dim liIniDen As Short
        Dim sDenominacao() As String
        Dim sCodBase As String = ""
        Dim iQtdComecoLoop As Integer
        Dim perc As Single
        '
        On Error GoTo L1
        '
        If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, crPrivEdicao, 0) Then
            Exit Sub
        End If
        sMsgTxt = "As estruturas hierárquicas de nível superior estão com os seus códigos cadastrados somente com o número"
        sMsgTxt = sMsgTxt & " de posições que definem a estrutura? Em caso afirmativo escolha SIM, se por outro lado tenham"
        sMsgTxt = sMsgTxt & " sido completados com zeros a direita até o tamanho padrão do código de lotação, escolha NÃO."
        ' Yes keeps liIniDen at 1 and looks up ancestor codes as plain prefixes. No sets it to 2,
        ' and each prefix is then padded with zeros to the length of the last level.
        If VBLibrary.VB6Methods.MsgBox6(sMsgTxt, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Confirmação Estruturação") = MsgBoxResult.Yes Then
            liIniDen = 1
        Else
            liIniDen = 2
        End If
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        '
        liQtdNiveis = CR77Lib.oModObj.CR_f76LotacaoNroQuebras()
        If liQtdNiveis = 0 Then
            sMsgTxt = "A estrutura do código de lotação não foi determinada! Determine-a pela opção Estruturas no Menu Principal!"
            VBLibrary.VB6Methods.MsgBox6(sMsgTxt, MsgBoxStyle.Critical, "Crítica")
            GoTo L0
        End If
        ' The arrays are sized liQtdNiveis + 1 and used from index 1. The Select below stores at
        ' most 10 levels, so names found for any level beyond 10 are not saved.
        ReDim liQtdPos(liQtdNiveis)
        ReDim sDenominacao(liQtdNiveis)
        '
        For liCont = 1 To liQtdNiveis
            liQtdPos(liCont) = CR77Lib.oModObj.CR_f76LotacaoNroPosicoes(liCont)
        Next
        '
        If lTotReg = 0 Then
            GoTo L0
        End If
        perc = 100 / lTotReg
        iQtdComecoLoop = 0
        '
        For lrCont = 1 To lTotReg
            For liCont = 1 To liQtdNiveis
                sCodBase = Strings.Left(vtCodLotac(lrCont).CodLot, liQtdPos(liCont))
                If liIniDen = 2 Then ' quer dizer que o codigo não foi armazenado na tabela de lotação 
                    '                   com a complementação dos zeros a direita
                    sCodBase = Strings.Left(sCodBase & VBLibrary.VB6Methods.String6(liQtdPos(liQtdNiveis), "0"), liQtdPos(liQtdNiveis))
                End If
                ' Names are cut to 30 characters before they are stored.
                sDenominacao(liCont) = Strings.Left(CR77Lib.oModObj.CR_fGetNomeLotacao(CR77Lib.P_EmpLotac, sCodBase), 30)
                '
            Next
            '
            '
            With oLot
                .CodEmpresa = CR77Lib.P_EmpLotac
                ' The raw code from vtCodLotac is the key, not the formatted grid text.
                .CodLotacao = vtCodLotac(lrCont).CodLot
                For liCont = 1 To liQtdNiveis
                    Select Case liCont
                        Case 1
                            .NroPosSubDv1 = liQtdPos(liCont)
                            .DenomSubDv1 = sDenominacao(liCont)
                        Case 2
                            .NroPosSubDv2 = liQtdPos(liCont)
                            .DenomSubDv2 = sDenominacao(liCont)
                        Case 3
                            .NroPosSubDv3 = liQtdPos(liCont)
                            .DenomSubDv3 = sDenominacao(liCont)
                        Case 4
                            .NroPosSubDv4 = liQtdPos(liCont)
                            .DenomSubDv4 = sDenominacao(liCont)
                        Case 5
                            .NroPosSubDv5 = liQtdPos(liCont)
                            .DenomSubDv5 = sDenominacao(liCont)
                        Case 6
                            .NroPosSubDv6 = liQtdPos(liCont)
                            .DenomSubDv6 = sDenominacao(liCont)
                        Case 7
                            .NroPosSubDv7 = liQtdPos(liCont)
                            .DenomSubDv7 = sDenominacao(liCont)
                        Case 8
                            .NroPosSubDv8 = liQtdPos(liCont)
                            .DenomSubDv8 = sDenominacao(liCont)
                        Case 9
                            .NroPosSubDv9 = liQtdPos(liCont)
                            .DenomSubDv9 = sDenominacao(liCont)
                        Case 10
                            .NroPosSubDv10 = liQtdPos(liCont)
                            .DenomSubDv10 = sDenominacao(liCont)
                    End Select
                Next
                ' Each lotação is saved on its own, and DoEvents keeps the form responsive during
                ' long runs.
                .SalvaSubDv()
            End With
            iQtdComecoLoop = iQtdComecoLoop + 1
            VBLibrary.VB6Methods.DoEvents6()
        Next
        ' Cleared so that Form_QueryUnload does not offer the structuring again.
        Modific = False
L0:
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
L1:
        ' A result of 5 resumes after the failing statement. Any other result restores the pointer
        ' and ends the handler.
        Select Case CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), _
                            0, _
                            "Exibição da Tela")
            Case 5
                Resume Next
        End Select
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub
    '
    Private Function fExcluiLotac() As Boolean
        ' Returns False when the privilege is missing, when a dependent table still uses the code,
        ' when an error occurs in the checks, or when Exclui fails. It returns True after a
        ' deletion and also when the user answers No at the confirmation. The caller presses Undo
        ' only on True.
        On Error GoTo L2
        '
        'verifica nas tabelas dependentes
        Dim sSql As String = ""
        '
        fExcluiLotac = False
        If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, crPrivExclusao, 0) Then
            Exit Function
        End If
        grCot.Col = 0
        ' The code is read again from grCot's current row, not from the value stored at the last
        ' click.
        sCodLotac = vtCodLotac(grCot.Row).CodLot
        ' Each check queries one table for the code with its quotes doubled. CR_fNaoPodeExcluir
        ' receives the label for its message, and the first table that still uses the code stops
        ' the deletion. Of these checks, only MAPA_CUSTO is also filtered by company.
        sSql = "SELECT pfuCodLotacao FROM PESSOA_FUNC WHERE "
        sSql = sSql & " pfuCodLotacao='" & Replace(sCodLotac, "'", "''") & "'"
        If oModObj.CR_fNaoPodeExcluir(sSql, "Colaborador") Then
            Exit Function
        End If
        sSql = "SELECT mapCodLotacao FROM MAPA_CUSTO  "
        sSql = sSql & " WHERE mapCodEmpresa = '" & Replace(P_EmpLotac, "'", "''") & "'"
        sSql = sSql & " AND mapCodLotacao='" & Replace(sCodLotac, "'", "''") & "'"
        If oModObj.CR_fNaoPodeExcluir(sSql, "Mapa de Custo") Then
            Exit Function
        End If
        sSql = "SELECT movCodLotacao FROM MOVIMENTO WHERE"
        sSql = sSql & " movCodLotacao='" & Replace(sCodLotac, "'", "''") & "'"
        If oModObj.CR_fNaoPodeExcluir(sSql, "Movimento") Then
            Exit Function
        End If
        '
        sSql = "SELECT cipCodLotacao FROM SAU_CIPA WHERE"
        sSql = sSql & " cipCodLotacao='" & Replace(sCodLotac, "'", "''") & "'"
        If oModObj.CR_fNaoPodeExcluir(sSql, "Cipa") Then
            Exit Function
        End If
        '
        sSql = "SELECT CodLotacao FROM CES_QL_EXISTENTE WHERE"
        sSql = sSql & " CodLotacao='" & Replace(sCodLotac, "'", "''") & "'"
        If oModObj.CR_fNaoPodeExcluir(sSql, "Quadro de Lotação") Then
            Exit Function
        End If
        sSql = "SELECT CodLotacao FROM CES_QL_PLANEJADO WHERE"
        sSql = sSql & " CodLotacao='" & Replace(sCodLotac, "'", "''") & "'"
        If oModObj.CR_fNaoPodeExcluir(sSql, "Mapa Rotatividade") Then
            Exit Function
        End If
        '
        sSql = "SELECT rtlCodLotacao FROM RATEIO_LOTAC WHERE"
        sSql = sSql & " rtlCodLotacao='" & Replace(sCodLotac, "'", "''") & "'"
        If oModObj.CR_fNaoPodeExcluir(sSql, "Rateio p/ Lotação") Then
            Exit Function
        End If

        sSql = "SELECT hltCodLotacao FROM HIST_LOTACAO WHERE"
        sSql = sSql & " hltCodLotacao='" & Replace(sCodLotac, "'", "''") & "'"
        If oModObj.CR_fNaoPodeExcluir(sSql, "Histórico de Lotação") Then
            Exit Function
        End If

        sSql = "SELECT fihCodLotacao FROM FICHAFINANC_HEADER WHERE"
        sSql = sSql & " fihCodLotacao='" & Replace(sCodLotac, "'", "''") & "'"
        If oModObj.CR_fNaoPodeExcluir(sSql, "Ficha Financeira") Then
            Exit Function
        End If
        '
        If CR77Lib.oErr.CR_Msg(12, 292, "Exclusão") = vbYes Then
            'não tem como preservar a exclusão do nodo
            On Error Resume Next
            '
            MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
            ' From the confirmation on, errors do not reach L2. A nonzero Retorno jumps to L1 with
            ' the result still False, which skips the audit and the reload.
            With oLot
                .CodEmpresa = CR77Lib.P_EmpLotac
                .CodLotacao = sCodLotac
                .Exclui()
                If .Retorno = 0 Then
                    CR77Lib.oAudit.CR_Registra("Cad. Lotações/Exclui/" & _
                                               "Código: " & sCodLotac)
                    ' Reloading removes the deleted row and rebuilds vtCodLotac so rows and codes
                    ' stay aligned.
                    smostragrid()
                Else
                    GoTo L1
                End If

            End With
            Modific = True
        End If
        fExcluiLotac = True
L1:
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Function
L2:
        ' An error in the checks returns False, which keeps the row selected.
        fExcluiLotac = False
        Resume L1
    End Function
    ''' <summary>
    ''' Opens the lotação picklist. Indices 0 and 1 share the same settings, and PL1 returns the
    ''' index in PL1_Change, where it picks the box to fill: 0 for the parent and 1 for the twin.
    ''' Sql is a table-and-filter fragment limited to P_EmpLotac with quotes doubled.
    ''' </summary>
    Private Sub cmdPlist_Click(ByRef Index As Short)
        'abre picklist
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Select Case Index
            Case 0, 1
                With PL1
                    .Indice = Index
                    .Tipo = crPLLot
                    .Titulo = "Lotações"
                    .Campo1 = "lotCodLotacao"
                    .Campo2 = "lotDenominacao"
                    .Sql = "LOTACAO WHERE lotCodEmpresa='" & Replace(CR77Lib.P_EmpLotac, "'", "''") & "'"
                    .SqlOrdAlfa = "lotDenominacao"
                    .SqlOrdCod = "lotCodLotacao"
                    .Restricao = CR77Lib.oModObj.CR_TipoRestricao
                    .CodEmpresa = HSIS.CodEmpresa
                    .UserGrupo = HSIS.UsrNivel
                    .UserID = HSIS.UsrNome
                    .Ativa()
                End With

        End Select
    End Sub
    ''' <summary>
    ''' Passes the selection through P_CAD globals and opens the form modally with Show(1).
    ''' P_lotCodLotac gets the raw code and P_lotEdcLotac gets the formatted text from column 0 of
    ''' the current row. Refresh redraws the form after the modal form closes.
    ''' </summary>
    Private Sub cmdVcCCusto_Click() Handles cmdVcCCusto.Click
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        P_CAD.P_lotCodLotac = sCodLotac
        grCot.Col = 0
        P_CAD.P_lotEdcLotac = grCot.Text
        P_CAD.P_lotUsrPriv = lsUsrPrivInd
        f77LotacaoVinculoCCusto.Show(1, Nothing)
        VBLibrary.VB6Methods.DoEvents6()
        Me.Refresh()
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub
    ''' <summary>
    ''' The same hand-off as the cost-centre link, for the alternative form. Form_Load makes this
    ''' button visible only for CustomID "CST0003".
    ''' </summary>
    Private Sub cmdVcCCustoAlt_Click() Handles cmdVcCCustoAlt.Click
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        P_CAD.P_lotCodLotac = sCodLotac
        grCot.Col = 0
        P_CAD.P_lotEdcLotac = grCot.Text
        P_CAD.P_lotUsrPriv = lsUsrPrivInd
        f77LotacaoVinculoCCustoAlt.Show(1, Nothing)
        VBLibrary.VB6Methods.DoEvents6()
        Me.Refresh()
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub cmdVincMDO_Click() Handles cmdVincMDO.Click
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        'Pode haver 2 opções de rateio de mão de obra
        If P_CAD.P_Opcoes.VincLotacMaoObra = 2 Then
            P_CAD.P_lotCodLotac = sCodLotac
            grCot.Col = 0
            P_CAD.P_lotEdcLotac = grCot.Text
            P_CAD.P_lotUsrPriv = lsUsrPrivInd
            'EXIBE TELA QUE VINCULA VÁRIOS COLABORADORES
            f77LotacaoVinculoMDOMulti.Show(1, Nothing)
        Else
            f77LotacaoVinculoMDO.Show(1, Nothing)
        End If
        VBLibrary.VB6Methods.DoEvents6()
        Me.Refresh()
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub cmdVincTime_Click() Handles cmdVincTime.Click
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        ' The same P_CAD hand-off as the other link buttons. Form_Load hides this button when
        ' P_TipoRateioProjeto is 0.
        P_CAD.P_lotCodLotac = sCodLotac
        grCot.Col = 0
        P_CAD.P_lotEdcLotac = grCot.Text
        P_CAD.P_lotUsrPriv = lsUsrPrivInd
        f77LotacaoVinculoTimeMulti.Show(1, Nothing)
        VBLibrary.VB6Methods.DoEvents6()
        Me.Refresh()
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub
    ''' <summary>
    ''' Connects every data object before any query. Checks the lotação nodes and, when the code is
    ''' structured, their compatibility. Then sets the mask and format, the custom and Mega options,
    ''' and the grid layouts, and loads the lotações. An error after the handler is set unloads the
    ''' form.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load
        CR77Lib.setaHelpContextID(Me)
        On Error GoTo L0
        'Rotina padrao de inicializacao de telas num form MDI Child
        Icon = CR77LibView.FMDI.Icon
        Left = 45
        Top = 45
        '
        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        CR77LibRelats.CR_s77SetRPreviewDim(Report1, "Estrutura do Código de Lotação.")
        '
        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        '
        CRTBAR1.CR_SetBarra("122220111")
        '
        '
        bAlterou = False
        '
        ' Atribui privilegios de acesso
        lsUsrPrivInd = P_CAD.P_Priv.CadLotac
        '
        ' Inicializa variaveis
        '
        lblChave.Caption = ""
        iOrdem = 0
        '
        With oLot
            .BD = HSIS.BDConexao
            .BDClasse = HSIS.BDClasse
        End With
        With oSauLotCrgEx
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With
        With oSauLotCrgExPer
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With
        With oSauMapaRis
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With
        With oSauMapaRisEq
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With
        '
        With oSauLotLoc
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With
        '
        With PL1
            .DBConexao = CR77LibLogin.HSIS.BDConexao
            .DBClasse = CR77LibLogin.HSIS.BDClasse
        End With
        '
        With oLot
            .CodEmpresa = CR77Lib.P_EmpLotac
            ' VerificaNodos runs before the compatibility check, with CodEmpresa set to
            ' P_EmpLotac.
            .VerificaNodos()
            If P_CAD.P_Opcoes.CodLotEstruturado Then
                .VerificaCompatibilidade()
                ' A failed check shows message 720 and turns the structured-code option off. That
                ' leaves the format and mask empty, and sSetTelaOperacao then keeps the structure
                ' tab disabled.
                If .Retorno <> 0 Then
                    CR77Lib.oErr.CR_ExibeErros(720, "", vbCritical, "Crítica", 1)
                    P_CAD.P_Opcoes.CodLotEstruturado = False
                End If
            End If
        End With
        '
        If P_CAD.P_Opcoes.CodLotEstruturado Then
            sFormato = CR77Lib.oModObj.CR_f76LotacaoFormato()
            sMascara = CR77Lib.oModObj.CR_f76LotacaoMascara()
        Else
            sFormato = ""
            sMascara = ""
        End If
        '
        txCodLotacao.Mask = sMascara
        txCodLotacaoGemea.Mask = sMascara
        Modific = False
        '
        cmdCst86MetasLotacao.Visible = False
        cmdCst86MetasLotacao.Enabled = False
        ' The metas button starts hidden and disabled. It becomes visible only for this CustomID
        ' and is enabled only by grCot_Click.
        If HSIS.CustomID = "CST0086" Then
            cmdCst86MetasLotacao.Visible = True
        End If
        '
        If HSIS.CustomID = "CST0003" Then
            cmdVcCCustoAlt.Visible = True
        End If
        '
        If P_CAD.P_TipoRateioProjeto = 0 Then
            cmdVincTime.Visible = False
        End If
        '
        If Val(P_CAD.P_sUsaMega) = 1 Then
            lblMega.Visible = True
            txCodLotacaoMega.Visible = True
            Me.Width = Me.Width + 2000
            SSTab1.Width = SSTab1.Width + 2000
        End If
        '
        With grCot
            ' Column 6 has width 0: it holds ChaveAcesso but is not shown. The starting rows come
            ' from the grid height divided by 230, and smostragrid adds rows as it needs them.
            .Cols = 7
            .Rows = .Height / 230
            .set_FixedAlignment(0, 4)
            .set_FixedAlignment(1, 4)
            .set_FixedAlignment(2, 4)
            .set_FixedAlignment(3, 4)
            .set_FixedAlignment(4, 4)
            .set_FixedAlignment(5, 4)
            .set_FixedAlignment(6, 4)
            .set_ColWidth(0, 2500)
            .set_ColWidth(1, 5000)
            .set_ColWidth(2, 1350)
            .set_ColWidth(3, 675)
            .set_ColWidth(4, 1000)
            .set_ColWidth(5, 625)
            .set_ColWidth(6, 0)

            If Val(P_CAD.P_sUsaMega) = 1 Then
                .Cols = 8
                .set_FixedAlignment(7, 4)
                .set_ColWidth(7, 2000)
                .Width = .Width + 2000
            End If
        End With
        'dados auxiliares
        With grCotAux
            ' grCotAux copies grCot's layout and header, so it can cover grCot while loading and
            ' when the list is empty without the screen changing shape.
            .Cols = 7
            .Rows = .Height / 230
            .set_FixedAlignment(0, 4)
            .set_FixedAlignment(1, 4)
            .set_FixedAlignment(2, 4)
            .set_FixedAlignment(3, 4)
            .set_FixedAlignment(4, 4)
            .set_ColWidth(0, 2500)
            .set_ColWidth(1, 5000)
            .set_ColWidth(2, 1350)
            .set_ColWidth(3, 675)
            .set_ColWidth(4, 1000)
            .set_ColWidth(5, 625)
            .set_ColWidth(6, 0)
            '
            If Val(P_CAD.P_sUsaMega) = 1 Then
                .Cols = 8
                .set_FixedAlignment(7, 4)
                .set_ColWidth(7, 2000)
                .Width = .Width + 2000
            End If
        End With
        '
        With grCotAux
            .Row = 0
            .Col = 0
            .Text = "Código"
            .Col = 1
            .Text = "Denominação"
            .Col = 2
            .Text = "Nodo Pai"
            .Col = 3
            .Text = "A/S"
            .Col = 4
            .Text = "Projeto"
            .Col = 5
            .Text = "H/D"
            .Col = 6
            .Text = ""
            If Val(P_CAD.P_sUsaMega) = 1 Then
                .Col = 7
                .Text = "Código Mega"
            End If
        End With
        '
        liTabAtiva = CT_TABLOT
        '
        smostragrid()
        '
        With grEstrut
            .Cols = 4
            ' The structure grid takes its starting rows from grCot's height, not from its own.
            .Rows = grCot.Height / 230
            .set_FixedAlignment(0, 4)
            .set_FixedAlignment(1, 4)
            .set_FixedAlignment(2, 4)
            .set_FixedAlignment(3, 4)
            .set_ColWidth(0, 750)
            .set_ColWidth(1, 1150)
            .set_ColWidth(2, 1150)
            .set_ColWidth(3, 8000)
            If Val(P_CAD.P_sUsaMega) = 1 Then
                .Width = .Width + 2000
                .set_ColWidth(3, 10000)
                frEdicaoEstrut.Width = frEdicaoEstrut.Width + 2000
            End If
        End With
        Exit Sub
L0:
        ' Any error after On Error closes the form instead of leaving it half set up.
        VBLibrary.VB6Methods.Unload6(Me)
    End Sub
    ''' <summary>
    ''' Runs in three steps. While Save is enabled, answering Yes cancels the close and saves. A
    ''' circular reference always blocks the close. If anything changed, answering Yes cancels the
    ''' close and runs the structuring, which clears Modific so that the next close does not ask
    ''' again.
    ''' </summary>
    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
        Dim sMsgTxt As String
        If CRTBAR1.CR_BotaoAtivo(crEnumTBBotoes.crtxSave) Then
            If CR77Lib.oErr.CR_ExibeErros(1, "", 36, "Confirmação", 1) = vbYes Then
                Cancel = True
                CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crtxSave)
                Exit Sub
            End If
        End If
        ' The circular reference check runs on every close attempt, even when nothing was edited.
        If oLot.ExisteReferenciaCircular() Then
            Cancel = True
            Exit Sub
        End If
        '
        If Modific Then
            sMsgTxt = "Deseja executar a estruturação hierárquica agora?"
            If VBLibrary.VB6Methods.MsgBox6(sMsgTxt, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Aviso") = MsgBoxResult.Yes Then
                Cancel = True
                cmdEstrutHierarq_Click()
            End If
        End If
        '
    End Sub
    ''' <summary>
    ''' Rebuilds the access keys only when a lotação was saved. Resp stays 0 otherwise, so no
    ''' question is shown. A nonzero Retorno shows message 722, and answering Yes cancels the
    ''' unload.
    ''' </summary>
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        'Libera a memória para o fechamento do form
        On Error Resume Next
        '
        Dim Resp As Integer
        '
        VBLibrary.VB6Methods.Unload6(f77WLotacaoMetas)
        '
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        If bAlterou Then
            Resp = fMontaChaveAcesso()
        End If
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        If Resp Then
            If CR77Lib.oErr.CR_ExibeErros(722, "", 36, "Confirmação", 1) = vbYes Then
                Cancel = True
            End If
        End If

    End Sub
    ''' <summary>
    ''' Returns oLot.Retorno after the rebuild for P_EmpLotac, so 0 means success.
    ''' </summary>
    Private Function fMontaChaveAcesso() As Integer
        With oLot
            .CodEmpresa = CR77Lib.P_EmpLotac
            .MontaChaveAcesso()
        End With
        fMontaChaveAcesso = oLot.Retorno
    End Function
    ''' <summary>
    ''' An empty cell in column 0 means a spare row past the data: the selection is cleared, Undo is
    ''' pressed and the link buttons are disabled. Otherwise the code and denomination are recorded,
    ''' the buttons are enabled, and the whole row is selected.
    ''' </summary>
    Private Sub grCot_Click() Handles grCot.Click
        With grCot
            .Col = 0
            If Trim(.Text) = "" Then
                sCodLotac = ""
                CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crtxUndo)
                cmdVcCCusto.Enabled = False
                If HSIS.CustomID = "CST0003" Then
                    cmdVcCCustoAlt.Enabled = False
                End If
                cmdVincMDO.Enabled = False
                cmdVincTime.Enabled = False
            Else
                sCodLotac = vtCodLotac(.Row).CodLot
                .Col = 1
                P_CAD.P_lotDenom = .Text
                CRTBAR1.CR_SetBarra("111210122")
                cmdVcCCusto.Enabled = True
                If HSIS.CustomID = "CST0003" Then
                    cmdVcCCustoAlt.Enabled = True
                End If
                cmdVincMDO.Enabled = True
                cmdVincTime.Enabled = True
                If cmdCst86MetasLotacao.Visible Then
                    cmdCst86MetasLotacao.Enabled = True
                End If
                .Col = 0
                .ColSel = .Cols - 1
            End If
        End With
    End Sub
    '
    Private Sub sMontaCabecgrCot()
        ' Writes grCot's header row. It must run after every Clear, including the Mega column when
        ' that option is on.
        With grCot
            .Row = 0
            .Col = 0
            .Text = "Código"
            .Col = 1
            .Text = "Denominação"
            .Col = 2
            .Text = "Nodo Pai"
            .Col = 3
            .Text = "A/S"
            .Col = 4
            .Text = "Projeto"
            .Col = 5
            .Text = "H/D"
            .Col = 6
            .Text = ""
            If Val(P_CAD.P_sUsaMega) = 1 Then
                .Col = 7
                .Text = "Código Mega"
            End If
        End With
    End Sub
    ''' <summary>
    ''' Fills grCot with the lotações of the company (only the enabled ones, or ordered by the
    ''' parent node, as the two boxes ask) and vtCodLotac, by grid row, with their codes; lTotReg
    ''' counts them. While it fills, grCot is hidden behind the header-only grCotAux, which stays
    ''' when there is none. Outside an edit, the toolbar goes back to the list's.
    ''' </summary>
    Private Sub smostragrid()
        Dim liRows As Integer
        '
        On Error GoTo L1
        '
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        ' Clear also erases the header, so the header is rewritten right away.
        grCot.Clear()
        sMontaCabecgrCot()
        grCot.Visible = False
        grCotAux.Visible = True
        lTotReg = 0
        ' Resets the array to its unused element 0 before any row is added.
        ReDim vtCodLotac(0)
        '
        With oLot
            .CodEmpresa = CR77Lib.P_EmpLotac
            .TotalSet = True
            .OrdemChave = 0
            If chkOrdenaPeloPai.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
                .OrdemSet = 1
            Else
                .OrdemSet = 0
            End If
            If chkLotAtivas.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
                .LotAtiva = 1
            Else
                .LotAtiva = 0
            End If
            .MontaSet(crEnumLotSelectSet.cr0Lotacao)
            If .Retorno <> 0 Then GoTo L0
            ' Starts at 1 because row 0 is the header.
            liRows = 1
            Do While .Retorno = 0
                With grCot
                    .Row = liRows
                    ' Row N of the grid shows the lotação whose code is in vtCodLotac(N); the cell
                    ' shows it formatted.
                    ReDim Preserve vtCodLotac(liRows)
                    vtCodLotac(liRows).CodLot = oLot.CodLotacao
                    .Col = 0
                    ' The stored code is formatted first by CR_f76FormataCodLotacao and then by
                    ' Format6 with sFormato. vtCodLotac keeps the unformatted code.
                    .Text = VBLibrary.VB6Methods.Format6(CR_f76FormataCodLotacao(oLot.CodLotacao, P_CAD.P_Opcoes.CodLotEstruturado), sFormato, 0, 0)
                    .Col = 1
                    .Text = oLot.Denominacao
                    .Col = 2
                    If oLot.NodoPai <> "" Then
                        .Text = VBLibrary.VB6Methods.Format6(CR_f76FormataCodLotacao(oLot.NodoPai, P_CAD.P_Opcoes.CodLotEstruturado), sFormato, 0, 0)
                    End If
                    .Col = 3
                    If oLot.TipoLotacao = 1 Then
                        .Text = "S"
                    Else
                        .Text = "A"
                    End If
                    .Col = 4
                    If oLot.VincProjeto = 1 Then
                        .Text = "Sim"
                    Else
                        .Text = "Não"
                    End If
                    .Col = 5
                    ' Habilitado 1 shows "D" and any other value shows "H", matching what SALVA
                    ' stores from the Desabilitada box.
                    If oLot.Habilitado = 1 Then
                        .Text = "D"
                    Else
                        .Text = "H"
                    End If
                    .Col = 6
                    .Text = oLot.ChaveAcesso
                    If Val(P_CAD.P_sUsaMega) = 1 Then
                        .Col = 7
                        .Text = oLot.CodLotacaoMega
                    End If
                    liRows = liRows + 1
                    ' Grows the grid one row ahead of the data, so a blank spare row always
                    ' follows the last lotação. grCot_Click treats that row as no selection.
                    If liRows > .Rows - 1 Then
                        .Rows = liRows + 1
                    End If
                End With
                lTotReg = lTotReg + 1
                .LeProximo(crEnumLotSelectSet.cr0Lotacao)
                VBLibrary.VB6Methods.DoEvents6()
            Loop
        End With
        grCot.Row = 1
        grCot.Col = 0
        grCotAux.Visible = False
        grCot.Visible = True
L0:
        ' During an edit, the reload leaves the toolbar as the edit set it.
        If liModoEdicao = 0 Then
            CRTBAR1.CR_SetBarra("112220111")
        End If
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
L1:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, _
                "Exibição da Tela", 0)
        Resume L0
    End Sub
    ''' <summary>
    ''' Loads the level liNroPosicao into the structure fields while lfLoading is set, and locks the
    ''' number box. Errors are ignored, and a level that is not found leaves the fields as the OFF
    ''' mode cleared them.
    ''' </summary>
    Private Sub sBuscaEstrutura()
        'Objetivo: Retorna a estrutura do código de lotação a editar
        On Error Resume Next
        '
        txNroParam.Enabled = False
        lfLoading = True
        With oLot
            .LotacaoNroSeql = liNroPosicao
            .TotalSet = False
            .MontaSet(crEnumLotSelectSet.cr3Estrutura)
            If .Retorno = 0 Then
                txNroParam.Text = .LotacaoNroSeql
                txPosInic.Text = .LotacaoPosInic
                txQtdePos.Text = .LotacaoQtdePos
                txDenom.Text = .LotacaoDenominacao
            End If
        End With
        lfLoading = False
    End Sub
    '
    Private Sub sBuscaLotacao()
        ' Fills the lotação fields for sCodLotac. Errors are ignored, so a failing line leaves
        ' only its own field unfilled.
        On Error Resume Next
        '
        txCodLotacao.Text = sCodLotac
        txCodLotacao.Enabled = False
        lfLoading = True
        With oLot
            .CodEmpresa = CR77Lib.P_EmpLotac
            .CodLotacao = sCodLotac
            .TotalSet = False
            .MontaSet(crEnumLotSelectSet.cr0Lotacao)
            If .Retorno = 0 Then
                txDenominacao.Text = .Denominacao
                ' The stored 0 or 1 becomes the check box state directly, which is the reverse of
                ' how SALVA saves it.
                chkDesabilitada.Value = CType(.Habilitado, VBLibrary.VBRUN.CheckBoxConstants)
                chkVincProjeto.Value = CType(.VincProjeto, VBLibrary.VBRUN.CheckBoxConstants)
                ' The option array is indexed by TipoLotacao, which works for the values 0 and 1
                ' that SALVA writes.
                optTipo(.TipoLotacao).Value = True
                txLotacaoPai.Text = .NodoPai
                lblChave.Caption = .ChaveAcesso
                txCodLotacaoReduzido.Text = .CodLotacaoReduzido
                If Val(P_CAD.P_sUsaMega) = 1 Then
                    txCodLotacaoMega.Text = .CodLotacaoMega & ""
                End If
            End If
        End With
        lfLoading = False
    End Sub
    '
    Private Sub grCot_DblClick() Handles grCot.DblClick
        ' Like the single click, but it presses the change button at once to open the edit. It
        ' does not set P_lotDenom and does not enable the link buttons.
        With grCot
            .Col = 0
            If Trim(.Text) = "" Then
                sCodLotac = ""
                CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crtxUndo)
                cmdVcCCusto.Enabled = False
                If HSIS.CustomID = "CST0003" Then
                    cmdVcCCustoAlt.Enabled = False
                End If
                cmdVincMDO.Enabled = False
                cmdVincTime.Enabled = False
            Else
                sCodLotac = vtCodLotac(.Row).CodLot
                CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crtxChange)
                .ColSel = .Cols - 1
            End If
        End With
    End Sub
    '
    Private Sub grEstrut_Click() Handles grEstrut.Click
        ' Column 0 holds the level number. Option Strict Off turns it into a Short implicitly.
        ' Structuring is disabled while a level is selected.
        With grEstrut
            .Col = 0
            If Trim(.Text) = "" Then
                liNroPosicao = -1
                CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crtxUndo)
                cmdEstrutHierarq.Enabled = True
            Else
                liNroPosicao = .Text
                CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crtxChange)
                cmdEstrutHierarq.Enabled = False
                .ColSel = 3
            End If
        End With
    End Sub

    Private Sub grEstrut_DblClick() Handles grEstrut.DoubleClick
        ' Requires the edition privilege before it either clears the selection or opens the level
        ' for edit.
        If CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, crPrivEdicao, 0) Then
            With grEstrut
                .Col = 0
                If Trim(.Text) = "" Then
                    liNroPosicao = -1
                    CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crtxUndo)
                Else
                    liNroPosicao = .Text
                    CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crtxChange)
                End If
            End With
        End If

    End Sub
    Private Sub optTipo_Click(ByRef Index As Short)
        If Not lfLoading Then
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.crtxSave, crEnumTBBotaoStatus.crHabilitado)
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.crtxUndo, crEnumTBBotaoStatus.crHabilitado)
        End If
    End Sub
    '
    'Picklist
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        ' Only when Status is True is Retorno1 written to the box picked by Indice. Its Change
        ' handler then enables Save and Undo.
        If Status Then
            Select Case Indice
                Case 0
                    txLotacaoPai.Text = PL1.Retorno1
                Case 1
                    txCodLotacaoGemea.Text = PL1.Retorno1
            End Select
        End If
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        ' Picklist errors go through the common error display with the picklist's own Tipo.
        CR77Lib.oErr.CR_ExibeErros(CodErro, Descricao, vbCritical, _
                        "Picklist", Tipo)
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub
    '
    Private Sub SSTab1_Click(ByRef PreviousTab As Short) Handles SSTab1.Click
        ' Pressing Undo first closes any open edit before the tab switches. Ordering by parent
        ' applies only to the lotações list, so it is disabled on the structure tab.
        CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crtxUndo)
        If SSTab1.Tab = 1 Then
            liTabAtiva = 1
            chkOrdenaPeloPai.Enabled = False
            sMostraGridEstrut()
        Else
            liTabAtiva = 0
            chkOrdenaPeloPai.Enabled = True
            smostragrid()
        End If
    End Sub
    '
    '
    Private Sub sSetTelaOperacao(ByVal pModo As String, ByVal pTitulo As String)
        ' "ON" opens the active tab's edit frame with pTitulo as its caption. Any other value
        ' closes the frame and clears its fields with lfLoading set. On the lotações tab the link
        ' buttons are disabled in both cases, and only grCot_Click enables them again.
        Dim bTemProj As Boolean = True
        Select Case liTabAtiva
            Case CT_TABLOT
                If HSIS.CustomID = "CST0003" Then
                    cmdVcCCustoAlt.Enabled = False
                End If
                cmdVcCCusto.Enabled = False
                cmdVincMDO.Enabled = False
                cmdVincTime.Enabled = False
                cmdCst86MetasLotacao.Enabled = False
                If pModo = "ON" Then
                    ' The structure tab cannot be entered while a lotação is being edited. Closing
                    ' enables it again only if the code is structured; bTemProj is always True
                    ' here.
                    SSTab1.set_TabEnabled(1, False)
                    frEdicao.Caption = pTitulo
                    frEdicao.Visible = True
                    frEdicao.ZOrder(0)
                Else
                    lfLoading = True
                    SSTab1.set_TabEnabled(1, bTemProj And P_CAD.P_Opcoes.CodLotEstruturado)
                    frEdicao.Caption = "<>"
                    '
                    frEdicao.Visible = False
                    txCodLotacao.Text = ""
                    txDenominacao.Text = ""
                    txLotacaoPai.Text = ""
                    txCodLotacaoGemea.Text = ""
                    txeDataRegistro.Text = ""
                    ' Closing resets the type to option 0, which SALVA stores as TipoLotacao 0.
                    optTipo(0).Value = True
                    '
                    grCot.Col = 0
                    grCot.ColSel = 0
                    lfLoading = False
                End If
            Case CT_TABEST
                If pModo = "ON" Then
                    frEdicaoEstrut.Caption = pTitulo
                    frEdicaoEstrut.Enabled = True
                    cmdEstrutHierarq.Enabled = False
                    ' A code that is not structured has one position per level, so the quantity is
                    ' forced to 1 and locked.
                    If P_CAD.P_Opcoes.CodLotEstruturado Then
                        txQtdePos.Enabled = True
                    Else
                        txQtdePos.Enabled = False
                        txQtdePos.Text = 1
                    End If
                Else
                    lfLoading = True
                    frEdicaoEstrut.Caption = "<>"
                    frEdicaoEstrut.Enabled = False
                    cmdEstrutHierarq.Enabled = True
                    txNroParam.Text = ""
                    txPosInic.Text = ""
                    txQtdePos.Text = ""
                    txDenom.Text = ""
                    grEstrut.Col = 0
                    grEstrut.ColSel = 0
                    lfLoading = False
                End If
        End Select

    End Sub
    '
    '
    Private Sub txCodLotacao_Change() Handles txCodLotacao.Change
        ' In inclusion mode, the parent box follows the raw code as it is typed, without the mask
        ' literals.
        If liModoEdicao = 1 Then
            txLotacaoPai.Text = CRLib80.CRBiblioteca.GetTextBoxValue(txCodLotacao)
        End If
    End Sub
    '
    Private Sub txCodLotacao_LostFocus() Handles txCodLotacao.LostFocus
        ' When leaving the code box during inclusion, a raw code of at most 12 characters is
        ' copied to the reduced code. A 10-character code is copied; a 14-character code leaves
        ' the reduced box unchanged.
        If liModoEdicao = 1 And VBLibrary.VB6Methods.Len6(CRLib80.CRBiblioteca.GetTextBoxValue(txCodLotacao)) <= 12 Then
            txCodLotacaoReduzido.Text = CRLib80.CRBiblioteca.GetTextBoxValue(txCodLotacao)
        End If
    End Sub

    Private Sub txCodLotacaoGemea_Change() Handles txCodLotacaoGemea.Change
        If Not lfLoading Then
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.crtxSave, crEnumTBBotaoStatus.crHabilitado)
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.crtxUndo, crEnumTBBotaoStatus.crHabilitado)
        End If
    End Sub
    '
    Private Sub txCodLotacaoMega_Change() Handles txCodLotacaoMega.Change
        If Not lfLoading Then
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.crtxSave, crEnumTBBotaoStatus.crHabilitado)
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.crtxUndo, crEnumTBBotaoStatus.crHabilitado)
        End If
    End Sub

    Private Sub txCodLotacaoReduzido_Change() Handles txCodLotacaoReduzido.Change
        If Not lfLoading Then
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.crtxSave, crEnumTBBotaoStatus.crHabilitado)
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.crtxUndo, crEnumTBBotaoStatus.crHabilitado)
        End If
    End Sub

    Private Sub txDenom_Change() Handles txDenom.Change
        If Not lfLoading Then
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.crtxSave, crEnumTBBotaoStatus.crHabilitado)
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.crtxUndo, crEnumTBBotaoStatus.crHabilitado)
        End If
    End Sub

    Private Sub txDenominacao_Change() Handles txDenominacao.Change
        If Not lfLoading Then
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.crtxSave, crEnumTBBotaoStatus.crHabilitado)
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.crtxUndo, crEnumTBBotaoStatus.crHabilitado)
        End If
    End Sub

    ''' <summary>
    ''' Fills grEstrut with every structure level. When the code is structured, it also shows in
    ''' lblFormato a sample made of "9" repeated for the total number of positions and formatted by
    ''' sFormato. For example, 6 positions give "999999" before formatting.
    ''' </summary>
    Private Sub sMostraGridEstrut()
        '
        On Error GoTo L1
        '
        Dim siCont As Short
        ' This local shadows the field, so building the sample code does not change the selected
        ' lotação.
        Dim sCodLotac As String = ""
        '
        Call grEstrut.Clear()
        Call sMontaCabecgrEstrut()
        '
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        'começa colocar elementos no grid
        lblFormato.Caption = ""
        With oLot
            .TotalSet = True
            .MontaSet(crEnumLotSelectSet.cr3Estrutura)
            If .Retorno = 0 Then
                siCont = 1
                Do While .Retorno = 0
                    With grEstrut
                        ' Rows start at 1 under the header. As in smostragrid, a spare blank row
                        ' always follows the data, and grEstrut_Click treats it as no selection.
                        .Row = siCont
                        .Col = 0
                        .set_ColAlignment(0, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
                        .Text = oLot.LotacaoNroSeql
                        .Col = 1
                        .set_ColAlignment(1, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
                        .Text = oLot.LotacaoPosInic
                        .Col = 2
                        .set_ColAlignment(2, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
                        .Text = oLot.LotacaoQtdePos
                        .Col = 3
                        .set_ColAlignment(3, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftTop)
                        .Text = oLot.LotacaoDenominacao
                        siCont = siCont + 1
                        If siCont > .Rows - 1 Then
                            .Rows = siCont + 1
                        End If
                    End With
                    .LeProximo(crEnumLotSelectSet.cr3Estrutura)
                    VBLibrary.VB6Methods.DoEvents6()
                Loop
                '
                If P_CAD.P_Opcoes.CodLotEstruturado Then
                    ' sFormato is reloaded here as well, so a later lotação load uses the current
                    ' format.
                    sCodLotac = VBLibrary.VB6Methods.String6(CR77Lib.oModObj.CR_f76LotacaoTotalPosicoes(), "9")
                    sFormato = CR77Lib.oModObj.CR_f76LotacaoFormato()
                    lblFormato.Caption = VBLibrary.VB6Methods.Format6(sCodLotac, sFormato, 0, 0)
                End If
            End If
        End With
L0:
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
L1:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, _
                "Exibição da Tela", 0)
        Resume L0
    End Sub
    '
    Private Sub txLotacaoPai_Change() Handles txLotacaoPai.Change
        If Not lfLoading Then
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.crtxSave, crEnumTBBotaoStatus.crHabilitado)
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.crtxUndo, crEnumTBBotaoStatus.crHabilitado)
        End If
    End Sub
    '
    Private Sub txPosInic_Change() Handles txPosInic.Change
        If Not lfLoading Then
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.crtxSave, crEnumTBBotaoStatus.crHabilitado)
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.crtxUndo, crEnumTBBotaoStatus.crHabilitado)
        End If
    End Sub
    '
    Private Sub txQtdePos_Change() Handles txQtdePos.Change
        If Not lfLoading Then
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.crtxSave, crEnumTBBotaoStatus.crHabilitado)
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.crtxUndo, crEnumTBBotaoStatus.crHabilitado)
        End If
    End Sub


End Class
