Imports System.Linq

Public Class TerritoryTests

    <Fact>
    Public Sub CreateRefusesAnEmptyNumberABadCensusDateAndANumberInUseThenOpensTheNewOne()
        fresh()
        newTerritory("5")
        ' Each Create click below is checked against the messages d records, in order: an empty
        ' number, then a new number with a bad census date, then a good date with a number already
        ' in use.
        Using d As New Dialogs, f As New frmNewTerritory
            f.Show()
            f.cmdCreate.PerformClick()
            f.txtTerrNum.Text = "7"
            f.txtTerrCensusDate.Text = "not a date"
            f.cmdCreate.PerformClick()
            f.txtTerrNum.Text = "5"
            f.txtTerrCensusDate.Text = "3/1/2026"
            f.cmdCreate.PerformClick()
            Assert.Equal({"Please enter a valid territory number.", "Please enter a valid Census Date.", "This territory number already exists."}, d.Messages)
            ' None of the three refused attempts opened a territory.
            Assert.Equal("", openTerrName)
            f.txtTerrNum.Text = "7"
            f.txtTerrName.Text = "Hill"
            f.cmdCreate.PerformClick()
            Assert.Equal("Territory 7 was created successfully.", d.Messages.Last())
        End Using
        ' After a successful create, the new territory is still open once the form has been
        ' disposed.
        Assert.Equal("7", openTerrName)
        Dim t As clsTerritory.Territory = New clsTerritory().setupTerrStruc("7")
        Assert.Equal("Hill", t.TerrName)
        ' The census date is stored as typed, and a new territory starts with no publisher holding
        ' it, shown as 0.
        Assert.Equal("3/1/2026", t.LastCensusDate)
        Assert.Equal(0, t.CurrentPubId)
    End Sub

    ''' <summary>
    ''' Returns the display text of each list item in list order, so sort order can be compared as
    ''' plain strings.
    ''' </summary>
    Private Shared Function listed(ByVal f As frmOpenTerritory) As String()
        Return f.lstTerr.Items.Cast(Of Object).Select(Function(i) f.lstTerr.GetItemText(i)).ToArray()
    End Function

    <Fact>
    Public Sub OpenListsInTextOrNumericOrderAndOpensTheChosenTerritory()
        fresh()
        For Each num As String In {"10", "A3", "2"}
            newTerritory(num)
        Next
        Using f As New frmOpenTerritory
            f.Show()
            ' In text order "10" comes before "2" because the character '1' sorts before '2', and
            ' "A3" sorts after both digits.
            Assert.Equal({"10", "2", "A3"}, listed(f))
        End Using
        ' The setting takes effect on the next form opened; numeric order gives 2, 10, and the
        ' non-numeric "A3" comes last.
        OpenSortNumeric = True
        Using f As New frmOpenTerritory
            f.Show()
            Assert.Equal({"2", "10", "A3"}, listed(f))
            ' In numeric order index 1 is "10", which is the territory expected to be open
            ' afterwards.
            f.lstTerr.SelectedIndex = 1
            f.cmdOpen.PerformClick()
        End Using
        Assert.Equal("10", openTerrName)
    End Sub

    <Fact>
    Public Sub EditUpdatesTheTerritoryAndDeleteGoesAheadOnlyWhenConfirmed()
        fresh()
        newTerritory("1")
        newTerritory("2")
        Dim confirm As Boolean
        ' The callback answers each modal dialog the open form raises: the edit form gets a new
        ' location, and the delete confirmation is answered Yes or No according to confirm.
        Using d As New Dialogs(Sub(dlg)
                                   If TypeOf dlg Is frmNewTerritory Then
                                       Dim edit As frmNewTerritory = dlg
                                       ' In edit mode the territory number cannot be changed.
                                       Assert.True(edit.txtTerrNum.ReadOnly)
                                       edit.txtTerrLocation.Text = "North"
                                       edit.cmdCreate.PerformClick()
                                   Else
                                       Dim ask As frmConfirmTerrDel = dlg
                                       Assert.Contains("territory 1?", ask.lblConfirm.Text)
                                       If confirm Then ask.cmdYes.PerformClick() Else ask.cmdNo.PerformClick()
                                   End If
                               End Sub), f As New frmOpenTerritory
            f.Show()
            ' The list is in text order, so index 1 is territory "2".
            f.lstTerr.SelectedIndex = 1
            f.cmdRename.PerformClick()
            Assert.Equal("North", New clsTerritory().setupTerrStruc("2").TerrLocation)

            f.lstTerr.SelectedIndex = 0
            ' confirm is still False here, so this first delete is answered No and territory 1
            ' must survive.
            f.cmdDelete.PerformClick()
            Assert.True(New clsTerritory().terrExists("1"))
            confirm = True
            f.lstTerr.SelectedIndex = 0
            f.cmdDelete.PerformClick()
            Assert.False(New clsTerritory().terrExists("1"))
            ' The refused delete adds no message, so only the update and the confirmed delete
            ' appear.
            Assert.Equal({"Territory 2 was updated successfully.", "Territory 1 was deleted."}, d.Messages)
            ' The list is reloaded after the delete, leaving only territory 2.
            Assert.Equal({"2"}, listed(f))
        End Using
    End Sub

    <Fact>
    Public Sub PictureShowsTheOpenTerritorysPictureAndTakesANewOne()
        fresh()
        ' Only the first file is written to disk; the second path is only stored, never read.
        Dim first As String = IO.Path.Combine(IO.Path.GetTempPath(), "terr-first.png")
        Dim second As String = IO.Path.Combine(IO.Path.GetTempPath(), "terr-second.png")
        Using b As New Drawing.Bitmap(40, 20)
            b.Save(first, Drawing.Imaging.ImageFormat.Png)
        End Using
        Call New clsTerritory().createTerritory("1", "", "", "", "", first)
        openTerrName = "1"
        Using f As New frmPicture
            f.Show()
            ' The 40-pixel width shows the picture was loaded from the stored path.
            Assert.Equal(40, f.imgTerr.Image.Width)
            Assert.Equal(first, f.lnkPicName.Text)
            f.updateTerritoryPicture(second)
        End Using
        ' The new picture path is written to the territory's record.
        Assert.Equal(second, New clsTerritory().setupTerrStruc("1").TerrImage)
        ' With no picture, Print has nothing to print.
        newTerritory("2")
        openTerrName = "2"
        Using f As New frmPicture
            f.Show()
            f.cmdPrint.PerformClick()
        End Using
    End Sub

    <Fact>
    Public Sub EditShowsANamelessPublisherKeepsThePictureOnACancelledChoiceAndLocksUpdateWhenLoadingFails()
        fresh()
        ' Territory 1 is given a stored picture path and is checked out to Ann, so the edit form
        ' has a holder to show.
        Call New clsTerritory().createTerritory("1", "Hill", "", "", "", "map.png")
        Dim ann As Integer = newPublisher("Ann", "Smith")
        Call New clsTerritory().checkOutTerritory("1", ann, Today)
        ' An older row may hold no first name.
        sql("UPDATE Publishers SET publisherFirstName = NULL")
        ' Every dialog is cancelled, including the file chooser opened by Choose.
        Using d As New Dialogs(Sub(dlg) dlg.DialogResult = DialogResult.Cancel), f As New frmNewTerritory
            f.TerritoryNumber = "1"
            f.Show()
            f.cmdChoose.PerformClick()
            ' A cancelled choice leaves the picture path as it was.
            Assert.Equal("map.png", f.txtTerritoryImage.Text)
            f.cmdCreate.PerformClick()
            Assert.Equal({"Territory 1 was updated successfully."}, d.Messages)
        End Using
        ' Saving after the cancelled choice keeps the original picture path in the record.
        Assert.Equal("map.png", New clsTerritory().setupTerrStruc("1").TerrImage)

        ' Without the Publishers table, loading the territory for editing fails.
        sql("DROP TABLE Publishers")
        Using d As New Dialogs, f As New frmNewTerritory
            f.TerritoryNumber = "1"
            f.Show()
            Assert.StartsWith("ERROR: frmNewTerritory.loadTerritoryData", d.Text)
            ' When loading fails, Create stays disabled, so a partly loaded territory cannot be
            ' saved.
            Assert.False(f.cmdCreate.Enabled)
        End Using
    End Sub

End Class
