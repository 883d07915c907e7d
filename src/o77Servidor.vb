''' <summary>
''' Value holder for one mail (SMTP) server, a row of EML_SERVIDOR, with no database access of its
''' own. Text fields start as "" so they read as empty, not Nothing.
''' </summary>
Friend Class o77Servidor
  Private Const ctObj As String = "o77Servidor"

  ' ==================================================================
  ' PROPRIEDADES
  Private mCodServidor As String = ""
  Private mCodEmpresa As String = ""
  Private mDescricao As String = ""
  Private mSMTP As String = ""
  Private mPorta As Short
  Private mSSL As Short
  Private mAbrangencia As Short
  Private mHabilitado As Short

  ' ==================================================================
  ' CLASS_INITIALIZE
  Public Sub New()
  End Sub

  Public Property CodServidor() As String
    Get
      CodServidor = mCodServidor
    End Get
    Set(ByVal Value As String)
      mCodServidor = Value
    End Set
  End Property

  ''' <summary>
  ''' "000" for a global server, otherwise the company the server serves.
  ''' </summary>
  Public Property CodEmpresa() As String
    Get
      CodEmpresa = mCodEmpresa
    End Get
    Set(ByVal Value As String)
      mCodEmpresa = Value
    End Set
  End Property

  Public Property Descricao() As String
    Get
      Descricao = mDescricao
    End Get
    Set(ByVal Value As String)
      mDescricao = Value
    End Set
  End Property

  ' ==================================================================
  ' ENDERECO DO SERVIDOR SMTP
  Public Property SMTP() As String
    Get
      SMTP = mSMTP
    End Get
    Set(ByVal Value As String)
      mSMTP = Value
    End Set
  End Property

  Public Property Porta() As Short
    Get
      Porta = mPorta
    End Get
    Set(ByVal Value As Short)
      mPorta = Value
    End Set
  End Property

  ''' <summary>
  ''' 1 when the server requires a secure (SSL) connection.
  ''' </summary>
  Public Property SSL() As Short
    Get
      SSL = mSSL
    End Get
    Set(ByVal Value As Short)
      mSSL = Value
    End Set
  End Property

  ''' <summary>
  ''' The index of the scope option: 0 Global, 1 Empresa.
  ''' </summary>
  Public Property Abrangencia() As Short
    Get
      Abrangencia = mAbrangencia
    End Get
    Set(ByVal Value As Short)
      mAbrangencia = Value
    End Set
  End Property

  ''' <summary>
  ''' Follows the "Desabilitado" check box: 1 means disabled.
  ''' </summary>
  Public Property Habilitado() As Short
    Get
      Habilitado = mHabilitado
    End Get
    Set(ByVal Value As Short)
      mHabilitado = Value
    End Set
  End Property

End Class
