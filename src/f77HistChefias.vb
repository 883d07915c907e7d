' Maintains the history of supervisors assigned to one person. CRMATR1 picks the person,
' sBuscaSupervisores lists that person's supervisor records from oHistChefias into grSupervisores,
' and an edit frame with CRMATR2 and a date box adds or removes entries. Selections flow into the
' m* fields: the Resposta handlers fill the person and supervisor fields, and a grid click fills
' mDataAlteracao and mCodPessoaSuperv. The toolbar handler then copies those fields into
' oHistChefias. Form_Load gives oHistChefias its connection and starts both selectors, so it must
' run before any listing. After each save or delete the handler presses Cancel and reloads the
' list.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Partial Friend Class f77HistChefias
    Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' Shared data object, used both as a cursor over the loaded history (Carrega, Retorno,
    ''' LeProximo) and as the record passed to Inclui and Exclui, so each of these uses overwrites
    ''' its properties.
    ''' </summary>
    Dim oHistChefias As New o77HistChefias

    Dim lsUsrPrivInd As String = ""
    ''' <summary>
    ''' Person whose history is shown; 0 means none chosen. It can be preset through CodPessoa
    ''' before the form loads.
    ''' </summary>
    Dim mCodPessoa As Integer
    Dim mMatricula As Integer
    Dim mNomePessoa As String = ""
    Dim mNroFilial As Integer
    Dim mCodAgrupMatr As String = ""
    Dim mCadastroNormal As Boolean
    Dim mPessoaFisica As Boolean
    Dim mTipoPessoa As String = ""
    ''' <summary>
    ''' Supervisor for the current action. It is set by CRMATR2 or by a grid click and reset to 0 by
    ''' INCLUI, and SALVA refuses any value of 0 or less.
    ''' </summary>
    Dim mCodPessoaSuperv As Integer
    Dim mMatriculaSuperv As Integer
    Dim mNomePessoaSuperv As String = ""
    Dim mNroFilialSuperv As Short
    Dim mCodAgrupMatrSuperv As String = ""
    Dim mCadastroNormalSuperv As Boolean
    Dim mPessoaFisicaSuperv As Boolean
    Dim mTipoPessoaSuperv As String = ""
    ''' <summary>
    ''' Date of the clicked row as the grid shows it (dd/MM/yyyy). It forms part of the key for
    ''' EXCLUI and is prefilled into the date box by EDITA.
    ''' </summary>
    Dim mDataAlteracao As String = ""

    Dim lsCodAgrupMatr As String = ""

    ''' <summary>
    ''' Set this before Exibe so that Form_Load preselects the person in CRMATR1.
    ''' </summary>
    Public Property CodPessoa() As Integer
        Get
            CodPessoa = Me.mCodPessoa
        End Get
        Set(ByVal Value As Integer)
            Me.mCodPessoa = Value
        End Set
    End Property

    Public Property CodPessoaSuperv() As Integer
        Get
            CodPessoaSuperv = Me.mCodPessoaSuperv
        End Get
        Set(ByVal Value As Integer)
            Me.mCodPessoaSuperv = Value
        End Set
    End Property

    Public Property DataAlteracao() As String
        Get
            DataAlteracao = Me.mDataAlteracao
        End Get
        Set(ByVal Value As String)
            Me.mDataAlteracao = Value
        End Set
    End Property


    ''' <summary>
    ''' Forwards selector errors to oErr.CR_ExibeErros; the returned answer is not used.
    ''' </summary>
    Private Sub CRMATR1_Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal Onde As String, ByVal Tipo As Short) Handles CRMATR1.Erro
        Dim Resposta As Short

        Resposta = oErr.CR_ExibeErros(CodErro, Descricao, 16, Onde, Tipo)
    End Sub

    Private Sub CRMATR2_Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal Onde As String, ByVal Tipo As Short) Handles CRMATR2.Erro
        Dim Resposta As Short

        Resposta = oErr.CR_ExibeErros(CodErro, Descricao, 16, Onde, Tipo)
    End Sub
    ''' <summary>
    ''' Shows the form modally (1 is the VB6 modal style), so the caller waits until the form is
    ''' unloaded.
    ''' </summary>
    Public Sub Exibe()
        Me.Show(1)
    End Sub

    ''' <summary>
    ''' On a successful pick, copies the person's data, turning the 1/0 type codes into booleans,
    ''' then lists that person's supervisors.
    ''' </summary>
    Private Sub CRMATR1_Resposta(ByVal Status As Boolean) Handles CRMATR1.Resposta

        With CRMATR1
            If Status = True Then
                Me.mCodPessoa = .CR_oCodPessoa
                Me.mMatricula = .CR_oMatricula
                Me.mNomePessoa = .CR_oNomePessoa
                Me.mNroFilial = .CR_oNroFilial
                Me.mCodAgrupMatr = .CR_oCodAgrupMatr
                If .CR_oTpPessoaCadastro = 1 Then
                    Me.mCadastroNormal = True
                Else
                    Me.mCadastroNormal = False
                End If
                If .CR_oTpPessoaFisica = 1 Then
                    Me.mPessoaFisica = True
                Else
                    Me.mPessoaFisica = False
                End If
                Me.mTipoPessoa = .CR_oTpPessoaCodigo

                sBuscaSupervisores()
                CRTBAR1.CR_SetBarra("1222200")

            Else
                ' Clearing the employee empties the list and returns the toolbar to the state it
                ' has on load, with Incluir disabled until an employee is chosen.
                grSupervisores.Clear()
                sMontaGrid()

                Me.mCodPessoa = 0
                CRTBAR1.CR_SetBarra("2222200")
            End If
        End With
    End Sub

    ''' <summary>
    ''' Mirrors CRMATR1_Resposta for the supervisor but does not reload the grid. A cleared pick
    ''' sets the supervisor to 0, so SALVA will stop.
    ''' </summary>
    Private Sub CRMATR2_Resposta(ByVal Status As Boolean) Handles CRMATR2.Resposta

        With CRMATR2
            If Status = True Then
                Me.mCodPessoaSuperv = .CR_oCodPessoa
                Me.mMatriculaSuperv = .CR_oMatricula
                Me.mNomePessoaSuperv = .CR_oNomePessoa
                Me.mNroFilialSuperv = .CR_oNroFilial
                Me.mCodAgrupMatrSuperv = .CR_oCodAgrupMatr
                If .CR_oTpPessoaCadastro = 1 Then
                    Me.mCadastroNormalSuperv = True
                Else
                    Me.mCadastroNormalSuperv = False
                End If
                If .CR_oTpPessoaFisica = 1 Then
                    Me.mPessoaFisicaSuperv = True
                Else
                    Me.mPessoaFisicaSuperv = False
                End If
                Me.mTipoPessoaSuperv = .CR_oTpPessoaCodigo

            Else
                Me.mCodPessoaSuperv = 0
            End If
        End With
    End Sub

    ''' <summary>
    ''' Handles every toolbar action. Editing locks CRMATR1 and the grid so the person and the row
    ''' cannot change under an open edit, and CANCELA undoes both. A runtime error is shown once and
    ''' the handler exits.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

        On Error GoTo Trata_Erro

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Select Case button.Key

            Case "INCLUI"

                Me.frEdicao.Caption = "Inclusão"
                Me.frEdicao.ZOrder(0)
                Me.txeDataAlteracao.Text = ""
                ' A clicked row's supervisor is not the new entry's.
                Me.mCodPessoaSuperv = 0

                Me.frEdicao.Visible = True

                CRTBAR1.CR_SetBarra("2221100")

                grSupervisores.Enabled = False

                CRMATR1.CR_iBloqueado = True

            Case "EDITA"

                Me.frEdicao.Caption = "Edição"
                Me.frEdicao.ZOrder(0)

                ' Preloads the supervisor selector with the clicked row's supervisor and the date
                ' box with that row's date.
                CRMATR2.CR_SetPessoa(Me.mCodPessoaSuperv)
                Me.txeDataAlteracao.Text = mDataAlteracao

                Me.frEdicao.Visible = True

                CRTBAR1.CR_SetBarra("2221100")

                grSupervisores.Enabled = False

                CRMATR1.CR_iBloqueado = True

            Case "EXCLUI"

                ' The delete key is the person, the supervisor and the date string taken from the
                ' clicked grid row.
                If VBLibrary.VB6Methods.MsgBox6("Deseja realmente excluir este registro?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Aviso") = MsgBoxResult.No Then Exit Sub

                With oHistChefias

                    .CodPessoa = Me.mCodPessoa
                    .CodPessoaSuperv = Me.mCodPessoaSuperv
                    .DataAlteracao = Me.mDataAlteracao

                    .Exclui(oHistChefias)

                    ' Pressing Cancel closes the edit frame and restores the grid and toolbar
                    ' before the list is reloaded.
                    CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crCANCELA)

                    sBuscaSupervisores()

                End With

            ' Both Inclusão and Edição end here, and both save through Inclui.
            Case "SALVA"

                If Me.mCodPessoaSuperv <= 0 Then
                    VBLibrary.VB6Methods.MsgBox6("Nenhum supervisor selecionado!", MsgBoxStyle.Critical, "Aviso")
                    CRMATR1.SetFocus()
                    Exit Sub
                End If

                If CRLib80.CRBiblioteca.GetTextBoxValue(Me.txeDataAlteracao) = "" Then
                    VBLibrary.VB6Methods.MsgBox6("Data inválida!", MsgBoxStyle.Critical, "Aviso")
                    Me.txeDataAlteracao.SetFocus()
                    Exit Sub
                End If

                With oHistChefias

                    .CodPessoa = Me.mCodPessoa
                    .CodPessoaSuperv = Me.mCodPessoaSuperv
                    .DataAlteracao = Me.txeDataAlteracao.FormattedText
                    ' Branch and company are looked up from the supervisor's person code rather
                    ' than taken from the selector.
                    .NroFilialSuperv = oModObj.CR_fGetFilialPessoa(Me.mCodPessoaSuperv)
                    .CodEmpresaSuperv = oModObj.CR_fGetEmpresaPessoa(Me.mCodPessoaSuperv)

                    .Inclui(oHistChefias)

                    CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crCANCELA)

                    sBuscaSupervisores()

                End With

            Case "CANCELA"

                Me.frEdicao.Visible = False

                Me.txeDataAlteracao.Text = ""
                grSupervisores.Enabled = True
                ' Collapsing the selection to the current cell removes the full-row highlight made
                ' by a row click.
                grSupervisores.ColSel = grSupervisores.Col
                grSupervisores.RowSel = grSupervisores.Row

                CRMATR2.CR_Reset()
                CRMATR1.CR_iBloqueado = False

                CRTBAR1.CR_SetBarra("1222200")

            Case "SAI"

                VBLibrary.VB6Methods.Unload6(Me)

        End Select

Trata_Saida:

        Exit Sub

Trata_Erro:

        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 0, "Operação", 0)

        Resume Trata_Saida

    End Sub

    Private Sub Form_Load() Handles Me.Load
        Call setaHelpContextID(Me)

        Me.Icon = FMDI.Icon

        lsUsrPrivInd = P_Priv.CadChefias
        ' Centers the form inside FMDI. For example, a frame 9000 high and a form 5000 high give
        ' Top = 2000.
        Me.Top = (FMDI.Height - Me.Height) / 2
        Me.Left = (FMDI.Width - Me.Width) / 2

        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("2222200")

        With oHistChefias

            .BDConexao = HSIS.BDConexao
            .BDClasse = HSIS.BDClasse

        End With

        With MATRIC

            ' The same MATRIC settings are in place for both CR_fStartMATRIC calls below.
            If HSIS.IndCandidato = True Then .Candidato = 1 Else .Candidato = 0

            .Cadastro = P_NENHUM
            .Pessoa = P_NENHUM
            .Situacao = P_NENHUM
            .PermiteSelecao = True

        End With

        Call CR_fStartMATRIC(CRMATR1)
        Call CR_fStartMATRIC(CRMATR2)

        ' Only a person preset through CodPessoa is selected here; otherwise the grid starts with
        ' headers only.
        If mCodPessoa <> 0 Then CRMATR1.CR_SetPessoa(mCodPessoa)

        ' The auxiliary grid stays hidden except while sBuscaSupervisores fills the main grid.
        grSupervisoresAux.Left = 120
        grSupervisoresAux.Visible = False
        grSupervisores.Visible = True

        Call sMontaGrid()
    End Sub


    ''' <summary>
    ''' Rebuilds the seven-column layout and the header row. Column 6 has width 0 and holds the
    ''' supervisor's person code, which the grid clicks read back. It is called after each Clear,
    ''' because Clear also erases the header texts.
    ''' </summary>
    Sub sMontaGrid()

        grSupervisores.Cols = 7
        grSupervisores.Rows = 20

        grSupervisores.ColWidth(0) = 1100
        grSupervisores.ColWidth(1) = 800
        grSupervisores.ColWidth(2) = 800
        grSupervisores.ColWidth(3) = 1100
        grSupervisores.ColWidth(4) = 3420
        grSupervisores.ColWidth(5) = 1100
        grSupervisores.ColWidth(6) = 0

        grSupervisores.Row = 0
        grSupervisores.Col = 0
        grSupervisores.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
        grSupervisores.Text = "Data"
        grSupervisores.Col = 1
        grSupervisores.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftTop
        grSupervisores.Text = "Empresa"
        grSupervisores.Col = 2
        grSupervisores.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
        grSupervisores.Text = "Filial"
        grSupervisores.Col = 3
        grSupervisores.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftTop
        grSupervisores.Text = "Matr. Superv."
        grSupervisores.Col = 4
        grSupervisores.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
        grSupervisores.Text = "Nome Superv."
        grSupervisores.Col = 5
        grSupervisores.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
        grSupervisores.Text = "Nro Registro"
        grSupervisores.Col = 6
        grSupervisores.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
        grSupervisores.Text = ""

    End Sub

    ''' <summary>
    ''' Reloads the grid from oHistChefias for mCodPessoa, reading records while Retorno is 0 and
    ''' advancing with LeProximo.
    ''' </summary>
    Private Sub sBuscaSupervisores()

        On Error GoTo Trata_Erro

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        grSupervisores.Clear()

        Call sMontaGrid()

        Dim I As Short

        With oHistChefias

            .Carrega(mCodPessoa)

            I = 0

            ' The main grid is hidden behind grSupervisoresAux while rows are written and is shown
            ' again at the end.
            grSupervisoresAux.Visible = True
            grSupervisores.Visible = False

            Do While .Retorno = 0

                I = I + 1

                ' Rows grows with each record, leaving the header plus 15 empty rows around the
                ' data. For example, three records give 19 rows.
                grSupervisores.Rows = I + 16

                grSupervisores.Row = I

                grSupervisores.Col = 0
                grSupervisores.ColAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
                grSupervisores.Text = VBLibrary.VB6Methods.Format6(.DataAlteracao, "dd/MM/yyyy", 0, 0)
                grSupervisores.Col = 1
                grSupervisores.ColAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftTop
                grSupervisores.Text = .CodEmpresaSuperv
                grSupervisores.Col = 2
                grSupervisores.ColAlignment(2) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
                grSupervisores.Text = .NroFilialSuperv
                grSupervisores.Col = 3
                grSupervisores.ColAlignment(3) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftTop
                ' Matricula, name and registry number come from per-row lookups on the supervisor
                ' code, so each record costs three extra calls.
                grSupervisores.Text = oModObj.CR_fGetMatrExterna(.CodPessoaSuperv)
                grSupervisores.Col = 4
                grSupervisores.ColAlignment(4) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
                grSupervisores.Text = oModObj.CR_fGetNomePessoa(.CodPessoaSuperv)

                grSupervisores.Col = 5
                grSupervisores.ColAlignment(5) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
                grSupervisores.Text = oModObj.CR_fGetNroRegistro((.CodPessoaSuperv))
                grSupervisores.Col = 6
                grSupervisores.Text = .CodPessoaSuperv

                If I > grSupervisores.Rows - 1 Then
                    grSupervisores.Rows = I + 1
                End If

                .LeProximo()

            Loop

        End With

        ' With no records, the placeholder goes in the name column. Column 1 stays empty, so a
        ' click on that row is ignored.
        If I = 0 Then

            grSupervisores.Row = 1
            grSupervisores.Col = 4
            grSupervisores.Text = "<tabela vazia>"
            CRTBAR1.CR_SetBarra("1222200")

        End If

        grSupervisoresAux.Visible = False
        grSupervisores.Visible = True

Trata_Saida:
        ' Reached both on success and after an error, so the hourglass is cleared either way.
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Trata_Erro:
        Call oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Lista Supervisores")
        Resume Trata_Saida
        Resume

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles Me.Unload
        On Error Resume Next
    End Sub

    ''' <summary>
    ''' A row counts only if its Empresa column has text. The handler stores the row's date and
    ''' hidden supervisor code for EDITA and EXCLUI, then highlights the whole row.
    ''' </summary>
    Private Sub grSupervisores_Click() Handles grSupervisores.Click

        grSupervisores.Col = 1

        If Me.grSupervisores.Text <> "" Then

            grSupervisores.Col = 0
            Me.mDataAlteracao = grSupervisores.Text
            grSupervisores.Col = 6
            ' Text is assigned to an Integer field under Option Strict Off, so the hidden column
            ' must hold a number.
            Me.mCodPessoaSuperv = grSupervisores.Text

            grSupervisores.Col = 0
            grSupervisores.ColSel = grSupervisores.Cols - 1

            CRTBAR1.CR_SetBarra("1112200")

        End If

    End Sub

    ''' <summary>
    ''' Makes the same selection as a single click, then goes straight into editing by pressing the
    ''' ALTERA button.
    ''' </summary>
    Private Sub grSupervisores_DblClick() Handles grSupervisores.DblClick
        grSupervisores.Col = 1
        If Me.grSupervisores.Text <> "" Then
            grSupervisores.Col = 0
            Me.mDataAlteracao = grSupervisores.Text
            grSupervisores.Col = 6
            Me.mCodPessoaSuperv = grSupervisores.Text

            grSupervisores.Col = 0
            grSupervisores.ColSel = grSupervisores.Cols - 1

            CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crALTERA)
            CRTBAR1.CR_SetBarra("2221100")
        End If
    End Sub

End Class
