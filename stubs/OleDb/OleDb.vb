' STAND-IN: the System.Data.OleDb classes for the Access (Jet) engine, which Mono does not have.
' Compiled into the program under Mono only (see TerrOrg.vbproj); on Windows the real provider
' serves. It holds only the members the program calls and hands the work to SQLite through
' Mono.Data.Sqlite, turning the program's Access SQL into SQLite's as it goes: ? and @name
' placeholders bound by position, TOP n, + joining text, IsNumeric, CInt, DateDiff, Now and the
' ALTER TABLE ... COUNTER of an older database. A missing database is made from TerrOrg.sql.
Imports Mono.Data.Sqlite
Imports System.Text.RegularExpressions

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Private ReadOnly dbPath As String
        Friend ReadOnly sqlite As SqliteConnection

        Shared Sub New()
            For Each f As Type In {GetType(JetIsNumeric), GetType(JetCInt), GetType(JetDateDiff), GetType(JetNow)}
                SqliteFunction.RegisterFunction(f)
            Next
        End Sub

        Public Sub New(ByVal connectionString As String)
            ' Only the Data Source counts; the Provider names the Jet engine.
            dbPath = Regex.Match(connectionString, "Data Source=([^;]*)", RegexOptions.IgnoreCase).Groups(1).Value.Trim()
            dbPath = dbPath.Replace("\"c, IO.Path.DirectorySeparatorChar)
            sqlite = New SqliteConnection("Data Source=" & dbPath)
        End Sub

        Public Sub Open()
            If sqlite.State = ConnectionState.Open Then Throw New InvalidOperationException("The connection is already open.")
            Dim isNew As Boolean = Not IO.File.Exists(dbPath)
            sqlite.Open()
            If isNew Then
                Dim schema As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "TerrOrg.sql")
                Using cmd As New SqliteCommand(IO.File.ReadAllText(schema), sqlite)
                    cmd.ExecuteNonQuery()
                End Using
            End If
        End Sub

        Public Sub Close()
            sqlite.Close()
        End Sub
    End Class

    Public Class OleDbParameterCollection
        Friend ReadOnly values As New List(Of Object)

        ' OleDb binds by position, so the name is not used.
        Public Sub AddWithValue(ByVal name As String, ByVal value As Object)
            values.Add(value)
        End Sub
    End Class

    Public Class OleDbCommand
        Private ReadOnly sql As String
        Private ReadOnly connection As OleDbConnection
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(ByVal sql As String, ByVal connection As OleDbConnection)
            Me.sql = sql
            Me.connection = connection
        End Sub

        Public Function ExecuteNonQuery() As Integer
            Using cmd As SqliteCommand = build()
                Dim changed As Integer = cmd.ExecuteNonQuery()
                ' Like Jet, a table change reports no rows.
                Return If(Regex.IsMatch(sql, "^\s*(ALTER|CREATE|DROP)\s", RegexOptions.IgnoreCase), 0, changed)
            End Using
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(build().ExecuteReader())
        End Function

        Friend Function build() As SqliteCommand
            Dim cmd As New SqliteCommand(translate(sql), connection.sqlite)
            For Each value As Object In Parameters.values
                ' Dates are stored as sortable text that CDate reads back in any culture.
                If TypeOf value Is Date Then value = CDate(value).ToString("yyyy-MM-dd HH:mm:ss")
                cmd.Parameters.Add(New SqliteParameter With {.Value = value})
            Next
            Return cmd
        End Function

        Private Shared Function translate(ByVal sql As String) As String
            ' Outside quoted text, @name becomes ? and + joining text becomes || (Null with a Null side).
            Dim parts() As String = sql.Split("'"c)
            For i As Integer = 0 To parts.Length - 1 Step 2
                parts(i) = Regex.Replace(parts(i), "@\w+", "?").Replace("+", "||")
            Next
            sql = String.Join("'", parts)
            Dim top As Match = Regex.Match(sql, "^\s*select\s+top\s+(\d+)\s", RegexOptions.IgnoreCase)
            If top.Success Then sql = "select " & sql.Substring(top.Length) & " LIMIT " & top.Groups(1).Value
            ' An autonumber column added to a table: SQLite adds no key column, so a trigger numbers new rows.
            Return Regex.Replace(sql, "^\s*ALTER TABLE (\w+) ADD COLUMN (\[?\w+\]?) COUNTER.*$",
                "ALTER TABLE $1 ADD COLUMN $2 INTEGER; UPDATE $1 SET $2 = rowid; " &
                "CREATE TRIGGER $1_counter AFTER INSERT ON $1 WHEN new.$2 IS NULL BEGIN UPDATE $1 SET $2 = new.rowid WHERE rowid = new.rowid; END",
                RegexOptions.IgnoreCase)
        End Function
    End Class

    Public Class OleDbDataReader
        Private ReadOnly reader As SqliteDataReader

        Friend Sub New(ByVal reader As SqliteDataReader)
            Me.reader = reader
        End Sub

        Public Function Read() As Boolean
            Return reader.Read()
        End Function

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return reader(name)
            End Get
        End Property
    End Class

    Public Class OleDbDataAdapter
        Public Property SelectCommand As OleDbCommand

        Public Sub New(ByVal sql As String, ByVal connection As OleDbConnection)
            SelectCommand = New OleDbCommand(sql, connection)
        End Sub

        Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            Using cmd As SqliteCommand = SelectCommand.build()
                Return New SqliteDataAdapter(cmd).Fill(dataSet, srcTable)
            End Using
        End Function
    End Class

    ' The Access functions the program's SQL calls, done by Visual Basic's own.
    <SqliteFunction(Name:="IsNumeric", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Public Class JetIsNumeric
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            Return If(IsNumeric(args(0)), 1, 0)
        End Function
    End Class

    <SqliteFunction(Name:="CInt", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Public Class JetCInt
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            Return CInt(args(0))
        End Function
    End Class

    <SqliteFunction(Name:="DateDiff", Arguments:=3, FuncType:=FunctionType.Scalar)>
    Public Class JetDateDiff
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            If args(1) Is DBNull.Value OrElse args(2) Is DBNull.Value Then Return DBNull.Value
            Return DateDiff(CStr(args(0)), CDate(args(1)), CDate(args(2)))
        End Function
    End Class

    <SqliteFunction(Name:="Now", Arguments:=0, FuncType:=FunctionType.Scalar)>
    Public Class JetNow
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            Return Now.ToString("yyyy-MM-dd HH:mm:ss")
        End Function
    End Class

End Namespace
