' Maintains the collaborator document groups: a grid lists every group read through oDCGrp, a row
' click copies its code and name into the edit fields, and the toolbar drives include, edit,
' delete, save, cancel and print. Most toolbar actions first check the privilege string loaded in
' Form_Load. After a successful save or delete the code asks the toolbar to press Cancel, whose
' branch clears the fields, reloads the grid and resets the buttons. lfLoading marks programmatic
' field changes so the Change handler does not switch the toolbar, and liModoEdicao tells Salva
' whether to insert (1) or update (0).
Partial Class f77DocColabCadastro
    'Objetos
    Private oDCGrp As New o77DocColabGrupo
    ''' <summary>
    ''' Filled in Form_Load from P_CAD.P_Priv.CadDocCl and passed to every privilege check below.
    ''' </summary>
    Private lsUsrPrivInd As String = "" 'Privilegio usuario

    'Estado de Edicao dos Dados
    Private lfLoading As Boolean    'Controla mudancas de estado via programa
    ''' <summary>
    ''' 1 for inclusion, 0 for alteration; handed to Salva when saving.
    ''' </summary>
    Private liModoEdicao As Short   'Modo de inclusao ou alteracao
    Private Report1 As New CRRelMgr80.CRGerenciadorRelatorios
    ''' <summary>
    ''' Shares the selected code and name with the detail form through P_CAD and shows it modally;
    ''' the button is enabled only after a grid row is chosen and disabled again by Cancel.
    ''' </summary>
    Private Sub cmdRelat_Click() Handles cmdRelat.Click
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        P_CAD.P_docCodGrupo = txCodIdent.Text
        P_CAD.P_docDenominacao = txDenominacao.Text
        f77DocColabDetalhe.Show(1, Nothing)
        VBLibrary.VB6Methods.DoEvents6()
        Me.Refresh()
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo Trata_Erro

        Dim lssql As String = ""

        Select Case button.Key
            Case "SAI" 'Sai da tela
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub
            Case "INCLUI"   'Pede Inclusao
                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivInclui, 0) Then Exit Sub
                frEdicao.Enabled = True
                frEdicao.Caption = "Inclusão"
                liModoEdicao = 1
                lfLoading = True
                txCodIdent.Text = ""
                txDenominacao.Text = ""
                txCodIdent.Enabled = True
                txCodIdent.SetFocus()
                ' Same toolbar state string that txDenominacao_Change sets once the user types.
                CRTBAR1.CR_SetBarra("2221102")
                lfLoading = False
            Case "EDITA"   'Pede Alteracao
                ' Edit is gated by the inclusion privilege, the same one Save checks.
                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivInclui, 0) Then Exit Sub
                frEdicao.Enabled = True
                frEdicao.Caption = "Edição"
                ' Mode 0 makes Salva update the current code; txCodIdent is not re-enabled here,
                ' unlike in inclusion.
                liModoEdicao = 0
                CRTBAR1.CR_SetBarra("2221101")
            Case "EXCLUI" 'Pede Exclusao
                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivExclui, 0) Then Exit Sub 'Tem privilegio para excluir ?
                'Não pode ser exluido se estiver associado na tabela do cadastro de documentos
                lssql = "SELECT CodGrupo FROM DOCUMENTO_DETALHE WHERE "
                ' Any row returned by this query blocks the delete; single quotes in the code are
                ' doubled to keep the literal intact.
                lssql = lssql & " CodGrupo='" & Replace(txCodIdent.Text, "'", "''") & "'"
                If CR77Lib.oModObj.CR_fNaoPodeExcluir(lssql, "Colaborador") <> 0 Then Exit Sub
                ' Only a Yes answer to the confirmation proceeds with the delete.
                If CR77Lib.oErr.CR_Msg(12, 292, "Exclusão") = vbYes Then
                    ' Errors in the delete still jump to Trata_Erro; when
                    ' Retorno is non-zero the fields stay filled and only Sai resets the pointer.
                    On Error GoTo Trata_Erro
                    MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                    With oDCGrp
                        .CodGrupo = txCodIdent.Text
                        .Exclui()
                        ' On failure the fields stay filled and control falls through to Sai.
                        If .Retorno = 0 Then
                            CR77Lib.oAudit.CR_Registra("Documentos de Colaborador/Exclui: " & txCodIdent.Text)
                            CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crCancela)
                            Exit Sub
                        End If
                    End With
                End If
            Case "SALVA"   'Pede para salvar
                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivInclui, 0) Then Exit Sub
                If Trim(txCodIdent.Text) = "" Then
                    CR77Lib.oErr.CR_Msg(13, vbInformation, "Crítica")
                    txCodIdent.SetFocus()
                    Exit Sub
                End If
                If Trim(txDenominacao.Text) = "" Then
                    CR77Lib.oErr.CR_Msg(14, vbInformation, "Crítica")
                    txDenominacao.SetFocus()
                    Exit Sub
                End If
                With oDCGrp
                    .CodGrupo = txCodIdent.Text
                    .Denominacao = txDenominacao.Text
                    ' liModoEdicao decides between inserting a new group and updating the existing
                    ' one.
                    .Salva(liModoEdicao)
                    If .Retorno = 0 Then
                        CR77Lib.oAudit.CR_Registra("Documentos de Colaborador/Inclui/Edita: " & txCodIdent.Text)
                        CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crCancela)
                    End If
                End With
            Case "CANCELA" 'Cancela
                frEdicao.Enabled = False
                frEdicao.Caption = "<...>"
                txCodIdent.Enabled = False
                txCodIdent.Text = ""
                txDenominacao.Text = ""
                liModoEdicao = 0
                ' Reloads the grid so saved or deleted groups show up at once.
                smostragrid()
                cmdRelat.Enabled = False
                CRTBAR1.CR_SetBarra("1222201")
            Case "IMPRIME" 'Imprime
                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivImprime, 0) Then Exit Sub
                MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                'Pega os dados do Banco e Inicializa o relatório
                With Report1
                    ' The report logs on with the same data source, user and password as the
                    ' application connection.
                    .LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)
                    .SelectionFormula = ""
                    ' Company name is passed as the NomEmpr formula, with quotes doubled.
                    .SetFormula("NomEmpr= '" & Replace(CR77LibLogin.HSIS.NomeEmpresa, "'", "''") & "'", 1)
                    .ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rpdccl", False, 0)
                    ' A False result means the report failed; its code and message are shown
                    ' instead.
                    If Not .Action(1) Then
                        CR77Lib.oErr.CR_ExibeErros(.CodErro, .MsgErro, 16, "Impressão", 0)
                    End If
                End With
                VBLibrary.VB6Methods.DoEvents6()
                Me.Refresh()
                MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        End Select
' Reached when the Select ends and by Resume after any error, so the pointer is always reset on
' these paths.
Sai:
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
Trata_Erro:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume Sai
    End Sub
    Private Sub Form_Load() Handles MyBase.Load
        CR77Lib.setaHelpContextID(Me)
        Icon = CR77LibView.FMDI.Icon
        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("1222201")
        lsUsrPrivInd = P_CAD.P_Priv.CadDocCl
        ' Connection and database type must be set before smostragrid calls MontaSet below.
        oDCGrp.BD = CR77LibLogin.HSIS.BDConexao
        oDCGrp.TipoBanco = CR77LibLogin.HSIS.BDClasse
        Left = 45
        Top = 45
        'Preenchimento da grade...
        grCot.Cols = 2
        ' Row count follows the grid height; a height of 2300 gives 10 rows.
        grCot.Rows = grCot.Height / 230
        grCot.set_FixedAlignment(0, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
        grCot.set_FixedAlignment(1, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
        grCot.set_ColWidth(0, 1500)
        grCot.set_ColWidth(1, 6000)
        ' Row 0 is the fixed header row.
        grCot.Row = 0 : grCot.Col = 0
        grCot.Text = "Categoria"
        grCot.Col = 1
        grCot.Text = "Denominação"
        smostragrid()
        ' A fresh report manager is created before the preview size is applied to it.
        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        CR77LibRelats.CR_s77SetRPreviewDim(Report1, Caption)
    End Sub
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        On Error Resume Next
        ' Clears the default instance so the next opening builds a new form.
        My.Forms.f77DocColabCadastro = Nothing
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub
    Private Sub grCot_Click() Handles grCot.Click
        With grCot
            .Col = 0
            ' A blank code cell means an empty row, so the toolbar returns to its idle state.
            If Trim(.Text) = "" Then
                CRTBAR1.CR_SetBarra("1222201")
                Exit Sub
            End If
            lfLoading = True
            txCodIdent.Text = .Text
            .Col = 1
            txDenominacao.Text = .Text
            .Col = 0
            ' Extending the selection to the last column highlights the whole row.
            .ColSel = .Cols - 1
            CRTBAR1.CR_SetBarra("2112101")
            lfLoading = False
            cmdRelat.Enabled = True
        End With
    End Sub

    Private Sub smostragrid()
        On Error GoTo Trata_Erro
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        With grCot
            ' Setting Rows to 1 drops every data row while keeping the header, then the grid is
            ' resized with divisor 235, not the 230 used in Form_Load.
            .Rows = 1
            .Rows = .Height / 235
        End With
        Dim iLinha As Short
        With oDCGrp
            .MontaSet()
            iLinha = 1
            ' MontaSet positions on the first record and LeProximo on the next; Retorno stays 0
            ' while a record is current.
            Do While .Retorno = 0
                grCot.Row = iLinha
                grCot.Col = 0
                grCot.set_ColAlignment(0, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom)
                grCot.Text = .CodGrupo
                grCot.Col = 1
                grCot.set_ColAlignment(1, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
                grCot.Text = .Denominacao
                iLinha = iLinha + 1
                ' Grows the grid one row at a time: with 10 rows (0 to 9), writing row 9 makes
                ' iLinha 10, which exceeds 9, so Rows becomes 11.
                If iLinha > grCot.Rows - 1 Then
                    grCot.Rows = iLinha + 1
                End If
                .LeProximo()
                ' Lets the window repaint while long lists are loaded.
                VBLibrary.VB6Methods.DoEvents6()
            Loop
        End With
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
Trata_Erro:
        CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub grCot_DblClick() Handles grCot.DblClick
        With grCot
            .Col = 0
            If Trim(.Text) = "" Then
                ' A double-click on an empty row acts as Cancel.
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crCancela)
                Exit Sub
            End If
            lfLoading = True
            txCodIdent.Text = .Text
            .Col = 1
            txDenominacao.Text = .Text
            .Col = 0
            .ColSel = .Cols - 1
            ' Pressing Edit with the row already copied puts the form straight into alteration
            ' mode.
            CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crEdita)
            lfLoading = False
        End With
    End Sub
    '///////////////////// CAIXAS DE TEXTO ///////////////////
    Private Sub txDenominacao_Change() Handles txDenominacao.Change
        ' Only user typing switches the toolbar to the editing state; changes made by code are
        ' ignored.
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra("2221102")
        End If
    End Sub
End Class
