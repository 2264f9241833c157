' A stand-in for System.IO.Ports.SerialPort, compiled into PrinoVel in place of the real one when it
' is not built on Windows (see src/PrinoVel.vbproj). Mono's own SerialPort cannot serve here: setting
' DiscardNull throws NotImplementedException, it cannot open a pty ("Inappropriate ioctl for device"),
' and its DataReceived is not relied on. This one opens the port name as a path in the current folder
' (COM3 is ./COM3), where stubs/device.sh puts a socat pty, and has only the members TermMain uses.
Namespace Global.System.IO.Ports

    Public Class SerialPort
        Inherits ComponentModel.Component

        Private Declare Function PosixOpen Lib "libc" Alias "open" (path As String, flags As Integer) As Integer
        Private Declare Function PosixClose Lib "libc" Alias "close" (fd As Integer) As Integer
        Private Declare Function PosixRead Lib "libc" Alias "read" (fd As Integer, buffer As Byte(), count As IntPtr) As IntPtr
        Private Declare Function PosixWrite Lib "libc" Alias "write" (fd As Integer, buffer As Byte(), count As IntPtr) As IntPtr
        Private Declare Function PosixIoctl Lib "libc" Alias "ioctl" (fd As Integer, request As IntPtr, ByRef count As Integer) As Integer
        Private Const O_RDWR_NOCTTY As Integer = &H102
        Private Const FIONREAD As Integer = &H541B

        Private fd As Integer = -1
        ' Raises DataReceived while the port it was started for stays open.
        Private poller As Threading.Thread
        ' What the device sent and nothing has read yet.
        Private ReadOnly received As New List(Of Byte)

        Public Property DiscardNull As Boolean
        Public Property DtrEnable As Boolean
        Public Property RtsEnable As Boolean
        Public Property PortName As String = "COM1"
        Public Property BaudRate As Integer = 9600
        Public Event DataReceived As SerialDataReceivedEventHandler

        Public Sub New(container As ComponentModel.IContainer)
            container.Add(Me)
        End Sub

        Public ReadOnly Property IsOpen As Boolean
            Get
                Return fd >= 0
            End Get
        End Property

        Public ReadOnly Property BytesToRead As Integer
            Get
                Return received.Count
            End Get
        End Property

        Public Shared Function GetPortNames() As String()
            Return Directory.GetFiles(".", "COM*").Select(AddressOf Path.GetFileName).ToArray()
        End Function

        Public Sub Open()
            If IsOpen Then Throw New InvalidOperationException("The port is already open.")
            fd = PosixOpen(PortName, O_RDWR_NOCTTY)
            If fd < 0 Then Throw New IOException("The port '" & PortName & "' does not exist.")
            poller = New Threading.Thread(AddressOf Poll) With {.IsBackground = True}
            poller.Start()
        End Sub

        Public Sub Close()
            poller = Nothing
            If IsOpen Then PosixClose(fd)
            fd = -1
            SyncLock received
                received.Clear()
            End SyncLock
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            Close()
            MyBase.Dispose(disposing)
        End Sub

        Public Sub Write(buffer As Byte(), offset As Integer, count As Integer)
            If Not IsOpen Then Throw New InvalidOperationException("The port is closed.")
            PosixWrite(fd, buffer.Skip(offset).Take(count).ToArray(), New IntPtr(count))
        End Sub

        ' The text goes out in ASCII and then a line feed, as the real port's default Encoding and NewLine.
        Public Sub WriteLine(value As String)
            Dim bytes As Byte() = Text.Encoding.ASCII.GetBytes(value & vbLf)
            Write(bytes, 0, bytes.Length)
        End Sub

        Public Function Read(buffer As Byte(), offset As Integer, count As Integer) As Integer
            SyncLock received
                count = Math.Min(count, received.Count)
                received.CopyTo(0, buffer, offset, count)
                received.RemoveRange(0, count)
            End SyncLock
            Return count
        End Function

        ' Waits for a line feed and returns the ASCII text before it, dropping the line feed.
        Public Function ReadLine() As String
            Do
                SyncLock received
                    Dim lineEnd As Integer = received.IndexOf(10)
                    If lineEnd >= 0 Then
                        Dim line As String = Text.Encoding.ASCII.GetString(received.ToArray(), 0, lineEnd)
                        received.RemoveRange(0, lineEnd + 1)
                        Return line
                    End If
                End SyncLock
                If Not IsOpen Then Throw New InvalidOperationException("The port is closed.")
                Fetch()
            Loop
        End Function

        ' Waits a moment, then moves what waits on the pty into the receive buffer, leaving out null
        ' bytes when DiscardNull is set. It never waits for a byte, so no read is left pending on a
        ' closed port, and what the device sends while the port is closed stays in the pty.
        Private Sub Fetch()
            Threading.Thread.Sleep(20)
            Dim count As Integer
            If PosixIoctl(fd, New IntPtr(FIONREAD), count) <> 0 OrElse count = 0 Then Exit Sub
            Dim bytes(count - 1) As Byte
            count = PosixRead(fd, bytes, New IntPtr(count)).ToInt32()
            SyncLock received
                received.AddRange(bytes.Take(count).Where(Function(b) b <> 0 OrElse Not DiscardNull))
            End SyncLock
        End Sub

        ' DataReceived is raised on this background thread, as the real one is, whenever bytes wait
        ' unread, so what a handler leaves is handled at the next raise.
        Private Sub Poll()
            Do While poller Is Threading.Thread.CurrentThread
                Fetch()
                If BytesToRead > 0 AndAlso poller Is Threading.Thread.CurrentThread Then RaiseEvent DataReceived(Me, Nothing)
            Loop
        End Sub
    End Class
End Namespace
