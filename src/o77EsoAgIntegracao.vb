Option Strict Off
Option Explicit On

''' <summary>eSocial integration agents of internships (table ESO_AGENTE_INTEGRACAO).</summary>
Friend Class o77EsoAgIntegracao
	Inherits o77EsoCadastro

	''' <summary>
	''' Passes the table name to o77EsoCadastro, which splices it into every SELECT, INSERT, UPDATE
	''' and DELETE it builds, so this class only maps agent-specific property names onto the shared
	''' base fields.
	''' </summary>
	Public Sub New()
		MyBase.New("ESO_AGENTE_INTEGRACAO")
	End Sub

	''' <summary>
	''' The key of the register: MontaSet with TotalSet False, BuscaChave, Salva and Exclui all
	''' filter the Codigo column by this value, and each row read by MontaSet or LeProximo
	''' overwrites it, trimmed.
	''' </summary>
	Public Property CodAgenteIntegr() As String
		Get
			CodAgenteIntegr = mCodigo
		End Get
		Set(ByVal Value As String)
			mCodigo = Value
		End Set
	End Property

	Public Property NomeAgenteIntegr() As String
		Get
			NomeAgenteIntegr = mNome
		End Get
		Set(ByVal Value As String)
			mNome = Value
		End Set
	End Property

	''' <summary>
	''' This and the address properties below read and write the base fields that sMoveDados fills
	''' from the same-named columns, each trimmed and with Null giving "".
	''' </summary>
	Public Property TpLogradouroAgent() As String
		Get
			TpLogradouroAgent = mTpLogradouro
		End Get
		Set(ByVal Value As String)
			mTpLogradouro = Value
		End Set
	End Property

	Public Property DescLogradouroAgent() As String
		Get
			DescLogradouroAgent = mDescLogradouro
		End Get
		Set(ByVal Value As String)
			mDescLogradouro = Value
		End Set
	End Property

	Public Property NrLogradouroAgent() As String
		Get
			NrLogradouroAgent = mNrLogradouro
		End Get
		Set(ByVal Value As String)
			mNrLogradouro = Value
		End Set
	End Property

	Public Property ComplemLogrAgent() As String
		Get
			ComplemLogrAgent = mComplemento
		End Get
		Set(ByVal Value As String)
			mComplemento = Value
		End Set
	End Property

	Public Property BairroAgent() As String
		Get
			BairroAgent = mBairro
		End Get
		Set(ByVal Value As String)
			mBairro = Value
		End Set
	End Property

	Public Property CidadeAgent() As String
		Get
			CidadeAgent = mCidade
		End Get
		Set(ByVal Value As String)
			mCidade = Value
		End Set
	End Property

	Public Property UFAgent() As String
		Get
			UFAgent = mUF
		End Get
		Set(ByVal Value As String)
			mUF = Value
		End Set
	End Property

	Public Property CEPAgent() As String
		Get
			CEPAgent = mCEP
		End Get
		Set(ByVal Value As String)
			mCEP = Value
		End Set
	End Property

	''' <summary>
	''' Kept as the text given: the base class sends every field as a varchar parameter, so no
	''' formatting or check of the CNPJ happens here.
	''' </summary>
	Public Property CNPJAgenteIntegr() As String
		Get
			CNPJAgenteIntegr = mCNPJ
		End Get
		Set(ByVal Value As String)
			mCNPJ = Value
		End Set
	End Property

	Public Property CodMunicipioAgent() As String
		Get
			CodMunicipioAgent = mCodMunicipio
		End Get
		Set(ByVal Value As String)
			mCodMunicipio = Value
		End Set
	End Property

End Class
