' Keeps one CAD_AREA row (code and name) in two fields and runs parameterized SQL over a
' connection the caller hands in through BD. MontaSet opens either every area ordered by code or
' only the one whose code is set, and copies the first row into the fields. LeProximo then walks
' that same recordset, so MontaSet must run first. Salva and Exclui act on the code held in the
' fields. Each public method reports through Retorno and does not raise, and the open recordset
' lives until the next MontaSet or Dispose closes it.
Option Strict Off
Option Explicit On

''' <summary>
''' One area of the company (CAD_AREA: code and name); the lotações of each area are linked in
''' CAD_AREA_LOTACAO (o76AreaLot). Retorno is 0 for success, 1 for no row or end of set and 2 for
''' an error; Salva also gives 15 (code already there) and 45 (code not there).
''' </summary>
Friend Class o76Area
    Implements IDisposable

    Private mvarCn As ADODB.Connection
    ''' <summary>
    ''' Shared by MontaSet, LeProximo and sMoveDados: its cursor position is the current row.
    ''' </summary>
    Private mvarDset As ADODB.Recordset
    Private mvarRetorno As Short
    Private mvarTipoBanco As Short
    Private mvarTotalSet As Boolean

    Private mCodArea As String = ""
    Private mDenominacao As String = ""

    Public Property CodArea() As String
        Get
            CodArea = mCodArea
        End Get
        Set(ByVal Value As String)
            mCodArea = Value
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

    Public Property BD() As ADODB.Connection
        Get
            BD = mvarCn
        End Get
        Set(ByVal Value As ADODB.Connection)
            mvarCn = Value
        End Set
    End Property

    Public ReadOnly Property Retorno() As Short
        Get
            Retorno = mvarRetorno
        End Get
    End Property

    Public WriteOnly Property TipoBanco() As Short
        Set(ByVal Value As Short)
            mvarTipoBanco = Value
        End Set
    End Property

    ''' <summary>True opens every area in code order; False only the current code.</summary>
    Public WriteOnly Property TotalSet() As Boolean
        Set(ByVal Value As Boolean)
            mvarTotalSet = Value
        End Set
    End Property

    ''' <summary>A command over the connection with the texts bound, in order, to the ? marks of pSql.</summary>
    Private Function fComando(ByVal pSql As String, ByVal ParamArray pValores() As String) As ADODB.Command
        Dim vCmd As New ADODB.Command
        vCmd.ActiveConnection = mvarCn
        vCmd.CommandText = pSql
        vCmd.CommandType = ADODB.CommandTypeEnum.adCmdText
        ' Each value becomes a text input parameter. Nothing is turned into "" before sizing, and
        ' the size is at least 1, so an empty string still gets a positive length; "A12" gives
        ' size 3.
        For Each vValor As String In pValores
            If vValor Is Nothing Then vValor = ""
            vCmd.Parameters.Append(vCmd.CreateParameter("", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, vValor.Length), vValor))
        Next
        Return vCmd
    End Function

    Public Sub MontaSet()
        On Error GoTo Trata_erro
        If mvarCn Is Nothing Then
            oErr.CR_ExibeErros(1002, "", MsgBoxStyle.Critical, "Método: MontaSet", 1)
            mvarRetorno = 2
            Exit Sub
        End If
        ' Closing the earlier set first keeps repeated MontaSet calls from leaving recordsets
        ' open.
        If Not (mvarDset Is Nothing) Then mvarDset.Close()
        mvarDset = Nothing
        If mvarTotalSet Then
            mvarDset = fComando("SELECT * FROM CAD_AREA ORDER BY CodArea").Execute()
        Else
            mvarDset = fComando("SELECT * FROM CAD_AREA WHERE CodArea = ?", mCodArea).Execute()
        End If
        ' On an empty result the fields keep their earlier values, including the code that was
        ' searched for.
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If
        ' sMoveDados is what sets Retorno to 0 on success; Retorno is not reset before this point.
        Call sMoveDados()
        Exit Sub
Trata_erro:
        oErr.CR_TrataErros(Err.Number, Err.Description, , "Método: MontaSet")
        mvarRetorno = 2
    End Sub

    ''' <summary>
    ''' pModo 1 inserts and any other value updates the name. Inserting an existing code sets
    ''' Retorno 15, updating a missing one 45, and nothing is written.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)
        Dim vDset As ADODB.Recordset
        Dim vExiste As Boolean

        On Error GoTo Trata_erro
        ' The existence probe is read and closed before any write, so the 15/45 answers come from
        ' this check and not from database key errors.
        vDset = fComando("SELECT CodArea FROM CAD_AREA WHERE CodArea = ?", mCodArea).Execute()
        vExiste = Not vDset.EOF
        vDset.Close()
        If pModo = 1 And vExiste Then
            mvarRetorno = 15
            Exit Sub
        ElseIf pModo <> 1 And Not vExiste Then
            mvarRetorno = 45
            Exit Sub
        End If
        If pModo = 1 Then
            fComando("INSERT INTO CAD_AREA (CodArea, Denominacao) VALUES (?, ?)", mCodArea, mDenominacao).Execute()
        Else
            ' Only the name changes here; the code is the key and stays as it is.
            fComando("UPDATE CAD_AREA SET Denominacao = ? WHERE CodArea = ?", mDenominacao, mCodArea).Execute()
        End If
        mvarRetorno = 0
        Exit Sub
Trata_erro:
        oErr.CR_TrataErros(Err.Number, Err.Description, , "Método: Salva")
        mvarRetorno = 2
    End Sub

    Private Sub sMoveDados()
        On Error GoTo Trata_erro
        ' Appending "" turns a NULL field into "" before Trim, so a null name gives an empty
        ' string and "A1  " gives "A1".
        mCodArea = Trim(mvarDset.Fields("CodArea").Value & "")
        mDenominacao = Trim(mvarDset.Fields("Denominacao").Value & "")
        mvarRetorno = 0
        Exit Sub
Trata_erro:
        oErr.CR_TrataErros(Err.Number, Err.Description, , "Método: MoveDados")
        mvarRetorno = 2
    End Sub

    Public Sub Exclui()
        On Error GoTo Trata_erro
        ' No existence check: Retorno is 0 even when no row matched the code.
        fComando("DELETE FROM CAD_AREA WHERE CodArea = ?", mCodArea).Execute()
        mvarRetorno = 0
        Exit Sub
Trata_erro:
        oErr.CR_TrataErros(Err.Number, Err.Description, , "Método: Exclui")
        mvarRetorno = 2
    End Sub

    Public Sub LeProximo()
        ' Move errors are not reported here. sMoveDados has its own handler, so a failed copy
        ' still gives Retorno 2.
        On Error Resume Next
        If mvarDset Is Nothing Then
            mvarRetorno = 1
        Else
            ' Callers loop while Retorno is 0, calling LeProximo after reading each row.
            mvarDset.MoveNext()
            If mvarDset.EOF Then
                mvarRetorno = 1
            Else
                Call sMoveDados()
            End If
        End If
    End Sub

    Private Sub Class_Terminate_VB6()
        ' Errors are ignored so disposal goes through even when the set is already closed.
        On Error Resume Next
        If Not (mvarDset Is Nothing) Then mvarDset.Close()
        mvarDset = Nothing
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' Both paths only close the recordset; the connection given through BD is left open for its
    ''' owner.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub

    Public Sub New()
        MyBase.New()
        mvarTipoBanco = -1
    End Sub

End Class
