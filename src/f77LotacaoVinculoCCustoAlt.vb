' Maintains the links between the current lotação and its cost centers, each with a participation
' percentage, through the late-bound oMapCusAlt object. On load the form sets up the connection
' and grid, then smostragrid fills the grid and vtCodCC, keeping both in the same row order. A
' grid click picks a row: it copies that row's raw code into sCodCCus, which the toolbar handler
' then uses as the key for edit, save and delete. A successful save or delete triggers the cancel
' button, which resets the edit frame and reloads the grid. Closing is refused unless the
' participations add up to exactly 100 or 0.
Partial Friend Class f77LotacaoVinculoCCustoAlt
    Inherits VBLibrary.VB6Form
    ''' <summary>
    ''' Shared by every operation: each caller sets the key properties before MontaSet, Salva or
    ''' Exclui, then reads Retorno, where 0 means success or a current record.
    ''' </summary>
    Protected oMapCusAlt As Object = New o76MapaCustoAlt
    Dim ccustomask As String = ""
    ''' <summary>
    ''' Filled by CR_fGetMascEdicao in Form_Load and used with a leading "!" in Format6, which fills
    ''' the format's placeholders from left to right.
    ''' </summary>
    Dim ccustoformat As String = ""
    ''' <summary>
    ''' Element 0 is unused and element i holds the unformatted code shown in grid row i, so an
    ''' upper bound above 0 means at least one cost center is linked.
    ''' </summary>
    Dim vtCodCC() As String
    Dim lsUsrPrivInd As String = ""
    Dim fLoading As Boolean
    ''' <summary>
    ''' Set to 1 by INCLUI and to 0 by EDITA and CANCELA, then passed to Salva to choose between
    ''' insert and update.
    ''' </summary>
    Dim liModoEdicao As Short
    ''' <summary>
    ''' Unformatted code chosen from the grid or from PL1; the grid only shows the formatted text.
    ''' </summary>
    Dim sCodCCus As String = ""
    Dim nParticipacao As Double

    Private Sub Form_Load() Handles MyBase.Load

        CR77Lib.setaHelpContextID(Me)
        CR77LibView.CR_s76CenterForm(Me)
        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("12222")

        oMapCusAlt.BD = CR77LibLogin.HSIS.BDConexao
        oMapCusAlt.TipoBanco = CR77LibLogin.HSIS.BDClasse

        PL1.DBClasse = CR77LibLogin.HSIS.BDClasse
        PL1.DBConexao = CR77LibLogin.HSIS.BDConexao

        stBar.Width = Width / 15 - 1
        stBar.Panels.Item(1).Text = P_CAD.P_lotEdcLotac
        stBar.Panels.Item(2).Text = P_CAD.P_lotDenom

        lsUsrPrivInd = P_CAD.P_lotUsrPriv

        Dim senoMascara As Integer

        grCot.Cols = 3
        ' Sizes the grid to roughly the number of rows that fit its height, so empty rows fill the
        ' visible area.
        grCot.Rows = grCot.Height / 230

        grCot.FixedAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
        grCot.FixedAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
        grCot.FixedAlignment(2) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
        grCot.ColWidth(0) = 2500
        grCot.ColWidth(1) = 3150
        grCot.ColWidth(2) = 1250

        grCot.Row = 0
        grCot.Col = 0
        grCot.Text = "Cód. Centro de Custo"
        grCot.Col = 1
        grCot.Text = "Denominação"
        grCot.Col = 2
        grCot.Text = "Participação"

        ' A result above 0 shows a message and leaves before smostragrid, so the grid stays empty
        ' and ccustoformat stays unset.
        senoMascara = CR77Lib.oModObj.CR_fGetMascEdicao(10, "global", ccustomask, ccustoformat)
        If senoMascara > 0 Then
            CR77Lib.oErr.CR_Msg(36, 64,
                                     "Crítica")
            Exit Sub
        End If

        smostragrid()

    End Sub

    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload

        On Error GoTo trata_erro

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        Dim soma As Single


        ' For this CustomID the total check is skipped and the form closes without summing.
        If (CR77LibLogin.HSIS.CustomID <> "CST0042") Then
            With oMapCusAlt
                .CodEmpresa = CR77Lib.P_EmpLotac
                .CCuCodEmpresa = CR77Lib.P_EmpCCusto
                .CodLotacao = P_CAD.P_lotCodLotac
                .TotalSet = True
                .MontaSet()
                soma = 0

                ' Adds up Participacao over every record linked to the lotação, advancing with
                ' LeProximo until Retorno becomes nonzero.
                Do While .Retorno = 0
                    soma = soma + .Participacao
                    .LeProximo()
                Loop
            End With

            ' Only an exact total of 100 or an empty set may close, so 60 + 40 passes while a
            ' single 60 blocks the close.
            If soma <> 100 And soma <> 0 Then
                CR77Lib.oErr.CR_Msg(209, 64,
                                 "Crítica")
                MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
                ' Setting Cancel keeps the form open so the user can correct the percentages.
                Cancel = True
                Exit Sub
            End If
        End If

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        VBLibrary.VB6Methods.Unload6(Me)

        Exit Sub

trata_erro:

        CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Atualização")
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

        On Error Resume Next

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        VBLibrary.VB6ArrayMethods.Erase6(vtCodCC)
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub

    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

        On Error GoTo trata_erro
        Dim lErro As Short

        ' Dispatches on the key of the toolbar button that was pressed; every branch that fails a
        ' privilege check presses Cancel to restore the browse state.
        Select Case button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub
            Case "INCLUI"
                'Se não tiver acesso a Inclusão cancela 
                If CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivALTERA, 0) = False Then
                    CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)
                    Exit Sub
                End If
                'sistema não deve permitir a inclusão de mais de registro!
                If P_CAD.P_Opcoes.VincLotacCCusto = True Then
                    ' This relies on vtCodCC reflecting the last smostragrid call, since an upper
                    ' bound above 0 means a cost center is already linked.
                    If (VBLibrary.VB6ArrayMethods.UBound6(vtCodCC, 1) > 0) Then
                        VBLibrary.VB6Methods.MsgBox6("O mapeamento entre lotação e centro de custo é de um para um, ou seja," +
                        " somente um centro de custo pode ser vinculado!", MsgBoxStyle.Critical, "Crítica")
                        CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)
                        Exit Sub
                    End If
                End If

                ' Insert mode: the grid is locked so that no row click can change sCodCCus while
                ' the frame is open.
                liModoEdicao = 1
                grCot.Enabled = False
                frEdicao.Enabled = True
                frEdicao.Caption = "Inclusão"
                cmdPList.Enabled = True

                txCodCCus.Text = ""
                txParticipacao.Text = 0


                CRTBAR1.CR_SetBarra("22221")

            Case "EDITA"

                If CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivALTERA, 0) = False Then
                    CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)
                    Exit Sub
                End If

                CRTBAR1.CR_SetBarra("22221")

                ' Rereads the single record keyed by sCodCCus, with TotalSet off, to load its
                ' current participation.
                With oMapCusAlt
                    .CodEmpresa = CR77Lib.P_EmpLotac
                    .CodLotacao = P_CAD.P_lotCodLotac
                    .CodCentroCusto = sCodCCus
                    .TotalSet = False
                    .MontaSet()
                    If .Retorno = 0 Then

                        ' fLoading keeps the txParticipacao Change event from resetting the
                        ' toolbar while the value is filled in.
                        fLoading = True
                        grCot.Enabled = False
                        liModoEdicao = 0

                        frEdicao.Enabled = True
                        frEdicao.Caption = "Edição"

                        txParticipacao.Text = VBLibrary.VB6Methods.Format6(.Participacao, "##0.00", 0, 0)

                        fLoading = False

                    Else
                        CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)
                    End If
                End With

            Case "EXCLUI"

                If CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivEXCLUI, 0) = False Then
                    CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)
                    Exit Sub
                End If

                ' Anything but Yes leaves the Select and goes to sair, which restores the mouse
                ' pointer.
                If CR77Lib.oErr.CR_Msg(12, 292, "Exclusão") <> MsgBoxResult.Yes Then Exit Select

                MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

                With oMapCusAlt
                    .CodEmpresa = CR77Lib.P_EmpLotac
                    .CodLotacao = P_CAD.P_lotCodLotac
                    .CodCentroCusto = sCodCCus
                    .Exclui()
                    If .Retorno = 0 Then
                        ' Pressing Cancel after a successful delete reloads the grid and rebuilds
                        ' vtCodCC.
                        CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)
                    End If
                End With

            Case "SALVA"
                If CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivALTERA, 0) = False Then
                    CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)
                    Exit Sub
                End If

                ' The code box must hold something; the key actually saved is sCodCCus.
                If Trim(txCodCCus.Text) = "" Then
                    CR77Lib.oErr.CR_Msg(24, 16, "Crítica")
                    Exit Sub
                End If

                ' A blank or zero participation ends up as 100: blank becomes "0", passes
                ' IsNumeric, Val gives 0, and the box is set to "100.00".
                If Trim(txParticipacao.Text) = "" Then txParticipacao.Text = 0

                If Not VBLibrary.VB6Methods.IsNumeric6(txParticipacao.Text) Then
                    CR77Lib.oErr.CR_Msg(24, 16, "Crítica")
                    txParticipacao.SetFocus()
                    Exit Sub
                End If

                If (Val(txParticipacao.Text) = 0) Then
                    txParticipacao.Text = VBLibrary.VB6Methods.Format6(100.0, "##0.00", 0, 0)
                End If

                With oMapCusAlt
                    .CodEmpresa = CR77Lib.P_EmpLotac
                    .CodLotacao = P_CAD.P_lotCodLotac
                    .CodCentroCusto = sCodCCus
                    .Participacao = txParticipacao.Text
                    ' Reserva is cleared only for a new record.
                    If liModoEdicao = 1 Then .Reserva = ""
                    .Salva(liModoEdicao)
                    ' A nonzero Retorno keeps the frame open in its current mode so the user can
                    ' retry.
                    If .Retorno Then Exit Select

                    If .Retorno = 0 Then
                        CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)
                    End If
                End With

            Case "CANCELA"

                ' Restores browse mode and reloads the grid; the other branches press this button
                ' after a success to refresh the display.
                liModoEdicao = 0
                frEdicao.Enabled = False
                frEdicao.Caption = "<>"
                grCot.Enabled = True
                cmdPList.Enabled = False

                txCodCCus.Text = ""
                txParticipacao.Text = 0

                CRTBAR1.CR_SetBarra("12222")

                smostragrid()

        End Select

' Common exit: the error handler resumes here so the pointer is always reset.
sair:
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
trata_erro:
        lErro = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume sair
    End Sub

    ' Rotina que mostra o Grid com os dados
    '*************************************************************************************
    Private Sub smostragrid()

        Dim lErro As Short
        Dim iRow As Short

        On Error GoTo trata_erro

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        With grCot
            ' Setting Rows to 1 drops every data row, then blank rows are added back up to the
            ' grid height.
            .Rows = 1
            .Rows = .Height / 235
        End With

        ' Resets the row-to-code map; it stays at bound 0 if MontaSet finds nothing.
        ReDim vtCodCC(0)

        With oMapCusAlt
            .CodEmpresa = CR77Lib.P_EmpLotac
            .CCuCodEmpresa = CR77Lib.P_EmpCCusto
            .CodLotacao = P_CAD.P_lotCodLotac
            .TotalSet = True
            .MontaSet()
            ' A nonzero Retorno from the first MontaSet means no links, which leaves the grid
            ' blank and vtCodCC with bound 0.
            If .Retorno Then
                MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
                Exit Sub
            End If


            iRow = 1
            Do While .Retorno = 0
                grCot.Row = iRow

                ' Grows the array in step with the row being written, so vtCodCC(RowSel) in the
                ' click handlers returns that row's code.
                ReDim Preserve vtCodCC(iRow)
                vtCodCC(iRow) = .CodCentroCusto
                grCot.Col = 0
                grCot.ColAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftTop
                grCot.Text = VBLibrary.VB6Methods.Format6(.CodCentroCusto, "!" & (ccustoformat), 0, 0)
                grCot.Col = 1
                grCot.ColAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftTop
                grCot.Text = .Denominacao
                grCot.Col = 2
                grCot.ColAlignment(2) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftCenter
                grCot.Text = VBLibrary.VB6Methods.Format6(.Participacao, "#,##0.00", 0, 0)
                iRow = iRow + 1

                ' Adds a row once the grid is full: with 10 rows, writing row 9 makes iRow 10,
                ' which is above 9, so Rows becomes 11.
                If iRow > grCot.Rows - 1 Then grCot.Rows = iRow + 1
                .LeProximo()

            Loop
        End With
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Exit Sub
trata_erro:
        lErro = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela", 0)
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
    End Sub

    ' Rotina que exibe e retorna um CENTRO DE CUSTO através da picklist
    '******************************************************************************
    Private Sub cmdPlist_Click() Handles cmdPList.Click
        With PL1
            .Tipo = CRPLst80.crEnumTipoPickList.CRPLS_CUSTOMIZADA
            .Titulo = "Centros de Custo"
            .Campo1 = "ccuCodCentroCusto"
            .Campo2 = "ccuDenominacao"
            ' The third column is shown only when P_sUsaMega evaluates to 1.
            If Val(P_CAD.P_sUsaMega) = 1 Then
                .Campo3 = "ccuCodCentroCustoMega"
                .TituloCol3 = "Centro Custo Mega"
            End If
            ' Single quotes in the company code are doubled to keep the SQL string literal intact.
            .Sql = "CENTRO_CUSTO WHERE ccuCodEmpresa='" & Replace(CR77Lib.P_EmpCCusto, "'", "''") & "'"
            .SqlOrdCod = "ORDER BY ccuCodCentroCusto ASC"
            .SqlOrdAlfa = "ORDER BY ccuDenominacao ASC"
            .Ativa()
        End With
    End Sub

    '***************************************************************************************
    'Eventos da classe picklist  
    '***************************************************************************************
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        ' Only a Change with Status True updates the code; the formatted text then triggers
        ' txCodCCus_Change.
        If Status Then
            sCodCCus = PL1.Retorno1
            Me.txCodCCus.Text = VBLibrary.VB6Methods.Format6(sCodCCus, "!" & (ccustoformat), 0, 0)
        End If
    End Sub

    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        Dim lErro As Short

        lErro = CR77Lib.oErr.CR_ExibeErros(CodErro, Descricao, 16, "Picklist: " & OndeOcorreu, Tipo)
    End Sub

    Private Sub txCodCCus_Change() Handles txCodCCus.Change
        ' Outside loading, any edit switches the toolbar to its changed-data state.
        If Not fLoading Then CRTBAR1.CR_SetBarra("22211")
    End Sub

    Private Sub txParticipacao_Change() Handles txParticipacao.Change
        If Not fLoading Then CRTBAR1.CR_SetBarra("22211")
    End Sub

    Private Sub txParticipacao_KeyPress(ByRef KeyAscii As Short) Handles txParticipacao.KeyPress
        'Não tem necessidade de tratamento
    End Sub


    ' ****************************************************************************************************
    ' Grid
    ' ****************************************************************************************************
    Private Sub grCot_Click() Handles grCot.Click

        With Me.grCot
            .Col = 0        'Primeira coluna para verificar se tem informação na linha
            ' An empty first column marks one of the blank filler rows added by smostragrid.
            If Trim(.Text) = "" Then
                CRTBAR1.CR_SetBarra("12222")
                Exit Sub
            End If
            ' RowSel indexes vtCodCC directly, because smostragrid stored row i's code at index i.
            sCodCCus = vtCodCC(.RowSel)
            txCodCCus.Text = .Text
            .Col = 2
            ' The grid text, formatted as "#,##0.00", is converted implicitly to Double.
            nParticipacao = .Text
            .Col = 0 'codigo na primeira coluna.
            ' Extends the selection across every column so the whole row is highlighted.
            .ColSel = .Cols - 1
            CRTBAR1.CR_SetBarra("21121")
        End With

    End Sub

    Private Sub grCot_DblClick() Handles grCot.DblClick

        With Me.grCot
            .Col = 0      'Primeira coluna para verificar se tem informação na linha
            If Trim(.Text) = "" Then
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)
                Exit Sub
            End If
            sCodCCus = vtCodCC(.RowSel)
            txCodCCus.Text = .Text
            .Col = 2
            nParticipacao = .Text
            ' Copies the participation into the edit box before the Enter button is pressed
            ' programmatically.
            txParticipacao.Text = VBLibrary.VB6Methods.Format6(nParticipacao, "##0.00", 0, 0)
            .Col = 0      'codigo na primeira coluna.
            .ColSel = .Cols - 1
            CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBEnter)
        End With
    End Sub

End Class
