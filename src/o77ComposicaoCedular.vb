''' <summary>
''' Maps rows of COMPOSICAO_CEDULAR to properties, keyed by cceCodIndicEconomico plus the numeric
''' cceValorFacial. The caller sets BD and the key properties. MontaSet then opens a cursor over one
''' indicator's rows, sMoveDados copies the current row into the properties, and LeProximo advances
''' that shared cursor. Salva and Exclui address one row by both key columns, writing the face value
''' unquoted as rendered by oLib.CR_DesformatVlr. Results come back through Retorno: 0 for success,
''' 1 for no row, 2 for errors, and 15 or 45 from Salva when the mode and the row's existence
''' disagree.
''' </summary>
Friend Class o77ComposicaoCedular
    Implements IDisposable

    Private mvarCn             As ADODB.Connection
    ''' <summary>
    ''' The cursor shared by MontaSet, sMoveDados and LeProximo; Salva uses a local of the same name
    ''' instead.
    ''' </summary>
    Private mvarDset           As ADODB.Recordset
    Private mvarRetorno        As Short
    Private mvarTipoBanco      As Short
    Private mvarTpClassif      As Short
    Private mvarTotalSet       As Boolean

    Private mcceCodIndicEconomico As String = ""
    ''' <summary>
    ''' Part of the key. Salva and Exclui match it with = after formatting by CR_DesformatVlr, and
    ''' sMoveDados reads it back through CR_fFormataValor.
    ''' </summary>
    Private mcceValorFacial       As Double
    Private mcceReserva           As String = ""

    Public Property CodIndicEconomico() As String
        Get
            CodIndicEconomico = mcceCodIndicEconomico
        End Get
        Set(ByVal Value As String)
            mcceCodIndicEconomico = Value
        End Set
    End Property
    Public Property ValorFacial() As Double
        Get
            ValorFacial = mcceValorFacial
        End Get
        Set(ByVal Value As Double)
            mcceValorFacial = Value
        End Set
    End Property
    Public Property Reserva() As String
        Get
            Reserva = mcceReserva
        End Get
        Set(ByVal Value As String)
            mcceReserva = Value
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
    Public WriteOnly Property TpClassif() As Short
        Set(ByVal Value As Short)
            mvarTpClassif = Value
        End Set
    End Property
    ''' <summary>
    ''' Doubles each single quote for use inside a SQL literal, e.g. D'Oeste becomes D''Oeste.
    ''' </summary>
    Private Function fTextoSql(ByVal pTexto As String) As String
        fTextoSql = Replace(pTexto, "'", "''")
    End Function
    ''' <summary>
    ''' No row count is taken here. Opens the face values of the current indicator: in no set order
    ''' when False, ordered by face value ascending when TpClassif is 1 and descending otherwise when
    ''' True.
    ''' </summary>
    Public Sub MontaSet()
        Dim mvarSql As String = ""

        On Error GoTo Trata_erro
        If mvarCn Is Nothing Then
            VBLibrary.VB6Methods.MsgBox6("oCompCed:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If
        ' Closes the earlier cursor first, so repeated calls reuse the one field.
        If Not (mvarDset Is Nothing) Then
            mvarDset.Close()
            mvarDset = Nothing
        End If
        mvarSql = "SELECT * FROM COMPOSICAO_CEDULAR"
        ' The only filter is the indicator, so with TotalSet False the cursor still holds every
        ' face value of that indicator, not a single row.
        mvarSql = mvarSql & " WHERE cceCodIndicEconomico = '" & fTextoSql(mcceCodIndicEconomico) & "'"
        If mvarTotalSet Then
            If mvarTpClassif = 1 Then
                mvarSql = mvarSql & "  ORDER BY cceValorFacial ASC"
            Else
                mvarSql = mvarSql & "  ORDER BY cceValorFacial DESC"
            End If
        End If
        mvarDset = mvarCn.Execute(mvarSql)
        ' An empty result leaves Retorno 1 and the cursor open at EOF, so a following LeProximo
        ' also gives 1.
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If
        Call sMoveDados()
        Exit Sub
Trata_erro:
        oErr.CR_TrataErros(Err.Number, Err.Description, , "Método: MontaSet")
        mvarRetorno = 2
End Sub
    ''' <summary>
    ''' After a lookup on both key columns, pModo 1 inserts and any other value updates. For
    ''' example, pModo 1 for a face value already stored under the indicator gives Retorno 15 and
    ''' writes nothing.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)
        Dim mvarSql         As String
        Dim mvarTipoTransacao         As Short

        ' This local recordset hides the field, so the lookup does not move the MontaSet cursor.
        Dim mvarDset As ADODB.Recordset
        On Error GoTo Trata_Erro
        mvarSql = "SELECT * FROM COMPOSICAO_CEDULAR"
        mvarSql = mvarSql & " WHERE cceCodIndicEconomico ='" & fTextoSql(mcceCodIndicEconomico) & "'"
        mvarSql = mvarSql & " AND cceValorFacial = " & oLib.CR_DesformatVlr(mcceValorFacial)
        mvarDset = mvarCn.Execute(mvarSql)
        If mvarDset.EOF Then
            ' The GoTo belongs to the Else part of this one-line If.
            If pModo = 1 Then mvarTipoTransacao = 1 Else mvarRetorno = 45 : GoTo Sai_salva
        Else
            ' A stored row with a mode other than 1 leads to UPDATE; mode 1 sets 15 and leaves.
            If pModo <> 1 Then mvarTipoTransacao = 0 Else mvarRetorno = 15 : GoTo Sai_salva
        End If
        ' The insert stores all three columns, cceReserva included.
        If mvarTipoTransacao = 1 Then
            mvarSql = "INSERT INTO COMPOSICAO_CEDULAR("
            mvarSql = mvarSql & " cceCodIndicEconomico,"
            mvarSql = mvarSql & " cceValorFacial,"
            mvarSql = mvarSql & "cceReserva)"
            mvarSql = mvarSql & " VALUES ("
            mvarSql = mvarSql & "'" & fTextoSql(mcceCodIndicEconomico) & "',"
            mvarSql = mvarSql & "" & oLib.CR_DesformatVlr(mcceValorFacial) & ","
            mvarSql = mvarSql & "'" & oLib.CR_fCheckTexto(mcceReserva) & "')"
        Else
            ' Only cceReserva can change; the face value is part of the WHERE and is never
            ' rewritten by Salva.
            mvarSql = "UPDATE COMPOSICAO_CEDULAR SET "
            mvarSql = mvarSql & "cceReserva ='" & oLib.CR_fCheckTexto(mcceReserva) & "'"
            mvarSql = mvarSql & " WHERE "
            mvarSql = mvarSql & " cceCodIndicEconomico ='" & fTextoSql(mcceCodIndicEconomico) & "'"
            mvarSql = mvarSql & " AND cceValorFacial = " & oLib.CR_DesformatVlr(mcceValorFacial)
        End If

        mvarCn.Execute(mvarSql)
        mvarRetorno = 0
Sai_salva:
If Not (mvarDset Is Nothing) Then mvarDset.Close()
mvarDset = Nothing
Exit Sub
' There is no retry path here: every error sets Retorno 2 and goes to cleanup, which closes the
' lookup recordset.
Trata_Erro:
    oErr.CR_TrataErros(Err.Number, Err.Description, , "Método: Salva")
    mvarRetorno = 2
    Resume Sai_salva

End Sub
    ''' <summary>
    ''' Copies the current row into the properties, turning NULL text columns into empty strings and
    ''' a NULL face value into 0. The key properties are replaced by the row's values.
    ''' </summary>
    Private Sub sMoveDados()
        On Error GoTo Trata_erro
        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If
        If IsDBNull(mvarDset.Fields("cceCodIndicEconomico").Value) Then
            mcceCodIndicEconomico = ""
        Else
            mcceCodIndicEconomico = mvarDset.Fields("cceCodIndicEconomico").Value
        End If
        If IsDBNull(mvarDset.Fields("cceValorFacial").Value) Then
            mcceValorFacial = 0
        Else
            mcceValorFacial = oLib.CR_fFormataValor(mvarDset.Fields("cceValorFacial").Value)
        End If
        If IsDBNull(mvarDset.Fields("cceReserva").Value) Then
            mcceReserva = ""
        Else
            mcceReserva = mvarDset.Fields("cceReserva").Value
        End If
        mvarRetorno = 0
        Exit Sub
Trata_erro:
        ' Any error stops the copy with Retorno 2, and fields assigned before the failure keep
        ' their new values.
        oErr.CR_TrataErros(Err.Number, Err.Description, , "Método: MoveDados")
        mvarRetorno = 2
    End Sub

    ''' <summary>
    ''' Removes the rows matching both key columns. Retorno is 0 whether or not any row existed.
    ''' </summary>
    Public Sub Exclui()
        Dim mvarSql As String

        On Error GoTo Trata_erro
        mvarSql = "DELETE FROM COMPOSICAO_CEDULAR "
        mvarSql = mvarSql & " WHERE cceCodIndicEconomico = '" & fTextoSql(mcceCodIndicEconomico) & "'"
        mvarSql = mvarSql & " AND cceValorFacial = " & oLib.CR_DesformatVlr(mcceValorFacial)
        mvarCn.Execute(mvarSql)
        mvarRetorno = 0
        Exit Sub
Trata_erro:
        oErr.CR_TrataErros(Err.Number, Err.Description, , "Método: Exclui")
        mvarRetorno = 2
    End Sub
    ''' <summary>
    ''' Advances the shared cursor, with Retorno 1 marking the end. Errors from MoveNext are
    ''' swallowed, so calling it again at EOF still yields 1.
    ''' </summary>
    Public Sub LeProximo()
        On Error Resume Next
        If mvarDset Is Nothing Then
            mvarRetorno = 1
        Else
            mvarDset.MoveNext()
            If mvarDset.EOF Then
                mvarRetorno = 1
            Else
                Call sMoveDados()
            End If
        End If
    End Sub
    Private Sub Class_Initialize_VB6()
    End Sub
    ''' <summary>
    ''' Closes only the recordset, ignoring errors; the connection set through BD stays with the
    ''' caller.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        On Error Resume Next
        If Not (mvarDset Is Nothing) Then mvarDset.Close()
        mvarDset = Nothing
    End Sub
#Region "IDisposable Support"
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' The disposing flag is not consulted; both paths run the same cleanup.
    ''' </summary>
    Protected Overridable Sub Dispose(disposing As Boolean)
        Class_Terminate_VB6()
    End Sub

    Public Sub New()
        Class_Initialize_VB6()
    End Sub
#End Region

End Class
