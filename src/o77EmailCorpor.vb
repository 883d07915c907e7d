''' <summary>
''' Value holder for one corporate e-mail account, a row of EML_EMAIL_CORPORATIVO, with no database
''' access of its own. Text fields start as "" so they read as empty, not Nothing.
''' </summary>
Friend Class o77EmailCorpor
  Private Const ctObj As String = "o77EmailCorpor"

  ' ==================================================================
  ' PROPRIEDADES
  Private mCodEmailCorp As String = ""
  Private mDescricao As String = ""
  Private mEmailCorporativo As String = ""
  Private mSenhaEmail As String = ""

  ' ==================================================================
  ' CLASS_INITIALIZE
  Public Sub New()
  End Sub

  Public Property CodEmailCorp() As String
    Get
      CodEmailCorp = mCodEmailCorp
    End Get
    Set(ByVal Value As String)
      mCodEmailCorp = Value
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
  ' ENDERECO DE E-MAIL
  Public Property EmailCorporativo() As String
    Get
      EmailCorporativo = mEmailCorporativo
    End Get
    Set(ByVal Value As String)
      mEmailCorporativo = Value
    End Set
  End Property

  ''' <summary>
  ''' The password as o77CadEmailCorpor.CriptSenha gives it: Inclui and Edita store it as it is,
  ''' Carrega hands it back deciphered.
  ''' </summary>
  Public Property SenhaEmail() As String
    Get
      SenhaEmail = mSenhaEmail
    End Get
    Set(ByVal Value As String)
      mSenhaEmail = Value
    End Set
  End Property

End Class
