' Stand-in for ADODB (Microsoft ActiveX Data Objects) used by CadGer: hands the work to Npgsql (PostgreSQL).
Imports Npgsql
Imports NpgsqlTypes

Namespace ADODB

    Public Enum CommandTypeEnum
        adCmdUnspecified = -1
        adCmdText = 1
    End Enum

    Public Enum DataTypeEnum
        adInteger = 3
        adDate = 7
        adVarChar = 200
        adVarWChar = 202
        adLongVarBinary = 205
    End Enum

    Public Enum ExecuteOptionEnum
        adOptionUnspecified = -1
        adExecuteNoRecords = 128
    End Enum

    Public Enum ObjectStateEnum
        adStateClosed = 0
        adStateOpen = 1
    End Enum

    Public Enum ParameterDirectionEnum
        adParamInput = 1
    End Enum

    ' A connection property as returned by Connection.Properties(name).
    Public Class [Property]
        Public Property Name As String
        Public Property Value As Object
    End Class

    Public Class Connection
        Private _conn As NpgsqlConnection
        Private _tx As NpgsqlTransaction

        Public Property ConnectionString As String = ""

        Friend ReadOnly Property NpgsqlConnection As NpgsqlConnection
            Get
                Return _conn
            End Get
        End Property

        Friend ReadOnly Property Transaction As NpgsqlTransaction
            Get
                Return _tx
            End Get
        End Property

        Public Sub Open(Optional ConnectionString As String = "", Optional UserID As String = "",
                        Optional Password As String = "", Optional Options As Integer = -1)
            If Not String.IsNullOrEmpty(ConnectionString) Then Me.ConnectionString = ConnectionString
            Dim b As New NpgsqlConnectionStringBuilder(Me.ConnectionString)
            If Not String.IsNullOrEmpty(UserID) Then b.Username = UserID
            If Not String.IsNullOrEmpty(Password) Then b.Password = Password
            _conn = New NpgsqlConnection(b.ConnectionString)
            _conn.Open()
        End Sub

        Public ReadOnly Property State As ObjectStateEnum
            Get
                If _conn IsNot Nothing AndAlso _conn.State <> System.Data.ConnectionState.Closed Then
                    Return ObjectStateEnum.adStateOpen
                End If
                Return ObjectStateEnum.adStateClosed
            End Get
        End Property

        Public Sub Close()
            ' Closing with a transaction still open disposes it here, which rolls it back, whereas
            ' ADO raises an error when a connection with a pending transaction is closed.
            If _tx IsNot Nothing Then _tx.Dispose() : _tx = Nothing
            If _conn IsNot Nothing Then _conn.Close() : _conn = Nothing
        End Sub

        Public Function Execute(ByVal CommandText As String, Optional ByRef RecordsAffected As Object = Nothing,
                                Optional ByVal Options As Integer = -1) As Recordset
            Using cmd As New NpgsqlCommand(CommandText, _conn, _tx)
                Return Recordset.Run(cmd, RecordsAffected)
            End Using
        End Function

        Public Sub BeginTrans()
            _tx = _conn.BeginTransaction()
        End Sub

        Public Sub CommitTrans()
            _tx.Commit()
            _tx.Dispose()
            _tx = Nothing
        End Sub

        Public Sub RollbackTrans()
            _tx.Rollback()
            _tx.Dispose()
            _tx = Nothing
        End Sub

        Public Function Properties(ByVal Name As String) As [Property]
            Dim p As New [Property] With {.Name = Name}
            ' Names other than these two give a Property whose Value is Nothing, while ADO raises
            ' an error for a name not found in the Properties collection.
            Select Case LCase(Name)
                Case "dbms name" : p.Value = "PostgreSQL"
                Case "dbms version" : p.Value = _conn.ServerVersion
            End Select
            Return p
        End Function
    End Class

    Public Class ConnectionClass
        Inherits Connection
    End Class

    ' Forward-only recordset over rows read fully into memory.
    Public Class Recordset
        Private ReadOnly _names As New List(Of String)
        Private ReadOnly _rows As New List(Of Object())
        Private _pos As Integer
        Private _closed As Boolean
        Private ReadOnly _fields As Fields

        Public Sub New()
            _fields = New Fields(Me)
        End Sub

        ' Runs the command; reads all rows if it returns any, else reports RecordsAffected.
        Friend Shared Function Run(cmd As NpgsqlCommand, ByRef RecordsAffected As Object) As Recordset
            Dim rs As New Recordset()
            Using r = cmd.ExecuteReader()
                If r.FieldCount > 0 Then
                    For i = 0 To r.FieldCount - 1
                        rs._names.Add(r.GetName(i))
                    Next
                    While r.Read()
                        Dim vals(r.FieldCount - 1) As Object
                        r.GetValues(vals)
                        For i = 0 To vals.Length - 1
                            If vals(i) Is Nothing Then vals(i) = DBNull.Value
                        Next
                        rs._rows.Add(vals)
                    End While
                Else
                    r.Close()
                    RecordsAffected = r.RecordsAffected
                End If
            End Using
            Return rs
        End Function

        Friend ReadOnly Property ColumnNames As List(Of String)
            Get
                Return _names
            End Get
        End Property

        Friend Function CurrentValue(ordinal As Integer) As Object
            If EOF Then Throw New InvalidOperationException("Either BOF or EOF is True, or the current record has been deleted.")
            Return _rows(_pos)(ordinal)
        End Function

        Public ReadOnly Property Fields As Fields
            Get
                Return _fields
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal Index As Object) As Field
            Get
                Return _fields(Index)
            End Get
        End Property

        Public ReadOnly Property EOF As Boolean
            Get
                ' A closed recordset reads as EOF here, where ADO raises an error when EOF of a
                ' closed recordset is read.
                Return _closed OrElse _pos >= _rows.Count
            End Get
        End Property

        Public Sub MoveNext()
            ' MoveNext when EOF is already true does nothing here, whereas ADO raises an error for
            ' a move past the end.
            If _pos < _rows.Count Then _pos += 1
        End Sub

        Public Sub Close()
            _closed = True
        End Sub

        Public ReadOnly Property State As ObjectStateEnum
            Get
                If Not _closed AndAlso _names.Count > 0 Then Return ObjectStateEnum.adStateOpen
                Return ObjectStateEnum.adStateClosed
            End Get
        End Property

        Public ReadOnly Property RecordCount As Integer
            Get
                ' The real row count is returned here, while ADO gives -1 for the forward-only
                ' cursor that Execute opens by default.
                Return _rows.Count
            End Get
        End Property
    End Class

    Public Class Fields
        Private ReadOnly _rs As Recordset

        Friend Sub New(rs As Recordset)
            _rs = rs
        End Sub

        Default Public ReadOnly Property Item(ByVal Index As Object) As Field
            Get
                Dim names = _rs.ColumnNames
                If TypeOf Index Is String Then
                    For i = 0 To names.Count - 1
                        If String.Equals(names(i), CStr(Index), StringComparison.OrdinalIgnoreCase) Then Return New Field(_rs, i)
                    Next
                    Throw New IndexOutOfRangeException("Item cannot be found in the collection: " & CStr(Index))
                End If
                Dim n = CInt(Index)
                If n < 0 OrElse n >= names.Count Then Throw New IndexOutOfRangeException("Item cannot be found in the collection: " & n)
                Return New Field(_rs, n)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return _rs.ColumnNames.Count
            End Get
        End Property
    End Class

    Public Class Field
        Private ReadOnly _rs As Recordset
        Private ReadOnly _ordinal As Integer

        Friend Sub New(rs As Recordset, ordinal As Integer)
            _rs = rs
            _ordinal = ordinal
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return _rs.ColumnNames(_ordinal)
            End Get
        End Property

        Public ReadOnly Property Value As Object
            Get
                Return _rs.CurrentValue(_ordinal)
            End Get
        End Property
    End Class

    Public Class Parameter
        Public Property Name As String = ""
        Public Property Type As DataTypeEnum
        Public Property Direction As ParameterDirectionEnum = ParameterDirectionEnum.adParamInput
        Public Property Size As Integer
        Public Property Value As Object

        Public Sub AppendChunk(ByVal Data As Object)
            Dim add = CType(Data, Byte())
            Dim old = TryCast(Value, Byte())
            If old Is Nothing Then old = New Byte() {}
            Dim all(old.Length + add.Length - 1) As Byte
            Buffer.BlockCopy(old, 0, all, 0, old.Length)
            Buffer.BlockCopy(add, 0, all, old.Length, add.Length)
            Value = all
        End Sub
    End Class

    Public Class Parameters
        Private ReadOnly _list As New List(Of Parameter)

        Public Sub Append(p As Parameter)
            _list.Add(p)
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _list.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As Parameter
            Get
                Return _list(index)
            End Get
        End Property
    End Class

    Public Class Command
        Private ReadOnly _params As New Parameters()

        Public Property ActiveConnection As Connection
        Public Property CommandText As String = ""
        Public Property CommandType As CommandTypeEnum = CommandTypeEnum.adCmdText
        Public Property Name As String = ""
        Public Property Prepared As Boolean

        Public ReadOnly Property Parameters As Parameters
            Get
                Return _params
            End Get
        End Property

        Public Function CreateParameter(Optional Name As String = "", Optional Type As DataTypeEnum = 0,
                                        Optional Direction As ParameterDirectionEnum = ParameterDirectionEnum.adParamInput,
                                        Optional Size As Integer = 0, Optional Value As Object = Nothing) As Parameter
            Return New Parameter With {.Name = Name, .Type = Type, .Direction = Direction, .Size = Size, .Value = Value}
        End Function

        ' Rewrites each ? outside a '...' literal to $1, $2 ... in order.
        Private Shared Function Rewrite(sql As String) As String
            Dim sb As New System.Text.StringBuilder()
            Dim inQuote = False, n = 0
            For Each c In sql
                If c = "'"c Then inQuote = Not inQuote
                If c = "?"c AndAlso Not inQuote Then
                    n += 1
                    sb.Append("$"c).Append(n)
                Else
                    sb.Append(c)
                End If
            Next
            Return sb.ToString()
        End Function

        ''' <summary>
        ''' The Parameters and Options arguments are ignored here, whereas ADO uses a Parameters
        ''' array passed to Execute as the values. CommandType and each parameter's Name, Size and
        ''' Direction are ignored too. Values bind by position to the rewritten $n placeholders, and
        ''' only adLongVarBinary sets a database type.
        ''' </summary>
        Public Function Execute(Optional ByRef RecordsAffected As Object = Nothing, Optional ByRef Parameters As Object = Nothing,
                                Optional Options As Integer = -1) As Recordset
            Using cmd As New NpgsqlCommand(Rewrite(CommandText), ActiveConnection.NpgsqlConnection, ActiveConnection.Transaction)
                For i = 0 To _params.Count - 1
                    Dim p = _params(i)
                    Dim np As New NpgsqlParameter()
                    If p.Type = DataTypeEnum.adLongVarBinary Then np.NpgsqlDbType = NpgsqlDbType.Bytea
                    np.Value = If(p.Value Is Nothing, DBNull.Value, p.Value)
                    cmd.Parameters.Add(np)
                Next
                Return Recordset.Run(cmd, RecordsAffected)
            End Using
        End Function
    End Class

End Namespace
