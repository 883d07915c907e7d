''' <summary>
''' Holds one municipality record in memory: an internal integer code, a name, a state and the IBGE
''' municipality code as a string. Every property simply stores and returns its value with no
''' validation or database access, and the fields start as 0 or empty strings until the caller
''' assigns them.
''' </summary>
Friend Class o77Municipio
  Private Const ctObj As String = "o77Municipio"
  
  ' ==================================================================
  ' PROPRIEDADES
  Private mCodigo As Integer
  Private mDenominacao As String = ""
  Private mEstado As String = ""
  Private mCodMunIBGE As String = ""

  ' ==================================================================
  ' CLASS_INITIALIZE
  Public Sub New()
  End Sub

  ' ==================================================================
  ' CODIGO DO MUNICIPIO NO IBGE
  Public Property CodMunIBGE() As String
    Get
      CodMunIBGE = mCodMunIBGE
    End Get
    Set(ByVal Value As String)
      mCodMunIBGE = Value
    End Set
  End Property

  ' ==================================================================
  ' CODIGO INTERNO DO MUNICIPIO (CR)
  Public Property Codigo() As Integer
    Get
      Codigo = mCodigo
    End Get
    Set(ByVal Value As Integer)
      mCodigo = Value
    End Set
  End Property

  Public Property Denominacao() As String
    Get
      Denominacao = mDenominacao
    End Get
    Set(ByVal Value As String)
      mDenominacao = Value
    End Set
  End Property

  Public Property Estado() As String
    Get
      Estado = mEstado
    End Get
    Set(ByVal Value As String)
      mEstado = Value
    End Set
  End Property

End Class
