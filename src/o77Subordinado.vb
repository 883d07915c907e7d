' Carries three plain values, CodPessoa, Matricula and Nome, through property pairs that read and
' write private fields with no checks and no database access. Nome starts as an empty string, so
' reading it before any assignment gives "" rather than Nothing.
Option Strict Off
Option Explicit On
Friend Class o77Subordinado
	
	'- Nome da Classe para Tratamento de erros
	Private Const ctObj As String = "o77Subordinado"
	
	'- PROPRIEDADES----------------------------------------------
	Private mCodPessoa As Integer
	Private mMatricula As Integer
	Private mNome As String = ""
	
	Public Property CodPessoa() As Integer
		Get
			CodPessoa = mCodPessoa
		End Get
		Set(ByVal Value As Integer)
			mCodPessoa = Value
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
End Class
