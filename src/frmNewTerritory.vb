''' <summary>
''' Provides one dialog both for creating a territory and for editing an existing one, choosing the
''' mode from TerritoryNumber: empty means create, anything else means edit. On load it sets
''' captions for the current language and, in edit mode, fills the fields through clsTerritory and
''' clsPublisher. The Create or Update button runs the matching validation and then passes the text
''' fields to clsTerritory to save. The form closes once validation passes, and for a new territory
''' only once creation also succeeds. When Open Territory is checked, the territory number is copied
''' to openTerrName just before closing.
''' </summary>
Public Class frmNewTerritory
    ''' <summary>
    ''' Territory number passed in through TerritoryNumber, which decides create or edit mode
    ''' throughout the form. If it is never set it stays Nothing, which VB string comparison treats
    ''' like an empty string, so the form opens in create mode.
    ''' </summary>
    Dim gloTerrNum As String
    ''' <summary>
    ''' Must be set before the form is shown, because Load reads it only once to pick the mode and
    ''' fill the fields.
    ''' </summary>
    Public Property TerritoryNumber() As String
        Get
            Return gloTerrNum
        End Get
        Set(ByVal value As String)
            gloTerrNum = value
        End Set
    End Property
    ''' <summary>
    ''' Path picked through cmdChoose. It stays Nothing until a picture is chosen and is what
    ''' createNewTerritory saves, while updates read the image text box instead.
    ''' </summary>
    Private terImage As String
    Private Sub frmNewTerritory_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' setLanguage runs first because it sets the button caption to Create, and
        ' loadTerritoryData then replaces it with Update. In the reverse order the Update caption
        ' would be lost.
        setLanguage()
        '----->> CHECK TO SEE NEW TERRITORY OR EDIT TERRITORY
        If gloTerrNum <> "" Then
            loadTerritoryData()
        End If
        '<<------
    End Sub
    ''' <summary>
    ''' Closes without saving, since nothing in the form writes data until Create or Update runs.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub
    Private Sub loadTerritoryData()
        Dim clsTerr As New clsTerritory
        Dim clsPub As New clsPublisher
        Try
            Dim thisTerr As clsTerritory.Territory
            ' Reads the stored territory for this number; any failure from here on jumps to the
            ' Catch below.
            thisTerr = clsTerr.setupTerrStruc(gloTerrNum)

            txtTerrNum.Text = gloTerrNum
            txtTerrName.Text = thisTerr.TerrName
            txtTerrLocation.Text = thisTerr.TerrLocation
            txtTerrComments.Text = thisTerr.TerrComments
            txtTerrCensusDate.Text = thisTerr.LastCensusDate
            ' A publisher id of 0 means none is assigned, so the box is left blank instead of
            ' being looked up. For example, PreviousPubId 0 and CurrentPubId 7 give a blank
            ' previous publisher and the name found for id 7.
            If thisTerr.PreviousPubId = 0 Then
                txtPreviousPub.Text = ""
            Else
                txtPreviousPub.Text = clsPub.getPubNameByPublisherId(thisTerr.PreviousPubId)
            End If
            If thisTerr.CurrentPubId = 0 Then
                txtCurrentPub.Text = ""
            Else
                txtCurrentPub.Text = clsPub.getPubNameByPublisherId(thisTerr.CurrentPubId)
            End If
            ' Filling this box matters for saving: updateTerritory sends its text, so the stored
            ' picture is kept unless a new one is chosen.
            txtTerritoryImage.Text = thisTerr.TerrImage

            ' The number identifies the record being edited, so it is locked, and the publisher
            ' boxes only show names looked up from ids.
            txtTerrNum.ReadOnly = True
            txtPreviousPub.ReadOnly = True
            txtCurrentPub.ReadOnly = True
            ' Open Territory starts unchecked in edit mode, so openTerrName is not set unless the
            ' user ticks it.
            chkOpen.Checked = False
            cmdCreate.Text = "Update"

        Catch
            ' Any failure while loading is reported, and the form stays open with whatever
            ' fields were filled so far; Update is off, so they cannot overwrite the territory.
            MsgBox("ERROR: frmNewTerritory.loadTerritoryData: " & Err.Description, MsgBoxStyle.Critical)
            cmdCreate.Enabled = False
        End Try
    End Sub
    Private Sub cmdChoose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdChoose.Click
        '----->> OPEN DIALOG BOX
        If dlgOpenImage.ShowDialog() <> DialogResult.OK Then Exit Sub
        txtTerritoryImage.Text = dlgOpenImage.FileName
        terImage = dlgOpenImage.FileName
        '<<------
    End Sub
    Private Sub cmdCreate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCreate.Click
        '----->> CHECK TO SEE IF WE NEED TO CREATE OR UPDATE THE TERRITORY
        If gloTerrNum <> "" Then
            If validateInfoEdit() = True Then
                updateTerritory()
                ' openTerrName is set after updateTerritory whatever its result, because
                ' updateTerritory returns nothing.
                If chkOpen.CheckState = CheckState.Checked Then
                    openTerrName = txtTerrNum.Text
                End If
                ' Reached only when validation passes. The form closes even if the save failed,
                ' because those errors are caught and shown inside updateTerritory.
                Me.Close()
            End If
        Else
            ' AndAlso keeps createNewTerritory from running when validation fails, and the form
            ' closes only if both calls return True.
            If validateInfo() = True AndAlso createNewTerritory() Then
                If chkOpen.CheckState = CheckState.Checked Then
                    openTerrName = txtTerrNum.Text
                End If
                Me.Close()
            End If
        End If
        '<<------
    End Sub
    ''' <summary>
    ''' Runs the checks in a fixed order and reports only the first problem: a blank or space-only
    ''' number, then a census date that is filled in but not a date, then a number already in use.
    ''' For example, a blank number with the date "abc" shows only the number message. A blank
    ''' census date passes. For a language value other than the three handled, no message appears,
    ''' but the result is still False.
    ''' </summary>
    Private Function validateInfo() As Boolean
        Dim returnValue As Boolean = False
        If Trim(txtTerrNum.Text) = "" Then
            Select Case language
                Case "English"
                    MsgBox("Please enter a valid territory number.", MsgBoxStyle.Exclamation)
                Case "Spanish"
                    MsgBox("Favor de entrar un numero de territorio valido.", MsgBoxStyle.Exclamation)
                Case "German"
                    MsgBox("Gültige Gebietnummer eingeben.", MsgBoxStyle.Exclamation)
            End Select
        ElseIf Trim(txtTerrCensusDate.Text) <> "" AndAlso IsDate(txtTerrCensusDate.Text) = False Then
            Select Case language
                Case "English"
                    MsgBox("Please enter a valid Census Date.", MsgBoxStyle.Exclamation)
                Case "Spanish"
                    MsgBox("Favor de entrar una Fecha del ultimo censo valida.", MsgBoxStyle.Exclamation)
                Case "German"
                    MsgBox("Gültiges Statistikdatum eingeben.", MsgBoxStyle.Exclamation)
            End Select
        ElseIf terrExists() = True Then
            Select Case language
                Case "English"
                    MsgBox("This territory number already exists." & Err.Description, MsgBoxStyle.Exclamation)
                Case "Spanish"
                    MsgBox("Este numero del territorio ya existe." & Err.Description, MsgBoxStyle.Exclamation)
                Case "German"
                    MsgBox("Diese Gebietsnummer existiert bereits." & Err.Description, MsgBoxStyle.Exclamation)
            End Select
        Else
            returnValue = True
        End If
        Return returnValue
    End Function
    ''' <summary>
    ''' Uses the same census-date rule as validateInfo: a blank date is allowed, and anything else
    ''' must pass IsDate.
    ''' </summary>
    Private Function validateInfoEdit() As Boolean
        Dim returnValue As Boolean = False
        If Trim(txtTerrCensusDate.Text) <> "" AndAlso IsDate(txtTerrCensusDate.Text) = False Then
            Select Case language
                Case "English"
                    MsgBox("Please enter a valid Census Date.", MsgBoxStyle.Exclamation)
                Case "Spanish"
                    MsgBox("Favor de entrar una Fecha del ultimo censo valida.", MsgBoxStyle.Exclamation)
                Case "German"
                    MsgBox("Gültiges Statistikdatum eingeben.", MsgBoxStyle.Exclamation)
            End Select
        Else
            returnValue = True
        End If
        Return returnValue
    End Function
    ''' <summary>
    ''' Passes the number untrimmed to clsTerritory, while validateInfo tests for blankness on the
    ''' trimmed text.
    ''' </summary>
    Private Function terrExists() As Boolean
        Dim clsTerr As New clsTerritory
        If clsTerr.terrExists(txtTerrNum.Text) = True Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' The result is never set on failure or on an exception, so it keeps the Boolean default of
    ''' False and the form stays open.
    ''' </summary>
    Private Function createNewTerritory() As Boolean
        Dim clsTerr As New clsTerritory
        Try
            If clsTerr.createTerritory(txtTerrNum.Text, txtTerrName.Text, txtTerrLocation.Text, txtTerrComments.Text, txtTerrCensusDate.Text, terImage) = True Then
                ' Only a created territory returns True; a False result shows no message and the
                ' form stays open.
                createNewTerritory = True
                Select Case language
                    Case "English"
                        MsgBox("Territory " & txtTerrNum.Text & " was created successfully.", MsgBoxStyle.Information)
                    Case "Spanish"
                        MsgBox("Territorio " & txtTerrNum.Text & " fue creado.", MsgBoxStyle.Information)
                    Case "German"
                        MsgBox("Gebiet " & txtTerrNum.Text & " wurde erfolgreich erstellt.", MsgBoxStyle.Information)
                End Select
            End If
        Catch
            MsgBox("ERROR: frmNewTerritory.createNewTerritory: " & Err.Description, MsgBoxStyle.Critical)
        End Try
    End Function
    ''' <summary>
    ''' Shows a message only when clsTerritory reports success or throws. A False result shows
    ''' nothing, and the caller gets no result either way.
    ''' </summary>
    Private Sub updateTerritory()
        Dim clsTerr As New clsTerritory
        Try
            If clsTerr.updateTerritory(txtTerrNum.Text, txtTerrName.Text, txtTerrLocation.Text, txtTerrComments.Text, txtTerrCensusDate.Text, txtTerritoryImage.Text) = True Then
                Select Case language
                    Case "English"
                        MsgBox("Territory " & txtTerrNum.Text & " was updated successfully.", MsgBoxStyle.Information)
                    Case "Spanish"
                        MsgBox("Territorio " & txtTerrNum.Text & " fue actualizado.", MsgBoxStyle.Information)
                    Case "German"
                        MsgBox("Gebiet " & txtTerrNum.Text & " wurde erfolgreich aktualisiert.", MsgBoxStyle.Information)
                End Select
            End If
        Catch
            MsgBox("ERROR: frmNewTerritory.updateTerritory: " & Err.Description, MsgBoxStyle.Critical)
        End Try
    End Sub
    ''' <summary>
    ''' Sets the window title from the mode and every caption from the language value. Any other
    ''' value leaves the captions set at design time.
    ''' </summary>
    Private Sub setLanguage()
        Select Case language
            Case "English"
                If gloTerrNum <> "" Then
                    Text = "Update Territory"
                Else
                    Text = "Create New Territory"
                End If
                frame1.Text = "Please enter the following"
                lblTerrNum.Text = "Territory Number"
                lblOpenTerr.Text = "Open Territory"
                lblTerrName.Text = "Territory Name"
                lblLocation.Text = "Location"
                lblComments.Text = "Territory Comments"
                lblCensus.Text = "Last Census Date"
                lblPrevPub.Text = "Previous Publisher in charge"
                lblCurrPub.Text = "Current Publisher in charge"
                lblTerrPic.Text = "Territory Picture"
                cmdChoose.Text = "Select Picture"
                cmdCreate.Text = "Create"
                cmdCancel.Text = "Cancel"
            Case "Spanish"
                If gloTerrNum <> "" Then
                    Text = "Actualizar territorio"
                Else
                    Text = "Crear un territorio nuevo"
                End If
                frame1.Text = "Entre la siguiente informacion"
                lblTerrNum.Text = "Numero del territorio"
                lblOpenTerr.Text = "Abrir Territorio"
                lblTerrName.Text = "Nombre del territorio"
                lblLocation.Text = "Localidad"
                lblComments.Text = "Comentarios del territorio"
                lblCensus.Text = "Fecha del ultimo censo"
                lblPrevPub.Text = "Publicador anterior en cargo"
                lblCurrPub.Text = "Publicador ahora en cargo"
                lblTerrPic.Text = "Foto del territorio"
                cmdChoose.Text = "Escojer una foto"
                cmdCreate.Text = "Crear"
                cmdCancel.Text = "Cancelar"
            Case "German"
                If gloTerrNum <> "" Then
                    Text = "Gebiet aktualisieren"
                Else
                    Text = "Neues Gebiet erstellen"
                End If
                frame1.Text = "Gib bitte folgendes an"
                lblTerrNum.Text = "Gebietnummer"
                lblOpenTerr.Text = "Gebiet öffnen"
                lblTerrName.Text = "Gebietname"
                lblLocation.Text = "Ort"
                lblComments.Text = "Kommentar"
                lblCensus.Text = "Letztes Bearbeitungsdatum"
                lblPrevPub.Text = "Letzte Augabe an"
                lblCurrPub.Text = "Aktuell ausgegeben an"
                lblTerrPic.Text = "Gebietskarte"
                cmdChoose.Text = "Bild wählen"
                cmdCreate.Text = "Erstellen"
                cmdCancel.Text = "Abbrechen"
        End Select
    End Sub
End Class
