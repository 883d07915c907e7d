' Maintains MAPA_CUSTOALT rows over a caller-supplied ADO connection; each row is keyed by
' company, lotação and cost-center code and carries a participation value and a reserve text.
' Reads join each row to CENTRO_CUSTO to fetch the cost center's denomination, filtering the two
' tables' companies separately through CodEmpresa and CCuCodEmpresa. MontaSet opens the result in
' mvarDset and loads its first row, LeProximo walks the rest, and sMoveDados copies each row into
' the fields behind the properties. Salva and Exclui act on the single row named by the three key
' properties. Retorno reports 0 for success, 1 for no row or end of data and 2 for any failure.
Option Strict Off
Option Explicit On
Friend Class o76MapaCustoAlt
    Implements IDisposable
    '--------------------------------------------------------------------------
    ' Classe: o76MapaCustoAlt.cls
    '--------------------------------------------------------------------------

    Private mvarCn As ADODB.Connection
    ''' <summary>
    ''' Kept open between MontaSet and LeProximo, and replaced on every MontaSet call.
    ''' </summary>
    Private mvarDset As ADODB.Recordset         ' Dynaset com Resultado

    Private mmapCodEmpresa As String
    Private mmapCodlotacao As String
    Private mmapCodCentroCusto As String
    ''' <summary>
    ''' Written through CR_DesformatVlr and read back through CR_fFormataValor; a NULL column reads
    ''' as 0.
    ''' </summary>
    Private mmapParticipacao As Single
    Private mmapReserva As String
    ''' <summary>
    ''' Filled only from the joined ccuDenominacao column, so it is read-only and never saved.
    ''' </summary>
    Private mmapDenominacao As String
    ''' <summary>
    ''' Company filter applied to CENTRO_CUSTO only, kept apart from CodEmpresa. It is write-only
    ''' and never reloaded from a row, so it must be set before MontaSet or NumeroRegistros.
    ''' </summary>
    Private mccuCodEmpresa As String

    Private mvarRetorno As Short
    Private mvarTipoBanco As Short
    Private mvarTotalSet As Boolean

    WriteOnly Property CCuCodEmpresa() As String
        Set(ByVal Value As String)
            mccuCodEmpresa = Value
        End Set
    End Property

    Public Property CodEmpresa() As String
        Get
            CodEmpresa = mmapCodEmpresa
        End Get
        Set(ByVal Value As String)
            mmapCodEmpresa = Value
        End Set
    End Property

    Public Property CodLotacao() As String
        Get
            CodLotacao = mmapCodlotacao
        End Get
        Set(ByVal Value As String)
            mmapCodlotacao = Value
        End Set
    End Property

    ReadOnly Property Denominacao() As String
        Get
            Denominacao = mmapDenominacao
        End Get
    End Property

    Public Property CodCentroCusto() As String
        Get
            CodCentroCusto = mmapCodCentroCusto
        End Get
        Set(ByVal Value As String)
            mmapCodCentroCusto = Value
        End Set
    End Property

    Public Property Participacao() As Single
        Get
            Participacao = mmapParticipacao
        End Get
        Set(ByVal Value As Single)
            mmapParticipacao = Value
        End Set
    End Property

    Public Property Reserva() As String
        Get
            Reserva = mmapReserva
        End Get
        Set(ByVal Value As String)
            mmapReserva = Value
        End Set
    End Property

    ''' <summary>
    ''' The caller owns this connection; this class never opens or closes it.
    ''' </summary>
    Public Property BD() As ADODB.Connection
        Get
            BD = mvarCn
        End Get
        Set(ByVal Value As ADODB.Connection)
            mvarCn = Value
        End Set
    End Property

    ReadOnly Property Retorno() As Short
        Get
            Retorno = mvarRetorno
        End Get
    End Property

    ''' <summary>
    ''' False narrows MontaSet to the single cost center in CodCentroCusto; True returns every cost
    ''' center of the company and lotação. NumeroRegistros ignores it.
    ''' </summary>
    WriteOnly Property TotalSet() As Boolean
        Set(ByVal Value As Boolean)
            mvarTotalSet = Value
        End Set
    End Property

    WriteOnly Property TipoBanco() As Short
        Set(ByVal Value As Short)
            mvarTipoBanco = Value
        End Set
    End Property

    ''' <summary>
    ''' The result is the inner join of the two tables on cost-center code. Example: CodEmpresa 01,
    ''' CCuCodEmpresa 01, CodLotacao L1 and TotalSet True yield every mapping for that pair, sorted
    ''' by cost center, with the first loaded into the properties. No rows gives Retorno 1 and
    ''' leaves the properties unchanged.
    ''' </summary>
    Public Sub MontaSet()
        ' --------------------------------------------------------------------
        ' Description: Monta Dataset de Leitura
        ' --------------------------------------------------------------------
        Dim sSql As String

        On Error GoTo Erro_MontaSet

        sSql = ""

        If mvarCn Is Nothing Then
            Call CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
            mvarRetorno = 2
            Exit Sub
        End If

        ' Closing only an open set avoids an error when the previous set was already closed; the
        ' reference is cleared in either case.
        If Not mvarDset Is Nothing Then
            If mvarDset.State = ADODB.ObjectStateEnum.adStateOpen Then
                mvarDset.Close()
            End If
        End If
        mvarDset = Nothing

        sSql = "SELECT M.*, C.ccuDenominacao"
        sSql = sSql & " FROM MAPA_CUSTOALT M, CENTRO_CUSTO C "
        sSql = sSql & " WHERE M.mapCodCentroCusto=C.ccuCodCentroCusto"
        sSql = sSql & " AND M.mapCodEmpresa = '" & Replace(mmapCodEmpresa, "'", "''") & "'"
        sSql = sSql & " AND C.ccuCodEmpresa = '" & Replace(mccuCodEmpresa, "'", "''") & "'"
        sSql = sSql & " AND M.mapCodLotacao = '" & Replace(mmapCodlotacao, "'", "''") & "'"

        If mvarTotalSet = False Then
            sSql = sSql & " AND M.mapCodCentroCusto='" & Replace(mmapCodCentroCusto, "'", "''") & "'"
        Else
            sSql = sSql & " ORDER BY M.mapCodCentroCusto ASC"
        End If

        mvarDset = mvarCn.Execute(sSql, , 0)

        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        Call sMoveDados()

        Exit Sub

Erro_MontaSet:
        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)
        mvarRetorno = 2
    End Sub

    ''' <summary>
    ''' Counts the joined rows for the current company, lotação and cost-center company, regardless
    ''' of TotalSet or CodCentroCusto, so it matches the size of a TotalSet True read. It returns 0
    ''' when the query yields no row or fails. Failures go to CR_ExibeErros, and Retorno is not
    ''' changed.
    ''' </summary>
    Public Function NumeroRegistros() As Integer
        Dim sSql As String
        Dim dSet As ADODB.Recordset

        On Error GoTo Erro_NumeroRegistro

        sSql = "SELECT count(*) as C FROM MAPA_CUSTOALT, CENTRO_CUSTO "
        ' Set before the query so the error path, which resumes to the cleanup label, returns 0.
        NumeroRegistros = 0

        sSql = sSql & " WHERE mapCodEmpresa = '" & Replace(mmapCodEmpresa, "'", "''") & "'"
        sSql = sSql & " AND mapCodLotacao = '" & Replace(mmapCodlotacao, "'", "''") & "'"
        sSql = sSql & " AND mapCodCentroCusto=ccuCodCentroCusto"
        sSql = sSql & " AND ccuCodEmpresa = '" & Replace(mccuCodEmpresa, "'", "''") & "'"

        dSet = mvarCn.Execute(sSql, , 0)
        If dSet.EOF = False Then
            NumeroRegistros = dSet.Fields("c").Value
        End If

Fim_NumeroRegistro:

        ' Fecha o dataset
        If Not dSet Is Nothing Then
            dSet.Close()
        End If
        dSet = Nothing

        Exit Function

Erro_NumeroRegistro:

        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Calcula Nro. Registos", 0)
        Resume Fim_NumeroRegistro

    End Function

    ''' <summary>
    ''' pModo 1 inserts; any other value updates. A lookup on all three key columns chooses the
    ''' case. On a mismatch, inserting an existing key or updating a missing one, it passes 15 or 45
    ''' to CR_ExibeErros and sets Retorno 2 without writing.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)
        Dim sSql As String
        Dim dSet As ADODB.Recordset
        Dim flgInsert As Short

        On Error GoTo Erro_Salva
        sSql = "SELECT * FROM MAPA_CUSTOALT"
        sSql = sSql & " WHERE "
        sSql = sSql & " mapCodEmpresa ='" & Replace(mmapCodEmpresa, "'", "''") & "'"
        sSql = sSql & " AND mapCodlotacao ='" & Replace(mmapCodlotacao, "'", "''") & "'"
        sSql = sSql & " AND mapCodCentroCusto ='" & Replace(mmapCodCentroCusto, "'", "''") & "'"

        dSet = mvarCn.Execute(sSql, , 0)
        If dSet.EOF Then
            If pModo = 1 Then
                flgInsert = True
            Else
                Call CR77Lib.oErr.CR_ExibeErros(45, "", 16, "Método: Salva", 1)
                mvarRetorno = 2
                GoTo Fim_Salva
            End If
        Else
            If pModo = 1 Then
                Call CR77Lib.oErr.CR_ExibeErros(15, "", 16, "Método: Salva", 1)
                mvarRetorno = 2
                GoTo Fim_Salva
            Else
                flgInsert = False
            End If
        End If

        If flgInsert = True Then

            sSql = "INSERT INTO MAPA_CUSTOALT("
            sSql = sSql & " mapCodEmpresa,"
            sSql = sSql & " mapCodlotacao,"
            sSql = sSql & " mapCodCentroCusto,"
            sSql = sSql & " mapParticipacao,"
            sSql = sSql & "mapReserva)"
            sSql = sSql & " VALUES ("
            sSql = sSql & "'" & Replace(mmapCodEmpresa, "'", "''") & "',"
            ' Lotação, cost center and reserve go through CR_fCheckTexto, while the company code
            ' only has apostrophes doubled; participation is written unquoted after
            ' CR_DesformatVlr.
            sSql = sSql & "'" & CR77Lib.oLib.CR_fCheckTexto(mmapCodlotacao) & "',"
            sSql = sSql & "'" & CR77Lib.oLib.CR_fCheckTexto(mmapCodCentroCusto) & "',"
            sSql = sSql & CR77Lib.oLib.CR_DesformatVlr(mmapParticipacao) & ","
            sSql = sSql & "'" & CR77Lib.oLib.CR_fCheckTexto(mmapReserva) & "')"
        Else
            ' Only participation and reserve change: the key columns form the WHERE condition, so
            ' moving a mapping to another cost center needs Exclui followed by an insert.
            sSql = "UPDATE MAPA_CUSTOALT SET "
            sSql = sSql & "mapParticipacao = " & CR77Lib.oLib.CR_DesformatVlr(mmapParticipacao) & ","
            sSql = sSql & "mapReserva ='" & CR77Lib.oLib.CR_fCheckTexto(mmapReserva) & "'"
            sSql = sSql & " WHERE "
            sSql = sSql & " mapCodEmpresa ='" & Replace(mmapCodEmpresa, "'", "''") & "'"
            sSql = sSql & " AND mapCodlotacao ='" & Replace(mmapCodlotacao, "'", "''") & "'"
            sSql = sSql & " AND mapCodCentroCusto ='" & Replace(mmapCodCentroCusto, "'", "''") & "'"
        End If

        mvarCn.Execute(sSql)
        mvarRetorno = 0

' Every path, including the error handler's Resume, passes here so the lookup recordset is closed;
' GoTo Fim_Salva lands here because VB labels ignore case.
fim_salva:

        ' Fecha o dataset
        If Not dSet Is Nothing Then
            dSet.Close()
        End If
        dSet = Nothing

        Exit Sub

Erro_Salva:

        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0)
        mvarRetorno = 2

        Resume fim_salva
    End Sub

    ''' <summary>
    ''' Expects a row from MontaSet's joined query, since it reads ccuDenominacao, which comes from
    ''' CENTRO_CUSTO. NULLs become an empty string or 0, and a conversion error stops the copy
    ''' partway with Retorno 2.
    ''' </summary>
    Private Sub sMoveDados()
        ' --------------------------------------------------------------------
        ' Description: Move dados dos objetos para os atributos
        ' --------------------------------------------------------------------
        On Error GoTo Erro_MoveDados

        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        If IsDBNull(mvarDset.Fields("mapCodEmpresa").Value) Then
            mmapCodEmpresa = ""
        Else
            mmapCodEmpresa = mvarDset.Fields("mapCodEmpresa").Value
        End If
        If IsDBNull(mvarDset.Fields("mapCodlotacao").Value) Then
            mmapCodlotacao = ""
        Else
            mmapCodlotacao = mvarDset.Fields("mapCodlotacao").Value
        End If
        If IsDBNull(mvarDset.Fields("mapCodCentroCusto").Value) Then
            mmapCodCentroCusto = ""
        Else
            mmapCodCentroCusto = mvarDset.Fields("mapCodCentroCusto").Value
        End If
        If IsDBNull(mvarDset.Fields("mapParticipacao").Value) Then
            mmapParticipacao = 0
        Else
            ' The value returned by CR_fFormataValor is converted implicitly to Single under
            ' Option Strict Off.
            mmapParticipacao = CR77Lib.oLib.CR_fFormataValor(mvarDset.Fields("mapParticipacao").Value)
        End If

        If IsDBNull(mvarDset.Fields("mapReserva").Value) Then
            mmapReserva = ""
        Else
            mmapReserva = mvarDset.Fields("mapReserva").Value
        End If

        If IsDBNull(mvarDset.Fields("ccuDenominacao").Value) Then
            mmapDenominacao = ""
        Else
            mmapDenominacao = mvarDset.Fields("ccuDenominacao").Value
        End If

        mvarRetorno = 0

        Exit Sub

Erro_MoveDados:

        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
        mvarRetorno = 2

    End Sub

    ''' <summary>
    ''' Removes the mapping matching all three keys; Retorno is 0 even when no row matched. Errors
    ''' here go to CR_ExibeErros, not CR_TrataErros as in sMoveDados.
    ''' </summary>
    Public Sub Exclui()
        Dim sSql As String

        On Error GoTo Erro_Exclui

        sSql = "DELETE FROM MAPA_CUSTOALT WHERE mapCodEmpresa = '" & Replace(mmapCodEmpresa, "'", "''") & "'"
        sSql = sSql & " AND mapCodLotacao = '" & Replace(mmapCodlotacao, "'", "''") & "'"
        sSql = sSql & " AND mapCodCentroCusto = '" & Replace(mmapCodCentroCusto, "'", "''") & "'"
        mvarCn.Execute(sSql)
        mvarRetorno = 0

        Exit Sub

Erro_Exclui:

        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
        mvarRetorno = 2

    End Sub

    ''' <summary>
    ''' Moves to the next joined row and loads it, and the caller loops while Retorno is 0. At the
    ''' end Retorno is 1, with the properties still holding the last row. Errors are suppressed, so
    ''' Retorno is the only signal.
    ''' </summary>
    Public Sub LeProximo()
        ' --------------------------------------------------------------------
        ' Description: Move dados dos objetos para os atributos
        ' --------------------------------------------------------------------
        On Error Resume Next
        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If
        mvarDset.MoveNext()
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        Call sMoveDados()

    End Sub

    Private Sub Class_Initialize_VB6()
    End Sub
    ''' <summary>
    ''' Strings start empty so the concatenated SQL never sees Nothing; Participacao keeps its
    ''' default of 0.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        mvarCn = Nothing
        mvarDset = Nothing
        mvarTotalSet = False
        mmapCodEmpresa = ""
        mmapCodlotacao = ""
        mmapCodCentroCusto = ""
        mmapReserva = ""
        mmapDenominacao = ""
        mccuCodEmpresa = ""
        Class_Initialize_VB6()
    End Sub
    ''' <summary>
    ''' Closes the recordset, ignoring errors such as an already closed set, and leaves the
    ''' connection to its owner.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        ' --------------------------------------------------------------------
        ' Description: Termina a classe fechando os objetos de acesso as
        '              tabelas do aplicativo e liberando toda a memoria
        ' --------------------------------------------------------------------
        On Error Resume Next

        If Not mvarDset Is Nothing Then
            mvarDset.Close()
        End If

        mvarDset = Nothing

    End Sub
    Protected Overrides Sub Finalize()
        Class_Terminate_VB6()
        MyBase.Finalize()
    End Sub
#Region "IDisposable Support"
    ''' <summary>
    ''' Runs the cleanup once now and suppresses Finalize so it is not repeated.
    ''' </summary>
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
#End Region
End Class
