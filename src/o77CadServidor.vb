Option Strict Off
Option Explicit On

Imports VBLibrary

''' <summary>
''' Loads and maintains EML_SERVIDOR rows (mail servers) by CodServidor. Failures are raised with
''' Err.Raise, so callers must trap them.
''' </summary>
Friend Class o77CadServidor
  Implements IDisposable
  Const ctObj As String = "o77CadServidor:"
  Const ctErr As String = ""

  Private mCodErro As Integer

  Private mCnx As ADODB.Connection = Nothing
  Private mDset As ADODB.Recordset = Nothing
  '
  Private mServidores As Collection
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
  Public ReadOnly Property Servidores() As Collection
    Get
      Servidores = mServidores
    End Get
  End Property
  ''' <summary>
  ''' The Collection is 1-based, so the first server is Item(1).
  ''' </summary>
  Default Public ReadOnly Property Item(ByVal pIndice As Short) As o77Servidor
    Get
      Item = mServidores.Item(CInt(pIndice))
    End Get
  End Property

  Public ReadOnly Property Contador() As Short
    Get
      Contador = mServidores.Count
    End Get
  End Property

  ''' <summary>
  ''' pCodigo "" loads the global servers ("000") and those of the company in use, ordered by
  ''' company and code; any other value loads that one server. Each call builds a new collection.
  ''' </summary>
  Public Sub Carrega(ByVal pCodigo As String)

    Dim mObjeto As o77Servidor

    sValida("Carrega")

    If Not mServidores Is Nothing Then mServidores = Nothing
    mServidores = New Collection

    If Trim(pCodigo) = "" Then
      mDset = fComando("SELECT * FROM EML_SERVIDOR WHERE CodEmpresa IN ('000', ?) ORDER BY CodEmpresa, CodServidor", CR77LibLogin.HSIS.CodEmpresa).Execute()
    Else
      mDset = fComando("SELECT * FROM EML_SERVIDOR WHERE CodServidor = ?", pCodigo).Execute()
    End If

    While Not mDset.EOF
      mObjeto = New o77Servidor

      ' Concatenation turns a NULL column into "" or 0 instead of failing on DBNull.
      mObjeto.CodServidor = "" & mDset.Fields("CodServidor").Value
      mObjeto.CodEmpresa = "" & mDset.Fields("CodEmpresa").Value
      mObjeto.Descricao = "" & mDset.Fields("Descricao").Value
      mObjeto.SMTP = "" & mDset.Fields("SMTP").Value
      mObjeto.Porta = Val("" & mDset.Fields("Porta").Value)
      mObjeto.SSL = Val("" & mDset.Fields("SSL").Value)
      mObjeto.Abrangencia = Val("" & mDset.Fields("Abrangencia").Value)
      mObjeto.Habilitado = Val("" & mDset.Fields("Habilitado").Value)

      mServidores.Add(mObjeto)

      mDset.MoveNext()

      ' Lets the UI process messages while many rows load.
      VB6Methods.DoEvents6()
    End While

    mDset.Close()
    mDset = Nothing

  End Sub
  ''' <summary>
  ''' A CodServidor already present raises 15 before anything is written.
  ''' </summary>
  Public Sub Inclui(ByVal pObjeto As o77Servidor)

    sValida("Inclui")

    ' Verificamos se ja existe
    If BuscaChave(pObjeto.CodServidor) Then
      mCodErro = 15
      Err.Raise(mCodErro, ctObj & "Inclui", , ctErr)
    End If

    With pObjeto
      fComando("INSERT INTO EML_SERVIDOR (CodEmpresa, Descricao, SMTP, Porta, SSL, Abrangencia, Habilitado, CodServidor) VALUES (?, ?, ?, ?, ?, ?, ?, ?)", _
        .CodEmpresa, .Descricao, .SMTP, CInt(.Porta), CInt(.SSL), CInt(.Abrangencia), CInt(.Habilitado), .CodServidor).Execute()
    End With

  End Sub
  ''' <summary>
  ''' CodServidor selects the row and cannot itself be changed; a missing code raises 45.
  ''' </summary>
  Public Sub Edita(ByVal pObjeto As o77Servidor)

    sValida("Edita")

    If BuscaChave(pObjeto.CodServidor) = False Then 'Não achou a chave
      mCodErro = 45
      Err.Raise(mCodErro, ctObj & "Edita", , ctErr)
    End If

    With pObjeto
      fComando("UPDATE EML_SERVIDOR SET CodEmpresa = ?, Descricao = ?, SMTP = ?, Porta = ?, SSL = ?, Abrangencia = ?, Habilitado = ? WHERE CodServidor = ?", _
        .CodEmpresa, .Descricao, .SMTP, CInt(.Porta), CInt(.SSL), CInt(.Abrangencia), CInt(.Habilitado), .CodServidor).Execute()
    End With

  End Sub

  Private Function BuscaChave(ByVal pCodigo As String) As Boolean

    sValida("BuscaChave")

    Dim mdSet As ADODB.Recordset = fComando("SELECT CodServidor FROM EML_SERVIDOR WHERE CodServidor = ?", pCodigo).Execute()

    BuscaChave = Not mdSet.EOF

    mdSet = Nothing

  End Function
  ''' <summary>
  ''' There is no existence check; a code with no row deletes nothing and raises nothing.
  ''' </summary>
  Public Sub Exclui(ByVal pObjeto As o77Servidor)

    sValida("Exclui")

    fComando("DELETE FROM EML_SERVIDOR WHERE CodServidor = ?", pObjeto.CodServidor).Execute()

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
