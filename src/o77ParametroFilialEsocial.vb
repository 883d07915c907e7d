' Reads and maintains rows of PARAMETRO_ESOCIAL_FILIAL through an ADODB connection the caller
' supplies in BD, keyed by company code, branch number and sequence number. The properties carry
' the key into MontaSet, Salva and Exclui and receive each row that sMoveDados copies out of the
' open recordset. A caller sets BD and the key, calls MontaSet, then calls LeProximo while Retorno
' stays 0. CR_f77GetParamFilESocial stands apart: it queries through HSIS.BDConexao and uses none
' of the instance state.
Imports VB = Microsoft.VisualBasic
Friend Class o77ParametroFilialEsocial
    Implements IDisposable

    ''' <summary>
    ''' Connection supplied through BD; no method in this class closes it.
    ''' </summary>
    Private mvarCn As ADODB.Connection = Nothing
    ''' <summary>
    ''' Recordset opened by MontaSet and advanced by LeProximo; it is closed by the next MontaSet or
    ''' by Dispose.
    ''' </summary>
    Private mvarDset As ADODB.Recordset = Nothing
    Private mvarRetorno As Short
    Private mvarTipoBanco As Short

    Private mparFilCodEmpresa As String = ""
    Private mparFilNroFilial As Short
    ''' <summary>
    ''' A value of 0 makes MontaSet return every sequence of the company and branch instead of a
    ''' single row.
    ''' </summary>
    Private mparFilNroSequencial As Short
    Private mparFilNomeParametro As String = ""
    Private mparFilConteudoParam As String = ""

    Public Property FilCodEmpresa() As String
        Get
            FilCodEmpresa = mparFilCodEmpresa
        End Get
        Set(ByVal Value As String)
            mparFilCodEmpresa = Value
        End Set
    End Property

    Public Property FilNroFilial() As Short
        Get
            FilNroFilial = mparFilNroFilial
        End Get
        Set(ByVal Value As Short)
            mparFilNroFilial = Value
        End Set
    End Property
    Public Property FilNroSequencial() As Short
        Get
            FilNroSequencial = mparFilNroSequencial
        End Get
        Set(ByVal Value As Short)
            mparFilNroSequencial = Value
        End Set
    End Property
    Public Property FilNomeParametro() As String
        Get
            FilNomeParametro = mparFilNomeParametro
        End Get
        Set(ByVal Value As String)
            mparFilNomeParametro = Value
        End Set
    End Property
    Public Property FilConteudoParam() As String
        Get
            FilConteudoParam = mparFilConteudoParam
        End Get
        Set(ByVal Value As String)
            mparFilConteudoParam = Value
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

    ''' <summary>
    ''' Salva can also leave 15, when inserting a key that already exists, or 45, when updating a
    ''' key that does not.
    ''' </summary>
    Public ReadOnly Property Retorno() As Short
        Get
            ' ======================
            ' 0 = Operação OK
            ' 1 = Registro não encontrado
            ' 2 = Erro no Banco de Dados
            ' ======================
            Retorno = mvarRetorno
        End Get
    End Property

    Public WriteOnly Property TipoBanco() As Short
        Set(ByVal Value As Short)
            mvarTipoBanco = Value
        End Set
    End Property

    ''' <summary>
    ''' Runs the SELECT for the current key and loads the first row; with no match Retorno is 1 and
    ''' the properties keep their old values.
    ''' </summary>
    Public Sub MontaSet()
        Dim wSQL As String = ""
        If (mvarCn Is Nothing) Then
            ' No error handler is active before the Else, so a missing connection is reported only
            ' by this message and Retorno 2.
            VBLibrary.VB6Methods.MsgBox6("oParamFilial:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
        Else
            On Error GoTo Trata_Erro
            ' Closing the previous recordset lets the instance rerun MontaSet without leaving
            ' recordsets open.
            If Not (mvarDset Is Nothing) Then
                mvarDset.Close()
                mvarDset = Nothing
            End If
            wSQL = "SELECT * FROM PARAMETRO_ESOCIAL_FILIAL WHERE parFilCodEmpresa = '" & Replace(mparFilCodEmpresa, "'", "''") & "'"
            wSQL = wSQL & " AND parFilNroFilial = " & CStr(mparFilNroFilial)
            ' For example, company A, branch 2 and sequence 5 select that one row, while sequence
            ' 0 returns all rows for company A and branch 2, ordered by sequence.
            If (mparFilNroSequencial <> 0) Then
                wSQL = wSQL & " AND parFilNroSequencial = " & CStr(mparFilNroSequencial)
            Else
                wSQL = wSQL & " ORDER BY parFilNroSequencial"
            End If
            mvarDset = mvarCn.Execute(wSQL, , 0)
            If mvarDset.EOF Then
                mvarRetorno = 1
            Else
                sMoveDados()
            End If
        End If
        Exit Sub

Trata_Erro:
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2
    End Sub
    ''' <summary>
    ''' A pModo of 1 requests an insert and any other value an update; a probe SELECT on all three
    ''' key columns decides whether the request goes ahead.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)
        Dim wT As ADODB.Recordset
        Dim wSQL As String = ""
        Dim wModo As Short
        On Error GoTo Trata_Erro
        wSQL = "SELECT * FROM PARAMETRO_ESOCIAL_FILIAL"
        wSQL = wSQL & " WHERE "
        wSQL = wSQL & " parFilCodEmpresa ='" & Replace(mparFilCodEmpresa, "'", "''") & "'"
        wSQL = wSQL & " AND parFilNroFilial = " & CStr(mparFilNroFilial)
        wSQL = wSQL & " AND parFilNroSequencial = " & CStr(mparFilNroSequencial)
        wT = mvarCn.Execute(wSQL, , 0)
        ' A missing row with an insert request proceeds, and an existing row with an update
        ' request proceeds; the mismatched cases stop with 45 or 15 and change nothing.
        If (wT.EOF) Then
            If (pModo = 1) Then
                wModo = 1
            Else
                mvarRetorno = 45
                GoTo Final
            End If
        Else
            If (pModo <> 1) Then
                wModo = 0
            Else
                mvarRetorno = 15
                GoTo Final
            End If
        End If
        If wModo = 1 Then
            ' The company code is quoted by doubling its single quotes, while the two text columns
            ' go through oLib.CR_fCheckTexto.
            wSQL = "INSERT INTO PARAMETRO_ESOCIAL_FILIAL("
            wSQL = wSQL & " parFilCodEmpresa,"
            wSQL = wSQL & " parFilNroFilial,"
            wSQL = wSQL & " parFilNroSequencial,"
            wSQL = wSQL & " parFilNomeParametro,"
            wSQL = wSQL & "parFilConteudoParam)"
            wSQL = wSQL & " VALUES ("
            wSQL = wSQL & "'" & Replace(mparFilCodEmpresa, "'", "''") & "',"
            wSQL = wSQL & CStr(mparFilNroFilial) & ","
            wSQL = wSQL & CStr(mparFilNroSequencial) & ","
            wSQL = wSQL & "'" & oLib.CR_fCheckTexto(CStr(mparFilNomeParametro)) & "',"
            wSQL = wSQL & "'" & oLib.CR_fCheckTexto(CStr(mparFilConteudoParam)) & "')"
        Else
            ' Only the parameter name and content change; the three key columns stay fixed, so a
            ' different key needs Exclui plus an insert.
            wSQL = "UPDATE PARAMETRO_ESOCIAL_FILIAL SET "
            wSQL = wSQL & "parFilNomeParametro ='" & oLib.CR_fCheckTexto(CStr(mparFilNomeParametro)) & "',"
            wSQL = wSQL & "parFilConteudoParam ='" & oLib.CR_fCheckTexto(CStr(mparFilConteudoParam)) & "'"
            wSQL = wSQL & " WHERE "
            wSQL = wSQL & " parFilCodEmpresa ='" & Replace(mparFilCodEmpresa, "'", "''") & "'"
            wSQL = wSQL & " AND parFilNroFilial = " & CStr(mparFilNroFilial)
            wSQL = wSQL & " AND parFilNroSequencial = " & CStr(mparFilNroSequencial)
        End If
        mvarCn.Execute(wSQL,, -1)
        mvarRetorno = 0
' Both early stops and the error handler arrive here, so the probe recordset is closed on every
' path.
Final:
        If Not wT Is Nothing Then
            wT.Close()
        End If
        wT = Nothing
        Exit Sub
Trata_Erro:
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
        mvarRetorno = 2
        Resume Final

    End Sub

    ''' <summary>
    ''' Copies the current row into the fields, turning DBNull into 0 or an empty string; the
    ''' company code is kept untrimmed, while the name and content are trimmed.
    ''' </summary>
    Private Sub sMoveDados()
        On Error GoTo Trata_Erro
        ' Se nao achou dados, retorna 'Nao Achado'
        If (mvarDset Is Nothing) Then
            mvarRetorno = 1
            Exit Sub
        ElseIf mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If
        ' Move os dados para a Classe
        If IsDBNull(mvarDset.Fields("parFilCodEmpresa").Value) Then mparFilCodEmpresa = "" Else mparFilCodEmpresa = mvarDset.Fields("parFilCodEmpresa").Value
        If IsDBNull(mvarDset.Fields("parFilNroFilial").Value) Then mparFilNroFilial = 0 Else mparFilNroFilial = mvarDset.Fields("parFilNroFilial").Value
        If IsDBNull(mvarDset.Fields("ParFilNroSequencial").Value) Then mparFilNroSequencial = 0 Else mparFilNroSequencial = mvarDset.Fields("ParFilNroSequencial").Value
        If IsDBNull(mvarDset.Fields("parFilNomeParametro").Value) Then mparFilNomeParametro = "" Else mparFilNomeParametro = Trim(mvarDset.Fields("parFilNomeParametro").Value)
        If IsDBNull(mvarDset.Fields("parFilConteudoParam").Value) Then mparFilConteudoParam = "" Else mparFilConteudoParam = Trim(mvarDset.Fields("parFilConteudoParam").Value)
        mvarRetorno = 0
        Exit Sub
Trata_Erro:
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
        mvarRetorno = 2
    End Sub
    ''' <summary>
    ''' Deletes the row for the current three-part key; Retorno is 0 whether or not a row matched,
    ''' since the affected count is not read.
    ''' </summary>
    Public Sub Exclui()
        Dim wSQL As String = ""
        On Error GoTo Trata_Erro
        wSQL = "DELETE FROM PARAMETRO_ESOCIAL_FILIAL WHERE parFilCodEmpresa = '" & Replace(mparFilCodEmpresa, "'", "''") & "'"
        wSQL = wSQL & " AND parFilNroFilial = " & CStr(mparFilNroFilial)
        wSQL = wSQL & " AND parFilNroSequencial = " & CStr(mparFilNroSequencial)
        mvarCn.Execute(wSQL,, -1)
        mvarRetorno = 0
        Exit Sub
Trata_Erro:
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        mvarRetorno = 2
    End Sub
    ''' <summary>
    ''' Moves to the next row and loads it, or sets Retorno to 1 at the end or when MontaSet was
    ''' never called.
    ''' </summary>
    Public Sub LeProximo()
        ' Errors are suppressed, so Retorno changes only through these checks and sMoveDados.
        On Error Resume Next
        If mvarDset Is Nothing Then
            mvarRetorno = 1
        Else
            mvarDset.MoveNext()
            If mvarDset.EOF Then
                mvarRetorno = 1
            Else
                sMoveDados()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns the trimmed parameter content for a company and sequence number, or an empty string
    ''' when there is no row, the column is null, or an error ends the call.
    ''' </summary>
    Public Function CR_f77GetParamFilESocial(pCodEmp As String, pNroPar As Short) As String
        Dim wT As ADODB.Recordset
        Dim wSQL As String
        On Error GoTo TrataErro
        wSQL = "SELECT * FROM PARAMETRO_ESOCIAL_FILIAL "
        CR_f77GetParamFilESocial = ""
        ' The branch number is not in the filter, so when several branches share the sequence, the
        ' content comes from whichever row the database returns first.
        wSQL = wSQL & " WHERE parFILCodEmpresa = '" & Replace(pCodEmp, "'", "''") & "'"
        wSQL = wSQL & " AND parFILNroSequencial= " & CStr(pNroPar)
        wT = HSIS.BDConexao.Execute(wSQL, , 0)
        If wT.EOF = False Then
            If IsDBNull(wT.Fields("parFilConteudoParam").Value) Then CR_f77GetParamFilESocial = "" Else CR_f77GetParamFilESocial = Trim$(wT.Fields("parFilConteudoParam").Value)
        Else
            CR_f77GetParamFilESocial = ""
        End If
Zera:
        If Not wT Is Nothing Then
            wT.Close()
        End If
        wT = Nothing
        Exit Function
' The result is cleared before the shared handler runs; a reply of 4 retries the failing
' statement, 5 resumes after it, and anything else closes the recordset and exits.
TrataErro:
        CR_f77GetParamFilESocial = ""
        Select Case oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Parâmetro de Empresa eSocial")
            Case 4
                Resume
            Case 5
                Resume Next
        End Select
        Resume Zera
    End Function
    Private Sub Class_Initialize_VB6()
    End Sub

    ''' <summary>
    ''' Closes the recordset and ignores errors, so disposing after a failed or finished read is
    ''' harmless.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        On Error Resume Next
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
        End If
        mvarDset = Nothing
    End Sub

    Public Sub New()
        MyBase.New()
        Class_Initialize_VB6()
    End Sub

    ''' <summary>
    ''' The disposing flag is not read; each path closes only the recordset and leaves the
    ''' connection open.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(False)
        GC.SuppressFinalize(Me)
    End Sub
    Protected Overridable Sub Dispose(disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
End Class
