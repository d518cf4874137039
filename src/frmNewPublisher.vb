Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.ComponentModel
Public Class frmNewPublisher
	Inherits System.Windows.Forms.Form
    '//TerrOrg Project
    'Publisher class, CRUD operations for publisher

    Private publisherArray() As publisherType
    ''' <summary>
    ''' One entry per publisher row from getAllPublishers, in the same order. The slider position is
    ''' used directly as the index into publisherArray.
    ''' </summary>
    Private Structure publisherType
        ''' <summary>
        ''' Held as Short, so a stored publisherId above 32767 fails the implicit conversion in
        ''' setupSlider and ends up in its Catch.
        ''' </summary>
        Dim publisher_Id As Short
        Dim publisher_Name As String
    End Structure

    Private Sub cmdNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNew.Click
        '//VB6 Code Framework Guru 
        '//Name:     CmdNew_Click
        '//Purpose:  Runs whenever cmdNew is clicked
        '//Created:  05/04/2009
        '//Updated:  Sep 7 2009
        Try
            'validate publisher fields
            If validatePublisherFields = True Then 'Fields are all filled in create new publisher
                ' The form closes only once the publisher is created; otherwise what was typed stays.
                If createPublisher() Then Me.Close()
            End If
        Catch
            MsgBox("ERROR: frmNewPublisher.cmdNew_Click: " & Err.Description, MsgBoxStyle.Critical)
        End Try
    End Sub
    Private Sub cmdUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpdate.Click
        '//VB6 Code Framework Guru 
        '//Name:     cmdUpdate_Click
        '//Purpose:  Runs whenever cmdUpdate is clicked
        '//Created:  Sep 5 2009
        '//Updated:  Sep 7 2009
        Try
            Call updatePublisher(publisherArray(Slider1.Value).publisher_Id, False)
            ' Rebuilding after the save keeps publisher_Name in step with an edited first or last
            ' name.
            Call setupSlider()
        Catch
            MsgBox("ERROR: frmNewPublisher.cmdUpdate_Click: " & Err.Description, MsgBoxStyle.Critical)
        End Try
    End Sub
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        '//VB6 Code Framework Guru 
        '//Name:     cmdDelete_Click
        '//Purpose:  Runs whenever cmdDelete is clicked
        '//Created:  Sep 5 2009
        '//Updated:  Sep 7 2009
        Dim YesNo As Short
        Dim msgDelete As String
        Try
            ' Only "English", "Spanish" and "German" are matched here and in the other language
            ' switches.
            Select Case language
                Case "English"
                    msgDelete = "Are you SURE you want to DELETE publisher " & txtPubFirstName.Text & " " & txtPubLastName.Text & "?"
                Case "Spanish"
                    msgDelete = "Estas SEGURO que quieres ELIMINAR a el publicador " & txtPubFirstName.Text & " " & txtPubLastName.Text & "?"
                Case "German"
                    msgDelete = "Bist Du SICHER den Verkündiger " & txtPubFirstName.Text & " " & txtPubLastName.Text & " zu LÖSCHEN ?"
            End Select
            YesNo = MsgBox(msgDelete, MsgBoxStyle.YesNo)
            If YesNo = MsgBoxResult.Yes Then
                ' deletePublisher shows its messages using the text boxes, so it must run before
                ' clearFields empties them.
                Call deletePublisher(publisherArray(Slider1.Value).publisher_Id)
                ' This runs whether or not deletePublisher refused or succeeded, so the form
                ' always returns to the first publisher afterwards.
                Call clearFields()
                Call setupSlider()
                ' If this changes the value, ValueChanged already loads a publisher. The explicit
                ' displayPublisher call below covers the case where the value was already at
                ' Minimum and no event fires.
                Slider1.Value = Slider1.Minimum
                Call displayPublisher(publisherArray(Slider1.Value).publisher_Id)
            End If
        Catch
            MsgBox("ERROR: frmNewPublisher.cmdDelete_Click: " & Err.Description, MsgBoxStyle.Critical)
        End Try
    End Sub
    Private Sub frmNewPublisher_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '//VB6 Code Framework Guru 
        '//Name:     frmNewPublisher_Load
        '//Purpose:  Runs whenever frmNewPublisher is loaded
        '//Created:  05/04/2009
        '//Updated:  Sep 7 2009
        Try
            ' setLanguage must run before the mode toggles below, because it reads openMode2 to
            ' choose the window title. openMode2 therefore has to be set before the form loads.
            'Set up language
            setLanguage()
            'Toggle buttons depending on openmode
            If openMode2 = "create" Then
                cmdUpdate.Visible = False
                cmdNew.Visible = True
                cmdDelete.Visible = False
                Frame2.Visible = False
                lblPubId1.Visible = False
                lblPubId.Visible = False
            Else
                cmdUpdate.Visible = True
                cmdNew.Visible = False
                cmdDelete.Visible = True
                Frame2.Visible = True
                lblPubId1.Visible = True
                lblPubId.Visible = True
            End If
            'Clear fields and load info
            Select Case openMode2
                Case "create"
                    Call clearFields()
                ' In edit mode the array must be built by setupSlider before any
                ' publisherArray(Slider1.Value) lookup.
                Case "edit"
                    Call clearFields()
                    Call setupSlider()
                    Slider1.Value = Slider1.Minimum
                    ' The first display happens explicitly because setting Value to Minimum may
                    ' not raise ValueChanged.
                    Call displayPublisher(publisherArray(Slider1.Value).publisher_Id)
            End Select

        Catch
            MsgBox("ERROR: frmNewPublisher.frmNewPublisher_Load: " & Err.Description, MsgBoxStyle.Critical)
        End Try
    End Sub
    Private Sub frmNewPublisher_Closing(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        '//VB6 Code Framework Guru 
        '//Name:     frmNewPublisher_Closing
        '//Purpose:  Runs whenever frmNewPublisher is closing
        '//Created:  Sep 5 2009
        '//Updated:  Sep 7 2009
        Dim YesNo As Short
        Dim msgSaveBeforeClose As String
        Try
            ' Only edit mode prompts. In create mode, cmdNew_Click closes the form after creating,
            ' and no second question is asked.
            If openMode2 = "edit" Then
                Select Case language
                    Case "English"
                        msgSaveBeforeClose = "Would you like to save changes to the current publisher?"
                    Case "Spanish"
                        msgSaveBeforeClose = "Quisieras actualizar los cambios de este publicador?"
                    Case "German"
                        msgSaveBeforeClose = "Änderungen beim aktuellen Verkündiger speichern?"
                End Select
                YesNo = MsgBox(msgSaveBeforeClose, MsgBoxStyle.YesNo)
                ' Yes runs the same path as the Update button, including its success message and
                ' slider rebuild.
                If YesNo = MsgBoxResult.Yes Then
                    'define cmdUpdate object for "me"
                    Call cmdUpdate_Click(cmdUpdate, New System.EventArgs())
                End If
            End If
            ' The form closes whether the user answers Yes or No.
        Catch
            MsgBox("ERROR: frmNewPublisher.frmNewPublisher_Closing: " & Err.Description, MsgBoxStyle.Critical)
        End Try
    End Sub
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        '//VB6 Code Framework Guru 
        '//Name:     cmdCancel_Click
        '//Purpose:  Runs whenever cmdCancel is clicked
        '//Created:  Sep 5 2009
        '//Updated:  Sep 7 2009
        Me.Close()
    End Sub
    ''' <summary>
    ''' Names are checked first name, then last name, and only the first missing one is reported.
    ''' When a name is missing or an error is caught, nothing is returned, so the result is the
    ''' Boolean default False.
    ''' </summary>
    Private Function validatePublisherFields() As Boolean
        '//VB6 Code Framework Guru 
        '//Name:     validatePublisherFields
        '//Purpose:  Validation of fields
        '//Created:  Sep 5 2009
        '//Updated:  Sep 7 2009
        Try
            ' Select Case True takes the first Case whose expression is True.
            Select Case True
                Case txtPubFirstName.Text = ""
                    Select Case language
                        Case "English"
                            MsgBox("Please Enter Publisher First Name.", MsgBoxStyle.Exclamation)
                        Case "Spanish"
                            MsgBox("Por Favor Entre el Primer nombre de el publicador.", MsgBoxStyle.Exclamation)
                        Case "German"
                            MsgBox("Gültiges Vorname eingeben.", MsgBoxStyle.Exclamation)
                    End Select
                Case txtPubLastName.Text = ""
                    Select Case language
                        Case "English"
                            MsgBox("Please Enter Publisher Last Name.", MsgBoxStyle.Exclamation)
                        Case "Spanish"
                            MsgBox("Por Favor Entre el Apellido de el publicador.", MsgBoxStyle.Exclamation)
                        Case "German"
                            MsgBox("Gültiges Nachname eingeben.", MsgBoxStyle.Exclamation)
                    End Select
                Case Else 'OK
                    Return True
            End Select
        Catch
            MsgBox("ERROR: frmNewPublisher.validatePublisherFields: " & Err.Description, MsgBoxStyle.Critical)
        End Try
    End Function
    Private Function createPublisher() As Boolean
        '//VB6 Code Framework Guru 
        '//Name:     createPublisher
        '//Purpose:  Calls function to create a publisher
        '//Created:  Sep 5 2009
        '//Updated:  Sep 7 2009
        Dim objPublisher As New clsPublisher
        Try
            ' Field order must match the parameter order of clsPublisher.createPublisher.
            If objPublisher.createPublisher(txtPubFirstName.Text, txtPubLastName.Text, txtPubAddr1.Text, txtPubAddr2.Text, txtPubCity.Text, txtPubState.Text, txtPubZip.Text, txtPubPhone.Text, txtPubFax.Text, txtPubEmail.Text, txtPubComments.Text) = True Then
                createPublisher = True
                Select Case language
                    Case "English"
                        MsgBox("Publisher " & txtPubFirstName.Text & " " & txtPubLastName.Text & " was created successfully.", MsgBoxStyle.Information)
                    Case "Spanish"
                        MsgBox("Publicador " & txtPubFirstName.Text & " " & txtPubLastName.Text & " fue creado.", MsgBoxStyle.Information)
                    Case "German"
                        MsgBox("Verkündiger " & txtPubFirstName.Text & " " & txtPubLastName.Text & " wurde erfolgreich erstellt.", MsgBoxStyle.Information)
                End Select
            End If
        Catch
            MsgBox("ERROR: frmNewPublisher.createPublisher: " & Err.Description, MsgBoxStyle.Critical)
        End Try
    End Function
    Private Sub deletePublisher(ByRef publisherId As Integer)
        '//VB6 Code Framework Guru 
        '//Name:     deletePublisher
        '//Purpose:  Calls function to delete a publisher
        '//Created:  Sep 5 2009
        '//Updated:  Sep 7 2009
        Dim objTerritory As New clsTerritory
        Dim objPublisher As New clsPublisher
        Try
            'check if publisher has any territory checked-out
            If objTerritory.pubHasTerrCheckedOut(publisherId) = True Then
                Select Case language
                    Case "English"
                        MsgBox("ERROR: Publisher cannot be deleted because he has a territory checked out!", MsgBoxStyle.Information)
                    Case "Spanish"
                        MsgBox("ERROR: Publicador no puede ser eliminado porque tiene un territorio checked-out!", MsgBoxStyle.Information)
                    Case "German"
                        MsgBox("FEHLER: Verkündiger kann nicht gelöscht werden, da noch Gebiete an ihn ausgegeben sind!", MsgBoxStyle.Information)
                End Select
            Else
                ' The confirmation names the publisher from the text boxes, which still hold the
                ' deleted record at this point.
                If objPublisher.deletePublisher(publisherId) = True Then
                    Select Case language
                        Case "English"
                            MsgBox("Publisher " & txtPubFirstName.Text & " " & txtPubLastName.Text & " was deleted successfully.", MsgBoxStyle.Information)
                        Case "Spanish"
                            MsgBox("Publicador " & txtPubFirstName.Text & " " & txtPubLastName.Text & " fue eliminado.", MsgBoxStyle.Information)
                        Case "German"
                            MsgBox("Verkündiger " & txtPubFirstName.Text & " " & txtPubLastName.Text & " wurde erflogreich gelöscht.", MsgBoxStyle.Information)
                    End Select
                End If
            End If
        Catch
            MsgBox("ERROR: frmNewPublisher.deletePublisher: " & Err.Description, MsgBoxStyle.Critical)
        End Try
    End Sub
    Private Sub Slider1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Slider1.Enter
        '//VB6 Code Framework Guru 
        '//Name:     Slider1_Enter
        '//Purpose:  Runs when slider gets focus
        '//Created:  Sep 6 2009
        '//Updated:  Sep 7 2009
        Try
            'update publisher details
            If openMode2 = "edit" Then
                ' In edit mode, giving the slider focus saves the currently shown publisher before
                ' the user can move to another one. Silent mode keeps a message box from appearing
                ' on every focus change.
                If savedata = True Then
                    Call updatePublisher(publisherArray(Slider1.Value).publisher_Id, True)
                    ' The array is rebuilt so that a changed name shows up in the slider tooltip.
                    Call setupSlider()
                End If
            End If
        Catch
            MsgBox("ERROR: frmNewPublisher.Slider1_Enter: " & Err.Description, MsgBoxStyle.Critical)
        End Try
    End Sub
    Private Sub Slider1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Slider1.Scroll
        '//VB6 Code Framework Guru 
        '//Name:     Slider1_Scroll
        '//Purpose:  Runs when Slider1 is scrolled
        '//Created:  Sep 6 2009
        '//Updated:  Sep 7 2009
        Try
            'slider pointing at correct publisher
            Slider1.Text = publisherArray(Slider1.Value).publisher_Name
            ToolTip1.SetToolTip(Slider1, publisherArray(Slider1.Value).publisher_Name)
        Catch
            MsgBox("ERROR: frmNewPublisher.Slider1_Scroll: " & Err.Description, MsgBoxStyle.Critical)
        End Try
    End Sub
    Private Sub Slider1_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Slider1.ValueChanged
        '//VB6 Code Framework Guru 
        '//Name:     Slider1_ValueChanged
        '//Purpose:  Runs when slider value changes
        '//Created:  Sep 6 2009
        '//Updated:  Sep 7 2009
        Try
            'display selected publisher
            Call displayPublisher(publisherArray(Slider1.Value).publisher_Id)
        Catch
            MsgBox("ERROR: frmNewPublisher.Slider1_ValueChanged: " & Err.Description, MsgBoxStyle.Critical)
        End Try
    End Sub
    ''' <summary>
    ''' The slider range, publisherArray and the Update/Delete enabled state all depend on the
    ''' publisher count this returns.
    ''' </summary>
    Public Sub setupSlider()
        '//VB6 Code Framework Guru 
        '//Name:     setupSlider
        '//Purpose:  Populate Slider
        '//Created:  May 22 2009
        '//Updated:  Sep 7 2009
        Dim dsPublisher As DataSet
        Dim objPublisher As New clsPublisher
        Dim shownId As Integer
        Try
            If publisherArray IsNot Nothing Then shownId = publisherArray(Slider1.Value).publisher_Id
            dsPublisher = objPublisher.getAllPublishers(False)
            If dsPublisher.Tables("Default").Rows.Count > 0 Then
                ' ReDim without Preserve, so the array is rebuilt from scratch and matches the
                ' current row order.
                ReDim publisherArray(dsPublisher.Tables("Default").Rows.Count - 1)
            End If
            For i As Integer = 0 To dsPublisher.Tables("Default").Rows.Count - 1
                publisherArray(i).publisher_Id = dsPublisher.Tables("Default").Rows(i)("publisherId")
                publisherArray(i).publisher_Name = rn(dsPublisher.Tables("Default").Rows(i)("fullname"))
            Next i
            ' This branches on the last index, not the row count. For example, 5 rows give Maximum
            ' = 4, so positions 0..4 map to publisherArray(0..4). A result of 0 means exactly one
            ' publisher and -1 means none.
            Select Case dsPublisher.Tables("Default").Rows.Count - 1
                Case Is > 0
                    Slider1.Minimum = 0
                    Slider1.Maximum = dsPublisher.Tables("Default").Rows.Count - 1
                    ' Mono's TrackBar keeps a Value above the new Maximum; bring it within range.
                    If Slider1.Value > Slider1.Maximum Then Slider1.Value = Slider1.Maximum
                    ' After a rebuild the thumb moves to the shown publisher's place in the new order.
                    For i As Integer = 0 To Slider1.Maximum
                        If publisherArray(i).publisher_Id = shownId Then Slider1.Value = i
                    Next i
                    Slider1.Text = publisherArray(Slider1.Value).publisher_Name
                    ToolTip1.SetToolTip(Slider1, publisherArray(Slider1.Value).publisher_Name)
                Case 0
                    Slider1.Enabled = False
                Case -1
                    ' With no publishers there is nothing to update or delete, so those buttons
                    ' are disabled along with the slider.
                    Slider1.Enabled = False
                    cmdUpdate.Enabled = False
                    cmdDelete.Enabled = False
            End Select
        Catch
            MsgBox("ERROR: frmNewPublisher.setupSlider: " & Err.Description, MsgBoxStyle.Critical)
        End Try
    End Sub
    Public Sub clearFields()
        '//VB6 Code Framework Guru 
        '//Name:     clearFields
        '//Purpose:  Clear all fields
        '//Created:  05/04/2009
        '//Updated:  Sep 7 2009
        Try
            ' The ID label is cleared along with the inputs, so the edit-mode ID display is empty
            ' until a publisher is populated.
            lblPubId.Text = ""
            txtPubFirstName.Text = ""
            txtPubLastName.Text = ""
            txtPubAddr1.Text = ""
            txtPubAddr2.Text = ""
            txtPubCity.Text = ""
            txtPubState.Text = ""
            txtPubZip.Text = ""
            txtPubPhone.Text = ""
            txtPubFax.Text = ""
            txtPubEmail.Text = ""
            txtPubComments.Text = ""
        Catch
            MsgBox("ERROR: frmNewPublisher.clearFields: " & Err.Description, MsgBoxStyle.Critical)
        End Try
    End Sub
    ''' <summary>
    ''' This copies the record's fields into the text boxes and the ID label. The caller is
    ''' responsible for clearing beforehand.
    ''' </summary>
    Public Sub populatePubFields(ByVal stuPub As clsPublisher.Publisher)
        '//VB6 Code Framework Guru 
        '//Name:     populatePubFields()
        '//Purpose:  Used to display publisher in form
        '//Created:  May 22 2009
        '//Updated:  Sep 7 2009
        Try
            lblPubId.Text = stuPub.publisherId
            txtPubFirstName.Text = stuPub.publisherFirstName
            txtPubLastName.Text = stuPub.publisherLastName
            txtPubAddr1.Text = stuPub.publisherAddr1
            txtPubAddr2.Text = stuPub.publisherAddr2
            txtPubCity.Text = stuPub.publisherCity
            txtPubState.Text = stuPub.publisherState
            txtPubZip.Text = stuPub.publisherZip
            txtPubPhone.Text = stuPub.publisherPhone
            txtPubFax.Text = stuPub.publisherFax
            txtPubEmail.Text = stuPub.publisherEmail
            txtPubComments.Text = stuPub.publisherComments
        Catch
            MsgBox("ERROR: frmNewPublisher.populatePubFields: " & Err.Description, MsgBoxStyle.Critical)
        End Try
    End Sub
    Public Sub displayPublisher(ByRef publisherId As Integer)
        '//VB6 Code Framework Guru 
        '//Name:     displayPublisher.
        '//Purpose:  Used to display details of object.
        '//Created:  May 22 2009
        '//Updated:  Sep 7 2009
        Dim stuPub As clsPublisher.Publisher
        Try
            Dim objPublisher As New clsPublisher
            stuPub = objPublisher.setupPubStruc(publisherId)
            ' Clearing first leaves no trace of the previous publisher's values.
            Call clearFields()
            Call populatePubFields(stuPub)
        Catch
            MsgBox("ERROR: frmNewPublisher.displayPublisher: " & Err.Description, MsgBoxStyle.Critical)
        End Try
    End Sub
    ''' <summary>
    ''' Called with bSilentMode True from Slider1_Enter and False from the Update button.
    ''' </summary>
    Public Sub updatePublisher(ByRef publisherId As Integer, Optional ByVal bSilentMode As Boolean = False)
        '//VB6 Code Framework Guru 
        '//Name:     updatePublisher
        '//Purpose:  Sub to update a publisher
        '//Created:  Sep 5 2009
        '//Updated:  Sep 7 2009
        Dim objPublisher As New clsPublisher
        Try
            ' A False result from clsPublisher shows nothing. Success messages are suppressed only
            ' when bSilentMode is True.
            If objPublisher.updatePublisher(publisherId, txtPubFirstName.Text, txtPubLastName.Text, txtPubAddr1.Text, txtPubAddr2.Text, txtPubCity.Text, txtPubState.Text, txtPubZip.Text, txtPubPhone.Text, txtPubFax.Text, txtPubEmail.Text, txtPubComments.Text) = True Then
                If Not bSilentMode Then
                    Select Case language
                        Case "English"
                            MsgBox("Publisher " & txtPubFirstName.Text & " " & txtPubLastName.Text & " was updated successfully.", MsgBoxStyle.Information)
                        Case "Spanish"
                            MsgBox("Publicador " & txtPubFirstName.Text & " " & txtPubLastName.Text & " fue actualizado.", MsgBoxStyle.Information)
                        Case "German"
                            MsgBox("Verkündiger " & txtPubFirstName.Text & " " & txtPubLastName.Text & " wurde erfolgreich aktualisiert.", MsgBoxStyle.Information)
                    End Select
                End If
            End If
        Catch
            MsgBox("ERROR: frmNewPublisher.updatePublisher: " & Err.Description, MsgBoxStyle.Critical)
        End Try
    End Sub
    ''' <summary>
    ''' This overrides the Spanish and German captions set in the designer. Any other language value
    ''' leaves those designer captions as they are.
    ''' </summary>
    Private Sub setLanguage()
        '//VB6 Code Framework Guru 
        '//Name:     setLanguage
        '//Purpose:  Set the language for the form
        '//Created:  Oct 10 2009
        '//Updated:  Jan 16 2010
        Select Case language
            Case "English"
                If openMode2 = "create" Then
                    Me.Text = "Create New Publisher"
                Else
                    Me.Text = "Edit Publishers"
                End If
                frame1.Text = "Please enter the following"
                Frame2.Text = "Search for publisher"
                lblPubFirstName.Text = "First Name"
                lblPubLastName.Text = "Last Name"
                lblPubAddr1.Text = "Address"
                lblPubAddr2.Text = "Apt."
                lblPubCity.Text = "City"
                lblPubState.Text = "State"
                lblPubZip.Text = "Zip Code"
                lblPubPhone.Text = "Phone"
                lblPubFax.Text = "Fax"
                lblPubEmail.Text = "E-Mail"
                lblPubComments.Text = "Comments"
                lblPubId1.Text = "Publisher ID:"
                cmdNew.Text = "Create"
                cmdUpdate.Text = "Update"
                cmdDelete.Text = "Delete"
                cmdCancel.Text = "Cancel"
                ' In edit mode, setupSlider later replaces this hint with the current publisher's
                ' name.
                ToolTip1.SetToolTip(Slider1, "Click on slider to find a name")
            Case "Spanish"
                If openMode2 = "create" Then
                    Me.Text = "Nuevo Publicador"
                Else
                    Me.Text = "Editar Publicadores"
                End If
                frame1.Text = "Entre la siguiente informacion"
                Frame2.Text = "Buscar publicador"
                lblPubFirstName.Text = "Nombre"
                lblPubLastName.Text = "Apellido"
                lblPubAddr1.Text = "Dirección"
                lblPubAddr2.Text = "Apt."
                lblPubCity.Text = "Ciudad"
                lblPubState.Text = "Estado"
                lblPubZip.Text = "Código postal"
                lblPubPhone.Text = "Telefono"
                lblPubFax.Text = "Fax"
                lblPubEmail.Text = "E-Mail"
                lblPubComments.Text = "Comentarios"
                lblPubId1.Text = "Publicador ID:"
                cmdNew.Text = "Crear"
                cmdUpdate.Text = "Actualizar"
                cmdDelete.Text = "Eliminar"
                cmdCancel.Text = "Cancelar"
                ToolTip1.SetToolTip(Slider1, "Haga click en la flecha para buscar un nombre")
            Case "German"
                If openMode2 = "create" Then
                    Me.Text = "Neuen Verkündiger anlegen"
                Else
                    Me.Text = "Verkündiger bearbeiten"
                End If
                frame1.Text = "Bitte gib folgendes an"
                Frame2.Text = "Nach Verkündiger suchen"
                lblPubFirstName.Text = "Vorname"
                lblPubLastName.Text = "Nachname"
                lblPubAddr1.Text = "Adresse"
                lblPubAddr2.Text = "Apt."
                lblPubCity.Text = "Stadt"
                lblPubState.Text = "Bundesland"
                lblPubZip.Text = "Zip Code"
                lblPubPhone.Text = "Telefon"
                lblPubFax.Text = "Fax"
                lblPubEmail.Text = "E-Mail"
                lblPubComments.Text = "Kommentar"
                lblPubId1.Text = "Verkündiger ID:"
                cmdNew.Text = "Erstellen"
                cmdUpdate.Text = "Aktualisieren"
                cmdDelete.Text = "Löschen"
                cmdCancel.Text = "Abbrechen"
                ToolTip1.SetToolTip(Slider1, "Klick auf den Schieberegler um einen Namen zu finden")
        End Select
    End Sub
End Class
