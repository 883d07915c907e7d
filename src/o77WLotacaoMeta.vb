''' <summary>
''' Data holder for one WEB_LOTACAO_META row: a CodEmpresa and CodLotacao pair plus four free-text
''' Meta values. o77WLotacaoMetaDAO.Metas fills it from the row that matches the pair. Salva uses
''' the pair to choose between insert and update, then writes Meta1 to Meta4. Every field starts as
''' "", so an instance returned when no row matches holds empty strings throughout.
''' </summary>
Class o77WLotacaoMeta

    Private mCodEmpresa As String = ""
    Private mCodLotacao As String = ""
    Private mMeta1 As String = ""
    Private mMeta2 As String = ""
    Private mMeta3 As String = ""
    Private mMeta4 As String = ""

    Public Property CodEmpresa() As String
        Get
            Return mCodEmpresa
        End Get
        Set(ByVal vData As String)
            mCodEmpresa = vData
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
    Public Property Meta1() As String
        Get
            Return mMeta1
        End Get
        Set(ByVal vData As String)
            mMeta1 = vData
        End Set
    End Property
    Public Property Meta2() As String
        Get
            Return mMeta2
        End Get
        Set(ByVal vData As String)
            mMeta2 = vData
        End Set
    End Property
    Public Property Meta3() As String
        Get
            Return mMeta3
        End Get
        Set(ByVal vData As String)
            mMeta3 = vData
        End Set
    End Property
    Public Property Meta4() As String
        Get
            Return mMeta4
        End Get
        Set(ByVal vData As String)
            mMeta4 = vData
        End Set
    End Property

End Class
