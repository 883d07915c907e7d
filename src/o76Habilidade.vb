' Reads, inserts, updates and deletes rows of a subject-detail table over a caller-supplied ADO
' connection. The table's name is taken from CodAssunto, and each row is keyed by
' cadCodDetAssunto. The caller sets BD and the key or value properties, calls MontaSet, Salva or
' Exclui, then checks Retorno: 0 for success, 1 for no row or end of data, 2 for an error, and 15
' or 45 from Salva when the mode and the row's existence disagree. MontaSet keeps its recordset
' open in mvarDset so LeProximo can walk later rows, and sMoveDados copies the current row into
' the same fields the properties expose. Dispose or finalization closes that recordset but leaves
' the connection to the caller.
Option Strict Off
Option Explicit On
Friend Class o76Habilidade
    Implements IDisposable
    '--------------------------------------------------------------------------
    ' Classe: o76Habilidade.cls
    ' Objetivo: Tabela de assuntos
    '--------------------------------------------------------------------------

    Private mvarCn As ADODB.Connection
    ''' <summary>
    ''' Recordset opened by MontaSet and advanced by LeProximo; it is the only state carried between
    ''' reads, and each MontaSet call closes and replaces it.
    ''' </summary>
    Private mvarDset As ADODB.Recordset         ' Dynaset com Resultado

    ''' <summary>
    ''' Not a column value: every query concatenates it directly as the table name after FROM, INTO,
    ''' UPDATE or DELETE FROM, so it must be set before any database call. sMoveDados never
    ''' overwrites it, so it stays fixed while rows are walked.
    ''' </summary>
    Private mcadCodAssunto As String
    ''' <summary>
    ''' Row key; every single-row lookup, the update and the delete match cadCodDetAssunto against
    ''' it, with apostrophes doubled.
    ''' </summary>
    Private mcadCodDetAssunto As String
    Private mcadDenominacao As String
    Private mcadCodNivel As String
    ''' <summary>
    ''' Held only in memory: no query here reads or writes it.
    ''' </summary>
    Private mcadReserva As String
    ''' <summary>
    ''' Written unquoted into INSERT and UPDATE; a NULL cadOrigem is read back as 0.
    ''' </summary>
    Private mcadOrigem As Short
    Private mcadCodGrupoFator As String
    Private mcadDenominacaoGrupo As String

    Private mvarRetorno As Short
    Private mvarTipoBanco As Short
    ''' <summary>
    ''' True makes MontaSet read the whole table in order; False, the default, reads only the row
    ''' matching CodDetAssunto.
    ''' </summary>
    Private mvarTotalSet As Boolean

    Public Property CodAssunto() As String
        Get
            CodAssunto = mcadCodAssunto
        End Get
        Set(ByVal Value As String)
            mcadCodAssunto = Value
        End Set
    End Property

    Public Property CodDetAssunto() As String
        Get
            CodDetAssunto = mcadCodDetAssunto
        End Get
        Set(ByVal Value As String)
            mcadCodDetAssunto = Value
        End Set
    End Property

    Public Property Denominacao() As String
        Get
            Denominacao = mcadDenominacao
        End Get
        Set(ByVal Value As String)
            mcadDenominacao = Value
        End Set
    End Property

    Public Property CodGrupoFator() As String
        Get
            CodGrupoFator = mcadCodGrupoFator
        End Get
        Set(ByVal Value As String)
            mcadCodGrupoFator = Value
        End Set
    End Property

    Public Property DenominacaoGrupo() As String
        Get
            DenominacaoGrupo = mcadDenominacaoGrupo
        End Get
        Set(ByVal Value As String)
            mcadDenominacaoGrupo = Value
        End Set
    End Property

    Public Property CodNivel() As String
        Get
            CodNivel = mcadCodNivel
        End Get
        Set(ByVal Value As String)
            mcadCodNivel = Value
        End Set
    End Property

    Public Property Origem() As Short
        Get
            Origem = mcadOrigem
        End Get
        Set(ByVal Value As Short)
            mcadOrigem = Value
        End Set
    End Property

    Public Property Reserva() As String
        Get
            Reserva = mcadReserva
        End Get
        Set(ByVal Value As String)
            mcadReserva = Value
        End Set
    End Property

    ''' <summary>
    ''' The caller owns this connection, and nothing in this class opens or closes it. If it is
    ''' missing, MontaSet passes 1002 to CR_ExibeErros, while Salva and Exclui fail into their error
    ''' handlers with Retorno 2.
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
    ''' pOrdem matters only when TotalSet is True: 0 sorts by group then detail code, and any other
    ''' value sorts by group then denomination. On a hit, sMoveDados loads the first row and sets
    ''' Retorno 0. With no rows, Retorno is 1 and the properties keep their earlier values.
    ''' </summary>
    Public Sub MontaSet(ByVal pOrdem As Short)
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

        ' The previous result is dropped before the new query so LeProximo never walks a stale
        ' set.
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
            mvarDset = Nothing
        End If

        sSql = "SELECT * FROM " & mcadCodAssunto & " "
        ' Example: CodAssunto X, TotalSet False and CodDetAssunto O'B give SELECT * FROM X  WHERE
        ' cadCodDetAssunto ='O''B'.
        If mvarTotalSet = False Then
            sSql = sSql & " WHERE " & "cadCodDetAssunto ='" & Replace(mcadCodDetAssunto, "'", "''") & "'"
        Else
            If pOrdem = 0 Then
                sSql = sSql & " order by cadCodGrupoFator, cadCodDetAssunto ASC"
            Else
                sSql = sSql & " order by cadCodGrupoFator, cadDenominacao ASC"
            End If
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
    ''' pModo 1 means insert; any other value means update. A lookup by CodDetAssunto decides the
    ''' case first: inserting an existing key gives Retorno 15, and updating a missing key gives 45,
    ''' with nothing written. Success sets 0, and a runtime error is passed to CR_TrataErros and
    ''' sets 2.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)
        Dim sSql As String
        Dim dSet As ADODB.Recordset
        Dim flgInsert As Short

        On Error GoTo Erro_Salva

        sSql = "SELECT * FROM " & mcadCodAssunto
        sSql = sSql & " WHERE " & "cadCodDetAssunto ='" & Replace(mcadCodDetAssunto, "'", "''") & "'"

        dSet = mvarCn.Execute(sSql, , 0)

        If dSet.EOF Then
            If pModo = 1 Then
                ' flgInsert is a Short, so True is stored as -1 and the later comparison with True
                ' still holds.
                flgInsert = True
            Else
                mvarRetorno = 45
                GoTo Fim_Salva
            End If
        Else
            If pModo = 1 Then
                mvarRetorno = 15
                GoTo Fim_Salva
            Else
                flgInsert = False
            End If
        End If

        If flgInsert = True Then
            sSql = "INSERT INTO " & mcadCodAssunto
            sSql = sSql & " (" & "cadCodDetAssunto,"
            sSql = sSql & "  cadDenominacao"
            sSql = sSql & ",cadCodNIVEL,cadOrigem,cadCodGrupoFator,cadDenominacaoGrupo" & ")"
            sSql = sSql & " VALUES (" & ""
            sSql = sSql & "'" & Replace(mcadCodDetAssunto, "'", "''") & "'" & ","
            ' Denominacao and DenominacaoGrupo go through CR_fCheckTexto instead of the apostrophe
            ' doubling used for the codes; Origem is the only unquoted value.
            sSql = sSql & "'" & CR77Lib.oLib.CR_fCheckTexto(mcadDenominacao) & "'"
            sSql = sSql & ",'" & Replace(mcadCodNivel, "'", "''") & "'"
            sSql = sSql & "," & mcadOrigem
            sSql = sSql & ",'" & Replace(mcadCodGrupoFator, "'", "''") & "'"
            sSql = sSql & ",'" & CR77Lib.oLib.CR_fCheckTexto(mcadDenominacaoGrupo) & "')"
        Else
            ' Every non-key column is overwritten, so a caller changing one field must first load
            ' the others, for example with MontaSet and TotalSet False.
            sSql = "UPDATE " & mcadCodAssunto
            sSql = sSql & " SET cadDenominacao ='" & CR77Lib.oLib.CR_fCheckTexto(mcadDenominacao) & "'"
            sSql = sSql & ",cadCodNivel='" & Replace(mcadCodNivel, "'", "''") & "'"
            sSql = sSql & ",cadOrigem=" & mcadOrigem
            sSql = sSql & ",cadCodGrupoFator='" & Replace(mcadCodGrupoFator, "'", "''") & "'"
            sSql = sSql & ",cadDenominacaoGrupo='" & CR77Lib.oLib.CR_fCheckTexto(mcadDenominacaoGrupo) & "'"
            sSql = sSql & " WHERE "
            sSql = sSql & " cadCodDetAssunto ='" & Replace(mcadCodDetAssunto, "'", "''") & "'"
        End If

        mvarCn.Execute(sSql)
        mvarRetorno = 0

' Reached after success, after either mode mismatch and, via Resume, from the error handler, so
' the lookup recordset is closed on every path; GoTo Fim_Salva lands here because VB labels ignore
' case.
fim_salva:

        If Not dSet Is Nothing Then dSet.Close()
        dSet = Nothing

        Exit Sub

Erro_Salva:

        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
        mvarRetorno = 2

        Resume fim_salva

    End Sub

    ''' <summary>
    ''' Copies the six columns of the current row, turning NULL into an empty string or, for
    ''' cadOrigem, 0. Values convert implicitly under Option Strict Off, so a value that doesn't fit
    ''' its field raises an error that leaves earlier fields already replaced and Retorno 2.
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


        If IsDBNull(mvarDset.Fields("cadCodDetAssunto").Value) Then
            mcadCodDetAssunto = ""
        Else
            mcadCodDetAssunto = mvarDset.Fields("cadCodDetAssunto").Value
        End If
        If IsDBNull(mvarDset.Fields("cadDenominacao").Value) Then
            mcadDenominacao = ""
        Else
            mcadDenominacao = mvarDset.Fields("cadDenominacao").Value
        End If
        If IsDBNull(mvarDset.Fields("cadCodNivel").Value) Then
            mcadCodNivel = ""
        Else
            mcadCodNivel = mvarDset.Fields("cadCodNivel").Value
        End If
        If IsDBNull(mvarDset.Fields("cadOrigem").Value) Then
            mcadOrigem = 0
        Else
            mcadOrigem = mvarDset.Fields("cadOrigem").Value
        End If
        If IsDBNull(mvarDset.Fields("cadCodGrupoFator").Value) Then
            mcadCodGrupoFator = ""
        Else
            mcadCodGrupoFator = mvarDset.Fields("cadCodGrupoFator").Value
        End If
        If IsDBNull(mvarDset.Fields("cadDenominacaoGrupo").Value) Then
            mcadDenominacaoGrupo = ""
        Else
            mcadDenominacaoGrupo = mvarDset.Fields("cadDenominacaoGrupo").Value
        End If

        mvarRetorno = 0

        Exit Sub

Erro_MoveDados:

        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
        mvarRetorno = 2

    End Sub

    ''' <summary>
    ''' Deletes every row of the CodAssunto table whose cadCodDetAssunto matches; Retorno is 0
    ''' whether or not any row matched, since the affected count isn't examined.
    ''' </summary>
    Public Sub Exclui()
        Dim sSql As String

        On Error GoTo Erro_Exclui

        sSql = "DELETE FROM " & mcadCodAssunto & " WHERE cadCodDetAssunto ='" & Replace(mcadCodDetAssunto, "'", "''") & "'"

        mvarCn.Execute(sSql)
        mvarRetorno = 0

        Exit Sub

Erro_Exclui:

        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        mvarRetorno = 2

    End Sub

    ''' <summary>
    ''' Advances the set opened by MontaSet and loads the next row; a caller loops while Retorno is
    ''' 0. Retorno 1 means the end was reached, and the properties still hold the last row. Errors
    ''' are ignored under Resume Next.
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
    ''' Strings start empty so the SQL concatenations never see Nothing; Origem and TotalSet keep
    ''' their defaults of 0 and False.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        mvarCn = Nothing
        mvarDset = Nothing
        mcadCodAssunto = ""
        mcadCodDetAssunto = ""
        mcadDenominacao = ""
        mcadCodNivel = ""
        mcadReserva = ""
        mcadCodGrupoFator = ""
        mcadDenominacaoGrupo = ""
        Class_Initialize_VB6()
    End Sub
    ''' <summary>
    ''' Errors are ignored, so closing an already closed set does no harm, and a second run skips
    ''' the close because the reference is then Nothing; the connection stays open.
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
    ''' Closes the recordset now and suppresses finalization so the cleanup does not run again from
    ''' Finalize.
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
