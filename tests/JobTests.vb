''' <summary>One test for each thing the program does, through TermMain as the program joins it.</summary>
Public Class JobTests
    ''' <summary>
    ''' The one Device for the whole run, given by the assembly fixture; tests run one at a time, so
    ''' the bytes it collects belong to the running test.
    ''' </summary>
    Private ReadOnly device As Device

    Public Sub New(device As Device)
        Me.device = device
        ' Drains what an earlier test sent, since Received clears only once the device has been
        ' quiet for 300 ms; each test then sees only its own bytes.
        device.Received()
    End Sub

    <Fact>
    Sub FirstStartWritesDefaultsTellsAndEnds()
        ' The real program runs from a fresh temporary folder with copies of PrinoVel.exe* and the
        ' System.*.dll files beside it, so no PrinoVel.DAT exists where it looks.
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
        IO.Directory.CreateDirectory(folder)
        For Each file In IO.Directory.GetFiles(Application.StartupPath, "PrinoVel.exe*").Concat(IO.Directory.GetFiles(Application.StartupPath, "System.*.dll"))
            IO.File.Copy(file, IO.Path.Combine(folder, IO.Path.GetFileName(file)))
        Next
        Dim program As Process = Process.Start(New ProcessStartInfo("mono", "PrinoVel.exe") With {.WorkingDirectory = folder, .UseShellExecute = False})
        Dim written As String = IO.Path.Combine(folder, "PrinoVel.DAT")
        ' Waits until the file exists and holds its last key, so the content is not compared
        ' before it is fully written.
        Assert.True(WaitFor(Function() IO.File.Exists(written) AndAlso IO.File.ReadAllText(written).Contains("TorB")))
        ' The first start writes COM3, not the COM5 of Harness.Defaults, and ends with the
        ' platform newline after CR LF between lines.
        Assert.Equal("COMPORT = 3" & vbCrLf & "BAUDOT ETC = 9600,N,8,1" & vbCrLf & "DATA TorB =0" & Environment.NewLine, IO.File.ReadAllText(written))
        ' The notice waits for the user; Enter answers it and the program ends.
        Assert.False(program.WaitForExit(1000))
        ' Presses Enter and waits up to half a second for the exit on each try, until WaitFor's
        ' five seconds run out, since a press can come before the notice takes it.
        Assert.True(WaitFor(Function()
                                Process.Start(New ProcessStartInfo("xdotool", "key Return") With {.UseShellExecute = False}).WaitForExit()
                                Return program.WaitForExit(500)
                            End Function))
        Assert.Equal(0, program.ExitCode)
        IO.Directory.Delete(folder, True)
    End Sub

    <Fact>
    Sub LaterStartReadsSettings()
        ' Every key is given, so each value differs from the defaults: DATA Binary = 1 turns 改行表示
        ' on and DATA Max sets ＭＡＸ表示数.
        Using form As TermMain = Start("COMPORT = 7" & vbCrLf & "BAUDOT ETC = 19200,N,8,1" & vbCrLf & "DATA TorB = 1" & vbCrLf & "DATA Binary = 1" & vbCrLf & "DATA Max = 300")
            AssertSettings(form, "7", "19200,N,8,1", True, True, "300")
        End Using
    End Sub

    <Fact>
    Sub PortListPutsChosenPortNumber()
        Using form As TermMain = Start()
            ' The stub's GetPortNames lists the COM* files in the current folder, where Device
            ' made the COM5 link.
            Assert.Contains("COM5", form.Combo_Ef_port.Items.Cast(Of String))
            ' Cleared first, because Defaults already holds COMPORT = 5; choosing COM5 must write
            ' only its number.
            form.Text_ComPort.Text = ""
            form.Combo_Ef_port.SelectedItem = "COM5"
            Assert.Equal("5", form.Text_ComPort.Text)
        End Using
    End Sub

    <Fact>
    Sub SaveSettingsIsReadAtNextStart()
        Using form As TermMain = Start()
            form.Text_ComPort.Text = "8"
            form.Text_BaudRate.Text = "4800,N,8,1"
            form.Check_ASCorHEX.Checked = True
            form.Check_Newline.Checked = True
            form.Text_MAX.Text = "200"
            Assert.Contains("PrinoVel.DAT", Answer(AddressOf form.But_Regist.PerformClick))
        End Using
        ' Five keys in this order, spaced "= " unlike the "TorB =0" of Defaults, with each checked
        ' box written as 1.
        Assert.Equal({"COMPORT = 8", "BAUDOT ETC = 4800,N,8,1", "DATA TorB = 1", "DATA Binary = 1", "DATA Max = 200"}, IO.File.ReadAllLines(DatPath))
        ' A new form rather than Start, so it reads the file just saved instead of one written by
        ' Harness.
        Using form As New TermMain()
            form.Show()
            AssertSettings(form, "8", "4800,N,8,1", True, True, "200")
        End Using
    End Sub

    <Fact>
    Sub ConnectAndDisconnect()
        ' 19200 in place of 9600 shows that the rate comes from the settings, and the port name is
        ' COM followed by the COMPORT number.
        Using form As TermMain = Start(Defaults.Replace("9600", "19200"))
            form.But_OnOff.PerformClick()
            Assert.True(form.SerialPort1.IsOpen)
            Assert.Equal("COM5", form.SerialPort1.PortName)
            Assert.Equal(19200, form.SerialPort1.BaudRate)
            Assert.Equal("接続中", form.But_OnOff.Text)
            Assert.Equal(Color.Blue, form.But_OnOff.BackColor)
            form.But_OnOff.PerformClick()
            Assert.False(form.SerialPort1.IsOpen)
            Assert.Equal("切断中", form.But_OnOff.Text)
            Assert.Equal(Color.Crimson, form.But_OnOff.BackColor)
        End Using
    End Sub

    <Fact>
    Sub SendAscii()
        Using form As TermMain = Connect()
            form.Text_Tx.Text = "V"
            form.But_DtUp.PerformClick()
            ' The bytes sent are the text, then CR LF, then LF.
            Assert.Equal("V" & vbCrLf & vbLf, Text.Encoding.ASCII.GetString(device.Received()))
            Assert.Equal("", form.Text_Tx.Text)
            form.Text_Tx.Text = "C"
            ' Enter in the send box, raised through OnKeyDown as a key press would, sends like the
            ' button.
            Raise(form.Text_Tx, "OnKeyDown", New KeyEventArgs(Keys.Enter))
            Assert.Equal("C" & vbCrLf & vbLf, Text.Encoding.ASCII.GetString(device.Received()))
            ' Sent texts are kept oldest first.
            Assert.Equal({"V", "C"}, form.Combo_Tbuf.Items.Cast(Of String))
            ' After disconnecting, a click sends nothing; Received waits for quiet and returns
            ' empty.
            form.But_OnOff.PerformClick()
            form.Text_Tx.Text = "M095"
            form.But_DtUp.PerformClick()
            Assert.Empty(device.Received())
        End Using
    End Sub

    <Fact>
    Sub SendHex()
        Using form As TermMain = Connect(HexMode)
            ' In HEX mode each comma-separated item goes out as one byte, with no line ending, and
            ' the history keeps the text as typed.
            form.Text_Tx.Text = "FE,FE,6A"
            form.But_DtUp.PerformClick()
            Assert.Equal(New Byte() {&HFE, &HFE, &H6A}, device.Received())
            Assert.Equal("FE,FE,6A", form.Combo_Tbuf.Items(0))
        End Using
    End Sub

    <Fact>
    Sub ReceiveAsciiNewestFirst()
        Using form As TermMain = Connect()
            ' Byte 1 shows as ･ and LF ends a line; with 改行表示 off, lines join with the newest in
            ' front, so A･B and then C gives CA･B.
            device.Send(Text.Encoding.ASCII.GetBytes("A" & ChrW(1) & "B" & vbLf & "C" & vbLf))
            Assert.True(WaitFor(Function() form.Text_Rx.Text = "CA･B"))
            ' With 改行表示 on, a new line goes in front of the older text with CR LF between them.
            form.Check_Newline.Checked = True
            device.Send(Text.Encoding.ASCII.GetBytes("D" & vbLf))
            Assert.True(WaitFor(Function() form.Text_Rx.Text = "D" & vbCrLf & "CA･B"))
        End Using
    End Sub

    <Fact>
    Sub ReceiveHexNewestFirst()
        Using form As TermMain = Connect(HexMode)
            ' Each byte shows as two upper-case hex digits, newest in front, so FE FE 6A reads
            ' 6AFEFE.
            device.Send(&HFE, &HFE, &H6A)
            Assert.True(WaitFor(Function() form.Text_Rx.Text = "6AFEFE"))
            form.Check_Newline.Checked = True
            device.Send(&HA)
            Assert.True(WaitFor(Function() form.Text_Rx.Text = "0A" & vbCrLf & "6AFEFE"))
        End Using
    End Sub

    <Fact>
    Sub SentCommandIsReused()
        Using form As TermMain = Connect()
            For Each sent In {"V", "C"}
                form.Text_Tx.Text = sent
                form.But_DtUp.PerformClick()
            Next
            ' Index 0 is the oldest entry, V; choosing it puts its text back into the send box.
            form.Combo_Tbuf.SelectedIndex = 0
            Assert.Equal("V", form.Text_Tx.Text)
        End Using
    End Sub

    <Fact>
    Sub ClearButtons()
        Using form As TermMain = Start()
            form.Text_Tx.Text = "M095"
            form.Text_Rx.Text = "V"
            ' Each clear button empties only its own box.
            form.But_Tcls.PerformClick()
            Assert.Equal("", form.Text_Tx.Text)
            Assert.Equal("V", form.Text_Rx.Text)
            form.But_Rcls.PerformClick()
            Assert.Equal("", form.Text_Rx.Text)
        End Using
    End Sub

    <Fact>
    Sub HelpShowsInputExamples()
        Using form As TermMain = Start()
            ' The help text holds the HEX and ASCII examples that these tests send.
            Dim help As String = Answer(AddressOf form.But_Help.PerformClick)
            Assert.Contains("FE,FE,6A,E0,0F,01,FD", help)
            Assert.Contains("M095", help)
        End Using
    End Sub

    <Fact>
    Sub EndAsksAndClosesThePort()
        Using form As TermMain = Connect()
            ' Answering No still disconnects and resets the button but keeps the form; Yes
            ' disposes it.
            Assert.Equal("終了しますか？", Answer(AddressOf form.But_End.PerformClick, DialogResult.No))
            Assert.False(form.SerialPort1.IsOpen)
            Assert.Equal("切断中", form.But_OnOff.Text)
            Assert.Equal(Color.Crimson, form.But_OnOff.BackColor)
            Assert.False(form.IsDisposed)
            Answer(AddressOf form.But_End.PerformClick, DialogResult.Yes)
            Assert.True(form.IsDisposed)
        End Using
    End Sub

    <Fact>
    Sub ModeChangeWhileConnectedCloses()
        Using form As TermMain = Connect()
            ' Changing ASCII/HEX while connected closes the port, and pressing the button again
            ' reopens it.
            form.Check_ASCorHEX.Checked = True
            Assert.False(form.SerialPort1.IsOpen)
            Assert.Equal("切断中", form.But_OnOff.Text)
            Assert.Equal(Color.Crimson, form.But_OnOff.BackColor)
            form.But_OnOff.PerformClick()
            Assert.True(form.SerialPort1.IsOpen)
        End Using
    End Sub

    <Fact>
    Sub HoverTurnsPinkAndBack()
        Using form As TermMain = Start()
            ' Each control's own back colour, which mouse leave restores after mouse enter turns
            ' it pink.
            Dim own As New Dictionary(Of Control, Color) From {
                {form.But_OnOff, Color.Crimson}, {form.But_Regist, Color.GreenYellow}, {form.Combo_Ef_port, Color.GreenYellow},
                {form.Text_ComPort, Color.GreenYellow}, {form.Text_BaudRate, Color.GreenYellow}, {form.Combo_Tbuf, Color.Aquamarine},
                {form.But_DtUp, Color.Aquamarine}, {form.But_Tcls, Color.Khaki}, {form.But_Rcls, Color.Khaki}, {form.But_End, Color.Gold}}
            For Each control In own.Keys
                Raise(control, "OnMouseEnter", EventArgs.Empty)
                Assert.Equal(Color.Pink, control.BackColor)
                Raise(control, "OnMouseLeave", EventArgs.Empty)
                Assert.Equal(own(control), control.BackColor)
            Next
            ' Once connected, leaving the on/off button restores blue instead of crimson, so leave
            ' follows the connection state.
            form.But_OnOff.PerformClick()
            Raise(form.But_OnOff, "OnMouseLeave", EventArgs.Empty)
            Assert.Equal(Color.Blue, form.But_OnOff.BackColor)
        End Using
    End Sub
End Class
