Public Class frmPicture

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Me.Close()
    End Sub


    Private WithEvents pd As Printing.PrintDocument = New Printing.PrintDocument()
    Private pl As PrintPreviewDialog = New PrintPreviewDialog()

    Private Sub pd_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles pd.PrintPage
        ' the location 0,0 is the upper left corner of the
        ' margin rectangle so the bitmap fits on the page, just
        ' used the MarginBounds property of the PrintPageEventArgs
        ' class which represents the size of the page minus the margins
        Dim gu As GraphicsUnit = GraphicsUnit.Point
        ' b is a blank bitmap used only for the picture's bounds; the whole picture is stretched
        ' into MarginBounds without keeping its proportions.
        Dim b As Bitmap = New Bitmap(Me.imgTerr.Image.Width, Me.imgTerr.Image.Height)

        ' GetBounds writes the image's own unit back into gu, and arguments run left to right, so
        ' the last gu carries that unit rather than Point.
        e.Graphics.DrawImage(Me.imgTerr.Image, CType(e.MarginBounds, RectangleF), b.GetBounds(gu), gu)
        b.Dispose()
        e.HasMorePages = False
    End Sub


    ''' <summary>
    ''' Runs before each page, for Print and preview alike; a square picture prints portrait, an
    ''' 800x600 one landscape.
    ''' </summary>
    Private Sub pd_QueryPageSettings(ByVal sender As Object, ByVal e As System.Drawing.Printing.QueryPageSettingsEventArgs) Handles pd.QueryPageSettings
        'determine wether to print landscape or portrait
        If Me.imgTerr.Image.Height >= Me.imgTerr.Image.Width Then
            e.PageSettings.Landscape = False
        Else
            e.PageSettings.Landscape = True
        End If
    End Sub

    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        ' this prints the graphic; under Mono a preview leaves its own controller on pd, so the
        ' printer's is put back first
        If Me.imgTerr.Image Is Nothing Then Exit Sub
        Me.pd.PrintController = New Printing.StandardPrintController()
        Me.pd.Print()
    End Sub

    Private Sub cmdPrintPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintPreview.Click
        ' The preview renders through pd, so it raises the same QueryPageSettings and PrintPage
        ' handlers.
        If Me.imgTerr.Image Is Nothing Then Exit Sub
        pl.Document = Me.pd
        pl.ShowDialog()
    End Sub

    Private Function getTerrPicture() As String
        'this will be the full name of the picture file
        Dim terrPic As String = Nothing

        Dim terr As clsTerritory = New clsTerritory
        Dim terrData As clsTerritory.Territory = New clsTerritory.Territory
        Try

            'get the current settings for the territory
            terrData = terr.setupTerrStruc(Module1.openTerrName)

            'build our picture name
            terrPic = terrData.TerrImage

        Catch
            MsgBox("ERROR: frmPicture.getTerrPicture: " + Err.Description, MsgBoxStyle.Critical)
        End Try


        ' Returns Nothing when the lookup fails, after the error box.
        Return terrPic

    End Function

    Private Sub frmPicture_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            'translate on-screen properties to correct lanugage
            setLanguage()

            Dim currentPicName As String = Me.getTerrPicture()

            ' In Visual Basic Nothing equals "", so a failed lookup also takes the no-picture
            ' branch.
            If currentPicName <> "" Then
                ' Create the new bitmap

                Me.imgTerr.Image = System.Drawing.Bitmap.FromFile(currentPicName)

                Me.lnkPicName.Text = currentPicName


            Else
                ' Set Picture to nothing because no pic is currently selected
                Me.imgTerr.Image = Nothing

                'make link click to select text
                Select Case Module1.language
                    ' Any other language value leaves the designer text "None Selected".
                    Case "English"
                        lnkPicName.Text = "Click here to select picture"
                    Case "Spanish"
                        lnkPicName.Text = "Click aqui para selecionar foto"
                    Case "German"
                        lnkPicName.Text = "Bild auswählen"
                End Select

            End If

        Catch
            MsgBox("ERROR: frmPicture.frmPicture_Load: " + Err.Description, MsgBoxStyle.Critical)
        End Try
    End Sub

    Public Sub updateTerritoryPicture(ByRef strPicture As String)
        Dim terr As clsTerritory = New clsTerritory
        Try
            terr.updateTerritoryPicture(Module1.openTerrName, strPicture)
        Catch
            MsgBox("ERROR: frmPicture.updateTerritoryPicture: " + Err.Description, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub lnkPicName_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkPicName.LinkClicked
        Me.dlgChangePicture.ShowDialog()

        Dim strFileName As String = Me.dlgChangePicture.FileName

        ' Be sure we got a real file name
        If strFileName <> "" Then
            'store the file name with the territory
            Me.updateTerritoryPicture(strFileName)

            ' Cleared first so a file that fails to load leaves the box empty instead of the
            ' previous picture, which is let go of so that its file is free.
            If Me.imgTerr.Image IsNot Nothing Then Me.imgTerr.Image.Dispose()
            Me.imgTerr.Image = Nothing

            ' The path is already stored above; a failed load is skipped and the link still shows
            ' the new name.
            On Error Resume Next
            Me.imgTerr.Image = System.Drawing.Bitmap.FromFile(strFileName)

            ' We update the current images file name to the next photo's file name
            Me.lnkPicName.Text = strFileName

        End If
    End Sub

    Private Sub setLanguage()
        Select Case Module1.language
            ' Any other language value keeps the designer texts.
            Case "English"
                Me.Text = "Territory Picture"
                cmdPrint.Text = "Print"
                lblCurrentPic.Text = "Current Picture:"
                ToolTip1.SetToolTip(Me.lnkPicName, "Click here to change picture")
            Case "Spanish"
                Me.Text = "Foto de el territorio"
                cmdPrint.Text = "Imprimir"
                lblCurrentPic.Text = "Foto:"
                ToolTip1.SetToolTip(Me.lnkPicName, "Click aqui para cambiar la foto")
            Case "German"
                Me.Text = "Gebietskarte"
                cmdPrint.Text = "Drucken"
                lblCurrentPic.Text = "Aktuelles Bild:"
                ToolTip1.SetToolTip(Me.lnkPicName, "Bild ändern")
        End Select

    End Sub

End Class
