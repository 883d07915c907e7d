' Maintains a register of municipalities (code, name, state, IBGE code) through a list grid and an
' edit tab, and can also act as a picker that hands the chosen record back through the Selecao
' event. Form_Load wires the database connection into the picklist and oCadMun and reads the IBGE
' edit mask. Exibe then lays out the grid and calls sCarregaGrade, which loads every record. Grid
' clicks load one record by code through sCarregaObjeto, and toolbar buttons are routed by key in
' CRTBAR1_Clicado. The fLoading flag is shared so that text filled in by code does not trigger the
' Change handlers that switch the toolbar into editing state.
Imports VBLibrary

Friend Class f77CadMunicipio
    ''' <summary>
    ''' Data access object: Carrega fills its Municipios collection (0 loads all, a code loads one),
    ''' and oCadMun(1) is read as the first loaded record; it also provides Proximo, Inclui, Edita
    ''' and Exclui.
    ''' </summary>
    Private oCadMun As o77CadMunicipio = New o77CadMunicipio   'predeclaracao ambiente
    ''' <summary>
    ''' Current record; it is also the For Each variable in sCarregaGrade, so after a grid load it
    ''' holds the last listed record until sCarregaObjeto replaces it.
    ''' </summary>
    Private oMun As o77Municipio = New o77Municipio
    ''' <summary>
    ''' Replaced by a new instance in Form_Load before the preview size is set.
    ''' </summary>
    Private Report1 As CRRelMgr80.CRGerenciadorRelatorios = New CRRelMgr80.CRGerenciadorRelatorios()
    ''' <summary>
    ''' Privilege key filled in Form_Load and passed to every privilege check in CRTBAR1_Clicado.
    ''' </summary>
    Private sUsrPrivInd As String = ""
    ''' <summary>
    ''' True while code writes the text boxes, so the Change handlers leave the toolbar state alone.
    ''' </summary>
    Private fLoading As Boolean
    ''' <summary>
    ''' Chooses Inclui or Edita on save and the word written to the audit trail.
    ''' </summary>
    Private fInclusao As Boolean
    ''' <summary>
    ''' One-shot flag: on the first grid load with iCodigo &gt; 0 that record is opened
    ''' automatically, then the flag is cleared.
    ''' </summary>
    Private fModoExibe As Boolean        'Selecao é usado para informacao...
    ''' <summary>
    ''' When set, a single grid click raises Selecao and closes the form instead of selecting the
    ''' row.
    ''' </summary>
    Private fModoSelecao As Boolean        'Selecao é usado para informacao...
    ''' <summary>
    ''' Code of the current record; -1 after clicking an empty grid row, and 0 (the Exibe default)
    ''' means no record is preopened.
    ''' </summary>
    Private iCodigo As Short
    ''' <summary>
    ''' Both filled by CR_fGetMascEdicao in Form_Load; the mask goes to the IBGE text box, the
    ''' format is used for grid display and to build the print mask.
    ''' </summary>
    Private CodMnIBGEmask As String = ""
    Private CodMnIBGEFormat As String = ""

    ''' <summary>
    ''' Raised with whatever oMun holds at the moment: the SELECT button or a grid click in
    ''' selection mode.
    ''' </summary>
    Public Event Selecao(ByVal oMun As o77Municipio)
    Public Sub MostraTituloTBar(ByVal Mostra As Boolean)
        CRTBAR1.CR_MostraTitulo(Mostra)
    End Sub
    'Exibe ============================================================
    Public Sub Exibe(Optional ByVal ModoSelecao As Boolean = False, Optional ByVal pCodigo As Short = 0)
        '------------------------------------------------------------

        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        CRTBAR1.CR_ModeloNovo() = True
        CRTBAR1.CR_PermiteSelecao() = ModoSelecao
        fModoSelecao = ModoSelecao
        ' Each CR_SetBarra call sets the toolbar state with a seven-character pattern; CANCELA
        ' restores this same initial pattern.
        CRTBAR1.CR_SetBarra("1222221")
        ' A picker opened with pCodigo > 0 therefore jumps to that record once, during the load
        ' below.
        fModoExibe = ModoSelecao
        iCodigo = pCodigo
        With grGrid
            .Cols = 4
            .Row = 0
            .Col = 0
            .ColAlignment(0) = MSFlexGridLib.AlignmentSettings.flexAlignRightCenter
            ' Width 0 hides the code column, but the grid click handlers still read the code from
            ' it.
            .ColWidth(0) = 0
            .Text = "Cód."
            .Col = 1
            .ColAlignment(1) = MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
            ' Name takes what is left: 2600 covers the 1200 and 1000 of columns 2 and 3 plus 400
            ' to spare.
            .ColWidth(1) = grGrid.Width - 2600
            .Text = "Denominação"
            .Col = 2
            .ColAlignment(2) = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
            .ColWidth(2) = 1200
            .Text = "Cód. IBGE"
            .Col = 3
            .ColAlignment(3) = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
            .ColWidth(3) = 1000
            .Text = "Estado"
        End With
        ' The grid is filled before the form is shown.
        sCarregaGrade()
        Me.Show()
        '--------------------------------------------------------------------
    End Sub
    Private Sub cmdPlist_Click() Handles cmdPlist.Click
        '----------------------------------------------------------------------
        With PL1
            .Tipo = CRPLst80.crEnumTipoPickList.PL1Tabela
            .Titulo = "Unidades da Federação"
            ' Picks from the ESTADO table; the chosen value arrives in PL1_Change.
            .Sql = "ESTADO"
            .Ativa()
        End With
        Exit Sub
        '----------------------------------------------------------------------
    End Sub

    ''' <summary>
    ''' Toolbar dispatcher: every editing action checks its privilege first, and save and delete
    ''' finish by clicking undo so the form returns to its list state.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        '-----------------------------------------------------------------------------
        On Error GoTo Trata_erro
        Dim s As String
        Dim i As Short
        Dim c As String
        ' c collects the IBGE mask passed to the report in IMPRIME.
        c = ""

        Select Case button.Key
            Case "SAI"
                VB6Methods.Unload6(Me)
                Exit Sub
            Case "SELECT"
                RaiseEvent Selecao(oMun)
                VB6Methods.Unload6(Me)
                Exit Sub
            Case "EDITA"
                If Not CR77Lib.CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.CRPrivEditar) Then
                    Exit Sub
                End If
                fInclusao = False
                SSTab1.Tab = 1
                SSTab1.set_TabCaption(1, "Edição")
                SSTab1.set_TabEnabled(1, True)
                CRTBAR1.CR_SetBarra("2112112")
            Case "INCLUI"
                If Not CR77Lib.CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.CRPrivEditar) Then
                    Exit Sub
                End If
                sLimpaTela()
                fInclusao = True
                ' Proximo supplies the next code for a new record; the code box is disabled so it
                ' cannot be changed.
                iCodigo = oCadMun.Proximo()
                txCodigo.Text = CStr(iCodigo)
                CRTBAR1.CR_SetBarra("2222122")
                SSTab1.Enabled = True
                SSTab1.Tab = 1
                SSTab1.set_TabEnabled(1, True)
                SSTab1.set_TabCaption(1, "Inclusão")
                txCodigo.Enabled = False
                txDenominacao.SetFocus()
            Case "EXCLUI"
                If Not CR77Lib.CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.CRPrivExcluir) Then
                    Exit Sub
                End If

                ' Both answers end with the undo click; only Yes deletes.
                If CR77Lib.oErr.CR_Msg(12, 292, "Confirmação") <> vbYes Then
                    CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.TBDESFAZ)
                Else
                    ' The code is taken from the text box while the audit text uses iCodigo; a
                    ' grid click sets both to the same value.
                    oMun.Codigo = CType(txCodigo.Text, Integer)
                    oCadMun.Exclui(oMun)
                    CR77Lib.oAudit.CR_Registra("Cad. Municipio/Exclui/Código: " & iCodigo & "-" & txDenominacao.Text)
                    CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.TBDESFAZ)
                End If
            Case "SALVA"
                If Not CR77Lib.CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.CRPrivEditar) Then
                    Exit Sub
                End If
                ' Rejects a non-numeric code or "0"; a value beyond the Short range fails in the
                ' conversion below and goes to Trata_erro.
                If Not VB6Methods.IsNumeric6(txCodigo.Text) Or Trim(txCodigo.Text) = "0" Then
                    i = CR77Lib.oErr.CR_ExibeErros(24, "", 16, "Critica", 1)
                    txCodigo.SetFocus()
                    Exit Sub
                End If
                iCodigo = CType(txCodigo.Text, Short)

                If Trim(txDenominacao.Text) = "" Then
                    VB6Methods.MsgBox6("Falta nome do município!", vbCritical + vbOKOnly, "Crítica")
                    txDenominacao.SetFocus()
                    Exit Sub
                End If
                If Trim(txEstado.Text) = "" Then
                    VB6Methods.MsgBox6("Falta nome do Estado!", vbCritical + vbOKOnly, "Crítica")
                    txEstado.SetFocus()
                    Exit Sub
                End If
                ' Uppercased before the lookup; an empty description means the state code is
                ' unknown and the save stops.
                txEstado.Text = UCase(txEstado.Text)
                If CR77Lib.oModObj.CR_fGetDescrCarac("ESTADO", txEstado.Text) = "" Then
                    CR77Lib.oErr.CR_Msg(24, 64, "Crítica")
                    txEstado.SetFocus()
                    Exit Sub
                End If
                ' The hourglass set here is reset at Trata_Sair, including when the save fails.
                MousePointer = VBRUN.MousePointerConstants.vbHourglass
                With oMun
                    .Codigo = CInt(txCodigo.Text)
                    .Denominacao = txDenominacao.Text
                    .Estado = txEstado.Text
                    .CodMunIBGE = CType(CRLib80.CRBiblioteca.GetTextBoxValue(txeCodMunIBGE), String)
                    '===============================================================
                    If fInclusao Then oCadMun.Inclui(oMun) Else oCadMun.Edita(oMun)
                    '===============================================================
                End With
                ' Audit is written only after Inclui or Edita returns without raising an error.
                CR77Lib.oAudit.CR_Registra("Cad. Município/" & If(fInclusao, "Inclui/", "Edita/") & "Código: " & iCodigo & "-" & txDenominacao.Text)
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.TBDESFAZ)
            ' Returns to the list tab, clears the fields and reloads the grid so saved or deleted
            ' rows show.
            Case "CANCELA"
                CRTBAR1.CR_SetBarra("1222221")
                SSTab1.Tab = 0
                SSTab1.set_TabCaption(1, "...")
                SSTab1.set_TabEnabled(1, False)
                fInclusao = False
                sLimpaTela()
                sCarregaGrade()
            Case "IMPRIME"
                If Not CR77Lib.CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.CRPrivImprimir) Then
                    Exit Sub
                End If
                ' Builds the print mask from at most 30 characters of the format: stop at a space,
                ' "@" becomes "X", backslash is dropped, anything else is copied; for example
                ' "@@-@" gives "XX-X".
                For i = 1 To 30
                    s = Mid(CodMnIBGEFormat, i, 1)
                    If s = " " Then Exit For Else If s = "@" Then c = c & "X" Else If s = "\" Then Else c = c & Mid(CodMnIBGEFormat, i, 1)
                Next
                Report1.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)
                ' Single quotes are doubled so the company name stays a valid quoted formula
                ' string.
                Report1.SetFormula("NomEmpr= '" & Replace(CR77LibLogin.HSIS.NomeEmpresa, "'", "''") & "'", 0)
                Report1.SetFormula("maskImpCodMunIBGE= '" & c & "'", 1)
                Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rpcmun", False)
                ' Action(1) returning False shows the report's own error code and message.
                If Not Report1.Action(1) Then i = CR77Lib.oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
                VB6Methods.DoEvents6()
        End Select
' Common exit: every path that reaches here, including errors, resets the mouse pointer.
Trata_Sair:
        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
Trata_erro:
        CR77Lib.CR_s77ExibeMsg(Err(), "Operação")
        Resume Trata_Sair
    End Sub
    ''' <summary>
    ''' Loads the record for iCodigo into the edit fields; if Municipios is Nothing the fields keep
    ''' their old values. The code box is always left disabled.
    ''' </summary>
    Private Sub sCarregaObjeto()

        On Error GoTo Trata_erro
        MousePointer = VBRUN.MousePointerConstants.vbHourglass
        fLoading = True

        With oCadMun
            .Carrega(iCodigo)
            If Not .Municipios Is Nothing Then
                oMun = oCadMun(1)
                With oMun
                    txCodigo.Text = CStr(.Codigo)
                    txDenominacao.Text = .Denominacao
                    txEstado.Text = .Estado
                    txeCodMunIBGE.Text = .CodMunIBGE
                End With
            End If
        End With

        txCodigo.Enabled = False
Trata_Sair:
        fLoading = False
        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
Trata_erro:
        CR77Lib.CR_s77ExibeMsg(Err(), "Busca Dados")
        Resume Trata_Sair
    End Sub

    ''' <summary>
    ''' Reloads every record into the grid and, in the one-shot case, opens the record for iCodigo.
    ''' </summary>
    Private Sub sCarregaGrade()
        '-----------------------------------------------------------------------
        Dim i, iRowAtual As Short
        On Error GoTo Trata_erro

        MousePointer = VBRUN.MousePointerConstants.vbHourglass
        fLoading = True
        With grGrid
            ' Setting Rows to 1 discards old data, then the grid is sized to visible lines: a
            ' height of 2300 gives 10 rows, header included.
            .Rows = 1
            .Rows = CInt(grGrid.Height / 230)
        End With
        i = 0
        With oCadMun
            .Carrega(0)
            For Each oMun In .Municipios
                i = (CShort(i + 1))
                With grGrid
                    ' Adds rows when there are more records than visible lines.
                    If i > .Rows - 1 Then .Rows = i + 1
                    .Row = i
                    .Col = 0
                    ' Pads the code to four digits, for example 7 becomes "0007"; the click
                    ' handlers convert it back to 7.
                    .Text = VB6Methods.Format6(oMun.Codigo, "000#")
                    ' Remembers the grid row of iCodigo for the one-shot open below.
                    If iCodigo = oMun.Codigo Then
                        iRowAtual = i
                    End If
                    .Col = 1
                    .Text = oMun.Denominacao
                    .Col = 2
                    .ColAlignment(2) = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
                    ' The "!" prefix makes Format fill the placeholders from left to right.
                    .Text = VB6Methods.Format6(oMun.CodMunIBGE, "!" & CodMnIBGEFormat)
                    .Col = 3
                    .Text = oMun.Estado
                End With
                ' Lets the interface respond while long lists load.
                VB6Methods.DoEvents6()
            Next 'oMun
        End With
        ' Nothing is enabled or opened when the list is empty.
        If i > 0 Then
            SSTab1.Enabled = True
            If fModoExibe And iCodigo > 0 Then
                sCarregaObjeto()
                grGrid.Row = iRowAtual
                grGrid.Col = 0
                grGrid.ColSel = grGrid.Cols - 1
                ' Opens the record for editing as a double click would.
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.TBABREREGISTRO)
                fModoExibe = False
            End If
        End If
Trata_Sair:
        fLoading = False
        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
Trata_erro:
        CR77Lib.CR_s77ExibeMsg(Err(), "Carga da Tela")
        Resume Trata_Sair
    End Sub
    ''' <summary>
    ''' Empties the four edit fields under fLoading so their Change handlers do not switch the
    ''' toolbar.
    ''' </summary>
    Private Sub sLimpaTela()

        On Error GoTo Trata_erro

        MousePointer = VBRUN.MousePointerConstants.vbHourglass
        fLoading = True

        txCodigo.Text = ""
        txDenominacao.Text = ""
        txEstado.Text = ""
        txeCodMunIBGE.Text = ""

Trata_Sair:
        fLoading = False
        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Trata_erro:
        CR77Lib.CR_s77ExibeMsg(Err(), "Limpeza da Tela")
        Resume Trata_Sair

    End Sub


    ''' <summary>
    ''' Must run before any load: PL1 and oCadMun get the database class and connection here.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load

        CR77Lib.setaHelpContextID(Me)
        Me.Icon = CR77LibView.FMDI.Icon
        ' Replaces the instance from the field initializer before the preview dimensions are
        ' applied.
        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        CR77LibRelats.CR_s77SetRPreviewDim(Report1, lblTitulo.Caption)
        CR77Lib.CR_s77SetLeftPos(Me)
        SSTab1.Tab = 0
        SSTab1.set_TabCaption(1, "...")
        SSTab1.set_TabEnabled(1, False)
        sUsrPrivInd = P_CAD.P_Priv.CadMunic
        With PL1
            .DBClasse = CR77LibLogin.HSIS.BDClasse
            .DBConexao = CR77LibLogin.HSIS.BDConexao
        End With

        With oCadMun
            .BDClasse = CR77LibLogin.HSIS.BDClasse
            .BDConexao = CR77LibLogin.HSIS.BDConexao
        End With
        ' A nonzero return means no mask was found; the message is shown and the IBGE box keeps no
        ' mask.
        If CR77Lib.oModObj.CR_fGetMascEdicao(12, "global", CodMnIBGEmask, CodMnIBGEFormat) > 0 Then
            VB6Methods.MsgBox6("Não há máscara de edição para o código do município (IBGE)!", vbCritical + vbOKOnly, "Crítica")
            Exit Sub
        Else
            txeCodMunIBGE.Mask = CodMnIBGEmask

        End If
    End Sub

    ''' <summary>
    ''' Saves the form position (mode 1) and releases both objects; errors here are ignored.
    ''' </summary>
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        '-------------------------------------------------------------------------------
        On Error Resume Next
        CR77Lib.CR_s77SetLeftPos(Me, 1)
        oCadMun = Nothing
        oMun = Nothing
        '-------------------------------------------------------------------------------
    End Sub

    ''' <summary>
    ''' Reads the code from hidden column 0: an empty row sets iCodigo to -1, otherwise the record
    ''' is loaded and either returned to the caller (selection mode) or its whole row selected.
    ''' </summary>
    Private Sub grGrid_Click() Handles grGrid.Click
        '-------------------------------------------------------------------------------
        With grGrid
            .Col = 0
            If .Text = "" Then
                iCodigo = -1
                CRTBAR1.CR_SetBarra("1222222")
            Else
                ' "0007" converts back to 7.
                iCodigo = CType(.Text, Short)
                txCodigo.Text = CStr(iCodigo)
                sCarregaObjeto()
                If fModoSelecao Then
                    RaiseEvent Selecao(oMun)
                    VB6Methods.Unload6(Me)
                Else
                    CRTBAR1.CR_SetBarra("2112112")
                    ' Stretches the selection across all columns so the whole row is highlighted.
                    .ColSel = .Cols - 1
                End If
            End If
        End With
        '-------------------------------------------------------------------------------
    End Sub

    ''' <summary>
    ''' Like a single click but never raises Selecao; it loads the record and clicks the open
    ''' button.
    ''' </summary>
    Private Sub grGrid_DblClick() Handles grGrid.DblClick
        '-------------------------------------------------------------------------------
        With grGrid
            .Col = 0
            If .Text = "" Then
                iCodigo = -1
                CRTBAR1.CR_SetBarra("1222222")
            Else
                iCodigo = CType(.Text, Short)
                txCodigo.Text = CStr(iCodigo)
                sCarregaObjeto()
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.TBABREREGISTRO)
                .ColSel = .Cols - 1
            End If
        End With
        '-------------------------------------------------------------------------------
    End Sub

    ''' <summary>
    ''' Status True means a state was chosen; writing it to txEstado also fires txEstado_Change and
    ''' puts the toolbar into editing state.
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        '----------------------------------------------------------------------
        If Status Then
            txEstado.Text = PL1.Retorno1
        End If
        MousePointer = VBRUN.MousePointerConstants.vbDefault
        '----------------------------------------------------------------------
    End Sub

    ''' <summary>
    ''' Turns the picklist's error arguments into an Err object so it is shown like other errors; a
    ''' positive Tipo also sets the help file.
    ''' </summary>
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        '----------------------------------------------------------------------
        Dim oErrObj As ErrObject = Err()
        With oErrObj
            .Number = CodErro
            .Description = Descricao
            .Source = OndeOcorreu
            .HelpFile = If(Tipo > 0, "HUMANUS", "")
            CR77Lib.CR_s77ExibeMsg(oErrObj, "Picklist")
        End With
        MousePointer = VBRUN.MousePointerConstants.vbDefault
        '----------------------------------------------------------------------
    End Sub

    ''' <summary>
    ''' Leaving the edit tab (index 1) by clicking a tab undoes the current edit.
    ''' </summary>
    Private Sub SSTab1_Click(ByRef PreviousTab As Short) Handles SSTab1.Click
        If PreviousTab = 1 Then CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.TBDESFAZ)
    End Sub


    Private Sub txDenominacao_Change() Handles txDenominacao.Change
        ' A user edit switches the toolbar to editing state; writes made by code are skipped
        ' through fLoading.
        If Not fLoading Then CRTBAR1.CR_SetBarra("2221122")

    End Sub

    Private Sub txeCodMunIBGE_Change() Handles txeCodMunIBGE.Change
        If Not fLoading Then CRTBAR1.CR_SetBarra("2221122")
    End Sub

    Private Sub txEstado_Change() Handles txEstado.Change
        If Not fLoading Then CRTBAR1.CR_SetBarra("2221122")
    End Sub


    ''' <summary>
    ''' On Enter (key code 13) checks a non-blank state the same way SALVA does, so a wrong code is
    ''' caught before saving.
    ''' </summary>
    Private Sub txEstado_KeyDown(ByRef KeyCode As Short, ByRef Shift As Short) Handles txEstado.KeyDown
        If KeyCode <> 13 Then Exit Sub
        If Trim(txEstado.Text) = "" Then Exit Sub

        txEstado.Text = UCase(txEstado.Text)
        If CR77Lib.oModObj.CR_fGetDescrCarac("ESTADO", txEstado.Text) = "" Then
            CR77Lib.oErr.CR_Msg(24, 64, "Crítica")
            txEstado.SetFocus()
        End If
    End Sub

End Class
