' Runs a form that listens for incoming TCP connections on a chosen local IP address and logs each
' listener status message. On load, the saved address is read from the registry, the address list
' is filled and a listener is started. Picking another address saves it and restarts the listener.
' A single AsynchronousSocketListener is held in objServer, and each restart stops the old one
' before creating a new one bound to the combo box text.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports Microsoft.Win32

Public Class frmTransfer

#Region " Local Variables "
    Private objServer As AsynchronousSocketListener
#End Region

    Private Sub frmTransfer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Settings load first so that a saved address fills the combo text, which stops
        ' setupIpAddress from selecting the first entry.
        loadSettings()
        setupIpAddress()
        startTcpServer()
    End Sub

    '------------------------------------------------------------
    '---Get Saved Transfer Settings from Registry
    '------------------------------------------------------------
    Private Sub loadSettings()
        Try
            Dim key As RegistryKey
            Dim ipAddress As String
            key = Registry.CurrentUser.OpenSubKey("Software\TerrOrg")
            ipAddress = key.GetValue("ipAddress")
            key.Close()
            ' A missing ipAddress value reads back as Nothing, which VB compares equal to an empty
            ' string, so the combo text stays blank.
            If ipAddress <> "" Then
                cmbIpAddress.Text = ipAddress
            End If
        Catch
            MsgBox("ERROR: frmTransfer.loadSettings: " & Err.Description, MsgBoxStyle.Critical)
        End Try
    End Sub

    '------------------------------------------------------------
    '---List current network ip addresses
    '------------------------------------------------------------
    Private Sub setupIpAddress()
        Dim hostEntry As Net.IPHostEntry = System.Net.Dns.Resolve(System.Net.Dns.GetHostName)
        Dim objAddress As Net.IPAddress
        cmbIpAddress.Items.Add("127.0.0.1")
        For Each objAddress In hostEntry.AddressList
            ' Loopback is already added above, so it is skipped here to avoid a duplicate entry.
            If objAddress.ToString <> "127.0.0.1" Then cmbIpAddress.Items.Add(objAddress)
        Next
        ' Setting SelectedIndex raises SelectedIndexChanged, which saves the address and starts a
        ' listener before startTcpServer runs and replaces it.
        If cmbIpAddress.Text = "" And cmbIpAddress.Items.Count > 0 Then cmbIpAddress.SelectedIndex = 0
    End Sub

    '------------------------------------------------------------
    '---Save Transfer Settings to Registry
    '------------------------------------------------------------
    Private Sub saveSettings()
        Try
            Dim key As RegistryKey
            ' The key is opened writable so SetValue can store the address; Module1 creates this
            ' key at startup if it is missing.
            key = Registry.CurrentUser.OpenSubKey("Software\TerrOrg", True)

            'set settings
            If Not cmbIpAddress.Text Is Nothing Then
                key.SetValue("ipAddress", cmbIpAddress.Text)
            End If
            key.Close()
        Catch
            MsgBox("ERROR: frmTransfer.saveSettings: " & Err.Description, MsgBoxStyle.Critical)
        End Try
    End Sub

    '------------------------------------------------------------
    '---Start Listening for a TCP Connection
    '------------------------------------------------------------
    Private Sub startTcpServer()
        'reset process
        If Not objServer Is Nothing Then
            objServer.StopListening()
            objServer = Nothing
        End If

        'create new listener
        objServer = New AsynchronousSocketListener(Me, AddressOf StatusChanged)
        objServer.StartListening(cmbIpAddress.Text)
    End Sub

    '------------------------------------------------------------
    '---Listener's Status Changed Callback Procedure
    '------------------------------------------------------------
    Public Sub StatusChanged(ByVal Message As String)
        lstStatus.Items.Add(Message)

        ' A message starting with ACK makes the form discard the current listener and start a new
        ' one on the same address.
        If Message.StartsWith("ACK") Then
            'reset process
            objServer.StopListening()
            objServer = Nothing

            'create new listener
            objServer = New AsynchronousSocketListener(Me, AddressOf StatusChanged)
            objServer.StartListening(cmbIpAddress.Text)
        End If
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub frmTransfer_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The listener is stopped whenever the form closes, whether through btnExit or any other
        ' way.
        Me.objServer.StopListening()
        Me.objServer = Nothing
    End Sub

    Private Sub cmbIpAddress_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbIpAddress.SelectedIndexChanged
        'save ip address settings
        Call saveSettings()

        'reset process
        If Not objServer Is Nothing Then
            objServer.StopListening()
            objServer = Nothing
        End If

        'create new listener
        objServer = New AsynchronousSocketListener(Me, AddressOf StatusChanged)
        objServer.StartListening(cmbIpAddress.Text)
    End Sub
End Class
