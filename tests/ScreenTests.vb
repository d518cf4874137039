Imports System.Linq

Public Class ScreenTests

    <Fact>
    Public Sub HistoryListsHistoryTxt()
        fresh()
        Using f As New frmHistory
            f.Show()
            ' The list must match history.txt beside the program, line for line.
            Assert.Equal(IO.File.ReadAllLines(IO.Path.Combine(Application.StartupPath, "history.txt")), f.lstHistory.Items.Cast(Of String).ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub PasswordOkAndCancelOnlyCloseIt()
        For Each button As String In {"cmdOk", "cmdCancel"}
            Using f As New frmPassword
                f.Show()
                f.txtPassword.Text = "secret"
                ' Controls(button) finds the button by name among the form's direct children.
                CType(f.Controls(button), Button).PerformClick()
                Assert.False(f.Visible)
            End Using
        Next
    End Sub

    <Theory>
    <InlineData("English", "Check-Out Territory")>
    <InlineData("Spanish", "Check-Out Territorio")>
    <InlineData("German", "Gebiet ausgeben")>
    Public Sub EveryScreenOpensFromTheMainWindowInEachLanguage(ByVal lang As String, ByVal checkOutTitle As String)
        ' The language is set before the main window opens the database.
        fresh(lang)
        newPublisher("Ann", "Smith")
        newTerritory("1")
        Dim opened As New List(Of String)
        ' Each modal form a menu opens is recorded as name and title and closed at once, so every
        ' PerformClick returns.
        Using d As New Dialogs(Sub(f)
                                   opened.Add(f.Name & ":" & f.Text)
                                   f.Close()
                               End Sub), m As New frmMain
            m.Show()
            ' With no territory open, Picture and Print only say so.
            m.mnuPicture.PerformClick()
            m.mnuPrintTerr.PerformClick()
            ' Both boxes are the notices that no territory is open.
            Assert.Equal(2, d.Messages.Count)
            Assert.Empty(opened)
            openTerrName = "1"
            For Each item As ToolStripMenuItem In {m.mnuNewTerr, m.mnuOpenTerr, m.mnuPicture, m.mnuPrintTerr, m.mnuCheckOut, m.mnuCheckIn,
                                                  m.mnuNewPub, m.mnuEditPub, m.mnuReports, m.mnuTransfer, m.mnuHistory, m.mnuPassword}
                item.PerformClick()
            Next
            ' Leaving Edit Publishers asks whether to save; nothing else says anything.
            Assert.Equal(3, d.Messages.Count)
            ' frmNewPublisher appears twice because New Publisher and Edit Publishers both open
            ' it.
            Assert.Equal({"frmNewTerritory", "frmOpenTerritory", "frmPicture", "frmPrintTerritory", "frmCheckOutTerr", "frmCheckInTerr",
                          "frmNewPublisher", "frmNewPublisher", "frmReports", "frmTransfer", "frmHistory", "frmPassword"},
                         opened.Select(Function(s) s.Split(":"c)(0)).ToArray())
            Assert.Contains("frmCheckOutTerr:" & checkOutTitle, opened)
            ' Exit hides the main window.
            m.mnuExit.PerformClick()
            Assert.False(m.Visible)
        End Using
    End Sub

End Class
