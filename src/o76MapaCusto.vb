' Reads, inserts, updates and deletes rows of MAPA_CUSTO keyed by company, lotacao and cost-centre
' codes, through an ADODB connection set by the caller in BD. For reading, the caller sets the key
' properties and CCuCodEmpresa, then calls MontaSet, which runs a query joined to CENTRO_CUSTO;
' sMoveDados copies the current row into the private fields, and LeProximo steps through the rest.
' MontaSet, LeProximo, Salva and Exclui report through Retorno: 0 for success, 1 for no row, 2 for
' an error shown through oErr. The recordset stays open between calls until the next MontaSet or
' Dispose closes it.
Option Strict Off
Option Explicit On

Imports ADODB
Imports VB = Microsoft.VisualBasic
Imports CR77Lib

Friend Class o76MapaCusto
	Implements IDisposable

	''' <summary>
	''' Connection used by every query; only MontaSet checks it for Nothing, so the other methods
	''' fail into their error handlers if it is unset.
	''' </summary>
	Private mvarCn As ADODB.Connection
	''' <summary>
	''' Recordset kept open from MontaSet so that LeProximo can advance through it.
	''' </summary>
	Private mvarDset As ADODB.Recordset
	Private mvarRetorno As Short
	Private mvarTipoBanco As Short
	''' <summary>
	''' When True, MontaSet drops the cost-centre filter and returns every cost centre for the
	''' company and lotacao.
	''' </summary>
	Private mvarTotalSet As Boolean

	Private mmapCodEmpresa As String
	Private mmapCodlotacao As String
	Private mmapCodCentroCusto As String
	Private mmapParticipacao As Single
	Private mmapReserva As String
	Private mmapDenominacao As String
    ''' <summary>
    ''' Company code applied to the CENTRO_CUSTO side of the join, kept apart from mmapCodEmpresa so
    ''' the two companies may differ.
    ''' </summary>
    Private mccuCodEmpresa As String
	
    ''' <summary>
    ''' Write-only and defaults to an empty string, so MontaSet and NumeroRegistros match no rows
    ''' unless it is set.
    ''' </summary>
    Public WriteOnly Property CCuCodEmpresa() As String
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
	
	
    ''' <summary>
    ''' Filled only by sMoveDados from the joined recordset; Salva never writes it.
    ''' </summary>
    Public ReadOnly Property Denominacao() As String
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


    Public WriteOnly Property TotalSet() As Boolean

        Set(ByVal Value As Boolean)

            mvarTotalSet = Value

        End Set

    End Property


    Public WriteOnly Property TipoBanco() As Short

        Set(ByVal Value As Short)

            mvarTipoBanco = Value

        End Set

    End Property

    ''' <summary>
    ''' Doubles single quotes so a value can sit inside a quoted SQL literal, e.g. O'Neil becomes
    ''' O''Neil.
    ''' </summary>
    Private Function fTextoSQL(ByVal pValor As String) As String
        fTextoSQL = Replace(pValor, "'", "''")
    End Function

    ''' <summary>
    ''' Sets Retorno to 1 and leaves the fields unchanged when nothing matches; otherwise it loads
    ''' the first row.
    ''' </summary>
    Public Sub MontaSet()
        On Error GoTo Method_Error

        Dim sSQL As String = ""

        If mvarCn Is Nothing Then
            oErr.CR_ExibeErros(1002, "", vbCritical + vbOKOnly, "Método: MontaSet", 1)
            mvarRetorno = 2
            Exit Sub
        End If


        ' Closes any recordset left from an earlier call before it is replaced.
        If Not mvarDset Is Nothing AndAlso mvarDset.State <> ObjectStateEnum.adStateClosed Then
            mvarDset.Close()
        End If
        mvarDset = Nothing


        sSQL = "SELECT M.*, C.ccuDenominacao"
        sSQL = sSQL & " FROM MAPA_CUSTO M, CENTRO_CUSTO C "
        sSQL = sSQL & " WHERE M.mapCodCentroCusto=C.ccuCodCentroCusto"
        sSQL = sSQL & " AND M.mapCodEmpresa = '" & fTextoSQL(mmapCodEmpresa) & "'"
        sSQL = sSQL & " AND C.ccuCodEmpresa = '" & fTextoSQL(mccuCodEmpresa) & "'"
        sSQL = sSQL & " AND M.mapCodLotacao = '" & fTextoSQL(mmapCodlotacao) & "'"
        ' With TotalSet False the full key selects at most one cost centre; with True the rows
        ' come sorted by cost-centre code for LeProximo.
        If Not mvarTotalSet Then
            sSQL = sSQL & " AND M.mapCodCentroCusto='" & fTextoSQL(mmapCodCentroCusto) & "'"
        Else
            sSQL = sSQL & " ORDER BY M.mapCodCentroCusto ASC"
        End If
        mvarDset = mvarCn.Execute(sSQL, , 0)

        If mvarDset.EOF Then
            mvarRetorno = 1
        Else
            sMoveDados()
        End If
        Exit Sub

Method_Error:

        oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical + vbOKOnly, "Método: MontaSet", 0)

        mvarRetorno = 2


    End Sub

    ''' <summary>
    ''' Counts the rows that MontaSet would return with TotalSet True. It returns 0 on no rows or on
    ''' error and leaves Retorno untouched.
    ''' </summary>
    Public Function NumeroRegistros() As Integer
        On Error GoTo Method_Error

        Dim sSQL As String
        Dim rs As Recordset

        sSQL = "SELECT count(*) as C FROM MAPA_CUSTO, CENTRO_CUSTO "

        NumeroRegistros = 0
        sSQL = sSQL & " WHERE mapCodEmpresa = '" & fTextoSQL(mmapCodEmpresa) & "'"
        sSQL = sSQL & " AND mapCodLotacao = '" & fTextoSQL(mmapCodlotacao) & "'"
        sSQL = sSQL & " AND mapCodCentroCusto=ccuCodCentroCusto"
        sSQL = sSQL & " AND ccuCodEmpresa = '" & fTextoSQL(mccuCodEmpresa) & "'"

        rs = mvarCn.Execute(sSQL, , 0)


        If Not rs.EOF Then
            ' Reads the count through its alias C.
            NumeroRegistros = rs.Fields("c").Value
        End If

' Reached both on success and through Resume after an error, so the count recordset is closed
' either way.
Method_Exit:
        If Not rs Is Nothing Then
            rs.Close()
        End If
        rs = Nothing

        Exit Function

Method_Error:

        oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical + vbOKOnly, "Método: Calcula Nro. Registos", 0)

        Resume Method_Exit

    End Function

    ''' <summary>
    ''' pModo 1 means insert and any other value means update. The key is looked up first, so
    ''' inserting an existing row raises message 15 and updating a missing one raises message 45,
    ''' both with Retorno 2.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)

        On Error GoTo Method_Error

        Dim sSQL As String
        Dim vdset As ADODB.Recordset
        Dim mIncluir As Short

        sSQL = "SELECT * FROM MAPA_CUSTO"
        sSQL = sSQL & " WHERE "
        sSQL = sSQL & " mapCodEmpresa ='" & fTextoSQL(mmapCodEmpresa) & "'"
        sSQL = sSQL & " AND mapCodlotacao ='" & fTextoSQL(mmapCodlotacao) & "'"
        sSQL = sSQL & " AND mapCodCentroCusto ='" & fTextoSQL(mmapCodCentroCusto) & "'"
        vdset = mvarCn.Execute(sSQL, , 0)

        If vdset.EOF Then
            If pModo = 1 Then
                mIncluir = 1
            Else
                oErr.CR_ExibeErros(45, "", vbCritical + vbOKOnly, "Método: Salva", 1)
                mvarRetorno = 2
                GoTo Method_Exit
            End If
        Else

            If pModo <> 1 Then
                mIncluir = 0
            Else
                oErr.CR_ExibeErros(15, "", vbCritical + vbOKOnly, "Método: Salva", 1)
                mvarRetorno = 2
                GoTo Method_Exit
            End If
        End If

        ' Only the company code passes through fTextoSQL here; the other text values go through
        ' oLib.CR_fCheckTexto.
        If mIncluir = 1 Then
            sSQL = "INSERT INTO MAPA_CUSTO("
            sSQL = sSQL & " mapCodEmpresa,"
            sSQL = sSQL & " mapCodlotacao,"
            sSQL = sSQL & " mapCodCentroCusto,"
            sSQL = sSQL & " mapParticipacao,"
            sSQL = sSQL & "mapReserva)"
            sSQL = sSQL & " VALUES ("
            sSQL = sSQL & "'" & fTextoSQL(mmapCodEmpresa) & "',"
            sSQL = sSQL & "'" & oLib.CR_fCheckTexto(mmapCodlotacao) & "',"
            sSQL = sSQL & "'" & oLib.CR_fCheckTexto(mmapCodCentroCusto) & "',"
            sSQL = sSQL & oLib.CR_DesformatVlr(mmapParticipacao) & ","
            sSQL = sSQL & "'" & oLib.CR_fCheckTexto(mmapReserva) & "')"
        Else
            ' Only participation and reserve change; the key columns stay as they are.
            sSQL = "UPDATE MAPA_CUSTO SET "
            sSQL = sSQL & "mapParticipacao = " & oLib.CR_DesformatVlr(mmapParticipacao) & ","
            sSQL = sSQL & "mapReserva ='" & oLib.CR_fCheckTexto(mmapReserva) & "'"
            sSQL = sSQL & " WHERE "
            sSQL = sSQL & " mapCodEmpresa ='" & fTextoSQL(mmapCodEmpresa) & "'"
            sSQL = sSQL & " AND mapCodlotacao ='" & fTextoSQL(mmapCodlotacao) & "'"
            sSQL = sSQL & " AND mapCodCentroCusto ='" & fTextoSQL(mmapCodCentroCusto) & "'"
        End If

        mvarCn.Execute(sSQL)

        ' Reached only when the statement ran without error, since failures jump to Method_Error.
        mvarRetorno = 0

Method_Exit:

        If Not vdset Is Nothing Then
            vdset.Close()
        End If

        vdset = Nothing
        Exit Sub

Method_Error:

        oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical + vbOKOnly, "Método: Salva", 0)

        mvarRetorno = 2

        Resume Method_Exit

    End Sub

    ''' <summary>
    ''' Copies the current recordset row into the fields, turning DBNull into an empty string or 0.
    ''' It needs the ccuDenominacao column, which only MontaSet's joined query supplies.
    ''' </summary>
    Private Sub sMoveDados()
        On Error GoTo Err_sMoveDados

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
            ' The participation value passes through oLib.CR_fFormataValor before it is stored as
            ' a Single.
            mmapParticipacao = oLib.CR_fFormataValor(mvarDset.Fields("mapParticipacao").Value)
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

Err_sMoveDados:
        oErr.CR_TrataErros(Err.Number, Err.Description, vbOKOnly, "Método: MoveDados")
        mvarRetorno = 2
    End Sub

    ''' <summary>
    ''' Deletes by the full key without checking that a row existed, so Retorno is 0 even when
    ''' nothing was removed.
    ''' </summary>
    Public Sub Exclui()
        On Error GoTo Method_Error

        Dim sSQL As String

        sSQL = "DELETE FROM MAPA_CUSTO WHERE mapCodEmpresa = '" & fTextoSQL(mmapCodEmpresa) & "'"
        sSQL = sSQL & " AND mapCodLotacao = '" & fTextoSQL(mmapCodlotacao) & "'"
        sSQL = sSQL & " AND mapCodCentroCusto = '" & fTextoSQL(mmapCodCentroCusto) & "'"
        mvarCn.Execute(sSQL)

        mvarRetorno = 0

        Exit Sub

Method_Error:

        oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical + vbOKOnly, "Método: Exclui", 0)

        mvarRetorno = 2

    End Sub

    ''' <summary>
    ''' On Error Resume Next makes failures silent. At the end of the set Retorno is 1 and the
    ''' fields keep the last row's values.
    ''' </summary>
    Public Sub LeProximo()

        On Error Resume Next

        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        mvarDset.MoveNext()

        If mvarDset.EOF Then
            mvarRetorno = 1
        Else
            Call sMoveDados()
        End If

    End Sub


    Private Sub Class_Initialize_VB6()

    End Sub

    ''' <summary>
    ''' Closes only the recordset; the connection in BD is left open.
    ''' </summary>
    Private Sub Class_Terminate_VB6()

        On Error Resume Next


        If Not mvarDset Is Nothing Then
            mvarDset.Close()
        End If
        mvarDset = Nothing

    End Sub

	''' <summary>
	''' Starts the key strings empty and TotalSet False, so queries built before the properties are
	''' set use empty literals.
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

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' Ignores the disposing flag and always runs the cleanup.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub

End Class
