Imports System.Data.OleDb

''' <summary>
''' Compares the homes sent back from a mobile device with the Homes table and writes only the
''' fields that changed.
''' </summary>
Public Class clsCheckIn

    ''' <summary>
    ''' updates the specifiec field in the Homes Table, if needed
    ''' </summary>
    ''' <param name="curTerrNum">Territory Key</param>
    ''' <param name="curSheetNum">Territory Key</param>
    ''' <param name="curLineNum">ID for building/Home</param>
    ''' <param name="fieldname">Name of Field to Update</param>
    ''' <param name="curField">Existing data stored in the field</param>
    ''' <param name="impField">New data to store</param>
    Private Function updateHomesField(ByVal curTerrNum As String, ByVal curSheetNum As String, ByVal curLineNum As String, ByVal fieldname As String, ByVal curField As String, ByVal impField As String) As Boolean

        Dim reccommand As OleDbCommand
        Dim numchanged As Integer
        Dim query As String

        Try
            ' Values are compared as text, so a NULL in the table and an empty import value both
            ' read as "" and cause no write.
            If curField <> impField Then
                ' An empty import value clears the field to NULL instead of storing an empty
                ' string.
                If impField = "" Then
                    ' The column name is joined into the SQL text because a column cannot be a
                    ' parameter. The calls in startComparison pass only fixed column names.
                    query = "update Homes set " & fieldname & " = NULL where terrnum = ? and sheetnum = ? and linenum = ?"
                Else
                    query = "update Homes set " & fieldname & " = ? where terrnum = ? and sheetnum = ? and linenum = ?"
                End If
                reccommand = New OleDbCommand(query, cn)
                ' OleDb binds parameters by position, not by name. The new value goes first, and
                ' only when the query has that extra placeholder.
                If impField <> "" Then
                    reccommand.Parameters.AddWithValue("@field", impField)
                End If
                reccommand.Parameters.AddWithValue("@terrnum", curTerrNum)
                reccommand.Parameters.AddWithValue("@sheetnum", curSheetNum)
                reccommand.Parameters.AddWithValue("@linenum", curLineNum)
                numchanged = reccommand.ExecuteNonQuery()


                ' Exactly one row must match the key. Zero rows or more than one raises error 999.
                If numchanged <> 1 Then
                    If numchanged > 0 Then
                        Err.Raise(999, , "ERROR BAD DATA, duplicate records found!! - Aborting")
                        End
                    Else
                        Err.Raise(999, , "ERROR BAD DATA, duplicate records found!! - Aborting")
                        End

                    End If
                End If
            End If
        Catch ex As Exception
            ' Any failure is raised again as error 999 with the original message.
            Err.Raise(999, , Err.Description)
        End Try
    End Function

    ''' <summary>
    ''' Main routine used to find new/changed/deleted records
    ''' </summary>
    ''' <param name="dsHomesImp">DataSet contianing all Home Records Imported</param>
    Private Sub startComparison(ByVal dsHomesImp As DataSet)
        Dim adpHomes As OleDbDataAdapter
        Dim dsHomes As DataSet
        Dim sSql As String

        Dim terrNum As String
        Dim sheetNum As String
        Dim lineNum As String
        Dim addr1 As String
        Dim addr2 As String
        Dim impTerrNum As String
        Dim impSheetNum As String
        Dim impLineNum As String
        Dim impAddr1 As String
        Dim impAddr2 As String
        Dim dv As DataView
        Dim i As Integer
        Dim drv As DataRowView
        Dim comments As String
        Dim visit_date As String
        Dim visit_symbol As String
        Dim impComments As String
        Dim impVisitDate As String
        Dim impVisitSymbol As String

        Try
            ' cn stays open for the whole loop because updateHomesField runs its commands on it.
            cn.Open()

            sSql = "select * from Homes"
            adpHomes = New OleDbDataAdapter(sSql, cn)
            dsHomes = New DataSet
            ' The whole Homes table is read once, so every comparison uses the values as they were
            ' before any update in this run.
            adpHomes.Fill(dsHomes, "Default")

            'read all of the records
            For i = 0 To dsHomesImp.Tables("Default").Rows.Count - 1
                'get the Territory NUmber from the import table
                impTerrNum = dsHomesImp.Tables("Default").Rows(i).Item("terrnum").ToString
                impSheetNum = dsHomesImp.Tables("Default").Rows(i).Item("sheetNum").ToString
                impLineNum = dsHomesImp.Tables("Default").Rows(i).Item("lineNum").ToString
                impAddr1 = dsHomesImp.Tables("Default").Rows(i).Item("addr1").ToString
                impAddr2 = dsHomesImp.Tables("Default").Rows(i).Item("addr2").ToString
                impVisitDate = dsHomesImp.Tables("Default").Rows(i).Item("v_date").ToString
                impVisitSymbol = dsHomesImp.Tables("Default").Rows(i).Item("v_symbol").ToString
                impComments = dsHomesImp.Tables("Default").Rows(i).Item("comments").ToString
                'create a new dv and set filter to search for the record in the Homes table.
                dv = New DataView(dsHomes.Tables("Default"))
                With dv
                    ' Keys are compared as quoted text, for example "terrnum = '12' and sheetnum =
                    ' '3' and linenum = '7'".
                    .RowFilter = "terrnum = " & filterLiteral(impTerrNum) & " and sheetnum = " & filterLiteral(impSheetNum) & " and linenum = " & filterLiteral(impLineNum)
                End With
                'did we find the record
                If dv.Count = 1 Then
                    For Each drv In dv
                        terrNum = drv.Row.Item("terrnum").ToString
                        sheetNum = drv.Row.Item("sheetnum").ToString
                        lineNum = drv.Row.Item("linenum").ToString
                        addr1 = drv.Row.Item("addr1").ToString
                        addr2 = drv.Row.Item("addr2").ToString
                        visit_date = drv.Row.Item("v_date").ToString
                        visit_symbol = drv.Row.Item("v_symbol").ToString
                        comments = drv.Row.Item("comments").ToString

                    Next
                    ' The update uses the key values as stored in the table, not as imported.
                    updateHomesField(terrNum, sheetNum, lineNum, "addr1", addr1, impAddr1)
                    updateHomesField(terrNum, sheetNum, lineNum, "addr2", addr2, impAddr2)
                    updateHomesField(terrNum, sheetNum, lineNum, "v_date", visit_date, impVisitDate)
                    updateHomesField(terrNum, sheetNum, lineNum, "v_symbol", visit_symbol, impVisitSymbol)
                    updateHomesField(terrNum, sheetNum, lineNum, "comments", comments, impComments)

                ElseIf dv.Count > 0 Then
                    Err.Raise(999, , "ERROR BAD DATA, duplicate records found!! - Aborting")
                    End
                End If


            Next

            cn.Close()
        Catch ex As Exception
            Err.Raise(999, , Err.Description)
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' quotes a value as a string literal for a DataView row filter
    ''' </summary>
    Private Shared Function filterLiteral(ByVal value As String) As String
        ' Doubling the quote keeps the value as one literal, so O'Brien becomes 'O''Brien'.
        Return "'" & value.Replace("'", "''") & "'"
    End Function

    ''' <summary>
    ''' takes the data from the import file and compares it to what we have
    ''' </summary>
    ''' <param name="strXmlData">XML data that contains all changes to territory</param>
    Private Function processChanges(ByVal strXmlData As String) As Boolean

        Try
            Dim dsHomesImp As DataSet
            ' startComparison expects a "Default" table with terrnum, sheetNum, lineNum, addr1,
            ' addr2, v_date, v_symbol and comments columns.
            dsHomesImp = xmlToDataset(strXmlData)

            startComparison(dsHomesImp)
        Catch ex As Exception
            Err.Raise(999, , Err.Description)
        End Try
    End Function

    ''' <summary>
    ''' Checks in a territory returned from a mobile device and applies the changes sent with it
    ''' </summary>
    ''' <param name="terrnum">territory number</param>
    ''' <param name="publisherId">unique publisher id</param>
    ''' <param name="mobileDeviceId">actual mobile device id</param>
    ''' <param name="strXmlData">xml data that contains changes to territory, in "out of sync" mode. This is not used for "Offline Mode".</param>
    ''' <returns>string to indicate success, error, or already checked in</returns>
    Public Function checkInTerrFromMobileDevice(ByVal terrnum As String, ByVal publisherId As Integer, ByVal mobileDeviceId As String, ByVal strXmlData As String) As String
        Dim myTerritory As clsTerritory
        Dim myPublisher As clsPublisher
        Dim strReturnCode As String
        Dim strReturnVal As String
        Dim checkedOutStatus As Integer

        myTerritory = New clsTerritory
        myPublisher = New clsPublisher
        Try
            'check the mobileDeviceId against the publisher ID:
            strReturnVal = myPublisher.getPublisherMobileDeviceId(publisherId)

            ' The territory is not touched unless the device id stored for the publisher matches
            ' the one sent.
            If strReturnVal = mobileDeviceId Then '' the mobile device id matches
                'if the territory is already checked in, then just return ALREADY CHECKED IN
                checkedOutStatus = myTerritory.isTerrCheckedOut(terrnum)
                ' -1 means the territory is already checked in.
                If checkedOutStatus <> -1 Then ' The territory is checked out
                    'try to check in the territory
                    If myTerritory.checkInTerritory(terrnum, Date.Today) Then ' returns true if checked in.
                        ' Changes are applied only after the check-in succeeds. If they fail,
                        ' error 999 is raised and this code is not returned.
                        strReturnCode = "<CHECKINOK>"
                        'process the changes containing in strXmlData
                        processChanges(strXmlData)
                    Else
                        strReturnCode = "<ERROR>"
                    End If
                Else
                    strReturnCode = "<ALREADYCHECKEDIN>"
                End If
            Else '' mobile device id does not match
                strReturnCode = "<DEVICEIDERROR>"
            End If
        Catch ex As Exception
            Err.Raise(999, , Err.Description)
        End Try
        Return strReturnCode
    End Function



End Class
