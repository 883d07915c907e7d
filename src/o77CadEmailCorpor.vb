Option Strict Off
Option Explicit On

Imports VBLibrary

''' <summary>
''' Loads and maintains EML_EMAIL_CORPORATIVO rows (corporate e-mail accounts) by CodEmailCorp. Failures are raised with
''' Err.Raise, so callers must trap them.
''' </summary>
Friend Class o77CadEmailCorpor
  Implements IDisposable
  Const ctObj As String = "o77CadEmailCorpor:"
  Const ctErr As String = ""

  Private mCodErro As Integer

  Private mCnx As ADODB.Connection = Nothing
  Private mDset As ADODB.Recordset = Nothing
  '
  Private mEmailsCorpor As Collection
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
  Public ReadOnly Property EmailsCorpor() As Collection
    Get
      EmailsCorpor = mEmailsCorpor
    End Get
  End Property
  ''' <summary>
  ''' The Collection is 1-based, so the first account is Item(1).
  ''' </summary>
  Default Public ReadOnly Property Item(ByVal pIndice As Short) As o77EmailCorpor
    Get
      Item = mEmailsCorpor.Item(CInt(pIndice))
    End Get
  End Property

  Public ReadOnly Property Contador() As Short
    Get
      Contador = mEmailsCorpor.Count
    End Get
  End Property

  ''' <summary>
  ''' pCodigo "" loads every account, ordered by code; any other value loads that one account. The
  ''' password comes back deciphered. Each call builds a new collection.
  ''' </summary>
  Public Sub Carrega(ByVal pCodigo As String)

    Dim mObjeto As o77EmailCorpor

    sValida("Carrega")

    If Not mEmailsCorpor Is Nothing Then mEmailsCorpor = Nothing
    mEmailsCorpor = New Collection

    If Trim(pCodigo) = "" Then
      mDset = fComando("SELECT * FROM EML_EMAIL_CORPORATIVO ORDER BY CodEmailCorp").Execute()
    Else
      mDset = fComando("SELECT * FROM EML_EMAIL_CORPORATIVO WHERE CodEmailCorp = ?", pCodigo).Execute()
    End If

    While Not mDset.EOF
      mObjeto = New o77EmailCorpor

      ' Concatenation turns a NULL column into "" instead of failing on DBNull.
      mObjeto.CodEmailCorp = "" & mDset.Fields("CodEmailCorp").Value
      mObjeto.Descricao = "" & mDset.Fields("Descricao").Value
      mObjeto.EmailCorporativo = "" & mDset.Fields("EmailCorporativo").Value
      mObjeto.SenhaEmail = CriptSenha("" & mDset.Fields("SenhaEmail").Value)

      mEmailsCorpor.Add(mObjeto)

      mDset.MoveNext()

      ' Lets the UI process messages while many rows load.
      VB6Methods.DoEvents6()
    End While

    mDset.Close()
    mDset = Nothing

  End Sub

  ''' <summary>
  ''' Ciphers a password, and deciphers one ciphered here: each printable ASCII character is
  ''' mirrored in the range " " to "~" (" " and "~" swap, "A" and "]" swap), so applying it twice
  ''' gives the text back. Other characters, which the form tells the user not to use, stay as they
  ''' are.
  ''' </summary>
  Public Function CriptSenha(ByVal pSenha As String) As String
    Dim i As Integer
    Dim iCar As Integer
    Dim sRet As String = ""
    For i = 1 To Len(pSenha)
      iCar = AscW(Mid(pSenha, i, 1))
      If iCar >= 32 And iCar <= 126 Then iCar = 158 - iCar
      sRet = sRet & ChrW(iCar)
    Next i
    CriptSenha = sRet
  End Function

  ''' <summary>
  ''' A CodEmailCorp already present raises 15 before anything is written.
  ''' </summary>
  Public Sub Inclui(ByVal pObjeto As o77EmailCorpor)

    sValida("Inclui")

    ' Verificamos se ja existe
    If BuscaChave(pObjeto.CodEmailCorp) Then
      mCodErro = 15
      Err.Raise(mCodErro, ctObj & "Inclui", , ctErr)
    End If

    With pObjeto
      fComando("INSERT INTO EML_EMAIL_CORPORATIVO (Descricao, EmailCorporativo, SenhaEmail, CodEmailCorp) VALUES (?, ?, ?, ?)", _
        .Descricao, .EmailCorporativo, .SenhaEmail, .CodEmailCorp).Execute()
    End With

  End Sub
  ''' <summary>
  ''' CodEmailCorp selects the row and cannot itself be changed; a missing code raises 45.
  ''' </summary>
  Public Sub Edita(ByVal pObjeto As o77EmailCorpor)

    sValida("Edita")

    If BuscaChave(pObjeto.CodEmailCorp) = False Then 'Não achou a chave
      mCodErro = 45
      Err.Raise(mCodErro, ctObj & "Edita", , ctErr)
    End If

    With pObjeto
      fComando("UPDATE EML_EMAIL_CORPORATIVO SET Descricao = ?, EmailCorporativo = ?, SenhaEmail = ? WHERE CodEmailCorp = ?", _
        .Descricao, .EmailCorporativo, .SenhaEmail, .CodEmailCorp).Execute()
    End With

  End Sub

  Private Function BuscaChave(ByVal pCodigo As String) As Boolean

    sValida("BuscaChave")

    Dim mdSet As ADODB.Recordset = fComando("SELECT CodEmailCorp FROM EML_EMAIL_CORPORATIVO WHERE CodEmailCorp = ?", pCodigo).Execute()

    BuscaChave = Not mdSet.EOF

    mdSet = Nothing

  End Function
  ''' <summary>
  ''' There is no existence check; a code with no row deletes nothing and raises nothing.
  ''' </summary>
  Public Sub Exclui(ByVal pObjeto As o77EmailCorpor)

    sValida("Exclui")

    fComando("DELETE FROM EML_EMAIL_CORPORATIVO WHERE CodEmailCorp = ?", pObjeto.CodEmailCorp).Execute()

  End Sub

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
