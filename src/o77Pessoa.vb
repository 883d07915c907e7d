''' <summary>
''' Holds one person record in memory: a company code, a person code, a code in CodChefe, a
''' registration number, a name and a level. Each property only stores and returns its value without
''' checks or database access, so strings start empty and numbers start at 0 until they are
''' assigned.
''' </summary>
Friend Class o77Pessoa
  Private Const ctObj As String = "o77Pessoa:"

  Private mCodEmpresa As String = ""
  Private mCodPessoa As Integer
  Private mCodChefe As Integer
  Private mMatricula As Integer
  Private mNome As String = ""
  Private mNivel As Short

  Public Property CodEmpresa() As String
    Get
      CodEmpresa = mCodEmpresa
    End Get
    Set(ByVal Value As String)
      mCodEmpresa = Value
    End Set
  End Property
  Public Property CodPessoa() As Integer
    Get
      CodPessoa = mCodPessoa
    End Get
    Set(ByVal Value As Integer)
      mCodPessoa = Value
    End Set
  End Property
  Public Property CodChefe() As Integer
    Get
      CodChefe = mCodChefe
    End Get
    Set(ByVal Value As Integer)
      mCodChefe = Value
    End Set
  End Property
  Public Property Matricula() As Integer
    Get
      Matricula = mMatricula
    End Get
    Set(ByVal Value As Integer)
      mMatricula = Value
    End Set
  End Property
  Public Property Nome() As String
    Get
      Nome = mNome
    End Get
    Set(ByVal Value As String)
      mNome = Value
    End Set
  End Property
  Public Property Nivel() As Short
    Get
      Nivel = mNivel
    End Get
    Set(ByVal Value As Short)
      mNivel = Value
    End Set
  End Property
End Class
