Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports System.Text
Imports System.ComponentModel

Public Class AsynchronousSocketListener
    Private listener As Socket
    Private m_clsNotifyDelegate As NotifyProgress
    Private m_clsSynchronizingObject As ISynchronizeInvoke

    Public Delegate Sub NotifyProgress(ByVal Message As String)

    Public Sub New(ByVal SynchronizingObject As ISynchronizeInvoke, ByVal NotifyDelegate As NotifyProgress)
        MyBase.New()

        m_clsSynchronizingObject = SynchronizingObject
        m_clsNotifyDelegate = NotifyDelegate
    End Sub

    Public Sub StartListening(ByVal serverIp As String)
        Dim ipHostInfo As System.Net.IPHostEntry = Dns.Resolve(Dns.GetHostName())
        Dim ipAddress As IPAddress = IPAddress.Parse(serverIp)
        Dim localEndPoint As New IPEndPoint(ipAddress, 11000)

        ' Create a TCP/IP socket.
        If Not listener Is Nothing Then
            listener.Close()
        End If

        listener = New Socket(AddressFamily.InterNetwork, SocketType.Stream, ProtocolType.Tcp)
        listener.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReuseAddress, 1)

        ' Bind the socket to the local endpoint and listen for incoming connections.
        Try
            listener.Bind(localEndPoint)
            listener.Listen(100)

            allDone.Reset()
            NotifyUI("Waiting for next request from Pocket PC on Ip " + serverIp + "...")
            listener.BeginAccept(New AsyncCallback(AddressOf AcceptCallback), listener)
        Catch e As Threading.ThreadAbortException
            listener.Close()
            NotifyUI("Thread aborting by caller")
        Catch e As Exception
            NotifyUI(e.ToString())
            NotifyUI(Err.Description)
            listener.Close()
        Finally

        End Try
    End Sub

    Public Sub StopListening()
        listener.Close()
    End Sub

    Public allDone As New System.Threading.ManualResetEvent(False)

    Public Sub AcceptCallback(ByVal ar As IAsyncResult)
        ' Get the socket that handles the client request.
        Dim listener As Socket = CType(ar.AsyncState, Socket)

        ' A listener closed by StopListening ends here. Only that counts: Mono raises a
        ' SocketException for Available on a listening socket that is still open.
        Try
            If listener.Available <> 0 Then
            End If
        Catch Ex As ObjectDisposedException
            Return
        Catch Ex As SocketException
        End Try

        Dim handler As Socket = listener.EndAccept(ar)

        ' Create the state object.
        Dim state As New StateObject
        state.workSocket = handler
        handler.BeginReceive(state.buffer, 0, StateObject.BufferSize, SocketFlags.None, _
            AddressOf ReadCallback, state)
    End Sub 'AcceptCallback


    Public Function setOutGoingData(ByVal incoming As String) As String
        Dim rtn As String

        If incoming.StartsWith("<CHECKCONN>") Then
            rtn = "<CONNOK>"
        ElseIf incoming.StartsWith("<GETALLTERR>") Then
            Dim clsTerr As New clsTerritory
            rtn = commonFunctions.datasetToXml(clsTerr.getAllTerritories)
        ElseIf incoming.StartsWith("<GETONETERR>") Then
            Dim splitIn() As String = Strings.Split(incoming, "><")
            Dim strTerrId As String = splitIn(1)
            Dim clsTerr As New clsTerritory
            rtn = commonFunctions.datasetToXml(clsTerr.getOneTerritory(strTerrId))
        ElseIf incoming.StartsWith("<GETALLHOMES>") Then
            Dim clsHome As New clsHome
            rtn = commonFunctions.datasetToXml(clsHome.getAllHomes)
        ElseIf incoming.StartsWith("<GETONEHOMES>") Then
            Dim splitIn() As String = Strings.Split(incoming, "><")
            Dim strTerrId As String = splitIn(1)

            Dim clsHome As New clsHome
            rtn = commonFunctions.datasetToXml(clsHome.getOneHomes(strTerrId))
        ElseIf incoming.StartsWith("<GETALLPUB>") Then
            Dim clsPub As New clsPublisher
            rtn = commonFunctions.datasetToXml(clsPub.getAllPublishers(True))
        ElseIf incoming.StartsWith("<ASSIGNPUB>") Then
            Dim splitIn() As String = Strings.Split(incoming, "><")
            Dim strPubId As String = splitIn(1)
            Dim strMobileDeviceId As String = splitIn(2)

            Dim clspub As New clsPublisher
            rtn = clspub.setPublisherMobileDeviceId(CInt(strPubId), strMobileDeviceId)
        ElseIf incoming.StartsWith("<CHECKOUT>") Then
            Dim splitIn() As String = Strings.Split(incoming, "><")
            Dim strMobileDeviceId As String = splitIn(1)
            Dim strPubId As String = splitIn(2)
            Dim strTerritoryId As String = splitIn(3)

            Dim clsTerr As New clsTerritory
            rtn = clsTerr.checkOutTerrFromMobileDevice(strTerritoryId, CInt(strPubId), strMobileDeviceId)
        ElseIf incoming.StartsWith("<CHECKIN>") Then
            Dim splitIn() As String = Strings.Split(incoming, "><")
            Dim strMobileDeviceId As String = splitIn(1)
            Dim strPubId As String = splitIn(2)
            Dim strTerritoryId As String = splitIn(3)
            Dim dset As String = incoming.Substring(incoming.IndexOf("<NewDataSet>"))
            dset = dset.Substring(0, Len(dset) - 5)

            Dim clsCheckIn As New clsCheckIn
            rtn = clsCheckIn.checkInTerrFromMobileDevice(strTerritoryId, CInt(strPubId), strMobileDeviceId, dset)
        End If

        rtn &= "<EOF>"
        Return rtn
    End Function

    Public Sub ReadCallback(ByVal ar As IAsyncResult)
        Dim content As String = String.Empty

        ' Retrieve the state object and the handler socket
        ' from the asynchronous state object.
        Dim state As StateObject = CType(ar.AsyncState, StateObject)
        Dim handler As Socket = state.workSocket

        ' A failed read or request is shown in the window and ends this connection; it must not
        ' escape this thread-pool callback.
        Try
            ' Read data from the client socket. 
            Dim bytesRead As Integer = handler.EndReceive(ar)

            If bytesRead > 0 Then
                ' There  might be more data, so store the data received so far. The decoder
                ' keeps a UTF-8 character that is split between two reads.
                Dim chars(Encoding.UTF8.GetMaxCharCount(bytesRead)) As Char
                state.sb.Append(chars, 0, state.decoder.GetChars(state.buffer, 0, bytesRead, chars, 0))

                ' Check for end-of-file tag. If it is not there, read 
                ' more data.
                content = state.sb.ToString()
                If content.IndexOf("<ACK>") > -1 Then
                    handler.Shutdown(SocketShutdown.Both)
                    handler.Close()
                    NotifyUI("ACK Read bytes from socket. ")
                ElseIf content.IndexOf("<EOF>") > -1 Then
                    ' All the data has been read from the 
                    ' client. Send the reply.
                    Send(handler, setOutGoingData(content))
                    ' The request is answered; only the ACK is read from here on.
                    state.sb.Length = 0

                    ' keep connection open waiting for ACK, Happens normally on new create territory
                    handler.BeginReceive(state.buffer, 0, StateObject.BufferSize, SocketFlags.None, _
                        AddressOf ReadCallback, state)
                Else
                    ' Not all data received. Get more.
                    handler.BeginReceive(state.buffer, 0, StateObject.BufferSize, SocketFlags.None, _
                    AddressOf ReadCallback, state)
                End If
            Else
                ' The client closed its side.
                handler.Close()
            End If
        Catch ex As Exception
            NotifyUI(ex.ToString())
            handler.Close()
        End Try
    End Sub 'ReadCallback

    Private Sub Send(ByVal handler As Socket, ByVal data As String)
        ' Convert the string data to byte data using UTF-8 encoding, which keeps accented letters.
        Dim byteData As Byte() = Encoding.UTF8.GetBytes(data)

        ' Begin sending the data to the remote device.
        handler.BeginSend(byteData, 0, byteData.Length, SocketFlags.None, _
            New AsyncCallback(AddressOf SendCallback), handler)
    End Sub

    Private Sub SendCallback(ByVal ar As IAsyncResult)
        Try
            ' Retrieve the socket from the state object.
            Dim handler As Socket = CType(ar.AsyncState, Socket)

            ' Complete sending the data to the remote device.
            Dim bytesSent As Integer = handler.EndSend(ar)
            allDone.Set()

            NotifyUI(String.Format("Sent {0} bytes to client.", bytesSent))
        Catch ex As Exception
            NotifyUI(ex.ToString())
        End Try
    End Sub

    Private Sub NotifyUI(ByVal Message As String)
        Me.m_clsSynchronizingObject.Invoke(m_clsNotifyDelegate, New Object() {Message})
    End Sub 'NotifyUI

End Class 'AsynchronousSocketListener
