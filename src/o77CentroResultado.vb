''' <summary>
''' Maps rows of CENTRO_RESULTADO to properties, keyed by crsCodEmpresa plus crsCodCentroResultado,
''' for browsing, inserting, updating and deleting. The caller first sets BD to an open ADODB
''' connection and sets the key properties. MontaSet then counts the company's rows and opens a
''' cursor, either for one key or for the whole company ordered by crsCodCentroResultado. sMoveDados
''' copies the current row into the properties, and LeProximo advances the same shared cursor. Each
''' public operation reports through Retorno: 0 on success, 1 when no row is available, 2 on error,
''' and 15 or 45 from Salva when the mode and the key's existence disagree.
''' </summary>
Friend Class o77CentroResultado
    Implements IDisposable

    ''' <summary>
    ''' The connection supplied by the caller through BD; the class closes only its recordsets,
    ''' never this connection.
    ''' </summary>
    Private mvarCn         As ADODB.Connection
    ''' <summary>
    ''' The browsing cursor shared by MontaSet, sMoveDados and LeProximo; Salva declares its own
    ''' local of the same name, so saving leaves this cursor where it was.
    ''' </summary>
    Private mvarDset       As ADODB.Recordset
    Private mvarRetorno    As Short
    Private mvarTipoBanco  As Short
    ''' <summary>
    ''' The row count from fCalcNroRegs, exposed through NroRegs.
    ''' </summary>
    Private mvarNroRegs    As Integer
    ''' <summary>
    ''' False selects one row by the full key; True selects every row of the company.
    ''' </summary>
    Private mvarTotalSet   As Boolean

    Private mcrsCodEmpresa         As String = ""
    Private mcrsCodCentroResultado As String = ""
    Private mcrsDenominacao        As String = ""
    Private mcrsReserva            As String = ""

    Public Property CodEmpresa() As String
        Get
            CodEmpresa = mcrsCodEmpresa
        End Get
        Set(ByVal Value As String)
            mcrsCodEmpresa = Value
        End Set
    End Property
    Public Property CodCentroResultado() As String
        Get
            CodCentroResultado = mcrsCodCentroResultado
        End Get
        Set(ByVal Value As String)
            mcrsCodCentroResultado = Value
        End Set
    End Property
    Public Property Denominacao() As String
        Get
            Denominacao = mcrsDenominacao
        End Get
        Set(ByVal Value As String)
            mcrsDenominacao = Value
        End Set
    End Property
    Public Property Reserva() As String
        Get
            Reserva = mcrsReserva
        End Get
        Set(ByVal Value As String)
            mcrsReserva = Value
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
    Public WriteOnly Property TotalSet() As Boolean
        Set(ByVal Value As Boolean)
            mvarTotalSet = Value
        End Set
    End Property
    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a quoted SQL literal, e.g. D'Oeste
    ''' becomes D''Oeste.
    ''' </summary>
    Private Function fTextoSql(ByVal pTexto As String) As String
        fTextoSql = Replace(pTexto, "'", "''")
    End Function
    ''' <summary>
    ''' Counts rows for the company only, whatever TotalSet is. On an error the handler reports it
    ''' and control resumes at cleanup without assigning a result, so the function returns 0 and
    ''' MontaSet treats the error as no rows.
    ''' </summary>
    Private Function fCalcNroRegs() As Integer
        Dim mvarSql As String = ""
        Dim rsContagem As ADODB.Recordset

        On Error GoTo Trata_erro
        mvarSql = "SELECT count(*) as C FROM CENTRO_RESULTADO" & " " & "WHERE crsCodEmpresa = '" & fTextoSql(mcrsCodEmpresa) & "'"

        rsContagem = mvarCn.Execute(mvarSql)
        If rsContagem.EOF Then
            fCalcNroRegs = 0
        Else
            fCalcNroRegs = rsContagem.Fields("c").Value
        End If
Sai_CalcNroRegs:
        If Not (rsContagem Is Nothing) Then rsContagem.Close()
        rsContagem = Nothing
        Exit Function
Trata_erro:
        oErr.CR_TrataErros(Err.Number, Err.Description, , "Método: Calcula Nro. Registos")
        Resume Sai_CalcNroRegs
    End Function
    Public Sub MontaSet()
        Dim mvarSql As String = ""

        On Error GoTo Trata_erro
        If mvarCn Is Nothing Then
            VBLibrary.VB6Methods.MsgBox6("oCentroCusto:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If
        ' A company with 3 rows gives NroRegs 3 even when TotalSet is False and the cursor below
        ' holds only the matching single row.
        mvarNroRegs = fCalcNroRegs()
        ' Zero rows ends here with Retorno 1, and any cursor from an earlier call is left as it
        ' was.
        If mvarNroRegs = 0 Then
            mvarRetorno = 1
            Exit Sub
        End If
        ' Closes the cursor from an earlier call before reopening.
        If Not (mvarDset Is Nothing) Then mvarDset.Close()
        mvarDset = Nothing
        mvarSql = "SELECT * FROM CENTRO_RESULTADO "
        mvarSql = mvarSql & " WHERE crsCodEmpresa = '" & fTextoSql(mcrsCodEmpresa) & "'"
        ' Only the whole-company set gets an ORDER BY; a single-key select needs none.
        If Not (mvarTotalSet) Then
            mvarSql = mvarSql & " AND crsCodCentroResultado='" & fTextoSql(mcrsCodCentroResultado) & "'"
        Else
            mvarSql = mvarSql & " ORDER BY crsCodCentroResultado"
        End If
        mvarDset = mvarCn.Execute(mvarSql)
        ' On an empty result Retorno becomes 1 and the properties keep the values the caller set.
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
    Public ReadOnly Property NroRegs() As Integer
        Get
            NroRegs = mvarNroRegs
        End Get
    End Property
    ''' <summary>
    ''' pModo 1 requests an insert and any other value an update; the lookup on the full key decides
    ''' whether the request goes ahead. For example, pModo 1 with the key already stored gives
    ''' Retorno 15 and writes nothing, and pModo 2 with no stored row gives Retorno 45.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)
        Dim mvarSql         As String
        Dim mvarTipoTransacao As Short

        ' This local recordset hides the field, so the existence check does not move a cursor
        ' opened by MontaSet.
        Dim mvarDset As ADODB.Recordset
        On Error GoTo Trata_Erro
        mvarSql = "SELECT * FROM CENTRO_RESULTADO"
        mvarSql = mvarSql & " WHERE "
        mvarSql = mvarSql & " crsCodEmpresa ='" & fTextoSql(mcrsCodEmpresa) & "'"
        mvarSql = mvarSql & " AND crsCodCentroResultado ='" & fTextoSql(mcrsCodCentroResultado) & "'"
        mvarDset = mvarCn.Execute(mvarSql)
        If mvarDset.EOF Then
            ' pModo 1 on an absent key chooses INSERT; any other mode sets 45 and jumps to
            ' cleanup.
            If pModo = 1 Then mvarTipoTransacao = 1 Else mvarRetorno = 45 : GoTo SAI_SALVA
        Else
            ' An existing key chooses UPDATE for modes other than 1; mode 1 sets 15 and jumps out.
            If pModo <> 1 Then mvarTipoTransacao = 0 Else mvarRetorno = 15 : GoTo SAI_SALVA
        End If
MONTA_SQL:
        If mvarTipoTransacao = 1 Then
            ' The insert writes the two key columns and crsDenominacao; Reserva is not stored.
            mvarSql = "INSERT INTO CENTRO_RESULTADO("
            mvarSql = mvarSql & " crsCodEmpresa,"
            mvarSql = mvarSql & " crsCodCentroResultado,"
            mvarSql = mvarSql & " crsDenominacao)"
            mvarSql = mvarSql & " VALUES ("
            mvarSql = mvarSql & "'" & fTextoSql(mcrsCodEmpresa) & "',"
            mvarSql = mvarSql & "'" & oLib.CR_fCheckTexto(mcrsCodCentroResultado) & "',"
            mvarSql = mvarSql & "'" & oLib.CR_fCheckTexto(mcrsDenominacao) & "')"
         Else
            ' Only crsDenominacao changes; the key columns just select the row.
            mvarSql = "UPDATE CENTRO_RESULTADO SET "
            mvarSql = mvarSql & "crsDenominacao ='" & oLib.CR_fCheckTexto(mcrsDenominacao) & "'"
            mvarSql = mvarSql & " WHERE "
            mvarSql = mvarSql & " crsCodEmpresa ='" & fTextoSql(mcrsCodEmpresa) & "'"
            mvarSql = mvarSql & " AND crsCodCentroResultado ='" & fTextoSql(mcrsCodCentroResultado) & "'"
         End If
         mvarCn.Execute(mvarSql)
         ' Retorno is set to 0 only after Execute returns without raising an error.
         mvarRetorno = 0
SAI_SALVA:
   If Not (mvarDset Is Nothing) Then mvarDset.Close()
   mvarDset = Nothing
   Exit Sub
Trata_Erro:
   ' Any handler answer other than 4 sets Retorno 2 and goes to cleanup, which closes the lookup
   ' recordset.
   If oErr.CR_TrataErros(Err.Number, Err.Description, , "Método: Salva") = 4 Then
      ' Retry runs the failed statement again: the key check, or the write.
      Resume
   Else
      mvarRetorno = 2
      Resume SAI_SALVA
   End If
End Sub
    ''' <summary>
    ''' Copies the current cursor row into the properties, turning NULL columns into empty strings
    ''' and trimming only crsDenominacao. The key properties are overwritten as well, so after a
    ''' whole-company MontaSet they hold the row's own codes.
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
        If IsDBNull(mvarDset.Fields("crsCodEmpresa").Value) Then
            mcrsCodEmpresa = ""
        Else
            mcrsCodEmpresa = mvarDset.Fields("crsCodEmpresa").Value
        End If
        If IsDBNull(mvarDset.Fields("crsCodCentroResultado").Value) Then
            mcrsCodCentroResultado = ""
        Else
            mcrsCodCentroResultado = mvarDset.Fields("crsCodCentroResultado").Value
        End If
        If IsDBNull(mvarDset.Fields("crsDenominacao").Value) Then
            mcrsDenominacao = ""
        Else
            mcrsDenominacao = Trim(mvarDset.Fields("crsDenominacao").Value)
        End If
        mvarRetorno = 0
        Exit Sub
Trata_erro:
        ' Answer 5 skips the failing statement and keeps copying the remaining fields; any other
        ' answer stops with Retorno 2.
        If oErr.CR_TrataErros(Err.Number, Err.Description, , "Método: MoveDados") = 5 Then
            Resume Next
        Else
            mvarRetorno = 2
        End If
     End Sub
    ''' <summary>
    ''' Deletes by the full key. Retorno is 0 even when no row matched, because the number of
    ''' affected rows is not checked.
    ''' </summary>
    Public Sub Exclui()
        Dim mvarSql As String

        On Error GoTo Trata_erro
        mvarSql = "DELETE FROM CENTRO_RESULTADO WHERE crsCodEmpresa ='" & fTextoSql(mcrsCodEmpresa) & "'"
        mvarSql = mvarSql & " AND crsCodCentroResultado='" & fTextoSql(mcrsCodCentroResultado) & "'"
        mvarCn.Execute(mvarSql)
        mvarRetorno = 0
        Exit Sub
Trata_erro:
        oErr.CR_TrataErros(Err.Number, Err.Description, , "Método: Exclui")
        mvarRetorno = 2
    End Sub
    ''' <summary>
    ''' Advances the MontaSet cursor and loads the next row. A typical loop calls MontaSet with
    ''' TotalSet True, then calls LeProximo while Retorno stays 0. Because of On Error Resume Next,
    ''' an error from MoveNext never reaches the caller.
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
    ''' Closes only the recordset, ignoring errors, so disposing cannot raise from here.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        On Error Resume Next
        If Not (mvarDset Is Nothing) Then mvarDset.Close()
        mvarDset = Nothing
    End Sub
#Region "IDisposable"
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
