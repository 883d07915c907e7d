Option Strict Off
Option Explicit On
''' <summary>
''' Holds one BANCO_AGRUPAMENTO row (a bank group) in its properties, keeps an open recordset for
''' sequential reading, and reports each method's outcome through Retorno.
''' </summary>
Friend Class oBancoAgrupamento

    Private mCnx As ADODB.Connection
    Private mRst As ADODB.Recordset
    ''' <summary>
    ''' Values set by the methods: 0 success, 1 no row or end of set, 2 error already shown to the
    ''' user, 15 key already present on Inclui, 45 key not found on Edita.
    ''' </summary>
    Private mRetorno As Integer

    ''' <summary>
    ''' True means the whole table; False means filter by bcaCodAgrup. The BDConexao setter forces
    ''' it to True.
    ''' </summary>
    Dim mTotalSet As Boolean
    Dim mTipoBanco As Short
    Dim mOrdemSet As Short

    'Atributos públicos da classe
    Dim mbcaCodAgrup As Short
    Dim mbcaDenominacao As String

    Property bcaCodAgrup() As Short
        Get
            bcaCodAgrup = mbcaCodAgrup
        End Get
        Set(ByVal Value As Short)
            mbcaCodAgrup = Value
        End Set
    End Property

    Property bcaDenominacao() As String
        Get
            bcaDenominacao = mbcaDenominacao
        End Get
        Set(ByVal Value As String)
            mbcaDenominacao = Value
        End Set
    End Property

    ''' <summary>
    ''' 1 orders by code, 2 by name; zero or less leaves the order to the database.
    ''' </summary>
    WriteOnly Property OrdemSet() As Short
        Set(ByVal Value As Short)
            mOrdemSet = Value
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
    ''' A command on the object's connection with the given SQL and ? parameters, in order.
    ''' </summary>
    Private Function fComando(ByVal pSql As String, ByVal ParamArray pValores() As Object) As ADODB.Command
        Dim lCmd As New ADODB.Command
        Dim lValor As Object

        lCmd.ActiveConnection = mCnx
        lCmd.CommandText = pSql
        For Each lValor In pValores
            If TypeOf lValor Is String Then
                lCmd.Parameters.Append(lCmd.CreateParameter("p", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, Len(lValor)), lValor))
            Else
                lCmd.Parameters.Append(lCmd.CreateParameter("p", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , lValor))
            End If
        Next
        fComando = lCmd
    End Function

    ''' <summary>
    ''' Counts either all groups (TotalSet True) or the rows for the current code, which gives 0 or 1.
    ''' </summary>
    Function CalcNroRegs() As Integer
        ' ---------------------------------------------------------------------------------------
        ' Nome do Procedimento  : *.CalcNroRegs
        '
        ' Descrição do Objetivo : Calcula quant. de tuplas da tabela relacionada ao objeto
        ' ---------------------------------------------------------------------------------------

        On Error GoTo TrataErro

        Dim lRst As ADODB.Recordset

        If mTipoBanco = -1 Then
            Call oErr.CR_ExibeErros(1020, "", 16, "Método: CalcNroRegs", 1)
            CalcNroRegs = 0
            Exit Function
        End If

        If mTotalSet Then
            lRst = fComando("SELECT COUNT(*) AS TotReg FROM BANCO_AGRUPAMENTO").Execute()
        Else
            lRst = fComando("SELECT COUNT(*) AS TotReg FROM BANCO_AGRUPAMENTO WHERE bcaCodAgrup = ?", mbcaCodAgrup).Execute()
        End If

        CalcNroRegs = 0 & lRst.Fields("TotReg").Value

TrataFim:
        lRst = Nothing
        Exit Function

TrataErro:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: CalcNroRegs", 0)
        CalcNroRegs = 0
        Resume TrataFim
    End Function

    Sub Edita()
        ' ---------------------------------------------------------------------------------------
        ' Nome do Procedimento  : *.Edita
        '
        ' Descrição do Objetivo : Atualiza a denominação do grupo bcaCodAgrup
        ' ---------------------------------------------------------------------------------------

        Dim lRst As ADODB.Recordset

        On Error GoTo TrataErro

        lRst = fComando("SELECT bcaCodAgrup FROM BANCO_AGRUPAMENTO WHERE bcaCodAgrup = ?", mbcaCodAgrup).Execute()

        ' The UPDATE is issued only when the code already exists. Otherwise Retorno is 45.
        If lRst.EOF Then
            mRetorno = 45
        Else
            fComando("UPDATE BANCO_AGRUPAMENTO SET bcaDenominacao = ? WHERE bcaCodAgrup = ?", mbcaDenominacao, mbcaCodAgrup).Execute()
            mRetorno = 0
        End If

TrataFim:
        lRst = Nothing
        Exit Sub

TrataErro:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Edita", 0)
        mRetorno = 2
        Resume TrataFim
    End Sub

    Sub Exclui()
        ' ---------------------------------------------------------------------------------------
        ' Nome do Procedimento  : *.Exclui
        '
        ' Descrição do Objetivo : Exclui o grupo bcaCodAgrup (TotalSet False) ou todos (True)
        ' ---------------------------------------------------------------------------------------

        On Error GoTo TrataErro

        If mTotalSet Then
            fComando("DELETE FROM BANCO_AGRUPAMENTO").Execute()
        Else
            fComando("DELETE FROM BANCO_AGRUPAMENTO WHERE bcaCodAgrup = ?", mbcaCodAgrup).Execute()
        End If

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
        ' Descrição do Objetivo : Inclui o grupo bcaCodAgrup com a denominação bcaDenominacao
        ' ---------------------------------------------------------------------------------------

        Dim lRst As ADODB.Recordset

        On Error GoTo TrataErro

        lRst = fComando("SELECT bcaCodAgrup FROM BANCO_AGRUPAMENTO WHERE bcaCodAgrup = ?", mbcaCodAgrup).Execute()

        ' A code that already exists is not inserted again. Retorno becomes 15.
        If Not lRst.EOF Then
            mRetorno = 15
        Else
            fComando("INSERT INTO BANCO_AGRUPAMENTO (bcaCodAgrup, bcaDenominacao) VALUES (?, ?)", mbcaCodAgrup, mbcaDenominacao).Execute()
            mRetorno = 0
        End If

TrataFim:
        lRst = Nothing
        Exit Sub

TrataErro:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Inclui", 0)
        mRetorno = 2
        Resume TrataFim
    End Sub

    Sub LeProximo()
        ' ---------------------------------------------------------------------------------------
        ' Nome do Procedimento  : *.LeProximo
        '
        ' Descrição do Objetivo : Efetua leitura sequencial na tabela BANCO_AGRUPAMENTO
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
        ' Descrição do Objetivo : Prepara um recordset com os grupos (mTotalSet) ou com o grupo
        '                         bcaCodAgrup, na ordem mOrdemSet
        ' ---------------------------------------------------------------------------------------

        On Error GoTo TrataErro

        Dim lStr As String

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

        lStr = "SELECT bcaCodAgrup, bcaDenominacao FROM BANCO_AGRUPAMENTO"
        If Not mTotalSet Then
            lStr = lStr & " WHERE bcaCodAgrup = ?"
        End If

        Select Case mOrdemSet
            Case 1
                lStr = lStr & " ORDER BY bcaCodAgrup ASC"
            Case 2
                lStr = lStr & " ORDER BY bcaDenominacao ASC"
        End Select

        If mTotalSet Then
            mRst = fComando(lStr).Execute()
        Else
            mRst = fComando(lStr, mbcaCodAgrup).Execute()
        End If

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

        mbcaCodAgrup = 0 & mRst.Fields("bcaCodAgrup").Value
        mbcaDenominacao = "" & mRst.Fields("bcaDenominacao").Value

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
        ' -1 means no database class has been given yet. CalcNroRegs and MontaSet refuse to run
        ' until BDClasse is set.
        mTipoBanco = -1
        mbcaDenominacao = ""
    End Sub

End Class
