''' <summary>The rules, branches and error paths that JobTests rest on.</summary>
Public Class RuleTests
    Private ReadOnly device As Device

    Public Sub New(device As Device)
        Me.device = device
        device.Received()
    End Sub

    <Fact>
    Sub SettingsKeysIgnoreCaseAndFallBackToDefaults()
        ' The lower-case key is still found, BAUDOT ETC 0 falls back to 9600,N,8,1, and the
        ' missing DATA Binary and DATA Max give off and 1000.
        Using form As TermMain = Start("comport = 4" & vbCrLf & "BAUDOT ETC = 0" & vbCrLf & "DATA TorB = 0")
            AssertSettings(form, "4", "9600,N,8,1", False, False, "1000")
        End Using
    End Sub

    <Fact>
    Sub SaveFillsEmptyPortAndRate()
        Using form As TermMain = Start()
            form.Text_ComPort.Text = ""
            form.Text_BaudRate.Text = "0"
            Answer(AddressOf form.But_Regist.PerformClick)
        End Using
        ' The empty port saves as 3 and rate 0 as 9600,N,8,1.
        Assert.Equal({"COMPORT = 3", "BAUDOT ETC = 9600,N,8,1", "DATA TorB = 0", "DATA Binary = 0", "DATA Max = 1000"}, IO.File.ReadAllLines(DatPath))
    End Sub

    <Fact>
    Sub ConnectFailureAndRateWithoutComma()
        ' No COM9 link exists, so the stub's Open throws; the program shows 接続出来ませんでした and stays
        ' disconnected.
        Using form As TermMain = Start(Defaults.Replace("= 5", "= 9"))
            Assert.Contains("接続出来ませんでした", Answer(AddressOf form.But_OnOff.PerformClick))
            Assert.False(form.SerialPort1.IsOpen)
            Assert.Equal("切断中", form.But_OnOff.Text)
        End Using
        ' With a rate that has no comma, the port opens at 9600, not 19200.
        Using form As TermMain = Start(Defaults.Replace("9600,N,8,1", "19200"))
            form.But_OnOff.PerformClick()
            Assert.True(form.SerialPort1.IsOpen)
            Assert.Equal(9600, form.SerialPort1.BaudRate)
        End Using
    End Sub

    <Fact>
    Sub EnterSendsOnlyWhileConnected()
        Using form As TermMain = Start()
            form.Text_Tx.Text = "V"
            ' Enter sends nothing while disconnected, and once connected a key other than Enter
            ' sends nothing; the text stays.
            Raise(form.Text_Tx, "OnKeyDown", New KeyEventArgs(Keys.Enter))
            form.But_OnOff.PerformClick()
            Raise(form.Text_Tx, "OnKeyDown", New KeyEventArgs(Keys.V))
            Assert.Empty(device.Received())
            Assert.Equal("V", form.Text_Tx.Text)
        End Using
    End Sub

    <Fact>
    Sub HexEntryNotHexOrOverFFGoesOutAsZero()
        Using form As TermMain = Connect(HexMode)
            ' ZZ is not hex and 1FF is over FF, so each goes out as byte 0 while the other items
            ' keep their places.
            form.Text_Tx.Text = "FE,ZZ,1FF,6A"
            form.But_DtUp.PerformClick()
            Assert.Equal(New Byte() {&HFE, 0, 0, &H6A}, device.Received())
        End Using
    End Sub

    <Fact>
    Sub ReceiveTextOver500IsCutToMax()
        Using form As TermMain = Connect()
            ' The text is cut only once it passes 500 characters, and then the first MAX are kept:
            ' N plus 500 X is 501 characters, kept as N and nine X.
            form.Text_MAX.Text = "10"
            device.Send(Text.Encoding.ASCII.GetBytes("N" & New String("X"c, 500) & vbLf))
            Assert.True(WaitFor(Function() form.Text_Rx.Text = "N" & New String("X"c, 9)))
        End Using
        Using form As TermMain = Connect(HexMode)
            form.Text_MAX.Text = "10"
            ' 499 X plus the new FE makes 501 characters, so the text becomes FE and eight X, ten
            ' in all.
            form.Text_Rx.Text = New String("X"c, 499)
            device.Send(&HFE)
            Assert.True(WaitFor(Function() form.Text_Rx.Text = "FE" & New String("X"c, 8)))
        End Using
    End Sub
End Class
