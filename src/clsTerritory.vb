' Reads and writes rows of the Territories table through OleDb, and tracks which publisher holds
' each territory. Each database method opens the shared connection cn, runs its statements, and
' closes it both at the end of the Try body and in Finally. A method that only calls others, such
' as checkOutTerrFromMobileDevice, must not hold cn open itself, because opening an already open
' connection throws. Check-out state lives in CurrentPubId and CurrentPubCoDate, where 0 or null
' means checked in; checkOutTerritory fills them and checkInTerritory shifts them into the
' Previous columns. Failures are raised again as error 999 with the original description.
Imports System.Data.OleDb
Public Class clsTerritory


    ''' <summary>
    ''' Plain copy of one Territories row with dates kept as text; setupTerrStruc fills it through
    ''' rn and si, so null text columns become "" and null numeric columns become 0.
    ''' </summary>
    Public Structure Territory
        Dim TerrNum As String
        Dim TerrName As String
        Dim TerrLocation As String
        Dim TerrComments As String
        Dim LastCensusDate As String
        Dim TerrSheets As Integer
        ''' <summary>
        ''' PreviousPubId and the two Previous dates are written only by checkInTerritory, which
        ''' moves the last holder into them.
        ''' </summary>
        Dim PreviousPubId As Integer
        Dim PreviousPubCoDate As String
        Dim PreviousPubCiDate As String
        ''' <summary>
        ''' 0 means no holder, as set by createTerritory and checkInTerritory; isTerrCheckedOut
        ''' treats any value of 0 or less as checked in.
        ''' </summary>
        Dim CurrentPubId As Integer
        Dim CurrentPubCoDate As String
        Dim TerrImage As String
    End Structure

    ''' <summary>
    ''' Looks up one territory by key and copies its columns into a new Territory; when no row
    ''' matches, the structure comes back with every string Nothing (not "") and every integer 0.
    ''' </summary>
    Public Function setupTerrStruc(ByVal terrnum As String) As Territory

        ' ********************************************************************************
        ' SUMMARY:   It takes a Territory Structure
        '            fills it and passets it back to the caller
        '
        ' PURPOSE:   to encapulate r/w to db
        ' PARAMS:    terrum = unique key for territory
        '
        ' INPUTS:    terrNum - variable
        ' RETURNS    Territory Structure (all fields)
        ' ********************************************************************************

        Dim myData As OleDbDataAdapter
        Dim objData As DataSet
        Dim strSql As String
        Dim myTerr As Territory

        Try
            ' cn is shared by every method in the class; opening it while it is already open
            ' throws, and the Catch turns that into error 999.
            cn.Open()

            strSql = "select * from Territories where territories.terrNum = @terrNum"
            myData = New OleDbDataAdapter(strSql, cn)
            ' If(terrnum, "") sends an empty string when the caller passes Nothing, which matches
            ' no row unless a territory has an empty key.
            myData.SelectCommand.Parameters.AddWithValue("@terrNum", If(terrnum, ""))
            objData = New DataSet()
            myData.Fill(objData, "Default")
            ' Only the first matching row is read, since terrNum is the key every lookup in this
            ' class uses.
            If objData.Tables("Default").Rows.Count > 0 Then
                With myTerr
                    ' The key column is assigned directly, while the other text columns go through
                    ' rn, which turns DBNull into "".
                    .TerrNum = objData.Tables("Default").Rows(0)("TerrNum")
                    .TerrName = rn(objData.Tables("Default").Rows(0)("TerrName"))
                    .TerrLocation = rn(objData.Tables("Default").Rows(0)("TerrLocation"))
                    .TerrComments = rn(objData.Tables("Default").Rows(0)("TerrComments"))
                    .LastCensusDate = rn(objData.Tables("Default").Rows(0)("LastCensusDate"))
                    ' si turns DBNull or blank into 0 and raises error 1 on non-numeric text,
                    ' which the Catch below raises again as 999.
                    .TerrSheets = si(objData.Tables("Default").Rows(0)("TerrSheets"))
                    .PreviousPubId = si(objData.Tables("Default").Rows(0)("PreviousPubId"))
                    .PreviousPubCoDate = rn(objData.Tables("Default").Rows(0)("PreviousPubCoDate"))
                    .PreviousPubCiDate = rn(objData.Tables("Default").Rows(0)("PreviousPubCiDate"))
                    .CurrentPubId = si(objData.Tables("Default").Rows(0)("CurrentPubId"))
                    .CurrentPubCoDate = rn(objData.Tables("Default").Rows(0)("CurrentPubCoDate"))
                    .TerrImage = rn(objData.Tables("Default").Rows(0)("TerrImage"))
                End With
            End If


            'Set a reference to myTerr for the function call of setupTerrStruc
            setupTerrStruc = myTerr

            cn.Close()

        Catch
            ' Any failure is raised again as error 999 with the original description, so callers
            ' see one error number for every database failure in this class.
            Err.Raise(999, Description:=Err.Description)
        Finally
            ' Finally closes the connection on the error path too; closing an OleDbConnection that
            ' is already closed does nothing, so the earlier Close in the Try body does no harm.
            cn.Close()
        End Try


    End Function


    ''' <summary>
    ''' Returns every territory in one table named "Default", sorted by terrNum as text, so "10"
    ''' comes before "2".
    ''' </summary>
    Public Function getAllTerritories() As DataSet

        ' ********************************************************************************
        ' SUMMARY:   Returns a dataset containing all territories in the db
        '
        ' PURPOSE:   to encapulate r/w to db
        ' PARAMS:    none
        '
        ' INPUTS:    none
        ' RETURNS    Dataset
        ' ********************************************************************************


        Dim myData As OleDbDataAdapter
        Dim objData As DataSet
        Dim strSql As String

        Try
            cn.Open()

            strSql = "select * from Territories order by terrNum"
            myData = New OleDbDataAdapter(strSql, cn)
            objData = New DataSet()
            myData.Fill(objData, "Default")
            getAllTerritories = objData

            cn.Close()

        Catch
            Err.Raise(999, Description:=Err.Description)
        Finally
            cn.Close()
        End Try

    End Function

    ''' <summary>
    ''' Returns a DataSet whose "Default" table holds the matching row, or no rows when terrNum is
    ''' unknown, so check Rows.Count before reading Rows(0).
    ''' </summary>
    Public Function getOneTerritory(ByVal terrNum As String) As DataSet

        ' ********************************************************************************
        ' SUMMARY:   Reads db and returns a dataset for one territory
        '
        ' PURPOSE:   to encapulate r/w to db
        ' PARAMS:    terrNum
        '
        ' INPUTS:    terrNum
        ' RETURNS    Dataset
        ' ********************************************************************************

        Dim myData As OleDbDataAdapter
        Dim objData As DataSet
        Dim strSql As String

        Try
            cn.Open()

            strSql = "select * from Territories where territories.terrNum = @terrNum"
            myData = New OleDbDataAdapter(strSql, cn)
            myData.SelectCommand.Parameters.AddWithValue("@terrNum", If(terrNum, ""))
            objData = New DataSet()
            myData.Fill(objData, "Default")

            getOneTerritory = objData

            cn.Close()

        Catch
            Err.Raise(999, Description:=Err.Description)
        Finally
            cn.Close()
        End Try

    End Function

    ''' <summary>
    ''' Builds one list from two queries: territories with numeric keys first, ordered by value,
    ''' then all others ordered as text. For keys "10", "2" and "A1" the result is "2", "10", "A1".
    ''' </summary>
    Public Function getAllTerritoriesNumericOrder() As DataSet

        ' ********************************************************************************
        ' SUMMARY:   Returns a dataset containing all territories in the db
        '
        ' PURPOSE:   to encapulate r/w to db
        ' PARAMS:    none
        '
        ' INPUTS:    none
        ' RETURNS    Dataset
        ' ********************************************************************************


        Dim myData As OleDbDataAdapter
        Dim objData As DataSet
        Dim strSql As String

        Try
            cn.Open()

            ' The WHERE filter keeps only numeric keys, so CInt in the ORDER BY is applied only to
            ' rows it can convert.
            strSql = "select * from Territories where IsNumeric(terrNum) order by cint(terrnum)"
            myData = New OleDbDataAdapter(strSql, cn)
            objData = New DataSet()
            myData.Fill(objData, "Default")

            strSql = "select * from Territories where not IsNumeric(terrNum) order by terrnum"
            myData = New OleDbDataAdapter(strSql, cn)
            ' Filling the same DataSet under the same table name appends these rows after the
            ' numeric ones instead of creating a second table.
            myData.Fill(objData, "Default")

            getAllTerritoriesNumericOrder = objData

            cn.Close()

        Catch
            Err.Raise(999, Description:=Err.Description)
        Finally
            cn.Close()
        End Try

    End Function

    ''' <summary>
    ''' Returns True when at least one territory has CurrentPubId equal to publisherId. Passing 0
    ''' matches every territory without a holder, since creation and check-in both set CurrentPubId
    ''' to 0.
    ''' </summary>
    Public Function pubHasTerrCheckedOut(ByVal publisherId As Integer) As Boolean
        Dim myData As OleDbDataAdapter
        Dim objData As DataSet
        Dim strSql As String

        Try
            pubHasTerrCheckedOut = False

            cn.Open()

            ' publisherId is an Integer, so the concatenated text is only digits with an optional
            ' leading minus sign.
            strSql = "select * from Territories where CurrentPubId = " & publisherId
            myData = New OleDbDataAdapter(strSql, cn)
            objData = New DataSet()
            myData.Fill(objData, "Default")
            If objData.Tables("Default").Rows.Count > 0 Then
                pubHasTerrCheckedOut = True
            End If

            cn.Close()

        Catch
            Err.Raise(999, Description:=Err.Description)
        Finally
            cn.Close()
        End Try


    End Function

    ''' <summary>
    ''' Returns True when a row with this key exists; createTerritory and updateTerritoryNum do not
    ''' run this check themselves.
    ''' </summary>
    Public Function terrExists(ByVal terrNum As String) As Boolean

        Dim myData As OleDbDataAdapter
        Dim myDs As DataSet
        Dim strSql As String

        Try
            terrExists = False

            cn.Open()

            strSql = "select * from Territories WHERE territories.terrNum = @terrNum"
            myData = New OleDbDataAdapter(strSql, cn)
            myData.SelectCommand.Parameters.AddWithValue("@terrNum", If(terrNum, ""))
            myDs = New DataSet()
            myData.Fill(myDs, "Default")

            If myDs.Tables("Default").Rows.Count > 0 Then
                terrExists = True
            End If

            cn.Close()

        Catch
            Err.Raise(999, Description:=Err.Description)
        Finally
            cn.Close()
        End Try

    End Function

    Public Function isTerrCheckedOut(ByVal terrNum As String) As Integer

        ' ********************************************************************************
        ' SUMMARY:   Returns whether territory is checked out or not
        '
        ' PURPOSE:   DAL code - terrorg specific
        ' PARAMS:    terrNum - Text (varchar)
        ' INPUTS:    Terr Num
        ' RETURNS    Integer
        '
        '            -1 = territory is checked IN
        '            Otherwise, pub Id of publisher terr assigned to
        ' ********************************************************************************

        Dim myData As OleDbDataAdapter
        Dim objData As DataSet
        Dim strSql As String

        Dim pubId As Integer

        Try
            ' -1 stays as the result when the key is unknown, when CurrentPubId is null, or when
            ' it is 0 or negative; only a positive id replaces it, so a CurrentPubId of 17 returns
            ' 17.
            isTerrCheckedOut = -1

            cn.Open()

            strSql = "select * from Territories where territories.terrNum = @terrNum"
            myData = New OleDbDataAdapter(strSql, cn)
            myData.SelectCommand.Parameters.AddWithValue("@terrNum", If(terrNum, ""))
            objData = New DataSet()
            myData.Fill(objData, "Default")
            If objData.Tables("Default").Rows.Count > 0 Then
                ' The DBNull test comes first because assigning DBNull to the Integer pubId would
                ' throw.
                If objData.Tables("Default").Rows(0)("currentPubId") IsNot DBNull.Value Then
                    pubId = objData.Tables("Default").Rows(0)("currentPubId")
                    If pubId > 0 Then
                        isTerrCheckedOut = pubId
                    End If
                End If
            End If

            cn.Close()

        Catch
            Err.Raise(999, Description:=Err.Description)
        Finally
            cn.Close()
        End Try

    End Function

    ''' <summary>
    ''' Returns True only when the territory's current holder exists in Publishers and has a
    ''' non-blank mobileDeviceId; in every other case the result is never assigned and the function
    ''' returns False.
    ''' </summary>
    Public Function isTerrCheckedOutFromMobileDevice(ByVal terrNum As String) As Boolean

        'relieves choke point needing mob device to connect twice, first to checkout terr and then to get new territory data
        Dim myData As OleDbDataAdapter
        Dim objData As DataSet
        Dim strSql As String

        Dim mobileDeviceId As String

        Try

            cn.Open()

            ' The inner join drops territories whose CurrentPubId has no matching publisher, such
            ' as 0 after a check-in, so those give False without reading mobileDeviceId.
            strSql = "select * from Territories t inner join Publishers p on t.CurrentPubId = p.publisherId " & _
                     "where t.TerrNum = @terrNum"
            myData = New OleDbDataAdapter(strSql, cn)
            myData.SelectCommand.Parameters.AddWithValue("@terrNum", If(terrNum, ""))
            objData = New DataSet()
            myData.Fill(objData, "Default")
            If objData.Tables("Default").Rows.Count > 0 Then
                ' rn turns a null mobileDeviceId into "", so the test below also covers null.
                mobileDeviceId = rn(objData.Tables("Default").Rows(0)("mobileDeviceId"))
                If mobileDeviceId <> "" Then
                    isTerrCheckedOutFromMobileDevice = True
                End If
            End If

            cn.Close()

        Catch
            Err.Raise(999, Description:=Err.Description)
        Finally
            cn.Close()
        End Try

    End Function

    ''' <summary>
    ''' Returns Date's default value (Date.MinValue) when the key is unknown or CurrentPubCoDate is
    ''' null, because the result is only assigned when a non-null date is found.
    ''' </summary>
    Private Function getCurrentCoDate(ByVal terrNum As String) As Date

        ' ********************************************************************************
        ' SUMMARY:   Returns the checkout date a territory was checked OUT
        '
        ' PURPOSE:   DAL code - terrorg specific
        ' PARAMS:    terrNum - Text (varchar)
        ' INPUTS:    Terr Num
        ' RETURNS    Date or a blank date ("12:00:00 AM") if no records found
        ' ********************************************************************************

        Dim myData As OleDbDataAdapter
        Dim objData As DataSet
        Dim strSql As String

        Try
            cn.Open()

            strSql = "select * from Territories WHERE territories.terrNum = @terrNum"
            myData = New OleDbDataAdapter(strSql, cn)
            myData.SelectCommand.Parameters.AddWithValue("@terrNum", If(terrNum, ""))
            objData = New DataSet()
            myData.Fill(objData, "Default")

            If objData.Tables("Default").Rows.Count > 0 Then
                If objData.Tables("Default").Rows(0)("CurrentPubCoDate") IsNot DBNull.Value Then
                    getCurrentCoDate = objData.Tables("Default").Rows(0)("CurrentPubCoDate")
                End If
            End If

            cn.Close()

        Catch
            Err.Raise(999, Description:=Err.Description)
        Finally
            cn.Close()
        End Try

    End Function

    ''' <summary>
    ''' Inserts a territory with no holder: previousPubId, currentPubId and terrSheets start at 0,
    ''' which isTerrCheckedOut reads as checked in. Returns True when exactly one row is inserted.
    ''' </summary>
    Public Function createTerritory(ByVal terrNum As String, _
                                    ByVal terrName As String, _
                                    ByVal terrLocation As String, _
                                    ByVal terrComments As String, _
                                    ByVal lastCensusDate As String, _
                                    ByVal terrImage As String) As Boolean

        'Purpose:   DAL code for creating a territory

        Dim myComm As New OleDbCommand
        Dim returnVal As Integer
        Dim strSql As String

        Try
            cn.Open()

            strSql = "insert into territories (terrNum, terrName, terrLocation, terrComments, lastCensusDate, previousPubId, currentPubId, terrImage, terrSheets) " & _
                     "VALUES (@terrNum, @terrName, @terrLocation, @terrComments, @lastCensusDate, 0, 0, @terrImage, 0)"


            myComm = New OleDbCommand(strSql, cn)
            ' OleDb binds parameters by position, not by name, so the order of these AddWithValue
            ' calls must match the order of the placeholders in the VALUES list.
            myComm.Parameters.AddWithValue("@terrNum", If(terrNum, ""))
            myComm.Parameters.AddWithValue("@terrName", If(terrName, ""))
            myComm.Parameters.AddWithValue("@terrLocation", If(terrLocation, ""))
            myComm.Parameters.AddWithValue("@terrComments", If(terrComments, ""))
            ' Text that IsDate rejects, such as "" or "n/a", is stored as NULL instead of failing
            ' the insert.
            myComm.Parameters.AddWithValue("@lastCensusDate", IIf(IsDate(lastCensusDate), lastCensusDate, DBNull.Value))
            myComm.Parameters.AddWithValue("@terrImage", If(terrImage, ""))
            ' ExecuteNonQuery returns the number of rows affected, which is 1 for a successful
            ' single-row insert.
            returnVal = myComm.ExecuteNonQuery

            If returnVal = 1 Then
                createTerritory = True
            Else
                createTerritory = False
            End If

            cn.Close()

        Catch
            Err.Raise(999, Description:=Err.Description)
        Finally
            cn.Close()

        End Try

    End Function


    ''' <summary>
    ''' Rewrites the editable columns of one territory and leaves the key, the sheet count and the
    ''' check-out columns as they are. An unknown key updates no rows and gives False.
    ''' </summary>
    Public Function updateTerritory(ByVal terrNum As String, _
                                    ByVal terrName As String, _
                                    ByVal terrLocation As String, _
                                    ByVal terrComments As String, _
                                    ByVal lastCensusDate As String, _
                                    ByVal terrImage As String) As Boolean

        ' ********************************************************************************
        ' SUMMARY:   Updates Territory record.
        '
        ' PURPOSE:   DAL code - terrorg specific
        ' RETURNS    boolean
        ' ********************************************************************************


        Dim myComm As New OleDbCommand
        Dim returnVal As Integer
        Dim strSql As String

        Try
            cn.Open()

            strSql = "update territories set " & _
                        "TerrName = @terrName, " & _
                        "TerrLocation = @terrLocation, " & _
                        "TerrComments = @terrComments, " & _
                        "LastCensusDate = @lastCensusDate, " & _
                        "TerrImage = @terrImage " & _
                     "where TerrNum = @terrNum"

            myComm = New OleDbCommand(strSql, cn)
            ' These are added in the order of the placeholders in the SET list, with @terrNum last
            ' to match the WHERE clause, because OleDb ignores the names.
            myComm.Parameters.AddWithValue("@terrName", terrName)
            myComm.Parameters.AddWithValue("@terrLocation", terrLocation)
            myComm.Parameters.AddWithValue("@terrComments", terrComments)
            ' As in createTerritory, a string that is not a date clears LastCensusDate to NULL.
            myComm.Parameters.AddWithValue("@lastCensusDate", IIf(IsDate(lastCensusDate), lastCensusDate, DBNull.Value))
            myComm.Parameters.AddWithValue("@terrImage", terrImage)
            myComm.Parameters.AddWithValue("@terrNum", terrNum)
            returnVal = myComm.ExecuteNonQuery

            If returnVal = 1 Then
                updateTerritory = True
            Else
                updateTerritory = False
            End If

            cn.Close()

        Catch
            Err.Raise(999, Description:=Err.Description)
        Finally
            cn.Close()

        End Try

    End Function

    ''' <summary>
    ''' Renames a territory's key in place, so its other columns, including check-out state, stay
    ''' with it. Returns False when no row has the old key.
    ''' </summary>
    Public Function updateTerritoryNum(ByVal terrNum As String, _
                                      ByVal newTerrNum As String) As Boolean

        Dim myComm As New OleDbCommand
        Dim returnVal As Integer
        Dim strSql As String

        Try
            cn.Open()

            ' @newTerrNum is bound first because it comes first in the statement.
            strSql = "update territories set TerrNum = @newTerrNum where TerrNum = @terrNum"

            myComm = New OleDbCommand(strSql, cn)
            myComm.Parameters.AddWithValue("@newTerrNum", If(newTerrNum, ""))
            myComm.Parameters.AddWithValue("@terrNum", If(terrNum, ""))
            returnVal = myComm.ExecuteNonQuery

            If returnVal = 1 Then
                updateTerritoryNum = True
            Else
                updateTerritoryNum = False
            End If

            cn.Close()

        Catch
            Err.Raise(999, Description:=Err.Description)
        Finally
            cn.Close()

        End Try

    End Function

    ''' <summary>
    ''' Sets the sheet count of one territory; returns True only when exactly one row was updated.
    ''' </summary>
    Public Function updateTerrSheets(ByVal terrNum As String, _
                                      ByVal terrSheets As Integer) As Boolean

        Dim myComm As New OleDbCommand
        Dim returnVal As Integer
        Dim strSql As String

        Try
            cn.Open()

            ' terrSheets is concatenated as an Integer, so a value of 3 gives "TerrSheets = 3";
            ' only terrNum is passed as a parameter.
            strSql = "update territories set TerrSheets = " & terrSheets & " where TerrNum = @terrNum"

            myComm = New OleDbCommand(strSql, cn)
            myComm.Parameters.AddWithValue("@terrNum", If(terrNum, ""))
            returnVal = myComm.ExecuteNonQuery

            If returnVal = 1 Then
                updateTerrSheets = True
            Else
                updateTerrSheets = False
            End If

            cn.Close()

        Catch
            Err.Raise(999, Description:=Err.Description)
        Finally
            cn.Close()

        End Try

    End Function


    ''' <summary>
    ''' Removes the row whether or not the territory is checked out; returns True only when exactly
    ''' one row was deleted and False for an unknown key.
    ''' </summary>
    Public Function deleteTerritory(ByVal terrNum As String) As Boolean

        ' ********************************************************************************
        ' SUMMARY:   Deletes specified territory from db.
        '
        ' PURPOSE:   DAL code - terrorg specific
        ' PARAMS:    terrNum - Text (varchar)
        ' INPUTS:       Territory Num
        ' RETURNS    boolean
        ' ********************************************************************************


        Dim myComm As New OleDbCommand
        Dim returnVal As Integer
        Dim strSql As String

        Try
            cn.Open()

            strSql = "delete from territories where TerrNum = @terrNum"

            myComm = New OleDbCommand(strSql, cn)
            myComm.Parameters.AddWithValue("@terrNum", If(terrNum, ""))
            returnVal = myComm.ExecuteNonQuery

            If returnVal = 1 Then
                deleteTerritory = True
            Else
                deleteTerritory = False
            End If

            cn.Close()

        Catch
            Err.Raise(999, Description:=Err.Description)
        Finally
            cn.Close()

        End Try

    End Function

    ''' <summary>
    ''' Moves the current holder into the Previous columns and clears the current ones in one
    ''' statement, so isTerrCheckedOut then returns -1 while PreviousPubId keeps the last holder.
    ''' </summary>
    Public Function checkInTerritory(ByVal terrNum As String, ByVal checkInDate As Date) As Boolean

        ' ********************************************************************************
        ' SUMMARY:   Checks in the territory from db.
        '
        ' PURPOSE:   DAL code - terrorg specific
        ' PARAMS:    terrNum - Text (varchar)
        ' INPUTS:       Territory Num
        ' RETURNS    boolean
        ' ********************************************************************************

        Dim myComm As New OleDbCommand
        Dim returnVal As Integer

        Try
            cn.Open()

            ' The SET list copies CurrentPubId and CurrentPubCoDate into the Previous columns
            ' ahead of the assignments that clear them; on a territory already checked in, the
            ' copied values are 0 and null.
            myComm = New OleDbCommand("update territories " & _
                                      "set previousPubId = currentPubId, " & _
                                      "PreviousPubCoDate = CurrentPubCoDate, " & _
                                      "PreviousPubCiDate = @checkInDate, " & _
                                      "currentPubId = 0, " & _
                                      "CurrentPubCoDate = null " & _
                                      "where territories.terrNum = @terrNum", cn)
            ' @checkInDate is bound before @terrNum to follow the placeholder order, since OleDb
            ' binds by position.
            myComm.Parameters.AddWithValue("@checkInDate", checkInDate)
            myComm.Parameters.AddWithValue("@terrNum", terrNum)
            returnVal = myComm.ExecuteNonQuery

            If returnVal = 1 Then
                checkInTerritory = True
            Else
                checkInTerritory = False
            End If

            cn.Close()

        Catch
            Err.Raise(999, Description:=Err.Description)
        Finally
            cn.Close()
        End Try

    End Function

    ''' <summary>
    ''' Writes the holder and check-out date without checking who holds the territory now, so any
    ''' current holder is overwritten and the Previous columns are left alone;
    ''' checkOutTerrFromMobileDevice calls isTerrCheckedOut first.
    ''' </summary>
    Public Function checkOutTerritory(ByVal terrNum As String, _
                                      ByVal publisherId As Integer, _
                                      ByVal checkOutDate As Date) As Boolean

        ' ********************************************************************************
        ' SUMMARY:   Checks out the territory to the specified publisher.
        '
        ' PURPOSE:   DAL code - terrorg specific
        ' PARAMS:    terrNum - Text (varchar)
        '            publiherId - Integer
        ' INPUTS:       Territory Num
        '               Publisher Id
        ' RETURNS    boolean
        ' ********************************************************************************


        Dim myComm As New OleDbCommand
        Dim returnVal As Integer

        Try
            cn.Open()

            myComm = New OleDbCommand("update territories " & _
                                      "set currentPubId = @publisherId, " & _
                                      "CurrentPubCoDate = @checkOutDate " & _
                                      "where territories.terrNum = @terrNum", cn)
            myComm.Parameters.AddWithValue("@publisherId", publisherId)
            myComm.Parameters.AddWithValue("@checkOutDate", checkOutDate)
            myComm.Parameters.AddWithValue("@terrNum", terrNum)
            returnVal = myComm.ExecuteNonQuery

            If returnVal = 1 Then
                checkOutTerritory = True
            Else
                checkOutTerritory = False
            End If

            cn.Close()

        Catch
            Err.Raise(999, Description:=Err.Description)
        Finally
            cn.Close()
        End Try

    End Function

    ''' <summary>
    ''' Returns a tagged string: "&lt;CHECKOUTOK&gt;" on success, "&lt;ERROR&gt;" when the update
    ''' changed no row, "&lt;ALREADYCHECKEDOUT&gt;&lt;id&gt;" naming the current holder, or
    ''' "&lt;DEVICEIDERROR&gt;" when the device does not match.
    ''' </summary>
    Public Function checkOutTerrFromMobileDevice(ByVal terrnum As String, _
                                                  ByVal publisherId As Integer, _
                                                  ByVal mobileDeviceId As String) As String

        'retrieve publisher record associated with this mob device id
        'check to see if the returned mob device matches this publisher
        '   No  --> return error
        '   Yes --> proceed
        'check to see if this territory is checked out
        '   Yes --> return a different message
        '  No -->  go ahead and checkout territory and return a success message

        Dim pubWithThisMobId As String
        Dim terrCheckedOut As Integer

        Dim clsPubs As New clsPublisher

        ' No Finally closes cn here because this method never opens it; each called method opens
        ' and closes the connection itself, one after another.
        Try

            ' The device id stored for publisherId must equal the one sent, otherwise
            ' "<DEVICEIDERROR>" is returned before the territory is read.
            pubWithThisMobId = clsPubs.getPublisherMobileDeviceId(publisherId)
            If pubWithThisMobId = mobileDeviceId Then
                ' -1 means no holder; any other value is the id of the current holder.
                terrCheckedOut = isTerrCheckedOut(terrnum)
                ' A territory held by the same publisher may be checked out again, which resets
                ' its check-out date to today.
                If terrCheckedOut = -1 Or terrCheckedOut = publisherId Then
                    ' Date.Today has no time part, so the stored check-out date is midnight of the
                    ' current day.
                    If checkOutTerritory(terrnum, publisherId, Date.Today) Then
                        checkOutTerrFromMobileDevice = "<CHECKOUTOK>"
                    Else
                        checkOutTerrFromMobileDevice = "<ERROR>"
                    End If
                Else
                    ' A territory held by publisher 42 and requested by publisher 7 gives
                    ' "<ALREADYCHECKEDOUT><42>".
                    checkOutTerrFromMobileDevice = "<ALREADYCHECKEDOUT>" & "<" & terrCheckedOut & ">"
                End If
            Else
                checkOutTerrFromMobileDevice = "<DEVICEIDERROR>"
            End If

        Catch
            ' Errors already raised as 999 by the called methods arrive here and are raised again
            ' as 999 with the same description.
            Err.Raise(999, Description:=Err.Description)
        End Try
    End Function


    ''' <summary>
    ''' Replaces only TerrImage; returns True only when exactly one row has this terrNum.
    ''' </summary>
    Public Function updateTerritoryPicture(ByVal terrNum As String, _
                                           ByVal terrImage As String) As Boolean

        'Purpose:   DAL code for updating a territory picture

        Dim myComm As New OleDbCommand
        Dim returnVal As Integer
        Dim strSql As String

        Try
            cn.Open()

            strSql = "UPDATE territories SET TerrImage = @terrImage WHERE TerrNum = @terrNum"

            myComm = New OleDbCommand(strSql, cn)
            ' @terrImage comes before @terrNum to match their order in the statement.
            myComm.Parameters.AddWithValue("@terrImage", terrImage)
            myComm.Parameters.AddWithValue("@terrNum", terrNum)
            returnVal = myComm.ExecuteNonQuery

            If returnVal = 1 Then
                updateTerritoryPicture = True
            Else
                updateTerritoryPicture = False
            End If

            cn.Close()

        Catch
            Err.Raise(999, Description:=Err.Description)
        Finally
            cn.Close()

        End Try


    End Function


End Class
