''' <summary>
''' Drives the check-out and check-in forms as a user would, and asserts on the text of each message
''' box that Dialogs collects. setup rebuilds the database with fresh and adds three publishers and
''' territories 1 to 3. It then checks territory 1 out to Ann today, gives Bob device id DEV1, and
''' checks territory 3 out to him through the mobile-device path. checkOut and checkIn show a form,
''' pick the combo values, force the date override, click the button and return every box text
''' joined by " | ". Each test first walks through the refusals and confirms they left the territory
''' record as it was, then performs the accepted case and reads the record back with setupTerrStruc.
''' The last test opens the shared connection cn before the click so the form's own database call
''' fails.
''' </summary>
Public Class CheckTests

    ' Territory 1 out to Ann since today; 2 and 3 in; Bob holds a Pocket PC and territory 3.
    Private Shared ann, bob, cy As Integer

    ''' <summary>
    ''' ann, bob and cy come from newPublisher's lookup by first name, so the three first names must
    ''' stay distinct.
    ''' </summary>
    Private Shared Sub setup()
        fresh()
        ann = newPublisher("Ann", "Smith")
        bob = newPublisher("Bob", "Jones")
        cy = newPublisher("Cy", "Brown")
        For Each num As String In {"1", "2", "3"}
            newTerritory(num)
        Next
        Dim t As New clsTerritory
        t.checkOutTerritory("1", ann, Today)
        ' The device id is set first, and the mobile check-out then uses that same DEV1; both
        ' tests' pocket pc refusals depend on territory 3 being held this way.
        Call New clsPublisher().setPublisherMobileDeviceId(bob, "DEV1")
        t.checkOutTerrFromMobileDevice("3", bob, "DEV1")
    End Sub

    ' Checks out as a user does: territory and publisher picked (Nothing for none), the date overridden.
    Private Shared Function checkOut(ByVal terr As String, ByVal pubId As Object, ByVal day As Date) As String
        Using d As New Dialogs, f As New frmCheckOutTerr
            f.Show()
            ' SelectedIndex -1 leaves the combo with nothing picked, which is what the "Please
            ' choose" refusals need.
            If terr Is Nothing Then f.cmbTerr.SelectedIndex = -1 Else f.cmbTerr.SelectedValue = terr
            If pubId Is Nothing Then f.cmbPublisher.SelectedIndex = -1 Else f.cmbPublisher.SelectedValue = pubId
            f.chkOvrChkDate.Checked = True
            f.DTcheckOutDate.Value = day
            f.cmdCheckOut.PerformClick()
            ' Every box shown during the click ends up in this joined text, so one extra box would
            ' break the exact Equal checks.
            Return d.Text
        End Using
    End Function

    Private Shared Function checkIn(ByVal terr As String, ByVal day As Date) As String
        Using d As New Dialogs, f As New frmCheckInTerr
            f.Show()
            If terr Is Nothing Then f.cmbTerr.SelectedIndex = -1 Else f.cmbTerr.SelectedValue = terr
            f.chkOvrChkDate.Checked = True
            f.DTcheckInDate.Value = day
            f.cmdCheckIn.PerformClick()
            Return d.Text
        End Using
    End Function

    <Fact>
    Public Sub CheckOutRefusesNoTerritoryNoPublisherAFutureDateAPocketPcPublisherAndATerritoryOut()
        setup()
        Assert.Equal("Please choose a territory.", checkOut(Nothing, cy, Today))
        Assert.Equal("Please choose a publisher.", checkOut("2", Nothing, Today))
        Assert.Equal("Date cannot be greater than today's date.", checkOut("2", cy, Today.AddDays(1)))
        Assert.StartsWith("Error: Publisher is a pocket pc user.", checkOut("2", bob, Today))
        Assert.Equal("Territory 1 is already checked out to publisher Ann Smith.", checkOut("1", cy, Today))
        ' After the five refusals, territory 2 still has CurrentPubId 0, the same value a
        ' checked-in territory shows.
        Assert.Equal(0, New clsTerritory().setupTerrStruc("2").CurrentPubId)

        Assert.Equal("Territory number 2 has been checked out to Brown, Cy.", checkOut("2", cy, Today.AddDays(-3)))
        Dim terr As clsTerritory.Territory = New clsTerritory().setupTerrStruc("2")
        Assert.Equal(cy, terr.CurrentPubId)
        ' The overridden date, three days back, is what gets stored, not today.
        Assert.Equal(Today.AddDays(-3), CDate(terr.CurrentPubCoDate))
    End Sub

    <Fact>
    Public Sub CheckInRefusesNoTerritoryAFutureDateAPocketPcHolderATerritoryInAndADateBeforeCheckOut()
        setup()
        Assert.Equal("Please choose a territory.", checkIn(Nothing, Today))
        Assert.Equal("Date cannot be greater than today's date.", checkIn("1", Today.AddDays(1)))
        Assert.StartsWith("Territory is checked-out to a pocket pc user.", checkIn("3", Today))
        Assert.Equal("Territory 2 is not checked-out.", checkIn("2", Today))
        ' Territory 1 went out today, so a check-in dated yesterday comes before the check-out and
        ' is refused; Ann still holds it.
        Assert.StartsWith("Territory 1 was checked-out on ", checkIn("1", Today.AddDays(-1)))
        Assert.Equal(ann, New clsTerritory().setupTerrStruc("1").CurrentPubId)

        Assert.Equal("Territory number 1 has been checked in.", checkIn("1", Today))
        Dim terr As clsTerritory.Territory = New clsTerritory().setupTerrStruc("1")
        Assert.Equal(0, terr.CurrentPubId)
        Assert.Equal(ann, terr.PreviousPubId)
        Assert.Equal(Today, CDate(terr.PreviousPubCiDate))
    End Sub

    <Fact>
    Public Sub AFailedCheckInIsNotReportedAsDone()
        setup()
        Using d As New Dialogs, f As New frmCheckInTerr
            f.Show()
            f.cmbTerr.SelectedValue = "1"
            ' An open connection makes the check-in's database call fail.
            cn.Open()
            Try
                f.cmdCheckIn.PerformClick()
            Finally
                cn.Close()
            End Try
            ' Exactly two boxes appear, the error first; the next assertion makes sure the second
            ' is not the success message.
            Assert.StartsWith("ERROR: frmCheckInTerr.checkInTerritory: ", d.Messages(0))
            Assert.Equal(2, d.Messages.Count)
            Assert.DoesNotContain("has been checked in", d.Text)
        End Using
    End Sub

End Class
