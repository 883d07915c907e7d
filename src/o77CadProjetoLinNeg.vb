' Keeps rows of PROJETO_LINHA_NEGOCIO, keyed by company code and project code, and holds one row's
' values in the properties. The caller sets BD and the two keys, then calls BuscaChave to test
' whether the row exists, MontaSet and LeProximo to load one row or walk the company's rows, Salva
' to write and Exclui to delete. Most outcomes are reported through Retorno: 0 means success, 1
' means no row, and 2 means an error, while Salva also uses 15 and 45. The recordset opened by
' MontaSet stays in mvarDset for LeProximo until the next MontaSet or Dispose closes it.
Option Strict Off
Option Explicit On
Friend Class o77CadProjetoLinNeg
    Implements IDisposable

    Private mvarCn As ADODB.Connection 'local copy
    Private mvarDset As ADODB.Recordset 'local copy
    ''' <summary>
    ''' mChaveExiste holds the last BuscaChave answer, and mBuscaChave is True only when that search
    ''' ran to the end without an error.
    ''' </summary>
    Private mChaveExiste As Boolean
    Private mBuscaChave As Boolean
    Private mvarRetorno As Short
    ''' <summary>
    ''' New does not set this, so it starts at 0, and BuscaChave refuses only the value -1.
    ''' </summary>
    Private mvarTipoBanco As Short
    ''' <summary>
    ''' When True, MontaSet loads every project of the company instead of the single CodProjeto row.
    ''' </summary>
    Private mvarTotalSet As Boolean


    Private mCodEmpresa As String
    Private mCodProjeto As String
    Private mDenominacao As String
    Private mReserva As String
    Private mHabilitado As Short

    Public WriteOnly Property TotalSet() As Boolean
        Set(ByVal value As Boolean)
            mvarTotalSet = value
        End Set
    End Property

    Public Property Habilitado() As Short
        Get
            Habilitado = mHabilitado
        End Get
        Set(ByVal value As Short)
            mHabilitado = value
        End Set
    End Property


    Public Property CodEmpresa() As String
        Get
            CodEmpresa = mCodEmpresa
        End Get
        Set(ByVal value As String)
            mCodEmpresa = value
        End Set
    End Property


    Public Property CodProjeto() As String
        Get
            CodProjeto = mCodProjeto
        End Get
        Set(ByVal value As String)
            mCodProjeto = value
        End Set
    End Property


    Public Property Denominacao() As String
        Get
            Denominacao = mDenominacao
        End Get
        Set(ByVal value As String)
            mDenominacao = value
        End Set
    End Property


    Public Property Reserva() As String
        Get
            Reserva = mReserva
        End Get
        Set(ByVal value As String)
            mReserva = value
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

    ''' <summary>
    ''' Returns True when a row with both keys exists. A failure shows an error and returns False,
    ''' so False alone cannot tell a missing row from a failure, but mBuscaChave can. Retorno is not
    ''' touched here.
    ''' </summary>
    Public Function BuscaChave() As Boolean
        On Error GoTo TrataErro

        Dim rs As ADODB.Recordset
        Dim SQL As String

        mBuscaChave = False
        BuscaChave = False

        If mvarCn Is Nothing Then
            Call oErr.CR_ExibeErros(1002, "", 16, "Método: BuscaChave", 1)
            Exit Function
        End If

        If mvarTipoBanco = -1 Then
            Call oErr.CR_ExibeErros(1020, "", 16, "Método: BuscaChave", 1)
            Exit Function
        End If

        ' Key values are wrapped in $[...] markers and passed to oSQL.CR_Traduz, and the text in
        ' CR_SQLGerado is what runs. If translation fails, control jumps to Saida with rs still
        ' Nothing, so the close is skipped.
        SQL = "SELECT * FROM PROJETO_LINHA_NEGOCIO"
        SQL = SQL & " WHERE "
        SQL = SQL & " CodEmpresa =$[" & mCodEmpresa & "]"
        SQL = SQL & " and CodProjeto =$[" & mCodProjeto & "]"


        With oSQL
            If Not .CR_Traduz(SQL, False) Then
                Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: BuscaChave", 0)
                GoTo Saida
            End If
            rs = mvarCn.Execute(.CR_SQLGerado)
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
        ' Saida is reached on success, on a translation failure and through Resume from TrataErro,
        ' so the recordset is released on every path.
        If Not rs Is Nothing Then
            rs.Close()
        End If
        rs = Nothing
        Exit Function

TrataErro:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaChave", 0)
        mBuscaChave = False
        BuscaChave = False
        Resume Saida

    End Function

    ''' <summary>
    ''' Loads the first matching row into the properties. Retorno becomes 1 when the result is
    ''' empty, 0 after sMoveDados copies a row, and 2 when there is no connection or a runtime error
    ''' occurs.
    ''' </summary>
    Public Sub MontaSet()

        Dim SQL As String

        If mvarCn Is Nothing Then
            VBLibrary.VB6Methods.MsgBox6("oProjejto:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo MontaSet_Erro

        ' The earlier set is closed before the query runs again, so only one recordset is held in
        ' mvarDset.
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
            mvarDset = Nothing
        End If

        SQL = "SELECT * FROM PROJETO_LINHA_NEGOCIO"
        ' Apostrophes in a key are doubled, so a company code A'B is written as 'A''B'.
        SQL = SQL & " Where CodEmpresa ='" & Replace(mCodEmpresa, "'", "''") & "'"

        ' Without TotalSet the WHERE also fixes CodProjeto. With TotalSet the rows come back
        ' ordered by CodProjeto, and LeProximo walks them in that order; CodEmpresa keeps the
        ' caller's value because sMoveDados never reads it.
        If Not mvarTotalSet Then
            SQL = SQL & " and CodProjeto='" & Replace(mCodProjeto, "'", "''") & "'"
        Else
            SQL = SQL & " ORDER BY CodProjeto"
        End If

        mvarDset = mvarCn.Execute(SQL)

        With mvarDset
            If .EOF Then
                mvarRetorno = 1
            Else
                sMoveDados()
            End If
        End With


        Exit Sub

MontaSet_Erro:
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2
    End Sub

    ''' <summary>
    ''' pModo 1 only inserts and any other value only updates, checked against a SELECT on both
    ''' keys. If pModo is 1 and the row already exists, Retorno is 15. If pModo is any other value
    ''' and the row is missing, Retorno is 45. Neither of these cases writes anything; after a write
    ''' Retorno is 0, and on an error it is 2.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)

        Dim SQL As String
        Dim sqlInsert As Boolean
        Dim rs As ADODB.Recordset

        On Error GoTo Salva_Erro

        SQL = "SELECT * FROM PROJETO_LINHA_NEGOCIO"
        SQL = SQL & " WHERE "
        SQL = SQL & " CodEmpresa ='" & Replace(mCodEmpresa, "'", "''") & "'"
        SQL = SQL & " and CodProjeto ='" & Replace(mCodProjeto, "'", "''") & "'"


        rs = mvarCn.Execute(SQL)

        If rs.EOF Then
            If pModo = 1 Then
                sqlInsert = True
            Else
                mvarRetorno = 45
                GoTo Saida
            End If
        Else
            If pModo = 1 Then
                mvarRetorno = 15
                GoTo Saida
            Else
                sqlInsert = False
            End If
        End If

        If sqlInsert Then
            SQL = "INSERT INTO PROJETO_LINHA_NEGOCIO("
            SQL = SQL & " CodEmpresa,"
            SQL = SQL & " CodProjeto,"
            SQL = SQL & " Denominacao,"
            SQL = SQL & "Reserva, Habilitado)"
            SQL = SQL & " VALUES ("
            SQL = SQL & "'" & Replace(mCodEmpresa, "'", "''") & "',"
            SQL = SQL & "'" & Replace(mCodProjeto, "'", "''") & "',"
            ' Text columns pass through oLib.CR_fCheckTexto, while key columns only get their
            ' apostrophes doubled.
            SQL = SQL & "'" & oLib.CR_fCheckTexto(mDenominacao) & "',"
            SQL = SQL & "'" & oLib.CR_fCheckTexto(mReserva) & "',"
            SQL = SQL & CStr(mHabilitado) & ")"
        Else
            ' Only Denominacao, Reserva and Habilitado change; the keys in the WHERE pick the row
            ' and are never rewritten.
            SQL = "UPDATE PROJETO_LINHA_NEGOCIO SET "
            SQL = SQL & "Denominacao ='" & oLib.CR_fCheckTexto(mDenominacao) & "',"
            SQL = SQL & "Reserva ='" & oLib.CR_fCheckTexto(mReserva) & "',"
            SQL = SQL & "Habilitado ='" & CStr(mHabilitado) & "'"

            SQL = SQL & " WHERE "
            SQL = SQL & " CodEmpresa ='" & Replace(mCodEmpresa, "'", "''") & "'"
            SQL = SQL & " and CodProjeto ='" & Replace(mCodProjeto, "'", "''") & "'"
        End If

        mvarCn.Execute(SQL)

        mvarRetorno = 0

Saida:
        If Not rs Is Nothing Then
            rs.Close()
        End If
        rs = Nothing
        Exit Sub

' The handler resumes at Saida so that the recordset from the existence check is closed after a
' failure too.
Salva_Erro:
        Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
        mvarRetorno = 2
        Resume Saida
    End Sub

    ''' <summary>
    ''' Copies the current row of mvarDset into the fields, turning DBNull into "" or 0, and sets
    ''' Retorno to 0. Only Denominacao is trimmed, and CodEmpresa is left as the caller set it.
    ''' </summary>
    Private Sub sMoveDados()

        On Error GoTo MoveDados_Erro
        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        With mvarDset
            If .EOF Then
                mvarRetorno = 1
                Exit Sub
            End If

            If IsDBNull(.Fields.Item("CodProjeto").Value) Then
                mCodProjeto = ""
            Else
                mCodProjeto = .Fields.Item("CodProjeto").Value

            End If
            If IsDBNull(.Fields.Item("Denominacao").Value) Then
                mDenominacao = ""
            Else
                mDenominacao = Trim(.Fields.Item("Denominacao").Value)

            End If
            If IsDBNull(.Fields.Item("Reserva").Value) Then
                mReserva = ""
            Else
                mReserva = .Fields.Item("Reserva").Value

            End If
            If IsDBNull(.Fields.Item("Habilitado").Value) Then
                mHabilitado = 0
            Else
                mHabilitado = .Fields.Item("Habilitado").Value

            End If

        End With
        mvarRetorno = 0
        Exit Sub

MoveDados_Erro:
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
        mvarRetorno = 2
    End Sub

    ''' <summary>
    ''' Deletes by both keys without checking existence first, so Retorno is 0 whenever the
    ''' statement runs, even if no row matched, and 2 on an error.
    ''' </summary>
    Public Sub Exclui()

        Dim SQL As String

        On Error GoTo ExcluiErro

        SQL = "DELETE FROM PROJETO_LINHA_NEGOCIO WHERE CodEmpresa ='" & Replace(mCodEmpresa, "'", "''") & "' and CodProjeto='" & Replace(mCodProjeto, "'", "''") & "'"
        mvarCn.Execute(SQL)

        mvarRetorno = 0

        Exit Sub

ExcluiErro:
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        mvarRetorno = 2

    End Sub

    ''' <summary>
    ''' Moves to the next row and loads it, setting Retorno to 1 at the end or when no set is open.
    ''' A caller loops with MontaSet, then LeProximo while Retorno is 0. Runtime errors here are
    ''' skipped instead of reported.
    ''' </summary>
    Public Sub LeProximo()

        On Error Resume Next
        If mvarDset Is Nothing Then
            mvarRetorno = 1
        Else
            With mvarDset
                .MoveNext()
                If .EOF Then
                    mvarRetorno = 1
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
        mvarCn = Nothing
        mvarDset = Nothing
        mCodEmpresa = ""
        mCodProjeto = ""
        mDenominacao = ""
        mReserva = ""
        Class_Initialize_VB6()
    End Sub


    Private Sub Class_Terminate_VB6()
        ' Errors are ignored so that closing an already closed recordset does not stop the
        ' teardown.
        On Error Resume Next
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
        End If
        mvarDset = Nothing
    End Sub

#Region "IDisposable Support"
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

    ''' <summary>
    ''' The disposing flag is not consulted: the recordset is closed either way, and the connection
    ''' received through BD is left open.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub

End Class
