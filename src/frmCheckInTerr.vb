' Lets the user return a checked-out territory by picking it from a list and, optionally,
' overriding the check-in date, which otherwise stays at today. On load the form sets its captions
' for the selected language, binds the territory list and locks the date picker. The check-in
' click validates the selection and the date, then calls checkInTerritory, which returns an empty
' string on success or a message explaining why the territory was not checked in. Every message is
' chosen by the language setting. The form closes after any attempt that passes validation,
' whether or not the check-in succeeded.
Option Strict Off
Option Explicit On

Public Class frmCheckInTerr

    Private Sub chkOvrChkDate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOvrChkDate.CheckedChanged

        If chkOvrChkDate.Checked = True Then

            DTcheckInDate.Enabled = True
        Else

            DTcheckInDate.Enabled = False
            ' Unchecking the override puts the date back to today, so a date picked earlier is not
            ' kept once the override is turned off.
            DTcheckInDate.Text = Today
        End If

    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click

        Me.Close()

    End Sub

    Private Sub cmdCheckIn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCheckIn.Click
        Dim returnMsg As String

        '-- There is not a territory selected
        If cmbTerr.SelectedIndex = -1 Then
            ' If the language matches none of the three cases, no message appears, but the handler
            ' still exits.
            Select Case language
                Case "English"
                    MsgBox("Please choose a territory.", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly)
                Case "Spanish"
                    MsgBox("No ha escogido un territorio.", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly)
                Case "German"
                    MsgBox("Bitte Gebiet auswählen.", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly)
            End Select
            Exit Sub
        End If

        '-- The date is in the future
        If DTcheckInDate.Text > Today Then
            Select Case language
                Case "English"
                    MsgBox("Date cannot be greater than today's date.", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly)
                Case "Spanish"
                    MsgBox("La fecha no puede ser mas que la fecha de hoy.", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly)
                Case "German"
                    MsgBox("Datum kann nicht in der Zukunft liegen.", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly)
            End Select
            Exit Sub
        End If

        ' A non-empty return holds a reason the check-in did not happen, or an error text.
        returnMsg = checkInTerritory()
        '-- The checkInTerritory return will be empty if everything went ok
        If returnMsg = "" Then
            Select Case language
                Case "English"
                    MsgBox("Territory number " & cmbTerr.Text & " has been checked in.", MsgBoxStyle.Information + MsgBoxStyle.OKOnly)
                Case "Spanish"
                    MsgBox("Territorio numero " & cmbTerr.Text & " ha sido entregado.", MsgBoxStyle.Information + MsgBoxStyle.OKOnly)
                Case "German"
                    MsgBox("Gebiet Nummer " & cmbTerr.Text & " wurde eingebucht.", MsgBoxStyle.Information + MsgBoxStyle.OKOnly)
            End Select
        Else
            ' The returned text is already localized, or it is an error text, so it is shown as it
            ' is.
            MsgBox(returnMsg, MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly)
        End If

        ' The form closes after success or failure alike, so a rejected check-in has to be retried
        ' by opening the form again.
        Me.Close()

    End Sub

    Private Sub frmCheckInTerr_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' Captions are set before the list is bound, and the date picker is disabled last, so it
        ' starts at today until the override is checked.
        setLanguage()

        setupTerritories()

        DTcheckInDate.Enabled = False
        DTcheckInDate.Text = Today

    End Sub

    Private Sub setupTerritories()
        Dim terrs As DataSet
        Dim terrObj As New clsTerritory

        Try
            terrs = terrObj.getAllTerritories()

            ' Both members are set before DataSource so the list binds to terrNum as soon as the
            ' table is attached, and SelectedValue then returns the territory number.
            cmbTerr.DisplayMember = "terrNum"
            cmbTerr.ValueMember = "terrNum"
            cmbTerr.DataSource = terrs.Tables("Default")

        Catch
            ' If loading fails, the list stays empty, so the check-in click stops at the
            ' no-territory message.
            MsgBox("ERROR: frmCheckInTerr.setupTerritories: " & Err.Description, MsgBoxStyle.Critical)
        End Try

    End Sub

    Private Function checkInTerritory() As String
        Dim retStr As String
        Dim terrObj As New clsTerritory
        Dim pubObj As New clsPublisher
        Dim terr As clsTerritory.Territory
        Dim terrNum As String
        Dim checkOutDate, checkInDateP As Date

        Try

            terrNum = CStr(cmbTerr.SelectedValue)
            ' Loads the territory's current holder and check-out date, which the checks below rely
            ' on.
            terr = terrObj.setupTerrStruc(terrNum)

            '-- Check to see if the territory is checked out to a pocket pc
            '-- users. If so display warning message in return string.
            If pubObj.isPocketPublisher(terr.CurrentPubId) = True Then
                ' Territories held by a pocket pc user are refused here and never reach the data
                ' call.
                Select Case language
                    Case "English"
                        retStr = "Territory is checked-out to a pocket pc user. Territory must be checked-in from the pocket pc."
                    Case "Spanish"
                        retStr = "Territorio esta asignado a un usuario de pocket pc. Check-in tiene que ser de el pocket pc."
                    Case "German"
                        retStr = "Gebiet wurde an einen Pocket-PC Benutzer ausgegeben. Gebiet muss vom Pocket-PC eingebucht werden."
                End Select


            Else
                ' A holder id of zero or less is treated as not checked out.
                If terr.CurrentPubId > 0 Then

                    ' The comparison below uses <=, so checking in on the check-out day itself is
                    ' accepted, while a check-in date one day before the check-out date is
                    ' rejected with the localized message.
                    checkOutDate = terr.CurrentPubCoDate
                    ' Uses the picker's Value rather than its Text, so the date is handled as a
                    ' Date and not as a string.
                    checkInDateP = DTcheckInDate.Value

                    '-- Do not check in if the check in date is earlier than the check out date
                    If checkOutDate <= checkInDateP Then

                        ' The data call reports only success or failure, so a failure gets a
                        ' generic, non-localized message that includes the territory number.
                        If terrObj.checkInTerritory(terrNum, checkInDateP) = True Then
                            retStr = ""
                        Else
                            retStr = "Error checking in Territory " & terrNum
                        End If

                    Else
                        Select Case language
                            Case "English"
                                retStr = "Territory " & terrNum & " was checked-out on " & checkOutDate & _
                                    ". Territory check-in date must be greater than or equal to check-out date. Please try again."
                            Case "Spanish"
                                retStr = "Territorio " & terrNum & " fue asignado en " & checkOutDate & _
                                    ". La fecha de check-in tiene que ser mas o igual que la fecha de check-out. Por favor intentar de nuevo."
                            Case "German"
                                retStr = "Gebiet " & terrNum & " wurde am " & checkOutDate & _
                                    " ausgegeben. Einbuchungsdatum muss älter oder gleich dem Ausgabedatum sein. Bitte erneut versuchen."
                        End Select
                    End If
                Else
                    Select Case language
                        Case "English"
                            retStr = "Territory " & terrNum & " is not checked-out."
                        Case "Spanish"
                            retStr = "Territorio " & terrNum & " no esta asignado."
                        Case "German"
                            retStr = "Gebiet " & terrNum & " ist nicht ausgegeben."
                    End Select

                End If
            End If

            checkInTerritory = retStr

        Catch
            ' On an exception the error is shown here and also returned, so the caller shows it a
            ' second time before the form closes.
            MsgBox("ERROR: frmCheckInTerr.checkInTerritory: " & Err.Description, MsgBoxStyle.Critical)
            retStr = "ERROR: frmCheckInTerr.checkInTerritory: " & Err.Description
            checkInTerritory = retStr
        End Try

    End Function

    '-- Set the language of all the text messages
    Private Sub setLanguage()

        ' Any language other than these three leaves the captions as they were set in the
        ' designer.
        Select Case language
            Case "English"
                Me.Text = "Check-In Territory"
                Frame1.Text = "Select territory"
                lblTerritory.Text = "Territory"
                cmdCheckIn.Text = "Check-In"
                cmdCancel.Text = "Cancel"
                chkOvrChkDate.Text = "Override check-in date:"

            Case "Spanish"
                Me.Text = "Check-In Territorio"
                Frame1.Text = "Selecione el territorio"
                lblTerritory.Text = "Territorio"
                cmdCheckIn.Text = "Check-In"
                cmdCancel.Text = "Cancelar"
                chkOvrChkDate.Text = "Cambiar fecha de check-in:"

            Case "German"
                Me.Text = "Gebietrückgabe"
                Frame1.Text = "Gebiet auswählen"
                lblTerritory.Text = "Gebiet"
                cmdCheckIn.Text = "Einbuchen"
                cmdCancel.Text = "Abbrechen"
                chkOvrChkDate.Text = "Rückgabedateum ändern:"

        End Select

    End Sub

End Class
