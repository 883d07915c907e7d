' Event handlers and grid filling for a form that lists the detail records of one subject and
' edits a chosen one. smostragrid copies the P_CAD flags into oCarDet, opens its record set with
' MontaSet, and writes one grid row per record until Retorno turns non-zero. Clicking or
' double-clicking a row copies the code in column 0 into P_CAD.P_CodCaract and txCodCaract, then
' drives the toolbar. The picklist PL1 fills or clears the code fields. Each field edit disables
' the Alterar and NovoItem buttons unless lfLoading is set.
Imports CR77Lib.CRConstantes
Imports VB = Microsoft.VisualBasic
Imports VBLibrary
Imports VB6 = VBLibrary.DescontinuedFunctions
Imports CRToolBar80
Imports CRPLst80
Imports CRSelMat80

Partial Friend Class f77CACadastroDetalhe
    Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' Record reader shared with smostragrid, which resets its filters from P_CAD before every
    ''' MontaSet and then walks it with LeProximo.
    ''' </summary>
    Dim oCarDet As New o76CaracDetalhe
    ''' <summary>
    ''' Privilege key handed to CR_f76ChecaUsrPriv by the double-click handler.
    ''' </summary>
    Dim lsUsrPrivInd As String = ""

    'Exigido pelo Windows Form Designer

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        cmdPlstPr = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPlstPr_003, cmdPlstPr_002, cmdPlstPr_001, cmdPlstPr_000})
        MyBase.ObjectIsInitializing = False
    End Sub

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if disposing the components throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    ''' <summary>
    ''' When the toolbar's Outros button is active and CR_Msg returns 6, the handler clicks that
    ''' button itself and cancels the unload, so the form stays open.
    ''' </summary>
    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload

        If CRTBAR1.CR_BotaoAtivo(crEnumTBBotoes.crTBBtOutros) Then
            If oErr.CR_Msg(1, 36, "Aviso") = 6 Then
                CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crTBBtOutros)
                ' Cancel is a Short, so True is stored as -1, which any non-zero check treats as a
                ' cancel.
                Cancel = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Errors are ignored here, and the hourglass is replaced straight away, so the form always
    ''' closes with the default pointer.
    ''' </summary>
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
        MousePointer = VBRUN.MousePointerConstants.vbHourglass
        MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub


    Private Sub grCot_Click() Handles grCot.Click
        'Mostra os dados do registro selecionado

        With grCot

            ' Column 0 holds the code that smostragrid writes from CodDetAssunto.
            .Col = 0

            ' The blank row that smostragrid always leaves after the last record lands here, so
            ' clicking it starts a new item.
            If Trim(.Text) = "" Then
                CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crTBBtNovoItem)
            Else
                ' Only maintenance mode 1 copies the code and sets the toolbar state, and the row
                ' is highlighted whatever the mode.
                If P_CAD.P_cahIdManutencao = 1 Then
                    P_CAD.P_CodCaract = .Text
                    txCodCaract.Text = P_CAD.P_CodCaract
                    CRTBAR1.CR_SetBarra("21121")
                End If
                ' Stretching the selection to the last column highlights the whole row.
                .ColSel = .Cols - 1
            End If

        End With

    End Sub
    Private Sub grCot_DblClick() Handles grCot.DblClick

        'Mostra os dados do registro selecionado

        On Error Resume Next
        ' Unlike the single click, which needs mode 1, any non-zero mode gets past this test.
        If P_CAD.P_cahIdManutencao = 0 Then
            Exit Sub
        End If

        ' Users who fail the change-privilege check get no response to the double-click.
        If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivAlterar, 0) Then
            Exit Sub
        End If

        With grCot

            .Col = 0
            If Trim(.Text) = "" Then
                ' A blank row behaves as in the single click and starts a new item.
                CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crTBBtNovoItem)
            Else
                P_CAD.P_CodCaract = grCot.Text
                txCodCaract.Text = P_CAD.P_CodCaract
                ' The code is set in P_CAD and txCodCaract first, so the Consultar action already
                ' sees the chosen record.
                CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crTBBtConsultar)
            End If

        End With

    End Sub

    ''' <summary>
    ''' Indice picks the target field, Status False clears it and Status True fills it, with
    ''' Retorno1 as the code and Retorno2 as the description label. For example, Indice 3 with
    ''' Status True puts Retorno1 into txCodCAGED and Retorno2 into lblCAGED. Each text assignment
    ''' also fires that field's Change handler below.
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change

        If Status = False Then
            Select Case Indice
                Case 0 : txCodNivel.Text = "" : lblNivel.Caption = ""
                ' Index 1 fills txCodRAIS, with no label, when either eSocial or HomologNet flag
                ' is set, and otherwise fills txCodFGTS with its label.
                Case 1
                    If P_CAD.P_cadTpAfHomologNet Then
                        txCodRAIS.Text = ""
                    ElseIf P_CAD.P_cadTpRescESocial Then
                        txCodRAIS.Text = ""
                    Else
                        txCodFGTS.Text = "" : lblFGTS.Caption = ""
                    End If
                Case 2 : txCodRsRAIS.Text = "" : lblRsRAIS.Caption = ""
                Case 3 : txCodCAGED.Text = "" : lblCAGED.Caption = ""
            End Select
        Else
            Select Case Indice
                Case 0 : txCodNivel.Text = PL1.Retorno1 : lblNivel.Caption = PL1.Retorno2
                Case 1
                    If P_CAD.P_cadTpAfHomologNet Then
                        txCodRAIS.Text = PL1.Retorno1
                    ElseIf P_CAD.P_cadTpRescESocial Then
                        txCodRAIS.Text = PL1.Retorno1
                    Else
                        txCodFGTS.Text = PL1.Retorno1 : lblFGTS.Caption = PL1.Retorno2
                    End If
                Case 2 : txCodRsRAIS.Text = PL1.Retorno1 : lblRsRAIS.Caption = PL1.Retorno2
                Case 3 : txCodCAGED.Text = PL1.Retorno1 : lblCAGED.Caption = PL1.Retorno2
            End Select
        End If

        ' The pointer is reset for every index and status, including indexes with no matching
        ' case.
        MousePointer = VBRUN.MousePointerConstants.vbDefault

    End Sub

    ''' <summary>
    ''' Picklist failures go to oErr with style 16 and the title Picklist, and the pointer is
    ''' restored afterwards.
    ''' </summary>
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Int32, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError

        'Trata erro da Picklist
        oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")

        MousePointer = VBRUN.MousePointerConstants.vbDefault

    End Sub


    ''' <summary>
    ''' All six field Change handlers share this rule: a user edit disables Alterar and NovoItem,
    ''' while fills made with lfLoading set leave the toolbar as it is.
    ''' </summary>
    Private Sub txCodCAGED_Change() Handles txCodCAGED.Change
        If Not lfLoading Then
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBBtAlterar, crEnumTBBotaoStatus.crTBBtStDesabilitado)
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBBtNovoItem, crEnumTBBotaoStatus.crTBBtStDesabilitado)

        End If
    End Sub
    Private Sub txCodFGTS_Change() Handles txCodFGTS.Change
        If Not lfLoading Then
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBBtAlterar, crEnumTBBotaoStatus.crTBBtStDesabilitado)
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBBtNovoItem, crEnumTBBotaoStatus.crTBBtStDesabilitado)

        End If
    End Sub
    Private Sub txCodNivel_Change() Handles txCodNivel.Change
        If Not lfLoading Then
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBBtAlterar, crEnumTBBotaoStatus.crTBBtStDesabilitado)
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBBtNovoItem, crEnumTBBotaoStatus.crTBBtStDesabilitado)

        End If
    End Sub
    Private Sub txCodRAIS_Change() Handles txCodRAIS.Change
        If Not lfLoading Then
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBBtAlterar, crEnumTBBotaoStatus.crTBBtStDesabilitado)
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBBtNovoItem, crEnumTBBotaoStatus.crTBBtStDesabilitado)

        End If
    End Sub
    Private Sub txCodRsRAIS_Change() Handles txCodRsRAIS.Change
        If Not lfLoading Then
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBBtAlterar, crEnumTBBotaoStatus.crTBBtStDesabilitado)
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBBtNovoItem, crEnumTBBotaoStatus.crTBBtStDesabilitado)

        End If
    End Sub
    Private Sub txDenom_Change() Handles txDenom.Change
        If Not lfLoading Then
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBBtAlterar, crEnumTBBotaoStatus.crTBBtStDesabilitado)
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBBtNovoItem, crEnumTBBotaoStatus.crTBBtStDesabilitado)

        End If
    End Sub
    Private Sub txDescricao_Change() Handles txDescricao.Change
        If Not lfLoading Then
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBBtAlterar, crEnumTBBotaoStatus.crTBBtStDesabilitado)
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBBtNovoItem, crEnumTBBotaoStatus.crTBBtStDesabilitado)

        End If
    End Sub


    ''' <summary>
    ''' Rebuilds the grid from oCarDet, keeping row 0 as the header and clearing every cell below it
    ''' first. Rows left over from a longer earlier list stay blank rather than being removed.
    ''' </summary>
    Private Sub smostragrid()

        Dim li_i As Int16
        Dim li_j As Int16
        Dim ls_Cod As String = ""

        On Error GoTo erro

        MousePointer = VBRUN.MousePointerConstants.vbHourglass

        With grCot

            For li_i = 1 To .Rows - 1
                .Row = li_i
                For li_j = 0 To .Cols - 1
                    .Col = li_j
                    .Text = ""
                Next
            Next

            ' TotalSet is set along with every filter flag before MontaSet is called with the
            ' current liOrdem, so each refresh starts a fresh record set.
            With oCarDet
                .CodAssunto = P_CAD.P_cahIdTab
                .IdTabRais = P_CAD.P_cadTbsRAIS
                .IdTpCtrTRCT = P_CAD.P_cadTpCtrTRCT
                .IdPrazo = P_CAD.P_cadPrazos
                .IdMatric = P_CAD.P_cadMatric
                .IdTabNivel = P_CAD.P_cadTbsNvl
                .IdCdResc = P_CAD.P_cadCdResc
                .IdCdAdm = P_CAD.P_cadCdAdm
                .IdTpAfHomologNet = P_CAD.P_cadTpAfHomologNet
                .IdTpRescEsocial = P_CAD.P_cadTpRescESocial
                .IdTipoSalHmlg = P_CAD.P_cadTipoSalHmlg
                .IdGrauInst = P_CAD.P_cadGrauInst
                .IdTpLograd = P_CAD.P_cadTpLograd
                .TotalSet = True
                .MontaSet(liOrdem)
            End With

            ' A non-zero Retorno straight after MontaSet means there are no records, so the grid
            ' stays cleared.
            If oCarDet.Retorno <> 0 Then
                GoTo saida
            End If

            li_i = 1

            Do While oCarDet.Retorno = 0
                .Row = li_i

                .Col = 0
                .ColAlignment(0) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
                ls_Cod = oCarDet.CodDetAssunto
                .Text = ls_Cod

                .Col = 1
                .ColAlignment(1) = MSFlexGridLib.AlignmentSettings.flexAlignLeftCenter
                .Text = oCarDet.Denominacao

                ' Several flags can target column 2, and each later block overwrites the earlier
                ' one, so the last true flag in this order decides what is shown.
                If P_CAD.P_cadTbsRAIS Then
                    .Col = 2
                    .ColAlignment(2) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
                    .Text = oCarDet.CodRAIS
                End If
                If P_CAD.P_cadTpLograd Then
                    .Col = 2
                    .ColAlignment(2) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
                    .Text = oCarDet.TpLograd
                End If
                If P_CAD.P_cadNvlIdm Then
                    .Col = 2
                    .ColAlignment(2) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
                    .Text = oCarDet.Reserva & ""
                End If
                ' Contract types, salary types and education levels also fill column 3 with their
                ' eSocial counterpart.
                If P_CAD.P_cadTpCtrTRCT Then
                    .Col = 2
                    .ColAlignment(2) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
                    .Text = oCarDet.CodTipoContrTRCT
                    .Col = 3
                    .ColAlignment(3) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
                    .Text = oCarDet.CodTipoContrEsocial
                End If
                If P_CAD.P_cadTpAfHomologNet Then
                    .Col = 2
                    .ColAlignment(2) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
                    .Text = oCarDet.CodCausaRescHumanus
                End If
                If P_CAD.P_cadTpRescESocial Then
                    .Col = 2
                    .ColAlignment(2) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
                    .Text = oCarDet.CodCausaRescHumanusES
                End If
                If P_CAD.P_cadTipoSalHmlg Then
                    .Col = 2
                    .ColAlignment(2) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
                    .Text = oCarDet.TipoSalHmlg
                    .Col = 3
                    .ColAlignment(3) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
                    .Text = oCarDet.TipoSalESocial
                End If
                If P_CAD.P_cadGrauInst Then
                    .Col = 2
                    .ColAlignment(2) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
                    .Text = oCarDet.CodRAISGrauInst
                    .Col = 3
                    .ColAlignment(3) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
                    .Text = oCarDet.GrauInstESocial
                End If
                If P_CAD.P_cadPrazos Then
                    .Col = 2
                    .ColAlignment(2) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
                    .Text = oCarDet.Prazo
                End If
                If P_CAD.P_cadMatric Then
                    .Col = 2
                    .ColAlignment(2) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
                    .Text = oCarDet.MATRIC
                End If
                If P_CAD.P_cadTbsNvl Then
                    .Col = 2
                    .ColAlignment(2) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
                    .Text = oCarDet.CodNivel
                End If
                ' The comparison binds before Or, so this block runs when P_cadCdResc is set or
                ' P_cadCdAdm is non-zero, and it fills columns 2 to 4.
                If P_CAD.P_cadCdResc Or P_CAD.P_cadCdAdm <> 0 Then
                    .Col = 2
                    .ColAlignment(2) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
                    .Text = oCarDet.CodRsFGTS

                    .Col = 3
                    .ColAlignment(3) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
                    ' Admission subject 3 shows CodRAIS in column 3, and every other value shows
                    ' CodRsRAIS.
                    If P_CAD.P_cadCdAdm = 3 Then
                        .Text = oCarDet.CodRAIS
                    Else
                        .Text = oCarDet.CodRsRAIS
                    End If

                    .Col = 4
                    .ColAlignment(4) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
                    .Text = oCarDet.CodRsCAGED
                End If

                li_i = li_i + 1
                ' The grid grows one row ahead of the writes. For example, with Rows = 2, writing
                ' row 1 moves li_i to 2, which exceeds 1, so Rows becomes 3 and a blank row always
                ' follows the last record.
                If li_i > .Rows - 1 Then
                    .Rows = li_i + 1
                End If

                ' Moves to the next record, and the loop ends when Retorno is no longer 0.
                oCarDet.LeProximo()
            Loop
        End With

' Both the normal path and the error path pass here, so the hourglass is always cleared.
saida:

        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
erro:

        ' Shows the error with style 16 under the title of the screen display, then resumes at
        ' saida so the pointer is reset.
        li_j = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela", 0)

        Resume saida

    End Sub

End Class
