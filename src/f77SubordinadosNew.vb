' Shows a supervisor's subordinates in a grid and lets the user reassign them. Exibe or the Load
' event runs Form_Load, which points the three helper objects at the shared connection and fills
' the company, branch, person-type and lotação lists. sBuscaSubordinados then fills grSubordinados
' and puts a picOk mark on each row whose supervisor is mCodPessoa. Grid clicks toggle those marks
' and flag the row in vSubAlterados, whose index is the grid row number. Saving sends the flagged
' or marked rows to SetSupervisor, rewrites LOTACAO_RESPONSAVEL, adds a history entry and rebuilds
' each hierarchy string with fAjustaEstruChefia. ldLoading stops event handlers from reacting to
' changes the code makes itself.
Imports VB = Microsoft.VisualBasic
Imports ADODB
Imports VBLibrary
Imports VBLibrary.VBRUN
Partial Class f77SubordinadosNew

    Dim oChefias As New oLotChefias
    Dim oEstrChefia As New o77EstrutChefias
    Dim oHistChefias As New o77HistChefias
    ''' <summary>
    ''' One flag per grid row, indexed by grid row number; index 0 is never used because row 0 is
    ''' the header. sBuscaSubordinados rebuilds it with an upper bound equal to the number of loaded
    ''' subordinates, so padding rows below the data have no entry and the save loop ignores them.
    ''' </summary>
    Dim vSubAlterados() As Boolean
    Dim lCodNovoSup As Integer
    ''' <summary>
    ''' True while Exibe sets up the form and while a save runs. CRMATR1_Resposta skips its
    ''' dismissed-person check and cbEmpresas_Click skips its work while it is set; the Fim label in
    ''' the toolbar handler clears it on every exit path.
    ''' </summary>
    Dim ldLoading As Boolean
    Dim lsUsrPrivInd As String = ""
    ''' <summary>
    ''' Person code of the supervisor being edited. Zero or less means nobody is chosen: the save
    ''' refuses to run, and Form_Load disables the supervisor-view filters.
    ''' </summary>
    Dim mCodPessoa As Integer
    ''' <summary>
    ''' Value that mCodPessoa returns to when the substitution box is unchecked; Exibe copies the
    ''' caller's code into it.
    ''' </summary>
    Dim mCodPessoaAnt As Integer
    Dim mInclusao As Boolean
    Dim mMatricula As Integer
    Dim mNomePessoa As String = ""
    Dim mNroFilial As Integer
    Dim mCodAgrupMatr As String = ""
    Dim mCadastroNormal As Boolean
    Dim mPessoaFisica As Boolean
    Dim mTipoPessoa As String = ""
    Dim lsCodAgrupMatr As String = ""
    ''' <summary>
    ''' Unsaved-change flag set by grid clicks and cleared by sBuscaSubordinados and by a save. The
    ''' filter buttons read it to decide whether to ask before they discard changes.
    ''' </summary>
    Dim bAlterou As Boolean
    ''' <summary>
    ''' Guards Form_Load, which runs once from Exibe and again from the Load event that Show raises.
    ''' Form_Unload clears it so that the next Exibe loads the form again.
    ''' </summary>
    Dim mFormCarregado As Boolean
    ''' <summary>
    ''' Codes already visited by fBuscaChefiasRecursiva, each wrapped in commas, for example
    ''' ",10,,20,". Searching for ",20," therefore matches whole codes only and never matches "120".
    ''' sBuscaSubordinados clears it before each walk.
    ''' </summary>
    Dim msChefiasVisitadas As String = ""

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        opAtiv = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opAtiv_002, opAtiv_001, opAtiv_000})
        MyBase.ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' Optional input set before Exibe. A nonzero value makes Exibe load that person into the
    ''' selector and lock the selector.
    ''' </summary>
    Public WriteOnly Property CodPessoa() As Integer
        Set(ByVal Value As Integer)
            mCodPessoa = Value
        End Set
    End Property
    Public WriteOnly Property CodPessoaAnt() As Integer
        Set(ByVal Value As Integer)
            mCodPessoaAnt = Value
        End Set
    End Property
    Public WriteOnly Property Inclusao() As Boolean
        Set(ByVal Value As Boolean)
            mInclusao = Value
        End Set
    End Property
    ''' <summary>
    ''' Runs Form_Load directly so that the lists are filled before the form is shown. When Show
    ''' raises Load later, mFormCarregado makes the second run return at once. If the caller
    ''' supplied a person, the selector and the supervisor frame are locked and the substitution box
    ''' appears as the only way to pick another supervisor. Show(1, Nothing) opens the form modally.
    ''' </summary>
    Public Sub Exibe()
        ldLoading = True
        Call Form_Load()
        Call CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("0002200")
        chkSubstituiChefia.Visible = False
        If mCodPessoa <> 0 Then
            CRMATR1.CR_SetPessoa(mCodPessoa)
            mCodPessoaAnt = mCodPessoa
            CRMATR1.CR_iBloqueado = True
            frmChefia.Enabled = False
            chkSubstituiChefia.Visible = True
        End If
        ldLoading = False
        Me.Show(1, Nothing)
    End Sub

    Private Sub cbEmpresas_Click() Handles cbEmpresas.Click
        If Not ldLoading Then
            ' sCarregaEmpresas writes each entry as "code - name", so the first three characters
            ' are the company code. The code reaches the selector only while I_AdmRecr is True;
            ' Form_Load sets it and Form_Unload clears it.
            I_EmprSelec = Microsoft.VisualBasic.Left(cbEmpresas.List(cbEmpresas.ListIndex), 3)
            If I_AdmRecr Then
                CRMATR1.CR_iCodEmpresa = I_EmprSelec
            End If
        End If

    End Sub
    Private Sub cbFiliais_Click() Handles cbFiliais.Click
        ' When chkVisualizacaoChefia is checked, the person-type query filters on the selected
        ' branch, so the types are reloaded first. The lotações are reloaded only if at least one
        ' type came back.
        Call sCarregaTpPess(cbTpPess, 4)
        If cbTpPess.ListIndex <> -1 Then
            Call sListaLotacao()
        End If
    End Sub

    Private Sub cbTpPess_Click() Handles cbTpPess.Click
        Call sListaLotacao()
    End Sub

    Private Sub chkSubstituiChefia_Click() Handles chkSubstituiChefia.Click
        ' Checked unlocks the selector so that another person can be chosen as the new supervisor.
        ' Unchecked puts back the original supervisor from mCodPessoaAnt, reloads it into the
        ' selector and locks the selector again.
        If chkSubstituiChefia.Value = 1 Then
            frmChefia.Caption = "Nova Chefia"
            frmChefia.Enabled = True
            CRMATR1.CR_iBloqueado = False
        Else
            frmChefia.Caption = "Chefia"
            mCodPessoa = mCodPessoaAnt
            CRMATR1.CR_SetPessoa(mCodPessoa)
            CRMATR1.CR_iBloqueado = True
            frmChefia.Enabled = False
        End If

    End Sub

    Private Sub chkVisualizacaoChefia_Click() Handles chkVisualizacaoChefia.Click
        ' The checkbox changes the branch, type and lotação queries so they cover only people
        ' whose supervisor is mCodPessoa. The filter buttons stay disabled unless the branch list
        ' and then the type list both return rows.
        cmdExecutaFiltro.Enabled = False
        cmdInicializaFiltros.Enabled = False
        Call sCarregaFiliais(cbFiliais, 0)
        If cbFiliais.ListIndex <> -1 Then
            Call sCarregaTpPess(cbTpPess, 4)
            If cbTpPess.ListIndex <> -1 Then
                Call sListaLotacao()
                cmdExecutaFiltro.Enabled = True
                cmdInicializaFiltros.Enabled = True
            End If
        End If
    End Sub

    Private Sub cmdDesmarcaTodasLotac_Click() Handles cmdDesmarcaTodasLotac.Click
        Dim i As Short
        For i = 0 To lstLotac.ListCount - 1
            lstLotac.Selected(i) = False
        Next
    End Sub

    Private Sub cmdExecutaFiltro_Click() Handles cmdExecutaFiltro.Click
        Dim liRet As Short

        If bAlterou Then
            liRet = VB6Methods.MsgBox6("Você realizou alterações de colaboradores!" & vbCrLf & "Deseja realmente sair sem salvar?", MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation, "Aviso")
            ' MsgBox6 returns 7 when the user answers No, which keeps the unsaved marks in place.
            If liRet = 7 Then
                Exit Sub
            End If
        End If

        ' Unchecks substitution before the reload, so the grid shows the current supervisor's
        ' marks again.
        chkSubstituiChefia.Value = 0
        Me.SSTab1.Tab = 1
        Call sBuscaSubordinados()
        CRTBAR1.CR_SetBarra("0002200")

    End Sub

    Private Sub cmdInicializaFiltros_Click() Handles cmdInicializaFiltros.Click
        Dim i As Short
        Dim liRet As Short

        If bAlterou Then
            liRet = VB6Methods.MsgBox6("Você realizou alterações de colaboradores!" & vbCrLf & "Deseja realmente sair sem salvar?", MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation, "Aviso")
            If liRet = 7 Then
                Exit Sub
            End If
        End If

        ' Resets the filters: first branch, first status option (sBuscaSubordinados sends Ativos =
        ' 1 for it), and the type entry starting with "MM" if one exists, the last match winning.
        ' The lotação selection is also cleared. Without a selected lotação, sBuscaSubordinados
        ' sends an empty list, or every listed lotação when supervisor view is on.
        cbFiliais.ListIndex = 0
        opAtiv(0).Value = True

        For i = 0 To cbTpPess.ListCount - 1
            If VB.Left(cbTpPess.List(i), 2) = "MM" Then
                cbTpPess.ListIndex = i
            End If
        Next
        chkSubstituiChefia.Value = 0

        Call cmdDesmarcaTodasLotac_Click()

        Call sBuscaSubordinados()
        CRTBAR1.CR_SetBarra("0002200")
    End Sub

    Private Sub cmdSelecionaTodasLotac_Click() Handles cmdSelecionaTodasLotac.Click
        Dim i As Short
        For i = 0 To lstLotac.ListCount - 1
            lstLotac.Selected(i) = True
        Next
    End Sub

    ''' <summary>
    ''' Passes selector errors to the shared error display with style 16.
    ''' </summary>
    Private Sub CRMATR1_Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal Onde As String, ByVal Tipo As Short) Handles CRMATR1.Erro
        Dim liRet As Short
        liRet = oErr.CR_ExibeErros(CodErro, Descricao, 16, Onde, Tipo)
    End Sub

    Private Sub CRMATR1_Resposta(ByVal Status As Boolean) Handles CRMATR1.Resposta
        ' A last situation of "3" is the state the grid labels "(Dem.)". It is rejected only
        ' outside loading, so a person preset by Exibe is never refused here.
        If Status = True And ldLoading = False Then
            If CRMATR1.CR_oUltimaSituacao = "3" Then
                MessageBox.Show("Um colaborador demitido não pode ser utilizado nesse cadastro!", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Status = False
            End If
        End If
        If Status Then

            With CRMATR1
                ' On success, copies the selected person into the m* fields, which become the
                ' supervisor whose subordinates are listed and saved.
                mCodPessoa = .CR_oCodPessoa
                mMatricula = .CR_oMatricula
                mNomePessoa = .CR_oNomePessoa
                mNroFilial = .CR_oNroFilial
                mCodAgrupMatr = .CR_oCodAgrupMatr
                If .CR_oTpPessoaCadastro = 1 Then
                    mCadastroNormal = True
                Else
                    mCadastroNormal = False
                End If
                If .CR_oTpPessoaFisica = 1 Then
                    mPessoaFisica = True
                Else
                    mPessoaFisica = False
                End If
                mTipoPessoa = .CR_oTpPessoaCodigo
                chkVisualizacaoChefia.Enabled = True

                Dim I As Short
                For I = 0 To cbFiliais.ListCount() - 1
                    ' The branch number is zero-filled to four digits to match the entries
                    ' sCarregaFiliais builds in mode 0. For example, branch 7 becomes "0007".
                    If cbFiliais.List(I) = VB.Right(VB6Methods.String6(4, "0") & CStr(.CR_oNroFilial), 4) Then
                        cbFiliais.ListIndex = I
                    End If
                Next

                For I = 0 To cbTpPess.ListCount() - 1
                    ' Person-type entries start with the two-character type code, as in "MM-..."
                    ' written by sCarregaTpPess.
                    If VB.Left(cbTpPess.List(I), 2) = .CR_oTpPessoaCodigo Then
                        cbTpPess.ListIndex = I
                    End If
                Next
                ' While substitution is checked, the chosen person is the incoming supervisor, so
                ' the grid keeps the old supervisor's list for the save to reassign.
                If chkSubstituiChefia.Value = 0 Then
                    Call sBuscaSubordinados()
                End If
            End With
        Else
            ' On a failed or rejected selection, clears the supervisor state, disables the filters
            ' and restarts the selector with the same settings Form_Load uses, keeping the chosen
            ' company when there is one.
            mCodPessoa = 0
            mCodAgrupMatr = ""
            mTipoPessoa = ""
            mPessoaFisica = False
            mCadastroNormal = False
            chkVisualizacaoChefia.Enabled = False
            cmdExecutaFiltro.Enabled = False
            cmdInicializaFiltros.Enabled = False
            With CRLibMatric.MATRIC
                .Candidato = If(CR77LibLogin.HSIS.IndCandidato, 1, 0)
                .Cadastro = CRSelMat80.crEnumTipoCadastro.crAmbos
                .Pessoa = CRSelMat80.crEnumTipoPessoa.crTodos
                .Situacao = CRSelMat80.crEnumUltimaSituacao.crTodos
                .PermiteSelecao = True
            End With
            Dim liRet As Short
            liRet = CRLibMatric.CR_fStartMATRIC(CRMATR1)

            If Trim(I_EmprSelec) <> "" Then
                CRMATR1.CR_iCodEmpresa = I_EmprSelec
            End If

        End If
        CRTBAR1.CR_SetBarra("0001100")
    End Sub

    Private Sub cmdDesmarcaTodos_Click() Handles cmdDesmarcaTodos.Click

        Dim i As Short

        ' Rows with an empty lotação column are padding rows and are skipped. Each row that had a
        ' mark is flagged as changed, so a save in normal mode sends -1 for it and removes its
        ' supervisor.
        For i = 1 To grSubordinados.Rows - 1
            grSubordinados.Row = i
            grSubordinados.Col = 1
            If grSubordinados.Text <> "" Then
                grSubordinados.Col = 0
                If grSubordinados.CellPicture Is picOk.Picture Then
                    vSubAlterados(i) = True
                End If
                grSubordinados.CellPicture = VB6Methods.LoadPicture6()
            End If
        Next

        CRTBAR1.CR_SetBarra("0001100")
    End Sub

    Private Sub cmdSelecionaTodos_Click() Handles cmdSelecionaTodos.Click
        Dim i As Short

        For i = 1 To grSubordinados.Rows - 1
            grSubordinados.Row = i
            grSubordinados.Col = 1
            ' Flags every data row, even rows that already had a mark. The bound check keeps
            ' padding rows, which have no vSubAlterados entry, from being indexed.
            If grSubordinados.Text <> "" Then
                grSubordinados.Col = 0
                grSubordinados.CellPicture = picOk.Picture
                grSubordinados.CellPictureAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
                If i <= UBound(vSubAlterados) Then
                    vSubAlterados(i) = True
                End If
            End If
        Next
        CRTBAR1.CR_SetBarra("0001100")
    End Sub

    Private Sub cmdSubstitui_Click()

        ' Moves every subordinate of the supervisor held in P_CAD.P_chf to the person now in the
        ' selector with SetSupervisor mode 1. Only after SetSupervisor succeeds does it point
        ' P_chf at the new person, rewrite LOTACAO_RESPONSAVEL and reload the grid. It stops at
        ' once when the user lacks change permission on lsUsrPrivInd.
        If CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crAlteracao, 0) = False Then
            Exit Sub
        End If

        Me.MousePointer = MousePointerConstants.vbHourglass
        grSubordinados.Clear()
        lCodNovoSup = CRMATR1.CR_oCodPessoa

        With oChefias
            .CodPessoaSuperv = P_CAD.P_chf.CodPessoa
            .CodLotacao = P_CAD.P_chf.CodLotacao
            .NroFilial = P_CAD.P_chf.NroFilial
            If .SetSupervisor(1, lCodNovoSup) Then
                With P_CAD.P_chf
                    .Matricula = CRMATR1.CR_oMatricula
                    .NomePessoa = CRMATR1.CR_oNomePessoa
                    .CodPessoa = CRMATR1.CR_oCodPessoa
                    .NroFilial = cbFiliais.List(cbFiliais.ListIndex)
                End With
                AtualizaLotResponsavel()
                sBuscaSubordinados()
            End If
        End With
        Me.MousePointer = MousePointerConstants.vbDefault

    End Sub

    'incluido para tratar inserção no lotação_responsável
    Private Sub AtualizaLotResponsavel()

        ' Replaces the LOTACAO_RESPONSAVEL row for the person, branch and lotação in P_CAD.P_chf
        ' plus the session company: a DELETE, then an INSERT with both grade and status NULL. The
        ' result is exactly one row for that key. Both statements are written with % and $[...]
        ' markers that CR_Traduz turns into the SQL that is executed. If translation fails, the
        ' error is shown and the method returns. A failed DELETE translation therefore stops the
        ' INSERT as well.
        Dim sSql As String

        On Error GoTo Erros

        sSql = "DELETE FROM LOTACAO_RESPONSAVEL WHERE "
        sSql = sSql & " ltrCodPessoa = %" & P_CAD.P_chf.CodPessoa
        sSql = sSql & " AND ltrCodEmpresa = $[" & CR77LibLogin.HSIS.CodEmpresa & "]"
        sSql = sSql & " AND ltrNroFilial = %" & P_CAD.P_chf.NroFilial
        sSql = sSql & " AND ltrCodLotacao = $[" & P_CAD.P_chf.CodLotacao & "]"

        With oSQL

            If .CR_Traduz(sSql, False) Then
                CR77LibLogin.HSIS.BDConexao.Execute(.CR_SQLGerado)
            Else
                Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: AtualizaLotResponsavel", 0)
                Exit Sub
            End If

        End With
        sSql = "INSERT INTO LOTACAO_RESPONSAVEL "
        sSql = sSql & " ("
        sSql = sSql & " ltrCodPessoa, ltrCodEmpresa, ltrNroFilial, ltrCodLotacao, "
        sSql = sSql & " ltrGrauChefia, ltrStatusChefia"
        sSql = sSql & " ) VALUES ( "
        sSql = sSql & " %" & P_CAD.P_chf.CodPessoa & ", "
        sSql = sSql & " $[" & CR77LibLogin.HSIS.CodEmpresa & "], "
        sSql = sSql & " %" & P_CAD.P_chf.NroFilial & ", "
        sSql = sSql & " $[" & P_CAD.P_chf.CodLotacao & "], "
        sSql = sSql & " NULL, "
        sSql = sSql & " NULL"
        sSql = sSql & " )"
        With oSQL
            If .CR_Traduz(sSql, False) Then
                CR77LibLogin.HSIS.BDConexao.Execute(.CR_SQLGerado)
            Else
                Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: AtualizaLotResponsavel", 0)
                Exit Sub
            End If
        End With

Fim:
        Exit Sub

Erros:
        ' Errors raised while the SQL runs are shown here, and Resume Fim ends the method without
        ' trying again.
        oErr.CR_ExibeErros(Err().Number, Err.Description, 0, "AtualizaLotResponsavel", 0)
        Resume Fim
    End Sub

    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

        On Error GoTo Erro_Operacao

        Dim i As Short
        Dim lbModific As Boolean
        Dim liCodPessoa As Integer


        ' Buttons: SALVA writes the grid marks to the database, CANCELA discards them by
        ' reloading, SAI closes the form. Every path, errors included, ends at Fim, which clears
        ' ldLoading.
        Me.MousePointer = MousePointerConstants.vbDefault

        Select Case button.Key
            Case "SALVA"
                ldLoading = True

                ' The save needs change permission on lsUsrPrivInd and a supervisor chosen in
                ' mCodPessoa. Without both, nothing is written.
                If CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crAlteracao, 0) = False Then
                    GoTo Fim
                End If
                Me.MousePointer = MousePointerConstants.vbHourglass
                lbModific = False
                If mCodPessoa <= 0 Then
                    VB6Methods.MsgBox6("Nenhuma chefia selecionada!", MsgBoxStyle.Critical, "Aviso")
                    Me.MousePointer = MousePointerConstants.vbDefault
                    GoTo Fim
                End If

                grSubordinados.Col = 0
                ' Walks grid rows 1 to the upper bound of vSubAlterados, which equals the number
                ' of loaded subordinates, so padding rows are never read.
                For i = 1 To VB6ArrayMethods.UBound6(vSubAlterados, 1)

                    'Duas rotinas distintas, dependendo da opcao "Substituição de Chefia"
                    If chkSubstituiChefia.Value = 0 Then

                        ' Normal mode sends only rows the user toggled. A marked row gets
                        ' mCodPessoa as supervisor; an unmarked row gets -1, which clears its
                        ' supervisor. The person code comes from the hidden column 4.
                        If vSubAlterados(i) = True Then
                            grSubordinados.Row = i
                            grSubordinados.Col = 0

                            If grSubordinados.CellPicture Is picOk.Picture Then
                                liCodPessoa = mCodPessoa
                            Else
                                liCodPessoa = -1
                            End If

                            With oChefias
                                grSubordinados.Col = 4
                                .CodPessoa = CInt(grSubordinados.Text)
                                If .SetSupervisor(0, liCodPessoa) Then
                                    ' Only a real assignment updates P_CAD.P_chf with the selected
                                    ' supervisor and the subordinate's lotação, rewrites
                                    ' LOTACAO_RESPONSAVEL and adds a history entry dated today. A
                                    ' removal (-1) skips all of that but still rebuilds the
                                    ' hierarchy string.
                                    If liCodPessoa <> -1 Then
                                        P_CAD.P_chf.Matricula = CRMATR1.CR_oMatricula
                                        P_CAD.P_chf.NomePessoa = CRMATR1.CR_oNomePessoa
                                        P_CAD.P_chf.CodPessoa = CRMATR1.CR_oCodPessoa
                                        P_CAD.P_chf.CodLotacao = CR77Lib.oModObj.CR_fGetCodLotPessoa(oChefias.CodPessoa)
                                        P_CAD.P_chf.NroFilial = cbFiliais.List(cbFiliais.ListIndex)
                                        AtualizaLotResponsavel()
                                        With oHistChefias
                                            .CodPessoa = oChefias.CodPessoa
                                            .CodPessoaSuperv = P_CAD.P_chf.CodPessoa
                                            .DataAlteracao = VB6Methods.Format6(Today, "dd/MM/yyyy", 0, 0)
                                            .NroFilialSuperv = P_CAD.P_chf.NroFilial
                                            .CodEmpresaSuperv = CR77Lib.oModObj.CR_fGetEmpresaPessoa(P_CAD.P_chf.CodPessoa)
                                            .Inclui(oHistChefias)
                                        End With
                                    End If
                                    ' fAjustaEstruChefia rebuilds the stored hierarchy of the
                                    ' subordinate just changed, and lbModific asks for a grid
                                    ' reload after the loop.
                                    f77ChefiasEstrutHierarquicaNew.Modific = True
                                    Call fAjustaEstruChefia(.CodPessoa)
                                    lbModific = True
                                End If
                            End With
                        End If

                    Else
                        ' Substitution mode ignores the change flags and assigns the new
                        ' supervisor in mCodPessoa to every row that has a mark. Unmarked rows
                        ' keep their current supervisor.
                        grSubordinados.Row = i
                        grSubordinados.Col = 0

                        If grSubordinados.CellPicture Is picOk.Picture Then
                            liCodPessoa = mCodPessoa
                            With oChefias
                                grSubordinados.Col = 4
                                .CodPessoa = CInt(grSubordinados.Text)
                                If .SetSupervisor(0, liCodPessoa) Then
                                    If liCodPessoa <> -1 Then
                                        P_CAD.P_chf.Matricula = CRMATR1.CR_oMatricula
                                        P_CAD.P_chf.NomePessoa = CRMATR1.CR_oNomePessoa
                                        P_CAD.P_chf.CodPessoa = CRMATR1.CR_oCodPessoa
                                        P_CAD.P_chf.CodLotacao = CR77Lib.oModObj.CR_fGetCodLotPessoa(oChefias.CodPessoa)
                                        P_CAD.P_chf.NroFilial = cbFiliais.List(cbFiliais.ListIndex)
                                        AtualizaLotResponsavel()
                                        With oHistChefias
                                            .CodPessoa = oChefias.CodPessoa
                                            .CodPessoaSuperv = P_CAD.P_chf.CodPessoa
                                            .DataAlteracao = VB6Methods.Format6(Today, "dd/MM/yyyy", 0, 0)
                                            .NroFilialSuperv = P_CAD.P_chf.NroFilial
                                            .CodEmpresaSuperv = CR77Lib.oModObj.CR_fGetEmpresaPessoa(P_CAD.P_chf.CodPessoa)
                                            .Inclui(oHistChefias)
                                        End With

                                    End If
                                    f77ChefiasEstrutHierarquicaNew.Modific = True
                                    Call fAjustaEstruChefia(.CodPessoa)
                                    lbModific = True
                                End If
                            End With
                        End If

                    End If
                Next
                ' After the loop, the unsaved flag and the substitution box are cleared and the
                ' first tab is shown. The grid is reloaded only if at least one SetSupervisor call
                ' succeeded.
                bAlterou = False
                chkSubstituiChefia.Value = CheckBoxConstants.vbUnchecked
                Me.SSTab1.Tab = 0
                CRTBAR1.CR_SetBarra("0002200")
                If lbModific Then
                    Call sBuscaSubordinados()
                End If
                ' Tells f77ChefiasEstrutHierarquicaNew that the structure changed, even when no
                ' row was saved.
                f77ChefiasEstrutHierarquicaNew.AlterouEstrutura = True
                ldLoading = False

                Me.MousePointer = MousePointerConstants.vbDefault

            Case "CANCELA"
                chkSubstituiChefia.Value = 0
                Call sBuscaSubordinados()
                CRTBAR1.CR_SetBarra("0002200")

            Case "SAI"
                VB6Methods.Unload6(Me)

        End Select

Fim:
        ldLoading = False
        Exit Sub

Erro_Operacao:

        Call CR77Lib.oErr.CR_ExibeErros(Err().Number, Err.Description, 0, "Operação", 0)
        Resume Fim

    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        Dim i As Short

        ' Runs at most once per display; see mFormCarregado.
        If mFormCarregado Then
            Exit Sub
        End If
        mFormCarregado = True

        'inclui nomes dos fontes para modulo de help - 18/03/2003
        Call CR77Lib.setaHelpContextID(Me)
        Me.Icon = FMDI.Icon

        lsUsrPrivInd = P_CAD.P_Priv.CadChefias
        ' Centres the form on FMDI.
        Me.Top = (FMDI.Height - Me.Height) / 2
        Me.Left = (FMDI.Width - Me.Width) / 2
        bAlterou = False

        cmdExecutaFiltro.Enabled = False
        cmdInicializaFiltros.Enabled = False

        i = If(CR77LibLogin.HSIS.IndCandidato, 1, 0)
        I_AdmRecr = True
        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)


        ' All three helper objects share the session connection and database class. They must be
        ' set before any query in sBuscaSubordinados or fAjustaEstruChefia runs.
        With Me.oChefias
            .BD = CR77LibLogin.HSIS.BDConexao
            .TipoBanco = CR77LibLogin.HSIS.BDClasse
        End With

        With Me.oEstrChefia
            .BDConexao = CR77LibLogin.HSIS.BDConexao
            .BDClasse = CR77LibLogin.HSIS.BDClasse
        End With

        With Me.oHistChefias
            .BDConexao = CR77LibLogin.HSIS.BDConexao
            .BDClasse = CR77LibLogin.HSIS.BDClasse
        End With

        ' Without a preset supervisor, the supervisor-view filters are disabled until a valid
        ' selection in CRMATR1_Resposta enables them.
        If mCodPessoa = 0 Then
            chkVisualizacaoChefia.Value = CheckBoxConstants.vbUnchecked
            chkVisualizacaoChefia.Enabled = False
            cmdInicializaFiltros.Enabled = False
            cmdExecutaFiltro.Enabled = False
        End If

        Call sCarregaEmpresas(cbEmpresas)
        ' With no company the selector is disabled and loading stops, so branch, type and grid
        ' stay empty.
        If cbEmpresas.ListCount > 0 Then
            cbEmpresas.ListIndex = 0
            I_EmprSelec = Microsoft.VisualBasic.Left(cbEmpresas.List(cbEmpresas.ListIndex), 3)
        Else
            CRMATR1.CR_iPermiteSelecao = False
            Exit Sub
        End If

        With CRLibMatric.MATRIC
            .Candidato = If(CR77LibLogin.HSIS.IndCandidato, 1, 0)
            .Cadastro = CRSelMat80.crEnumTipoCadastro.crAmbos
            .Pessoa = CRSelMat80.crEnumTipoPessoa.crTodos
            .Situacao = CRSelMat80.crEnumUltimaSituacao.crTodos
            .PermiteSelecao = True
        End With
        Call CRLibMatric.CR_fStartMATRIC(CRMATR1)

        For i = 0 To cbEmpresas.ListCount - 1
            ' Switches to the company of the preset person when that company is in the list;
            ' otherwise the first company stays selected.
            If Microsoft.VisualBasic.Left(cbEmpresas.List(i), 3) = oModObj.CR_fGetEmpresaPessoa(mCodPessoa) Then
                cbEmpresas.ListIndex = i
                I_EmprSelec = Microsoft.VisualBasic.Left(cbEmpresas.List(i), 3)
                Exit For
            End If

        Next

        If I_AdmRecr Then
            CRMATR1.CR_iCodEmpresa = I_EmprSelec
        End If

        Call sCarregaFiliais(cbFiliais, 0)

        ' The grid is built and loaded only when both a branch and a person type are available.
        ' The "MM" type entry, if present, replaces the default chosen by sCarregaTpPess before
        ' the first search.
        If cbFiliais.ListIndex <> -1 Then

            Call sCarregaTpPess(cbTpPess, 4)
            If cbTpPess.ListIndex <> -1 Then
                Call sListaLotacao()
                grSubordinados.Redraw = True
                Call sMontaGrid()

                For i = 0 To cbTpPess.ListCount - 1
                    If VB.Left(cbTpPess.List(i), 2) = "MM" Then
                        cbTpPess.ListIndex = i
                    End If
                Next
                cmdExecutaFiltro.Enabled = True
                cmdInicializaFiltros.Enabled = True
                Call sBuscaSubordinados()
                Me.SSTab1.Tab = 0

            End If
        End If

    End Sub

    '-------------------------------------
    Public Sub sCarregaEmpresas(ByRef pCbEmp As VBLibrary.VB6ComboBox)
        ' Fills the combo with "code - name" entries ordered by code, leaving out companies whose
        ' reserve flag is '1'. When there are no rows, message 519 is shown and the combo stays
        ' empty. Any error shows a message and jumps to the cleanup, which closes the recordset.
        On Error GoTo Erro_Carga_Empresa
        Dim lResultSet As ADODB.RecordSet
        Dim sSql As String

        sSql = "SELECT DISTINCT E.empCodEmpresa," & _
               "E.empRazaoSocial " & _
               " FROM EMPRESA E " & _
               " WHERE (E.empReserva Is Null Or E.empReserva <> '1')" & _
               " ORDER BY E.empCodEmpresa ASC"
        lResultSet = CR77LibLogin.HSIS.BDConexao.Execute(sSql)
        If lResultSet.EOF Then

            Call CR77Lib.oErr.CR_Msg(519, 16, "Empresas")

        End If
        Do While Not lResultSet.EOF
            pCbEmp.AddItem(lResultSet.Fields("EmpCodEmpresa").Value & " - " & lResultSet.Fields("empRazaoSocial").Value, -1)
            Dim liAux As Short = pCbEmp.NewIndex()
            lResultSet.MoveNext()
        Loop

Fim_Carga_Empresa:
        If Not lResultSet Is Nothing Then
            lResultSet.Close()
        End If
        lResultSet = Nothing
        Exit Sub

Erro_Carga_Empresa:
        Dim liRet As Short
        liRet = CR77Lib.oErr.CR_ExibeErros(Err().Number, Err.Description, 16, "Carga das Empresas", 0)

        Resume Fim_Carga_Empresa
    End Sub

    '-------------------------------------
    Public Sub sCarregaFiliais(ByRef pCbFil As Object, ByVal pModo As Short)

        'Parametros Modo:
        ' 1-Acrescenta "Todos" do combo
        ' 2-Traz todos NroFiliais e NomeFilais sem trimar
        ' 3-Traz todos NroFiliais e NomeFilais sem trimar MAIS "Todos" no combo

        ' 4-Traz todos NroFiliais sem trimar apenas

        Dim lbTodas As Boolean
        ' Errors are ignored under On Error Resume Next, so a failed query leaves the combo empty
        ' without a message. When chkVisualizacaoChefia is checked, the joins keep only branches
        ' where someone has mCodPessoa as supervisor. With no rows, the message depends on which
        ' of the two queries ran.
        Dim sSql As String

        On Error Resume Next

        sSql = "SELECT DISTINCT filNroFilial, filNomeFilial "
        cbFiliais.Clear()
        sSql = sSql & " FROM FILIAL"
        If chkVisualizacaoChefia.Value = 1 Then
            sSql = sSql & " , MATRICULA_EXTERNA, PESSOA_FUNC "
        End If
        sSql = sSql & " WHERE "
        sSql = sSql & " (filHabilitado = 0 OR filHabilitado Is Null) "
        sSql = sSql & " AND filCodEmpresa= '" & CR77LibLogin.HSIS.CodEmpresa & "'"
        If chkVisualizacaoChefia.Value = 1 Then
            sSql = sSql & " AND mteCodPessoa = pfuCodPessoa"
            sSql = sSql & " AND mteNroFilial = filNroFilial"
            sSql = sSql & " AND pfuCodPessoaSuperv = " & mCodPessoa
        End If
        sSql = sSql & " ORDER BY filNroFilial ASC"

        Dim lResultSet As RecordSet
        lResultSet = CR77LibLogin.HSIS.BDConexao.Execute(sSql)
        If lResultSet.EOF Then
            If chkVisualizacaoChefia.Value = 1 Then
                VB6Methods.MsgBox6("Colaborador não possui subordinados em nenhuma filial!", MsgBoxStyle.Critical, "Aviso")
            Else
                CR77Lib.oErr.CR_Msg(149, 16, "Filiais")
            End If
        Else

            If pModo = 1 Or pModo = 3 Then ' Deve conter o item "Todas"
                If lbTodas Then
                    pCbFil.AddItem("TODAS")
                    pCbFil.ItemData(pCbFil.NewIndex()) = 0
                End If
            End If

            Do While lResultSet.EOF = False

                If pModo = 2 Or pModo = 3 Then
                    ' The entry text is built by CR_fAjustaDireita with width 4 and fill "0", and
                    ' the item data holds the raw branch number. Other methods read the text back
                    ' as the branch number. After the loop the first entry is selected, which
                    ' fires cbFiliais_Click.
                    pCbFil.AddItem(CR77Lib.oLib.CR_fAjustaDireita(lResultSet.Fields("FilNroFilial").Value, 4, "0") & " - " & lResultSet.Fields("filNomeFilial").Value)
                Else
                    pCbFil.AddItem(CR77Lib.oLib.CR_fAjustaDireita(lResultSet.Fields("FilNroFilial").Value, 4, "0"))
                End If
                pCbFil.ItemData(pCbFil.NewIndex()) = lResultSet.Fields("FilNroFilial").Value
                lResultSet.MoveNext()
            Loop
            pCbFil.ListIndex = 0
        End If

        If Not lResultSet Is Nothing Then
            lResultSet.Close()
        End If
        lResultSet = Nothing

    End Sub

    '-------------------------------------
    Public Sub sCarregaTpPess(ByRef pCbTpPess As VB6ComboBox, ByRef pModo As Short)

        'Parametro Modo:
        '1 -> acrescenta TODOS (nao presente na tabela)
        '2 -> acrescenta fantasmas (presentes em letra fantasma)
        '3 -> acrescenta "TODOS" e fantasmas
        '4 -> tabela pura, sem acrescimo (carga original)
        '5 -> trabalha com tabela e SUJ/FIL sendo acrescentado tambem
        '6 -> trabalha com tabela, SUJ/FIL, TODOS e letra fantasma

        '------------------------------------
        Dim sSql As String = ""
        Dim lResultSet As RecordSet
        Dim liIndex As Short
        Dim I As Short
        Dim liPar103 As String = ""
        Dim lsParam As String = ""
        Dim liRetParam As Short

        On Error Resume Next

        cbTpPess.Clear()

        liRetParam = CR77Lib.oFAD.CR_fGetParamGEF(0, "", 0, 6, lsParam)
        If Trim(lsParam) = "CST0007" Then
            liRetParam = CR77Lib.oFAD.CR_fGetParamGEF(1, CR77LibLogin.HSIS.CodEmpresa, 0, 609, liPar103)
        End If

        sSql = "SELECT DISTINCT pesTipoPessoa, tppDenominacao "
        sSql = sSql & " FROM PESSOA_PESS, TIPO_PESSOA "
        If chkVisualizacaoChefia.Value = 1 Then
            sSql = sSql & " , PESSOA_FUNC, MATRICULA_EXTERNA "
        End If
        sSql = sSql & " WHERE"
        sSql = sSql & " pesTipoPessoa = tppCodTipoPessoa"
        If chkVisualizacaoChefia.Value = 1 Then
            sSql = sSql & " AND pesCodPessoa = pfuCodPessoa"
            sSql = sSql & " AND pfuCodPessoa = mteCodPessoa"
            ' In supervisor view, only types held by the current supervisor's subordinates in the
            ' selected branch are listed.
            sSql = sSql & " AND mteNroFilial = " & cbFiliais.List(cbFiliais.ListIndex)
            sSql = sSql & " AND pfuCodPessoaSuperv = " & mCodPessoa
        End If
        sSql = sSql & " ORDER BY pesTipoPessoa ASC"

        lResultSet = CR77LibLogin.HSIS.BDConexao.Execute(sSql)
        liIndex = 0
        If lResultSet.EOF = False Then

            If pModo = 1 Or pModo = 3 Or pModo = 5 Then
                pCbTpPess.AddItem("TODOS", -1)
                liIndex = 1
            End If

            I = 0
            Do While lResultSet.EOF = False

                If Trim(lsParam) = "CST0007" Then
                    liRetParam = InStr(liPar103, lResultSet.Fields("pesTipoPessoa").Value)
                    ' Skipped types jump past the increment of liIndex, so the counting stays in
                    ' step with the combo.
                    If liRetParam = 0 Then GoTo Proximo
                End If

                If Trim(lResultSet.Fields("pesTipoPessoa").Value) = CR77LibLogin.HSIS.TipoPessoaPadrao Then
                    I = liIndex
                End If

                pCbTpPess.AddItem(lResultSet.Fields("pesTipoPessoa").Value & "-" & lResultSet.Fields("tppDenominacao").Value, -1)

                liIndex = liIndex + 1
Proximo:
                lResultSet.MoveNext()
            Loop

            pCbTpPess.ListIndex = I

        End If

        If Not lResultSet Is Nothing Then
            lResultSet.Close()
        End If
        lResultSet = Nothing


    End Sub

    '-------------------------
    Public Sub sMontaGrid()

        ' Five columns: mark picture, lotação, registration number, name, and a column of width 0
        ' holding the person code the save reads back. Row 0 is the header. Every row below it
        ' starts empty and acts as padding until sBuscaSubordinados fills it.
        grSubordinados.Clear()
        grSubordinados.Rows = 1
        grSubordinados.Cols = 5
        grSubordinados.Rows = 20
        grSubordinados.ColWidth(0) = 700
        grSubordinados.ColWidth(1) = 3400
        grSubordinados.ColWidth(2) = 800
        grSubordinados.ColWidth(3) = 3030
        grSubordinados.ColWidth(4) = 0

        grSubordinados.Row = 0
        grSubordinados.Col = 0
        grSubordinados.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
        grSubordinados.Text = "?"

        grSubordinados.Col = 1
        grSubordinados.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignLeftTop
        grSubordinados.Text = "Lotação"
        grSubordinados.Col = 2
        grSubordinados.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
        grSubordinados.Text = "Matr"
        grSubordinados.Col = 3
        grSubordinados.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignLeftTop
        grSubordinados.Text = "Nome"
        grSubordinados.Col = 4
        grSubordinados.Text = ""

    End Sub

    '------------------------------------
    Private Sub sListaLotacao()
        ' Fills lstLotac from LOTACAO for the company in P_EmpLotac. In supervisor view it keeps
        ' only lotações of the current supervisor's subordinates in the selected branch and person
        ' type.
        On Error GoTo Erro_ListaT

        Dim sSql As String
        Dim lResultSet As RecordSet

        sSql = "SELECT DISTINCT lotCodlotacao, lotDenominacao "
        lstLotac.Clear()
        sSql = sSql & " FROM LOTACAO "
        If chkVisualizacaoChefia.Value = 1 Then
            sSql = sSql & ", PESSOA_FUNC, MATRICULA_EXTERNA, PESSOA_PESS "
        End If
        sSql = sSql & " WHERE lotCodEmpresa = '" & P_EmpLotac & "'"

        If chkVisualizacaoChefia.Value = 1 Then
            sSql = sSql & " AND lotCodLotacao = pfuCodLotacao"
            sSql = sSql & " AND pfuCodPessoa = mteCodPessoa"
            sSql = sSql & " AND mteCodPessoa = pesCodPessoa"
            sSql = sSql & " AND pfuCodPessoaSuperv = " & mCodPessoa
            sSql = sSql & " AND mteNroFilial = " & cbFiliais.List(cbFiliais.ListIndex)
            sSql = sSql & " AND pesTipoPessoa = '" & VB.Left(cbTpPess.List(cbTpPess.ListIndex), 2) & "'"
        End If
        sSql = sSql & " ORDER BY lotCodLotacao ASC"

        lResultSet = CR77LibLogin.HSIS.BDConexao.Execute(sSql)
        Do While lResultSet.EOF = False
            ' The code is trimmed and padded to 17 characters before " - name". sBuscaSubordinados
            ' gets the code back by cutting at the first "-". For example "ABC" becomes "ABC" plus
            ' 14 spaces, then " - " and the name.
            lstLotac.AddItem(VB.Left(Trim(lResultSet.Fields("lotCodLotacao").Value) + Space(17), 17) & " - " & lResultSet.Fields("lotDenominacao").Value, -1)
            lResultSet.MoveNext()
        Loop

Fim_Lista:
        If Not lResultSet Is Nothing Then
            lResultSet.Close()
        End If
        lResultSet = Nothing

        Exit Sub

Erro_ListaT:
        Dim liRet As Short
        liRet = CR77Lib.oErr.CR_TrataErros(Err().Number, ErrorToString, 0, "sListaLotacao")
        ' When CR_TrataErros returns 5, the line after the failing one runs next; any other result
        ' goes to the cleanup.
        Select Case liRet
            Case 5
                Resume Next
        End Select
        Resume Fim_Lista
    End Sub

    'cria cadeia de chefias para a pessoa corrente
    'deve ser baseado no pfuCodPessoaSuperv
    Private Function fBuscaChefiasRecursiva(ByVal pCodPessoa As Long) As String
        ' Returns the person followed by every supervisor above, comma separated. Example: 10
        ' supervised by 20, and 20 supervised by 30 with none above, gives "10,20,30". A
        ' supervisor code not greater than zero, or one already in the chain, ends the chain.
        Dim sSql As String = ""
        Dim lrs As ADODB.RecordSet = Nothing
        Dim lCodPessoa As String = CStr(pCodPessoa)

        Try
            ' The code is recorded before its supervisor is read, so a chain that later points
            ' back to it stops instead of looping.
            msChefiasVisitadas = msChefiasVisitadas & "," & lCodPessoa & ","
            sSql = "SELECT pfuCodPessoaSuperv FROM PESSOA_FUNC WHERE pfuCodPessoa = " & pCodPessoa

            lrs = CR77LibLogin.HSIS.BDConexao.Execute(sSql)

            If Not lrs.EOF AndAlso CR77Lib.IsDBNullToDouble(lrs.Fields("pfuCodPessoaSuperv").Value) > 0 Then
                ' A person who is their own supervisor triggers an UPDATE that sets -1 on every
                ' PESSOA_FUNC row pointing to itself, not just this one. The chain then ends with
                ' this code.
                If pCodPessoa = lrs.Fields("pfuCodPessoaSuperv").Value Then 'pointing to himself
                    sSql = "UPDATE PESSOA_FUNC SET pfuCodPessoaSuperv = -1 WHERE pfuCodPessoa = pfuCodPessoaSuperv"
                    CR77LibLogin.HSIS.BDConexao.Execute(sSql)
                ElseIf InStr(msChefiasVisitadas, "," & CStr(lrs.Fields("pfuCodPessoaSuperv").Value) & ",") = 0 Then
                    'recursividade para achar seu superior
                    fBuscaChefiasRecursiva = lCodPessoa & "," & fBuscaChefiasRecursiva(lrs.Fields("pfuCodPessoaSuperv").Value)
                    Exit Function
                End If
            End If
            fBuscaChefiasRecursiva = lCodPessoa
            Exit Function
        Catch ex As Exception
            ' On an exception the message is shown, no result is assigned, and the Finally block
            ' still closes the recordset.
            MessageBox.Show(ex.Message, "fBuscaChefiasRecursiva", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If Not lrs Is Nothing Then
                lrs.Close()
            End If
            lrs = Nothing
        End Try

    End Function

    '-----------------------------------
    Private Sub sBuscaSubordinados()

        ' Reloads the grid for mCodPessoa under the current filters. It resets the grid, the
        ' change flags and bAlterou, and builds the supervisor chain. It then passes branch,
        ' lotação list, status and person type to BuscaSubordinadosNovo and reads the results one
        ' at a time.
        Dim i As Short
        Dim sNomePessoa As String = ""
        Dim sCodLotac As String = ""
        Dim sCodTpPessoa As String = ""
        Dim sCodPessoas As String
        '---------------------------------------
        ' INICIALIZACOES
        '---------------------------------------
        On Error GoTo Erro_Subordinados

        Me.MousePointer = MousePointerConstants.vbHourglass
        grSubordinados.Clear()
        Call sMontaGrid()
        bAlterou = False

        msChefiasVisitadas = ""
        ' The chain starts with mCodPessoa and is passed as the last argument of
        ' BuscaSubordinadosNovo.
        sCodPessoas = fBuscaChefiasRecursiva(mCodPessoa)
        ReDim vSubAlterados(0)

        With Me.oChefias
            .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa   'Colaborador Corrente
            ' Without a selected branch, the method returns leaving only the empty grid built by
            ' sMontaGrid.
            If cbFiliais.ListIndex = -1 Then
                Me.MousePointer = MousePointerConstants.vbDefault
                Exit Sub
            Else
                .NroFilial = cbFiliais.List(cbFiliais.ListIndex)
            End If
            .CodLotacao = ""

            'prepara lista de lotacoes selecionadas para condicao de WHERE
            sCodLotac = ""
            For i = 0 To lstLotac.ListCount - 1
                If lstLotac.Selected(i) Then
                    ' Selected lotações become a quoted, comma-separated list such as 'A','B'. The
                    ' trailing comma is removed just below.
                    sCodLotac = sCodLotac & "'" & Trim(VB.Left(lstLotac.List(i), InStr(lstLotac.Text, "-") - 1)) & "',"
                End If
            Next i
            If Trim(sCodLotac) <> "" Then
                sCodLotac = VB.Left(sCodLotac, VB6Methods.Len6(sCodLotac) - 1)
            End If

            ' In supervisor view with nothing selected, every listed lotação is used, which is the
            ' supervisor's full set for the branch and type.
            If sCodLotac.Trim = "" And chkVisualizacaoChefia.Value = 1 Then
                For i = 0 To lstLotac.ListCount - 1
                    sCodLotac = sCodLotac & "'" & VB.Left(lstLotac.List(i), InStr(lstLotac.List(i), "-") - 1).Trim & "',"
                Next i
                If Trim(sCodLotac) <> "" Then
                    sCodLotac = VB.Left(sCodLotac, VB6Methods.Len6(sCodLotac) - 1)
                End If
            End If

            .CodLotacao = sCodLotac

            'prepara situacao
            If opAtiv(0).Value Then
                .Ativos = 1
            ElseIf opAtiv(1).Value Then
                .Ativos = 2
            Else
                .Ativos = 3
            End If

            'prepara tipo pessoa
            sCodTpPessoa = Trim(VB.Left(cbTpPess.List(cbTpPess.ListIndex), InStr(cbTpPess.List(cbTpPess.ListIndex), "-") - 1))

            'BUSCA REGISTROS
            .BuscaSubordinadosNovo(mCodPessoa, 0, sCodTpPessoa, crOrdemVisualizacao.cr1NomeExtenso, sCodPessoas)

            i = 0
            ' A Retorno of 0 means a subordinate record is current, and LeProximoSub advances to
            ' the next one. Each record gets grid row i and a cleared change flag at
            ' vSubAlterados(i). The grid is kept 16 rows past the data.
            While .Retorno = 0
                i = i + 1
                grSubordinados.Rows = i + 16
                If i > 0 Then
                    ReDim Preserve vSubAlterados(i)
                End If
                vSubAlterados(i) = False
                ' Last situation "3" is labelled "(Dem.)"; every other value is labelled
                ' "(Ativ.)".
                If Trim(.UltSituacao) <> "3" Then
                    sNomePessoa = "(Ativ.)"
                Else
                    sNomePessoa = "(Dem.)"
                End If

                grSubordinados.Row = i
                grSubordinados.Col = 0
                grSubordinados.ColAlignment(0) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
                grSubordinados.CellPicture = Nothing
                grSubordinados.Col = 1
                grSubordinados.ColAlignment(1) = MSFlexGridLib.AlignmentSettings.flexAlignLeftTop
                grSubordinados.Text = .CodLotacao & " - " & .DenomLotacao

                grSubordinados.Col = 2
                grSubordinados.ColAlignment(2) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
                grSubordinados.Text = .Matricula
                grSubordinados.Col = 3
                grSubordinados.ColAlignment(3) = MSFlexGridLib.AlignmentSettings.flexAlignLeftTop

                grSubordinados.Text = .NomePessoa & " " & sNomePessoa
                grSubordinados.Col = 4
                grSubordinados.Text = .CodPessoa

                If i > (grSubordinados.Rows - 1) Then
                    grSubordinados.Rows = i + 1
                End If

                ' A row starts with a mark only when its current supervisor is mCodPessoa. The
                ' save compares the mark state against the flags when it runs.
                If mCodPessoa > 0 Then
                    If .CodPessoaSuperv = mCodPessoa Then
                        grSubordinados.Col = 1
                        If grSubordinados.Text <> "" Then
                            grSubordinados.Col = 0
                            grSubordinados.CellPicture = picOk.Picture
                            grSubordinados.CellPictureAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
                        End If
                    End If
                End If

                .LeProximoSub()

            End While

        End With
        ' The empty-table text fills column 1 of row 1. The row still has no vSubAlterados entry,
        ' because the array's upper bound is 0, so clicks on it are ignored.
        If i = 0 Then
            grSubordinados.Row = 1
            grSubordinados.Col = 1
            grSubordinados.Text = "<tabela vazia>"
        End If
        grSubordinados.Redraw = True

Fim_Subordinados:
        Me.MousePointer = MousePointerConstants.vbDefault
        Exit Sub

' Errors go to CR_TrataErros, and Resume Fim_Subordinados restores the cursor.
Erro_Subordinados:
        CR77Lib.oErr.CR_TrataErros(Err().Number, ErrorToString, 0, "Lista Subordinados")
        Resume Fim_Subordinados
        Resume

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

        On Error Resume Next

        ' Clears the shared company flag and the load guard so the next Exibe sets the form up
        ' again, and releases the row flags.
        I_AdmRecr = False
        mFormCarregado = False
        VB6ArrayMethods.Erase6(vSubAlterados)

    End Sub

    Private Sub grSubordinados_Click() Handles grSubordinados.Click


        ' Only data rows toggle: the lotação column must be filled and the row must have a
        ' vSubAlterados entry. The row is flagged changed even when toggled back, and in normal
        ' mode the save then sends its current mark state.
        grSubordinados.Col = 1
        If grSubordinados.Text <> "" AndAlso grSubordinados.Row <= UBound(vSubAlterados) Then
            grSubordinados.Col = 0
            If grSubordinados.CellPicture Is picOk.Picture Then
                grSubordinados.CellPicture = VB6Methods.LoadPicture6()
            Else
                grSubordinados.CellPicture = picOk.Picture
                grSubordinados.CellPictureAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            End If
            vSubAlterados(grSubordinados.Row) = True
            bAlterou = True
            CRTBAR1.CR_SetBarra("0001100")
        End If

    End Sub

    Private Sub opAtiv_Click(ByRef Index As Short)

    End Sub

    ''' <summary>
    ''' Rebuilds the stored hierarchy of pCodPessoa. It deletes the old entry, walks up through
    ''' BuscaSupervisor and saves two strings of twenty 12-digit segments each. lcEstrutura runs
    ''' from the person up; lcEstrutNav runs from the top supervisor down. It returns True after
    ''' Salva and False after an error.
    ''' </summary>
    Public Function fAjustaEstruChefia(ByVal pCodPessoa As Integer) As Boolean

        '-------------------------
        ' Declaracao de variaveis
        '-------------------------
        Dim lNroNivel As Short
        Dim lCodPessoaAux As Integer
        Dim lcEstrutura As String = ""
        Dim lcEstrutNav As String = ""

        '---------------------
        ' Rotina
        '---------------------

        On Error GoTo Erro_AjChefia

        With oEstrChefia
            .CodPessoa = pCodPessoa
            .ExcluiPessoa()
            lCodPessoaAux = pCodPessoa
            lNroNivel = 1
            lcEstrutura = VB6Methods.Format6(lCodPessoaAux, "000000000000", 0, 0)
            lcEstrutNav = ""
            Dim vNivelChefias(1) As Integer
            vNivelChefias(1) = lCodPessoaAux

            ' Sets the manager flag of the supervisor being edited, not of pCodPessoa, to 1 when
            ' VerifSupervisorGeral returns a positive value and to 0 otherwise.
            If .VerifSupervisorGeral(mCodPessoa) > 0 Then
                .SetaGestor(mCodPessoa, 1)
            Else
                .SetaGestor(mCodPessoa, 0)
            End If

            Do
                Dim lCodigoChefia As Integer = .BuscaSupervisor(lCodPessoaAux)
                ' The walk stops at 20 levels, the room available in the fixed 20-segment strings,
                ' and warns the user.
                If lNroNivel = 20 Then
                    lCodigoChefia = 0
                    VB6Methods.MsgBox6("Níveis de hierarquia passou de 20! Revise a estrutura.", MsgBoxStyle.Critical, "Seleção")
                End If
                If lCodigoChefia = 0 Then
                    Exit Do
                End If
                lcEstrutura = lcEstrutura & VB6Methods.Format6(lCodigoChefia, "000000000000", 0, 0)
                lNroNivel = lNroNivel + 1

                ReDim Preserve vNivelChefias(lNroNivel)
                vNivelChefias(lNroNivel) = lCodigoChefia
                lCodPessoaAux = lCodigoChefia
                .CodGPS = 1
            Loop

            ' Zero-padding fills the unused levels. For example, person 5 under 7 with nobody
            ' above gives lNroNivel 2: lcEstrutura is "000000000005000000000007" followed by 216
            ' zeros, and lcEstrutNav holds 7 then 5 followed by the same padding.
            lcEstrutura = lcEstrutura & VB6Methods.String6((20 - lNroNivel) * 12, "0")
            .EstrutEspecifica = lcEstrutura
            Dim I As Short
            For I = VB6ArrayMethods.UBound6(vNivelChefias, 1) To 1 Step -1
                lcEstrutNav = lcEstrutNav & VB6Methods.Format6(vNivelChefias(I), "000000000000", 0, 0)
            Next I
            lcEstrutNav = lcEstrutNav & VB6Methods.String6((20 - VB6ArrayMethods.UBound6(vNivelChefias, 1)) * 12, "0")
            .EstrutNavegacao = lcEstrutNav
            .CodGPS = 0


            ' NivelChefia is the number of levels found, counting the person as level 1. Company,
            ' branch and lotação are looked up for the person before the entry is saved.
            With oEstrChefia
                .CodPessoa = pCodPessoa
                .NivelChefia = VB6ArrayMethods.UBound6(vNivelChefias, 1)
                .CodEmpresa = CR77Lib.oModObj.CR_fGetEmpresaPessoa(pCodPessoa)
                .NroFilial = CR77Lib.oModObj.CR_fGetFilialPessoa(pCodPessoa)
                .CodEmpLotac = P_EmpLotac
                .CodLotacao = CR77Lib.oModObj.CR_fGetCodLotPessoa(pCodPessoa)
                .Salva()
            End With

        End With
        fAjustaEstruChefia = True

Fin_AjChefia:
        Exit Function

Erro_AjChefia:
        Call CR77Lib.oErr.CR_TrataErros(Err().Number, ErrorToString, 0, "AjustaEstruturaChefia")
        fAjustaEstruChefia = False
        Resume Fin_AjChefia

    End Function

    Private Sub SSTab1_Click(ByRef PreviousTab As Short) Handles SSTab1.Click
        ' Opening the second tab reruns the filter, which asks first whenever there are unsaved
        ' marks.
        If Me.SSTab1.Tab = 1 Then
            cmdExecutaFiltro_Click()
        End If
    End Sub
End Class
