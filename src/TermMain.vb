' A serial-port terminal form. At load it reads settings from a file beside the executable, or
' writes default settings and ends the program if the file is absent, and fills the controls from
' it. The On/Off button opens SerialPort1 from PortNo and the baud part of PortDt, and its caption
' doubles as the connection flag that every other handler checks. Text typed in Text_Tx is sent
' either as a line or as comma-separated hex bytes. Received data arrives on the port's thread and
' is passed through Invoke to Lbl_ref or AddTextHex, which put it at the top of Text_Rx.
Option Compare Text
Imports System.IO.Ports

Public Class TermMain

    ''' <summary>
    ''' Holds only the digits after "COM", taken from the settings file, the port combo or the
    ''' register button; But_OnOff_Click adds the "COM" prefix.
    ''' </summary>
    Private PortNo As String
    ''' <summary>
    ''' A "baud,parity,data,stop" string such as "9600,N,8,1"; only the text before the first comma
    ''' is applied to the port.
    ''' </summary>
    Private PortDt As String
    ''' <summary>
    ''' Filled on the port thread by ReadLine and then read and cleared by Lbl_ref on the UI thread.
    ''' </summary>
    Private PortInData As String = ""
    ''' <summary>
    ''' Set once at load and reused by But_Regist_Click to overwrite the same file.
    ''' </summary>
    Private Ful_name As String = ""

    Private Declare Sub Sleep Lib "kernel32.dll" (ByVal dwMilliseconds As Integer)

    ''' <summary>
    ''' Carries one received byte value, as an Integer, to AddTextHex through Invoke.
    ''' </summary>
    Friend Delegate Sub MyDelegate(ByVal intData As Integer)

    Private Sub TermMain_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim PP As String = Application.StartupPath
        Dim FF As String = "PrinoVel.DAT"

        ' The path is the startup folder plus the file name, so the settings live next to the
        ' executable.
        Ful_name = PP & "\" & FF

        Call GetUseComNo()

        ' The default file has only three keys, with no DATA Binary or DATA Max, so after a
        ' restart those two controls keep their designer values. The program ends with End right
        ' after creating the file.
        If System.IO.File.Exists(Ful_name) = False Then
            Dim fw As New IO.StreamWriter(Ful_name)
            'ファイルを書き込む。
            fw.WriteLine("COMPORT = 3" & vbCrLf &
                         "BAUDOT ETC = 9600,N,8,1" & vbCrLf &
                         "DATA TorB =0")
            'ファイルを閉じる
            fw.Close()
            MessageBox.Show("「PrinoVel.DAT」が有りませんでしたので新たに暫定データを作成しました。" & vbCrLf &
                            "一旦プログラムを終了させます。" & vbCrLf & vbCrLf &
                            "（コムポート＝３）としています。再起動後、環境設定を修正して使用してください。")
            End
        End If

        ' Read as Shift-JIS.
        Dim sr As System.IO.StreamReader = New System.IO.StreamReader(Ful_name, System.Text.Encoding.GetEncoding("Shift-JIS"))

        Dim line As String = ""
        Dim PortDt2 As String = ""

        ' The port is never opened here, so the button starts in the red, disconnected look.
        Me.But_OnOff.BackColor = Color.Crimson
        '１行ずつ読み込む
        While sr.Peek() >= 0
            'ファイルを 1 行ずつ読み込む
            line = sr.ReadLine()
            ' Each key is found anywhere in the line, ignoring case, and its value is the trimmed
            ' text after the first "="; e.g. "COMPORT = 3" has "=" at position 9, so Mid from 10
            ' gives " 3", which trims to "3". A later line with the same key overwrites an earlier
            ' one.
            If InStr(line, "COMPORT", vbTextCompare) > 0 Then
                PortNo = Trim(Mid(line, InStr(line, "=", vbTextCompare) + 1))
                Me.Text_ComPort.Text = PortNo
            End If
            If InStr(line, "BAUDOT ETC", vbTextCompare) > 0 Then
                PortDt = Trim(Mid(line, InStr(line, "=", vbTextCompare) + 1))
                ' An empty value or "0" falls back to the same default that the register button
                ' uses.
                If PortDt = "" Or PortDt = "0" Then
                    PortDt = "9600,N,8,1"
                End If
                Me.Text_BaudRate.Text = PortDt
            End If
            If InStr(line, "DATA TorB", vbTextCompare) > 0 Then
                PortDt2 = Trim(Mid(line, InStr(line, "=", vbTextCompare) + 1))
                ' Only the value "1" changes anything; it checks Check_ASCorHEX, which selects HEX
                ' mode everywhere else.
                If PortDt2 = "1" Then
                    Me.Check_ASCorHEX.Checked = True
                    Me.But_OnOff.Text = "切断中"
                End If
            End If
            ' This key drives Check_Newline, which decides whether each received chunk gets its
            ' own line.
            If InStr(line, "DATA Binary", vbTextCompare) > 0 Then
                PortDt2 = Trim(Mid(line, InStr(line, "=", vbTextCompare) + 1))
                If PortDt2 = "1" Then
                    Me.Check_Newline.Checked = True
                End If
            End If
            If InStr(line, "DATA Max", vbTextCompare) > 0 Then
                ' Text_MAX is the length kept when the receive box grows past 500 characters.
                Me.Text_MAX.Text = Trim(Mid(line, InStr(line, "=", vbTextCompare) + 1))
            End If
        End While
        '終了処理
        sr.Close()

        Me.Text_Tx.Focus()
        Me.Text_Tx.Text = ""
    End Sub

    Private Sub But_End_Click(sender As System.Object, e As System.EventArgs) Handles But_End.Click
        ' The port is closed before the question, so it stays closed even if the user answers No.
        If SerialPort1.IsOpen Then
            SerialPort1.Close()
            Me.But_OnOff.Text = "切断中"
            Me.But_OnOff.BackColor = Color.Crimson
        End If

        Dim result As DialogResult = MessageBox.Show("終了しますか？", "終了確認",
                     MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        If result = System.Windows.Forms.DialogResult.No Then Exit Sub
        Application.Exit()
    End Sub

    ''' <summary>
    ''' Switching between ASCII and HEX closes any open port, so the user has to reconnect in the
    ''' new mode.
    ''' </summary>
    Private Sub Check_ASCorHEX_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Check_ASCorHEX.CheckedChanged
        If SerialPort1.IsOpen Then
            SerialPort1.Close()
            Me.But_OnOff.Text = "切断中"
            Me.But_OnOff.BackColor = Color.Crimson
        End If
    End Sub

    Private Sub GetUseComNo()
        ' Any error while listing is skipped, which can leave the combo empty.
        On Error Resume Next
        Dim sPorts() As String = SerialPort.GetPortNames
        Dim sPort As String

        For Each sPort In sPorts
            Combo_Ef_port.Items.Add(sPort)
        Next
    End Sub

    Private Sub Combo_Ef_port_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles Combo_Ef_port.SelectedIndexChanged
        On Error Resume Next
        ' Drops the first three characters of the port name, e.g. "COM12" becomes "12".
        Me.Text_ComPort.Text = Mid(Combo_Ef_port.Text, 4)
        PortNo = Me.Text_ComPort.Text
    End Sub

    Private Sub SerialPort1_DataReceived(sender As Object, e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerialPort1.DataReceived
        On Error Resume Next
        ' Returns without reading, so bytes that arrive while the button shows 切断中 stay queued in
        ' the port buffer.
        ' This runs on the port's thread, so the form's controls are read and set through Invoke.
        If SerialPort1.IsOpen = False Or Me.Invoke(Function() Me.But_OnOff.Text) = "切断中" Then
            Me.Invoke(Sub()
                          Me.But_OnOff.BackColor = Color.Crimson
                          Me.But_OnOff.Text = "切断中"
                      End Sub)
            Exit Sub
        End If
        'ASCII設定なら
        If Me.Invoke(Function() Me.Check_ASCorHEX.Checked) = False Then
            PortInData = SerialPort1.ReadLine

            Me.Invoke(New System.Windows.Forms.MethodInvoker(AddressOf Lbl_ref))
        Else
            'HEXの場合、受信データが1バイトしか入っていなかった場合、2バイトに変換して表示する
            Dim Deg As New MyDelegate(AddressOf AddTextHex)
            ' Sized from BytesToRead at this moment. Bytes that arrive later are left for a later
            ' event, and each byte read here is shown by its own Invoke call.
            Dim arTotalReadBytes(SerialPort1.BytesToRead - 1) As Byte
            Dim num As Integer
            SerialPort1.Read(arTotalReadBytes, 0, arTotalReadBytes.Length)
            For num = 0 To arTotalReadBytes.Length - 1
                Me.Invoke(Deg, New Object() {CInt(arTotalReadBytes(num))})
            Next
        End If

    End Sub

    ''' <summary>
    ''' Hex gives uppercase digits without a leading zero, so the padding turns 10 ("A") into "0A".
    ''' Each byte goes at the top of the box, so Text_Rx reads newest first.
    ''' </summary>
    Private Sub AddTextHex(ByVal num As Integer)
        On Error Resume Next
        Dim sHex As String
        sHex = Hex(num)
        '1バイトのとき
        sHex = sHex.PadLeft(2, "0"c)
        If Me.Check_Newline.Checked = False Then
            Me.Text_Rx.Text = sHex & Me.Text_Rx.Text
        Else
            Me.Text_Rx.Text = sHex & vbCrLf & Me.Text_Rx.Text
        End If

        '- 文字数が 500 を超えていたら古い をカット
        If Len(Me.Text_Rx.Text) > 500 Then
            Me.Text_Rx.Text = Mid(Me.Text_Rx.Text, 1, CInt(Me.Text_MAX.Text))
        End If

    End Sub

    ''' <summary>
    ''' Builds a displayable copy of PortInData in which every character that compares less than a
    ''' space becomes "･"; e.g. "AB" plus a carriage return becomes "AB･". It then adds the copy to
    ''' the top of Text_Rx the same way AddTextHex does.
    ''' </summary>
    Private Sub Lbl_ref()
        On Error Resume Next
        Dim lStr As String = ""
        Dim chr As String = ""

        lStr = ""
        '- PortInData の文字列の長さを取得
        Dim nLength As Integer = 0
        nLength = Len(PortInData)
        '- ループ開始
        For i As Integer = 1 To nLength Step 1
            '- 1 文字分取り出す
            chr = Mid(PortInData, i, 1)
            If chr < " " Then
                chr = "･"
            End If
            '- 格納する文字列の変数に文字を足していく
            lStr = lStr & chr
        Next i
        If Me.Check_Newline.Checked = False Then
            Me.Text_Rx.Text = lStr & Me.Text_Rx.Text
        Else
            Me.Text_Rx.Text = lStr & vbCrLf & Me.Text_Rx.Text
        End If

        '- 文字数が 500 を超えていたら古い をカット
        If Len(Me.Text_Rx.Text) > 500 Then
            Me.Text_Rx.Text = Mid(Me.Text_Rx.Text, 1, CInt(Me.Text_MAX.Text))
        End If

        ' Cleared so that a stale line is never shown twice.
        PortInData = ""
    End Sub

    ''' <summary>
    ''' Closes any open port, fills empty fields with the same defaults used at load, and rewrites
    ''' the whole settings file with five keys in the format the load loop reads.
    ''' </summary>
    Private Sub But_Regist_Click(sender As System.Object, e As System.EventArgs) Handles But_Regist.Click
        On Error Resume Next
        Dim PortDt2 As String = ""
        Dim S As String = ""

        If SerialPort1.IsOpen Then
            SerialPort1.Close()
            Me.But_OnOff.Text = "切断中"
            Me.But_OnOff.BackColor = Color.Crimson
        End If

        '指定したパス・ファイル名でファイル作成
        Dim sw As New System.IO.StreamWriter(Ful_name)

        ' Defaults are written back into the text boxes, so the screen matches what is saved.
        If Me.Text_ComPort.Text = "" Then Me.Text_ComPort.Text = "3"
        PortNo = Trim(Me.Text_ComPort.Text)

        If Me.Text_BaudRate.Text = "" Or Me.Text_BaudRate.Text = "0" Then Me.Text_BaudRate.Text = "9600,N,8,1"
        PortDt = Me.Text_BaudRate.Text

        ' Check boxes are stored as "0" or "1", which are the values the load loop tests.
        If Me.Check_ASCorHEX.Checked = False Then
            PortDt2 = "0"
        Else
            PortDt2 = "1"
        End If
        If Me.Check_Newline.Checked = False Then
            S = "0"
        Else
            S = "1"
        End If

        'ファイルを書き込む。
        sw.WriteLine("COMPORT = " & PortNo & vbCrLf &
                     "BAUDOT ETC = " & PortDt & vbCrLf &
                     "DATA TorB = " & PortDt2 & vbCrLf &
                     "DATA Binary = " & S & vbCrLf &
                     "DATA Max = " & Me.Text_MAX.Text)
        'ファイルを閉じる
        sw.Close()

        ' On Error Resume Next carries on past a file that can't be written, so the error is checked
        ' here.
        If Err.Number <> 0 Then
            MessageBox.Show("環境設定の内容を「PrinoVel.DAT」に登録出来ませんでした。")
            Exit Sub
        End If
        MessageBox.Show("環境設定の内容を「PrinoVel.DAT」として登録しました。")
    End Sub

    ''' <summary>
    ''' Sends only while the port is open, then stores the sent text in the history combo and clears
    ''' the input box.
    ''' </summary>
    Private Sub But_DtUp_Click(sender As System.Object, e As System.EventArgs) Handles But_DtUp.Click
        On Error Resume Next
        If SerialPort1.IsOpen = False Then
            Me.But_OnOff.Text = "切断中"
            Exit Sub
        End If
        '- 改行コード '\r' を削除
        Me.Text_Tx.Text = Replace(Me.Text_Tx.Text, vbCr, "")
        If Me.Check_ASCorHEX.Checked = True Then
            sendHexData(Me.Text_Tx.Text)
        Else
            ' WriteLine adds the port's NewLine after the explicit CRLF already appended here.
            SerialPort1.WriteLine(Me.Text_Tx.Text & vbCrLf)
        End If

        '- 送った文字を、一覧ボックスに追加しておく
        Combo_Tbuf.Items.Add(Me.Text_Tx.Text)

        Me.Text_Tx.Text = ""
        Me.Text_Tx.Focus()
    End Sub

    Private Sub But_End_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles But_End.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Enter Then
            ' Enter on the end button sends the input text rather than asking to quit.
            But_DtUp_Click(Nothing, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Turns text such as "FE,FE,0F" into bytes by reading each comma-separated part as base 16,
    ''' then writes them all in one call. An element that fails to convert leaves its byte as 0, and
    ''' the rest are still sent.
    ''' </summary>
    Friend Sub sendHexData(ByVal sData As String)
        On Error Resume Next

        Dim arrayHex() As String
        arrayHex = sData.Split(","c)

        'バイト列に格納
        Dim bytes(arrayHex.Length - 1) As Byte
        For i As Integer = 0 To arrayHex.Length - 1
            bytes(i) = Convert.ToInt32(arrayHex(i), 16)
        Next

        SerialPort1.Write(bytes, 0, bytes.Length)

    End Sub

    ''' <summary>
    ''' The caption is the connection state: "接続中" means connected and "切断中" means disconnected. It
    ''' is switched first and reset to "切断中" if the port turns out not to be open.
    ''' </summary>
    Private Sub But_OnOff_Click(sender As System.Object, e As System.EventArgs) Handles But_OnOff.Click
        On Error Resume Next
        If Me.But_OnOff.Text = "接続中" Then
            '- 通信を終了する
            Me.But_OnOff.Text = "切断中"
            If SerialPort1.IsOpen = False Then
                Me.But_OnOff.Text = "切断中"
                Exit Sub
            End If
            SerialPort1.Close()
        Else
            Me.But_OnOff.Text = "接続中"
            If SerialPort1.IsOpen = True Then Exit Sub
            '- 開始する場合、各項目の設定を読み込む
            SerialPort1.PortName = "COM" & PortNo
            ' Takes the text before the first comma, e.g. "9600,N,8,1" has its comma at 5, so
            ' Mid(…,1,4) gives "9600".
            SerialPort1.BaudRate = Mid(PortDt, 1, InStr(PortDt, ",", vbTextCompare) - 1)

            SerialPort1.Open()
            ' If Open raises an error, execution goes on here, so the failure is detected by
            ' IsOpen being False.
            If SerialPort1.IsOpen = False Then
                Me.But_OnOff.Text = "切断中"
                MessageBox.Show("接続出来ませんでした。　ﾎﾟｰﾄ = " & SerialPort1.IsOpen)
                Exit Sub
            End If
        End If

        ' The color follows the final caption: blue when connected, crimson when not.
        If Me.But_OnOff.Text = "接続中" Then
            Me.But_OnOff.BackColor = Color.Blue
        Else
            Me.But_OnOff.BackColor = Color.Crimson
        End If
        Me.But_OnOff.ForeColor = Color.Yellow
        Me.Text_Tx.Focus()
    End Sub

    Private Sub But_Tcls_Click(sender As System.Object, e As System.EventArgs) Handles But_Tcls.Click
        Me.Text_Tx.Text = ""
        Me.Text_Tx.Focus()
    End Sub

    Private Sub But_Rcls_Click(sender As System.Object, e As System.EventArgs) Handles But_Rcls.Click
        Me.Text_Rx.Text = ""
        PortInData = ""
        Me.Text_Tx.Focus()
    End Sub

    Private Sub Combo_Tbuf_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles Combo_Tbuf.SelectedIndexChanged
        On Error Resume Next
        Me.Text_Tx.Text = Me.Combo_Tbuf.Text
        Me.Text_Tx.Focus()
    End Sub

    ''' <summary>
    ''' Each hover handler turns its control pink and activates the form. The matching leave handler
    ''' restores that control's own color, and for this button the color follows the connection
    ''' caption.
    ''' </summary>
    Private Sub But_OnOff_MouseEnter(sender As Object, e As System.EventArgs) Handles But_OnOff.MouseEnter
        Me.But_OnOff.BackColor = Color.Pink
        Me.But_OnOff.ForeColor = Color.Black
        Activate()
    End Sub
    Private Sub But_OnOff_MouseLeave(sender As Object, e As System.EventArgs) Handles But_OnOff.MouseLeave
        If Me.But_OnOff.Text = "接続中" Then
            Me.But_OnOff.BackColor = Color.Blue
        Else
            Me.But_OnOff.BackColor = Color.Crimson
        End If
        Me.But_OnOff.ForeColor = Color.Yellow
    End Sub

    Private Sub But_Regist_MouseEnter(sender As Object, e As System.EventArgs) Handles But_Regist.MouseEnter
        Me.But_Regist.BackColor = Color.Pink
        Activate()
    End Sub
    Private Sub But_Regist_MouseLeave(sender As Object, e As System.EventArgs) Handles But_Regist.MouseLeave
        Me.But_Regist.BackColor = Color.GreenYellow
    End Sub

    Private Sub Combo_Ef_port_MouseEnter(sender As Object, e As System.EventArgs) Handles Combo_Ef_port.MouseEnter
        Me.Combo_Ef_port.BackColor = Color.Pink
        Activate()
    End Sub
    Private Sub Combo_Ef_port_MouseLeave(sender As Object, e As System.EventArgs) Handles Combo_Ef_port.MouseLeave
        Me.Combo_Ef_port.BackColor = Color.GreenYellow
    End Sub

    Private Sub Text_ComPort_MouseEnter(sender As Object, e As System.EventArgs) Handles Text_ComPort.MouseEnter
        Me.Text_ComPort.BackColor = Color.Pink
        Activate()
    End Sub
    Private Sub Text_ComPort_MouseLeave(sender As Object, e As System.EventArgs) Handles Text_ComPort.MouseLeave
        Me.Text_ComPort.BackColor = Color.GreenYellow
    End Sub

    Private Sub Text_BaudRate_MouseEnter(sender As Object, e As System.EventArgs) Handles Text_BaudRate.MouseEnter
        Me.Text_BaudRate.BackColor = Color.Pink
        Activate()
    End Sub
    Private Sub Text_BaudRate_MouseLeave(sender As Object, e As System.EventArgs) Handles Text_BaudRate.MouseLeave
        Me.Text_BaudRate.BackColor = Color.GreenYellow
    End Sub

    Private Sub Combo_Tbuf_MouseEnter(sender As Object, e As System.EventArgs) Handles Combo_Tbuf.MouseEnter
        Me.Combo_Tbuf.BackColor = Color.Pink
        Activate()
    End Sub

    Private Sub Combo_Tbuf_MouseLeave(sender As Object, e As System.EventArgs) Handles Combo_Tbuf.MouseLeave
        Me.Combo_Tbuf.BackColor = Color.Aquamarine
    End Sub

    Private Sub But_DtUp_MouseEnter(sender As Object, e As System.EventArgs) Handles But_DtUp.MouseEnter
        Me.But_DtUp.BackColor = Color.Pink
        Activate()
    End Sub

    Private Sub But_DtUp_MouseLeave(sender As Object, e As System.EventArgs) Handles But_DtUp.MouseLeave
        Me.But_DtUp.BackColor = Color.Aquamarine
    End Sub

    Private Sub But_Tcls_MouseEnter(sender As Object, e As System.EventArgs) Handles But_Tcls.MouseEnter
        Me.But_Tcls.BackColor = Color.Pink
        Activate()
    End Sub

    Private Sub But_Tcls_MouseLeave(sender As Object, e As System.EventArgs) Handles But_Tcls.MouseLeave
        Me.But_Tcls.BackColor = Color.Khaki
    End Sub

    Private Sub But_Rcls_MouseEnter(sender As Object, e As System.EventArgs) Handles But_Rcls.MouseEnter
        Me.But_Rcls.BackColor = Color.Pink
        Activate()
    End Sub

    Private Sub But_Rcls_MouseLeave(sender As Object, e As System.EventArgs) Handles But_Rcls.MouseLeave
        Me.But_Rcls.BackColor = Color.Khaki
    End Sub

    Private Sub But_End_MouseEnter(sender As Object, e As System.EventArgs) Handles But_End.MouseEnter
        Me.But_End.BackColor = Color.Pink
        Activate()
    End Sub

    Private Sub But_End_MouseLeave(sender As Object, e As System.EventArgs) Handles But_End.MouseLeave
        Me.But_End.BackColor = Color.Gold
    End Sub

    Private Sub But_Help_Click(sender As System.Object, e As System.EventArgs) Handles But_Help.Click
        ' Static help text with example inputs for each mode.
        MessageBox.Show("＜ モード別の入力例：等 ＞" & vbCrLf &
                        "★　HEXデータ入力例" & vbCrLf &
                        "(,)ｺﾛﾝで区切ります。" & vbCrLf &
                        "・　アイコム(IC-7800)無線機の例" & vbCrLf &
                        "FE,FE,6A,E0,0F,01,FD (ｽﾌﾟﾘｯﾄをｵﾝします)" & vbCrLf &
                        "FE,FE,6A,E0,0F,00,FD (ｽﾌﾟﾘｯﾄをｵﾝします)" & vbCrLf &
                        "FE,FE,6A,E0,00,30,04,12,28,FD (周波数を28.120.43に設定)" & vbCrLf &
                        "FD28120430036A54FEFE (周波数28.120.43の受信データ例)" & vbCrLf &
                        "★　ASCIIデータ入力例" & vbCrLf &
                        "・　RTC-59（ローテーターコントロール）の例" & vbCrLf &
                        "V (EEPROM に設定されている設定情報を液晶に表示)" & vbCrLf &
                        "C (方位角を1回送信)" & vbCrLf &
                        "M095 (３桁の095度の方位まで回転して、停止する)" & vbCrLf &
                        "● 注意 ●" & vbCrLf &
                        "特に「HEX/ASCII」設定確認後に接続してください。" & vbCrLf &
                        "HEX/ASCII 設定を誤るとハングアップします。" & vbCrLf &
                        "ハングアップした場合はタスクマネージャで強制終了させてください。")
    End Sub

    Private Sub Text_Tx_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles Text_Tx.KeyDown
        On Error Resume Next
        ' Enter sends only while the caption shows connected, and the box is cleared again after
        ' the send.
        If e.KeyCode = Keys.Enter And Me.But_OnOff.Text = "接続中" And Me.But_OnOff.Text <> "" Then
            But_DtUp_Click(Nothing, Nothing)
            Me.Text_Tx.Text = ""
        End If
    End Sub
End Class
