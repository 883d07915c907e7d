' Maps the names of a teaching institution onto fields held by o77EsoCadastro. The class binds it
' to table ESO_INST_ENSINO. No property adds storage or checks: each getter and setter reads or
' writes one inherited field unchanged. So a value set here, such as CNPJInstEnsino, lives in the
' base class field mCNPJ.
Option Strict Off
Option Explicit On

''' <summary>eSocial teaching institutions of internships (table ESO_INST_ENSINO).</summary>
Friend Class o77EsoInstEnsino
	Inherits o77EsoCadastro

	Public Sub New()
		' The table name goes to the base constructor, and it is the only thing this class fixes.
		MyBase.New("ESO_INST_ENSINO")
	End Sub

	Public Property CodInstEnsino() As String
		Get
			' The institution code lives in the generic mCodigo field.
			CodInstEnsino = mCodigo
		End Get
		Set(ByVal Value As String)
			mCodigo = Value
		End Set
	End Property

	Public Property NomeInstEnsino() As String
		Get
			NomeInstEnsino = mNome
		End Get
		Set(ByVal Value As String)
			mNome = Value
		End Set
	End Property

	Public Property TpLogradouroInst() As String
		Get
			TpLogradouroInst = mTpLogradouro
		End Get
		Set(ByVal Value As String)
			mTpLogradouro = Value
		End Set
	End Property

	Public Property DescLogradouroInst() As String
		Get
			DescLogradouroInst = mDescLogradouro
		End Get
		Set(ByVal Value As String)
			mDescLogradouro = Value
		End Set
	End Property

	Public Property NrLogradouroInst() As String
		Get
			NrLogradouroInst = mNrLogradouro
		End Get
		Set(ByVal Value As String)
			mNrLogradouro = Value
		End Set
	End Property

	Public Property ComplemLogrInst() As String
		Get
			ComplemLogrInst = mComplemento
		End Get
		Set(ByVal Value As String)
			mComplemento = Value
		End Set
	End Property

	Public Property BairroInst() As String
		Get
			BairroInst = mBairro
		End Get
		Set(ByVal Value As String)
			mBairro = Value
		End Set
	End Property

	Public Property CidadeInst() As String
		Get
			CidadeInst = mCidade
		End Get
		Set(ByVal Value As String)
			mCidade = Value
		End Set
	End Property

	Public Property UFInst() As String
		Get
			UFInst = mUF
		End Get
		Set(ByVal Value As String)
			mUF = Value
		End Set
	End Property

	Public Property CEPInst() As String
		Get
			CEPInst = mCEP
		End Get
		Set(ByVal Value As String)
			mCEP = Value
		End Set
	End Property

	Public Property CNPJInstEnsino() As String
		Get
			' Stored as given, with no formatting or validation.
			CNPJInstEnsino = mCNPJ
		End Get
		Set(ByVal Value As String)
			mCNPJ = Value
		End Set
	End Property

	Public Property CodMunicipioInst() As String
		Get
			CodMunicipioInst = mCodMunicipio
		End Get
		Set(ByVal Value As String)
			mCodMunicipio = Value
		End Set
	End Property

End Class
