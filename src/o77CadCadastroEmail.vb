Option Strict Off
Option Explicit On

Imports VBLibrary

''' <summary>
''' Loads and maintains EML_CADASTRO_EMAIL rows (e-mail templates) by CodTipoEmail. Failures are raised with
''' Err.Raise, so callers must trap them.
''' </summary>
Friend Class o77CadCadastroEmail
  Implements IDisposable
  Const ctObj As String = "o77CadCadastroEmail:"
  Const ctErr As String = ""

  Private mCodErro As Integer

  Private mCnx As ADODB.Connection = Nothing
  Private mDset As ADODB.Recordset = Nothing
  '
  Private mCadastroEmails As Collection
  '
  Private mTipoBanco As Short = -1

  ''' <summary>
  ''' The connection given here serves every method; the class of the database comes from the
  ''' session and may be set again through BDClasse.
  ''' </summary>
  Public Sub New(ByVal pConexao As ADODB.Connection)
    MyBase.New()
    mCnx = pConexao
    mTipoBanco = CR77LibLogin.HSIS.BDClasse
  End Sub

  Public Property BDConexao() As ADODB.Connection
    Get
      BDConexao = mCnx
    End Get
    Set(ByVal Value As ADODB.Connection)
      mCnx = Value
    End Set
  End Property

  Public WriteOnly Property BDClasse() As Short
    Set(ByVal Value As Short)
      mTipoBanco = Value
    End Set
  End Property
  Public ReadOnly Property CadastroEmails() As Collection
    Get
      CadastroEmails = mCadastroEmails
    End Get
  End Property
  ''' <summary>
  ''' The Collection is 1-based, so the first template is Item(1).
  ''' </summary>
  Default Public ReadOnly Property Item(ByVal pIndice As Short) As o77CadastroEmail
    Get
      Item = mCadastroEmails.Item(CInt(pIndice))
    End Get
  End Property

  Public ReadOnly Property Contador() As Short
    Get
      Contador = mCadastroEmails.Count
    End Get
  End Property

  ''' <summary>
  ''' pCodigo "" loads every template, ordered by code; any other value loads that one template.
  ''' Each call builds a new collection.
  ''' </summary>
  Public Sub Carrega(ByVal pCodigo As String)

    Dim mObjeto As o77CadastroEmail

    sValida("Carrega")

    If Not mCadastroEmails Is Nothing Then mCadastroEmails = Nothing
    mCadastroEmails = New Collection

    If Trim(pCodigo) = "" Then
      mDset = fComando("SELECT * FROM EML_CADASTRO_EMAIL ORDER BY CodTipoEmail").Execute()
    Else
      mDset = fComando("SELECT * FROM EML_CADASTRO_EMAIL WHERE CodTipoEmail = ?", CInt(Val(pCodigo))).Execute()
    End If

    While Not mDset.EOF
      mObjeto = New o77CadastroEmail

      ' Concatenation turns a NULL column into "" or 0 instead of failing on DBNull.
      mObjeto.CodTipoEmail = "" & mDset.Fields("CodTipoEmail").Value
      mObjeto.Descricao = "" & mDset.Fields("Descricao").Value
      mObjeto.TipoEmail = Val("" & mDset.Fields("TipoEmail").Value)
      mObjeto.CodEmailCorp = "" & mDset.Fields("CodEmailCorp").Value
      mObjeto.CodAssinatura = Val("" & mDset.Fields("CodAssinatura").Value)
      mObjeto.Habilitado = Val("" & mDset.Fields("Habilitado").Value)
      mObjeto.Automatico = Val("" & mDset.Fields("Automatico").Value)
      mObjeto.AnexoEmail = "" & mDset.Fields("AnexoEmail").Value
      mObjeto.TextoEmail1 = "" & mDset.Fields("TextoEmail1").Value
      mObjeto.TextoEmail2 = "" & mDset.Fields("TextoEmail2").Value
      mObjeto.TextoEmail3 = "" & mDset.Fields("TextoEmail3").Value
      mObjeto.TextoEmail4 = "" & mDset.Fields("TextoEmail4").Value
      mObjeto.TextoEmail5 = "" & mDset.Fields("TextoEmail5").Value
      mObjeto.TextoEmail6 = "" & mDset.Fields("TextoEmail6").Value
      mObjeto.TextoEmail7 = "" & mDset.Fields("TextoEmail7").Value
      mObjeto.TextoEmail8 = "" & mDset.Fields("TextoEmail8").Value
      mObjeto.TextoEmail9 = "" & mDset.Fields("TextoEmail9").Value
      mObjeto.TextoEmail10 = "" & mDset.Fields("TextoEmail10").Value

      mCadastroEmails.Add(mObjeto)

      mDset.MoveNext()

      ' Lets the UI process messages while many rows load.
      VB6Methods.DoEvents6()
    End While

    mDset.Close()
    mDset = Nothing

  End Sub
  ''' <summary>
  ''' A CodTipoEmail already present raises 15 before anything is written.
  ''' </summary>
  Public Sub Inclui(ByVal pObjeto As o77CadastroEmail)

    sValida("Inclui")

    ' Verificamos se ja existe
    If BuscaChave(CInt(Val(pObjeto.CodTipoEmail))) Then
      mCodErro = 15
      Err.Raise(mCodErro, ctObj & "Inclui", , ctErr)
    End If

    With pObjeto
      fComando("INSERT INTO EML_CADASTRO_EMAIL (Descricao, TipoEmail, CodEmailCorp, CodAssinatura, Habilitado, Automatico, AnexoEmail, TextoEmail1, TextoEmail2, TextoEmail3, TextoEmail4, TextoEmail5, TextoEmail6, TextoEmail7, TextoEmail8, TextoEmail9, TextoEmail10, CodTipoEmail) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)", _
        .Descricao, CInt(.TipoEmail), .CodEmailCorp, CInt(.CodAssinatura), CInt(.Habilitado), CInt(.Automatico), .AnexoEmail, .TextoEmail1, .TextoEmail2, .TextoEmail3, .TextoEmail4, .TextoEmail5, .TextoEmail6, .TextoEmail7, .TextoEmail8, .TextoEmail9, .TextoEmail10, CInt(Val(.CodTipoEmail))).Execute()
    End With

  End Sub
  ''' <summary>
  ''' CodTipoEmail selects the row and cannot itself be changed; a missing code raises 45.
  ''' </summary>
  Public Sub Edita(ByVal pObjeto As o77CadastroEmail)

    sValida("Edita")

    If BuscaChave(CInt(Val(pObjeto.CodTipoEmail))) = False Then 'Não achou a chave
      mCodErro = 45
      Err.Raise(mCodErro, ctObj & "Edita", , ctErr)
    End If

    With pObjeto
      fComando("UPDATE EML_CADASTRO_EMAIL SET Descricao = ?, TipoEmail = ?, CodEmailCorp = ?, CodAssinatura = ?, Habilitado = ?, Automatico = ?, AnexoEmail = ?, TextoEmail1 = ?, TextoEmail2 = ?, TextoEmail3 = ?, TextoEmail4 = ?, TextoEmail5 = ?, TextoEmail6 = ?, TextoEmail7 = ?, TextoEmail8 = ?, TextoEmail9 = ?, TextoEmail10 = ? WHERE CodTipoEmail = ?", _
        .Descricao, CInt(.TipoEmail), .CodEmailCorp, CInt(.CodAssinatura), CInt(.Habilitado), CInt(.Automatico), .AnexoEmail, .TextoEmail1, .TextoEmail2, .TextoEmail3, .TextoEmail4, .TextoEmail5, .TextoEmail6, .TextoEmail7, .TextoEmail8, .TextoEmail9, .TextoEmail10, CInt(Val(.CodTipoEmail))).Execute()
    End With

  End Sub

  Private Function BuscaChave(ByVal pCodigo As Integer) As Boolean

    sValida("BuscaChave")

    Dim mdSet As ADODB.Recordset = fComando("SELECT CodTipoEmail FROM EML_CADASTRO_EMAIL WHERE CodTipoEmail = ?", pCodigo).Execute()

    BuscaChave = Not mdSet.EOF

    mdSet = Nothing

  End Function
  ''' <summary>
  ''' There is no existence check; a code with no row deletes nothing and raises nothing.
  ''' </summary>
  Public Sub Exclui(ByVal pObjeto As o77CadastroEmail)

    sValida("Exclui")

    fComando("DELETE FROM EML_CADASTRO_EMAIL WHERE CodTipoEmail = ?", CInt(Val(pObjeto.CodTipoEmail))).Execute()

  End Sub

  ''' <summary>
  ''' Returns the highest CodTipoEmail plus 1, and 1 on an empty table, where MAX yields NULL. The
  ''' number is not reserved, so Inclui may still raise 15 if another insert has taken it.
  ''' </summary>
  Public Function Proximo() As Short

    sValida("Proximo")

    Dim mdSet As ADODB.Recordset = fComando("SELECT MAX(CodTipoEmail) AS M FROM EML_CADASTRO_EMAIL").Execute()

    If IsDBNull(mdSet.Fields("M").Value) Then
      Proximo = 1
    Else
      Proximo = mdSet.Fields("M").Value + 1
    End If

    mdSet = Nothing

  End Function

  ''' <summary>
  ''' Raises CR1002_MsgConex without a connection and CR1020_MsgTipoClasse without a database class.
  ''' </summary>
  Private Sub sValida(ByVal pMetodo As String)
    If mCnx Is Nothing Then
      Err.Raise(CR1002_MsgConex, ctObj & pMetodo, , ctErr)
    End If

    If mTipoBanco = -1 Then
      Err.Raise(CR1020_MsgTipoClasse, ctObj & pMetodo, , ctErr)
    End If
  End Sub

  ''' <summary>
  ''' A command on the connection with one parameter per value: text as varchar, numbers as integer.
  ''' </summary>
  Private Function fComando(ByVal pSql As String, ByVal ParamArray pValores() As Object) As ADODB.Command
    Dim lCmd As New ADODB.Command
    Dim lValor As Object
    lCmd.ActiveConnection = mCnx
    lCmd.CommandText = pSql
    For Each lValor In pValores
      If TypeOf lValor Is Integer Then
        lCmd.Parameters.Append(lCmd.CreateParameter("", ADODB.DataTypeEnum.adInteger, , , lValor))
      Else
        lCmd.Parameters.Append(lCmd.CreateParameter("", ADODB.DataTypeEnum.adVarChar, , , lValor & ""))
      End If
    Next lValor
    fComando = lCmd
  End Function

  ''' <summary>
  ''' Drops the references only; the connection given to New is not closed here.
  ''' </summary>
  Private Sub Class_Terminate_VB6()
    On Error Resume Next
    mDset = Nothing
    mCnx = Nothing
  End Sub

#Region " IDisposable Support "
  Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
    Class_Terminate_VB6()
  End Sub

  Public Overloads Sub Dispose() Implements IDisposable.Dispose
    Dispose(True)
    GC.SuppressFinalize(Me)
  End Sub
#End Region

End Class
