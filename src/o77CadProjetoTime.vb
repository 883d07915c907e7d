' Keeps rows of PROJETO_TIME keyed by CodTime and holds one row's values in the properties. Every
' statement goes through oSQL.CR_Traduz except the existence check in Salva. Errors are shown by
' oErr.CR_ExibeErros, and outcomes are reported in Retorno as 0 (success), 1 (no row), 2 (error),
' or 15 and 45 from Salva. New sets mTipoBanco to -1, and setting BDConexao turns TotalSet on, so
' the caller must assign BDConexao first, then BDClasse with a value other than -1, then TotalSet
' False when a single row is wanted.
Option Strict Off
Option Explicit On
Friend Class o77CadProjetoTime
    Implements IDisposable

    Private Const ctObj As String = "o77CadProjetoTime"

    Private mChaveExiste As Boolean
    ''' <summary>
    ''' mChaveExiste holds the last BuscaChave answer, and mBuscaChave is True only when that search
    ''' ended without an error.
    ''' </summary>
    Private mBuscaChave As Boolean

    Private mCnx As ADODB.Connection
    Private mDset As ADODB.Recordset
    Private mRetorno As Short
    Private mTotalSet As Boolean
    Private mOrdemSet As Short
    Private mTipoBanco As Short

    Private mCodTime As String
    Private mDenominacao As String
    Private mHabilitado As Short


    Public Property CodTime() As String
        Get
            CodTime = mCodTime
        End Get
        Set(ByVal Value As String)
            mCodTime = Value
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


    Public Property Habilitado() As Short
        Get
            Habilitado = mHabilitado
        End Get
        Set(ByVal Value As Short)
            mHabilitado = Value
        End Set
    End Property


    ''' <summary>
    ''' Assigning the connection also sets mTotalSet, so a following MontaSet loads every team
    ''' unless TotalSet is set to False afterwards.
    ''' </summary>
    Public Property BDConexao() As ADODB.Connection
        Set(ByVal Value As ADODB.Connection)
            mCnx = New ADODB.Connection
            mCnx = Value
            mTotalSet = True
        End Set
        Get
            BDConexao = mCnx
        End Get
    End Property

    Public ReadOnly Property Retorno() As Short
        Get
            Retorno = mRetorno
        End Get
    End Property

    Public WriteOnly Property TotalSet() As Boolean
        Set(ByVal Value As Boolean)
            mTotalSet = Value
        End Set
    End Property

    Public WriteOnly Property BDClasse() As Short
        Set(ByVal Value As Short)
            mTipoBanco = Value
        End Set
    End Property

    Public WriteOnly Property OrdemSet() As Short
        Set(ByVal Value As Short)
            mOrdemSet = Value
        End Set
    End Property

    ''' <summary>
    ''' Loads the first row of the query into the properties. Retorno is 1 for an empty result, 0
    ''' after a row is copied, and 2 when the connection is missing, BDClasse is still -1,
    ''' translation fails or a runtime error occurs.
    ''' </summary>
    Public Sub MontaSet()

        On Error GoTo MontaSet_Erro

        Dim SQL As String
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


        ' A fresh recordset is made on each call, and the previous one is closed first.
        sFechaRs(mDset)
        mDset = New ADODB.Recordset

        SQL = "SELECT * FROM PROJETO_TIME"

        ' With TotalSet the query has no WHERE, so all teams come back ordered by CodTime for
        ' LeProximo to walk.
        If Not mTotalSet Then
            SQL = SQL & " WHERE " & " CodTime =$[" & mCodTime & "]"
        Else
            SQL = SQL & " ORDER BY CodTime"
        End If

        With oSQL
            ' On a translation failure mDset keeps the empty recordset created above, and
            ' LeProximo then operates on that set.
            If .CR_Traduz(SQL, False) Then
                mDset = mCnx.Execute(.CR_SQLGerado)
            Else
                Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: MontaSet", 0)
                mRetorno = 2
                Exit Sub
            End If
        End With

        If mDset.EOF Then
            mRetorno = 1
        Else
            sMoveDados()
        End If

        Exit Sub

MontaSet_Erro:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)
        mRetorno = 2
    End Sub

    ''' <summary>
    ''' Returns True when a row with CodTime exists. After a failure it returns False, and
    ''' mBuscaChave stays False; Retorno is not changed.
    ''' </summary>
    Public Function BuscaChave() As Boolean
        On Error GoTo TrataErro

        Dim rs As ADODB.Recordset
        Dim SQL As String

        mBuscaChave = False
        BuscaChave = False

        If mCnx Is Nothing Then
            Call oErr.CR_ExibeErros(1002, "", 16, "Método: BuscaChave", 1)
            Exit Function
        End If

        If mTipoBanco = -1 Then
            Call oErr.CR_ExibeErros(1020, "", 16, "Método: BuscaChave", 1)
            Exit Function
        End If

        SQL = "SELECT * FROM PROJETO_TIME"
        SQL = SQL & " WHERE "
        SQL = SQL & " CodTime =$[" & mCodTime & "]"

        With oSQL
            If Not .CR_Traduz(SQL, False) Then
                Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: BuscaChave", 0)
                GoTo Saida
            End If
            rs = mCnx.Execute(.CR_SQLGerado)
        End With

        If rs.EOF Then
            mChaveExiste = False
            BuscaChave = False
        Else
            mChaveExiste = True
            BuscaChave = True
        End If

        mBuscaChave = True

Saida:
        ' sFechaRs copes with rs being Nothing when translation failed before the query ran.
        sFechaRs(rs)
        Exit Function

TrataErro:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaChave", 0)
        mBuscaChave = False
        BuscaChave = False
        Resume Saida

    End Function

    ''' <summary>
    ''' pModo 1 only inserts and any other value only updates. A mismatch with the key check gives
    ''' Retorno 15 (pModo 1 but the row exists) or 45 (another mode and the row is missing), without
    ''' writing. After a write Retorno is 0, and after a failure it is 2.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)

        Dim SQL As String
        Dim sqlInsert As Boolean
        Dim sqlVerificado As Boolean
        Dim rs As ADODB.Recordset

        On Error GoTo Salva_Erro
Verifica:
        ' The existence check is plain SQL with doubled apostrophes and is not passed through
        ' oSQL.
        SQL = "SELECT * FROM PROJETO_TIME WHERE CodTime = '" & Replace(mCodTime, "'", "''") & "'"

        rs = mCnx.Execute(SQL)
        If rs.EOF Then
            If pModo = 1 Then
                sqlInsert = True
            Else
                mRetorno = 45
                GoTo Saida
            End If
        Else
            If pModo = 1 Then
                mRetorno = 15
                GoTo Saida
            Else
                sqlInsert = False
            End If
        End If
        ' This flag tells Salva_Erro whether a failure came before or after the key check, which
        ' decides the retry point.
        sqlVerificado = True

' Salva_Erro resumes here when CR_ExibeErros returns 4 after the key check, so the statement is
' rebuilt from the current properties and run again. Any other answer sets Retorno to 2.
MontaSQL:
        If sqlInsert Then
            SQL = "INSERT INTO PROJETO_TIME("
            SQL = SQL & "CodTime,"
            SQL = SQL & "Denominacao,"
            SQL = SQL & "Habilitado)"
            SQL = SQL & " VALUES ("
            ' The $[...] and % markers are left for oSQL.CR_Traduz to turn into the generated
            ' statement.
            SQL = SQL & "$[" & mCodTime & "],"
            SQL = SQL & "$[" & mDenominacao & "],"
            SQL = SQL & "%" & CStr(mHabilitado) & ")"
        Else
            SQL = "UPDATE PROJETO_TIME SET "
            SQL = SQL & "Denominacao =$[" & mDenominacao & "],"
            SQL = SQL & "Habilitado = %" & CStr(mHabilitado)

            SQL = SQL & " WHERE "
            SQL = SQL & " CodTime =$[" & mCodTime & "]"
        End If

        With oSQL
            If Not .CR_Traduz(SQL, False) Then
                Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Salva", 0)
                mRetorno = 2
                GoTo Saida
            End If
            mCnx.Execute(.CR_SQLGerado)
        End With

        mRetorno = 0

Saida:
        sFechaRs(rs)
        Exit Sub

Salva_Erro:

        ' If the failure came before the check finished, an answer of 4 repeats the SELECT at
        ' Verifica. Retries go on for as long as each failure is answered with 4.
        If oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0) = 4 Then
            If Not sqlVerificado Then Resume Verifica
            Resume MontaSQL
        End If

        mRetorno = 2
        Resume Saida
    End Sub

    ''' <summary>
    ''' Copies the current row of mDset into the fields, turning DBNull into "" or 0. Retorno is 0
    ''' on success, 1 with no set or at the end, and 2 on an error.
    ''' </summary>
    Private Sub sMoveDados()

        On Error GoTo MoveDados_Erro

        If mDset Is Nothing Then
            mRetorno = 1
            Exit Sub
        End If

        With mDset
            If .EOF Then
                mRetorno = 1
                Exit Sub
            End If

            If IsDBNull(.Fields.Item("CodTime").Value) Then
                mCodTime = ""
            Else
                mCodTime = .Fields.Item("CodTime").Value
            End If

            If IsDBNull(.Fields.Item("Denominacao").Value) Then
                mDenominacao = ""
            Else
                mDenominacao = .Fields.Item("Denominacao").Value
            End If

            If IsDBNull(.Fields.Item("Habilitado").Value) Then
                mHabilitado = 0
            Else
                mHabilitado = .Fields.Item("Habilitado").Value
            End If

        End With
        mRetorno = 0
        Exit Sub

MoveDados_Erro:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
        mRetorno = 2
    End Sub

    ''' <summary>
    ''' Because the parameter is ByRef, the caller's variable becomes Nothing, so a second call
    ''' returns at once. The close is attempted only when the set is not already closed, and errors
    ''' are ignored.
    ''' </summary>
    Private Sub sFechaRs(ByRef rs As ADODB.Recordset)
        On Error Resume Next
        If rs Is Nothing Then Exit Sub
        If rs.State <> ADODB.ObjectStateEnum.adStateClosed Then rs.Close()
        rs = Nothing
    End Sub

    ''' <summary>
    ''' Deletes by CodTime without checking existence, so Retorno is 0 whenever the statement runs,
    ''' even if no row matched.
    ''' </summary>
    Public Sub Exclui()

        Dim SQL As String

        On Error GoTo Exclui_Erro

        SQL = "DELETE FROM PROJETO_TIME"

        SQL = SQL & " WHERE "
        SQL = SQL & " CodTime =$[" & mCodTime & "]"

        With oSQL
            If Not .CR_Traduz(SQL, False) Then
                Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Exclui", 0)
                mRetorno = 2
                Exit Sub
            End If
            mCnx.Execute(.CR_SQLGerado)
        End With

        mRetorno = 0

        Exit Sub

Exclui_Erro:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
        mRetorno = 2
    End Sub

    ''' <summary>
    ''' A caller loops with MontaSet, then LeProximo while Retorno is 0; Retorno 1 marks the end.
    ''' Errors are skipped instead of reported.
    ''' </summary>
    Public Sub LeProximo()

        On Error Resume Next
        If mDset Is Nothing Then
            mRetorno = 1
        Else
            With mDset
                .MoveNext()
                If .EOF Then
                    mRetorno = 1
                Else
                    sMoveDados()
                End If
            End With
        End If
    End Sub

    Private Sub Class_Initialize_VB6()
    End Sub
    Public Sub New()
        MyBase.New()
        mChaveExiste = False
        mBuscaChave = False
        mCnx = Nothing
        mDset = Nothing
        ' -1 is the value MontaSet and BuscaChave reject with error 1020 until BDClasse is
        ' assigned.
        mTipoBanco = -1
        mCodTime = ""
        mDenominacao = ""
        Class_Initialize_VB6()
    End Sub


    Private Sub Class_Terminate_VB6()
        On Error Resume Next
        sFechaRs(mDset)
        ' Only the reference is dropped; the connection itself is not closed.
        mCnx = Nothing
    End Sub

#Region "IDisposable Support"
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

    ''' <summary>
    ''' The recordset is closed and the references are dropped. The connection is not closed, since it came from the
    ''' caller.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
End Class
