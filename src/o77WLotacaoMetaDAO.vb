''' <summary>
''' Reads, writes and deletes WEB_LOTACAO_META rows keyed by CodEmpresa and CodLotacao, moving the
''' data in and out through o77WLotacaoMeta. BDConexao must be assigned before Metas, Salva or
''' Exclui is called. Each of those methods raises error 1002 when there is no connection and 1020
''' when the database kind is -1. Every statement goes through fComando, which binds the values to ?
''' markers in order instead of splicing them into the SQL text. Metas and Salva reuse the mDset
''' field and release it before they return.
''' </summary>
Class o77WLotacaoMetaDAO

    Const ctObj As String = "o77CWLotacaoMetaDAO:"
    Const ctErr As String = "HUMANUS"

    Private mCodErro As Integer
    Private mDescErro As String = ""
    Private mTipoErro As Short

    Private mCnx As ADODB.Connection
    Private mDset As ADODB.Recordset
    Private mOrdemSet As Short
    ''' <summary>
    ''' This value is only compared with -1. If BDClasse is never set it stays 0, so the guards in
    ''' the public methods let the call through.
    ''' </summary>
    Private mTipoBanco As Short


    'Propriedades --------------------------------------------------
    Public Property BDConexao() As ADODB.Connection
        Set(ByVal vData As ADODB.Connection)
            mCnx = New ADODB.Connection
            ' The stored reference is the caller's own connection, so its open state and any
            ' transaction are shared with this DAO.
            mCnx = vData
        End Set
        Get
            BDConexao = mCnx
        End Get
    End Property
    Public WriteOnly Property BDClasse() As Short
        Set(ByVal vData As Short)
            mTipoBanco = vData
        End Set
    End Property
    Public WriteOnly Property OrdemSet() As Short
        Set(ByVal vData As Short)
            mOrdemSet = vData
        End Set
    End Property

    ''' <summary>
    ''' Binds values to the ? markers by position, so callers must pass them in the order the
    ''' markers appear. Each value becomes an input adVarWChar parameter. Nothing is sent as "", and
    ''' the size is the text length but never less than 1: "" gets size 1 and "A12" gets size 3.
    ''' </summary>
    Private Function fComando(ByVal pSQL As String, ByVal ParamArray pValores() As String) As ADODB.Command
        Dim vCmd As New ADODB.Command
        vCmd.ActiveConnection = mCnx
        vCmd.CommandText = pSQL
        vCmd.CommandType = ADODB.CommandTypeEnum.adCmdText
        For Each vValor As String In pValores
            If vValor Is Nothing Then vValor = ""
            vCmd.Parameters.Append(vCmd.CreateParameter("", ADODB.DataTypeEnum.adVarWChar,
                                   ADODB.ParameterDirectionEnum.adParamInput,
                                   Math.Max(1, vValor.Length), vValor))
        Next
        Return vCmd
    End Function

    'Acessa Metas
    Function Metas(ByVal pCodEmpresa As String, ByVal pCodLotacao As String) As o77WLotacaoMeta

        Dim vSQLMeta As String = ""

        If mCnx Is Nothing Then
            Err.Raise(1002, ctObj + "Metas",
                        Nothing, ctErr, Nothing)
        End If
        If mTipoBanco = -1 Then ' banco não definido
            Err.Raise(1020, ctObj + "Metas",
                          Nothing, ctErr, Nothing)
        End If


        ' The object is created before the query, so a key with no matching row still returns an
        ' object whose fields are all "".
        Metas = New CadGer.o77WLotacaoMeta
        Err.Clear()

        vSQLMeta = "SELECT * FROM WEB_LOTACAO_META"
        vSQLMeta = vSQLMeta & " WHERE CodEmpresa = ?"
        vSQLMeta = vSQLMeta & " AND CodLotacao = ?"

        mDset = fComando(vSQLMeta, pCodEmpresa, pCodLotacao).Execute()

        ' Only the first matching row is read; any further rows are ignored.
        If Not mDset.EOF Then
            ' Prefixing "" turns a DBNull column into an empty string.
            Metas.CodEmpresa = "" & mDset.Fields("CodEmpresa").Value
            Metas.CodLotacao = "" & mDset.Fields("CodLotacao").Value
            Metas.Meta1 = "" & mDset.Fields("Meta1").Value
            Metas.Meta2 = "" & mDset.Fields("Meta2").Value
            Metas.Meta3 = "" & mDset.Fields("Meta3").Value
            Metas.Meta4 = "" & mDset.Fields("Meta4").Value
        End If
        mDset.Close()
        mDset = Nothing

    End Function
    'Altera Metas
    Sub Salva(ByVal pObjeto As o77WLotacaoMeta)

        Dim vWSql As String = ""

        If mCnx Is Nothing Then
            Err.Raise(1002, ctObj + "Salva",
                        Nothing, ctErr, Nothing)
        End If
        If mTipoBanco = -1 Then ' banco não definido
            Err.Raise(1020, ctObj + "Salva",
                          Nothing, ctErr, Nothing)
        End If


        vWSql = "SELECT * FROM WEB_LOTACAO_META"
        vWSql = vWSql & " WHERE CodEmpresa = ?"
        vWSql = vWSql & " AND CodLotacao = ?"

        ' Looking up the key first lets the same call act as an insert for a new pair and as an
        ' update for an existing one.
        mDset = fComando(vWSql, pObjeto.CodEmpresa, pObjeto.CodLotacao).Execute()

        Dim vCmd As ADODB.Command
        With pObjeto
            If mDset.EOF Then
                vWSql = "INSERT INTO WEB_LOTACAO_META("
                vWSql = vWSql & "CodEmpresa,"
                vWSql = vWSql & "CodLotacao,"
                vWSql = vWSql & "Meta1,"
                vWSql = vWSql & "meta2,"
                vWSql = vWSql & "meta3,"
                vWSql = vWSql & "meta4)"
                vWSql = vWSql & " VALUES "
                vWSql = vWSql & "("
                vWSql = vWSql & "?,"
                vWSql = vWSql & "?,"
                vWSql = vWSql & "?,"
                vWSql = vWSql & "?,"
                vWSql = vWSql & "?,"
                vWSql = vWSql & "?"
                vWSql = vWSql & ")"
                vCmd = fComando(vWSql, .CodEmpresa, .CodLotacao, .Meta1, .Meta2, .Meta3, .Meta4)
            Else
                vWSql = "UPDATE WEB_LOTACAO_META SET "
                vWSql = vWSql & "Meta1=?"
                vWSql = vWSql & ",Meta2=?"
                vWSql = vWSql & ",meta3=?"
                vWSql = vWSql & ",Meta4=?"
                vWSql = vWSql & " WHERE CodEmpresa = ?"
                vWSql = vWSql & " AND CodLotacao = ?"
                ' The values follow the marker order: the four Meta values first, then the two key
                ' values for the WHERE clause.
                vCmd = fComando(vWSql, .Meta1, .Meta2, .Meta3, .Meta4, .CodEmpresa, .CodLotacao)
            End If
        End With
        ' The lookup recordset is closed before the write runs, so no reader is left open on the
        ' connection while the command executes.
        mDset.Close()
        mDset = Nothing

        vCmd.Execute()

    End Sub
    'Exclui Metas
    Sub Exclui(ByVal pCodEmpresa As String, ByVal pCodLotacao As String)

        Dim vWSql As String = ""

        If mCnx Is Nothing Then
            Err.Raise(1002, ctObj + "Salva",
                        Nothing, ctErr, Nothing)
        End If
        If mTipoBanco = -1 Then ' banco não definido
            Err.Raise(1020, ctObj + "Salva",
                          Nothing, ctErr, Nothing)
        End If


        vWSql = "DELETE FROM WEB_LOTACAO_META"
        vWSql = vWSql & " WHERE CodEmpresa = ?"
        vWSql = vWSql & " AND CodLotacao = ?"

        ' No affected-row count is checked, so a key with no row passes silently.
        fComando(vWSql, pCodEmpresa, pCodLotacao).Execute()

    End Sub
End Class
