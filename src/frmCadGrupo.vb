' Maintains bank groups and the bank agencies linked to each: a grid of groups on the first tab
' and, on the second, a code, a name and two lists, one of agencies free to link and one of
' agencies already linked. Clicking a grid row loads the group through oBancoAgrupamento and fills
' both lists through sMontaListas, which pairs oBancoAgenciaNew lookups with oBancoGrupo link
' queries. The move buttons only shift items between lists, and nothing is written until the
' toolbar's Save. Save deletes the group's links, re-adds one per linked list item, then inserts
' or updates the group record as fInclusao says. The three data objects are created in Form_Load
' and must exist before any grid, list or toolbar work runs.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Friend Class frmCadGrupo
    Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' Form_Load replaces this instance before the preview settings are applied, so IMPRIME prints
    ''' through the one set up there.
    ''' </summary>
    Dim Report1 As New CRRelMgr80.CRGerenciadorRelatorios

    'Objetos
    Dim oBancoAgenciaNew As oBancoAgenciaNew
    ''' <summary>
    ''' Group records: read by the grid, the row clicks and INCLUI, and written by SALVA and EXCLUI.
    ''' </summary>
    Dim oBancoAgrupamento As oBancoAgrupamento
    ''' <summary>
    ''' Link rows between a group and an agency; bcgCodAgrup and bcgCodBancoAgencia are set before
    ''' each call.
    ''' </summary>
    Dim oBancoGrupo As oBancoGrupo

    'Flags
    Dim fInclusao As Boolean
    ''' <summary>
    ''' True while sLimpaTela clears the fields and while sMontaListas adds an item; the move
    ''' buttons do nothing while it is set.
    ''' </summary>
    Dim fLoad As Boolean


    Private Sub cmdInclui_Click() Handles cmdInclui.Click

        ' X starts at zero by default and walks lstBanco; Y is the last index still to be checked.
        Dim X As Short
        Dim Y As Short
        If fLoad Then Exit Sub
        If (lstBanco.SelCount < 1) Then Exit Sub

        Y = lstBanco.ListCount - 1
        ' Removing item X shifts later items down one place, so X and Y both step back: with A, B,
        ' C and A and B selected, A moves, B slides to index 0 and is checked again and moved, and
        ' the loop ends with Y at 0 and only C left.
        Do While X <= Y
            If lstBanco.Selected(X) Then
                lstBancoVincGrupo.AddItem(lstBanco.List(X), -1)
                lstBanco.RemoveItem(X)
                X = X - 1
                Y = Y - 1
            End If
            X = X + 1
        Loop

        ' Only the lists have changed; Save is enabled so SALVA can write the new links.
        Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalva, CRToolBar80.crEnumTBBotaoStatus.crTBHabilitado)

    End Sub

    Private Sub cmdRemove_Click() Handles cmdRemove.Click

        Dim X As Short
        Dim Y As Short

        If fLoad Then Exit Sub
        If (lstBancoVincGrupo.SelCount < 1) Then Exit Sub

        ' The same step-back walk as cmdInclui_Click, moving selected linked agencies back to
        ' lstBanco.
        Y = lstBancoVincGrupo.ListCount - 1
        Do While X <= Y
            If lstBancoVincGrupo.Selected(X) Then
                lstBanco.AddItem(lstBancoVincGrupo.List(X), -1)
                lstBancoVincGrupo.RemoveItem(X)
                X = X - 1
                Y = Y - 1
            End If
            X = X + 1
        Loop

        Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalva, CRToolBar80.crEnumTBBotaoStatus.crTBHabilitado)

    End Sub

    '------------------------------------------------------------------
    '
    'Função: cmdTodDes_Click
    'Objetivo: Processar o clique do botão cmdTodDes (Desmarcando todos os itens da Lista)
    'Parametros: Index -> Índice do botão clicado
    'Retorno: Nenhum
    '
    '------------------------------------------------------------------
    Private Sub cmdTodDes_Click(ByRef Index As Short)

        ' Index 0 targets lstBanco and 1 lstBancoVincGrupo; any other index does nothing.
        Select Case Index
            Case 0
                sMarcaDesmarcaTodos(lstBanco, False)
            Case 1
                sMarcaDesmarcaTodos(lstBancoVincGrupo, False)
        End Select
    End Sub

    '------------------------------------------------------------------
    '
    'Função: cmdTodSel_Click
    'Objetivo: Processar o clique do botão cmdTodSel (Marcando todos os itens da Lista)
    'Parametros: Index -> Índice do botão clicado
    'Retorno: Nenhum
    '
    '------------------------------------------------------------------
    Private Sub cmdTodSel_Click(ByRef Index As Short)

        ' The same index mapping as cmdTodDes_Click, selecting instead of clearing.
        Select Case Index
            Case 0
                sMarcaDesmarcaTodos(lstBanco, True)
            Case 1
                sMarcaDesmarcaTodos(lstBancoVincGrupo, True)
        End Select

    End Sub

    '------------------------------------------------------------------
    '
    'Função: CRTBAR1_Clicado(Button As Button)
    'Objetivo: Processar o clique de botões da toolbar
    'Parametros: Button -> Referência ao botão clicado
    'Retorno: Nenhum
    '
    '------------------------------------------------------------------
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

        On Error GoTo TrataErro
        Dim X As Short
        Dim Cancela As Short

        ' Each case matches the Key of the clicked toolbar button; an unlisted key falls through
        ' to the exit label, which only resets the pointer.
        Select Case button.Key

            Case "SAI"

                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub

            Case "INCLUI"

                ' Marks the next SALVA as an insert, opens the detail tab and unlocks txtCod,
                ' which sLimpaTela otherwise keeps locked, so the proposed code can be changed.
                fInclusao = True
                SSTab1.Tab = 1
                SSTab1.TabEnabled(1) = True
                SSTab1.TabCaption(1) = "Inclusão"
                CRTBAR1.CR_SetBarra("2221101")
                txtCod.Locked = False

                With oBancoAgrupamento
                    .TotalSet = True
                    ' The proposed code is the highest stored group code plus one: with 8 as the
                    ' highest code, txtCod shows "9". TotalSet is set True first so every group is read.
                    .OrdemSet = 1
                    .MontaSet()
                    Dim lMaiorCod As Integer = 0
                    ' With no groups stored the loop never runs, lMaiorCod stays 0 and txtCod
                    ' shows "1".
                    Do While .Retorno = 0
                        If .bcaCodAgrup > lMaiorCod Then lMaiorCod = .bcaCodAgrup
                        .LeProximo()
                    Loop
                    txtCod.Text = CStr(lMaiorCod + 1)
                End With
                txtCod.SetFocus()
                ' Rebuilds both lists for the proposed code, so lstBanco holds each agency that
                ' has no link row for it.
                sMontaListas(VBLibrary.VB6SpecialMethods.ByVal6(Of String)(txtCod.Text))

            Case "EXCLUI"

                ' bcaCodAgrup is not assigned here, so the delete uses the group key the object
                ' still holds from its last load, read or save.
                With oBancoAgrupamento
                    .TotalSet = False
                    .Exclui()
                End With

                With oBancoGrupo
                    ' CInt raises an error on a blank or non-numeric code, which sends control to
                    ' TrataErro.
                    .bcgCodAgrup = CInt(txtCod.Text)
                    ' Only the group code is set and the agency key is left blank, the same keys
                    ' SALVA sets before rewriting the links.
                    .bcgCodBancoAgencia = ""

                    .TotalSet = False
                    .Exclui()
                    ' Only a successful link delete resets the screen through the Cancel button,
                    ' which clears the fields and reloads the grid.
                    If .Retorno = 0 Then
                        Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)
                    End If
                End With

            Case "EDITA"

                fInclusao = False
                SSTab1.Tab = 1
                SSTab1.TabCaption(1) = "Edição"
                SSTab1.TabEnabled(1) = True
                ' Unlike INCLUI, txtCod stays locked, so an edit keeps the group code and changes
                ' only the name and the links.
                CRTBAR1.CR_SetBarra("2212100")

            Case "SALVA"

                ' A blank code stops the save before anything is deleted.
                If Trim(txtCod.Text) = "" Then
                    VBLibrary.VB6Methods.MsgBox6("Informe o código do Grupo Bancário", MsgBoxStyle.Critical, "Crítica")
                    txtCod.SetFocus()
                    Exit Select
                End If

                With oBancoGrupo
                    .bcgCodAgrup = CInt(txtCod.Text)
                    .bcgCodBancoAgencia = ""

                    .TotalSet = False
                    ' The old links are deleted first and then re-added from the linked list, so
                    ' the stored links end up matching lstBancoVincGrupo instead of being merged
                    ' with it.
                    .Exclui()

                    ' With an empty linked list the loop is skipped, and the Retorno checked below
                    ' is the one left by Exclui.
                    For X = 0 To (lstBancoVincGrupo.ListCount - 1)
                        ' Items are built as "code - name" in sMontaListas, so the trimmed text
                        ' before the first hyphen is the agency code: in "0012 - NAME" the hyphen
                        ' is at position 6, Mid takes 5 characters, "0012 ", and Trim leaves
                        ' "0012".
                        .bcgCodBancoAgencia = Trim(Mid(lstBancoVincGrupo.List(X), 1, InStr(1, lstBancoVincGrupo.List(X), "-") - 1))
                        .Inclui()
                        ' The first failed insert ends the loop, leaving the later agencies
                        ' unwritten and its Retorno for the messages below.
                        If .Retorno <> 0 Then Exit For
                    Next X

                    ' Return codes 15 and 45 are passed to CR_Msg for display; any other non-zero
                    ' code shows nothing here.
                    Select Case .Retorno
                        Case 15
                            Cancela = CR77Lib.oErr.CR_Msg(15, 16, "Crítica")
                        Case 45
                            Cancela = CR77Lib.oErr.CR_Msg(45, 16, "Crítica")
                    End Select
                End With

                ' The group record is written after the links, whatever their result. fInclusao
                ' picks insert or update: INCLUI sets it, and EDITA and CANCELA clear it.
                With oBancoAgrupamento

                    .bcaCodAgrup = CInt(txtCod.Text)
                    .bcaDenominacao = txtDen.Text
                    .TotalSet = False
                    If fInclusao Then
                        .Inclui()
                    Else
                        .Edita()
                    End If

                    Select Case .Retorno
                        Case 0
                            ' A successful save resets the screen and reloads the grid through the
                            ' Cancel button.
                            Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)
                        Case 15
                            Cancela = CR77Lib.oErr.CR_Msg(15, 16, "Crítica")
                        Case 45
                            Cancela = CR77Lib.oErr.CR_Msg(45, 16, "Crítica")
                    End Select
                End With

            Case "CANCELA"

                ' sLimpaTela empties and locks the fields, and sMontaGrid reloads the grid so that
                ' saved or deleted groups show.
                Call sLimpaTela()
                Call sMontaGrid(msfDados)

                SSTab1.Tab = 0
                SSTab1.TabCaption(1) = "..."
                SSTab1.TabEnabled(1) = False
                fInclusao = False

                CRTBAR1.CR_SetBarra("1222201")
            Case "IMPRIME"

                With Report1
                    ' Logs on with the data source, user and password held by
                    ' CR77Lib.CR_oRegConexao before the report file is chosen.
                    .LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)

                    'Nome do Relatorio
                    .ReportFileName = CR77Lib.CR_f76MontaNomeExterno("Bcogrp_o.rpt", True, 0)

                    'Seleção
                    If Trim(txtCod.Text) = "" Then
                        ' A blank code leaves the report unfiltered, so every group is printed.
                        .SelectionFormula = ""
                    Else
                        ' Val reads the leading number, so a code of "12" gives the formula
                        ' {BANCO_AGRUPAMENTO.bcaCodAgrup} = 12.
                        .SelectionFormula = "{BANCO_AGRUPAMENTO.bcaCodAgrup} = " & Val(txtCod.Text)
                    End If

                    'Chama o Relatório
                    If Not .Action(1) Then
                        ' When Action(1) returns False, the report's error code and message are
                        ' shown.
                        Cancela = CR77Lib.oErr.CR_ExibeErros(.CodErro, .MsgErro,
                                    16, "Impressão", 0)
                    End If

                End With
        End Select

' Normal paths end here, restoring the default pointer that the error path may have left changed.
SaidaCRTBAR1_Clicado:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
TrataErro:
        ' The caption carries the button key, so the failing toolbar action can be told apart.
        Cancela = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description,
                    16, "CRTBAR1_Clicado - Botão: " & button.Key & " - Linha: " & Erl(), 0)
        Select Case Cancela
            ' A return of 5 from CR_ExibeErros resumes at the statement after the failing one; any
            ' other value leaves through SaidaCRTBAR1_Clicado.
            Case 5 : Resume Next
            Case Else : Resume SaidaCRTBAR1_Clicado
        End Select
    End Sub

    '------------------------------------------------------------------
    '
    'Função: Form_Load
    'Objetivo: Processar o carregamento da tela
    'Parametros: nenhum
    'Retorno: nenhum
    '
    '------------------------------------------------------------------
    Private Sub Form_Load() Handles MyBase.Load

        Const cProc As String = "Form_Load"
        Dim oErr As Short

        ' Runs before the error trap is set, so a failure here is not routed to TrataErro.
        CR77Lib.setaHelpContextID(Me)
10000:  On Error GoTo TrataErro
10010:
10020:  Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
10030:  Me.Icon = CR77LibView.FMDI.Icon
10040:  Me.Top = 120
10050:  Me.Left = 120
10060:  SSTab1.Tab = 0
10070:  SSTab1.TabCaption(1) = "..."
10080:  SSTab1.TabEnabled(1) = False

        'Report
10090:  Report1 = New CRRelMgr80.CRGerenciadorRelatorios
10100:  CR77LibRelats.CR_s77SetRPreviewDim(Report1, Me.Caption)

        'Cria o objeto
10110:  oBancoAgenciaNew = New oBancoAgenciaNew
10120:  With oBancoAgenciaNew
10130:      .BDConexao = CR77LibLogin.HSIS.BDConexao
10140:      .BDClasse = CR77LibLogin.HSIS.BDClasse
10150:  End With

10160:  oBancoAgrupamento = New oBancoAgrupamento
10170:  With oBancoAgrupamento
10180:      .BDConexao = CR77LibLogin.HSIS.BDConexao
10190:      .BDClasse = CR77LibLogin.HSIS.BDClasse
10200:  End With
10210:  oBancoGrupo = New oBancoGrupo
10220:  With oBancoGrupo
10230:      .BDConexao = CR77LibLogin.HSIS.BDConexao
10240:      .BDClasse = CR77LibLogin.HSIS.BDClasse
10250:  End With

10260:  Call sMontaGrid(msfDados)
10270:
' Reached after the grid loads or after an error that was not resumed. sMontaGrid, just before
' this label, reads through oBancoAgrupamento, so the three data objects must be created and
' connected before it.
Inicializacao_do_form_concluida:
10280:  CRTBAR1.CR_SetBarra("1222201")
10290:  Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
10300:  Exit Sub
10310:
' A return of 5 resumes at the next statement; otherwise the form finishes at the completion
' label, so the toolbar and pointer are still set.
TrataErro:
10320:  oErr = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description,
                  16, cProc & " - Linha: " & Erl(), 0)
10330:  If oErr = 5 Then Resume Next
10340:  Resume Inicializacao_do_form_concluida
    End Sub

    '------------------------------------------------------------------
    '
    'Função: Form_Unload
    'Objetivo: Processar o descarregamento da tela
    'Parametros: Cancel -> Parada do form (Vb)
    'Retorno: Nenhum
    '
    '------------------------------------------------------------------
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

        ' Errors are skipped from the next line on, so each step runs even if an earlier one
        ' fails.
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        On Error Resume Next
        oBancoAgenciaNew = Nothing
        oBancoAgrupamento = Nothing
        oBancoGrupo = Nothing
        Call f77VincAgenciaxGrupo.sCarregaBancoAgrupamento(f77VincAgenciaxGrupo.lstGrupo)

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub

    '------------------------------------------------------------------
    '
    'Função: msfDados_Click
    'Objetivo: Procedimento de Clique sobre uma celula do Grid [MSFlexGrid]
    '             msfDados
    'Parametros: nenhum
    'Retorno: nenhum
    '
    '------------------------------------------------------------------
    Private Sub msfDados_Click() Handles msfDados.Click

        Dim pCodGrupo As String

        pCodGrupo = ""
        With msfDados
            ' Column 0 of the current row holds the group code written by sMontaGrid.
            .Col = 0
            pCodGrupo = .Text

            ' Blank filler rows, which sMontaGrid adds to fill the grid's height, give an empty
            ' code and reset the screen through Cancel instead of loading.
            If Trim(pCodGrupo) = "" And Trim(pCodGrupo) = "" Then
                Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)
            Else
                With oBancoAgrupamento
                    .bcaCodAgrup = CInt(pCodGrupo)

                    '* Monta o Set
                    .TotalSet = False
                    .MontaSet()

                    ' The fields are cleared after the read but before the copy, so they stay
                    ' empty when the group is not found.
                    Call sLimpaTela()
                    '* Carrega o objeto com os dados do Set
                    If .Retorno = 0 Then
                        txtCod.Text = CStr(.bcaCodAgrup)
                        txtDen.Text = .bcaDenominacao
                    End If
                End With

                ' Both agency lists are filled from the grid's code, even when the group read
                ' above failed.
                Call sMontaListas(pCodGrupo)

                .Col = 0

                Call CRTBAR1.CR_SetBarra("2112101")

                ' Extends the selection from column 0 to the last column, so the whole row shows
                ' as selected.
                .ColSel = .Cols - 1
            End If
        End With

    End Sub
    ''' <summary>
    ''' Loads the row the same way as msfDados_Click, then presses Edit instead of only setting the
    ''' toolbar, which opens the detail tab in edit mode.
    ''' </summary>
    Private Sub msfDados_DblClick() Handles msfDados.DblClick

        Dim pCodGrupo As String

        pCodGrupo = ""
        With msfDados
            .Col = 0
            pCodGrupo = .Text

            If Trim(pCodGrupo) = "" And Trim(pCodGrupo) = "" Then
                Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)
            Else
                With oBancoAgrupamento
                    .bcaCodAgrup = CInt(pCodGrupo)

                    '* Monta o Set
                    .TotalSet = False
                    .MontaSet()

                    Call sLimpaTela()
                    '* Carrega o objeto com os dados do Set
                    If .Retorno = 0 Then
                        txtCod.Text = CStr(.bcaCodAgrup)
                        txtDen.Text = .bcaDenominacao
                    End If
                End With

                Call sMontaListas(pCodGrupo)

                .Col = 0

                Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBEdita)

                .ColSel = .Cols - 1
            End If
        End With

    End Sub


    '------------------------------------------------------------------
    '
    'Função: sLimpaTela
    'Objetivo: Realizar a limpeza da tela
    'Parametros: nenhum
    'Retorno: nenhum
    '
    '------------------------------------------------------------------
    Private Sub sLimpaTela()

        ' txtCod is left locked, so a code can only be typed after INCLUI unlocks it; fLoad stays
        ' True while the fields are cleared.
        Const cProc As String = "sLimpaTela"
        Dim oErr As Short
10000:  On Error GoTo TrataErro
10005:
10010:
10015:  Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
10020:  fLoad = True

10025:  txtCod.Text = ""
10030:  txtCod.Locked = True

10035:  txtDen.Text = ""
10040:
' Both the normal path and an error that is not resumed pass here, so fLoad is cleared on either
' path.
InicializacaoConcluida:
10045:  fLoad = False
10050:  Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
10055:  Exit Sub
10060:
' The same return-5 rule as the other handlers: resume at the next statement, otherwise finish at
' InicializacaoConcluida.
TrataErro:
10065:  oErr = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description,
                    16, cProc & " - Linha: " & Erl(), 0)
10070:  If oErr = 5 Then Resume Next
10075:  Resume InicializacaoConcluida

    End Sub

    '------------------------------------------------------------------
    '
    'Função: sMontaGrid
    'Objetivo: Carregar os dados no Grid multicolunas da tela (MSFlexGrid)
    '          msfDados com os grupos cadastrados
    'Parametros: nenhum
    'Retorno: nenhum
    '------------------------------------------------------------------
    Private Sub sMontaGrid(ByRef pObj As VBLibrary.VB6MSFlexGrid)

        ' Rows is cut to 1 to drop earlier data, then set to Height/230 so that blank rows fill
        ' the visible grid: a height of 2300 gives 10 rows, the header plus 9 empty ones.
        Const cProc As String = "sMontaGrid"
        ' X counts records from 1, the first data row; once X passes the last row index the grid
        ' grows by one, so with 10 rows the tenth record sets Rows to 11.
        Dim X As Integer
        Dim oErr As Short

10000:  On Error GoTo TrataErro
10005:
10010:
10015:  With pObj
            '* Define o numero de colunas do Grid
10020:      .Cols = 2
10025:      .Rows = 1

            '* Define o numero de linhas do Grid
10030:      .Rows = CInt(.Height / 230)

            '* Cabecalhos
10035:      .Row = 0

10040:      .Col = 0
10045:      .Text = "Grupo"
10050:      .ColWidth(0) = 1100
10055:      .ColAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter

10060:      .Col = 1
10065:      .Text = "Denominação"
10070:      .ColWidth(1) = 8040
10075:      .ColAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
10080:  End With

10085:  With oBancoAgrupamento

            '* Monta o Set
10090:      .TotalSet = True
10095:      .OrdemSet = 1
10100:      .MontaSet()

            '* Carrega o objeto com os dados do Set
10105:      Do While .Retorno = 0
10110:          X = X + 1

10115:          With pObj
10120:              If X > .Rows - 1 Then
10125:                  .Rows = X + 1
10130:              End If

10135:              .Row = X

10140:              .Col = 0
10145:              .Text = CStr(Me.oBancoAgrupamento.bcaCodAgrup)

10150:              .Col = 1
10155:              .Text = Me.oBancoAgrupamento.bcaDenominacao
10160:          End With
10165:          .LeProximo()
10170:      Loop
10175:  End With
10180:
' The exit for the normal path and for errors that are not resumed.
InicializacaoConcluida:
10185:  Exit Sub
10190:
TrataErro:
10195:  oErr = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description,
                      16, cProc & " - Linha: " & Erl(), 0)
10200:  If oErr = 5 Then Resume Next
10205:  Resume InicializacaoConcluida
    End Sub

    '------------------------------------------------------------------
    '
    'Função: sMontaListas
    'Objetivo: Montar as Listas com as agencias do grupo e as que
    '          podem ser incluidas no grupo.
    'Parametros: codigo do Grupo
    'Retorno: nenhum
    '
    '------------------------------------------------------------------
    Private Sub sMontaListas(ByRef pCodGrupo As String)

        ' The first pass reads every agency with TipoBancoAgencia 1 and, for each one, queries
        ' oBancoGrupo with both the group code and the agency code. A Retorno of 1 from that
        ' query, read here as no link, puts the agency in lstBanco, which costs one link query per
        ' agency.
        Const cProc As String = "sMontaListas"
        ' The second pass reads the group's links with a blank agency key and looks each agency up
        ' by code through MontaSet(0). A link whose agency is not found is left out of
        ' lstBancoVincGrupo. Both lists use the "code - name" text that SALVA splits at the
        ' hyphen.
        Dim oErr As Short
10000:  On Error GoTo TrataErro
10005:
        'Carrega lista de agencias
10010:  With oBancoAgenciaNew
10015:      .TotalSet = True
10020:      .OrdemSet = 1
10025:      .TipoBancoAgencia = 1
10030:      Call .MontaSet(1)
10035:      lstBanco.Clear()
10040:      Do While .Retorno = 0

                '* Monta o Set de codigos
10045:          oBancoGrupo.bcgCodAgrup = CInt(pCodGrupo)
10050:          oBancoGrupo.bcgCodBancoAgencia = oBancoAgenciaNew.CodBancoAgencia
10055:          oBancoGrupo.TotalSet = False
10060:          oBancoGrupo.MontaSet()

10065:          fLoad = True
                '* Lista as agencias que nao estao vinculadas ao grupo
10070:          If oBancoGrupo.Retorno = 1 Then
10075:              lstBanco.AddItem(.CodBancoAgencia & " - " & .NomeBanco, -1)
10080:          End If

10085:          fLoad = False

10090:          .LeProximo()
10095:      Loop
10100:  End With

10105:  With oBancoGrupo
10110:      .bcgCodAgrup = CInt(pCodGrupo)
10115:      .bcgCodBancoAgencia = ""
10120:      .TotalSet = False
10125:      .MontaSet()

10130:      lstBancoVincGrupo.Clear()
10135:      Do While .Retorno = 0

10140:          oBancoAgenciaNew.CodBancoAgencia = .bcgCodBancoAgencia
10145:          oBancoAgenciaNew.TotalSet = False
10150:          oBancoAgenciaNew.MontaSet(0)
10155:          If oBancoAgenciaNew.Retorno = 0 Then
10160:              lstBancoVincGrupo.AddItem(oBancoAgenciaNew.CodBancoAgencia & " - " & oBancoAgenciaNew.NomeBanco, -1)
10165:          End If

10170:          .LeProximo()
10175:      Loop
10180:  End With
10185:
' Both passes leave oBancoGrupo and oBancoAgenciaNew holding the keys of their last lookup; SALVA
' and EXCLUI set the group keys again before writing.
InicializacaoConcluida:
10190:  Exit Sub
10195:
' A blank or non-numeric pCodGrupo makes CInt fail inside the loops. A return of 5 resumes at the
' next statement; otherwise the lists stay as far as they had been filled.
TrataErro:
10200:  oErr = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description,
        16, cProc & " - Linha: " & Erl(), 0)
10205:  If oErr = 5 Then Resume Next
10210:  Resume InicializacaoConcluida

    End Sub

End Class
