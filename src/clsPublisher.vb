' Keeps the Publishers table: it loads one publisher into a Publisher structure, lists, creates,
' updates and deletes publishers, links a publisher to a mobile device id, and adds the
' mobileDeviceId column when the table lacks it. Each database method opens cn, runs one
' statement, closes cn and re-raises any failure as error 999. Methods that build on others, such
' as createPublisher, deletePublisher and setPublisherMobileDeviceId, call them while cn is
' closed, because those callees open and close cn themselves. Device assignment asks
' clsTerritory.pubHasTerrCheckedOut about both the device's current publisher and the target
' publisher, and changes nothing while either has a territory checked out.
Imports System.Data
Imports System.Data.OleDb

Public Class clsPublisher
    ''' <summary>
    ''' A flat copy of one Publishers row plus publisherFullName, which setupPubStruc builds as last
    ''' name, comma, first name, e.g. "B, A" for first name A and last name B.
    ''' </summary>
    Public Structure Publisher
        Dim publisherId As Integer
        Dim publisherFirstName As String
        Dim publisherLastName As String
        Dim publisherAddr1 As String
        Dim publisherAddr2 As String
        Dim publisherCity As String
        Dim publisherState As String
        Dim publisherZip As String
        Dim publisherPhone As String
        Dim publisherFax As String
        Dim publisherEmail As String
        Dim publisherComments As String
        Dim mobileDeviceId As String
        Dim publisherFullName As String
    End Structure

    ''' <summary>
    ''' Looks the publisher up by id and copies the first matching row; with no match the returned
    ''' structure keeps its defaults, publisherId 0 and every string Nothing.
    ''' </summary>
    Public Function setupPubStruc(ByVal publisherId As Integer) As Publisher
        Try
            Dim pub As New Publisher
            cn.Open()
            Dim q As String = "select * from Publishers where publisherId = ?"
            Dim da As New OleDbDataAdapter(q, cn)
            da.SelectCommand.Parameters.AddWithValue("?", publisherId)
            Dim ds As New DataSet
            da.Fill(ds, "Default")
            If ds.Tables("Default").Rows.Count > 0 Then
                ' publisherId is copied as it stands, while each text field passes through rn.
                pub.publisherId = ds.Tables("Default").Rows(0)("publisherId")
                pub.publisherFirstName = rn(ds.Tables("Default").Rows(0)("publisherFirstName"))
                pub.publisherLastName = rn(ds.Tables("Default").Rows(0)("publisherLastName"))
                pub.publisherAddr1 = rn(ds.Tables("Default").Rows(0)("publisherAddr1"))
                pub.publisherAddr2 = rn(ds.Tables("Default").Rows(0)("publisherAddr2"))
                pub.publisherCity = rn(ds.Tables("Default").Rows(0)("publisherCity"))
                pub.publisherState = rn(ds.Tables("Default").Rows(0)("publisherState"))
                pub.publisherZip = rn(ds.Tables("Default").Rows(0)("publisherZip"))
                pub.publisherPhone = rn(ds.Tables("Default").Rows(0)("publisherPhone"))
                pub.publisherFax = rn(ds.Tables("Default").Rows(0)("publisherFax"))
                pub.publisherEmail = rn(ds.Tables("Default").Rows(0)("publisherEmail"))
                pub.publisherComments = rn(ds.Tables("Default").Rows(0)("publisherComments"))
                pub.mobileDeviceId = rn(ds.Tables("Default").Rows(0)("mobileDeviceId"))
                pub.publisherFullName = pub.publisherLastName & ", " & pub.publisherFirstName
            End If
            cn.Close()
            ' Assigned after cn.Close, so a result is set only when the whole read succeeded.
            setupPubStruc = pub
        Catch
            Err.Raise(999, , Err.Description)
        Finally
            cn.Close()
        End Try
    End Function
    ''' <summary>
    ''' With bOnlyTableFields False the query adds a computed fullname column in last-name-first
    ''' form; True returns only the table's own columns. Both sort by last name, then first name.
    ''' </summary>
    Public Function getAllPublishers(Optional ByVal bOnlyTableFields As Boolean = False) As DataSet
        Try
            cn.Open()
            Dim q As String
            If bOnlyTableFields Then
                q = "select * from Publishers order by publisherLastName, publisherFirstName"
            Else
                q = "select *, publisherLastName + ', ' + publisherFirstName as fullname from Publishers order by publisherLastName, publisherFirstName"
            End If

            Dim da As New OleDbDataAdapter(q, cn)
            Dim ds As New DataSet
            da.Fill(ds, "Default")
            getAllPublishers = ds
            cn.Close()
        Catch
            Err.Raise(999, , Err.Description)
        Finally
            cn.Close()
        End Try
    End Function
    Public Function getFirstPublisherId() As Integer
        Try
            cn.Open()
            ' Takes the first publisher in the same last-then-first-name order as
            ' getAllPublishers, so it is the one at the top of that list; 0 stands for no
            ' publisher, both for an empty table and for a Null id.
            Dim q As String = "select top 1 publisherId as id from Publishers order by publisherLastName, publisherFirstName"
            Dim da As New OleDbDataAdapter(q, cn)
            Dim ds As New DataSet
            da.Fill(ds, "Default")
            If ds.Tables("Default").Rows.Count > 0 Then
                If ds.Tables("Default").Rows(0)("id") IsNot DBNull.Value Then
                    getFirstPublisherId = ds.Tables("Default").Rows(0)("id")
                Else
                    getFirstPublisherId = 0
                End If
            Else
                getFirstPublisherId = 0
            End If
            cn.Close()
        Catch
            Err.Raise(999, , Err.Description)
        Finally
            cn.Close()
        End Try
    End Function
    Private Function getLastPublisherId() As Integer
        Try
            cn.Open()
            ' max over an empty table still returns one row holding Null, which the checks below
            ' turn into 0, so createPublisher then starts numbering at 1.
            Dim q As String = "select max(publisherId) as id from Publishers"
            Dim da As New OleDbDataAdapter(q, cn)
            Dim ds As New DataSet
            da.Fill(ds, "Default")
            If ds.Tables("Default").Rows.Count > 0 Then
                If ds.Tables("Default").Rows(0)("id") IsNot DBNull.Value Then
                    getLastPublisherId = ds.Tables("Default").Rows(0)("id")
                Else
                    getLastPublisherId = 0
                End If
            Else
                getLastPublisherId = 0
            End If
            cn.Close()
        Catch
            Err.Raise(999, , Err.Description)
        Finally
            cn.Close()
        End Try
    End Function
    Public Function getPubNameByPublisherId(ByVal publisherId As Integer) As String
        Dim cmd As New OleDbCommand
        Dim rdr As OleDbDataReader
        Try
            cn.Open()
            ' Builds the name first-name-first with a space, unlike the last-name-first forms used
            ' elsewhere in this class.
            Dim q As String = "select publisherFirstName + ' ' + publisherLastName as fullname from Publishers where publisherId = ?"
            cmd = New OleDbCommand(q, cn)
            cmd.Parameters.AddWithValue("?", publisherId)
            rdr = cmd.ExecuteReader()
            If rdr.Read() Then
                getPubNameByPublisherId = rn(rdr.Item("fullname"))
            Else
                ' No matching row returns this text instead of raising, so callers always get a
                ' string to show.
                getPubNameByPublisherId = "(Publisher Name not found, please get latest list of publishers)"
            End If
            cn.Close()
        Catch
            Err.Raise(999, , Err.Description)
        Finally
            cn.Close()
        End Try
    End Function

    Public Function createPublisher(ByVal pubFirstName As String, ByVal pubLastName As String, ByVal pubAddr1 As String, _
                                    ByVal pubAddr2 As String, ByVal pubCity As String, ByVal pubState As String, _
                                    ByVal pubZip As String, ByVal pubPhone As String, ByVal pubFax As String, _
                                    ByVal pubEmail As String, ByVal pubComments As String) As Boolean
        Dim cmd As New OleDbCommand
        Try
            ' The new id is one more than the current highest, e.g. a highest id of 7 gives 8 and
            ' an empty table gives 1. getLastPublisherId opens and closes cn itself, so it runs
            ' before cn.Open below.
            Dim i As Integer = getLastPublisherId()
            i += 1
            cn.Open()
            Dim q As String = "insert into publishers (publisherId, publisherFirstName, publisherLastName, publisherAddr1, publisherAddr2, publisherCity, publisherState, publisherZip, publisherPhone, publisherFax, publisherEmail, publisherComments) " & _
                              "VALUES (?,?,?,?,?,?,?,?,?,?,?,?)"
            cmd = New OleDbCommand(q, cn)
            ' Twelve values in the order of the column list; any Nothing text is stored as an
            ' empty string. mobileDeviceId is not in the list, so a new publisher starts with no
            ' device.
            cmd.Parameters.AddWithValue("?", i)
            cmd.Parameters.AddWithValue("?", If(pubFirstName, ""))
            cmd.Parameters.AddWithValue("?", If(pubLastName, ""))
            cmd.Parameters.AddWithValue("?", If(pubAddr1, ""))
            cmd.Parameters.AddWithValue("?", If(pubAddr2, ""))
            cmd.Parameters.AddWithValue("?", If(pubCity, ""))
            cmd.Parameters.AddWithValue("?", If(pubState, ""))
            cmd.Parameters.AddWithValue("?", If(pubZip, ""))
            cmd.Parameters.AddWithValue("?", If(pubPhone, ""))
            cmd.Parameters.AddWithValue("?", If(pubFax, ""))
            cmd.Parameters.AddWithValue("?", If(pubEmail, ""))
            cmd.Parameters.AddWithValue("?", If(pubComments, ""))
            Dim iret As Integer = cmd.ExecuteNonQuery
            ' True only when exactly one row was inserted.
            If iret = 1 Then
                createPublisher = True
            Else
                createPublisher = False
            End If
            cn.Close()
        Catch
            Err.Raise(999, , Err.Description)
        Finally
            cn.Close()
        End Try
    End Function
    Public Function updatePublisher(ByVal publisherId As Integer, ByVal pubFirstName As String, ByVal pubLastName As String, ByVal pubAddr1 As String, _
                                    ByVal pubAddr2 As String, ByVal pubCity As String, ByVal pubState As String, _
                                    ByVal pubZip As String, ByVal pubPhone As String, ByVal pubFax As String, _
                                    ByVal pubEmail As String, ByVal pubComments As String) As Boolean
        Dim cmd As New OleDbCommand
        Try
            cn.Open()
            ' mobileDeviceId is not among the set columns, so editing a publisher keeps its device
            ' link.
            Dim q As String = "update publishers set publisherFirstName = ?" & _
                              ",publisherLastName = ?" & _
                              ",publisherAddr1 = ?" & _
                              ",publisherAddr2 = ?" & _
                              ",publisherCity = ?" & _
                              ",publisherState = ?" & _
                              ",publisherZip = ?" & _
                              ",publisherPhone = ?" & _
                              ",publisherFax = ?" & _
                              ",publisherEmail = ?" & _
                              ",publisherComments = ?" & _
                              " WHERE publisherId = ?"
            cmd = New OleDbCommand(q, cn)
            cmd.Parameters.AddWithValue("?", If(pubFirstName, ""))
            cmd.Parameters.AddWithValue("?", If(pubLastName, ""))
            cmd.Parameters.AddWithValue("?", If(pubAddr1, ""))
            cmd.Parameters.AddWithValue("?", If(pubAddr2, ""))
            cmd.Parameters.AddWithValue("?", If(pubCity, ""))
            cmd.Parameters.AddWithValue("?", If(pubState, ""))
            cmd.Parameters.AddWithValue("?", If(pubZip, ""))
            cmd.Parameters.AddWithValue("?", If(pubPhone, ""))
            cmd.Parameters.AddWithValue("?", If(pubFax, ""))
            cmd.Parameters.AddWithValue("?", If(pubEmail, ""))
            cmd.Parameters.AddWithValue("?", If(pubComments, ""))
            ' The id is bound last because its placeholder is the last one, in the WHERE clause.
            cmd.Parameters.AddWithValue("?", publisherId)
            Dim iret As Integer = cmd.ExecuteNonQuery
            ' False when no publisher has this id, since no row is updated.
            If iret = 1 Then
                updatePublisher = True
            Else
                updatePublisher = False
            End If
            cn.Close()
        Catch
            Err.Raise(999, , Err.Description)
        Finally
            cn.Close()
        End Try
    End Function
    Private Function cleanPublisherRecords(ByVal publisherId As Integer) As Boolean
        Dim CMD As New OleDbCommand
        Try
            cn.Open()
            ' Territories that name this publisher as the previous one get 0 instead, so none
            ' keeps this id. Returns True only when exactly one territory changed; none or several
            ' give False.
            Dim q As String = "UPDATE Territories SET PreviousPubId = 0 WHERE PreviousPubId = ?"
            CMD = New OleDbCommand(q, cn)
            CMD.Parameters.AddWithValue("?", publisherId)
            Dim iret As Integer = CMD.ExecuteNonQuery
            If iret = 1 Then
                cleanPublisherRecords = True
            Else
                cleanPublisherRecords = False
            End If
            cn.Close()
        Catch
            Err.Raise(999, , Err.Description)
        Finally
            cn.Close()
        End Try
    End Function
    Public Function deletePublisher(ByVal publisherId As Integer) As Boolean
        Dim cmd As New OleDbCommand
        Try
            ' References in Territories are cleared before the delete; the Boolean this returns
            ' does not affect the result, which depends only on the delete below.
            cleanPublisherRecords(publisherId)
            cn.Open()
            Dim q As String = "DELETE FROM publishers WHERE publisherId = ?"
            cmd = New OleDbCommand(q, cn)
            cmd.Parameters.AddWithValue("?", publisherId)
            Dim iret As Integer = cmd.ExecuteNonQuery
            ' True only when one publisher row was removed; an unknown id gives False.
            If iret = 1 Then
                deletePublisher = True
            Else
                deletePublisher = False
            End If
            cn.Close()
        Catch
            Err.Raise(999, , Err.Description)
        Finally
            cn.Close()
        End Try
    End Function


#Region " assign mobile device to publisher functionality "
    ''' <summary>
    ''' Finds the publisher now holding this device id, using the first match, and asks clsTerritory
    ''' whether that publisher has a territory checked out; a device held by no publisher gives
    ''' False.
    ''' </summary>
    Private Function mobilePublisherHasTerrCheckedOut(ByVal mobileDeviceId As String) As Boolean
        Dim oTer As New clsTerritory
        Try
            cn.Open()
            Dim q As String = "select * from Publishers where mobileDeviceId = ?"
            Dim da As New OleDbDataAdapter(q, cn)
            da.SelectCommand.Parameters.AddWithValue("?", If(mobileDeviceId, ""))
            Dim ds As New DataSet
            da.Fill(ds, "Default")
            Dim iPubId As Integer
            If ds.Tables("Default").Rows.Count > 0 Then
                iPubId = si(ds.Tables("Default").Rows(0)("publisherId"))
            Else
                iPubId = 0
            End If
            ' cn is closed before calling into clsTerritory, so that call starts with cn closed.
            cn.Close()
            If iPubId <> 0 Then
                If oTer.pubHasTerrCheckedOut(iPubId) Then
                    mobilePublisherHasTerrCheckedOut = True
                Else
                    mobilePublisherHasTerrCheckedOut = False
                End If
            Else
                mobilePublisherHasTerrCheckedOut = False
            End If

        Catch
            Err.Raise(999, , Err.Description)
        Finally
            cn.Close()
        End Try
    End Function


    ''' <summary>
    ''' An empty string comes back both when the publisher does not exist and when its stored device
    ''' id reads as empty through rn, so callers cannot tell the two apart.
    ''' </summary>
    Public Function getPublisherMobileDeviceId(ByVal publisherId As Integer) As String
        Try
            cn.Open()
            Dim q As String = "select * from Publishers where publisherId = ?"
            Dim da As New OleDbDataAdapter(q, cn)
            da.SelectCommand.Parameters.AddWithValue("?", publisherId)
            Dim ds As New DataSet
            da.Fill(ds, "Default")
            If ds.Tables("Default").Rows.Count > 0 Then
                getPublisherMobileDeviceId = rn(ds.Tables("Default").Rows(0)("mobileDeviceId"))
            Else
                getPublisherMobileDeviceId = ""
            End If
            cn.Close()
        Catch
            Err.Raise(999, , Err.Description)
        Finally
            cn.Close()
        End Try
    End Function

    Private Function cleanMobileDeviceId(ByVal mobileDeviceId As String) As Boolean
        Dim cmd As New OleDbCommand
        Try
            cn.Open()
            ' Removes this device id from every publisher that holds it, so after the update that
            ' follows, the device belongs to one publisher only. Returns True whatever number of
            ' rows changed.
            Dim q As String = "UPDATE Publishers SET mobileDeviceId = NULL WHERE mobileDeviceId = ?"
            cmd = New OleDbCommand(q, cn)
            cmd.Parameters.AddWithValue("?", If(mobileDeviceId, ""))
            cmd.ExecuteNonQuery()
            cleanMobileDeviceId = True
            cn.Close()
        Catch
            Err.Raise(999, , Err.Description)
        Finally
            cn.Close()
        End Try
    End Function
    Private Function updatePublisherMobileDeviceId(ByVal publisherId As Integer, ByVal mobileDeviceId As String) As Boolean
        Dim cmd As New OleDbCommand
        Try
            cn.Open()
            ' True only when exactly one publisher row took the new device id; an unknown
            ' publisherId gives False.
            Dim q As String = "update publishers set mobileDeviceId = ? WHERE publisherId = ?"
            cmd = New OleDbCommand(q, cn)
            cmd.Parameters.AddWithValue("?", If(mobileDeviceId, ""))
            cmd.Parameters.AddWithValue("?", publisherId)
            Dim iret As Integer = cmd.ExecuteNonQuery
            If iret = 1 Then
                updatePublisherMobileDeviceId = True
            Else
                updatePublisherMobileDeviceId = False
            End If
            cn.Close()
        Catch
            Err.Raise(999, , Err.Description)
        Finally
            cn.Close()
        End Try
    End Function

    ' this function sets the mobileDeviceId in publisher table for the current publisher id
    ' returns <CURPUBTERCHKOUT> if the publisher has a checked out territory
    '         <NEWPUBTERCHKOUT> if a publisher has a territory checked out and you want to assign a 2nd publisher
    '         <ERROR> if it can't set the publisherId
    '         <ASSIGNOK> if it does successful assign the publisher
    '         <ALREADYSET> if the publisher has already been assigned to the same device
    '         <ANOTHERDEVICE> if the publisher has already been assigned to a different device
    Public Function setPublisherMobileDeviceId(ByVal publisherId As Integer, ByVal mobileDeviceId As String) As String
        Dim oTer As New clsTerritory
        Try
            ' Checked first: if the publisher now holding this device has a territory checked out,
            ' nothing is changed.
            If mobilePublisherHasTerrCheckedOut(mobileDeviceId) Then
                setPublisherMobileDeviceId = "<CURPUBTERCHKOUT>"
                Exit Function
            End If
            ' Then the target publisher: one with a territory checked out is not linked to a
            ' device.
            If oTer.pubHasTerrCheckedOut(publisherId) Then
                setPublisherMobileDeviceId = "<NEWPUBTERCHKOUT>"
                Exit Function
            End If

            Dim deviceId As String = getPublisherMobileDeviceId(publisherId)
            ' Only a publisher with no device yet is assigned; the device is first taken from
            ' whoever held it, so one device does not end up on two publishers.
            If deviceId = "" Then
                ' this publisher is not assigned to a device, check to see if the mobile device is assigned to a publisher
                cleanMobileDeviceId(mobileDeviceId)
                If updatePublisherMobileDeviceId(publisherId, mobileDeviceId) Then
                    setPublisherMobileDeviceId = "<ASSIGNOK>"
                Else
                    setPublisherMobileDeviceId = "<ERROR>"
                End If
                Exit Function
            End If
            ' A publisher already linked is not moved here: the same id returns ALREADYSET, a
            ' different id ANOTHERDEVICE, and nothing is written in either case.
            If deviceId = mobileDeviceId Then
                setPublisherMobileDeviceId = "<ALREADYSET>"
                Exit Function
            Else
                setPublisherMobileDeviceId = "<ANOTHERDEVICE>"
                Exit Function
            End If
        Catch
            Err.Raise(999, , Err.Description)
        End Try
    End Function

    ' this function returns if the current publisher is assigned to a mobile device
    Public Function isPocketPublisher(ByVal publisherId As Integer) As Boolean
        ' Any non-empty stored device id counts as assigned; an unknown publisher gives False, the
        ' same as an unassigned one.
        Dim deviceId As String
        Try
            deviceId = getPublisherMobileDeviceId(publisherId)
            If deviceId = "" Then
                isPocketPublisher = False
                Exit Function
            End If
            isPocketPublisher = True
        Catch
            Err.Raise(999, , Err.Description)
        End Try
    End Function

#End Region

#Region " update publisher table to include mobile device column "
    ''' <summary>
    ''' Same column probe as used for homes: Fill builds the column set from the live table, and a
    ''' missing mobileDeviceId gives False.
    ''' </summary>
    Private Function checkPublishersMobileDeviceId() As Boolean
        Try
            cn.Open()
            Dim q As String = "select * from Publishers"
            Dim da As New OleDbDataAdapter(q, cn)
            Dim ds As New DataSet
            da.Fill(ds, "Default")
            If ds.Tables("Default").Columns("mobileDeviceId") Is Nothing Then
                checkPublishersMobileDeviceId = False
            Else
                checkPublishersMobileDeviceId = True
            End If
            cn.Close()
        Catch
            Err.Raise(999, , Err.Description)
        Finally
            cn.Close()
        End Try
    End Function
    Private Function createPublishersMobileDeviceId() As Boolean
        Dim cmd As New OleDbCommand
        Try
            cn.Open()
            ' Adds the column as nullable text of up to 255 characters, so existing publishers
            ' hold Null in it.
            Dim q As String = "ALTER TABLE Publishers ADD COLUMN [mobileDeviceId] TEXT(255) NULL"
            cmd = New OleDbCommand(q, cn)
            Dim i As Integer = cmd.ExecuteNonQuery
            ' Success is taken as ExecuteNonQuery returning 0; any other count gives False.
            If i = 0 Then
                createPublishersMobileDeviceId = True
            Else
                createPublishersMobileDeviceId = False
            End If
            cn.Close()
        Catch
            Err.Raise(999, , Err.Description)
        Finally
            cn.Close()
        End Try
    End Function

#End Region

    ''' <summary>
    ''' True when the column already exists; otherwise the result of adding it.
    ''' </summary>
    Public Function fixPublishersTable() As Boolean
        If Not checkPublishersMobileDeviceId() Then
            If createPublishersMobileDeviceId() Then
                fixPublishersTable = True
            Else
                fixPublishersTable = False
            End If
        Else
            fixPublishersTable = True
        End If
    End Function
End Class
