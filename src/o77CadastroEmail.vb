''' <summary>
''' Value holder for one e-mail template, a row of EML_CADASTRO_EMAIL, with no database access of
''' its own. Text fields start as "" so they read as empty, not Nothing.
''' </summary>
Friend Class o77CadastroEmail
  Private Const ctObj As String = "o77CadastroEmail"

  ' ==================================================================
  ' PROPRIEDADES
  Private mCodTipoEmail As String = ""
  Private mDescricao As String = ""
  Private mTipoEmail As Short
  Private mCodEmailCorp As String = ""
  Private mCodAssinatura As Integer
  Private mHabilitado As Short
  Private mAutomatico As Short
  Private mAnexoEmail As String = ""
  Private mTextoEmail1 As String = ""
  Private mTextoEmail2 As String = ""
  Private mTextoEmail3 As String = ""
  Private mTextoEmail4 As String = ""
  Private mTextoEmail5 As String = ""
  Private mTextoEmail6 As String = ""
  Private mTextoEmail7 As String = ""
  Private mTextoEmail8 As String = ""
  Private mTextoEmail9 As String = ""
  Private mTextoEmail10 As String = ""

  ' ==================================================================
  ' CLASS_INITIALIZE
  Public Sub New()
  End Sub

  ''' <summary>
  ''' The number of the template, as text (the form compares and shows it as text).
  ''' </summary>
  Public Property CodTipoEmail() As String
    Get
      CodTipoEmail = mCodTipoEmail
    End Get
    Set(ByVal Value As String)
      mCodTipoEmail = Value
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

  ''' <summary>
  ''' The event type, the ItemData of the form's type list: 1 Aviso de admissão ... 17 Trabalhe Conosco.
  ''' </summary>
  Public Property TipoEmail() As Short
    Get
      TipoEmail = mTipoEmail
    End Get
    Set(ByVal Value As Short)
      mTipoEmail = Value
    End Set
  End Property

  ''' <summary>
  ''' The corporate account (EML_EMAIL_CORPORATIVO) that sends the e-mail.
  ''' </summary>
  Public Property CodEmailCorp() As String
    Get
      CodEmailCorp = mCodEmailCorp
    End Get
    Set(ByVal Value As String)
      mCodEmailCorp = Value
    End Set
  End Property

  ''' <summary>
  ''' The signature (EML_EMAIL_ASSINATURA.Id); 0 for none.
  ''' </summary>
  Public Property CodAssinatura() As Integer
    Get
      CodAssinatura = mCodAssinatura
    End Get
    Set(ByVal Value As Integer)
      mCodAssinatura = Value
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

  ''' <summary>
  ''' 1 when the e-mail is sent automatically.
  ''' </summary>
  Public Property Automatico() As Short
    Get
      Automatico = mAutomatico
    End Get
    Set(ByVal Value As Short)
      mAutomatico = Value
    End Set
  End Property

  ''' <summary>
  ''' The file attached to the e-mail, with its path; "" for none.
  ''' </summary>
  Public Property AnexoEmail() As String
    Get
      AnexoEmail = mAnexoEmail
    End Get
    Set(ByVal Value As String)
      mAnexoEmail = Value
    End Set
  End Property

  ''' <summary>
  ''' The text of the e-mail is kept in ten parts of up to 245 characters, in order.
  ''' </summary>
  Public Property TextoEmail1() As String
    Get
      TextoEmail1 = mTextoEmail1
    End Get
    Set(ByVal Value As String)
      mTextoEmail1 = Value
    End Set
  End Property

  Public Property TextoEmail2() As String
    Get
      TextoEmail2 = mTextoEmail2
    End Get
    Set(ByVal Value As String)
      mTextoEmail2 = Value
    End Set
  End Property

  Public Property TextoEmail3() As String
    Get
      TextoEmail3 = mTextoEmail3
    End Get
    Set(ByVal Value As String)
      mTextoEmail3 = Value
    End Set
  End Property

  Public Property TextoEmail4() As String
    Get
      TextoEmail4 = mTextoEmail4
    End Get
    Set(ByVal Value As String)
      mTextoEmail4 = Value
    End Set
  End Property

  Public Property TextoEmail5() As String
    Get
      TextoEmail5 = mTextoEmail5
    End Get
    Set(ByVal Value As String)
      mTextoEmail5 = Value
    End Set
  End Property

  Public Property TextoEmail6() As String
    Get
      TextoEmail6 = mTextoEmail6
    End Get
    Set(ByVal Value As String)
      mTextoEmail6 = Value
    End Set
  End Property

  Public Property TextoEmail7() As String
    Get
      TextoEmail7 = mTextoEmail7
    End Get
    Set(ByVal Value As String)
      mTextoEmail7 = Value
    End Set
  End Property

  Public Property TextoEmail8() As String
    Get
      TextoEmail8 = mTextoEmail8
    End Get
    Set(ByVal Value As String)
      mTextoEmail8 = Value
    End Set
  End Property

  Public Property TextoEmail9() As String
    Get
      TextoEmail9 = mTextoEmail9
    End Get
    Set(ByVal Value As String)
      mTextoEmail9 = Value
    End Set
  End Property

  Public Property TextoEmail10() As String
    Get
      TextoEmail10 = mTextoEmail10
    End Get
    Set(ByVal Value As String)
      mTextoEmail10 = Value
    End Set
  End Property

End Class
