''' <summary>
''' Plain data holder with no logic of its own: each property reads and writes one private field,
''' with no validation or conversion. The string fields start as "" rather than Nothing, and the
''' numeric fields start at zero, so an instance nobody has filled yields empty text and 0.
''' CodChefia is backed by mCodPessoa, the same field declared next to mNomePessoa, so whatever is
''' stored as CodChefia is the code that goes with Nome.
''' </summary>
Class o77PosicaoLotacao

    Private mCodPessoa As Int32
    Private mNomePessoa As String = ""
    Private mMatricula As Int32
    Private mCodEmpresa As String = ""
    Private mNroFilial As Int16
    Private mCodLotacao As String = ""
    Private mNomeLotacao As String = ""
    Private mNodoPai As String = ""


    Public Property CodEmpresa() As String
        Get
            Return mCodEmpresa
        End Get
        Set(ByVal vData As String)
            mCodEmpresa = vData
        End Set
    End Property


    ''' <summary>
    ''' Reads and writes mCodPessoa; CodChefia has no separate field.
    ''' </summary>
    Public Property CodChefia() As Int32
        Get
            Return mCodPessoa
        End Get
        Set(ByVal vData As Int32)
            mCodPessoa = vData
        End Set
    End Property

    Public Property Matricula() As Int32
        Get
            Return mMatricula
        End Get
        Set(ByVal vData As Int32)
            mMatricula = vData
        End Set
    End Property

    Public Property Nome() As String
        Get
            Return mNomePessoa
        End Get
        Set(ByVal vData As String)
            mNomePessoa = vData
        End Set
    End Property

    Public Property NroFilial() As Int16
        Get
            Return mNroFilial
        End Get
        Set(ByVal vData As Int16)
            mNroFilial = vData
        End Set
    End Property

    Public Property CodLotacao() As String
        Get
            Return mCodLotacao
        End Get
        Set(ByVal vData As String)
            mCodLotacao = vData
        End Set
    End Property
    Public Property NomeLotacao() As String
        Get
            Return mNomeLotacao
        End Get
        Set(ByVal vData As String)
            mNomeLotacao = vData
        End Set
    End Property

    Public Property NodoPai() As String
        Get
            Return mNodoPai
        End Get
        Set(ByVal vData As String)
            mNodoPai = vData
        End Set
    End Property

End Class
