' Stand-in for System.IO.Ports.SerialPort, whose Mono version cannot open or raise DataReceived on
' Linux. Only the members COMPortConfig_c uses. "COM" followed by a number connects to the stand-in
' logger (Logger.vb); any other name fails as a missing port does. Left out of a Windows build.
Imports System.ComponentModel
Imports System.Text.RegularExpressions
Imports System.Threading

Namespace Global.System.IO.Ports

    Public Class SerialPort
        Inherits Component

        Private ReadOnly Incoming As New Queue(Of Byte)
        Private ReadOnly RaiseLock As New Object
        Private Device As Global.Stubs.Logger

        Public Property PortName As String = "COM1"
        Public Property BaudRate As Integer = 9600
        Public Property ReadTimeout As Integer
        Public Property WriteTimeout As Integer
        Public Property WriteBufferSize As Integer
        Public Property ReceivedBytesThreshold As Integer = 1

        Public Event DataReceived As SerialDataReceivedEventHandler

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public ReadOnly Property IsOpen As Boolean
            Get
                Return Device IsNot Nothing
            End Get
        End Property

        Public Sub Open()
            If IsOpen Then Throw New InvalidOperationException("The port is already open.")
            If Not Regex.IsMatch(PortName, "^COM\d+$") Then
                Throw New IOException("The port '" & PortName & "' does not exist.")
            End If
            Device = Global.Stubs.Logger.Instance
            AddHandler Device.Reply, AddressOf OnReply
        End Sub

        Public Sub Close()
            If Device Is Nothing Then Return
            RemoveHandler Device.Reply, AddressOf OnReply
            Device = Nothing
        End Sub

        Public Sub Write(buffer As Byte(), offset As Integer, count As Integer)
            If Device Is Nothing Then Throw New InvalidOperationException("The port is closed.")
            Device.Receive(buffer, offset, count)
        End Sub

        Public ReadOnly Property BytesToRead As Integer
            Get
                SyncLock Incoming
                    Return Incoming.Count
                End SyncLock
            End Get
        End Property

        ''' <summary>
        ''' This returns 0 at once when no bytes are queued, unlike the library, which blocks until
        ''' a byte arrives or ReadTimeout passes and then throws TimeoutException.
        ''' </summary>
        Public Function Read(buffer As Byte(), offset As Integer, count As Integer) As Integer
            SyncLock Incoming
                Dim n As Integer = Math.Min(count, Incoming.Count)
                For i As Integer = 0 To n - 1
                    buffer(offset + i) = Incoming.Dequeue()
                Next
                Return n
            End SyncLock
        End Function

        Public Sub DiscardInBuffer()
            SyncLock Incoming
                Incoming.Clear()
            End SyncLock
        End Sub

        ' Bytes from the device arrive off the UI thread, as a real port raises DataReceived.
        Private Sub OnReply(frame As Byte())
            SyncLock Incoming
                For Each b In frame
                    Incoming.Enqueue(b)
                Next
            End SyncLock
            ThreadPool.QueueUserWorkItem(Sub()
                                             SyncLock RaiseLock
                                                 ' This passes Nothing as the event data, unlike the
                                                 ' library, which supplies a
                                                 ' SerialDataReceivedEventArgs naming the event type.
                                                 RaiseEvent DataReceived(Me, Nothing)
                                             End SyncLock
                                         End Sub)
        End Sub
    End Class
End Namespace
