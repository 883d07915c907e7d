' Maintains business lines for the company in P_EmpCCusto through the oLinNeg object: a grid on
' the first tab lists them, and a second tab inserts or edits one. A grid click puts the row's
' code in txCodLinha, which the EDITA, EXCLUI and link actions then read. Every save, delete or
' cancel goes through CANCELA, which closes the edit tab and reloads the grid. lfLoading is raised
' while code fills the edit fields, so the Change and Click handlers only react to the user.
Imports VBLibrary
Imports VBLibrary.VBRUN
Imports VB = Microsoft.VisualBasic
Partial Friend Class F77LinhaNegocio
	Inherits VB6Form
	
	
	
	' Chamada de Ojetos da DLL
	' ========================
	
	Dim oLinNeg As New CadGer.o77LinhaNegocio
	
	' ========================
	
	Private liModoEdicao As Short

	''' <summary>
	''' Set to True (-1) only around programmatic fills; the handlers test it against 0.
	''' </summary>
	Private lfLoading As Short
    ''' <summary>
    ''' Privilege string loaded in Form_Load; it is checked before INCLUI, EDITA, EXCLUI and
    ''' IMPRIME, and passed on to the linking form.
    ''' </summary>
    Private lsUsrPrivInd As String = ""

    Dim ccustomask As String = "", ccustoformat As String = ""

#Region "Botoes Clicados"

    ''' <summary>
    ''' Copies the code and name of the grid's current row, the one last clicked, into P_CAD, then
    ''' opens the linking form.
    ''' </summary>
    Private Sub cmdVincLinha_Click() Handles cmdVincLinha.Click
        Me.MousePointer = MousePointerConstants.vbHourglass

        grCot.Col = 0
        P_CAD.P_lotCodLinha = grCot.Text
        grCot.Col = 1
        P_CAD.P_lotDenomLinha = grCot.Text
        P_CAD.P_lotUsrPriv = lsUsrPrivInd
        ' The form opens modally, so the lines below run only after it closes.
        f77LotacaoVinculoLinhaNeg.Show(1, Nothing)

        ' Stays disabled until a row with a code is clicked again.
        cmdVincLinha.Enabled = False
        VB6Methods.DoEvents6()

        Me.Refresh()
        Me.MousePointer = MousePointerConstants.vbDefault
    End Sub
#End Region

    ''' <summary>
    ''' The toolbar of the business lines (hooked in New). INCLUI and EDITA open the edit tab, SALVA
    ''' writes it through oLinNeg (liModoEdicao 1 inserts, 2 updates), EXCLUI deletes the line clicked,
    ''' CANCELA goes back to the list; IMPRIME opens f77LinhaNegocioImprime.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal button As VB6Button)

        ' Any error is shown and then resumes at Sai_Rotina, so the hourglass is reset.
        On Error GoTo Trata_Erros

        Select Case button.Key

            Case "SAI"
                VB6Methods.Unload6(Me)
                Exit Sub

            Case "INCLUI"
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivIncluir, 0) Then Exit Sub
                sLimpaEdicao()
                SSTab1.Tab = 1
                SSTab1.TabCaption(1) = "Inclusão"
                SSTab1.TabEnabled(1) = True
                liModoEdicao = 1
                txCodLinha.Enabled = True
                txCodLinha.SetFocus()
                CRTBAR1.CR_SetBarra("2222101")

            Case "EDITA"
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivAlterar, 0) Then Exit Sub
                ' An empty code means no grid row has been chosen, so there is nothing to edit.
                If Trim(txCodLinha.Text) = "" Then Exit Sub
                SSTab1.Tab = 1
                SSTab1.TabCaption(1) = "Edição"
                SSTab1.TabEnabled(1) = True
                liModoEdicao = 2
                ' The code is the key of the line being edited.
                txCodLinha.Enabled = False
                ' Loads the name and flag for the code taken from the grid.
                sBuscaDados()
                txDenominacao.SetFocus()
                CRTBAR1.CR_SetBarra("2222101")

            Case "EXCLUI"
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivExcluir, 0) Then Exit Sub
                If Trim(txCodLinha.Text) = "" Then Exit Sub
                ' Deletes only when the confirmation answer is Yes.
                If oErr.CR_Msg(12, 292, "Exclusão") = MsgBoxResult.Yes Then
                    Me.MousePointer = MousePointerConstants.vbHourglass
                    With oLinNeg
                        .CodEmpresa = P_EmpCCusto
                        .CodLinha = txCodLinha.Text
                        .Exclui()
                        ' Only a return of 0 is audited and closes the edit through CANCELA;
                        ' otherwise the grid is not reloaded.
                        If .Retorno = 0 Then
                            oAudit.CR_Registra("Linha Negócio/Exclui/Cód.:" & txCodLinha.Text)
                            CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)
                        End If
                    End With
                End If

            Case "SALVA"
                ' The code and name must both be non-blank before anything is written.
                If Trim(txCodLinha.Text) = "" Then
                    oErr.CR_Msg(13, 64, "Crítica")
                    txCodLinha.SetFocus()
                    Exit Sub
                End If
                If Trim(txDenominacao.Text) = "" Then
                    oErr.CR_Msg(14, 64, "Crítica")
                    txDenominacao.SetFocus()
                    Exit Sub
                End If

                Me.MousePointer = MousePointerConstants.vbHourglass
                With oLinNeg
                    .CodEmpresa = P_EmpCCusto
                    .CodLinha = Trim(txCodLinha.Text)
                    .Denominacao = Trim(txDenominacao.Text)
                    ' The checkbox value is stored as is: checked (1) is listed in the grid as
                    ' "Não", unchecked (0) as "Sim".
                    .Habilitado = chkDesabilitada.Value
                    .Salva(liModoEdicao)
                    ' 15 (code already there) and 45 (code gone) are shown as messages.
                    If .Retorno > 2 Then
                        oErr.CR_Msg(.Retorno, 16, "Salva")
                    ElseIf .Retorno = 0 Then
                        ' For example, inserting code X records "Linha Negócio/Inclui/Cód.:X".
                        oAudit.CR_Registra("Linha Negócio/" & If(liModoEdicao = 1, "Inclui/", "Edita/") & "Cód.:" & .CodLinha)
                        CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)
                    End If
                End With

            ' Resets the mode to 0 and reloads the grid, so changes saved by the other actions
            ' show up.
            Case "CANCELA"
                SSTab1.Tab = 0
                SSTab1.TabCaption(1) = "..."
                SSTab1.TabEnabled(1) = False
                liModoEdicao = 0
                sLimpaEdicao()
                cmdVincLinha.Enabled = False
                smostragrid()
                CRTBAR1.CR_SetBarra("1222201")

            Case "IMPRIME"
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivImprime, 0) Then Exit Sub
                f77LinhaNegocioImprime.Show(0, Nothing)
                VB6Methods.DoEvents6()

        End Select

' Cases that don't exit early end here, which restores the pointer set by EXCLUI and SALVA.
Sai_Rotina:
        Me.MousePointer = MousePointerConstants.vbDefault
        Exit Sub

Trata_Erros:
        oErr.CR_ExibeErros(VB.Err.Number, VB.Err.Description, 16, "Operação", 0)
        Resume Sai_Rotina
    End Sub

    ''' <summary>The edit tab emptied, without the Change handlers taking it as typing.</summary>
    Private Sub sLimpaEdicao()
        lfLoading = True
        txCodLinha.Text = ""
        txDenominacao.Text = ""
        chkDesabilitada.Value = CheckBoxConstants.vbUnchecked
        lfLoading = False
    End Sub

#Region "Evento Load()"

    ''' <summary>
    ''' The privileges and the connection must be set before smostragrid runs, because MontaSet
    ''' reads through oLinNeg.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load
        setaHelpContextID(Me)

        lsUsrPrivInd = P_CAD.P_Priv.CadLotac
        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("1222201")

        Me.Left = 45
        Me.Top = 45
        Me.Icon = FMDI.Icon

        oLinNeg.BD = HSIS.BDConexao
        oLinNeg.TipoBanco = HSIS.BDClasse

        grCot.Cols = 3
        ' Initial row count comes from the grid height; smostragrid sets it again with its own
        ' divisor.
        grCot.Rows = grCot.Height / 230
        grCot.set_FixedAlignment(0, MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
        grCot.set_FixedAlignment(1, MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
        grCot.set_FixedAlignment(2, MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
        grCot.set_ColWidth(0, 1800)
        grCot.set_ColWidth(1, 3350)
        grCot.set_ColWidth(2, 1140)

        ' Row 0 is the fixed header; data starts at row 1.
        grCot.Row = 0
        grCot.Col = 0
        grCot.Text = "Código"
        grCot.Col = 1
        grCot.Text = "Denominação"
        grCot.Col = 2
        grCot.Text = "Habilitado"

        smostragrid()

    End Sub
#End Region

    ''' <summary>
    ''' Only toggles the pointer; nothing is released here.
    ''' </summary>
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        Me.MousePointer = MousePointerConstants.vbHourglass
        On Error Resume Next

        Me.MousePointer = MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Blank padding rows have no code: clicking one turns off the link button and restores the
    ''' list toolbar.
    ''' </summary>
    Private Sub grCot_Click() Handles grCot.Click
        With grCot
            .Col = 0
            If .Text = "" Then
                cmdVincLinha.Enabled = False
                CRTBAR1.CR_SetBarra("1222201")
                Exit Sub
            End If
            txCodLinha.Text = .Text
            cmdVincLinha.Enabled = True

            ' Extends the selection to the last column, so the whole row is highlighted.
            .ColSel = .Cols - 1
            CRTBAR1.CR_SetBarra("2112101")
        End With
    End Sub

    ''' <summary>
    ''' A double click on a blank row starts an insert; on a filled row it sets the code and clicks
    ''' tbSalvar.
    ''' </summary>
    Private Sub grCot_DblClick() Handles grCot.DblClick
        With grCot
            .Col = 0
            If .Text = "" Then
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.tbNovo)
                Exit Sub
            End If
            txCodLinha.Text = .Text

            CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.tbSalvar)

        End With
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from all lines of the company (TotalSet True), padding it with blank rows
    ''' to the grid height.
    ''' </summary>
    Private Sub smostragrid()
        On Error GoTo erro_Renamed
        Dim liRetorno As Short
        Me.MousePointer = MousePointerConstants.vbHourglass

        With grCot
            ' Dropping to 1 row clears the old data but keeps the header.
            .Rows = 1
            .Rows = .Height / 235

            With oLinNeg
                .CodEmpresa = P_EmpCCusto
                .TotalSet = True
                .MontaSet()
                ' Any nonzero return, including "no lines", leaves only the blank padded rows.
                If .Retorno Then
                    Me.MousePointer = MousePointerConstants.vbDefault
                    Exit Sub
                End If
                liRetorno = 1
                Do While .Retorno = 0
                    grCot.Row = liRetorno
                    grCot.Col = 0
                    grCot.set_ColAlignment(0, MSFlexGridLib.AlignmentSettings.flexAlignLeftCenter)
                    grCot.Text = .CodLinha
                    grCot.Col = 1
                    grCot.set_ColAlignment(1, MSFlexGridLib.AlignmentSettings.flexAlignLeftCenter)
                    grCot.Text = .Denominacao
                    grCot.Col = 2
                    ' A stored 0 shows as "Sim" and any other value as "Não".
                    If .Habilitado = 0 Then
                        grCot.Text = "Sim"
                    Else
                        grCot.Text = "Não"
                    End If

                    liRetorno = liRetorno + 1
                    ' Grows the grid so there is always one free row. With 10 rows, writing row 9
                    ' makes liRetorno 10, which is more than 9, so Rows becomes 11.
                    If liRetorno > grCot.Rows - 1 Then grCot.Rows = liRetorno + 1
                    .LeProximo()
                    ' Lets the form repaint while many records load.
                    VB6Methods.DoEvents6()
                Loop
            End With
        End With
Saida:
        Me.MousePointer = MousePointerConstants.vbDefault
        Exit Sub
erro_Renamed:
        oErr.CR_TrataErros(VB.Err.Number, VB.Err.Description, 0, "Exibição da Tela")
        Resume Saida

    End Sub

    ''' <summary>
    ''' Reads the single line for txCodLinha (TotalSet False) into the edit fields.
    ''' </summary>
    Private Sub sBuscaDados()
        On Error GoTo erro_Renamed
        Me.MousePointer = MousePointerConstants.vbHourglass
        lfLoading = True

        With oLinNeg
            .CodEmpresa = P_EmpCCusto
            .CodLinha = txCodLinha.Text
            .TotalSet = False
            .MontaSet()
            If .Retorno > 2 Then
                oErr.CR_Msg(.Retorno, MsgBoxStyle.Critical, "Salva")
            ElseIf .Retorno = 0 Then
                txDenominacao.Text = .Denominacao
                ' On a failed read the fields keep what sLimpaEdicao or the previous line left in
                ' them.
                chkDesabilitada.Value = .Habilitado

            End If
        End With
Saida:
        ' Cleared on the error path too, otherwise the Change handlers would stay silenced.
        lfLoading = False
        Me.MousePointer = MousePointerConstants.vbDefault
        Exit Sub
erro_Renamed:
        oErr.CR_TrataErros(VB.Err.Number, VB.Err.Description, 0, "Exibição da Tela")
        Resume Saida
    End Sub

    ' The flag alone is a change to save, as a typed name is.
    Private Sub chkDesabilitada_Click() Handles chkDesabilitada.Click
        If lfLoading = 0 Then
            CRTBAR1.CR_SetBarra("2221101")
        End If
    End Sub

    ''' <summary>
    ''' The first typed change to the name switches the toolbar to its changed-data layout.
    ''' </summary>
    Private Sub txDenominacao_Change() Handles txDenominacao.Change
        If lfLoading = 0 Then
            CRTBAR1.CR_SetBarra("2221101")
        End If
    End Sub
End Class
