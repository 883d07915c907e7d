' Reads and writes rows of the NIVEL_ACESSO table, one access level per nvlNroNvlAcesso number,
' through an ADO connection supplied by BD. MontaSet opens either the single level named by
' NroNvlAcesso or every level in number order, and copies the current row into the properties
' through sMoveDados. LeProximo steps through that same recordset. Salva writes the property
' values back, inserting or updating depending on whether the number already exists. Outcomes are
' reported through Retorno: 0 success, 1 no row or end of set, 2 error.
Imports VBLibrary

Class oNivelAcesso
    Implements IDisposable
    Private mvarCn As ADODB.Connection
    Private mvarDset As ADODB.Recordset
    Private mvarRetorno As Short
    Private mvarEsquema As String ' DBO para o SqlServer ou Nada para ORACLE
    ''' <summary>
    ''' True selects the full ordered list in MontaSet. Assigning BD sets it True, so to fetch a
    ''' single level, write TotalSet False after BD.
    ''' </summary>
    Private mvarTotalSet As Boolean

    ' - Banco de Dados
    Private mnvlNroNvlAcesso As Short
    Private mnvlDenominacao As String
    Private mnvlPrivilegio As String
    '
    Public Property NroNvlAcesso() As Short
        Get
            NroNvlAcesso = mnvlNroNvlAcesso
        End Get
        Set(ByVal Value As Short)
            mnvlNroNvlAcesso = Value
        End Set
    End Property
    Public Property Denominacao() As String
        Get
            Denominacao = mnvlDenominacao
        End Get
        Set(ByVal Value As String)
            mnvlDenominacao = Value
        End Set
    End Property
    Public Property Privilegio() As String
        Get
            Privilegio = mnvlPrivilegio
        End Get
        Set(ByVal Value As String)
            mnvlPrivilegio = Value
        End Set
    End Property
    '
    Public Property BD() As ADODB.Connection
        Get
            BD = mvarCn
        End Get
        Set(ByVal Value As ADODB.Connection)
            mvarCn = Value
            mvarTotalSet = True
        End Set
    End Property
    Public ReadOnly Property Retorno() As Short
        Get
            Retorno = mvarRetorno
        End Get
    End Property
    '
    Public WriteOnly Property DBEsquema() As String
        Set(ByVal Value As String)
            mvarEsquema = Value
        End Set
    End Property
    '
    Public WriteOnly Property TotalSet() As Boolean
        Set(ByVal Value As Boolean)
            mvarTotalSet = Value
        End Set
    End Property
    '
    Public Sub MontaSet()
        Dim sSql As String = ""
        On Error GoTo MONTASET_ERR
        If mvarCn Is Nothing Then
            VB6Methods.MsgBox6("oNivelAcesso:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If
        ' The previous recordset is closed before being replaced.
        If mvarDset IsNot Nothing Then
            mvarDset.Close()
            mvarDset = Nothing
        End If
        sSql = "SELECT * FROM NIVEL_ACESSO "
        If Not mvarTotalSet Then
            ' The number is embedded as text: NroNvlAcesso 3 gives WHERE nvlNroNvlAcesso=3. A
            ' level that is not found leaves the properties unchanged and sets Retorno 1.
            sSql = sSql & " WHERE nvlNroNvlAcesso=" & CStr(mnvlNroNvlAcesso)
        Else
            sSql = sSql & " ORDER BY nvlNroNvlAcesso ASC"
        End If
        mvarDset = mvarCn.Execute(sSql, , 0)
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If
        Call sMoveDados()
        Exit Sub
MONTASET_ERR:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2
    End Sub
    '
    Public Sub Salva()
        ' Checks for the level number first, then either inserts all three columns or updates
        ' denominação and privilégio, so one call both creates and edits. BD must be set, or the
        ' error path sets Retorno 2.
        Dim Dset As ADODB.Recordset
        Dim sSql As String = ""
        On Error GoTo SALVA_ERR
        sSql = "SELECT * FROM NIVEL_ACESSO "
        sSql = sSql & " WHERE nvlNroNvlAcesso=" & CStr(mnvlNroNvlAcesso)
        Dset = mvarCn.Execute(sSql, , 0)
        If Dset.EOF Then
            sSql = "INSERT INTO " & mvarEsquema & "NIVEL_ACESSO "
            sSql = sSql & "(nvlNroNvlAcesso,nvlDenominacao,nvlPrivilegio)"
            sSql = sSql & " VALUES ("
            sSql = sSql & CStr(mnvlNroNvlAcesso) & ","
            sSql = sSql & "'" & Replace(mnvlDenominacao, "'", "''") & "',"
            sSql = sSql & "'" & Replace(mnvlPrivilegio, "'", "''") & "')"
        Else
            sSql = "UPDATE " & mvarEsquema & "NIVEL_ACESSO "
            sSql = sSql & " SET nvlDenominacao='" & Replace(mnvlDenominacao, "'", "''") & "',"
            sSql = sSql & " nvlPrivilegio='" & Replace(mnvlPrivilegio, "'", "''") & "'"
            sSql = sSql & " WHERE nvlNroNvlAcesso=" & CStr(mnvlNroNvlAcesso)
        End If
        mvarCn.Execute(sSql)

        mvarRetorno = 0
SALVA_END:
        ' Runs on success and failure alike; the State test keeps a recordset that never opened
        ' from being closed.
        If Dset IsNot Nothing AndAlso Dset.State = ADODB.ObjectStateEnum.adStateOpen Then Dset.Close()
        Dset = Nothing
        Exit Sub
SALVA_ERR:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
        mvarRetorno = 2
        Resume SALVA_END
    End Sub
    '
    Private Sub sMoveDados()
        ' Copies the current row into the properties: a null number becomes 0 and a null
        ' denominação an empty string. Any error sets Retorno 2 and leaves the remaining fields as
        ' they were.
        On Error GoTo MOVE_DADOS_ERR
        If Not (mvarDset Is Nothing) Then
            If mvarDset.EOF Then
                mvarRetorno = 1
                Exit Sub
            End If
        Else
            'Não foi aberto ainda!
            mvarRetorno = 1
            Exit Sub
        End If
        If IsDBNull(mvarDset.Fields("nvlNroNvlAcesso").Value) Then
            mnvlNroNvlAcesso = 0
        Else
            mnvlNroNvlAcesso = mvarDset.Fields("nvlNroNvlAcesso").Value
        End If
        If IsDBNull(mvarDset.Fields("nvlDenominacao").Value) Then
            mnvlDenominacao = ""
        Else
            mnvlDenominacao = mvarDset.Fields("nvlDenominacao").Value
        End If
        ' Privilégio is read by concatenating onto an empty string instead of using an IsDBNull
        ' test.
        mnvlPrivilegio = "" & mvarDset.Fields("nvlPrivilegio").Value
        mvarRetorno = 0
MOVE_DADOS_END:
        Exit Sub
MOVE_DADOS_ERR:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
        mvarRetorno = 2
    End Sub
    '
    Public Sub Exclui()
        On Error GoTo EXCLUI_ERR
        mvarRetorno = 0
EXCLUI_END:
        Exit Sub
EXCLUI_ERR:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        mvarRetorno = 2
    End Sub
    '
    Public Sub LeProximo()
        ' Moves to the next level of the open set and refreshes the properties, with Retorno 1
        ' marking the end. On Error Resume Next keeps a failed MoveNext from raising.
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
    ' -----------------------------Class

    Private Sub Class_Initialize_VB6()
        ' NroNvlAcesso and TotalSet are not set here, so they keep their defaults of 0 and False.
        mvarCn = Nothing
        mvarDset = Nothing
        mvarEsquema = ""
        mnvlDenominacao = ""
        mnvlPrivilegio = ""
    End Sub
    Public Sub New()
        MyBase.New()
        Class_Initialize_VB6()
    End Sub
    Private Sub Class_Terminate_VB6()
        ' Closes the recordset only; the BD connection is not closed.
        On Error Resume Next
        If Not (mvarDset Is Nothing) Then
            mvarDset.Close()
        End If
        mvarDset = Nothing
    End Sub
#Region "IDisposable Support"
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
    ' Não é necessário alterar o código a seguir. Insira o código de limpeza da
    ' sub Dispose acima.
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
