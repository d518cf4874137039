''' <summary>
''' Dialog that checks one territory out to one publisher. Its texts follow the global language
''' setting, and the designer texts are the Spanish ones.
''' </summary>
Public Class frmCheckOutTerr

    ''' <summary>
    ''' The date box is editable only while the override is ticked. Unticking puts today back so an
    ''' earlier pick is not kept.
    ''' </summary>
    Private Sub chkOvrChkDate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOvrChkDate.CheckedChanged
        If chkOvrChkDate.Checked = True Then
            DTcheckOutDate.Enabled = True
        Else
            DTcheckOutDate.Enabled = False
            DTcheckOutDate.Text = Today
        End If
    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The checks run in order and stop at the first failure: territory, then publisher, then a
    ''' date after today. The database call runs only when all three pass, and the form then closes
    ''' whether or not it succeeded.
    ''' </summary>
    Private Sub cmdCheckOut_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCheckOut.Click
        Dim result As String
        'Do basic error checking before actually sending information to the database for processing
        If cmbTerr.SelectedIndex = -1 Then
            Select Case language
                Case "English"
                    MsgBox("Please choose a territory.", MsgBoxStyle.Exclamation)
                Case "Spanish"
                    MsgBox("No ha escogido un territorio.", MsgBoxStyle.Exclamation)
                Case "German"
                    MsgBox("Bitte Gebiet auswählen.", MsgBoxStyle.Exclamation)
            End Select
        ElseIf cmbPublisher.SelectedIndex = -1 Then
            Select Case language
                Case "English"
                    MsgBox("Please choose a publisher.", MsgBoxStyle.Exclamation)
                Case "Spanish"
                    MsgBox("No ha escogido un publicador.", MsgBoxStyle.Exclamation)
                Case "German"
                    MsgBox("Bitte Verkündiger auswählen.", MsgBoxStyle.Exclamation)
            End Select
        ElseIf CDate(DTcheckOutDate.Text) > Today Then
            ' The short-format text carries no time of day, so today itself passes and only a
            ' later day is refused.
            Select Case language
                Case "English"
                    MsgBox("Date cannot be greater than today's date.", MsgBoxStyle.Exclamation)
                Case "Spanish"
                    MsgBox("La fecha no puede ser mas que la fecha de hoy.", MsgBoxStyle.Exclamation)
                Case "German"
                    MsgBox("Das Datum kann nicht in der zukunft liegen.", MsgBoxStyle.Exclamation)
            End Select
        Else
            ' Check-out territory and display the result
            result = checkOutTerritory()

            ' An empty result means success; any other text is the message to show.
            If result = "" Then
                Select Case language
                    Case "English"
                        MsgBox("Territory number " & cmbTerr.Text & " has been checked out to " & cmbPublisher.Text & ".", MsgBoxStyle.Information)
                    Case "Spanish"
                        MsgBox("Territorio numero " & cmbTerr.Text & " ha sido asignado a " & cmbPublisher.Text & ".", MsgBoxStyle.Information)
                    Case "German"
                        MsgBox("Gebiet Nummer " & cmbTerr.Text & " wurde an " & cmbPublisher.Text & " ausgegeben.", MsgBoxStyle.Information)
                End Select
            Else
                MsgBox(result, MsgBoxStyle.Exclamation)
            End If
            ' The form also closes after a failure, so a retry needs the dialog reopened.
            Me.Close()
        End If
    End Sub

    Private Sub frmCheckOutTerr_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        setLanguage()
        setupTerritories()
        setupPublishers()

        ' The box starts disabled, so the check-out date is today unless the override is used.
        DTcheckOutDate.Enabled = False
        DTcheckOutDate.Value = Today
    End Sub

    Private Sub setupTerritories()
        'Purpose:   This subroutine prepares the combobox by giving it a control source, value and by creating the data access object
        '           This subroutine does not require any input or output
        Dim data_set As DataSet
        Dim t As New clsTerritory

        Try
            ' Set territory data source for combobox
            data_set = t.getAllTerritories
            ' The members are set before DataSource so the list binds with them already in place.
            ' The territory number serves as both the shown text and the value.
            cmbTerr.DisplayMember = "terrNum"
            cmbTerr.ValueMember = "terrNum"
            cmbTerr.DataSource = data_set.Tables("Default")
        Catch
            MsgBox("ERROR: frmCheckOutTerr.setupTerritories: " & Err.Description, MsgBoxStyle.Critical)
        End Try

    End Sub

    Private Sub setupPublishers()
        'Purpose:   This subroutine prepares the combobox by giving it a control source, value and by creating the data access object
        '           This subroutine does not require any input or output
        Dim data_set As DataSet
        Dim p As New clsPublisher

        Try
            'Set publisher data source to the combobox
            data_set = p.getAllPublishers(False)
            ' The list shows the name but yields publisherId, which checkOutTerritory converts to
            ' Integer.
            cmbPublisher.DisplayMember = "fullname"
            cmbPublisher.ValueMember = "publisherId"
            cmbPublisher.DataSource = data_set.Tables("Default")
        Catch
            MsgBox("ERROR: frmCheckOutTerr.setupPublishers: " & Err.Description, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Function checkOutTerritory() As String
        'Purpose:   This function calls the check-out code within the clsTerritory class to check out the selected territory to the given publisher and checkout date. The territory
        '           must not be checked out already before checking it out again.
        '           This function does not require any input.
        '           This function returns a string containing any error that may have occurred (or an empty string if there were no errors) 

        Dim returnStr As String
        Dim t As New clsTerritory
        Dim p As New clsPublisher
        Dim terrNum As String
        Dim pubId As Integer
        Dim terr As clsTerritory.Territory

        Try
            ' Get territory number, publisher Id and checkout date
            terrNum = CType(cmbTerr.SelectedValue, String)
            pubId = CType(cmbPublisher.SelectedValue, Integer)
            ' Territory state is read at check-out time, not at load, so a check-out made since
            ' the form opened is still caught.
            terr = t.setupTerrStruc(terrNum)

            ' The pocket check comes first, so a pocket user gets that message even for a
            ' territory that is already out.
            If p.isPocketPublisher(pubId) = True Then
                Select Case language
                    Case "English"
                        returnStr = "Error: Publisher is a pocket pc user. This publisher can only check-out territories from the pocket pc. Please select another publisher or check-out this territory from the pocket pc."
                    Case "Spanish"
                        returnStr = "Error: Este publicador es un usuario de pocket pc. Este publicador solo puede check-out de el pocket pc. Por favor selecione otro publicador o use el pocket pc para hacer el check-out."
                    Case "German"
                        returnStr = "Fehler: Verkündiger ist ein Pocket-PC Benutzer. Gebiete können für diesen Verkündiger nur per Pocket-PC ausgegeben werden. Bitte einen anderen Verkündiger wählen, oder Gebiet vom Pocket-PC ausgeben."
                End Select
            ElseIf terr.CurrentPubId = 0 Then
                ' The code treats a CurrentPubId of 0 as free; any other id is named below as the
                ' current holder.
                ' Check-out territory
                If t.checkOutTerritory(terrNum, pubId, DTcheckOutDate.Value) Then
                    returnStr = ""
                Else
                    returnStr = "Error checking out Territory " & terrNum
                End If
            Else
                Select Case language
                    Case "English"
                        returnStr = "Territory " & terrNum & " is already checked out to publisher " & p.getPubNameByPublisherId(terr.CurrentPubId) & "."
                    Case "Spanish"
                        returnStr = "Territorio " & terrNum & " ya esta asignado al publicador " & p.getPubNameByPublisherId(terr.CurrentPubId) & "."
                    Case "German"
                        returnStr = "Gebiet " & terrNum & " ist bereits an Verkündiger " & p.getPubNameByPublisherId(terr.CurrentPubId) & " ausgegeben."
                End Select
            End If
            checkOutTerritory = returnStr

        Catch
            MsgBox("ERROR: frmCheckOutTerr.checkOutTerritory: " & Err.Description, MsgBoxStyle.Critical)
            ' The same text is returned so the caller also treats the attempt as failed.
            returnStr = "ERROR: frmCheckOutTerr.checkOutTerritory: " & Err.Description
            checkOutTerritory = returnStr
        End Try

    End Function

    ''' <summary>
    ''' An unknown language matches no case and leaves the designer's Spanish texts in place.
    ''' </summary>
    Private Sub setLanguage()
        'Purpose:   This subroutine set the language for the form
        '           This subroutine does not require any input
        '           This subroutine does not return any output
        '           This subroutine sets the form text, controls text and labels text to the appropriate language.
        '           The language variable is declared as a global variable.

        Select Case language
            Case "English"
                Me.Text = "Check-Out Territory"
                Frame1.Text = "Select territory and publisher"
                lblTerritory.Text = "Territory"
                lblPublisher.Text = "Publisher"
                cmdCheckOut.Text = "Check-Out"
                cmdCancel.Text = "Cancel"
                chkOvrChkDate.Text = "Override check-out date:"
            Case "Spanish"
                Me.Text = "Check-Out Territorio"
                Frame1.Text = "Selecione el territorio y el publicador"
                lblTerritory.Text = "Territorio"
                lblPublisher.Text = "Publicador"
                cmdCheckOut.Text = "Check-Out"
                cmdCancel.Text = "Cancelar"
                chkOvrChkDate.Text = "Cambiar fecha de check-out:"
            Case "German"
                Me.Text = "Gebiet ausgeben"
                Frame1.Text = "Wähle Gebiet und Verkündiger"
                lblTerritory.Text = "Gebiet"
                lblPublisher.Text = "Verkündiger"
                cmdCheckOut.Text = "Ausgeben"
                cmdCancel.Text = "Abbrechen"
                chkOvrChkDate.Text = "Ausgabedatum ändern:"
        End Select
    End Sub

End Class
