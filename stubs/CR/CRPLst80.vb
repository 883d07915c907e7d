' Stand-in for CRPLst80, the maker's pick-list control: PL lists rows of a database table (through the
' connection the form hands it in DBConexao) in a modal list (PLLista), and reports the row the user
' picked through Change with its columns in Retorno1..3, or a failure through TrapError.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace CRPLst80

    ''' <summary>The kind of list. The list's data decide what it shows: with Campo1 given, the columns
    ''' Campo1..4 of the table or join in Sql; without it, Sql names a subject table whose code
    ''' (cadCodDetAssunto, else its first column) and name (cadDenominacao, else its second) are listed.</summary>
    Public Enum crEnumTipoPickList
        PLTPadrao = 0
        crCod_Den = 1
        crListEmLinha = 2
        plSemCodigo = 3
        plComCodigo = 4
        crPLLista = 5
        crTipoLista = 6
        CrPLsDados = 7
        crpTabCaracter = 8
        crpTabTodos = 9
        crTipoNormal = 10
        crTipo1 = 11
        crEmpresa = 12
        crLOTACAO = 13
        crMATRICULA = 14
        crGRAU_CHEFIA = 15
        crOBS = 16
        crPLCodigo = 17
        crPLPessoaM = 18
        crPLST = 19
        crtbCodigo = 20
        plBanco = 21
        PL1Tabela = 22
        PLTArvore = 23
        CRPLS_CUSTOMIZADA = 24
        crEnumTipoPickList_CHEFIA_SISGER = 25
        crEnumTipoPickList_LOT_SISGER = 26
        crEnumTipoPickList_MATR_SISGER = 27
    End Enum

    Public Class PL
        Inherits UserControl
        Implements ISupportInitialize

        ''' <summary>Status True: a row was picked (Retorno1..3 hold it); False: the list was closed without one.</summary>
        Public Event Change(ByVal Indice As Short, ByVal Status As Boolean)
        Public Event TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String)

        Private mInvisivel As Boolean

        Public Property DBConexao As ADODB.Connection
        Public Property DBClasse As Short
        Public Property Indice As Short
        Public Property Tipo As crEnumTipoPickList
        Public Property Titulo As String = ""
        ''' <summary>A table name, a table (or join) with its WHERE clause, or a subject table.</summary>
        Public Property Sql As String = ""
        Public Property Campo1 As String = ""
        Public Property Campo2 As String = ""
        Public Property Campo3 As String = ""
        Public Property Campo4 As String = ""
        Public Property TituloCol1 As String = ""
        Public Property TituloCol2 As String = ""
        Public Property TituloCol3 As String = ""
        Public Property TituloCol4 As String = ""
        ''' <summary>Order by code / by name: "ORDER BY ..." or just the column list.</summary>
        Public Property SqlOrdCod As String = ""
        Public Property SqlOrdAlfa As String = ""
        Public Property MatrInicial As String = ""
        Public Property CodEmpresa As String = ""
        Public Property Restricao As String = ""
        Public Property UserGrupo As String = ""
        Public Property UserID As String = ""
        Public Property KeyPreview As Boolean
        Public Property AutoRedraw As Boolean
        Public ReadOnly Property Retorno1 As String = ""
        Public ReadOnly Property Retorno2 As String = ""
        Public ReadOnly Property Retorno3 As String = ""

        Public Sub New()
            Size = New Size(22, 22)
        End Sub

        ''' <summary>Hidden on the running form; the list opens through Ativa.</summary>
        Public Property InvisibleAtRuntime As Boolean
            Get
                Return mInvisivel
            End Get
            Set(ByVal value As Boolean)
                mInvisivel = value
                Visible = Not value
            End Set
        End Property

        ''' <summary>Reads the rows, shows the list and raises Change (or TrapError). Campo1..4, TituloCol1..4,
        ''' SqlOrdCod, SqlOrdAlfa and MatrInicial hold for this one call; the connection, Sql and Titulo stay.</summary>
        Public Sub Ativa()
            Dim lEscolha As String() = Nothing
            Dim lErro As Exception = Nothing
            Dim lCodErro As Integer
            Try
                If DBConexao Is Nothing Then Throw New InvalidOperationException("A lista não tem conexão (DBConexao).")
                Dim lTitulos As String()
                Dim lLeitor As Func(Of Boolean, List(Of String()))
                If Trim(Campo1) = "" Then
                    lTitulos = {"Código", "Denominação"}
                    lLeitor = LeitorAssunto()
                Else
                    Dim lCampos As New List(Of String) From {Campo1, Campo2}
                    If Trim(Campo3) <> "" Then lCampos.Add(Campo3)
                    If Trim(Campo3) <> "" AndAlso Trim(Campo4) <> "" Then lCampos.Add(Campo4)
                    Dim lDadas As String() = {TituloCol1, TituloCol2, TituloCol3, TituloCol4}
                    lTitulos = New String(lCampos.Count - 1) {}
                    For i As Integer = 0 To lCampos.Count - 1
                        lTitulos(i) = If(Trim(lDadas(i)) <> "", lDadas(i), If(i = 0, "Código", If(i = 1, "Denominação", lCampos(i))))
                    Next
                    lLeitor = LeitorCampos(lCampos, Ordem(SqlOrdCod, 1), Ordem(SqlOrdAlfa, 2))
                End If
                Dim lAlfa As Boolean = Trim(SqlOrdCod) = "" AndAlso Trim(SqlOrdAlfa) <> ""
                Dim lLinhas As List(Of String()) = lLeitor(lAlfa)
                Using lLista As New PLLista(If(Titulo, ""), lTitulos, lLeitor, lAlfa, lLinhas)
                    If lLista.ShowDialog() = DialogResult.OK Then lEscolha = lLista.Escolhida
                End Using
            Catch ex As Exception
                lErro = ex
                lCodErro = Err.Number
            End Try
            Campo1 = "" : Campo2 = "" : Campo3 = "" : Campo4 = ""
            TituloCol1 = "" : TituloCol2 = "" : TituloCol3 = "" : TituloCol4 = ""
            SqlOrdCod = "" : SqlOrdAlfa = "" : MatrInicial = ""
            If lErro IsNot Nothing Then
                RaiseEvent TrapError(1, lCodErro, lErro.Message, "Lista " & Titulo & " (" & Sql & ")")
                Exit Sub
            End If
            _Retorno1 = "" : _Retorno2 = "" : _Retorno3 = ""
            If lEscolha IsNot Nothing Then
                _Retorno1 = lEscolha(0)
                _Retorno2 = If(lEscolha.Length > 1, lEscolha(1), "")
                _Retorno3 = If(lEscolha.Length > 2, lEscolha(2), "")
            End If
            RaiseEvent Change(Indice, lEscolha IsNot Nothing)
        End Sub

        ' "ORDER BY" clause from what the form gave, or by the column's place when it gave none.
        Private Shared Function Ordem(ByVal pDada As String, ByVal pColuna As Integer) As String
            pDada = Trim(If(pDada, ""))
            If pDada = "" Then Return " ORDER BY " & pColuna
            If pDada.StartsWith("ORDER BY", StringComparison.OrdinalIgnoreCase) Then Return " " & pDada
            Return " ORDER BY " & pDada
        End Function

        Private Function LeitorCampos(ByVal pCampos As List(Of String), ByVal pOrdCod As String, ByVal pOrdAlfa As String) As Func(Of Boolean, List(Of String()))
            Dim lSql As String = "SELECT " & String.Join(", ", pCampos) & " FROM " & Sql
            Dim lCnx As ADODB.Connection = DBConexao
            Return Function(pAlfa As Boolean) Le(lCnx, lSql & If(pAlfa, pOrdAlfa, pOrdCod), Nothing)
        End Function

        ' A subject table: read once, its code and name columns picked by name or place, sorted here.
        Private Function LeitorAssunto() As Func(Of Boolean, List(Of String()))
            Dim lLinhas As List(Of String()) = Le(DBConexao, "SELECT * FROM " & Sql, {"cadCodDetAssunto", "cadDenominacao"})
            Return Function(pAlfa As Boolean)
                       Dim lCol As Integer = If(pAlfa, 1, 0)
                       Dim lOrdenadas As New List(Of String())(lLinhas)
                       lOrdenadas.Sort(Function(a, b) Compara(a(lCol), b(lCol)))
                       Return lOrdenadas
                   End Function
        End Function

        Friend Shared Function Compara(ByVal a As String, ByVal b As String) As Integer
            Dim x, y As Double
            If Double.TryParse(a, x) AndAlso Double.TryParse(b, y) Then Return x.CompareTo(y)
            Return String.Compare(a, b, StringComparison.CurrentCultureIgnoreCase)
        End Function

        ''' <summary>Runs a SELECT and returns its rows as text (NULL as ""). With pColunas, each row holds the
        ''' named columns (or, missing a name, the column in that place).</summary>
        Friend Shared Function Le(ByVal pCnx As ADODB.Connection, ByVal pSql As String, ByVal pColunas As String()) As List(Of String())
            Dim lLinhas As New List(Of String())
            Dim lRs As ADODB.Recordset = pCnx.Execute(pSql)
            Dim lOrdem As New List(Of Integer)
            If pColunas Is Nothing Then
                For i As Integer = 0 To lRs.Fields.Count - 1
                    lOrdem.Add(i)
                Next
            Else
                For p As Integer = 0 To pColunas.Length - 1
                    Dim lAchou As Integer = Math.Min(p, lRs.Fields.Count - 1)
                    For i As Integer = 0 To lRs.Fields.Count - 1
                        If String.Equals(lRs.Fields(i).Name, pColunas(p), StringComparison.OrdinalIgnoreCase) Then lAchou = i
                    Next
                    lOrdem.Add(lAchou)
                Next
            End If
            Do While Not lRs.EOF
                Dim lLinha(lOrdem.Count - 1) As String
                For i As Integer = 0 To lOrdem.Count - 1
                    Dim lValor As Object = lRs.Fields(lOrdem(i)).Value
                    lLinha(i) = If(lValor Is Nothing OrElse TypeOf lValor Is DBNull, "", Convert.ToString(lValor))
                Next
                lLinhas.Add(lLinha)
                lRs.MoveNext()
            Loop
            lRs.Close()
            Return lLinhas
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>The modal list a pick list shows: one row per database row, ordered by code or by name.
    ''' Enter, a double click or OK picks the selected row; Esc or Cancelar closes without one. When it
    ''' opens it raises the shared event Aberta, so code (a test) can pick with Escolhe(row) or Cancela().</summary>
    Public Class PLLista
        Inherits Form

        ''' <summary>Raised each time a list has opened (on screen, modal).</summary>
        Public Shared Event Aberta(ByVal Lista As PLLista)

        Private ReadOnly mGrade As New ListView
        Private ReadOnly mPorCodigo As New RadioButton
        Private ReadOnly mPorNome As New RadioButton
        Private ReadOnly mLeitor As Func(Of Boolean, List(Of String()))
        Private mLinhas As List(Of String())
        Private mEscolhida As String()

        Friend Sub New(ByVal pTitulo As String, ByVal pColunas As String(), ByVal pLeitor As Func(Of Boolean, List(Of String())), ByVal pAlfa As Boolean, ByVal pLinhas As List(Of String()))
            mLeitor = pLeitor
            Text = pTitulo
            ClientSize = New Size(520, 380)
            StartPosition = FormStartPosition.CenterScreen
            FormBorderStyle = FormBorderStyle.FixedDialog
            MinimizeBox = False
            MaximizeBox = False
            ShowInTaskbar = False

            mGrade.View = View.Details
            mGrade.FullRowSelect = True
            mGrade.HideSelection = False
            mGrade.MultiSelect = False
            mGrade.GridLines = True
            mGrade.Dock = DockStyle.Fill
            For Each lColuna As String In pColunas
                mGrade.Columns.Add(lColuna, If(mGrade.Columns.Count = 1, 300, 100))
            Next
            AddHandler mGrade.DoubleClick, Sub() Confirma()

            Dim lRodape As New Panel With {.Dock = DockStyle.Bottom, .Height = 36}
            mPorCodigo.Text = "Por código" : mPorCodigo.SetBounds(8, 8, 100, 22)
            mPorNome.Text = "Por nome" : mPorNome.SetBounds(112, 8, 100, 22)
            Dim lOk As New Button With {.Text = "OK"}
            lOk.SetBounds(340, 6, 80, 24)
            Dim lCancela As New Button With {.Text = "Cancelar", .DialogResult = DialogResult.Cancel}
            lCancela.SetBounds(428, 6, 80, 24)
            AddHandler lOk.Click, Sub() Confirma()
            lRodape.Controls.AddRange(New Control() {mPorCodigo, mPorNome, lOk, lCancela})
            AcceptButton = lOk
            CancelButton = lCancela
            Controls.Add(mGrade)
            Controls.Add(lRodape)

            If pAlfa Then mPorNome.Checked = True Else mPorCodigo.Checked = True
            Mostra(pLinhas)
            AddHandler mPorCodigo.CheckedChanged, Sub() If mPorCodigo.Checked Then Reordena(False)
            AddHandler mPorNome.CheckedChanged, Sub() If mPorNome.Checked Then Reordena(True)
        End Sub

        Private Sub Mostra(ByVal pLinhas As List(Of String()))
            mLinhas = pLinhas
            mGrade.BeginUpdate()
            mGrade.Items.Clear()
            For Each lLinha As String() In pLinhas
                mGrade.Items.Add(New ListViewItem(lLinha))
            Next
            mGrade.EndUpdate()
            If mGrade.Items.Count > 0 Then
                mGrade.Items(0).Selected = True
                mGrade.Items(0).Focused = True
            End If
        End Sub

        Private Sub Reordena(ByVal pAlfa As Boolean)
            Try
                Mostra(mLeitor(pAlfa))
            Catch ex As Exception
                MessageBox.Show(ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub

        Private Sub Confirma()
            If mGrade.SelectedIndices.Count = 0 Then Exit Sub
            mEscolhida = mLinhas(mGrade.SelectedIndices(0))
            DialogResult = DialogResult.OK
        End Sub

        Protected Overrides Sub OnShown(ByVal e As EventArgs)
            MyBase.OnShown(e)
            mGrade.Focus()
            RaiseEvent Aberta(Me)
        End Sub

        ''' <summary>How many rows the list shows.</summary>
        Public ReadOnly Property Linhas As Integer
            Get
                Return mLinhas.Count
            End Get
        End Property

        ''' <summary>The text of a cell (row and column from 0, in the order shown).</summary>
        Public Function Texto(ByVal Linha As Integer, ByVal Coluna As Integer) As String
            Return mLinhas(Linha)(Coluna)
        End Function

        ''' <summary>The picked row's columns, or Nothing.</summary>
        Public ReadOnly Property Escolhida As String()
            Get
                Return mEscolhida
            End Get
        End Property

        ''' <summary>Orders the list by name (True) or by code (False), as the two option buttons do.</summary>
        Public Sub Ordena(ByVal PorNome As Boolean)
            If PorNome Then mPorNome.Checked = True Else mPorCodigo.Checked = True
        End Sub

        ''' <summary>Selects row Linha (from 0, in the order shown) and picks it, as Enter does.</summary>
        Public Sub Escolhe(ByVal Linha As Integer)
            mGrade.SelectedIndices.Clear()
            mGrade.Items(Linha).Selected = True
            Confirma()
        End Sub

        ''' <summary>Closes the list without a pick, as Esc does.</summary>
        Public Sub Cancela()
            DialogResult = DialogResult.Cancel
        End Sub
    End Class

End Namespace

''' <summary>The kinds of pick list that some forms name unqualified.</summary>
Public Module CRPLstTipos
    Public Const crPLLot As CRPLst80.crEnumTipoPickList = CRPLst80.crEnumTipoPickList.crLOTACAO
End Module
