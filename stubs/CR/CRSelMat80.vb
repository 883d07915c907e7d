' Stand-in for CRSelMat80, the maker's person selector control: CRMATR takes a matrícula typed by the
' user (or a person's code from CR_SetPessoa, or a pick from its list), looks the person up in
' MATRICULA_EXTERNA and answers through Resposta (True: the CR_o* values hold the person).
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace CRSelMat80

    ''' <summary>Which registers a selector takes (regular, candidates or both).</summary>
    Public Enum crEnumTipoCadastro
        crInexistente = -1
        crAmbos = 0
        crEnumTCadTodos = 0
    End Enum

    ''' <summary>Which person types a selector takes.</summary>
    Public Enum crEnumTipoPessoa
        crInexistente = -1
        crTodos = 0
        crEnumTPesNaoDefinido = 0
    End Enum

    ''' <summary>Which last situations a selector takes.</summary>
    Public Enum crEnumUltimaSituacao
        crInexistente = -1
        crTodos = 0
        crEnumUSitNaoDefinido = 0
    End Enum

    Public Class CRMATR
        Inherits UserControl
        Implements ISupportInitialize

        ''' <summary>True: a person was found and the CR_o* values hold it; False: the selector is empty.</summary>
        Public Event Resposta(ByVal Status As Boolean)
        Public Event Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal Onde As String, ByVal Tipo As Short)

        ''' <summary>The database the selectors read; set once at start-up.</summary>
        Public Shared Conexao As ADODB.Connection

        Private Const COLUNAS As String = "SELECT m.mteCodPessoa, m.mteNroMatrExterno, m.mteNomeExtenso, m.mteNroFilial, m.mteCodAgrupMatr, m.mteUltSituacao, m.mteCandidato, p.pesTipoPessoa FROM MATRICULA_EXTERNA m LEFT JOIN PESSOA_PESS p ON p.pesCodPessoa = m.mteCodPessoa WHERE "

        Private ReadOnly mRotulo As New Label With {.Text = "Matrícula:", .AutoSize = True}
        Private ReadOnly mMatricula As New TextBox
        Private ReadOnly mLista As New Button With {.Text = "..."}
        Private ReadOnly mNome As New Label With {.AutoSize = False, .BorderStyle = BorderStyle.Fixed3D}
        Private mLida As String = ""
        Private mBloqueado As Boolean
        Private mPermiteSelecao As Boolean = True

        Public Sub New()
            mRotulo.Location = New Point(4, 8)
            mMatricula.SetBounds(66, 4, 90, 20)
            mLista.SetBounds(160, 3, 26, 22)
            mNome.SetBounds(192, 4, 300, 20)
            mNome.Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right
            Controls.AddRange(New Control() {mRotulo, mMatricula, mLista, mNome})
            AddHandler mMatricula.Validated, Sub() Digitada()
            AddHandler mMatricula.KeyDown, Sub(s, e) If e.KeyCode = Keys.Enter Then Digitada()
            AddHandler mLista.Click, Sub() Seleciona()
        End Sub

        Public ReadOnly Property CR_oCodPessoa As Integer
        Public ReadOnly Property CR_oMatricula As Integer
        Public ReadOnly Property CR_oNomePessoa As String = ""
        Public ReadOnly Property CR_oNroFilial As Integer
        Public ReadOnly Property CR_oCodAgrupMatr As String = ""
        Public ReadOnly Property CR_oUltimaSituacao As String = ""
        Public ReadOnly Property CR_oTpPessoaCodigo As String = ""
        ''' <summary>1 for a regular register, 2 for a candidate.</summary>
        Public ReadOnly Property CR_oTpPessoaCadastro As Integer
        ''' <summary>1: a natural person (every register held by matrícula is one).</summary>
        Public ReadOnly Property CR_oTpPessoaFisica As Integer

        ''' <summary>The company whose matrículas are taken; empty takes any.</summary>
        Public Property CR_iCodEmpresa As String = ""
        Public Property AutoRedraw As Boolean
        Public Property ScaleMode As Integer
        Public Property BackStyle As Integer

        ''' <summary>While True the person can't be changed by the user.</summary>
        Public Property CR_iBloqueado As Boolean
            Get
                Return mBloqueado
            End Get
            Set(ByVal value As Boolean)
                mBloqueado = value
                mMatricula.ReadOnly = value
                mLista.Enabled = Not value AndAlso mPermiteSelecao
            End Set
        End Property

        ''' <summary>Whether the list button is offered.</summary>
        Public Property CR_iPermiteSelecao As Boolean
            Get
                Return mPermiteSelecao
            End Get
            Set(ByVal value As Boolean)
                mPermiteSelecao = value
                mLista.Visible = value
                mLista.Enabled = value AndAlso Not mBloqueado
            End Set
        End Property

        ''' <summary>Shows the person with this code and answers through Resposta.</summary>
        Public Sub CR_SetPessoa(ByVal CodPessoa As Integer)
            mMatricula.Text = ""
            Busca("m.mteCodPessoa = ?", CodPessoa)
        End Sub

        ''' <summary>Empties the selector without answering.</summary>
        Public Sub CR_Inicializa()
            Limpa()
            mMatricula.Text = ""
            mLida = ""
        End Sub

        ''' <summary>Empties the selector and answers False.</summary>
        Public Sub CR_Reset()
            CR_Inicializa()
            RaiseEvent Resposta(False)
        End Sub

        Public Sub SetFocus()
            mMatricula.Focus()
        End Sub

        Private Sub Limpa()
            _CR_oCodPessoa = 0 : _CR_oMatricula = 0 : _CR_oNomePessoa = "" : _CR_oNroFilial = 0
            _CR_oCodAgrupMatr = "" : _CR_oUltimaSituacao = "" : _CR_oTpPessoaCodigo = ""
            _CR_oTpPessoaCadastro = 0 : _CR_oTpPessoaFisica = 0
            mNome.Text = ""
        End Sub

        ' The user typed a matrícula (Enter or leaving the box): look it up once per change.
        Private Sub Digitada()
            Dim lTexto As String = Trim(mMatricula.Text)
            If lTexto = mLida OrElse mBloqueado Then Exit Sub
            mLida = lTexto
            If lTexto = "" Then
                Limpa()
                RaiseEvent Resposta(False)
            ElseIf Not IsNumeric(lTexto) Then
                Limpa()
                mNome.Text = "(matrícula inválida)"
                RaiseEvent Resposta(False)
            Else
                Busca("CAST(m.mteNroMatrExterno AS VARCHAR(30)) = ?", CStr(CLng(lTexto)))
            End If
        End Sub

        ' The list button: every matrícula of the company, picked in the pick list's list.
        Private Sub Seleciona()
            Try
                Dim lSql As String = "SELECT mteNroMatrExterno, mteNomeExtenso, mteCodPessoa FROM MATRICULA_EXTERNA" &
                    If(Trim(CR_iCodEmpresa) <> "", " WHERE mteCodEmpresa = '" & Replace(Trim(CR_iCodEmpresa), "'", "''") & "'", "")
                Dim lLeitor As Func(Of Boolean, List(Of String())) = Function(pAlfa As Boolean) CRPLst80.PL.Le(Conexao, lSql & If(pAlfa, " ORDER BY mteNomeExtenso", " ORDER BY mteNroMatrExterno"), Nothing)
                Using lLista As New CRPLst80.PLLista("Matrículas", {"Matrícula", "Nome", "ID Pessoa"}, lLeitor, False, lLeitor(False))
                    If lLista.ShowDialog() = DialogResult.OK Then CR_SetPessoa(CInt(lLista.Escolhida(2)))
                End Using
            Catch ex As Exception
                RaiseEvent Erro(Err.Number, ex.Message, "Seleção de matrícula", 0)
            End Try
        End Sub

        ' Reads the person (in CR_iCodEmpresa when given), shows it and answers through Resposta.
        Private Sub Busca(ByVal pCondicao As String, ByVal pValor As Object)
            Dim lAchou As Boolean
            Limpa()
            Try
                Dim lCmd As New ADODB.Command With {.ActiveConnection = Conexao, .CommandText = COLUNAS & pCondicao}
                lCmd.Parameters.Append(lCmd.CreateParameter("p1", If(TypeOf pValor Is String, ADODB.DataTypeEnum.adVarChar, ADODB.DataTypeEnum.adInteger), ADODB.ParameterDirectionEnum.adParamInput, 0, pValor))
                If Trim(CR_iCodEmpresa) <> "" Then
                    lCmd.CommandText &= " AND m.mteCodEmpresa = ?"
                    lCmd.Parameters.Append(lCmd.CreateParameter("p2", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 0, Trim(CR_iCodEmpresa)))
                End If
                lCmd.CommandText &= " ORDER BY m.mteCodEmpresa, m.mteNroMatrExterno"
                Dim lRs As ADODB.Recordset = lCmd.Execute()
                If Not lRs.EOF Then
                    lAchou = True
                    _CR_oCodPessoa = CInt(lRs.Fields("mteCodPessoa").Value)
                    _CR_oMatricula = CInt(lRs.Fields("mteNroMatrExterno").Value)
                    _CR_oNomePessoa = Texto(lRs.Fields("mteNomeExtenso").Value)
                    _CR_oNroFilial = CInt(If(IsDBNull(lRs.Fields("mteNroFilial").Value), 0, lRs.Fields("mteNroFilial").Value))
                    _CR_oCodAgrupMatr = Texto(lRs.Fields("mteCodAgrupMatr").Value)
                    _CR_oUltimaSituacao = Texto(lRs.Fields("mteUltSituacao").Value)
                    _CR_oTpPessoaCodigo = Texto(lRs.Fields("pesTipoPessoa").Value)
                    _CR_oTpPessoaCadastro = If(Texto(lRs.Fields("mteCandidato").Value) = "1", 2, 1)
                    _CR_oTpPessoaFisica = 1
                End If
                lRs.Close()
            Catch ex As Exception
                RaiseEvent Erro(Err.Number, ex.Message, "Busca de matrícula", 0)
            End Try
            If lAchou Then
                mMatricula.Text = CStr(CR_oMatricula)
                mNome.Text = CR_oNomePessoa
            ElseIf mMatricula.Text <> "" Then
                mNome.Text = "(matrícula não encontrada)"
            End If
            mLida = Trim(mMatricula.Text)
            RaiseEvent Resposta(lAchou)
        End Sub

        Private Shared Function Texto(ByVal pValor As Object) As String
            Return If(pValor Is Nothing OrElse IsDBNull(pValor), "", Trim(Convert.ToString(pValor)))
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
