<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
<Assembly: AssemblyFixture(GetType(PrinoVel.Tests.Device))>

''' <summary>
''' Drives TermMain as the program does: PrinoVel.DAT in the folder where it looks, the form shown and
''' its messages pumped on the test's thread, and its MessageBoxes answered.
''' </summary>
Friend Module Harness
    Friend ReadOnly DatPath As String = IO.Path.Combine(Application.StartupPath, "PrinoVel.DAT")
    Friend Const Defaults As String = "COMPORT = 5" & vbCrLf & "BAUDOT ETC = 9600,N,8,1" & vbCrLf & "DATA TorB =0"
    Friend Const HexMode As String = Defaults & vbCrLf & "DATA TorB = 1"

    Function Start(Optional settings As String = Defaults) As TermMain
        IO.File.WriteAllText(DatPath, settings, Text.Encoding.GetEncoding("Shift-JIS"))
        Dim form As New TermMain()
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    ''' <summary>Starts the form and presses 切断中, which connects to the device on COM5.</summary>
    Function Connect(Optional settings As String = Defaults) As TermMain
        Dim form As TermMain = Start(settings)
        form.But_OnOff.PerformClick()
        Assert.True(form.SerialPort1.IsOpen)
        Return form
    End Function

    ''' <summary>Checks Com Port, Baud Rate, ASCII/HEX, 改行表示 and ＭＡＸ表示数.</summary>
    Sub AssertSettings(form As TermMain, port As String, rate As String, hex As Boolean, newline As Boolean, max As String)
        Assert.Equal(port, form.Text_ComPort.Text)
        Assert.Equal(rate, form.Text_BaudRate.Text)
        Assert.Equal(hex, form.Check_ASCorHEX.Checked)
        Assert.Equal(newline, form.Check_Newline.Checked)
        Assert.Equal(max, form.Text_MAX.Text)
    End Sub

    ''' <summary>Pumps the form's messages until the condition holds, for five seconds at most.</summary>
    Function WaitFor(condition As Func(Of Boolean)) As Boolean
        Dim deadline As Date = Now.AddSeconds(5)
        Do Until condition() OrElse Now > deadline
            Pump(10)
        Loop
        Return condition()
    End Function

    Sub Pump(milliseconds As Integer)
        Dim deadline As Date = Now.AddMilliseconds(milliseconds)
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        Loop Until Now > deadline
    End Sub

    ''' <summary>Runs the action, answers the MessageBox it shows, and returns the box's text.</summary>
    Function Answer(action As Action, Optional reply As DialogResult = DialogResult.OK) As String
        Dim shown As String = Nothing
        Using timer As New Timer() With {.Interval = 50}
            AddHandler timer.Tick,
                Sub()
                    For Each box As Form In Application.OpenForms.OfType(Of Form).Where(Function(f) f.GetType().Name = "MessageBoxForm").ToArray()
                        ' Mono's MessageBox keeps its text in this field.
                        shown = CStr(box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box))
                        box.DialogResult = reply
                    Next
                End Sub
            timer.Start()
            action()
        End Using
        Return shown
    End Function

    ''' <summary>Raises a control's event as Windows Forms does, through its On... method.</summary>
    Sub Raise(control As Control, method As String, e As EventArgs)
        GetType(Control).GetMethod(method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(control, {e})
    End Sub
End Module

''' <summary>
''' The device on COM5: stubs/device.sh puts a socat pty pair in the test's folder; the program opens
''' ./COM5 and the test plays the device on ./DEV5.
''' </summary>
Public Class Device
    Implements IDisposable

    Private ReadOnly socat As Process
    Private ReadOnly port As IO.FileStream
    Private ReadOnly got As New List(Of Byte)

    Public Sub New()
        RemoveLinks()
        socat = Process.Start(New ProcessStartInfo("sh", "device.sh COM5 DEV5") With {.UseShellExecute = False})
        WaitFor(Function() IO.File.Exists("COM5") AndAlso IO.File.Exists("DEV5"))
        port = New IO.FileStream("DEV5", IO.FileMode.Open, IO.FileAccess.ReadWrite)
        Dim listener As New Threading.Thread(AddressOf Listen) With {.IsBackground = True}
        listener.Start()
    End Sub

    Private Sub Listen()
        Dim buffer(255) As Byte
        Dim count As Integer
        Try
            Do
                count = port.Read(buffer, 0, buffer.Length)
                SyncLock got
                    got.AddRange(buffer.Take(count))
                End SyncLock
            Loop While count > 0
        Catch ex As IO.IOException
            ' The device is gone at the end of the run.
        End Try
    End Sub

    ''' <summary>What the program sent since the last call, once nothing more comes for a moment.</summary>
    Function Received() As Byte()
        Dim seen As Integer
        Do
            seen = got.Count
            Pump(300)
        Loop Until seen = got.Count
        SyncLock got
            Dim bytes As Byte() = got.ToArray()
            got.Clear()
            Return bytes
        End SyncLock
    End Function

    Sub Send(ParamArray bytes As Byte())
        port.Write(bytes, 0, bytes.Length)
        port.Flush()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        socat.Kill()
        RemoveLinks()
    End Sub

    Private Shared Sub RemoveLinks()
        For Each link In {"COM5", "DEV5"}
            IO.File.Delete(link)
        Next
    End Sub
End Class
