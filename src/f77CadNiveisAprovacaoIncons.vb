' Shows the pending approval items that the status object's search for dismissed people returns,
' one per grid row, and lets the user mark rows and then either move them to a new approver or
' delete them. Form_Load wires the status object to the database, sets up the person selector
' CRMATR1, builds the grid and fills it. Clicks on the grid and on the mark/unmark buttons toggle
' the picture in column 6 and recompute mPossuiSelecionados. The toolbar state is derived from
' that flag and from mCodPessoa, the approver chosen in CRMATR1. The save and delete actions go
' through sGravaAlteracoes and then reload the grid.
Imports VBLibrary

Friend Class f77CadNiveisAprovacaoIncons

    ''' <summary>
    ''' Chooses what sGravaAlteracoes does with each marked row: reassign its approver (0) or delete
    ''' the pending item (1).
    ''' </summary>
    Public Enum TD_TipoOp
        td0Atualiza = 0
        td1Exclui = 1
    End Enum

    ''' <summary>
    ''' Replaced by a new instance in Form_Load before it is configured, so this initial instance is
    ''' never used for printing.
    ''' </summary>
    Private Report1 As New CRRelMgr80.CRGerenciadorRelatorios
    ' ROTINAS GERAIS
    Private oWebAprov As New o77WebAprovacao
    ''' <summary>
    ''' Shared by loading and saving: sCarregaGrid reads records through it, and sGravaAlteracoes
    ''' reuses its properties as the key of each marked row.
    ''' </summary>
    Private oWebAprovStatus As New o77WebAprovacaoStatus
    Private liModoEdicao As Short
    ''' <summary>
    ''' True only while sCarregaGrid is filling the grid.
    ''' </summary>
    Private lfLoading As Boolean
    Private lsUsrPrivInd As String = ""
    ''' <summary>
    ''' Person chosen in CRMATR1 as the new approver; 0 means none, and SALVA refuses to run while
    ''' it is not above 0.
    ''' </summary>
    Private mCodPessoa As Integer
    ''' <summary>
    ''' Row the user clicked, kept so the row cursor can be put back after grGrid_Click scans every
    ''' row.
    ''' </summary>
    Private mLinhaSel As Short
    ''' <summary>
    ''' True when at least one data row carries the picOK picture in column 6; it drives the third
    ''' toolbar digit.
    ''' </summary>
    Private mPossuiSelecionados As Boolean


    Private Sub CRMATR1_Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal Onde As String, ByVal Tipo As Short) Handles CRMATR1.Erro

        '--------------------------------------------------------------------
        ' DETECTA QUALQUER ERRO DO CRMATR
        '   E APRESENTA OS DADOS NO TRATADOR DE ERROS GERAL
        '--------------------------------------------------------------------

        Dim RetFunc As Short

        RetFunc = CR77Lib.oErr.CR_ExibeErros(CodErro, Descricao, 16, Onde, Tipo)
    End Sub


    Private Sub CRMATR1_Resposta(ByVal Status As Boolean) Handles CRMATR1.Resposta

        '--------------------------------------------------------------------
        ' DETECTA QUALQUER MUDANCA DE STATUS NO CONTROLE DE MATRICULAS
        '--------------------------------------------------------------------

        If Status Then
            ' A successful selection keeps the chosen person's code as the candidate approver.
            mCodPessoa = Me.CRMATR1.CR_oCodPessoa
        Else
            ' A failed selection clears the code and reinitialises the control, so a stale person
            ' can't be saved as approver.
            mCodPessoa = 0
            CRMATR1.CR_Inicializa()
        End If
        ' Builds the seven-character toolbar state. The third digit is 1 when rows are marked,
        ' otherwise 2. The fourth digit is 1 only when rows are marked and an approver is chosen.
        ' For example, marked rows with person 57 give "0011000", and marked rows with no person
        ' give "0012000". Nothing marked gives "0022000", the same string used at load and cancel.
        CRTBAR1.CR_SetBarra(String.Format("00{0}{1}000", If(mPossuiSelecionados, 1, 2), If((mCodPessoa > 0) And mPossuiSelecionados, 1, 2)))
    End Sub

    Private Sub CRTBAR1_Clicado(ByVal Button As VB6Button) Handles CRTBAR1.Clicado

        '------------------------------------------------------------------------
        ' BOTÕES GENÉRICOS CHAMAM AS ROTINAS DO CRBASE
        '------------------------------------------------------------------------

        On Error GoTo ErrP

        Select Case Button.Key

            Case "SAI"

                ''   Sai da tela chamando o Unload
                VB6Methods.Unload6(Me)
                Exit Sub

            ' Only clears the report filter and logs the report manager on with the current
            ' connection's data source and credentials; this branch starts no report.
            Case "IMPRIME"

                Report1.SelectionFormula = ""
                Report1.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)

            Case "SALVA"
                ' Reassignment needs a target approver, so the grid is left untouched until one is
                ' chosen in CRMATR1.
                If mCodPessoa <= 0 Then
                    System.Windows.Forms.MessageBox.Show("Um novo aprovador precisa ser selecionado!", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                Else
                    ' Writes first and then reloads, so rows whose status changed are re-read from
                    ' the database rather than left marked on screen.
                    Call sGravaAlteracoes(TD_TipoOp.td0Atualiza)
                    Call sCarregaGrid()
                    CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBSalva)
                End If

            Case "EXCLUI"
                ' Deletion does not check mCodPessoa; it needs only the marked rows and the user's
                ' Yes.
                If (System.Windows.Forms.MessageBox.Show("Deseja realmente excluir a(s) pendência(s) selecionada(s)? Esse procedimento elimina a solicitação por completa das pendências!", "Aviso", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes) Then
                    Call sGravaAlteracoes(TD_TipoOp.td1Exclui)
                    Call sCarregaGrid()
                    CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBSalva)
                Else
                    'Não faz nada
                End If


            Case "CANCELA"
                ' Clears the person selector and puts the toolbar back to the nothing-selected
                ' state; the grid's marks are left as they are.
                CRMATR1.CR_Reset()
                CRTBAR1.CR_SetBarra("0022000")
        End Select
ExitP:
        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
' Any error in a toolbar action goes to the general error display, and Resume ExitP then restores
' the mouse pointer.
ErrP:
        Dim I As Short
        I = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume ExitP
        Resume
    End Sub

    ''' <summary>
    ''' Walks every grid row after the header. It skips rows with an empty column 0, which are the
    ''' blank padding rows added by sCarregaGrid. It also skips rows whose column 6 picture is not
    ''' the same object as picOK.Picture. For each marked row it loads the hidden key columns into
    ''' oWebAprovStatus, then either saves the new approver or deletes the status row and any
    ''' orphaned request rows. Nothing runs inside a transaction here, so rows already processed
    ''' stay written if a later row raises an error.
    ''' </summary>
    Private Sub sGravaAlteracoes(ByVal pTipoOperacao As TD_TipoOp)
        Dim lsSql As String = ""
        Dim lsTabelaExclusao As String = ""
        Dim lsNomeCampoChaveTabelaExclusao As String = ""

        ' Set once before the loop because every marked row gets the same new approver.
        oWebAprovStatus.CodPessoaAprov = mCodPessoa

        For k As Short = 1 To CShort(grGrid.Rows - 1)
            With grGrid
                .Row = k
                .Col = 0
                If .Text <> "" Then
                    .Col = 6
                    ' Tests by reference with Is, so only the exact picture object assigned from
                    ' picOK counts as a mark.
                    If grGrid.CellPicture Is picOK.Picture Then
                        .Col = 7         'Rotina
                        ' Columns 7 to 10 are zero-width columns filled by sCarregaGrid, so these
                        ' conversions read back the keys stored for the row.
                        oWebAprovStatus.Rotina = CShort(grGrid.Text)
                        .Col = 3         'Nivel pendência(para não perder o max)
                        oWebAprovStatus.Nivel = CShort(grGrid.Text)
                        .Col = 8         'CodPessoaRequis
                        oWebAprovStatus.CodPessoaRequis = CInt(grGrid.Text)
                        .Col = 9         'CodPessoaRequisitado
                        oWebAprovStatus.CodPessoaRequisitado = CInt(grGrid.Text)
                        .Col = 10        'NroReq
                        oWebAprovStatus.NroReq = CInt(grGrid.Text)


                        If pTipoOperacao = TD_TipoOp.td0Atualiza Then
                            oWebAprovStatus.SalvaNovoAprovador()
                        Else

                            ' Reset for each marked row so that a key column set by an earlier
                            ' row's routine (for example prfCodPessoa) does not carry over;
                            ' routines without their own key name use CodPessoa.
                            lsNomeCampoChaveTabelaExclusao = "CodPessoa"

                            ' Maps the routine number to the table that holds its requests and to
                            ' that table's person key column. Routine 22 and any unlisted number
                            ' leave the table empty, so only the status row is removed for them.
                            Select Case oWebAprovStatus.Rotina
                                Case 1          'DADO PESSOAL
                                    lsTabelaExclusao = "WEB_PESSOA_DADO"
                                Case 2          'ENDERECO
                                    lsTabelaExclusao = "WEB_PESSOA_ENDERECO"
                                Case 3          'FOTO E ASSINATURA
                                    lsTabelaExclusao = "WEB_PESSOA_FOTO1"
                                Case 4          'CURSO
                                    lsTabelaExclusao = "WEB_CRL_CURSO"
                                Case 5          'FORMACAO ESCOLAR
                                    lsTabelaExclusao = "WEB_CRL_FORMACAO_ESCOLAR"
                                Case 6          'EXPERIENCIA PROFISSIONAL
                                    lsTabelaExclusao = "WEB_CRL_EXPERIENCIA"
                                Case 7          'HISTORICO PROFISSIONAL
                                    lsTabelaExclusao = "WEB_CST_CRL_HIST_PROFISSIONAL"
                                Case 8          'DIVULGAÇÕES TEC E CIENT
                                    lsTabelaExclusao = "WEB_CST_DIVULGACOES_TEC"
                                Case 9          'OUTRAS EXPERIENCIAS
                                    lsTabelaExclusao = "WEB_CRL_OUTRA_EXPERIENCIA"
                                Case 10         'IDIOMAS
                                    lsTabelaExclusao = "WEB_CST_IDIOMAS"
                                Case 11         'FÉRIAS
                                    lsTabelaExclusao = "WEB_PROGRAMACAO_FERIAS"
                                    lsNomeCampoChaveTabelaExclusao = "prfCodPessoa"
                                Case 12         'MOVIMENTACAO DE PESSOAL
                                    lsTabelaExclusao = "WEB_CES_QL_REQUISICAO_PESSOAL"
                                    lsNomeCampoChaveTabelaExclusao = "CodRequisitante"
                                Case 13         'Incentivos
                                    lsTabelaExclusao = "WEB_PES_SOLICITACAO_MOVIMENTO"
                                    lsNomeCampoChaveTabelaExclusao = "CodSolicitante"
                                Case 14         'DESLIGAMENTO
                                    lsTabelaExclusao = "WEB_REM_SOLICITACAO_RESCISAO"
                                    lsNomeCampoChaveTabelaExclusao = "CodSolicitante"
                                Case 15         'PREV. MOVIMENTAÇÃO DE PESSOAL
                                    lsTabelaExclusao = "WEB_CES_QL_VAGA"
                                    lsNomeCampoChaveTabelaExclusao = "CodRequisitante"
                                Case 16         'ALTERACAO DE SALARIO
                                    lsTabelaExclusao = "WEB_SOLIC_ALTERACAO_SALARIO"
                                    lsNomeCampoChaveTabelaExclusao = "sasCodRequisitante"
                                Case 17         'ALTERACAO DE HORARIO
                                    lsTabelaExclusao = "WEB_SOLIC_ALTERACAO_HORARIO"
                                    lsNomeCampoChaveTabelaExclusao = "sahCodPes"
                                Case 18         'HABILIDADES
                                    lsTabelaExclusao = "WEB_ADC_COMPETENCIA_ITEM"
                                    lsNomeCampoChaveTabelaExclusao = "CodRequisitante"
                                Case 19         'SOLICITACAO DE ADIANTAMENTO DE 13o SALARIO
                                    lsTabelaExclusao = "WEB_REM_SOLICITACAO_ADTO13"
                                    lsNomeCampoChaveTabelaExclusao = "CodSolicitante"
                                Case 20         'SOLICITACAO DE DEPENDENTE DO IRPF
                                    lsTabelaExclusao = "WEB_SOLICITACAO_DEPEND"
                                    lsNomeCampoChaveTabelaExclusao = "CodSolicitante"
                                Case 21         'SOLICITACAO DE BENEFICIO
                                    lsTabelaExclusao = "WEB_SOLICITACAO_BENEF"
                                    lsNomeCampoChaveTabelaExclusao = "CodSolicitante"
                                Case 22         'BANCO DE TALENTOS --> NÃO ABORDADO PARA EXLCUSÃO 
                                    lsTabelaExclusao = ""
                                Case 23         'ESTADO-CIVIL
                                    lsTabelaExclusao = "WEB_PESSOA_ESTCIVIL"
                                Case 24         'AJUSTE DO IMAGEM DO PONTO
                                    lsTabelaExclusao = "WEB_CPA_IMAGEM_PONTO"
                                Case Else
                                    lsTabelaExclusao = ""
                            End Select

                            ' Removes exactly the status row identified by the four keys; the
                            ' values are inserted as plain numbers into the SQL text.
                            lsSql = " DELETE FROM WEB_APROVACAO_STATUS W1 "
                            lsSql &= String.Format(" WHERE W1.ROTINA = {0} AND W1.CODPESSOAREQUIS = {1} ", oWebAprovStatus.Rotina, oWebAprovStatus.CodPessoaRequis)
                            lsSql &= String.Format(" AND W1.CODPESSOAREQUISITADO = {0} AND W1.NROREQ = {1}", oWebAprovStatus.CodPessoaRequisitado, oWebAprovStatus.NroReq)

                            CR77LibLogin.HSIS.BDConexao.Execute(lsSql)

                            'Verifica se a pendencia apontava para uma solicitação ja concluida pelo pessoal
                            If lsTabelaExclusao.Trim <> "" Then
                                lsSql = String.Format(" DELETE FROM {0} WTAUX ", lsTabelaExclusao)
                                lsSql &= String.Format(" WHERE NOT EXISTS (SELECT 1 FROM WEB_APROVACAO_STATUS W1 WHERE W1.CODPESSOAREQUISITADO = WTAUX.{0} AND W1.Rotina = {1}) ", lsNomeCampoChaveTabelaExclusao, oWebAprovStatus.Rotina)

                                CR77LibLogin.HSIS.BDConexao.Execute(lsSql)
                            End If

                        End If
                    End If
                End If
            End With
        Next

    End Sub

    Private Sub Form_Load() Handles MyBase.Load

        '------------------------------------------------------------------------
        ' CARREGA CONFIGURACOES INICIAIS DA TELA
        '------------------------------------------------------------------------

        CR77Lib.setaHelpContextID(Me)

        On Error GoTo ErrP

        Me.Icon = CR77LibView.FMDI.Icon

        Me.Left = 45
        Me.Top = 45

        ' A fresh report manager is created here and given preview dimensions based on the form's
        ' caption.
        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        CR77LibRelats.CR_s77SetRPreviewDim(Report1, Me.Caption)

        ' The status object must have the connection and database type before sCarregaGrid issues
        ' its first search.
        With oWebAprovStatus
            .BD = CR77LibLogin.HSIS.BDConexao
            .TipoBanco = CR77LibLogin.HSIS.BDClasse
        End With

        With CRLibMatric.MATRIC
            ' Configures the shared selector settings before CR_fStartMATRIC starts CRMATR1; the
            ' Boolean result is not checked.
            .Candidato = CShort(If(CR77LibLogin.HSIS.IndCandidato, 1, 0))
            .Cadastro = CRSelMat80.crEnumTipoCadastro.crEnumTCadTodos
            .Pessoa = CRSelMat80.crEnumTipoPessoa.crEnumTPesNaoDefinido
            .Situacao = CRSelMat80.crEnumUltimaSituacao.crEnumUSitNaoDefinido
            .PermiteSelecao = True
        End With
        Dim lfReturn As Boolean = CRLibMatric.CR_fStartMATRIC(CRMATR1)

        ' Starts in the nothing-selected state, the same string as when no rows are marked.
        CRTBAR1.CR_SetBarra("0022000")

        ' sMontaGrid must run first, because it creates the 11 columns that sCarregaGrid writes
        ' to, including hidden columns 7 to 10.
        Call sMontaGrid()
        Call sCarregaGrid()

        Exit Sub
ErrP:
        CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Carrega Inconsistências do Fluxo")

        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
        Resume
    End Sub

    Private Sub sCarregaGrid()

        On Error GoTo hERR

        MousePointer = VBRUN.MousePointerConstants.vbHourglass
        lfLoading = True
        With grGrid
            ' Setting Rows to 1 drops every data row and all marks, keeping only the header. The
            ' grid is then padded with blank rows to fill its height. For example, a height of
            ' 2400 gives CInt(10.43) = 10 rows, meaning the header plus 9 blank rows. Those blank
            ' rows have an empty column 0, which is what the other loops stop on.
            .Rows = 1
            .Rows = CInt(.Height / 230)
        End With

        Dim ContGrid As Short

        ContGrid = 0

        'CARREGA PENDÊNCIAS DE APROVAÇÃO PARA DESLIGADOS
        mPossuiSelecionados = False

        oWebAprovStatus.BuscaPendenciasAprovDemitidos()

        ' The search leaves Retorno at 0 while a current record exists; LeProximo2 at the end of
        ' the loop advances it, and any nonzero value ends the loop.
        While oWebAprovStatus.Retorno = 0
            ContGrid += 1
            With grGrid
                ' Grows the grid when there are more records than pre-filled rows; with 9 padding
                ' rows, the 10th record raises Rows to 11.
                If ContGrid > .Rows - 1 Then .Rows = ContGrid + 1
                .Row = ContGrid
                .Col = 0
                .Text = oWebAprovStatus.Rotina & " - " & CR77Lib.fGetDescRotina(oWebAprovStatus.Rotina)
                .Col = 1
                .Text = If(oWebAprovStatus.DescPessoaRequisitante, "")
                .Col = 2
                ' Routines 12 and 15 show the requested code as a requisition or vacancy number.
                ' Because those cases are handled first, the inline If in Case Else always picks
                ' the requested person's description.
                Select Case oWebAprovStatus.Rotina
                    Case 12
                        .Text = "Req.: " & oWebAprovStatus.CodPessoaRequisitado
                    Case 15
                        .Text = "Vaga: " & oWebAprovStatus.CodPessoaRequisitado
                    Case Else
                        .Text = "" & If((oWebAprovStatus.Rotina = 12) Or (oWebAprovStatus.Rotina = 15), oWebAprovStatus.CodPessoaRequisitado, oWebAprovStatus.DescPessoaRequisitada)
                End Select
                .Col = 3
                .Text = "" & oWebAprovStatus.Nivel
                .Col = 4
                .Text = If(oWebAprovStatus.DataEnvio, "")
                .Col = 5
                .Text = If(oWebAprovStatus.DescPessoaAprov, "")
                .Col = 6
                ' Each loaded row starts unmarked.
                .CellPicture = VB6Methods.LoadPicture6(Nothing, Nothing, Nothing, Nothing, Nothing)
                .Col = 7
                ' Hidden key columns that sGravaAlteracoes converts back to numbers; column 3
                ' (level) is read back too.
                .Text = "" & oWebAprovStatus.Rotina
                .Col = 8
                .Text = "" & oWebAprovStatus.CodPessoaRequis
                .Col = 9
                .Text = "" & oWebAprovStatus.CodPessoaRequisitado
                .Col = 10
                .Text = "" & oWebAprovStatus.NroReq
            End With

            ' Lets the form repaint and process events between records during a long load.
            VB6Methods.DoEvents6()

            oWebAprovStatus.LeProximo2()
        End While

ExitP:
        lfLoading = False
        MousePointer = VBRUN.MousePointerConstants.vbDefault

        Exit Sub
hERR:
        ' Any load error is shown, and then ExitP clears lfLoading and restores the mouse pointer.
        CR77Lib.CR_s77ExibeMsg(Err, "Carga da Tela")
        Resume ExitP

    End Sub

    Private Sub sMontaGrid()
        '-----------------------------------------------------------------
        ' **MONTA GRID DE CONSULTA
        '-----------------------------------------------------------------
        With grGrid
            ' Row 0 is the header. Widths are in twips, and columns 7 to 10 get width 0 so they
            ' hold the row keys without being visible.
            .Cols = 11
            .Row = 0
            .Col = 0
            .ColAlignment(0) = MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
            .ColWidth(0) = 2500
            .Text = "Rotina"

            .Col = 1
            .ColAlignment(1) = MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
            .ColWidth(1) = 3200
            .Text = "Requisitante"

            .Col = 2
            .ColAlignment(2) = MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
            .ColWidth(2) = 3200
            .Text = "Para"

            .Col = 3
            .ColAlignment(3) = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
            .ColWidth(3) = 700
            .Text = "Nível"

            .Col = 4
            .ColAlignment(4) = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
            .ColWidth(4) = 1000
            .Text = "Data Envio"

            .Col = 5
            .ColAlignment(5) = MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
            .ColWidth(5) = 3200
            .Text = "Aprovador atual"

            .Col = 6
            .ColAlignment(6) = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
            .ColWidth(6) = 500
            .Text = "X"

            .Col = 7
            .ColWidth(7) = 0

            .Col = 8
            .ColWidth(8) = 0

            .Col = 9
            .ColWidth(9) = 0

            .Col = 10
            .ColWidth(10) = 0
        End With
    End Sub

    ''' <summary>
    ''' Toggles the mark in column 6 of the clicked row. Col is forced to 6, so this happens
    ''' whatever column was clicked, as long as column 0 of that row is not empty. It then rescans
    ''' the rows to recompute mPossuiSelecionados and the toolbar state.
    ''' </summary>
    Private Sub grGrid_Click() Handles grGrid.Click

        '-----------------------------------------------------------------
        ' CLICOU NO GRID  -  se na col 6, e a linha nao for vazia... 
        '                    MARCA com Xis o GRID
        '-----------------------------------------------------------------

        mLinhaSel = grGrid.Row

        With grGrid
            .Col = 0
            If .Text <> "" Then
                .Col = 6
                If .CellPicture Is picOK.Picture Then
                    grGrid.CellPicture = VB6Methods.LoadPicture6(Nothing, Nothing, Nothing, Nothing, Nothing)
                Else
                    grGrid.CellPicture = picOK.Picture
                End If

                mPossuiSelecionados = False
                ' The scan stops at the first blank row, so only loaded rows are counted. It moves
                ' the grid cursor, which is why mLinhaSel is restored afterwards.
                For k As Short = 1 To CShort(grGrid.Rows - 1)
                    With grGrid
                        .Row = k
                        .Col = 0
                        If .Text = "" Then
                            Exit For
                        End If
                        .Col = 6
                        If .CellPicture Is picOK.Picture Then mPossuiSelecionados = True
                    End With
                Next
                grGrid.Row = mLinhaSel

                ' Same toolbar rule as in CRMATR1_Resposta.
                CRTBAR1.CR_SetBarra(String.Format("00{0}{1}000", If(mPossuiSelecionados, 1, 2), If((mCodPessoa > 0) And mPossuiSelecionados, 1, 2)))
            End If
        End With
    End Sub

    ''' <summary>
    ''' Marks every loaded row up to the first blank one. The flag is only set inside the loop, so
    ''' on an empty grid it keeps its previous value.
    ''' </summary>
    Private Sub cmdMarcaTodos_Click() Handles cmdMarcaTodos.Click

        For k As Short = 1 To CShort(grGrid.Rows - 1)
            With grGrid
                .Row = k
                .Col = 0
                If .Text = "" Then Exit For
                .Col = 6
                .CellPicture = picOK.Picture
                mPossuiSelecionados = True
            End With
        Next

        CRTBAR1.CR_SetBarra(String.Format("00{0}{1}000", If(mPossuiSelecionados, 1, 2), If((mCodPessoa > 0) And mPossuiSelecionados, 1, 2)))
    End Sub

    ''' <summary>
    ''' Clears all marks and sets the toolbar directly to the nothing-selected string, without
    ''' consulting mCodPessoa.
    ''' </summary>
    Private Sub cmdDesmarcaTodos_Click() Handles cmdDesmarcaTodos.Click

        For k As Short = 1 To CShort(grGrid.Rows - 1)
            With grGrid
                .Row = k
                .Col = 0
                If .Text = "" Then Exit For
                .Col = 6
                .CellPicture = VB6Methods.LoadPicture6(Nothing, Nothing, Nothing, Nothing, Nothing)
            End With
        Next
        mPossuiSelecionados = False
        CRTBAR1.CR_SetBarra("0022000")
    End Sub
End Class
