Option Strict Off
Option Explicit On
''' <summary>
''' Holds one BANCO_GRUPO row (the link of a bank agency to a bank group) in its properties, keeps
''' an open recordset for sequential reading, and reports each method's outcome through Retorno.
''' </summary>
Friend Class oBancoGrupo

    Private mCnx As ADODB.Connection
    Private mRst As ADODB.Recordset
    ''' <summary>
    ''' Values set by the methods: 0 success, 1 no row or end of set, 2 error already shown to the
    ''' user, 15 link already present on Inclui.
    ''' </summary>
    Private mRetorno As Integer

    ''' <summary>
    ''' True means the whole table. False filters by bcgCodAgrup and, when bcgCodBancoAgencia is not
    ''' empty, by the agency too. The BDConexao setter forces it to True.
    ''' </summary>
    Dim mTotalSet As Boolean
    Dim mTipoBanco As Short

    'Atributos públicos da classe
    Dim mbcgCodAgrup As Short
    Dim mbcgCodBancoAgencia As String

    Property bcgCodAgrup() As Short
        Get
            bcgCodAgrup = mbcgCodAgrup
        End Get
        Set(ByVal Value As Short)
            mbcgCodAgrup = Value
        End Set
    End Property

    Property bcgCodBancoAgencia() As String
        Get
            bcgCodBancoAgencia = mbcgCodBancoAgencia
        End Get
        Set(ByVal Value As String)
            mbcgCodBancoAgencia = Value
        End Set
    End Property

    Property BDConexao() As ADODB.Connection
        Get
            BDConexao = mCnx
        End Get
        Set(ByVal Value As ADODB.Connection)
            mCnx = Value
            mTotalSet = True
        End Set
    End Property

    ReadOnly Property Retorno() As Integer
        Get
            Retorno = mRetorno
        End Get
    End Property

    WriteOnly Property BDClasse() As Short
        Set(ByVal Value As Short)
            mTipoBanco = Value
        End Set
    End Property

    WriteOnly Property TotalSet() As Boolean
        Set(ByVal Value As Boolean)
            mTotalSet = Value
        End Set
    End Property

    ''' <summary>
    ''' A command on the object's connection: pSql followed by the key filter that TotalSet,
    ''' bcgCodAgrup and bcgCodBancoAgencia call for, with its values as ? parameters.
    ''' </summary>
    Private Function fComandoFiltrado(ByVal pSql As String, Optional ByVal pOrdem As String = "") As ADODB.Command
        Dim lCmd As New ADODB.Command

        lCmd.ActiveConnection = mCnx
        If Not mTotalSet Then
            pSql = pSql & " WHERE bcgCodAgrup = ?"
            lCmd.Parameters.Append(lCmd.CreateParameter("bcgCodAgrup", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , mbcgCodAgrup))
            If Trim(mbcgCodBancoAgencia) <> "" Then
                pSql = pSql & " AND bcgCodBancoAgencia = ?"
                lCmd.Parameters.Append(lCmd.CreateParameter("bcgCodBancoAgencia", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, Len(mbcgCodBancoAgencia)), mbcgCodBancoAgencia))
            End If
        End If
        lCmd.CommandText = pSql & pOrdem
        fComandoFiltrado = lCmd
    End Function

    Sub Exclui()
        ' ---------------------------------------------------------------------------------------
        ' Nome do Procedimento  : *.Exclui
        '
        ' Descrição do Objetivo : Exclui os vínculos do grupo (e da agência, se informada)
        ' ---------------------------------------------------------------------------------------

        On Error GoTo TrataErro

        fComandoFiltrado("DELETE FROM BANCO_GRUPO").Execute()

        mRetorno = 0

TrataFim:
        Exit Sub

TrataErro:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
        mRetorno = 2
        Resume TrataFim
    End Sub

    Sub Inclui()
        ' ---------------------------------------------------------------------------------------
        ' Nome do Procedimento  : *.Inclui
        '
        ' Descrição do Objetivo : Vincula a agência bcgCodBancoAgencia ao grupo bcgCodAgrup
        ' ---------------------------------------------------------------------------------------

        Dim lCmd As ADODB.Command
        Dim lRst As ADODB.Recordset
        Dim lTotalSet As Boolean

        On Error GoTo TrataErro

        ' The existence check looks at this one link, whatever TotalSet holds.
        lTotalSet = mTotalSet
        mTotalSet = False
        lRst = fComandoFiltrado("SELECT bcgCodAgrup FROM BANCO_GRUPO").Execute()
        mTotalSet = lTotalSet

        ' A link that already exists is not inserted again. Retorno becomes 15.
        If Not lRst.EOF Then
            mRetorno = 15
        Else
            lCmd = New ADODB.Command
            lCmd.ActiveConnection = mCnx
            lCmd.CommandText = "INSERT INTO BANCO_GRUPO (bcgCodAgrup, bcgCodBancoAgencia) VALUES (?, ?)"
            lCmd.Parameters.Append(lCmd.CreateParameter("bcgCodAgrup", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , mbcgCodAgrup))
            lCmd.Parameters.Append(lCmd.CreateParameter("bcgCodBancoAgencia", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, Len(mbcgCodBancoAgencia)), mbcgCodBancoAgencia))
            lCmd.Execute()
            mRetorno = 0
        End If

TrataFim:
        lRst = Nothing
        Exit Sub

TrataErro:
        mTotalSet = lTotalSet
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Inclui", 0)
        mRetorno = 2
        Resume TrataFim
    End Sub

    Sub LeProximo()
        ' ---------------------------------------------------------------------------------------
        ' Nome do Procedimento  : *.LeProximo
        '
        ' Descrição do Objetivo : Efetua leitura sequencial na tabela BANCO_GRUPO
        ' ---------------------------------------------------------------------------------------

        On Error Resume Next

        If mRst Is Nothing Then
            mRetorno = 1
            Exit Sub
        End If

        mRst.MoveNext()
        If mRst.EOF Then
            mRetorno = 1
        Else
            MoveDados()
        End If

    End Sub

    Sub MontaSet()
        ' ---------------------------------------------------------------------------------------
        ' Nome do Procedimento  : *.MontaSet
        '
        ' Descrição do Objetivo : Prepara um recordset com os vínculos (mTotalSet) ou com os do
        '                         grupo bcgCodAgrup (e da agência, se informada)
        ' ---------------------------------------------------------------------------------------

        On Error GoTo TrataErro

        If mCnx Is Nothing Then
            Call oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
            mRetorno = 2
            Exit Sub
        End If

        If mTipoBanco = -1 Then
            Call oErr.CR_ExibeErros(1020, "", 16, "Método: MontaSet", 1)
            mRetorno = 2
            Exit Sub
        End If

        mRst = Nothing
        mRst = fComandoFiltrado("SELECT bcgCodAgrup, bcgCodBancoAgencia FROM BANCO_GRUPO", " ORDER BY bcgCodAgrup ASC, bcgCodBancoAgencia ASC").Execute()

        ' On success the first row is already loaded into the properties.
        If mRst.EOF Then
            mRetorno = 1
        Else
            MoveDados()
        End If

TrataFim:
        Exit Sub

TrataErro:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)
        mRetorno = 2
        Resume TrataFim
    End Sub

    Private Sub MoveDados()

        On Error GoTo TrataErro

        If mRst Is Nothing Then
            mRetorno = 1
            Exit Sub
        End If

        If mRst.EOF Then
            mRetorno = 1
            Exit Sub
        End If

        mbcgCodAgrup = 0 & mRst.Fields("bcgCodAgrup").Value
        mbcgCodBancoAgencia = "" & mRst.Fields("bcgCodBancoAgencia").Value

        mRetorno = 0

TrataFim:
        Exit Sub

TrataErro:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
        mRetorno = 2
        Resume TrataFim
    End Sub

    Public Sub New()
        MyBase.New()
        mCnx = Nothing
        mRst = Nothing
        ' -1 means no database class has been given yet. MontaSet refuses to run until BDClasse
        ' is set.
        mTipoBanco = -1
        mbcgCodBancoAgencia = ""
    End Sub

End Class
