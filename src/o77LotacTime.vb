' Reads and writes links between a lotação and a team in LOTACAO_TIME through an ADODB connection,
' and walks a cursor over the PROJETO_TIME team list. Callers assign BD and TipoBanco first, and
' may also assign BDEsquema. The key properties CodEmpresa, CodLotacao and CodTime feed the SQL of
' BuscaChaveTime, SalvaTime and ExcluiTime. MontaSetTime opens the shared recordset mvarDset and
' loads its first row through sMoveDadosTime, and LeProximoTime then advances it row by row.
' Retorno reports most outcomes as 0 for done, 1 for no row and 2 for error, and Dispose closes
' whatever recordset is still open.
Imports VBLibrary.VB6Methods

Friend Class o77LotacTime
    Implements IDisposable
    'Variáveis de apoio para Classes (ver no Initialize e referencia no Load)
    Private mvarChaveExiste As Boolean = False
    Private mvarBuscaChave As Boolean = False

    'Local variable(s) to hold property value(s)
    Private mvarCn As ADODB.Connection = Nothing 'local copy
    Private mvarDset As ADODB.Recordset = Nothing 'local copy
    Private mvarRetorno As Short 'local copy
    ''' <summary>
    ''' When True, ExcluiTime drops the CodTime condition and deletes every team of the company and
    ''' lotação. Assigning BD also sets it True.
    ''' </summary>
    Private mvarTotalSet As Boolean 'local copy
    Private mvarOrdemSet As Short 'local copy
    ''' <summary>
    ''' -1 means not informed, and MontaSetTime and BuscaChaveTime refuse to run while it stays -1.
    ''' </summary>
    Private mvarTipoBanco As Short = -1 'local copy
    ''' <summary>
    ''' Concatenated directly in front of LOTACAO_TIME, so any separator must be part of the value.
    ''' MontaSetTime and NroRegs do not use it.
    ''' </summary>
    Private mvarBDEsquema As String = "" 'OWNER DO BD (TEXTO INSERIDO NOS FROM,INTO E ETC) 
    Private mvarNroRegs As Integer 'local copy
    'dados da coluna
    Private mltmCodEmpresa As String = ""
    Private mltmCodLotacao As String = ""
    Private mltmCodTime As String = ""
    Private mlotDenominacao As String = ""
    Private mTimeDenominacao As String = ""
    Private mTimeCodigo As String = ""
    ''' <summary>
    ''' Used as a filter input before MontaSetTime, then overwritten by each row loaded.
    ''' </summary>
    Private mHabilitado As Short

    Public ReadOnly Property Denominacao() As String
        Get
            Denominacao = mlotDenominacao
        End Get
    End Property

    Public ReadOnly Property TimeDenominacao() As String
        Get
            TimeDenominacao = mTimeDenominacao
        End Get
    End Property

    Public ReadOnly Property TimeCodigo() As String
        Get
            TimeCodigo = mTimeCodigo
        End Get
    End Property

    Public Property CodEmpresa() As String
        Get
            CodEmpresa = mltmCodEmpresa
        End Get
        Set(ByVal Value As String)
            mltmCodEmpresa = Value

        End Set
    End Property

    Public Property CodLotacao() As String
        Get
            CodLotacao = mltmCodLotacao
        End Get
        Set(ByVal Value As String)
            mltmCodLotacao = Value

        End Set
    End Property

    Public Property CodTime() As String
        Get
            CodTime = mltmCodTime
        End Get
        Set(ByVal Value As String)
            mltmCodTime = Value

        End Set
    End Property



    Public Property BD() As ADODB.Connection
        Get
            BD = mvarCn
        End Get
        Set(ByVal Value As ADODB.Connection)
            mvarCn = Value
            mvarTotalSet = True 'variavel interna de apoio para saber se o conteudo do total de registos foi consultado para nao consultar novamente
        End Set
    End Property

    ''' <summary>
    ''' Counts LOTACAO rows of the current company with a new query on every read, and yields 0 if
    ''' the query fails.
    ''' </summary>
    Public ReadOnly Property NroRegs() As Integer
        Get
            Dim vSQL As String = ""
            On Error GoTo NroRegs_Erro
            vSQL = "SELECT Count(lotCodLotacao) as C FROM LOTACAO"
            vSQL = vSQL & " WHERE lotCodEmpresa='" & Replace(mltmCodEmpresa, "'", "''") & "'"
            Dim mvarDsetNR As ADODB.Recordset
            mvarDsetNR = mvarCn.Execute(vSQL, , 0)
            mvarNroRegs = mvarDsetNR.Fields("c").Value
NroRegs_Continua:
            NroRegs = mvarNroRegs
            ' After a failed Execute the recordset is still Nothing, so the close is skipped.
            If Not mvarDsetNR Is Nothing Then mvarDsetNR.Close()
            mvarDsetNR = Nothing
            Exit Property
NroRegs_Erro:
            mvarNroRegs = 0
            Resume NroRegs_Continua
        End Get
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

    Public WriteOnly Property OrdemSet() As Short
        Set(ByVal Value As Short)
            mvarOrdemSet = Value
        End Set
    End Property

    Public WriteOnly Property BDEsquema() As String
        Set(ByVal Value As String)
            mvarBDEsquema = Value
        End Set
    End Property

    Public Sub MontaSetTime()
        Dim vSQL As String = ""

        ' MsgBox6 shows the message and Retorno becomes 2 without touching the current cursor.
        If mvarCn Is Nothing Then
            MsgBox6("oLotacTime:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If
        If mvarTipoBanco = -1 Then
            MsgBox6("oLotacTime:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If
        On Error GoTo MontaSet_Erro
        'destroi dset de apoio se já estiver em uso
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
            mvarDset = Nothing
        End If

        vSQL = "SELECT * FROM PROJETO_TIME "
        ' The filter applies only if Habilitado was set to CR_STATUS.HABILITADO before the call.
        ' The %0 token goes to oSQL.CR_Traduz, and only its generated text is executed.
        If mHabilitado = CR_STATUS.HABILITADO Then
            vSQL = vSQL + " WHERE (Habilitado is Null OR Habilitado=%0)"
        End If
        vSQL = vSQL + " ORDER BY CodTime ASC"
        'no minimo existe a consulta de registros
        If Not oSQL.CR_Traduz(vSQL, False) Then
            oErr.CR_TrataErros(Err.Number, oSQL.CR_MsgErro, 0, "Método: MontaSet")
            mvarRetorno = 1
            Exit Sub
        End If
        'executa traducao do cd_sql
        mvarDset = mvarCn.Execute(oSQL.CR_SQLGerado, , 0)
        ' An empty result leaves mvarDset open and the previous row's values in place, with
        ' Retorno 1.
        If mvarDset.EOF Then
            mvarRetorno = 1 'para dar nenhum registro retornado
            Exit Sub
        End If

        sMoveDadosTime()

        Exit Sub
MontaSet_Erro:
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSetTime")
        mvarRetorno = 2
    End Sub

    ''' <summary>
    ''' Returns True only when a row matches all three key values. It returns False when nothing
    ''' matches, when the query fails, or when TipoBanco is unset, and it never changes Retorno.
    ''' </summary>
    Public Function BuscaChaveTime() As Boolean
        Dim vSQL As String = ""

        If mvarTipoBanco = -1 Then
            MsgBox6("oLotacTime:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
            Exit Function
        End If
        On Error GoTo BuscaChave_Erro
        ' Single quotes are doubled so a value cannot close the literal, so a'b is sent as 'a''b'.
        vSQL = "SELECT * FROM " & mvarBDEsquema & "LOTACAO_TIME"
        vSQL = vSQL & " WHERE "
        vSQL = vSQL & " ltmCodEmpresa ='" & Replace(mltmCodEmpresa, "'", "''") & "'"
        vSQL = vSQL & " AND ltmCodLotacao ='" & Replace(mltmCodLotacao, "'", "''") & "'"
        vSQL = vSQL & " AND ltmCodTime ='" & Replace(mltmCodTime, "'", "''") & "'"

        'no minimo existe a consulta de registros
        Dim mvarDsetBC As ADODB.Recordset
        mvarDsetBC = mvarCn.Execute(vSQL, , 0)

        If mvarDsetBC.EOF Then
            mvarChaveExiste = False
            BuscaChaveTime = False
        Else
            mvarChaveExiste = True
            BuscaChaveTime = True
        End If
        mvarBuscaChave = True
BuscaChave_Continua:
        ' Shared exit: reached on success and after Resume from the handler, so the recordset is
        ' always released.
        If Not mvarDsetBC Is Nothing Then mvarDsetBC.Close()
        mvarDsetBC = Nothing
        Exit Function
BuscaChave_Erro:
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChaveTime")
        mvarBuscaChave = False
        BuscaChaveTime = False
        Resume BuscaChave_Continua
    End Function

    ''' <summary>
    ''' Inserts without checking for an existing row, so callers can use BuscaChaveTime first. A
    ''' rejected duplicate ends in the handler with Retorno 2.
    ''' </summary>
    Public Sub SalvaTime()
        Dim vSQL As String = ""
        On Error GoTo Salva_Erro
        'eLotTimes
        vSQL = "INSERT INTO " & mvarBDEsquema & "LOTACAO_TIME("
        vSQL = vSQL & "ltmCodEmpresa,"
        vSQL = vSQL & "ltmCodLotacao,"
        vSQL = vSQL & "ltmCodTime)"
        vSQL = vSQL & " VALUES ("
        vSQL = vSQL & "'" & Replace(mltmCodEmpresa, "'", "''") & "',"
        ' These two values are escaped by oLib.CR_fCheckTexto instead of the Replace used for the
        ' company code.
        vSQL = vSQL & "'" & oLib.CR_fCheckTexto(CStr(mltmCodLotacao)) & "',"
        vSQL = vSQL & "'" & oLib.CR_fCheckTexto(CStr(mltmCodTime)) & "')"

        mvarCn.Execute(vSQL)
        mvarRetorno = 0

Salva_Continua:
        Exit Sub
Salva_Erro:
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: SalvaTime")
        mvarRetorno = 2
        Resume Salva_Continua
    End Sub

    ''' <summary>
    ''' Copies the current mvarDset row into the team fields, turning null text into "" and a null
    ''' Habilitado into CR_STATUS.DESABILITADO.
    ''' </summary>
    Private Sub sMoveDadosTime()

        On Error GoTo MoveDados_Erro
        'erros ja foram quebrados antes de chamar esta rotina
        If mvarDset Is Nothing Then
            'problemas com o objeto se apoio zumbi
            mvarRetorno = 1 'para nao encontrou registro
            Exit Sub
        End If
        If mvarDset.EOF Then
            mvarRetorno = 1 'para nao encontrou registro
            Exit Sub
        End If
        If IsDBNull(mvarDset.Fields("CodTime").Value) Then
            mTimeCodigo = ""
        Else
            mTimeCodigo = mvarDset.Fields("CodTime").Value
        End If
        If IsDBNull(mvarDset.Fields("Denominacao").Value) Then
            mTimeDenominacao = ""
        Else
            mTimeDenominacao = mvarDset.Fields("Denominacao").Value
        End If
        'Habilitado
        If IsDBNull(mvarDset.Fields("Habilitado").Value) Then
            mHabilitado = CR_STATUS.DESABILITADO
        Else
            mHabilitado = mvarDset.Fields("Habilitado").Value
        End If
        mvarRetorno = 0
        Exit Sub
MoveDados_Erro:
        Dim vRet As Short = oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDadosTime")
        ' When the handler answers 5, execution continues after the failing statement. The
        ' remaining fields still load and Retorno can end as 0.
        If vRet = 5 Then Resume Next
        mvarRetorno = 2
    End Sub

    Public Property Habilitado() As Short
        Get

            Habilitado = mHabilitado

        End Get
        Set(ByVal Value As Short)

            mHabilitado = Value

        End Set
    End Property

    ''' <summary>
    ''' Sets Retorno to 0 when the statement runs, even if no row matched.
    ''' </summary>
    Public Sub ExcluiTime()
        Dim vSQL As String = ""
        On Error GoTo Exclui_Erro
        'eLotTimes
        vSQL = "DELETE FROM " & mvarBDEsquema & "LOTACAO_TIME"
        vSQL = vSQL & " WHERE "
        vSQL = vSQL & " ltmCodEmpresa ='" & Replace(mltmCodEmpresa, "'", "''") & "'"
        vSQL = vSQL & " AND ltmCodLotacao ='" & Replace(mltmCodLotacao, "'", "''") & "'"
        ' Example: with mvarTotalSet True, company 1 and lotação 5, every LOTACAO_TIME row of that
        ' pair is removed whatever CodTime holds.
        If Not mvarTotalSet Then
            vSQL = vSQL & " AND ltmCodTime ='" & Replace(mltmCodTime, "'", "''") & "'"
        End If
        mvarCn.Execute(vSQL)
        mvarRetorno = 0
        Exit Sub
Exclui_Erro:
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: ExcluiTime")
        mvarRetorno = 2
    End Sub

    ''' <summary>
    ''' Call only after MontaSetTime, looping until Retorno becomes 1. On Error Resume Next hides
    ''' move errors, and a MoveNext past the end still reports 1 through EOF.
    ''' </summary>
    Public Sub LeProximoTime()
        On Error Resume Next
        'rotina foi tratada antes de chegar aqui
        If mvarDset Is Nothing Then
            'problemas com o objeto se apoio zumbi
            mvarRetorno = 1 'para nao encontrou registro
            Exit Sub
        End If
        mvarDset.MoveNext()
        If mvarDset.EOF Then
            mvarRetorno = 1
        Else
            sMoveDadosTime()
        End If
    End Sub

    Private Sub Class_Initialize_VB6()
    End Sub

    ''' <summary>
    ''' Errors are ignored so an already closed recordset does not stop disposal.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        On Error Resume Next
        If Not mvarDset Is Nothing Then mvarDset.Close()
        mvarDset = Nothing
    End Sub

    Public Sub New()
        MyBase.New()
        Class_Initialize_VB6()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' The disposing flag is not consulted, and both paths run the same recordset cleanup.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)

        Class_Terminate_VB6()
    End Sub
End Class
