' ADODB の代替（スタンドイン）
' Stands in for ADO (the ADODB COM library) over an Access database (Data.accdb), handing every
' statement on to SQLite through Mono.Data.Sqlite. Only the members the program uses are here,
' plus Command/Parameter for statements that take their values as parameters.
' Behaviour kept from ADO over Access:
' * Yes/No outside quotes becomes 1/0; SELECT [DISTINCT] TOP n ... becomes ... LIMIT n.
' * A Recordset reads all its rows at Open (the table may change while it is read); Requery reads again.
' * Yes/No columns (declared BOOLEAN) come back as Boolean, text as String, whole numbers
'   as Integer when they fit, NULL as DBNull.Value. Field names are matched case-insensitively.
' * BeginTrans/CommitTrans/RollbackTrans nest by counting; only the outermost level begins, commits
'   or rolls back in SQLite.
' * Errors are COMExceptions carrying ADO's numbers and messages (3021, 3265, 3704, 3705, 3709).
Imports System.Collections.Generic
Imports System.Globalization
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace ADODB

    Public Enum CursorTypeEnum
        adOpenForwardOnly = 0
    End Enum

    Public Enum LockTypeEnum
        adLockReadOnly = 1
        adLockPessimistic = 2
    End Enum

    Public Enum DataTypeEnum
        adVarWChar = 202
    End Enum

    Public Enum ParameterDirectionEnum
        adParamInput = 1
    End Enum

    Public Enum ObjectStateEnum
        adStateClosed = 0
        adStateOpen = 1
    End Enum

    Friend Module AdoError
        ' ADO raises its errors as HRESULT &H800A0000 + number.
        Friend Function Raise(number As Integer, message As String) As Exception
            Return New COMException(message, CInt(&H800A0000) Or number)
        End Function
        Friend Function Closed() As Exception
            Return Raise(3704, "Operation is not allowed when the object is closed.")
        End Function
    End Module

    Public Class Connection
        Private _db As SqliteConnection
        Private _tx As SqliteTransaction
        Private _level As Integer

        ' Takes "Data Source=<path>" out of an ACE connection string; the file must exist.
        Public Sub Open(ConnectionString As String)
            If _db IsNot Nothing Then Throw Raise(3705, "Operation is not allowed when the object is open.")
            Dim path As String = Nothing
            For Each part As String In If(ConnectionString, "").Split(";"c)
                Dim eq As Integer = part.IndexOf("="c)
                If eq > 0 AndAlso String.Equals(part.Substring(0, eq).Trim(), "Data Source", StringComparison.OrdinalIgnoreCase) Then
                    path = part.Substring(eq + 1).Trim().Trim(""""c)
                End If
            Next
            If String.IsNullOrEmpty(path) Then Throw New ArgumentException("Data Source がありません: " & ConnectionString)
            ' A missing Data Source or a missing file ends here in a .NET ArgumentException or
            ' FileNotFoundException, where ADO raises a COM error from the provider.
            If Not File.Exists(path) Then Throw New FileNotFoundException("データベースが見つかりません: " & path, path)
            Dim db As New SqliteConnection("Data Source=" & path)
            db.Open()
            _db = db
        End Sub

        Public Sub Close()
            If _db Is Nothing Then Throw Closed()
            ' A pending transaction is quietly rolled back here; ADO raises an error when a
            ' connection is closed while a transaction is still in progress.
            If _tx IsNot Nothing Then _tx.Rollback()
            _tx = Nothing
            _level = 0
            _db.Close()
            _db = Nothing
        End Sub

        ''' <summary>
        ''' This returns nothing, unlike ADO, whose Connection.Execute returns a Recordset; any rows
        ''' a SELECT yields are read and then dropped.
        ''' </summary>
        Public Sub Execute(CommandText As String)
            Call New Recordset().Load(Me, CommandText, Nothing)
        End Sub

        ''' <summary>
        ''' This returns nothing, whereas ADO's BeginTrans returns the new nesting level.
        ''' </summary>
        Public Sub BeginTrans()
            If _db Is Nothing Then Throw Closed()
            If _level = 0 Then _tx = _db.BeginTransaction()
            _level += 1
        End Sub

        Public Sub CommitTrans()
            If _db Is Nothing Then Throw Closed()
            If _level = 0 Then Throw Raise(3246, "No transaction is active.")
            _level -= 1
            If _level = 0 Then
                _tx.Commit()
                _tx = Nothing
            End If
        End Sub

        Public Sub RollbackTrans()
            If _db Is Nothing Then Throw Closed()
            If _level = 0 Then Throw Raise(3246, "No transaction is active.")
            _level -= 1
            If _level = 0 Then
                _tx.Rollback()
                _tx = Nothing
            End If
        End Sub

        ' Runs one statement. For a row-returning statement fills names and rows;
        ' otherwise leaves names Nothing.
        Friend Sub Run(sql As String, params As Parameters, ByRef names As String(), rows As List(Of Object()))
            If _db Is Nothing Then Throw Closed()
            Dim placeholders As Integer
            Using cmd As SqliteCommand = _db.CreateCommand()
                cmd.CommandText = Translate(sql, placeholders)
                cmd.Transaction = _tx
                Dim given As Integer = If(params Is Nothing, 0, params.Count)
                If given < placeholders Then Throw Raise(3708, "No value given for one or more required parameters.")
                For i As Integer = 0 To placeholders - 1
                    cmd.Parameters.Add(New SqliteParameter("@p" & (i + 1).ToString(CultureInfo.InvariantCulture), params(i).SqlValue()))
                Next
                Using r As SqliteDataReader = cmd.ExecuteReader()
                    If r.FieldCount = 0 Then Return
                    names = New String(r.FieldCount - 1) {}
                    For i As Integer = 0 To r.FieldCount - 1
                        names(i) = r.GetName(i)
                    Next
                    While r.Read()
                        Dim row(r.FieldCount - 1) As Object
                        For i As Integer = 0 To r.FieldCount - 1
                            row(i) = ReadValue(r, i)
                        Next
                        rows.Add(row)
                    End While
                End Using
            End Using
        End Sub

        ' The value as ADO over Access would give it, chosen by the column's declared type.
        Private Shared Function ReadValue(r As SqliteDataReader, i As Integer) As Object
            If r.IsDBNull(i) Then Return DBNull.Value
            Dim decl As String = If(r.GetDataTypeName(i), "").ToUpperInvariant()
            Dim v As Object = r.GetValue(i)
            If decl.Contains("BOOL") Then
                If TypeOf v Is Boolean Then Return v
                Dim s As String = Convert.ToString(v, CultureInfo.InvariantCulture).Trim()
                Dim d As Double
                If Double.TryParse(s, NumberStyles.Float, CultureInfo.InvariantCulture, d) Then Return d <> 0
                Return s.Equals("true", StringComparison.OrdinalIgnoreCase) OrElse s.Equals("yes", StringComparison.OrdinalIgnoreCase)
            End If
            If decl.Contains("TEXT") Then
                Return If(TypeOf v Is String, v, Convert.ToString(v, CultureInfo.InvariantCulture))
            End If
            If TypeOf v Is Long Then
                Dim n As Long = CLng(v)
                If n >= Integer.MinValue AndAlso n <= Integer.MaxValue Then Return CInt(n)
            ElseIf TypeOf v Is Single Then
                Return Convert.ToDouble(v, CultureInfo.InvariantCulture)
            End If
            Return v
        End Function

        ' Access SQL to SQLite: Yes/No outside quotes -> 1/0; ? placeholders -> @p1, @p2 ...;
        ' SELECT [DISTINCT] TOP n ... -> SELECT [DISTINCT] ... LIMIT n.
        Friend Shared Function Translate(sql As String, ByRef placeholders As Integer) As String
            Dim sb As New StringBuilder(sql.Length + 16)
            placeholders = 0
            Dim i As Integer = 0
            While i < sql.Length
                Dim c As Char = sql(i)
                If c = "'"c OrElse c = "["c Then
                    ' A doubled '' simply closes one quoted run and opens the next.
                    Dim j As Integer = sql.IndexOf(If(c = "["c, "]"c, c), i + 1)
                    If j < 0 Then j = sql.Length - 1
                    sb.Append(sql, i, j - i + 1)
                    i = j + 1
                ElseIf Char.IsLetterOrDigit(c) OrElse c = "_"c Then
                    Dim j As Integer = i
                    While j < sql.Length AndAlso (Char.IsLetterOrDigit(sql(j)) OrElse sql(j) = "_"c)
                        j += 1
                    End While
                    Dim word As String = sql.Substring(i, j - i)
                    If word.Equals("Yes", StringComparison.OrdinalIgnoreCase) Then
                        word = "1"
                    ElseIf word.Equals("No", StringComparison.OrdinalIgnoreCase) Then
                        word = "0"
                    End If
                    sb.Append(word)
                    i = j
                ElseIf c = "?"c Then
                    placeholders += 1
                    sb.Append("@p").Append(placeholders.ToString(CultureInfo.InvariantCulture))
                    i += 1
                Else
                    sb.Append(c)
                    i += 1
                End If
            End While
            Dim s As String = sb.ToString()
            Dim m As Match = Regex.Match(s, "^(\s*SELECT\s+(?:DISTINCT\s+)?)TOP\s+(\d+)\s+", RegexOptions.IgnoreCase)
            If m.Success Then
                s = m.Groups(1).Value & s.Substring(m.Length) & " LIMIT " & m.Groups(2).Value
            End If
            Return s
        End Function
    End Class

    Public Class Recordset
        Private ReadOnly _fields As Fields
        Private _conn As Connection
        Private _sql As String
        Private _names As Dictionary(Of String, Integer)
        Private _rows As List(Of Object())
        Private _pos As Integer

        Public Sub New()
            _fields = New Fields(Me)
        End Sub

        ''' <summary>
        ''' CursorType and LockType are ignored, so every recordset is a read-only snapshot taken at
        ''' Open, even with adLockPessimistic, which in ADO gives an updatable, locking cursor.
        ''' </summary>
        Public Sub Open(Source As String, ActiveConnection As Connection,
                        Optional CursorType As CursorTypeEnum = CursorTypeEnum.adOpenForwardOnly,
                        Optional LockType As LockTypeEnum = LockTypeEnum.adLockReadOnly)
            If _rows IsNot Nothing Then Throw Raise(3705, "Operation is not allowed when the object is open.")
            Load(ActiveConnection, Source, Nothing)
        End Sub

        Friend Sub Load(conn As Connection, sql As String, params As Parameters)
            If conn Is Nothing Then Throw Raise(3709, "The connection cannot be used to perform this operation. It is either closed or invalid in this context.")
            Dim names As String() = Nothing
            Dim rows As New List(Of Object())
            conn.Run(sql, params, names, rows)
            _conn = conn
            _sql = sql
            If names IsNot Nothing Then
                _names = New Dictionary(Of String, Integer)(StringComparer.OrdinalIgnoreCase)
                For i As Integer = 0 To names.Length - 1
                    If Not _names.ContainsKey(names(i)) Then _names.Add(names(i), i)
                Next
                _rows = rows
                _pos = 0
            End If
        End Sub

        Public Sub Close()
            If _rows Is Nothing Then Throw Closed()
            _rows = Nothing
            _names = Nothing
        End Sub

        Public Sub Requery()
            If _rows Is Nothing Then Throw Closed()
            _rows = Nothing
            Load(_conn, _sql, Nothing)
        End Sub

        Public ReadOnly Property State As ObjectStateEnum
            Get
                Return If(_rows Is Nothing, ObjectStateEnum.adStateClosed, ObjectStateEnum.adStateOpen)
            End Get
        End Property

        Public ReadOnly Property EOF As Boolean
            Get
                If _rows Is Nothing Then Throw Closed()
                Return _pos >= _rows.Count
            End Get
        End Property

        Public Sub MoveNext()
            If EOF Then Throw NoCurrentRecord()
            _pos += 1
        End Sub

        Public ReadOnly Property Fields As Fields
            Get
                Return _fields
            End Get
        End Property

        Default Public ReadOnly Property Item(Index As Object) As Field
            Get
                Return _fields(Index)
            End Get
        End Property

        Friend Function Ordinal(Index As Object) As Integer
            If _rows Is Nothing Then Throw Closed()
            Dim n As Integer = -1
            If TypeOf Index Is String Then
                If Not _names.TryGetValue(CStr(Index), n) Then n = -1
            Else
                n = Convert.ToInt32(Index, CultureInfo.InvariantCulture)
            End If
            If n < 0 OrElse n >= _names.Count Then
                Throw Raise(3265, "Item cannot be found in the collection corresponding to the requested name or ordinal.")
            End If
            Return n
        End Function

        Friend Function ValueAt(ordinal As Integer) As Object
            If EOF Then Throw NoCurrentRecord()
            Return _rows(_pos)(ordinal)
        End Function

        Private Shared Function NoCurrentRecord() As Exception
            Return Raise(3021, "Either BOF or EOF is True, or the current record has been deleted. Requested operation requires a current record.")
        End Function
    End Class

    Public Class Fields
        Private ReadOnly _rs As Recordset

        Friend Sub New(rs As Recordset)
            _rs = rs
        End Sub

        ' By name (case-insensitive) or by ordinal.
        Default Public ReadOnly Property Item(Index As Object) As Field
            Get
                Return New Field(_rs, _rs.Ordinal(Index))
            End Get
        End Property
    End Class

    ' A column of the recordset; Value follows the current row.
    Public Class Field
        Private ReadOnly _rs As Recordset
        Private ReadOnly _ordinal As Integer

        Friend Sub New(rs As Recordset, ordinal As Integer)
            _rs = rs
            _ordinal = ordinal
        End Sub

        Public ReadOnly Property Value As Object
            Get
                Return _rs.ValueAt(_ordinal)
            End Get
        End Property
    End Class

    ' A statement whose values are passed as parameters, bound in order to its ? placeholders.
    Public Class Command
        Private ReadOnly _parameters As New Parameters()

        Public Property ActiveConnection As Connection
        Public Property CommandText As String

        Public ReadOnly Property Parameters As Parameters
            Get
                Return _parameters
            End Get
        End Property

        ''' <summary>
        ''' Name, Type, Direction and Size are ignored and only Value is kept, while ADO stores them
        ''' all on the Parameter; SqlValue then binds every value as text formatted with the current
        ''' culture.
        ''' </summary>
        Public Function CreateParameter(Name As String, Type As DataTypeEnum, Direction As ParameterDirectionEnum,
                                        Size As Integer, Value As Object) As Parameter
            Return New Parameter With {.Value = Value}
        End Function

        ''' <summary>
        ''' This returns nothing, while ADO's Command.Execute returns a Recordset.
        ''' </summary>
        Public Sub Execute()
            Call New Recordset().Load(ActiveConnection, CommandText, _parameters)
        End Sub
    End Class

    Public Class Parameters
        Private ReadOnly _items As New List(Of Parameter)

        Public Sub Append(Item As Parameter)
            _items.Add(Item)
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _items.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(Index As Integer) As Parameter
            Get
                Return _items(Index)
            End Get
        End Property
    End Class

    Public Class Parameter
        Public Property Value As Object

        ' The value as SQLite should store it: text (adVarWChar); Nothing as NULL.
        Friend Function SqlValue() As Object
            If Value Is Nothing Then Return DBNull.Value
            Return Convert.ToString(Value, CultureInfo.CurrentCulture)
        End Function
    End Class

End Namespace
