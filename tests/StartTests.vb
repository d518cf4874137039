Imports Microsoft.Win32

Public Class StartTests

    ''' <summary>
    ''' Any name other than Territories or Publishers reads the Homes columns.
    ''' </summary>
    Private Shared Function columns(ByVal table As String) As DataColumnCollection
        Select Case table
            Case "Territories"
                Return New clsTerritory().getAllTerritories().Tables("Default").Columns
            Case "Publishers"
                Return New clsPublisher().getAllPublishers(True).Tables("Default").Columns
            Case Else
                Return New clsHome().getAllHomes().Tables("Default").Columns
        End Select
    End Function

    <Fact>
    Public Sub MainReadsSettingsWritesDefaultsOnFirstRunAndOpensTheMainWindow()
        ' The key is put back as it was: missing, or with the values it held, whichever they are.
        Dim own As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\TerrOrg")
        ' The values are copied before the test deletes the key, so the Finally can write them
        ' back.
        Dim saved As New Dictionary(Of String, Object)
        If own IsNot Nothing Then
            For Each name As String In own.GetValueNames()
                saved(name) = own.GetValue(name)
            Next
        End If
        Try
            startTwice()
        Finally
            ' With False, DeleteSubKeyTree does not throw when the key is already missing.
            Registry.CurrentUser.DeleteSubKeyTree("Software\TerrOrg", False)
            If own IsNot Nothing Then
                ' The key is recreated only if it existed, so a key that was missing stays
                ' missing.
                own = Registry.CurrentUser.CreateSubKey("Software\TerrOrg")
                For Each value As KeyValuePair(Of String, Object) In saved
                    own.SetValue(value.Key, value.Value)
                Next
            End If
        End Try
    End Sub

    Private Shared Sub startTwice()
        IO.File.Delete(dbFile)
        Registry.CurrentUser.DeleteSubKeyTree("Software\TerrOrg", False)
        ' Clearing language means the later English result can only come from Main.
        language = Nothing
        Dim mainShown As Boolean
        ' Main shows frmMain modally; closing it from the handler lets Main return.
        Using d As New Dialogs(Sub(f)
                                   mainShown = mainShown Or TypeOf f Is frmMain
                                   f.Close()
                               End Sub)
            Module1.Main()
            ' A first run shows no message box.
            Assert.Equal("", d.Text)
        End Using
        Assert.True(mainShown)
        Dim key As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\TerrOrg")
        ' The defaults are stored as strings, and Language "0" reads back as English.
        Assert.Equal("0", key.GetValue("Language"))
        Assert.Equal("1", key.GetValue("SaveData"))
        Assert.Equal("0", key.GetValue("OpenSortNumeric"))
        Assert.Equal("English", language)
        Assert.True(savedata)
        Assert.False(OpenSortNumeric)
        ' The main window made the database from the schema.
        Assert.True(IO.File.Exists(dbFile))

        key = Registry.CurrentUser.CreateSubKey("Software\TerrOrg")
        ' Language "4" reads back as German, while SaveData "0" and OpenSortNumeric "1" become
        ' False and True.
        key.SetValue("Language", "4")
        key.SetValue("SaveData", "0")
        key.SetValue("OpenSortNumeric", "1")
        Using d As New Dialogs(Sub(f) f.Close())
            Module1.Main()
        End Using
        Assert.Equal("German", language)
        Assert.False(savedata)
        Assert.True(OpenSortNumeric)
    End Sub

    <Fact>
    Public Sub NewDatabaseComesFromTheSchemaAndTheFixesLeaveItAsItIs()
        fresh()
        For Each name As String In {"TerrNum", "TerrSheets", "CurrentPubCoDate", "TerrImage"}
            Assert.NotNull(columns("Territories")(name))
        Next
        Assert.NotNull(columns("Publishers")("mobileDeviceId"))
        Assert.NotNull(columns("Homes")("id"))
        Assert.NotNull(columns("Homes")("RowType"))
        Dim count As Integer = columns("Homes").Count
        ' On a database built from the schema both fixes return True, and Homes gains no column.
        Assert.True(New clsHome().fixHomesTable())
        Assert.True(New clsPublisher().fixPublishersTable())
        Assert.Equal(count, columns("Homes").Count)
    End Sub

    <Fact>
    Public Sub AnOlderDatabaseGetsHomesIdRowTypeAndMobileDeviceId()
        fresh()
        ' A zero-length file opens in SQLite as an empty database, so the CREATE TABLEs give a
        ' layout with no id, RowType or mobileDeviceId.
        IO.File.WriteAllBytes(dbFile, New Byte() {})
        sql("CREATE TABLE Territories (TerrNum TEXT, TerrSheets INT, CurrentPubId INT)")
        sql("CREATE TABLE Publishers (publisherId INT, publisherFirstName TEXT, publisherLastName TEXT)")
        sql("CREATE TABLE Homes (terrNum TEXT, sheetNum INT, lineNum INT, addr1 TEXT, addr2 TEXT, v_date TEXT, v_symbol TEXT, comments TEXT)")
        sql("INSERT INTO Homes (terrNum, sheetNum, lineNum, addr1) VALUES ('1', 1, 1, 'Old line')")
        Assert.Null(columns("Homes")("id"))

        ' Opening the database runs the fixes on these older tables.
        Call New frmMain().openDatabase()

        Assert.NotNull(columns("Publishers")("mobileDeviceId"))
        Assert.NotNull(columns("Homes")("RowType"))
        sql("INSERT INTO Homes (terrNum, sheetNum, lineNum, addr1) VALUES ('1', 1, 2, 'New line')")
        Dim homes As DataTable = New clsHome().getOneHomes("1").Tables("Default")
        ' The autonumber column numbers the old rows and each new one.
        Assert.Equal(1L, CLng(homes.Rows(0)("id")))
        Assert.Equal(2L, CLng(homes.Rows(1)("id")))
    End Sub

    ' Each class's query fails on a table missing from the database and leaves the shared
    ' connection closed, so that the next query can open it.
    <Fact>
    Public Sub AFailedQueryLeavesTheConnectionClosedForTheNextOne()
        ' Each key is the table to drop, and each value is the query that reads it.
        Dim failing As New Dictionary(Of String, Action) From {
            {"Homes", Sub() Call New clsHome().getAllHomes()},
            {"Territories", Sub() Call New clsTerritory().getAllTerritories()},
            {"Publishers", Sub() Call New clsPublisher().getAllPublishers()}}
        For Each query As KeyValuePair(Of String, Action) In failing
            fresh()
            sql("DROP TABLE " & query.Key)
            Assert.ThrowsAny(Of Exception)(query.Value)
            ' Opening cn here plays the part of the next query's open.
            cn.Open()
            cn.Close()
        Next

        fresh()
        Using d As New Dialogs, f As New frmReports
            f.Show()
            sql("DROP TABLE Publishers")
            f.optPub.Checked = True
            ' In a form the failure shows as an error box rather than an exception.
            Assert.StartsWith("ERROR: frmReports.showPublishers", d.Text)
        End Using
        cn.Open()
        cn.Close()

        fresh()
        Dim ann As Integer = newPublisher("Ann", "Smith")
        newTerritory("1")
        Call New clsPublisher().setPublisherMobileDeviceId(ann, "DEV1")
        Call New clsTerritory().checkOutTerrFromMobileDevice("1", ann, "DEV1")
        ' The homes XML for the mobile check-in is built before Homes is dropped, so it is the
        ' check-in's own database work that fails.
        Dim back As String = datasetToXml(New clsHome().getOneHomes("1"))
        sql("DROP TABLE Homes")
        Assert.ThrowsAny(Of Exception)(Sub() Call New clsCheckIn().checkInTerrFromMobileDevice("1", ann, "DEV1", back))
        cn.Open()
        cn.Close()
    End Sub

End Class
