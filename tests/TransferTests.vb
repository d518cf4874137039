Imports System.Linq
Imports System.Net.Sockets

Public Class TransferTests

    ''' <summary>
    ''' One listener is shared by every test and is driven through setOutGoingData, with no socket
    ''' involved.
    ''' </summary>
    Private Shared ReadOnly listener As New AsynchronousSocketListener(Nothing, Nothing)
    ''' <summary>
    ''' The publisher ids are assigned afresh by setup, which each test calls first.
    ''' </summary>
    Private Shared ann, bob, cy As Integer

    ''' <summary>
    ''' Appends the message terminator, checks the reply ends with it, and strips its five
    ''' characters, so "&lt;CONNOK&gt;&lt;EOF&gt;" becomes "&lt;CONNOK&gt;".
    ''' </summary>
    Private Shared Function ask(ByVal message As String) As String
        Dim reply As String = listener.setOutGoingData(message & "<EOF>")
        Assert.EndsWith("<EOF>", reply)
        Return reply.Substring(0, reply.Length - 5)
    End Function

    Private Shared Function rows(ByVal message As String) As DataTable
        ' Parses the XML reply and returns its "Default" table.
        Return xmlToDataset(ask(message)).Tables("Default")
    End Function

    ' Territories 1 to 4, 4 out to Cy from the desktop; homes on territory 2.
    Private Shared Sub setup()
        fresh()
        ann = newPublisher("Ann", "Smith")
        bob = newPublisher("Bob", "Jones")
        cy = newPublisher("Cy", "Brown")
        For Each num As String In {"1", "2", "3", "4"}
            newTerritory(num)
        Next
        Call New clsTerritory().checkOutTerritory("4", cy, Today)
        Dim h As New clsHome
        ' Two homes go on territory 2 and one on territory 3, giving three homes in all.
        h.saveHome("2", 1, 1, "1 Elm", "Elm St", "", "", "")
        h.saveHome("2", 1, 2, "2 Elm", "Elm St", "", "", "barking dog")
        h.saveHome("3", 1, 1, "7 Oak", "Oak St", "", "", "")
    End Sub

    <Fact>
    Public Sub TheReadingCommandsAnswerWithTheData()
        setup()
        Assert.Equal("<CONNOK>", ask("<CHECKCONN>"))
        Assert.Equal(4, rows("<GETALLTERR>").Rows.Count)
        Assert.Equal({"2"}, rows("<GETONETERR><2>").Rows.Cast(Of DataRow).Select(Function(r) CStr(r("terrNum"))).ToArray())
        Assert.Equal(3, rows("<GETALLHOMES>").Rows.Count)
        Assert.Equal({"1 Elm", "2 Elm"}, rows("<GETONEHOMES><2>").Rows.Cast(Of DataRow).Select(Function(r) CStr(r("addr1"))).ToArray())
        Dim pubs As DataTable = rows("<GETALLPUB>")
        Assert.Equal(3, pubs.Rows.Count)
        ' The publisher list sent to devices carries no fullname column.
        Assert.Null(pubs.Columns("fullname"))
    End Sub

    <Fact>
    Public Sub AssignPubSetsADeviceOnlyWhereNoTerritoryOutOrOtherDeviceStandsInTheWay()
        setup()
        ' Each reply follows from the one before: Ann gets DEV1, asking again reports it already
        ' set, and asking for DEV2 reports that she has another device.
        Assert.Equal("<ASSIGNOK>", ask("<ASSIGNPUB><" & ann & "><DEV1>"))
        Assert.Equal("<ALREADYSET>", ask("<ASSIGNPUB><" & ann & "><DEV1>"))
        Assert.Equal("<ANOTHERDEVICE>", ask("<ASSIGNPUB><" & ann & "><DEV2>"))
        ' Cy holds territory 4 from the desktop, so he cannot take a device.
        Assert.Equal("<NEWPUBTERCHKOUT>", ask("<ASSIGNPUB><" & cy & "><DEV3>"))
        Assert.Equal("<CHECKOUTOK>", ask("<CHECKOUT><DEV1><" & ann & "><1>"))
        ' After Ann checks out territory 1 on DEV1, Bob is refused DEV1 because its current
        ' publisher has a territory out.
        Assert.Equal("<CURPUBTERCHKOUT>", ask("<ASSIGNPUB><" & bob & "><DEV1>"))
        Assert.Equal("DEV1", New clsPublisher().getPublisherMobileDeviceId(ann))
        ' Bob's refused assignment leaves him with no device.
        Assert.Equal("", New clsPublisher().getPublisherMobileDeviceId(bob))
    End Sub

    <Fact>
    Public Sub CheckOutFromTheDeviceChecksTheDeviceAndTheHolder()
        setup()
        ask("<ASSIGNPUB><" & ann & "><DEV1>")
        ' DEV9 is not Ann's device, so the request is refused before the territory is looked at.
        Assert.Equal("<DEVICEIDERROR>", ask("<CHECKOUT><DEV9><" & ann & "><2>"))
        ' Territory 4 is held by Cy, and the reply carries his id; the refusal leaves territory 2
        ' unchanged.
        Assert.Equal("<ALREADYCHECKEDOUT><" & cy & ">", ask("<CHECKOUT><DEV1><" & ann & "><4>"))
        Assert.Equal(0, New clsTerritory().setupTerrStruc("2").CurrentPubId)
        Assert.Equal("<CHECKOUTOK>", ask("<CHECKOUT><DEV1><" & ann & "><2>"))
        Assert.Equal(ann, New clsTerritory().setupTerrStruc("2").CurrentPubId)
        Assert.True(New clsTerritory().isTerrCheckedOutFromMobileDevice("2"))
    End Sub

    <Fact>
    Public Sub CheckInFromTheDeviceWritesTheChangedHomesOnce()
        setup()
        ask("<ASSIGNPUB><" & ann & "><DEV1>")
        ask("<CHECKOUT><DEV1><" & ann & "><2>")
        ' The homes are fetched with the same message a device would send, edited, and sent back.
        Dim homes As DataSet = xmlToDataset(ask("<GETONEHOMES><2>"))
        homes.Tables("Default").Rows(0)("v_date") = "12/10/2026"
        homes.Tables("Default").Rows(0)("v_symbol") = "NH"
        ' Clearing the comment on a row that had one is expected to be stored as NULL.
        homes.Tables("Default").Rows(1)("comments") = ""
        Dim back As String = datasetToXml(homes)

        ' A wrong device is refused even with valid home data.
        Assert.Equal("<DEVICEIDERROR>", ask("<CHECKIN><DEV9><" & ann & "><2>" & back))
        Assert.Equal("<CHECKINOK>", ask("<CHECKIN><DEV1><" & ann & "><2>" & back))
        Dim stored As DataTable = New clsHome().getOneHomes("2").Tables("Default")
        Assert.Equal("12/10/2026", stored.Rows(0)("v_date"))
        Assert.Equal("NH", stored.Rows(0)("v_symbol"))
        Assert.Equal(DBNull.Value, stored.Rows(1)("comments"))
        Dim terr As clsTerritory.Territory = New clsTerritory().setupTerrStruc("2")
        Assert.Equal(0, terr.CurrentPubId)
        ' Check-in clears the holder and records Ann as the previous publisher.
        Assert.Equal(ann, terr.PreviousPubId)
        ' A second check-in is refused, so the changed homes are written once.
        Assert.Equal("<ALREADYCHECKEDIN>", ask("<CHECKIN><DEV1><" & ann & "><2>" & back))
    End Sub

    ' Sends one message as the Pocket PC does and reads the reply, while the window's messages run.
    Private Shared Function exchange(ByVal client As TcpClient, ByVal message As String) As String
        ' UTF-8 is used both ways so accented letters survive.
        Dim bytes() As Byte = Text.Encoding.UTF8.GetBytes(message)
        client.GetStream().Write(bytes, 0, bytes.Length)
        Dim reply As New Text.StringBuilder
        Dim buffer(1023) As Byte
        Dim started As Date = Now
        ' Reads until the reply ends with "<EOF>", the server closes the connection (a read of 0),
        ' or 10 seconds pass; each pending read is polled while DoEvents lets the window's
        ' listener run on this thread.
        Do While Not reply.ToString().EndsWith("<EOF>") AndAlso Now < started.AddSeconds(10)
            Dim read As Threading.Tasks.Task(Of Integer) = client.GetStream().ReadAsync(buffer, 0, buffer.Length)
            Do Until read.IsCompleted OrElse Now > started.AddSeconds(10)
                Application.DoEvents()
            Loop
            If Not read.IsCompleted OrElse read.Result = 0 Then Exit Do
            reply.Append(Text.Encoding.UTF8.GetString(buffer, 0, read.Result))
        Loop
        Return reply.ToString()
    End Function

    Private Shared Sub waitFor(ByVal f As frmTransfer, ByVal count As Integer)
        Dim started As Date = Now
        ' Pumps the window's messages until at least count status lines start with "Waiting", or
        ' 10 seconds pass.
        Do While f.lstStatus.Items.Cast(Of String).Count(Function(s) s.StartsWith("Waiting")) < count AndAlso Now < started.AddSeconds(10)
            Application.DoEvents()
        Loop
    End Sub

    <Fact>
    Public Sub TheTransferWindowAnswersOverTcpAndListensAgainAfterAck()
        setup()
        Call New clsHome().saveHome("2", 1, 1, "1 Peña", "Elm St", "", "", "")
        ask("<ASSIGNPUB><" & ann & "><DEV1>")
        ask("<CHECKOUT><DEV1><" & ann & "><2>")
        Using d As New Dialogs, f As New frmTransfer
            f.Show()
            Assert.Equal("127.0.0.1", f.cmbIpAddress.Text)
            ' The count of "Waiting" lines before any connection, the baseline for each later
            ' wait.
            Dim waiting As Integer = f.lstStatus.Items.Cast(Of String).Count(Function(s) s.StartsWith("Waiting"))
            ' One connection a request, each ended by the device's ACK.
            Dim talk = Function(message As String) As String
                           Using client As New TcpClient("127.0.0.1", 11000)
                               Dim r As String = exchange(client, message & "<EOF>")
                               Dim ack() As Byte = Text.Encoding.ASCII.GetBytes("<ACK>")
                               client.GetStream().Write(ack, 0, ack.Length)
                               ' After each ACK the window is expected to add one more "Waiting"
                               ' line; waiting for it makes sure the next connection finds it
                               ' listening again.
                               waiting += 1
                               waitFor(f, waiting)
                               Return r
                           End Using
                       End Function
            Assert.Equal("<CONNOK><EOF>", talk("<CHECKCONN>"))
            ' Accented letters go both ways.
            Dim homes As DataSet = xmlToDataset(talk("<GETONEHOMES><2>").Replace("<EOF>", ""))
            Assert.Equal("1 Peña", homes.Tables("Default").Rows(0)("addr1"))
            homes.Tables("Default").Rows(1)("comments") = "perro en el jardín"
            Assert.Equal("<CHECKINOK><EOF>", talk("<CHECKIN><DEV1><" & ann & "><2>" & datasetToXml(homes)))
            Assert.Equal("perro en el jardín", New clsHome().getOneHomes("2").Tables("Default").Rows(1)("comments"))
            Assert.Contains("ACK Read bytes from socket. ", f.lstStatus.Items.Cast(Of String))
            ' A request that fails ends its connection unanswered, and the program goes on.
            Using client As New TcpClient("127.0.0.1", 11000)
                ' "x" is not a publisher id, so the request fails and exchange returns an empty
                ' string once the connection is closed with no reply.
                Assert.Equal("", exchange(client, "<ASSIGNPUB><x><DEV1><EOF>"))
            End Using
            ' Neither the failure nor any earlier exchange raised a dialog.
            Assert.Empty(d.Messages)
        End Using
    End Sub

End Class
