<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TermMain
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TermMain))
        Me.But_OnOff = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Check_Newline = New System.Windows.Forms.CheckBox()
        Me.Check_ASCorHEX = New System.Windows.Forms.CheckBox()
        Me.Combo_Ef_port = New System.Windows.Forms.ComboBox()
        Me.Text_BaudRate = New System.Windows.Forms.TextBox()
        Me.Text_ComPort = New System.Windows.Forms.TextBox()
        Me.But_Regist = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Text_Tx = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Text_Rx = New System.Windows.Forms.TextBox()
        Me.But_DtUp = New System.Windows.Forms.Button()
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.But_Tcls = New System.Windows.Forms.Button()
        Me.But_Rcls = New System.Windows.Forms.Button()
        Me.Combo_Tbuf = New System.Windows.Forms.ComboBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.But_Help = New System.Windows.Forms.Button()
        Me.But_End = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Text_MAX = New System.Windows.Forms.TextBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'But_OnOff
        '
        Me.But_OnOff.BackColor = System.Drawing.Color.Crimson
        Me.But_OnOff.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.But_OnOff.ForeColor = System.Drawing.Color.Yellow
        Me.But_OnOff.Location = New System.Drawing.Point(208, 5)
        Me.But_OnOff.Name = "But_OnOff"
        Me.But_OnOff.Size = New System.Drawing.Size(71, 34)
        Me.But_OnOff.TabIndex = 0
        Me.But_OnOff.Text = "切断中"
        Me.ToolTip1.SetToolTip(Me.But_OnOff, "接続・切断表示と切り替え" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　(ドグルスイッチ)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "「ＡＳＣＩＩ⇔ＨＥＸ」を誤るとハングアップします。")
        Me.But_OnOff.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Text_MAX)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Check_Newline)
        Me.GroupBox1.Controls.Add(Me.Check_ASCorHEX)
        Me.GroupBox1.Controls.Add(Me.Combo_Ef_port)
        Me.GroupBox1.Controls.Add(Me.Text_BaudRate)
        Me.GroupBox1.Controls.Add(Me.Text_ComPort)
        Me.GroupBox1.Controls.Add(Me.But_Regist)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 45)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(304, 124)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "環境設定"
        '
        'Check_Newline
        '
        Me.Check_Newline.AutoSize = True
        Me.Check_Newline.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Check_Newline.Location = New System.Drawing.Point(122, 104)
        Me.Check_Newline.Name = "Check_Newline"
        Me.Check_Newline.Size = New System.Drawing.Size(82, 17)
        Me.Check_Newline.TabIndex = 12
        Me.Check_Newline.Text = "改行表示"
        Me.ToolTip1.SetToolTip(Me.Check_Newline, "データの表示方法" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　レ　＝　ポートにデータが入る都度改行" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　□　＝　ベタ表示(改行なし)")
        Me.Check_Newline.UseVisualStyleBackColor = True
        '
        'Check_ASCorHEX
        '
        Me.Check_ASCorHEX.AutoSize = True
        Me.Check_ASCorHEX.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Check_ASCorHEX.Location = New System.Drawing.Point(9, 103)
        Me.Check_ASCorHEX.Name = "Check_ASCorHEX"
        Me.Check_ASCorHEX.Size = New System.Drawing.Size(96, 17)
        Me.Check_ASCorHEX.TabIndex = 11
        Me.Check_ASCorHEX.Text = "ASCII/HEX"
        Me.ToolTip1.SetToolTip(Me.Check_ASCorHEX, "コムポートより受信するデータ形式を選択します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　レ　＝　ＨＥＸ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　□　＝　ＡＳＣＩＩ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "注意" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ＨＥＸとＡＳＣＩＩを誤って使用するとハングアップします" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "新しいデータが上（前）に表示されHEXの場合で1バイト入力の場合は2バイトに変換しています。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "接続中に設定変更を行うと、切断されます。")
        Me.Check_ASCorHEX.UseVisualStyleBackColor = True
        '
        'Combo_Ef_port
        '
        Me.Combo_Ef_port.BackColor = System.Drawing.Color.GreenYellow
        Me.Combo_Ef_port.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Combo_Ef_port.FormattingEnabled = True
        Me.Combo_Ef_port.Location = New System.Drawing.Point(96, 17)
        Me.Combo_Ef_port.Name = "Combo_Ef_port"
        Me.Combo_Ef_port.Size = New System.Drawing.Size(94, 21)
        Me.Combo_Ef_port.TabIndex = 6
        Me.Combo_Ef_port.Text = "ポート選択"
        Me.ToolTip1.SetToolTip(Me.Combo_Ef_port, "有効ポート表示、選択" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　有効ポートを表示、選択で「Ｃｏｍ Ｐｏｒｔ」テキスト欄に書き込み")
        '
        'Text_BaudRate
        '
        Me.Text_BaudRate.BackColor = System.Drawing.Color.GreenYellow
        Me.Text_BaudRate.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_BaudRate.Location = New System.Drawing.Point(96, 71)
        Me.Text_BaudRate.Name = "Text_BaudRate"
        Me.Text_BaudRate.Size = New System.Drawing.Size(111, 23)
        Me.Text_BaudRate.TabIndex = 5
        Me.Text_BaudRate.Text = "9600,N,8,1"
        Me.Text_BaudRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.Text_BaudRate, "ボーレイトを記載します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　変更した場合は、右の環境登録・再起動で有効となります。")
        '
        'Text_ComPort
        '
        Me.Text_ComPort.BackColor = System.Drawing.Color.GreenYellow
        Me.Text_ComPort.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_ComPort.Location = New System.Drawing.Point(96, 43)
        Me.Text_ComPort.Name = "Text_ComPort"
        Me.Text_ComPort.Size = New System.Drawing.Size(39, 23)
        Me.Text_ComPort.TabIndex = 4
        Me.Text_ComPort.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.Text_ComPort, "登録されているコムポートを表示します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　変更は上の「有効ポート」より選択します。")
        '
        'But_Regist
        '
        Me.But_Regist.BackColor = System.Drawing.Color.GreenYellow
        Me.But_Regist.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.But_Regist.Location = New System.Drawing.Point(213, 74)
        Me.But_Regist.Name = "But_Regist"
        Me.But_Regist.Size = New System.Drawing.Size(83, 44)
        Me.But_Regist.TabIndex = 3
        Me.But_Regist.Text = "環境登録"
        Me.ToolTip1.SetToolTip(Me.But_Regist, "環境ファイルへデータを保存します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　保存名は「PrinoVel.DAT」て同一フォルダーに作成します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　左記を変更した場合は登録保存" & _
        "してください。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　再起動後からその設定で使用できます。")
        Me.But_Regist.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(6, 74)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(82, 15)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Baud Rate"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(6, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(76, 15)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Com Port"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "有効ポート"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Text_Tx)
        Me.GroupBox2.Location = New System.Drawing.Point(7, 174)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(304, 74)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Ｓｅｎｄ Ｔｅｘｔ"
        '
        'Text_Tx
        '
        Me.Text_Tx.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text_Tx.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Text_Tx.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_Tx.Location = New System.Drawing.Point(3, 15)
        Me.Text_Tx.MaxLength = 300
        Me.Text_Tx.Multiline = True
        Me.Text_Tx.Name = "Text_Tx"
        Me.Text_Tx.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Text_Tx.Size = New System.Drawing.Size(298, 113)
        Me.Text_Tx.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.Text_Tx, "コムポートへ送るコマンドを記入します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　「Ｄａｔａ送信」ボタンで送信します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　送信内容は「" & _
                "送信コマンド」に保存され再利用ができま" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Ｈｅｘデータ記入方法例" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ｺﾛﾝで区切ります。(ｱｲｺﾑの例)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "FE,FE,6A,E0,0F,01,FD　(ｽﾌﾟﾘｯﾄ" & _
                "をｵﾝします)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "FE,FE,6A,E0,0F,00,FD　(ｽﾌﾟﾘｯﾄをｵﾝします)")
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.Text_Rx)
        Me.GroupBox3.Location = New System.Drawing.Point(7, 293)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(304, 189)
        Me.GroupBox3.TabIndex = 4
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Ｒｅｃｅｉｖｅ Ｔｅｘｔ"
        '
        'Text_Rx
        '
        Me.Text_Rx.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Text_Rx.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Text_Rx.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_Rx.Location = New System.Drawing.Point(3, 15)
        Me.Text_Rx.MaxLength = 500
        Me.Text_Rx.Multiline = True
        Me.Text_Rx.Name = "Text_Rx"
        Me.Text_Rx.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Text_Rx.Size = New System.Drawing.Size(298, 171)
        Me.Text_Rx.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.Text_Rx, "コムポートから取り込んだデータを表示します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　上下画面の大きさによりオートスクロールします。")
        '
        'But_DtUp
        '
        Me.But_DtUp.BackColor = System.Drawing.Color.Aquamarine
        Me.But_DtUp.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.But_DtUp.Location = New System.Drawing.Point(10, 254)
        Me.But_DtUp.Name = "But_DtUp"
        Me.But_DtUp.Size = New System.Drawing.Size(92, 34)
        Me.But_DtUp.TabIndex = 5
        Me.But_DtUp.Text = "Ｄａｔａ送信"
        Me.ToolTip1.SetToolTip(Me.But_DtUp, "「Ｓｅｎｄ Ｔｅｘｔ」欄のコマンドをコムポートに送信します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　送信した内容は右の「送信済コマンド」に保存され再利用ができます。")
        Me.But_DtUp.UseVisualStyleBackColor = False
        '
        'SerialPort1
        '
        Me.SerialPort1.DiscardNull = True
        Me.SerialPort1.DtrEnable = True
        Me.SerialPort1.RtsEnable = True
        '
        'But_Tcls
        '
        Me.But_Tcls.BackColor = System.Drawing.Color.Khaki
        Me.But_Tcls.Location = New System.Drawing.Point(261, 254)
        Me.But_Tcls.Name = "But_Tcls"
        Me.But_Tcls.Size = New System.Drawing.Size(42, 19)
        Me.But_Tcls.TabIndex = 6
        Me.But_Tcls.Text = "CLS"
        Me.ToolTip1.SetToolTip(Me.But_Tcls, "「Ｓｅｎｄ Ｔｅｘｔ」欄をクリアーします。")
        Me.But_Tcls.UseVisualStyleBackColor = False
        '
        'But_Rcls
        '
        Me.But_Rcls.BackColor = System.Drawing.Color.Khaki
        Me.But_Rcls.Location = New System.Drawing.Point(261, 278)
        Me.But_Rcls.Name = "But_Rcls"
        Me.But_Rcls.Size = New System.Drawing.Size(42, 19)
        Me.But_Rcls.TabIndex = 7
        Me.But_Rcls.Text = "CLS"
        Me.ToolTip1.SetToolTip(Me.But_Rcls, "「Ｒｅｃｅｉｖｅ Ｔｅｘｔ」欄をクリアーします。")
        Me.But_Rcls.UseVisualStyleBackColor = False
        '
        'Combo_Tbuf
        '
        Me.Combo_Tbuf.BackColor = System.Drawing.Color.Aquamarine
        Me.Combo_Tbuf.FormattingEnabled = True
        Me.Combo_Tbuf.Location = New System.Drawing.Point(104, 256)
        Me.Combo_Tbuf.Name = "Combo_Tbuf"
        Me.Combo_Tbuf.Size = New System.Drawing.Size(101, 20)
        Me.Combo_Tbuf.TabIndex = 8
        Me.Combo_Tbuf.Text = "送信済コマンド"
        Me.ToolTip1.SetToolTip(Me.Combo_Tbuf, "記載内容をクリックでそのコマンドを「Ｓｅｎｄ Ｔｅｘｔ」に書き込みます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　ＤＡＴＡ送信ボタンをクリックして送信した内容を保存します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　保存したコマンドを選択で再利" & _
                "用ができます。")
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(72, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(36, 11)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Ver2.2"
        Me.ToolTip1.SetToolTip(Me.Label4, "製作開始日 2014/09/03")
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(144, 11)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(65, 24)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "接続⇔切断" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　　切替"
        Me.ToolTip1.SetToolTip(Me.Label5, "「ＡＳＣＩＩ⇔ＨＥＸ」のモードを設定・確認後に接続してください。")
        '
        'But_Help
        '
        Me.But_Help.Location = New System.Drawing.Point(211, 256)
        Me.But_Help.Name = "But_Help"
        Me.But_Help.Size = New System.Drawing.Size(44, 19)
        Me.But_Help.TabIndex = 9
        Me.But_Help.Text = "HELP"
        Me.ToolTip1.SetToolTip(Me.But_Help, "入力例、注意事項等が記入されています。")
        Me.But_Help.UseVisualStyleBackColor = True
        '
        'But_End
        '
        Me.But_End.BackColor = System.Drawing.Color.Gold
        Me.But_End.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.But_End.Location = New System.Drawing.Point(6, 5)
        Me.But_End.Name = "But_End"
        Me.But_End.Size = New System.Drawing.Size(62, 32)
        Me.But_End.TabIndex = 12
        Me.But_End.Text = "終了"
        Me.ToolTip1.SetToolTip(Me.But_End, "プログラムを終了します。")
        Me.But_End.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(217, 22)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(81, 13)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "ＭＡＸ表示数"
        '
        'Text_MAX
        '
        Me.Text_MAX.BackColor = System.Drawing.Color.GreenYellow
        Me.Text_MAX.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_MAX.Location = New System.Drawing.Point(220, 44)
        Me.Text_MAX.Name = "Text_MAX"
        Me.Text_MAX.Size = New System.Drawing.Size(57, 22)
        Me.Text_MAX.TabIndex = 14
        Me.Text_MAX.Text = "1000"
        Me.Text_MAX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.Text_MAX, "Ｒｅｃｅｉｖｅ Ｔｅｘｔへの最大表示数" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　設定数を超えた文字は古いものから削除していきます。")
        '
        'TermMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(315, 484)
        Me.ControlBox = False
        Me.Controls.Add(Me.But_End)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.But_Help)
        Me.Controls.Add(Me.Combo_Tbuf)
        Me.Controls.Add(Me.But_Rcls)
        Me.Controls.Add(Me.But_Tcls)
        Me.Controls.Add(Me.But_DtUp)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.But_OnOff)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "TermMain"
        Me.Text = "PrinoVel"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents But_OnOff As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Combo_Ef_port As System.Windows.Forms.ComboBox
    Friend WithEvents Text_BaudRate As System.Windows.Forms.TextBox
    Friend WithEvents Text_ComPort As System.Windows.Forms.TextBox
    Friend WithEvents But_Regist As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Text_Tx As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Text_Rx As System.Windows.Forms.TextBox
    Friend WithEvents But_DtUp As System.Windows.Forms.Button
    Friend WithEvents SerialPort1 As System.IO.Ports.SerialPort
    Friend WithEvents But_Tcls As System.Windows.Forms.Button
    Friend WithEvents But_Rcls As System.Windows.Forms.Button
    Friend WithEvents Combo_Tbuf As System.Windows.Forms.ComboBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Check_ASCorHEX As System.Windows.Forms.CheckBox
    Friend WithEvents Check_Newline As System.Windows.Forms.CheckBox
    Friend WithEvents But_Help As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents But_End As System.Windows.Forms.Button
    Friend WithEvents Text_MAX As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label

End Class
