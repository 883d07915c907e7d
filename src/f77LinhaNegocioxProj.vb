' Maintains the table that ties a lotação, a cost centre, a business line and a project together,
' listing the rows in grid grCot and editing one on the second tab. Every database call goes
' through oLinNeg. Its company codes and key fields are set from P_EmpCCusto, P_EmpLotac,
' HSIS.CodEmpresa and the text boxes before each MontaSet, Salva or Exclui, and it also holds the
' row last read. Toolbar clicks drive the flow in CRTBAR1_Clicado. Inclusion starts a chain of
' pick lists through PL1_Change: lotação first, then business line and project, with the cost
' centre filled automatically when the lotação maps to exactly one. Grid clicks copy a row into
' the text boxes, and the text-box Change handlers reset the toolbar and, for lotação, clear the
' cost centre unless lfLoading is set.
Partial Class F77LinhaNegocioxProj
    Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' Shared by listing, single-row read, save and delete. After sBuscaDados it still holds the
    ''' keys of the row opened for editing, which SALVA reads back before overwriting them.
    ''' </summary>
    Dim oLinNeg As New o77LinhaNegocioCCxProj
    ''' <summary>
    ''' 1 while including, 0 while editing. It is passed to Salva and decides whether SALVA also
    ''' deletes the old row and which audit text is written.
    ''' </summary>
    Dim liModoEdicao As Short
    ''' <summary>
    ''' Nonzero while sBuscaDados runs, and the text-box Change handlers skip their work while it
    ''' is. It is assigned True, which is stored as -1 in this Short.
    ''' </summary>
    Dim lfLoading As Short
    ''' <summary>
    ''' Privilege indicator loaded in Form_Load and checked before include, edit and delete.
    ''' </summary>
    Dim lsUsrPrivInd As String = ""
    Private ccustomask As String = ""
    Private ccustoformat As String = ""

    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        cmdPLst = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPLst_003, cmdPLst_002, cmdPLst_001, cmdPLst_000})
        Me.ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' Opens the import form without waiting, since Show with 0 is modeless.
    ''' </summary>
    Private Sub cmdImpVal_Click() Handles cmdImpVal.Click
        My.Forms.f77ImpLinhaNegProj.Show(0, Nothing)
    End Sub

    ''' <summary>
    ''' Show with 1 opens the layout form modally, so this handler returns only after it closes.
    ''' </summary>
    Private Sub cmdLayout_Click() Handles cmdLayout.Click
        My.Forms.f77LayoutLinhNegProj.Show(1, Nothing)
    End Sub


    ''' <summary>
    ''' Index picks the lookup. 0 is cost centre, 1 is business line, 2 is project and 3 is lotação.
    ''' It is stored in PL1.Indice so PL1_Change knows which field to fill. The hourglass set here
    ''' is reset in PL1_Change or PL1_TrapError, or in this method when the lookup cannot run.
    ''' </summary>
    Private Sub cmdPLst_Click(ByRef Index As Short)

        Dim lssql As String = ""

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        ' One control serves all four lookups, so its connection and type are set again on every
        ' call.
        PL1.DBClasse = HSIS.BDClasse
        PL1.DBConexao = HSIS.BDConexao
        PL1.Tipo = CRPLst80.crEnumTipoPickList.crOBS

        PL1.Indice = Index

        Select Case Index

            Case 0

                ' The cost-centre list is filtered by lotação through MAPA_CUSTO, so it cannot be
                ' built without one. The pointer is reset here because PL1.Ativa is never reached
                ' on this path.
                If Trim(txLotacao.Text) = "" Then
                    VBLibrary.VB6Methods.MsgBox6("Informe a lotação", MsgBoxStyle.Information, "AVISO")
                    Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
                    Exit Sub
                Else
                    lssql = "MAPA_CUSTO, CENTRO_CUSTO Where mapCodCentroCusto = ccuCodCentroCusto "
                    ' Each value goes inside a quoted SQL literal with its single quotes doubled,
                    ' so a code such as O'B becomes 'O''B' and cannot end the literal early.
                    lssql += " and mapCodEmpresa ='" & Replace(P_EmpLotac, "'", "''") & "'"
                    lssql += " and ccuCodEmpresa ='" & Replace(P_EmpCCusto, "'", "''") & "'"
                    lssql += " and mapCodlotacao='" & Replace(txLotacao.Text, "'", "''") & "'"

                    PL1.Titulo = "Centro de Custo"
                    PL1.Campo1 = "ccuCodCentroCusto"
                    PL1.Campo2 = "ccuDenominacao"
                    PL1.Sql = lssql
                    PL1.SqlOrdCod = "ORDER BY ccuCodCentroCusto ASC"
                    PL1.SqlOrdAlfa = "ORDER BY ccuDenominacao ASC"
                End If
            Case 1
                PL1.Titulo = "Linhas de Negócio"
                PL1.Campo1 = "CodLinha"
                PL1.Campo2 = "Descricao"
                ' Lists only lines of the cost-centre company whose Habilitado is null or 0,
                ' matching CodEmpLinha, which is also set from P_EmpCCusto.
                PL1.Sql = "LINHA_NEGOCIO" & " WHERE CodEmpresa='" & Replace(P_EmpCCusto, "'", "''") & "' AND (Habilitado Is Null OR Habilitado = 0)"
                PL1.SqlOrdCod = "ORDER BY CodLinha ASC"

            Case 2
                PL1.Titulo = "Projetos"
                PL1.Campo1 = "CodProjeto"
                PL1.Campo2 = "Denominacao"
                ' Projects are filtered by the session company HSIS.CodEmpresa, the same company
                ' used for CodEmpProj when saving and deleting.
                PL1.Sql = "PROJETO_LINHA_NEGOCIO" & " WHERE CodEmpresa='" & Replace(HSIS.CodEmpresa, "'", "''") & "' AND (Habilitado Is Null OR Habilitado = 0)"
                PL1.SqlOrdCod = "ORDER BY CodProjeto ASC"

            Case 3
                PL1.Titulo = "Lotações"
                PL1.Campo1 = "lotCodLotacao"
                PL1.Campo2 = "lotDenominacao"
                PL1.Sql = "LOTACAO" & " WHERE lotCodEmpresa='" & Replace(P_EmpLotac, "'", "''") & "' AND (lotHabilitado Is Null OR lotHabilitado = 0)"
                PL1.SqlOrdCod = "ORDER BY lotCodLotacao ASC"
                PL1.SqlOrdAlfa = "ORDER BY lotDenominacao ASC"

        End Select

        ' Shows the list; the choice comes back through PL1_Change with the Indice stored above.
        PL1.Ativa()

    End Sub

    ''' <summary>
    ''' Dispatches toolbar buttons by key. Errors jump to trata_erro, which shows them and resumes
    ''' at trata_erro0 to restore the pointer.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo trata_erro

        'executa funcao da toolbar
        Select Case button.Key

            Case "SAI"

                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub

            Case "INCLUI"

                ' A false result from the privilege check ends the click with nothing changed.
                If CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.cadDetalhar, 0) = False Then
                    Exit Sub
                End If

                SSTab1.Tab = 1
                SSTab1.TabCaption(1) = "Inclusão"
                SSTab1.TabEnabled(1) = True

                ' Clearing the fields fires their Change handlers, which reset the toolbar;
                ' CR_SetBarra below then applies the layout for this mode.
                txLotacao.Text = ""
                txCodLinha.Text = ""
                txCentroCusto.Text = ""
                txProjeto.Text = ""

                lblLotacao.Caption = ""
                lblCC.Caption = ""
                lblLN.Caption = ""
                lblProj.Caption = ""

                liModoEdicao = 1

                CRTBAR1.CR_SetBarra("2222101")

                ' Starts the lookup chain at the lotação list; PL1_Change moves on to the other
                ' lists from there.
                cmdPLst_Click(3)

            Case "EDITA"

                If CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.cadDetalhar, 0) = False Then
                    Exit Sub
                End If

                SSTab1.Tab = 1
                SSTab1.TabCaption(1) = "Edição"
                SSTab1.TabEnabled(1) = True

                liModoEdicao = 0
                ' Loads the row named by the text boxes, as filled by a grid click, and leaves its
                ' keys in oLinNeg for SALVA.
                sBuscaDados()

                CRTBAR1.CR_SetBarra("2222101")

            Case "EXCLUI"

                If CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.cadExcluir, 0) = False Then
                    Exit Sub
                End If

                'envia pergunta se quer excluir o vinculo atual (excluir= yes, cancela = no)
                If oErr.CR_Msg(12, 292, "Exclusão") = MsgBoxResult.Yes Then
                    ' From here on, errors no longer jump to trata_erro. Err is read right after
                    ' Exclui instead, and this setting lasts to the end of the handler.
                    On Error Resume Next

                    Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                    'exclusao do banco de dados
                    With oLinNeg
                        .CodEmpCCusto = P_EmpCCusto
                        .CodEmpLotac = P_EmpLotac
                        .CodEmpLinha = P_EmpCCusto
                        .CodEmpProj = HSIS.CodEmpresa
                        .CodLotacao = txLotacao.Text
                        .CodCentroCusto = txCentroCusto.Text
                        .CodLinha = txCodLinha.Text
                        .CodProjeto = txProjeto.Text
                        .Exclui()
                        If Err.Number <> 0 Then
                            oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exclusão", 0)
                        ' Audit and close happen only when Exclui raised no error and returned 0.
                        ElseIf .Retorno = 0 Then
                            oAudit.CR_Registra("C.Custo/Linha Negócio/Projeto/Exclui/Cód.:" & txCentroCusto.Text & "/" & txCodLinha.Text & "/" & txProjeto.Text)
                            CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.cadfechar)
                        End If
                    End With
                    Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

                End If

            Case "SALVA"

                ' All four codes are required and are checked in screen order. The first empty one
                ' shows the same message and takes the focus.
                If Trim(txLotacao.Text) = "" Then
                    oErr.CR_Msg(13, 64, "Crítica")
                    txLotacao.SetFocus()
                    Exit Sub
                End If

                If Trim(txCentroCusto.Text) = "" Then
                    oErr.CR_Msg(13, 64, "Crítica")
                    txCentroCusto.SetFocus()
                    Exit Sub
                End If

                If Trim(txCodLinha.Text) = "" Then
                    oErr.CR_Msg(13, 64, "Crítica")
                    txCodLinha.SetFocus()
                    Exit Sub
                End If

                If Trim(txProjeto.Text) = "" Then
                    oErr.CR_Msg(13, 64, "Crítica")
                    txProjeto.SetFocus()
                    Exit Sub
                End If

                With oLinNeg
                    ' Every column is part of the key, so an edit writes the new row and then
                    ' deletes the one sBuscaDados opened (still held by oLinNeg until now).
                    Dim lsEditada() As String = {.CodLotacao, .CodCentroCusto, .CodLinha, .CodProjeto}
                    .CodEmpCCusto = P_EmpCCusto
                    .CodEmpLotac = P_EmpLotac
                    .CodEmpLinha = P_EmpCCusto
                    .CodEmpProj = HSIS.CodEmpresa
                    .CodLotacao = txLotacao.Text
                    .CodCentroCusto = txCentroCusto.Text
                    .CodLinha = txCodLinha.Text
                    .CodProjeto = txProjeto.Text
                    ' In edit mode the new row is written first. When that returns 0, the old keys
                    ' saved above are restored and that row is deleted, so the Retorno tested
                    ' below comes from Exclui, not Salva.
                    .Salva(liModoEdicao)
                    If .Retorno = 0 And liModoEdicao = 0 Then
                        .CodLotacao = lsEditada(0) : .CodCentroCusto = lsEditada(1) : .CodLinha = lsEditada(2) : .CodProjeto = lsEditada(3)
                        .Exclui()
                    End If
                    ' Codes above 2 are shown as messages. 1 and 2 end the save silently, with the
                    ' text boxes left as typed.
                    If .Retorno > 2 Then
                        oErr.CR_Msg(.Retorno, 16, "Salva")
                    ElseIf .Retorno = 0 Then
                        ' The audit text records the four new codes and whether the row was
                        ' included or edited.
                        oAudit.CR_Registra("Lotação/C.Custo/Linha Negócio/Projeto/" & If(liModoEdicao = 1, "Inclui/", "Edita/") & "Cód.:" & txLotacao.Text & "/" & txCentroCusto.Text & "/" & txCodLinha.Text & "/" & txProjeto.Text)
                        CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.cadfechar)
                        ' This click runs only when the save returned 0.
                        CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.cadIncluir)
                    End If
                End With


            Case "CANCELA"

                ' Returns to the list tab and disables the detail tab until the next include or
                ' edit.
                SSTab1.Tab = 0
                SSTab1.TabCaption(1) = "..."
                SSTab1.TabEnabled(1) = False

                txLotacao.Text = ""
                txCodLinha.Text = ""
                txCentroCusto.Text = ""
                txProjeto.Text = ""

                lblLotacao.Caption = ""
                lblCC.Caption = ""
                lblLN.Caption = ""
                lblProj.Caption = ""

                ' Resets the mode and reloads the grid, so it shows any row just saved or deleted.
                liModoEdicao = 0
                smostragrid()
                CRTBAR1.CR_SetBarra("1222201")

            Case "IMPRIME"

                My.Forms.f77RelLinhNegProj.Show(0, Nothing)

        End Select

' Both the normal path and the error path pass here to restore the pointer.
trata_erro0:

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

trata_erro:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)

        Resume trata_erro0

    End Sub

    ''' <summary>
    ''' Sets up privileges, toolbar, grid header and the database link of oLinNeg, then fills the
    ''' grid. The link must be set before smostragrid calls MontaSet.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load

        Call setaHelpContextID(Me)

        lsUsrPrivInd = P_CAD.P_Priv.CadLotac

        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("1222201")

        Me.Left = 45
        Me.Top = 45

        SSTab1.Tab = 0
        Me.Icon = FMDI.Icon

        oLinNeg.BDConexao = HSIS.BDConexao
        oLinNeg.BDClasse = HSIS.BDClasse

        grCot.Cols = 4
        ' The row count comes from the grid height in twips: a height of 4830 divided by 230 gives
        ' 21 rows.
        grCot.Rows = grCot.Height / 230   '21 linhas na grid

        grCot.FixedAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
        grCot.FixedAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
        grCot.FixedAlignment(2) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
        grCot.FixedAlignment(3) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom

        grCot.ColWidth(0) = 2020
        grCot.ColWidth(1) = 2020
        grCot.ColWidth(2) = 2020
        grCot.ColWidth(3) = 2020

        ' Row 0 is the fixed header; smostragrid writes data from row 1.
        grCot.Row = 0
        grCot.Col = 0
        grCot.Text = "Lotação"
        grCot.Col = 1
        grCot.Text = "Centro Custo"
        grCot.Col = 2
        grCot.Text = "Linha Negócio"
        grCot.Col = 3
        grCot.Text = "Projeto"

        smostragrid()
    End Sub


    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        On Error Resume Next

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub

    ''' <summary>
    ''' Does nothing on a blank row. Otherwise the lotação must be copied first, because its Change
    ''' handler clears the cost centre, which is then filled from column 1.
    ''' </summary>
    Private Sub grCot_Click() Handles grCot.Click

        With grCot
            .Col = 0

            'se a coluna estiver zerada nada faz
            If .Text = "" Then

            Else

                txLotacao.Text = .Text
                ' Each description is looked up with the same company code used for that column's
                ' key when saving.
                lblLotacao.Caption = oModObj.CR_fGetNomeLotacao(P_EmpLotac, .Text)

                .Col = 1
                txCentroCusto.Text = .Text
                lblCC.Caption = oModObj.CR_fGetNomeCCusto(P_EmpCCusto, .Text)

                .Col = 2
                txCodLinha.Text = .Text
                lblLN.Caption = oModObj.CR_f77GetNomeLinhaNeg(P_EmpCCusto, .Text)

                .Col = 3
                txProjeto.Text = .Text
                lblProj.Caption = oModObj.CR_f77GetNomeProjetoLinhaNeg(HSIS.CodEmpresa, .Text)

                ' Extends the selection to the last column, so the whole row shows as selected.
                .ColSel = .Cols - 1

                ' Set after the text boxes, so it replaces the layout their Change handlers
                ' applied.
                CRTBAR1.CR_SetBarra("2112101")

            End If
        End With

    End Sub

    ''' <summary>
    ''' Copies the row the same way as grCot_Click. A blank row clicks the close button; a filled
    ''' one clicks the detail button.
    ''' </summary>
    Private Sub grCot_DblClick() Handles grCot.DblClick

        With grCot
            .Col = 0
            If .Text = "" Then
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.cadfechar)
            Else
                txLotacao.Text = .Text
                lblLotacao.Caption = oModObj.CR_fGetNomeLotacao(P_EmpLotac, .Text)

                .Col = 1
                txCentroCusto.Text = .Text
                lblCC.Caption = oModObj.CR_fGetNomeCCusto(P_EmpCCusto, .Text)

                .Col = 2
                txCodLinha.Text = .Text
                lblLN.Caption = oModObj.CR_f77GetNomeLinhaNeg(P_EmpCCusto, .Text)

                .Col = 3
                txProjeto.Text = .Text
                lblProj.Caption = oModObj.CR_f77GetNomeProjetoLinhaNeg(HSIS.CodEmpresa, .Text)

                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.cadDetalhe)
            End If
        End With

    End Sub

    ''' <summary>
    ''' Refills the grid with every row. MontaSet with TotalSet True opens the full set, and
    ''' LeProximo advances it until Retorno is nonzero.
    ''' </summary>
    Private Sub smostragrid()

        On Error GoTo trata_erro

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        Dim li_i As Short

        With grCot

            ' Setting Rows to 1 drops all old data rows before the grid is resized to its visible
            ' height.
            .Rows = 1
            ' A height of 4935 twips gives 21 rows here: the header plus 20 data rows.
            .Rows = .Height / 235   '21 linhas na grid

            With oLinNeg

                .CodEmpCCusto = P_EmpCCusto
                .CodEmpLotac = P_EmpLotac
                .CodEmpLinha = P_EmpCCusto
                .CodEmpProj = HSIS.CodEmpresa
                .TotalSet = True
                Call .MontaSet()

                ' A nonzero first Retorno leaves the grid with only blank data rows and skips the
                ' loop.
                If .Retorno <> 0 Then
                    GoTo trata_erro0
                End If

                li_i = 1
                Do While .Retorno = 0

                    grCot.Row = li_i

                    grCot.Col = 0
                    grCot.Text = .CodLotacao
                    grCot.ColAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftTop

                    grCot.Col = 1
                    grCot.Text = .CodCentroCusto
                    grCot.ColAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftTop

                    grCot.Col = 2
                    grCot.Text = .CodLinha
                    grCot.ColAlignment(2) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftTop

                    grCot.Col = 3
                    grCot.Text = .CodProjeto
                    grCot.ColAlignment(3) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftTop

                    li_i = li_i + 1

                    ' Keeps one spare row. With 21 rows, li_i is 21 after row 20 is written, which
                    ' is above 20, so Rows becomes 22 before row 21 is filled.
                    If li_i > grCot.Rows - 1 Then grCot.Rows = li_i + 1

                    .LeProximo()

                    ' Lets the form repaint and handle events while a long set is read.
                    VBLibrary.VB6Methods.DoEvents6()

                Loop

            End With

        End With

trata_erro0:

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

trata_erro:
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Exibição da Tela")
        Resume trata_erro0


    End Sub

    ''' <summary>
    ''' Reads the single row whose keys are in the text boxes, using TotalSet False, and leaves that
    ''' row and its keys in oLinNeg. Codes above 2 show a message; other results change nothing on
    ''' screen.
    ''' </summary>
    Private Sub sBuscaDados()

        On Error GoTo trata_erro

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        ' Reset at trata_erro0, which both the normal path and the error path reach.
        lfLoading = True

        With oLinNeg
            .CodEmpCCusto = P_EmpCCusto
            .CodEmpLotac = P_EmpLotac
            .CodEmpLinha = P_EmpCCusto
            .CodEmpProj = HSIS.CodEmpresa
            .CodLotacao = txLotacao.Text
            .CodCentroCusto = txCentroCusto.Text
            .CodLinha = txCodLinha.Text
            .CodProjeto = txProjeto.Text
            .TotalSet = False
            Call .MontaSet()

            If .Retorno > 2 Then
                oErr.CR_Msg(.Retorno, 16, "Salva")
            ElseIf .Retorno = 0 Then
            End If
        End With

trata_erro0:

        lfLoading = False

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

trata_erro:
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Exibição da Tela")

        Resume trata_erro0


    End Sub

    ''' <summary>
    ''' Receives the pick-list choice, where Indice is the value cmdPLst_Click stored. When Status
    ''' is False nothing is filled and only the pointer is reset.
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change

        Dim lsSQL As String = ""
        Dim RsLot As ADODB.Recordset
        Dim iCont As Short

        If Status = True Then

            Select Case Indice

                Case 0

                    txCentroCusto.Text = PL1.Retorno1
                    lblCC.Caption = PL1.Retorno2

                Case 1

                    txCodLinha.Text = PL1.Retorno1
                    lblLN.Caption = PL1.Retorno2
                    ' After a business line is chosen, the project list opens at once to continue
                    ' the inclusion chain.
                    cmdPLst_Click(2)

                Case 2

                    txProjeto.Text = PL1.Retorno1
                    lblProj.Caption = PL1.Retorno2

                Case 3

                    ' Setting the lotação fires its Change handler, which clears the cost centre
                    ' before the query below refills it.
                    txLotacao.Text = PL1.Retorno1
                    lblLotacao.Caption = PL1.Retorno2

                    ' Uses the same mapping filter as the cost-centre pick list, but runs it
                    ' directly to count the cost centres mapped to this lotação.
                    lsSQL = "Select mapCodCentroCusto, ccuDenominacao from MAPA_CUSTO, CENTRO_CUSTO Where mapCodCentroCusto = ccuCodCentroCusto "
                    lsSQL += " and mapCodEmpresa ='" & Replace(P_EmpLotac, "'", "''") & "'"
                    lsSQL += " and ccuCodEmpresa ='" & Replace(P_EmpCCusto, "'", "''") & "'"
                    lsSQL += " and mapCodlotacao='" & Replace(txLotacao.Text, "'", "''") & "'"

                    RsLot = HSIS.BDConexao.Execute(lsSQL, , 0)

                    ' iCont ends one above the number of rows read: no rows leave 1, one row
                    ' leaves 2, and two or more leave 3 or higher.
                    iCont = 1

                    If RsLot.EOF = False Then

                        Do While RsLot.EOF = False

                            ' The first row fills the cost centre and any later row clears it, so
                            ' a lotação with several cost centres leaves the field empty.
                            If iCont = 1 Then

                                txCentroCusto.Text = RsLot.Fields("mapCodCentroCusto").Value
                                lblCC.Caption = RsLot.Fields("ccuDenominacao").Value

                            ElseIf iCont > 1 Then

                                txCentroCusto.Text = ""
                                lblCC.Caption = ""

                            End If

                            iCont = iCont + 1
                            RsLot.MoveNext()
                        Loop

                    End If

                    RsLot.Close()

                    ' Only a single mapped cost centre moves straight on to the business-line
                    ' list; otherwise the chain stops here.
                    If iCont = 2 Then
                        cmdPLst_Click(1)
                    End If

            End Select

        End If

        ' Resets the hourglass that cmdPLst_Click set.
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub

    ''' <summary>
    ''' Shows pick-list errors and resets the pointer that cmdPLst_Click set.
    ''' </summary>
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError

        oErr.CR_ExibeErros(CodErro, Descricao, 16, "Picklist", 0)

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub

    Private Sub txCentroCusto_Change() Handles txCentroCusto.Change
        ' A change to any code resets the toolbar, unless lfLoading is set.
        If lfLoading = 0 Then CRTBAR1.CR_SetBarra("2221100")
    End Sub

    Private Sub txCodLinha_Change() Handles txCodLinha.Change
        If lfLoading = 0 Then CRTBAR1.CR_SetBarra("2221100")
    End Sub

    ''' <summary>
    ''' A new lotação may map to other cost centres, so the cost centre and its name are cleared.
    ''' </summary>
    Private Sub txLotacao_Change() Handles txLotacao.Change
        If lfLoading = 0 Then
            CRTBAR1.CR_SetBarra("2221100")
            txCentroCusto.Text = ""
            lblCC.Caption = ""

        End If
    End Sub

    Private Sub txProjeto_Change() Handles txProjeto.Change
        If lfLoading = 0 Then CRTBAR1.CR_SetBarra("2221100")
    End Sub

End Class
