' Reads and writes rows of the homes table, where each row is one line of a sheet identified by
' terrNum, sheetNum and lineNum, and can add the id and RowType columns when the table lacks them.
' Every method opens cn, runs its statement and closes cn both on the normal path and in Finally,
' so no call relies on cn being open beforehand. Any failure is re-raised as error 999 with the
' original description. fixHomesTable drives the private check and create pairs: each check reads
' the live column set, and its create runs only when that column is absent.
Imports System.Data
Imports System.Data.OleDb

Public Class clsHome
    ''' <summary>
    ''' Runs a full select so that Fill builds the table's columns from the result, even when homes
    ''' has no rows; the Columns lookup by name returns Nothing when id is absent, so True means the
    ''' column exists.
    ''' </summary>
    Private Function checkHomesIdKey() As Boolean
        Try
            cn.Open()
            Dim q As String = "select * from homes"
            Dim da As New OleDbDataAdapter(q, cn)
            Dim ds As New DataSet
            da.Fill(ds, "Default")
            If ds.Tables("Default").Columns("id") Is Nothing Then
                checkHomesIdKey = False
            Else
                checkHomesIdKey = True
            End If
            cn.Close()
        Catch
            ' Re-raises whatever failed inside the Try as error 999, keeping its description, so
            ' callers see one error number for any database failure; Finally still closes cn on
            ' this path.
            Err.Raise(999, , Err.Description)
        Finally
            cn.Close()
        End Try
    End Function
    ''' <summary>
    ''' Adds an autonumber id column that is also the primary key; success is taken as
    ''' ExecuteNonQuery returning 0, and any other count gives False.
    ''' </summary>
    Private Function createHomesIdKey() As Boolean
        Dim cmd As New OleDbCommand
        Try
            cn.Open()
            Dim q As String = "ALTER TABLE homes ADD COLUMN [id] COUNTER CONSTRAINT [ID] PRIMARY KEY"
            cmd = New OleDbCommand(q, cn)
            Dim i As Integer = cmd.ExecuteNonQuery
            If i = 0 Then
                createHomesIdKey = True
            Else
                createHomesIdKey = False
            End If
            cn.Close()
        Catch
            Err.Raise(999, , Err.Description)
        Finally
            cn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Same column probe as checkHomesIdKey, applied to RowType.
    ''' </summary>
    Private Function checkHomesRowType() As Boolean
        Try
            cn.Open()
            Dim q As String = "select * from homes"
            Dim da As New OleDbDataAdapter(q, cn)
            Dim ds As New DataSet
            da.Fill(ds, "Default")
            If ds.Tables("Default").Columns("RowType") Is Nothing Then
                checkHomesRowType = False
            Else
                checkHomesRowType = True
            End If
            cn.Close()
        Catch
            Err.Raise(999, , Err.Description)
        Finally
            cn.Close()
        End Try
    End Function
    Private Function createHomesRowType() As Boolean
        Dim cmd As New OleDbCommand
        Try
            cn.Open()
            ' RowType is added as nullable text of at most two characters, so existing rows hold
            ' Null in it.
            Dim q As String = "ALTER TABLE homes ADD COLUMN [RowType] TEXT(2) NULL"
            cmd = New OleDbCommand(q, cn)
            Dim i As Integer = cmd.ExecuteNonQuery
            If i = 0 Then
                createHomesRowType = True
            Else
                createHomesRowType = False
            End If
            cn.Close()
        Catch
            Err.Raise(999, , Err.Description)
        Finally
            cn.Close()
        End Try
    End Function


    ''' <summary>
    ''' Starts at True and can only turn False. Example: if id is missing and its creation returns
    ''' False, the result is False; if RowType is then missing and created, the test is True And
    ''' False, so it stays False. When both columns already exist, neither create runs and the
    ''' result stays True.
    ''' </summary>
    Public Function fixHomesTable() As Boolean
        fixHomesTable = True
        If Not checkHomesIdKey() Then
            If createHomesIdKey() Then
                fixHomesTable = True
            Else
                fixHomesTable = False
            End If
        End If
        If Not checkHomesRowType() Then
            ' A failure on the id column above stays False.
            If createHomesRowType() And fixHomesTable Then
                fixHomesTable = True
            Else
                fixHomesTable = False
            End If
        End If
    End Function

    Public Function getAllHomes() As DataSet
        Try
            cn.Open()
            Dim q As String = "select * from Homes order by terrNum, sheetNum, linenum"
            Dim da As New OleDbDataAdapter(q, cn)
            Dim ds As New DataSet
            da.Fill(ds, "Default")
            getAllHomes = ds
            cn.Close()
        Catch
            Err.Raise(999, , Err.Description)
        Finally
            cn.Close()
        End Try
    End Function
    Public Function getOneHomes(ByVal terrNum As String) As DataSet
        Try
            cn.Open()
            Dim q As String = "select * from Homes where homes.terrNum = ? order by sheetNum, linenum"
            Dim da As New OleDbDataAdapter(q, cn)
            ' OleDb binds ? placeholders by position, not by name; a Nothing terrNum is sent as an
            ' empty string, so it matches rows whose terrNum is empty instead of failing.
            da.SelectCommand.Parameters.AddWithValue("?", If(terrNum, ""))
            Dim ds As New DataSet
            da.Fill(ds, "Default")
            getOneHomes = ds
            cn.Close()
        Catch
            Err.Raise(999, , Err.Description)
        Finally
            cn.Close()
        End Try
    End Function
    Public Function getHomesSheet(ByVal terrNum As String, ByVal sheetnum As Integer) As DataSet
        Try
            cn.Open()
            Dim q As String = "select * from homes where homes.terrNum = ? and homes.sheetNum = ? order by linenum"
            Dim da As New OleDbDataAdapter(q, cn)
            da.SelectCommand.Parameters.AddWithValue("?", If(terrNum, ""))
            ' Added second to fill the second placeholder, sheetNum; swapping the two AddWithValue
            ' calls would bind each value to the wrong column.
            da.SelectCommand.Parameters.AddWithValue("?", sheetnum)
            Dim ds As New DataSet
            da.Fill(ds, "Default")
            getHomesSheet = ds
            cn.Close()
        Catch
            Err.Raise(999, , Err.Description)
        Finally
            cn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Writes one line of a sheet, keyed on terrNum, sheetNum and lineNum: an existing line is
    ''' updated in place, a new one inserted. Blank fields are stored as Null.
    ''' </summary>
    Public Function saveHome(ByVal terrNum As String, ByVal sheetNum As Integer, ByVal lineNum As Integer, ByVal addr1 As String, ByVal addr2 As String, ByVal v_date As String, ByVal v_symbol As String, ByVal comments As String) As Boolean
        Try
            cn.Open()
            ' Both statements take the same values in the same order: the fields, then the key.
            Dim values() As Object = {an(addr1), an(addr2), an(v_date), an(v_symbol), an(comments), If(terrNum, ""), sheetNum, lineNum}
            ' The update is tried first; the three key placeholders sit last in the where clause,
            ' matching the last three entries of values.
            Dim cmd As New OleDbCommand("update Homes set addr1 = ?, addr2 = ?, v_date = ?, v_symbol = ?, comments = ? where terrNum = ? and sheetNum = ? and lineNum = ?", cn)
            For Each value As Object In values
                cmd.Parameters.AddWithValue("?", value)
            Next
            ' Zero rows updated means no line has this key yet, so it is inserted; a new command
            ' is built because the first one already holds its eight parameters.
            If cmd.ExecuteNonQuery = 0 Then
                cmd = New OleDbCommand("insert into Homes (addr1, addr2, v_date, v_symbol, comments, terrNum, sheetNum, lineNum) values (?,?,?,?,?,?,?,?)", cn)
                For Each value As Object In values
                    cmd.Parameters.AddWithValue("?", value)
                Next
                ' True only when exactly one row was inserted; when the update matched one or more
                ' rows, the result is True with no insert.
                saveHome = (cmd.ExecuteNonQuery = 1)
            Else
                saveHome = True
            End If
            cn.Close()
        Catch
            Err.Raise(999, , Err.Description)
        Finally
            cn.Close()
        End Try
    End Function
    Public Function deleteHome(ByVal terrNum As String, ByVal sheetNum As Integer, ByVal lineNum As Integer) As Boolean
        Try
            cn.Open()
            Dim cmd As New OleDbCommand("delete from Homes where terrNum = ? and sheetNum = ? and lineNum = ?", cn)
            cmd.Parameters.AddWithValue("?", If(terrNum, ""))
            cmd.Parameters.AddWithValue("?", sheetNum)
            cmd.Parameters.AddWithValue("?", lineNum)
            ' True only when exactly one row was deleted; no match, or several rows sharing the
            ' key, gives False.
            deleteHome = (cmd.ExecuteNonQuery = 1)
            cn.Close()
        Catch
            Err.Raise(999, , Err.Description)
        Finally
            cn.Close()
        End Try
    End Function

End Class
