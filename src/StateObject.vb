Imports System.Text
Imports System.Net.Sockets
''' <summary>
''' buffer(BufferSize) sets the upper bound, so the buffer holds 1025 bytes, indexes 0 to 1024.
''' </summary>
Public Class StateObject
    ' Client socket.
    Public workSocket As Socket = Nothing
    ' Size of receive buffer.
    Public Const BufferSize As Integer = 1024
    ' Receive buffer.
    Public buffer(BufferSize) As Byte
    ' Received data string.
    Public sb As New StringBuilder
    ' Turns the received bytes into text as UTF-8.
    Public decoder As Decoder = Encoding.UTF8.GetDecoder()
End Class
