''' <summary>
''' Exercises the publisher form in create and edit mode, chosen by setting openMode2 before the
''' form is constructed. In create mode the form refuses a missing first name, then creates the
''' publisher. In edit mode the test steps through publishers in name order with Slider1: it updates
''' one, is refused a delete of one holding a territory, deletes others, and saves a change when the
''' form closes. The rename test checks that after an update moves a record in name order, the id
''' label and a second update still refer to the same publisher. Each result is read back from the
''' database with setupPubStruc.
''' </summary>
Public Class PublisherTests

    <Fact>
    Public Sub CreateRefusesAMissingNameAndCreatesThePublisher()
        fresh()
        openMode2 = "create"
        Using d As New Dialogs, f As New frmNewPublisher
            f.Show()
            ' Create mode hides the Update button.
            Assert.False(f.cmdUpdate.Visible)
            f.txtPubLastName.Text = "Smith"
            f.cmdNew.PerformClick()
            Assert.Equal({"Please Enter Publisher First Name."}, d.Messages)
            f.txtPubFirstName.Text = "Ann"
            f.txtPubAddr2.Text = "Apt 4"
            f.cmdNew.PerformClick()
            Assert.Equal("Publisher Ann Smith was created successfully.", d.Messages(1))
        End Using
        ' Id 1 is the first id the fresh database gives, so it has to be the publisher created
        ' here.
        Dim pub As clsPublisher.Publisher = New clsPublisher().setupPubStruc(1)
        Assert.Equal("Smith, Ann", pub.publisherFullName)
        Assert.Equal("Apt 4", pub.publisherAddr2)
    End Sub

    <Fact>
    Public Sub EditShowsEveryFieldUpdatesSavesOnLeavingAndDeletesOnlyAPublisherWithNoTerritoryOut()
        fresh()
        Dim ann As Integer = newPublisher("Ann", "Smith")
        Dim bob As Integer = newPublisher("Bob", "Jones")
        Dim zoe As Integer = newPublisher("Zoe", "Young")
        newTerritory("1")
        Call New clsTerritory().checkOutTerritory("1", ann, Today)
        openMode2 = "edit"
        ' Every box is answered Yes. Each delete asks one question before its result, which is why
        ' the message indexes step by two.
        Using d As New Dialogs With {.Answer = DialogResult.Yes}, f As New frmNewPublisher
            f.Show()
            ' Name order puts Jones first.
            Assert.Equal("Bob", f.txtPubFirstName.Text)
            Assert.Equal("Apt 2", f.txtPubAddr2.Text)
            f.txtPubCity.Text = "Hilltown"
            f.cmdUpdate.PerformClick()
            Assert.Equal("Publisher Bob Jones was updated successfully.", d.Messages(0))
            Dim stored As clsPublisher.Publisher = New clsPublisher().setupPubStruc(bob)
            Assert.Equal("Hilltown", stored.publisherCity)
            Assert.Equal("Apt 2", stored.publisherAddr2)

            ' In name order Jones is 0, Smith 1 and Young 2, so 1 is Ann.
            f.Slider1.Value = 1
            Assert.Equal("Ann", f.txtPubFirstName.Text)
            f.cmdDelete.PerformClick()
            Assert.Equal("ERROR: Publisher cannot be deleted because he has a territory checked out!", d.Messages(2))
            Assert.Equal("Ann", New clsPublisher().setupPubStruc(ann).publisherFirstName)

            ' The last in name order: the form goes back to the first with no error box.
            f.Slider1.Value = 2
            f.cmdDelete.PerformClick()
            Assert.Equal("Publisher Zoe Young was deleted successfully.", d.Messages.Last())
            ' Five boxes so far: the update, the question and error for Ann, then the question and
            ' success for Zoe; no error box comes when the form falls back to the first publisher.
            Assert.Equal(5, d.Messages.Count)
            Assert.Equal(0, New clsPublisher().setupPubStruc(zoe).publisherId)
            Assert.Equal("Bob", f.txtPubFirstName.Text)

            f.cmdDelete.PerformClick()
            Assert.Equal("Publisher Bob Jones was deleted successfully.", d.Messages(6))
            Assert.Equal(0, New clsPublisher().setupPubStruc(bob).publisherId)

            ' With Bob deleted, Ann is the only publisher left.
            Assert.Equal("Ann", f.txtPubFirstName.Text)
            f.txtPubPhone.Text = "555-0101"
            f.Close()
            Assert.Equal("Would you like to save changes to the current publisher?", d.Messages(7))
        End Using
        ' The phone typed before closing is stored because the save question was answered Yes.
        Assert.Equal("555-0101", New clsPublisher().setupPubStruc(ann).publisherPhone)
    End Sub

    <Fact>
    Public Sub ARenameThatMovesAPublisherInNameOrderKeepsLaterSavesOnThatPublisher()
        fresh()
        newPublisher("Anna", "Berger")
        Dim carlos As Integer = newPublisher("Carlos", "Diaz")
        Dim eva As Integer = newPublisher("Eva", "Zimmer")
        openMode2 = "edit"
        Using d As New Dialogs, f As New frmNewPublisher
            f.Show()
            ' Position 2 is Eva Zimmer; renaming her Adler moves her to the front of name order,
            ' yet the id label must keep her id.
            f.Slider1.Value = 2
            f.txtPubLastName.Text = "Adler"
            f.cmdUpdate.PerformClick()
            Assert.Equal(CStr(eva), f.lblPubId.Text)
            f.txtPubCity.Text = "Hilltown"
            f.cmdUpdate.PerformClick()
            Assert.Equal({"Publisher Eva Adler was updated successfully.", "Publisher Eva Adler was updated successfully."}, d.Messages)
        End Using
        ' Carlos is checked to show that the second update did not land on whoever took Eva's old
        ' position.
        Assert.Equal("Diaz, Carlos", New clsPublisher().setupPubStruc(carlos).publisherFullName)
        Dim renamed As clsPublisher.Publisher = New clsPublisher().setupPubStruc(eva)
        Assert.Equal("Adler, Eva", renamed.publisherFullName)
        Assert.Equal("Hilltown", renamed.publisherCity)
    End Sub

End Class
