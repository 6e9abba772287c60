Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form デザイナで生成されたコード "

    '''<summary>
    '''デザイナ サポートに必要なメソッドです。
    '''このメソッドの内容をコード エディタで変更しないでください。
    '''</summary>
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.btnConnect = New System.Windows.Forms.Button
        Me.btnDisconnect = New System.Windows.Forms.Button
        Me.btnGetServerSetting = New System.Windows.Forms.Button
        Me.lblHost = New System.Windows.Forms.Label
        Me.lblPortNo = New System.Windows.Forms.Label
        Me.txtHost = New System.Windows.Forms.TextBox
        Me.txtPortNo = New System.Windows.Forms.TextBox
        Me.tabsPDFConvert = New System.Windows.Forms.TabControl
        Me.tabConvert = New System.Windows.Forms.TabPage
        Me.btnCancel1 = New System.Windows.Forms.Button
        Me.btnConvert = New System.Windows.Forms.Button
        Me.lblStatus1 = New System.Windows.Forms.Label
        Me.cbConfigFile1 = New System.Windows.Forms.CheckBox
        Me.cbOverWrite1 = New System.Windows.Forms.CheckBox
        Me.btnRefSaveFile1 = New System.Windows.Forms.Button
        Me.txtSaveFile1 = New System.Windows.Forms.TextBox
        Me.lblSaveFile1 = New System.Windows.Forms.Label
        Me.btnRefTarget1 = New System.Windows.Forms.Button
        Me.txtTargetFile1 = New System.Windows.Forms.TextBox
        Me.lblTargetFile1 = New System.Windows.Forms.Label
        Me.gbConfigFile1 = New System.Windows.Forms.GroupBox
        Me.txtUserPassword1 = New System.Windows.Forms.TextBox
        Me.lblUserPassword1 = New System.Windows.Forms.Label
        Me.txtOwnerPassword1 = New System.Windows.Forms.TextBox
        Me.lblOwnerPassword1 = New System.Windows.Forms.Label
        Me.btnRefConfig1 = New System.Windows.Forms.Button
        Me.txtConfigFile1 = New System.Windows.Forms.TextBox
        Me.lblConfigFile1 = New System.Windows.Forms.Label
        Me.tabCombine = New System.Windows.Forms.TabPage
        Me.btnRefTarget2_3 = New System.Windows.Forms.Button
        Me.txtTargetFile2_3 = New System.Windows.Forms.TextBox
        Me.lblTargetFile2_3 = New System.Windows.Forms.Label
        Me.btnRefTarget2_2 = New System.Windows.Forms.Button
        Me.txtTargetFile2_2 = New System.Windows.Forms.TextBox
        Me.lblTargetFile2_2 = New System.Windows.Forms.Label
        Me.btnCancel2 = New System.Windows.Forms.Button
        Me.btnCombine = New System.Windows.Forms.Button
        Me.lblStatus2 = New System.Windows.Forms.Label
        Me.cbConfigFile2 = New System.Windows.Forms.CheckBox
        Me.cbOverWrite2 = New System.Windows.Forms.CheckBox
        Me.btnRefSaveFile2 = New System.Windows.Forms.Button
        Me.txtSaveFile2 = New System.Windows.Forms.TextBox
        Me.lblSaveFile2 = New System.Windows.Forms.Label
        Me.btnRefTarget2_1 = New System.Windows.Forms.Button
        Me.txtTargetFile2_1 = New System.Windows.Forms.TextBox
        Me.lblTargetFile2_1 = New System.Windows.Forms.Label
        Me.gbConfigFile2 = New System.Windows.Forms.GroupBox
        Me.txtUserPassword2 = New System.Windows.Forms.TextBox
        Me.lblUserPassword2 = New System.Windows.Forms.Label
        Me.txtOwnerPassword2 = New System.Windows.Forms.TextBox
        Me.lblOwnerPassword2 = New System.Windows.Forms.Label
        Me.btnRefConfig2 = New System.Windows.Forms.Button
        Me.txtConfigFile2 = New System.Windows.Forms.TextBox
        Me.lblConfigFile2 = New System.Windows.Forms.Label
        Me.tabRotate = New System.Windows.Forms.TabPage
        Me.btnCancel3 = New System.Windows.Forms.Button
        Me.btnRotate = New System.Windows.Forms.Button
        Me.lblStatus3 = New System.Windows.Forms.Label
        Me.lblSecRem3_2 = New System.Windows.Forms.Label
        Me.lblSecRem3_1 = New System.Windows.Forms.Label
        Me.cbRemoveSecurity3 = New System.Windows.Forms.CheckBox
        Me.cbOverWrite3 = New System.Windows.Forms.CheckBox
        Me.txtRotatePassword = New System.Windows.Forms.TextBox
        Me.lblRotatePassword = New System.Windows.Forms.Label
        Me.rbRotateAngle3 = New System.Windows.Forms.RadioButton
        Me.rbRotateAngle2 = New System.Windows.Forms.RadioButton
        Me.rbRotateAngle1 = New System.Windows.Forms.RadioButton
        Me.lblPageAngle = New System.Windows.Forms.Label
        Me.lblRem3_5 = New System.Windows.Forms.Label
        Me.lblRem3_4 = New System.Windows.Forms.Label
        Me.lblRem3_3 = New System.Windows.Forms.Label
        Me.lblRem3_2 = New System.Windows.Forms.Label
        Me.lblRem3_1 = New System.Windows.Forms.Label
        Me.txtPageRange3 = New System.Windows.Forms.TextBox
        Me.lblPageRange3 = New System.Windows.Forms.Label
        Me.btnRefSaveFile3 = New System.Windows.Forms.Button
        Me.txtSaveFile3 = New System.Windows.Forms.TextBox
        Me.lblSaveFile3 = New System.Windows.Forms.Label
        Me.btnRefTarget3 = New System.Windows.Forms.Button
        Me.txtTargetFile3 = New System.Windows.Forms.TextBox
        Me.lblTargetFile3 = New System.Windows.Forms.Label
        Me.tabDelete = New System.Windows.Forms.TabPage
        Me.btnCancel4 = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.lblStatus4 = New System.Windows.Forms.Label
        Me.lblSecRem4_2 = New System.Windows.Forms.Label
        Me.lblSecRem4_1 = New System.Windows.Forms.Label
        Me.cbRemoveSecurity4 = New System.Windows.Forms.CheckBox
        Me.cbOverWrite4 = New System.Windows.Forms.CheckBox
        Me.txtDeletePassword = New System.Windows.Forms.TextBox
        Me.lblDeletePassword = New System.Windows.Forms.Label
        Me.lblRem4_4 = New System.Windows.Forms.Label
        Me.lblRem4_3 = New System.Windows.Forms.Label
        Me.lblRem4_2 = New System.Windows.Forms.Label
        Me.lblRem4_1 = New System.Windows.Forms.Label
        Me.txtPageRange4 = New System.Windows.Forms.TextBox
        Me.lblPageRange4 = New System.Windows.Forms.Label
        Me.btnRefSaveFile4 = New System.Windows.Forms.Button
        Me.txtSaveFile4 = New System.Windows.Forms.TextBox
        Me.lblSaveFile4 = New System.Windows.Forms.Label
        Me.btnRefTarget4 = New System.Windows.Forms.Button
        Me.txtTargetFile4 = New System.Windows.Forms.TextBox
        Me.lblTargetFile4 = New System.Windows.Forms.Label
        Me.tabSecurity = New System.Windows.Forms.TabPage
        Me.cbOverWrite5 = New System.Windows.Forms.CheckBox
        Me.btnCancel5 = New System.Windows.Forms.Button
        Me.btnRemoveSecurity = New System.Windows.Forms.Button
        Me.lblStatus5 = New System.Windows.Forms.Label
        Me.txtSecurityPassword = New System.Windows.Forms.TextBox
        Me.lblSecurityPassword = New System.Windows.Forms.Label
        Me.btnRefSaveFile5 = New System.Windows.Forms.Button
        Me.txtSaveFile5 = New System.Windows.Forms.TextBox
        Me.lblSaveFile5 = New System.Windows.Forms.Label
        Me.btnRefTarget5 = New System.Windows.Forms.Button
        Me.txtTargetFile5 = New System.Windows.Forms.TextBox
        Me.lblTargetFile5 = New System.Windows.Forms.Label
        Me.tabGetInformation = New System.Windows.Forms.TabPage
        Me.gbLibraryInfo = New System.Windows.Forms.GroupBox
        Me.lblLibraryInfo = New System.Windows.Forms.Label
        Me.gbServerInfo = New System.Windows.Forms.GroupBox
        Me.lblServerInfo = New System.Windows.Forms.Label
        Me.OpenFile = New System.Windows.Forms.OpenFileDialog
        Me.SaveFile = New System.Windows.Forms.SaveFileDialog
        Me.tabsPDFConvert.SuspendLayout()
        Me.tabConvert.SuspendLayout()
        Me.gbConfigFile1.SuspendLayout()
        Me.tabCombine.SuspendLayout()
        Me.gbConfigFile2.SuspendLayout()
        Me.tabRotate.SuspendLayout()
        Me.tabDelete.SuspendLayout()
        Me.tabSecurity.SuspendLayout()
        Me.tabGetInformation.SuspendLayout()
        Me.gbLibraryInfo.SuspendLayout()
        Me.gbServerInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnConnect
        '
        Me.btnConnect.Location = New System.Drawing.Point(8, 8)
        Me.btnConnect.Name = "btnConnect"
        Me.btnConnect.Size = New System.Drawing.Size(65, 25)
        Me.btnConnect.TabIndex = 0
        Me.btnConnect.Text = "接続"
        '
        'btnDisconnect
        '
        Me.btnDisconnect.Enabled = False
        Me.btnDisconnect.Location = New System.Drawing.Point(80, 8)
        Me.btnDisconnect.Name = "btnDisconnect"
        Me.btnDisconnect.Size = New System.Drawing.Size(65, 25)
        Me.btnDisconnect.TabIndex = 1
        Me.btnDisconnect.Text = "切断"
        '
        'btnGetServerSetting
        '
        Me.btnGetServerSetting.Enabled = False
        Me.btnGetServerSetting.Location = New System.Drawing.Point(152, 8)
        Me.btnGetServerSetting.Name = "btnGetServerSetting"
        Me.btnGetServerSetting.Size = New System.Drawing.Size(129, 25)
        Me.btnGetServerSetting.TabIndex = 2
        Me.btnGetServerSetting.Text = "変換設定ファイル取得"
        '
        'lblHost
        '
        Me.lblHost.AutoSize = True
        Me.lblHost.Location = New System.Drawing.Point(12, 45)
        Me.lblHost.Name = "lblHost"
        Me.lblHost.Size = New System.Drawing.Size(59, 15)
        Me.lblHost.TabIndex = 3
        Me.lblHost.Text = "ホスト名 ： "
        '
        'lblPortNo
        '
        Me.lblPortNo.AutoSize = True
        Me.lblPortNo.Location = New System.Drawing.Point(284, 45)
        Me.lblPortNo.Name = "lblPortNo"
        Me.lblPortNo.Size = New System.Drawing.Size(72, 15)
        Me.lblPortNo.TabIndex = 4
        Me.lblPortNo.Text = "ポート番号 ： "
        '
        'txtHost
        '
        Me.txtHost.BackColor = System.Drawing.SystemColors.Window
        Me.txtHost.Location = New System.Drawing.Point(64, 41)
        Me.txtHost.Name = "txtHost"
        Me.txtHost.Size = New System.Drawing.Size(201, 19)
        Me.txtHost.TabIndex = 5
        Me.txtHost.Text = "pdf.converter.example"
        '
        'txtPortNo
        '
        Me.txtPortNo.Location = New System.Drawing.Point(353, 41)
        Me.txtPortNo.Name = "txtPortNo"
        Me.txtPortNo.Size = New System.Drawing.Size(72, 19)
        Me.txtPortNo.TabIndex = 6
        Me.txtPortNo.Text = "15000"
        '
        'tabsPDFConvert
        '
        Me.tabsPDFConvert.Controls.Add(Me.tabConvert)
        Me.tabsPDFConvert.Controls.Add(Me.tabCombine)
        Me.tabsPDFConvert.Controls.Add(Me.tabRotate)
        Me.tabsPDFConvert.Controls.Add(Me.tabDelete)
        Me.tabsPDFConvert.Controls.Add(Me.tabSecurity)
        Me.tabsPDFConvert.Controls.Add(Me.tabGetInformation)
        Me.tabsPDFConvert.Location = New System.Drawing.Point(8, 76)
        Me.tabsPDFConvert.Name = "tabsPDFConvert"
        Me.tabsPDFConvert.SelectedIndex = 0
        Me.tabsPDFConvert.Size = New System.Drawing.Size(553, 401)
        Me.tabsPDFConvert.TabIndex = 7
        '
        'tabConvert
        '
        Me.tabConvert.Controls.Add(Me.btnCancel1)
        Me.tabConvert.Controls.Add(Me.btnConvert)
        Me.tabConvert.Controls.Add(Me.lblStatus1)
        Me.tabConvert.Controls.Add(Me.cbConfigFile1)
        Me.tabConvert.Controls.Add(Me.cbOverWrite1)
        Me.tabConvert.Controls.Add(Me.btnRefSaveFile1)
        Me.tabConvert.Controls.Add(Me.txtSaveFile1)
        Me.tabConvert.Controls.Add(Me.lblSaveFile1)
        Me.tabConvert.Controls.Add(Me.btnRefTarget1)
        Me.tabConvert.Controls.Add(Me.txtTargetFile1)
        Me.tabConvert.Controls.Add(Me.lblTargetFile1)
        Me.tabConvert.Controls.Add(Me.gbConfigFile1)
        Me.tabConvert.Location = New System.Drawing.Point(4, 21)
        Me.tabConvert.Name = "tabConvert"
        Me.tabConvert.Size = New System.Drawing.Size(545, 376)
        Me.tabConvert.TabIndex = 0
        Me.tabConvert.Text = "PDF変換"
        '
        'btnCancel1
        '
        Me.btnCancel1.Enabled = False
        Me.btnCancel1.Location = New System.Drawing.Point(280, 340)
        Me.btnCancel1.Name = "btnCancel1"
        Me.btnCancel1.Size = New System.Drawing.Size(73, 25)
        Me.btnCancel1.TabIndex = 11
        Me.btnCancel1.Text = "キャンセル"
        '
        'btnConvert
        '
        Me.btnConvert.Enabled = False
        Me.btnConvert.Location = New System.Drawing.Point(200, 340)
        Me.btnConvert.Name = "btnConvert"
        Me.btnConvert.Size = New System.Drawing.Size(73, 25)
        Me.btnConvert.TabIndex = 10
        Me.btnConvert.Text = "実行"
        '
        'lblStatus1
        '
        Me.lblStatus1.AutoSize = True
        Me.lblStatus1.Location = New System.Drawing.Point(8, 356)
        Me.lblStatus1.Name = "lblStatus1"
        Me.lblStatus1.Size = New System.Drawing.Size(56, 15)
        Me.lblStatus1.TabIndex = 9
        Me.lblStatus1.Text = "lblStatus1"
        '
        'cbConfigFile1
        '
        Me.cbConfigFile1.Location = New System.Drawing.Point(20, 98)
        Me.cbConfigFile1.Name = "cbConfigFile1"
        Me.cbConfigFile1.Size = New System.Drawing.Size(161, 21)
        Me.cbConfigFile1.TabIndex = 7
        Me.cbConfigFile1.Text = "変換設定ファイルを使用する"
        '
        'cbOverWrite1
        '
        Me.cbOverWrite1.Location = New System.Drawing.Point(20, 72)
        Me.cbOverWrite1.Name = "cbOverWrite1"
        Me.cbOverWrite1.Size = New System.Drawing.Size(249, 21)
        Me.cbOverWrite1.TabIndex = 6
        Me.cbOverWrite1.Text = "変換後ファイルが存在する場合は上書きする"
        '
        'btnRefSaveFile1
        '
        Me.btnRefSaveFile1.Location = New System.Drawing.Point(484, 40)
        Me.btnRefSaveFile1.Name = "btnRefSaveFile1"
        Me.btnRefSaveFile1.Size = New System.Drawing.Size(49, 21)
        Me.btnRefSaveFile1.TabIndex = 5
        Me.btnRefSaveFile1.Text = "参照"
        '
        'txtSaveFile1
        '
        Me.txtSaveFile1.Location = New System.Drawing.Point(119, 40)
        Me.txtSaveFile1.Name = "txtSaveFile1"
        Me.txtSaveFile1.Size = New System.Drawing.Size(358, 19)
        Me.txtSaveFile1.TabIndex = 4
        Me.txtSaveFile1.Text = ""
        '
        'lblSaveFile1
        '
        Me.lblSaveFile1.Location = New System.Drawing.Point(8, 44)
        Me.lblSaveFile1.Name = "lblSaveFile1"
        Me.lblSaveFile1.Size = New System.Drawing.Size(111, 12)
        Me.lblSaveFile1.TabIndex = 3
        Me.lblSaveFile1.Text = "変換後ファイル ： "
        Me.lblSaveFile1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnRefTarget1
        '
        Me.btnRefTarget1.Location = New System.Drawing.Point(484, 12)
        Me.btnRefTarget1.Name = "btnRefTarget1"
        Me.btnRefTarget1.Size = New System.Drawing.Size(49, 21)
        Me.btnRefTarget1.TabIndex = 2
        Me.btnRefTarget1.Text = "参照"
        '
        'txtTargetFile1
        '
        Me.txtTargetFile1.Location = New System.Drawing.Point(119, 12)
        Me.txtTargetFile1.Name = "txtTargetFile1"
        Me.txtTargetFile1.Size = New System.Drawing.Size(358, 19)
        Me.txtTargetFile1.TabIndex = 1
        Me.txtTargetFile1.Text = ""
        '
        'lblTargetFile1
        '
        Me.lblTargetFile1.Location = New System.Drawing.Point(8, 16)
        Me.lblTargetFile1.Name = "lblTargetFile1"
        Me.lblTargetFile1.Size = New System.Drawing.Size(111, 12)
        Me.lblTargetFile1.TabIndex = 0
        Me.lblTargetFile1.Text = "変換対象ファイル ： "
        Me.lblTargetFile1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'gbConfigFile1
        '
        Me.gbConfigFile1.Controls.Add(Me.txtUserPassword1)
        Me.gbConfigFile1.Controls.Add(Me.lblUserPassword1)
        Me.gbConfigFile1.Controls.Add(Me.txtOwnerPassword1)
        Me.gbConfigFile1.Controls.Add(Me.lblOwnerPassword1)
        Me.gbConfigFile1.Controls.Add(Me.btnRefConfig1)
        Me.gbConfigFile1.Controls.Add(Me.txtConfigFile1)
        Me.gbConfigFile1.Controls.Add(Me.lblConfigFile1)
        Me.gbConfigFile1.Location = New System.Drawing.Point(8, 102)
        Me.gbConfigFile1.Name = "gbConfigFile1"
        Me.gbConfigFile1.Size = New System.Drawing.Size(529, 121)
        Me.gbConfigFile1.TabIndex = 8
        Me.gbConfigFile1.TabStop = False
        '
        'txtUserPassword1
        '
        Me.txtUserPassword1.BackColor = System.Drawing.SystemColors.Control
        Me.txtUserPassword1.Enabled = False
        Me.txtUserPassword1.Location = New System.Drawing.Point(217, 56)
        Me.txtUserPassword1.Name = "txtUserPassword1"
        Me.txtUserPassword1.Size = New System.Drawing.Size(129, 19)
        Me.txtUserPassword1.TabIndex = 4
        Me.txtUserPassword1.Text = ""
        '
        'lblUserPassword1
        '
        Me.lblUserPassword1.Location = New System.Drawing.Point(40, 60)
        Me.lblUserPassword1.Name = "lblUserPassword1"
        Me.lblUserPassword1.Size = New System.Drawing.Size(177, 12)
        Me.lblUserPassword1.TabIndex = 3
        Me.lblUserPassword1.Text = "文書を開くためのパスワード ： "
        Me.lblUserPassword1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtOwnerPassword1
        '
        Me.txtOwnerPassword1.BackColor = System.Drawing.SystemColors.Control
        Me.txtOwnerPassword1.Enabled = False
        Me.txtOwnerPassword1.Location = New System.Drawing.Point(217, 84)
        Me.txtOwnerPassword1.Name = "txtOwnerPassword1"
        Me.txtOwnerPassword1.Size = New System.Drawing.Size(129, 19)
        Me.txtOwnerPassword1.TabIndex = 6
        Me.txtOwnerPassword1.Text = ""
        '
        'lblOwnerPassword1
        '
        Me.lblOwnerPassword1.Location = New System.Drawing.Point(40, 88)
        Me.lblOwnerPassword1.Name = "lblOwnerPassword1"
        Me.lblOwnerPassword1.Size = New System.Drawing.Size(177, 12)
        Me.lblOwnerPassword1.TabIndex = 5
        Me.lblOwnerPassword1.Text = "セキュリティ設定変更パスワード ： "
        Me.lblOwnerPassword1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnRefConfig1
        '
        Me.btnRefConfig1.Enabled = False
        Me.btnRefConfig1.Location = New System.Drawing.Point(468, 28)
        Me.btnRefConfig1.Name = "btnRefConfig1"
        Me.btnRefConfig1.Size = New System.Drawing.Size(49, 21)
        Me.btnRefConfig1.TabIndex = 2
        Me.btnRefConfig1.Text = "参照"
        '
        'txtConfigFile1
        '
        Me.txtConfigFile1.BackColor = System.Drawing.SystemColors.Control
        Me.txtConfigFile1.Enabled = False
        Me.txtConfigFile1.Location = New System.Drawing.Point(119, 28)
        Me.txtConfigFile1.Name = "txtConfigFile1"
        Me.txtConfigFile1.Size = New System.Drawing.Size(342, 19)
        Me.txtConfigFile1.TabIndex = 1
        Me.txtConfigFile1.Text = ""
        '
        'lblConfigFile1
        '
        Me.lblConfigFile1.AutoSize = True
        Me.lblConfigFile1.Location = New System.Drawing.Point(16, 32)
        Me.lblConfigFile1.Name = "lblConfigFile1"
        Me.lblConfigFile1.Size = New System.Drawing.Size(102, 15)
        Me.lblConfigFile1.TabIndex = 0
        Me.lblConfigFile1.Text = "変換設定ファイル ： "
        '
        'tabCombine
        '
        Me.tabCombine.Controls.Add(Me.btnRefTarget2_3)
        Me.tabCombine.Controls.Add(Me.txtTargetFile2_3)
        Me.tabCombine.Controls.Add(Me.lblTargetFile2_3)
        Me.tabCombine.Controls.Add(Me.btnRefTarget2_2)
        Me.tabCombine.Controls.Add(Me.txtTargetFile2_2)
        Me.tabCombine.Controls.Add(Me.lblTargetFile2_2)
        Me.tabCombine.Controls.Add(Me.btnCancel2)
        Me.tabCombine.Controls.Add(Me.btnCombine)
        Me.tabCombine.Controls.Add(Me.lblStatus2)
        Me.tabCombine.Controls.Add(Me.cbConfigFile2)
        Me.tabCombine.Controls.Add(Me.cbOverWrite2)
        Me.tabCombine.Controls.Add(Me.btnRefSaveFile2)
        Me.tabCombine.Controls.Add(Me.txtSaveFile2)
        Me.tabCombine.Controls.Add(Me.lblSaveFile2)
        Me.tabCombine.Controls.Add(Me.btnRefTarget2_1)
        Me.tabCombine.Controls.Add(Me.txtTargetFile2_1)
        Me.tabCombine.Controls.Add(Me.lblTargetFile2_1)
        Me.tabCombine.Controls.Add(Me.gbConfigFile2)
        Me.tabCombine.Location = New System.Drawing.Point(4, 21)
        Me.tabCombine.Name = "tabCombine"
        Me.tabCombine.Size = New System.Drawing.Size(545, 376)
        Me.tabCombine.TabIndex = 1
        Me.tabCombine.Text = "ファイル結合"
        '
        'btnRefTarget2_3
        '
        Me.btnRefTarget2_3.Location = New System.Drawing.Point(484, 68)
        Me.btnRefTarget2_3.Name = "btnRefTarget2_3"
        Me.btnRefTarget2_3.Size = New System.Drawing.Size(49, 21)
        Me.btnRefTarget2_3.TabIndex = 8
        Me.btnRefTarget2_3.Text = "参照"
        '
        'txtTargetFile2_3
        '
        Me.txtTargetFile2_3.Location = New System.Drawing.Point(119, 68)
        Me.txtTargetFile2_3.Name = "txtTargetFile2_3"
        Me.txtTargetFile2_3.Size = New System.Drawing.Size(358, 19)
        Me.txtTargetFile2_3.TabIndex = 7
        Me.txtTargetFile2_3.Text = ""
        '
        'lblTargetFile2_3
        '
        Me.lblTargetFile2_3.Location = New System.Drawing.Point(8, 72)
        Me.lblTargetFile2_3.Name = "lblTargetFile2_3"
        Me.lblTargetFile2_3.Size = New System.Drawing.Size(111, 12)
        Me.lblTargetFile2_3.TabIndex = 6
        Me.lblTargetFile2_3.Text = "変換対象ファイル３ ： "
        Me.lblTargetFile2_3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnRefTarget2_2
        '
        Me.btnRefTarget2_2.Location = New System.Drawing.Point(484, 40)
        Me.btnRefTarget2_2.Name = "btnRefTarget2_2"
        Me.btnRefTarget2_2.Size = New System.Drawing.Size(49, 21)
        Me.btnRefTarget2_2.TabIndex = 5
        Me.btnRefTarget2_2.Text = "参照"
        '
        'txtTargetFile2_2
        '
        Me.txtTargetFile2_2.Location = New System.Drawing.Point(119, 40)
        Me.txtTargetFile2_2.Name = "txtTargetFile2_2"
        Me.txtTargetFile2_2.Size = New System.Drawing.Size(358, 19)
        Me.txtTargetFile2_2.TabIndex = 4
        Me.txtTargetFile2_2.Text = ""
        '
        'lblTargetFile2_2
        '
        Me.lblTargetFile2_2.Location = New System.Drawing.Point(8, 44)
        Me.lblTargetFile2_2.Name = "lblTargetFile2_2"
        Me.lblTargetFile2_2.Size = New System.Drawing.Size(111, 12)
        Me.lblTargetFile2_2.TabIndex = 3
        Me.lblTargetFile2_2.Text = "変換対象ファイル２ ： "
        Me.lblTargetFile2_2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnCancel2
        '
        Me.btnCancel2.Enabled = False
        Me.btnCancel2.Location = New System.Drawing.Point(280, 340)
        Me.btnCancel2.Name = "btnCancel2"
        Me.btnCancel2.Size = New System.Drawing.Size(73, 25)
        Me.btnCancel2.TabIndex = 17
        Me.btnCancel2.Text = "キャンセル"
        '
        'btnCombine
        '
        Me.btnCombine.Enabled = False
        Me.btnCombine.Location = New System.Drawing.Point(200, 340)
        Me.btnCombine.Name = "btnCombine"
        Me.btnCombine.Size = New System.Drawing.Size(73, 25)
        Me.btnCombine.TabIndex = 16
        Me.btnCombine.Text = "実行"
        '
        'lblStatus2
        '
        Me.lblStatus2.AutoSize = True
        Me.lblStatus2.Location = New System.Drawing.Point(8, 356)
        Me.lblStatus2.Name = "lblStatus2"
        Me.lblStatus2.Size = New System.Drawing.Size(56, 15)
        Me.lblStatus2.TabIndex = 15
        Me.lblStatus2.Text = "lblStatus2"
        '
        'cbConfigFile2
        '
        Me.cbConfigFile2.Location = New System.Drawing.Point(20, 154)
        Me.cbConfigFile2.Name = "cbConfigFile2"
        Me.cbConfigFile2.Size = New System.Drawing.Size(161, 21)
        Me.cbConfigFile2.TabIndex = 13
        Me.cbConfigFile2.Text = "変換設定ファイルを使用する"
        '
        'cbOverWrite2
        '
        Me.cbOverWrite2.Location = New System.Drawing.Point(20, 128)
        Me.cbOverWrite2.Name = "cbOverWrite2"
        Me.cbOverWrite2.Size = New System.Drawing.Size(249, 21)
        Me.cbOverWrite2.TabIndex = 12
        Me.cbOverWrite2.Text = "変換後ファイルが存在する場合は上書きする"
        '
        'btnRefSaveFile2
        '
        Me.btnRefSaveFile2.Location = New System.Drawing.Point(484, 96)
        Me.btnRefSaveFile2.Name = "btnRefSaveFile2"
        Me.btnRefSaveFile2.Size = New System.Drawing.Size(49, 21)
        Me.btnRefSaveFile2.TabIndex = 11
        Me.btnRefSaveFile2.Text = "参照"
        '
        'txtSaveFile2
        '
        Me.txtSaveFile2.Location = New System.Drawing.Point(119, 96)
        Me.txtSaveFile2.Name = "txtSaveFile2"
        Me.txtSaveFile2.Size = New System.Drawing.Size(358, 19)
        Me.txtSaveFile2.TabIndex = 10
        Me.txtSaveFile2.Text = ""
        '
        'lblSaveFile2
        '
        Me.lblSaveFile2.Location = New System.Drawing.Point(8, 100)
        Me.lblSaveFile2.Name = "lblSaveFile2"
        Me.lblSaveFile2.Size = New System.Drawing.Size(111, 12)
        Me.lblSaveFile2.TabIndex = 9
        Me.lblSaveFile2.Text = "変換後ファイル ： "
        Me.lblSaveFile2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnRefTarget2_1
        '
        Me.btnRefTarget2_1.Location = New System.Drawing.Point(484, 12)
        Me.btnRefTarget2_1.Name = "btnRefTarget2_1"
        Me.btnRefTarget2_1.Size = New System.Drawing.Size(49, 21)
        Me.btnRefTarget2_1.TabIndex = 2
        Me.btnRefTarget2_1.Text = "参照"
        '
        'txtTargetFile2_1
        '
        Me.txtTargetFile2_1.Location = New System.Drawing.Point(119, 12)
        Me.txtTargetFile2_1.Name = "txtTargetFile2_1"
        Me.txtTargetFile2_1.Size = New System.Drawing.Size(358, 19)
        Me.txtTargetFile2_1.TabIndex = 1
        Me.txtTargetFile2_1.Text = ""
        '
        'lblTargetFile2_1
        '
        Me.lblTargetFile2_1.Location = New System.Drawing.Point(8, 16)
        Me.lblTargetFile2_1.Name = "lblTargetFile2_1"
        Me.lblTargetFile2_1.Size = New System.Drawing.Size(111, 12)
        Me.lblTargetFile2_1.TabIndex = 0
        Me.lblTargetFile2_1.Text = "変換対象ファイル１ ： "
        Me.lblTargetFile2_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'gbConfigFile2
        '
        Me.gbConfigFile2.Controls.Add(Me.txtUserPassword2)
        Me.gbConfigFile2.Controls.Add(Me.lblUserPassword2)
        Me.gbConfigFile2.Controls.Add(Me.txtOwnerPassword2)
        Me.gbConfigFile2.Controls.Add(Me.lblOwnerPassword2)
        Me.gbConfigFile2.Controls.Add(Me.btnRefConfig2)
        Me.gbConfigFile2.Controls.Add(Me.txtConfigFile2)
        Me.gbConfigFile2.Controls.Add(Me.lblConfigFile2)
        Me.gbConfigFile2.Location = New System.Drawing.Point(8, 158)
        Me.gbConfigFile2.Name = "gbConfigFile2"
        Me.gbConfigFile2.Size = New System.Drawing.Size(529, 121)
        Me.gbConfigFile2.TabIndex = 14
        Me.gbConfigFile2.TabStop = False
        '
        'txtUserPassword2
        '
        Me.txtUserPassword2.BackColor = System.Drawing.SystemColors.Control
        Me.txtUserPassword2.Enabled = False
        Me.txtUserPassword2.Location = New System.Drawing.Point(217, 56)
        Me.txtUserPassword2.Name = "txtUserPassword2"
        Me.txtUserPassword2.Size = New System.Drawing.Size(129, 19)
        Me.txtUserPassword2.TabIndex = 4
        Me.txtUserPassword2.Text = ""
        '
        'lblUserPassword2
        '
        Me.lblUserPassword2.Location = New System.Drawing.Point(40, 60)
        Me.lblUserPassword2.Name = "lblUserPassword2"
        Me.lblUserPassword2.Size = New System.Drawing.Size(177, 12)
        Me.lblUserPassword2.TabIndex = 3
        Me.lblUserPassword2.Text = "文書を開くためのパスワード ： "
        Me.lblUserPassword2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtOwnerPassword2
        '
        Me.txtOwnerPassword2.BackColor = System.Drawing.SystemColors.Control
        Me.txtOwnerPassword2.Enabled = False
        Me.txtOwnerPassword2.Location = New System.Drawing.Point(217, 84)
        Me.txtOwnerPassword2.Name = "txtOwnerPassword2"
        Me.txtOwnerPassword2.Size = New System.Drawing.Size(129, 19)
        Me.txtOwnerPassword2.TabIndex = 6
        Me.txtOwnerPassword2.Text = ""
        '
        'lblOwnerPassword2
        '
        Me.lblOwnerPassword2.Location = New System.Drawing.Point(40, 88)
        Me.lblOwnerPassword2.Name = "lblOwnerPassword2"
        Me.lblOwnerPassword2.Size = New System.Drawing.Size(177, 12)
        Me.lblOwnerPassword2.TabIndex = 5
        Me.lblOwnerPassword2.Text = "セキュリティ設定変更パスワード ： "
        Me.lblOwnerPassword2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnRefConfig2
        '
        Me.btnRefConfig2.Enabled = False
        Me.btnRefConfig2.Location = New System.Drawing.Point(468, 28)
        Me.btnRefConfig2.Name = "btnRefConfig2"
        Me.btnRefConfig2.Size = New System.Drawing.Size(49, 21)
        Me.btnRefConfig2.TabIndex = 2
        Me.btnRefConfig2.Text = "参照"
        '
        'txtConfigFile2
        '
        Me.txtConfigFile2.BackColor = System.Drawing.SystemColors.Control
        Me.txtConfigFile2.Enabled = False
        Me.txtConfigFile2.Location = New System.Drawing.Point(119, 28)
        Me.txtConfigFile2.Name = "txtConfigFile2"
        Me.txtConfigFile2.Size = New System.Drawing.Size(342, 19)
        Me.txtConfigFile2.TabIndex = 1
        Me.txtConfigFile2.Text = ""
        '
        'lblConfigFile2
        '
        Me.lblConfigFile2.AutoSize = True
        Me.lblConfigFile2.Location = New System.Drawing.Point(16, 32)
        Me.lblConfigFile2.Name = "lblConfigFile2"
        Me.lblConfigFile2.Size = New System.Drawing.Size(102, 15)
        Me.lblConfigFile2.TabIndex = 0
        Me.lblConfigFile2.Text = "変換設定ファイル ： "
        '
        'tabRotate
        '
        Me.tabRotate.Controls.Add(Me.btnCancel3)
        Me.tabRotate.Controls.Add(Me.btnRotate)
        Me.tabRotate.Controls.Add(Me.lblStatus3)
        Me.tabRotate.Controls.Add(Me.lblSecRem3_2)
        Me.tabRotate.Controls.Add(Me.lblSecRem3_1)
        Me.tabRotate.Controls.Add(Me.cbRemoveSecurity3)
        Me.tabRotate.Controls.Add(Me.cbOverWrite3)
        Me.tabRotate.Controls.Add(Me.txtRotatePassword)
        Me.tabRotate.Controls.Add(Me.lblRotatePassword)
        Me.tabRotate.Controls.Add(Me.rbRotateAngle3)
        Me.tabRotate.Controls.Add(Me.rbRotateAngle2)
        Me.tabRotate.Controls.Add(Me.rbRotateAngle1)
        Me.tabRotate.Controls.Add(Me.lblPageAngle)
        Me.tabRotate.Controls.Add(Me.lblRem3_5)
        Me.tabRotate.Controls.Add(Me.lblRem3_4)
        Me.tabRotate.Controls.Add(Me.lblRem3_3)
        Me.tabRotate.Controls.Add(Me.lblRem3_2)
        Me.tabRotate.Controls.Add(Me.lblRem3_1)
        Me.tabRotate.Controls.Add(Me.txtPageRange3)
        Me.tabRotate.Controls.Add(Me.lblPageRange3)
        Me.tabRotate.Controls.Add(Me.btnRefSaveFile3)
        Me.tabRotate.Controls.Add(Me.txtSaveFile3)
        Me.tabRotate.Controls.Add(Me.lblSaveFile3)
        Me.tabRotate.Controls.Add(Me.btnRefTarget3)
        Me.tabRotate.Controls.Add(Me.txtTargetFile3)
        Me.tabRotate.Controls.Add(Me.lblTargetFile3)
        Me.tabRotate.Location = New System.Drawing.Point(4, 21)
        Me.tabRotate.Name = "tabRotate"
        Me.tabRotate.Size = New System.Drawing.Size(545, 376)
        Me.tabRotate.TabIndex = 2
        Me.tabRotate.Text = "ページ回転"
        '
        'btnCancel3
        '
        Me.btnCancel3.Enabled = False
        Me.btnCancel3.Location = New System.Drawing.Point(280, 340)
        Me.btnCancel3.Name = "btnCancel3"
        Me.btnCancel3.Size = New System.Drawing.Size(73, 25)
        Me.btnCancel3.TabIndex = 25
        Me.btnCancel3.Text = "キャンセル"
        '
        'btnRotate
        '
        Me.btnRotate.Enabled = False
        Me.btnRotate.Location = New System.Drawing.Point(200, 340)
        Me.btnRotate.Name = "btnRotate"
        Me.btnRotate.Size = New System.Drawing.Size(73, 25)
        Me.btnRotate.TabIndex = 24
        Me.btnRotate.Text = "実行"
        '
        'lblStatus3
        '
        Me.lblStatus3.AutoSize = True
        Me.lblStatus3.Location = New System.Drawing.Point(8, 356)
        Me.lblStatus3.Name = "lblStatus3"
        Me.lblStatus3.Size = New System.Drawing.Size(56, 15)
        Me.lblStatus3.TabIndex = 23
        Me.lblStatus3.Text = "lblStatus3"
        '
        'lblSecRem3_2
        '
        Me.lblSecRem3_2.Location = New System.Drawing.Point(141, 312)
        Me.lblSecRem3_2.Name = "lblSecRem3_2"
        Me.lblSecRem3_2.Size = New System.Drawing.Size(306, 12)
        Me.lblSecRem3_2.TabIndex = 22
        Me.lblSecRem3_2.Text = "セキュリティ設定変更パスワードを入力する必要があります。"
        '
        'lblSecRem3_1
        '
        Me.lblSecRem3_1.Location = New System.Drawing.Point(125, 296)
        Me.lblSecRem3_1.Name = "lblSecRem3_1"
        Me.lblSecRem3_1.Size = New System.Drawing.Size(407, 12)
        Me.lblSecRem3_1.TabIndex = 21
        Me.lblSecRem3_1.Text = "※ セキュリティ設定変更パスワードが設定されているファイルの解除を行う場合、"
        '
        'cbRemoveSecurity3
        '
        Me.cbRemoveSecurity3.Location = New System.Drawing.Point(119, 268)
        Me.cbRemoveSecurity3.Name = "cbRemoveSecurity3"
        Me.cbRemoveSecurity3.Size = New System.Drawing.Size(145, 21)
        Me.cbRemoveSecurity3.TabIndex = 20
        Me.cbRemoveSecurity3.Text = "セキュリティを解除する"
        '
        'cbOverWrite3
        '
        Me.cbOverWrite3.Location = New System.Drawing.Point(119, 244)
        Me.cbOverWrite3.Name = "cbOverWrite3"
        Me.cbOverWrite3.Size = New System.Drawing.Size(249, 21)
        Me.cbOverWrite3.TabIndex = 19
        Me.cbOverWrite3.Text = "変換後ファイルが存在する場合は上書きする"
        '
        'txtRotatePassword
        '
        Me.txtRotatePassword.Location = New System.Drawing.Point(119, 214)
        Me.txtRotatePassword.Name = "txtRotatePassword"
        Me.txtRotatePassword.Size = New System.Drawing.Size(121, 19)
        Me.txtRotatePassword.TabIndex = 18
        Me.txtRotatePassword.Text = ""
        '
        'lblRotatePassword
        '
        Me.lblRotatePassword.Location = New System.Drawing.Point(8, 218)
        Me.lblRotatePassword.Name = "lblRotatePassword"
        Me.lblRotatePassword.Size = New System.Drawing.Size(111, 12)
        Me.lblRotatePassword.TabIndex = 17
        Me.lblRotatePassword.Text = "パスワード ： "
        Me.lblRotatePassword.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rbRotateAngle3
        '
        Me.rbRotateAngle3.Location = New System.Drawing.Point(240, 191)
        Me.rbRotateAngle3.Name = "rbRotateAngle3"
        Me.rbRotateAngle3.Size = New System.Drawing.Size(53, 17)
        Me.rbRotateAngle3.TabIndex = 16
        Me.rbRotateAngle3.Text = "右90°"
        '
        'rbRotateAngle2
        '
        Me.rbRotateAngle2.Location = New System.Drawing.Point(184, 191)
        Me.rbRotateAngle2.Name = "rbRotateAngle2"
        Me.rbRotateAngle2.Size = New System.Drawing.Size(53, 17)
        Me.rbRotateAngle2.TabIndex = 15
        Me.rbRotateAngle2.Text = "180°"
        '
        'rbRotateAngle1
        '
        Me.rbRotateAngle1.Checked = True
        Me.rbRotateAngle1.Location = New System.Drawing.Point(122, 191)
        Me.rbRotateAngle1.Name = "rbRotateAngle1"
        Me.rbRotateAngle1.Size = New System.Drawing.Size(53, 17)
        Me.rbRotateAngle1.TabIndex = 14
        Me.rbRotateAngle1.TabStop = True
        Me.rbRotateAngle1.Text = "左90°"
        '
        'lblPageAngle
        '
        Me.lblPageAngle.Location = New System.Drawing.Point(8, 192)
        Me.lblPageAngle.Name = "lblPageAngle"
        Me.lblPageAngle.Size = New System.Drawing.Size(112, 12)
        Me.lblPageAngle.TabIndex = 13
        Me.lblPageAngle.Text = "回転角度 ： "
        Me.lblPageAngle.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRem3_5
        '
        Me.lblRem3_5.Location = New System.Drawing.Point(125, 168)
        Me.lblRem3_5.Name = "lblRem3_5"
        Me.lblRem3_5.Size = New System.Drawing.Size(295, 12)
        Me.lblRem3_5.TabIndex = 12
        Me.lblRem3_5.Text = "※ 全ページを回転する場合、指定する必要はありません。"
        '
        'lblRem3_4
        '
        Me.lblRem3_4.Location = New System.Drawing.Point(141, 149)
        Me.lblRem3_4.Name = "lblRem3_4"
        Me.lblRem3_4.Size = New System.Drawing.Size(286, 12)
        Me.lblRem3_4.TabIndex = 11
        Me.lblRem3_4.Text = "2, 5, 6, 7, 8 ページと 15ページ以降全てが回転されます。"
        '
        'lblRem3_3
        '
        Me.lblRem3_3.Location = New System.Drawing.Point(141, 133)
        Me.lblRem3_3.Name = "lblRem3_3"
        Me.lblRem3_3.Size = New System.Drawing.Size(186, 12)
        Me.lblRem3_3.TabIndex = 10
        Me.lblRem3_3.Text = "例えば 2, 5-8 15- と指定した場合、"
        '
        'lblRem3_2
        '
        Me.lblRem3_2.Location = New System.Drawing.Point(141, 112)
        Me.lblRem3_2.Name = "lblRem3_2"
        Me.lblRem3_2.Size = New System.Drawing.Size(221, 12)
        Me.lblRem3_2.TabIndex = 9
        Me.lblRem3_2.Text = "4-8 のようにページ範囲を指定してください。"
        '
        'lblRem3_1
        '
        Me.lblRem3_1.Location = New System.Drawing.Point(125, 96)
        Me.lblRem3_1.Name = "lblRem3_1"
        Me.lblRem3_1.Size = New System.Drawing.Size(304, 12)
        Me.lblRem3_1.TabIndex = 8
        Me.lblRem3_1.Text = "※ 1,3,6 のようにページ番号をカンマで区切って指定するか、"
        '
        'txtPageRange3
        '
        Me.txtPageRange3.Location = New System.Drawing.Point(119, 68)
        Me.txtPageRange3.Name = "txtPageRange3"
        Me.txtPageRange3.Size = New System.Drawing.Size(358, 19)
        Me.txtPageRange3.TabIndex = 7
        Me.txtPageRange3.Text = ""
        '
        'lblPageRange3
        '
        Me.lblPageRange3.Location = New System.Drawing.Point(8, 72)
        Me.lblPageRange3.Name = "lblPageRange3"
        Me.lblPageRange3.Size = New System.Drawing.Size(111, 12)
        Me.lblPageRange3.TabIndex = 6
        Me.lblPageRange3.Text = "ページ範囲 ： "
        Me.lblPageRange3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnRefSaveFile3
        '
        Me.btnRefSaveFile3.Location = New System.Drawing.Point(484, 40)
        Me.btnRefSaveFile3.Name = "btnRefSaveFile3"
        Me.btnRefSaveFile3.Size = New System.Drawing.Size(49, 21)
        Me.btnRefSaveFile3.TabIndex = 5
        Me.btnRefSaveFile3.Text = "参照"
        '
        'txtSaveFile3
        '
        Me.txtSaveFile3.Location = New System.Drawing.Point(119, 40)
        Me.txtSaveFile3.Name = "txtSaveFile3"
        Me.txtSaveFile3.Size = New System.Drawing.Size(358, 19)
        Me.txtSaveFile3.TabIndex = 4
        Me.txtSaveFile3.Text = ""
        '
        'lblSaveFile3
        '
        Me.lblSaveFile3.Location = New System.Drawing.Point(8, 44)
        Me.lblSaveFile3.Name = "lblSaveFile3"
        Me.lblSaveFile3.Size = New System.Drawing.Size(111, 12)
        Me.lblSaveFile3.TabIndex = 3
        Me.lblSaveFile3.Text = "変換後ファイル ： "
        Me.lblSaveFile3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnRefTarget3
        '
        Me.btnRefTarget3.Location = New System.Drawing.Point(484, 12)
        Me.btnRefTarget3.Name = "btnRefTarget3"
        Me.btnRefTarget3.Size = New System.Drawing.Size(49, 21)
        Me.btnRefTarget3.TabIndex = 2
        Me.btnRefTarget3.Text = "参照"
        '
        'txtTargetFile3
        '
        Me.txtTargetFile3.Location = New System.Drawing.Point(119, 12)
        Me.txtTargetFile3.Name = "txtTargetFile3"
        Me.txtTargetFile3.Size = New System.Drawing.Size(358, 19)
        Me.txtTargetFile3.TabIndex = 1
        Me.txtTargetFile3.Text = ""
        '
        'lblTargetFile3
        '
        Me.lblTargetFile3.Location = New System.Drawing.Point(8, 16)
        Me.lblTargetFile3.Name = "lblTargetFile3"
        Me.lblTargetFile3.Size = New System.Drawing.Size(111, 12)
        Me.lblTargetFile3.TabIndex = 0
        Me.lblTargetFile3.Text = "対象PDFファイル ： "
        Me.lblTargetFile3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tabDelete
        '
        Me.tabDelete.Controls.Add(Me.btnCancel4)
        Me.tabDelete.Controls.Add(Me.btnDelete)
        Me.tabDelete.Controls.Add(Me.lblStatus4)
        Me.tabDelete.Controls.Add(Me.lblSecRem4_2)
        Me.tabDelete.Controls.Add(Me.lblSecRem4_1)
        Me.tabDelete.Controls.Add(Me.cbRemoveSecurity4)
        Me.tabDelete.Controls.Add(Me.cbOverWrite4)
        Me.tabDelete.Controls.Add(Me.txtDeletePassword)
        Me.tabDelete.Controls.Add(Me.lblDeletePassword)
        Me.tabDelete.Controls.Add(Me.lblRem4_4)
        Me.tabDelete.Controls.Add(Me.lblRem4_3)
        Me.tabDelete.Controls.Add(Me.lblRem4_2)
        Me.tabDelete.Controls.Add(Me.lblRem4_1)
        Me.tabDelete.Controls.Add(Me.txtPageRange4)
        Me.tabDelete.Controls.Add(Me.lblPageRange4)
        Me.tabDelete.Controls.Add(Me.btnRefSaveFile4)
        Me.tabDelete.Controls.Add(Me.txtSaveFile4)
        Me.tabDelete.Controls.Add(Me.lblSaveFile4)
        Me.tabDelete.Controls.Add(Me.btnRefTarget4)
        Me.tabDelete.Controls.Add(Me.txtTargetFile4)
        Me.tabDelete.Controls.Add(Me.lblTargetFile4)
        Me.tabDelete.Location = New System.Drawing.Point(4, 21)
        Me.tabDelete.Name = "tabDelete"
        Me.tabDelete.Size = New System.Drawing.Size(545, 376)
        Me.tabDelete.TabIndex = 3
        Me.tabDelete.Text = "ページ削除"
        '
        'btnCancel4
        '
        Me.btnCancel4.Enabled = False
        Me.btnCancel4.Location = New System.Drawing.Point(280, 340)
        Me.btnCancel4.Name = "btnCancel4"
        Me.btnCancel4.Size = New System.Drawing.Size(73, 25)
        Me.btnCancel4.TabIndex = 21
        Me.btnCancel4.Text = "キャンセル"
        '
        'btnDelete
        '
        Me.btnDelete.Enabled = False
        Me.btnDelete.Location = New System.Drawing.Point(200, 340)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(73, 25)
        Me.btnDelete.TabIndex = 20
        Me.btnDelete.Text = "実行"
        '
        'lblStatus4
        '
        Me.lblStatus4.AutoSize = True
        Me.lblStatus4.Location = New System.Drawing.Point(8, 356)
        Me.lblStatus4.Name = "lblStatus4"
        Me.lblStatus4.Size = New System.Drawing.Size(56, 15)
        Me.lblStatus4.TabIndex = 19
        Me.lblStatus4.Text = "lblStatus4"
        '
        'lblSecRem4_2
        '
        Me.lblSecRem4_2.Location = New System.Drawing.Point(141, 264)
        Me.lblSecRem4_2.Name = "lblSecRem4_2"
        Me.lblSecRem4_2.Size = New System.Drawing.Size(306, 12)
        Me.lblSecRem4_2.TabIndex = 18
        Me.lblSecRem4_2.Text = "セキュリティ設定変更パスワードを入力する必要があります。"
        '
        'lblSecRem4_1
        '
        Me.lblSecRem4_1.Location = New System.Drawing.Point(125, 248)
        Me.lblSecRem4_1.Name = "lblSecRem4_1"
        Me.lblSecRem4_1.Size = New System.Drawing.Size(407, 12)
        Me.lblSecRem4_1.TabIndex = 17
        Me.lblSecRem4_1.Text = "※ セキュリティ設定変更パスワードが設定されているファイルの解除を行う場合、"
        '
        'cbRemoveSecurity4
        '
        Me.cbRemoveSecurity4.Location = New System.Drawing.Point(119, 220)
        Me.cbRemoveSecurity4.Name = "cbRemoveSecurity4"
        Me.cbRemoveSecurity4.Size = New System.Drawing.Size(145, 21)
        Me.cbRemoveSecurity4.TabIndex = 16
        Me.cbRemoveSecurity4.Text = "セキュリティを解除する"
        '
        'cbOverWrite4
        '
        Me.cbOverWrite4.Location = New System.Drawing.Point(119, 196)
        Me.cbOverWrite4.Name = "cbOverWrite4"
        Me.cbOverWrite4.Size = New System.Drawing.Size(249, 21)
        Me.cbOverWrite4.TabIndex = 15
        Me.cbOverWrite4.Text = "変換後ファイルが存在する場合は上書きする"
        '
        'txtDeletePassword
        '
        Me.txtDeletePassword.Location = New System.Drawing.Point(119, 168)
        Me.txtDeletePassword.Name = "txtDeletePassword"
        Me.txtDeletePassword.Size = New System.Drawing.Size(121, 19)
        Me.txtDeletePassword.TabIndex = 14
        Me.txtDeletePassword.Text = ""
        '
        'lblDeletePassword
        '
        Me.lblDeletePassword.Location = New System.Drawing.Point(8, 172)
        Me.lblDeletePassword.Name = "lblDeletePassword"
        Me.lblDeletePassword.Size = New System.Drawing.Size(111, 12)
        Me.lblDeletePassword.TabIndex = 13
        Me.lblDeletePassword.Text = "パスワード ： "
        Me.lblDeletePassword.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRem4_4
        '
        Me.lblRem4_4.Location = New System.Drawing.Point(141, 149)
        Me.lblRem4_4.Name = "lblRem4_4"
        Me.lblRem4_4.Size = New System.Drawing.Size(286, 12)
        Me.lblRem4_4.TabIndex = 11
        Me.lblRem4_4.Text = "2, 5, 6, 7, 8 ページと 15ページ以降全てが削除されます。"
        '
        'lblRem4_3
        '
        Me.lblRem4_3.Location = New System.Drawing.Point(141, 133)
        Me.lblRem4_3.Name = "lblRem4_3"
        Me.lblRem4_3.Size = New System.Drawing.Size(186, 12)
        Me.lblRem4_3.TabIndex = 10
        Me.lblRem4_3.Text = "例えば 2, 5-8 15- と指定した場合、"
        '
        'lblRem4_2
        '
        Me.lblRem4_2.Location = New System.Drawing.Point(141, 112)
        Me.lblRem4_2.Name = "lblRem4_2"
        Me.lblRem4_2.Size = New System.Drawing.Size(221, 12)
        Me.lblRem4_2.TabIndex = 9
        Me.lblRem4_2.Text = "4-8 のようにページ範囲を指定してください。"
        '
        'lblRem4_1
        '
        Me.lblRem4_1.Location = New System.Drawing.Point(125, 96)
        Me.lblRem4_1.Name = "lblRem4_1"
        Me.lblRem4_1.Size = New System.Drawing.Size(304, 12)
        Me.lblRem4_1.TabIndex = 8
        Me.lblRem4_1.Text = "※ 1,3,6 のようにページ番号をカンマで区切って指定するか、"
        '
        'txtPageRange4
        '
        Me.txtPageRange4.Location = New System.Drawing.Point(119, 68)
        Me.txtPageRange4.Name = "txtPageRange4"
        Me.txtPageRange4.Size = New System.Drawing.Size(358, 19)
        Me.txtPageRange4.TabIndex = 7
        Me.txtPageRange4.Text = ""
        '
        'lblPageRange4
        '
        Me.lblPageRange4.Location = New System.Drawing.Point(8, 72)
        Me.lblPageRange4.Name = "lblPageRange4"
        Me.lblPageRange4.Size = New System.Drawing.Size(111, 12)
        Me.lblPageRange4.TabIndex = 6
        Me.lblPageRange4.Text = "ページ範囲 ： "
        Me.lblPageRange4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnRefSaveFile4
        '
        Me.btnRefSaveFile4.Location = New System.Drawing.Point(484, 40)
        Me.btnRefSaveFile4.Name = "btnRefSaveFile4"
        Me.btnRefSaveFile4.Size = New System.Drawing.Size(49, 21)
        Me.btnRefSaveFile4.TabIndex = 5
        Me.btnRefSaveFile4.Text = "参照"
        '
        'txtSaveFile4
        '
        Me.txtSaveFile4.Location = New System.Drawing.Point(119, 40)
        Me.txtSaveFile4.Name = "txtSaveFile4"
        Me.txtSaveFile4.Size = New System.Drawing.Size(358, 19)
        Me.txtSaveFile4.TabIndex = 4
        Me.txtSaveFile4.Text = ""
        '
        'lblSaveFile4
        '
        Me.lblSaveFile4.Location = New System.Drawing.Point(8, 44)
        Me.lblSaveFile4.Name = "lblSaveFile4"
        Me.lblSaveFile4.Size = New System.Drawing.Size(111, 12)
        Me.lblSaveFile4.TabIndex = 3
        Me.lblSaveFile4.Text = "変換後ファイル ： "
        Me.lblSaveFile4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnRefTarget4
        '
        Me.btnRefTarget4.Location = New System.Drawing.Point(484, 12)
        Me.btnRefTarget4.Name = "btnRefTarget4"
        Me.btnRefTarget4.Size = New System.Drawing.Size(49, 21)
        Me.btnRefTarget4.TabIndex = 2
        Me.btnRefTarget4.Text = "参照"
        '
        'txtTargetFile4
        '
        Me.txtTargetFile4.Location = New System.Drawing.Point(119, 12)
        Me.txtTargetFile4.Name = "txtTargetFile4"
        Me.txtTargetFile4.Size = New System.Drawing.Size(358, 19)
        Me.txtTargetFile4.TabIndex = 1
        Me.txtTargetFile4.Text = ""
        '
        'lblTargetFile4
        '
        Me.lblTargetFile4.Location = New System.Drawing.Point(8, 16)
        Me.lblTargetFile4.Name = "lblTargetFile4"
        Me.lblTargetFile4.Size = New System.Drawing.Size(111, 12)
        Me.lblTargetFile4.TabIndex = 0
        Me.lblTargetFile4.Text = "対象PDFファイル ： "
        Me.lblTargetFile4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tabSecurity
        '
        Me.tabSecurity.Controls.Add(Me.cbOverWrite5)
        Me.tabSecurity.Controls.Add(Me.btnCancel5)
        Me.tabSecurity.Controls.Add(Me.btnRemoveSecurity)
        Me.tabSecurity.Controls.Add(Me.lblStatus5)
        Me.tabSecurity.Controls.Add(Me.txtSecurityPassword)
        Me.tabSecurity.Controls.Add(Me.lblSecurityPassword)
        Me.tabSecurity.Controls.Add(Me.btnRefSaveFile5)
        Me.tabSecurity.Controls.Add(Me.txtSaveFile5)
        Me.tabSecurity.Controls.Add(Me.lblSaveFile5)
        Me.tabSecurity.Controls.Add(Me.btnRefTarget5)
        Me.tabSecurity.Controls.Add(Me.txtTargetFile5)
        Me.tabSecurity.Controls.Add(Me.lblTargetFile5)
        Me.tabSecurity.Location = New System.Drawing.Point(4, 21)
        Me.tabSecurity.Name = "tabSecurity"
        Me.tabSecurity.Size = New System.Drawing.Size(545, 376)
        Me.tabSecurity.TabIndex = 4
        Me.tabSecurity.Text = "セキュリティ解除"
        '
        'cbOverWrite5
        '
        Me.cbOverWrite5.Location = New System.Drawing.Point(119, 100)
        Me.cbOverWrite5.Name = "cbOverWrite5"
        Me.cbOverWrite5.Size = New System.Drawing.Size(249, 21)
        Me.cbOverWrite5.TabIndex = 8
        Me.cbOverWrite5.Text = "変換後ファイルが存在する場合は上書きする"
        '
        'btnCancel5
        '
        Me.btnCancel5.Enabled = False
        Me.btnCancel5.Location = New System.Drawing.Point(280, 340)
        Me.btnCancel5.Name = "btnCancel5"
        Me.btnCancel5.Size = New System.Drawing.Size(73, 25)
        Me.btnCancel5.TabIndex = 11
        Me.btnCancel5.Text = "キャンセル"
        '
        'btnRemoveSecurity
        '
        Me.btnRemoveSecurity.Enabled = False
        Me.btnRemoveSecurity.Location = New System.Drawing.Point(200, 340)
        Me.btnRemoveSecurity.Name = "btnRemoveSecurity"
        Me.btnRemoveSecurity.Size = New System.Drawing.Size(73, 25)
        Me.btnRemoveSecurity.TabIndex = 10
        Me.btnRemoveSecurity.Text = "実行"
        '
        'lblStatus5
        '
        Me.lblStatus5.AutoSize = True
        Me.lblStatus5.Location = New System.Drawing.Point(8, 356)
        Me.lblStatus5.Name = "lblStatus5"
        Me.lblStatus5.Size = New System.Drawing.Size(56, 15)
        Me.lblStatus5.TabIndex = 9
        Me.lblStatus5.Text = "lblStatus5"
        '
        'txtSecurityPassword
        '
        Me.txtSecurityPassword.Location = New System.Drawing.Point(119, 68)
        Me.txtSecurityPassword.Name = "txtSecurityPassword"
        Me.txtSecurityPassword.Size = New System.Drawing.Size(121, 19)
        Me.txtSecurityPassword.TabIndex = 7
        Me.txtSecurityPassword.Text = ""
        '
        'lblSecurityPassword
        '
        Me.lblSecurityPassword.Location = New System.Drawing.Point(8, 72)
        Me.lblSecurityPassword.Name = "lblSecurityPassword"
        Me.lblSecurityPassword.Size = New System.Drawing.Size(111, 12)
        Me.lblSecurityPassword.TabIndex = 6
        Me.lblSecurityPassword.Text = "パスワード ： "
        Me.lblSecurityPassword.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnRefSaveFile5
        '
        Me.btnRefSaveFile5.Location = New System.Drawing.Point(484, 40)
        Me.btnRefSaveFile5.Name = "btnRefSaveFile5"
        Me.btnRefSaveFile5.Size = New System.Drawing.Size(49, 21)
        Me.btnRefSaveFile5.TabIndex = 5
        Me.btnRefSaveFile5.Text = "参照"
        '
        'txtSaveFile5
        '
        Me.txtSaveFile5.Location = New System.Drawing.Point(119, 40)
        Me.txtSaveFile5.Name = "txtSaveFile5"
        Me.txtSaveFile5.Size = New System.Drawing.Size(358, 19)
        Me.txtSaveFile5.TabIndex = 4
        Me.txtSaveFile5.Text = ""
        '
        'lblSaveFile5
        '
        Me.lblSaveFile5.Location = New System.Drawing.Point(8, 44)
        Me.lblSaveFile5.Name = "lblSaveFile5"
        Me.lblSaveFile5.Size = New System.Drawing.Size(111, 12)
        Me.lblSaveFile5.TabIndex = 3
        Me.lblSaveFile5.Text = "変換後ファイル ： "
        Me.lblSaveFile5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnRefTarget5
        '
        Me.btnRefTarget5.Location = New System.Drawing.Point(484, 12)
        Me.btnRefTarget5.Name = "btnRefTarget5"
        Me.btnRefTarget5.Size = New System.Drawing.Size(49, 21)
        Me.btnRefTarget5.TabIndex = 2
        Me.btnRefTarget5.Text = "参照"
        '
        'txtTargetFile5
        '
        Me.txtTargetFile5.Location = New System.Drawing.Point(119, 12)
        Me.txtTargetFile5.Name = "txtTargetFile5"
        Me.txtTargetFile5.Size = New System.Drawing.Size(358, 19)
        Me.txtTargetFile5.TabIndex = 1
        Me.txtTargetFile5.Text = ""
        '
        'lblTargetFile5
        '
        Me.lblTargetFile5.Location = New System.Drawing.Point(8, 16)
        Me.lblTargetFile5.Name = "lblTargetFile5"
        Me.lblTargetFile5.Size = New System.Drawing.Size(111, 12)
        Me.lblTargetFile5.TabIndex = 0
        Me.lblTargetFile5.Text = "対象PDFファイル ： "
        Me.lblTargetFile5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tabGetInformation
        '
        Me.tabGetInformation.Controls.Add(Me.gbLibraryInfo)
        Me.tabGetInformation.Controls.Add(Me.gbServerInfo)
        Me.tabGetInformation.Location = New System.Drawing.Point(4, 21)
        Me.tabGetInformation.Name = "tabGetInformation"
        Me.tabGetInformation.Size = New System.Drawing.Size(545, 376)
        Me.tabGetInformation.TabIndex = 5
        Me.tabGetInformation.Text = "サーバー/ライブラリ情報"
        '
        'gbLibraryInfo
        '
        Me.gbLibraryInfo.Controls.Add(Me.lblLibraryInfo)
        Me.gbLibraryInfo.Location = New System.Drawing.Point(276, 8)
        Me.gbLibraryInfo.Name = "gbLibraryInfo"
        Me.gbLibraryInfo.Size = New System.Drawing.Size(265, 361)
        Me.gbLibraryInfo.TabIndex = 1
        Me.gbLibraryInfo.TabStop = False
        Me.gbLibraryInfo.Text = "ライブラリ情報"
        '
        'lblLibraryInfo
        '
        Me.lblLibraryInfo.BackColor = System.Drawing.SystemColors.Window
        Me.lblLibraryInfo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLibraryInfo.Location = New System.Drawing.Point(8, 16)
        Me.lblLibraryInfo.Name = "lblLibraryInfo"
        Me.lblLibraryInfo.Size = New System.Drawing.Size(247, 337)
        Me.lblLibraryInfo.TabIndex = 0
        '
        'gbServerInfo
        '
        Me.gbServerInfo.Controls.Add(Me.lblServerInfo)
        Me.gbServerInfo.Location = New System.Drawing.Point(4, 8)
        Me.gbServerInfo.Name = "gbServerInfo"
        Me.gbServerInfo.Size = New System.Drawing.Size(265, 361)
        Me.gbServerInfo.TabIndex = 0
        Me.gbServerInfo.TabStop = False
        Me.gbServerInfo.Text = "サーバー情報"
        '
        'lblServerInfo
        '
        Me.lblServerInfo.BackColor = System.Drawing.SystemColors.Window
        Me.lblServerInfo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblServerInfo.Location = New System.Drawing.Point(8, 16)
        Me.lblServerInfo.Name = "lblServerInfo"
        Me.lblServerInfo.Size = New System.Drawing.Size(247, 337)
        Me.lblServerInfo.TabIndex = 0
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(569, 485)
        Me.Controls.Add(Me.tabsPDFConvert)
        Me.Controls.Add(Me.txtPortNo)
        Me.Controls.Add(Me.txtHost)
        Me.Controls.Add(Me.lblPortNo)
        Me.Controls.Add(Me.lblHost)
        Me.Controls.Add(Me.btnGetServerSetting)
        Me.Controls.Add(Me.btnDisconnect)
        Me.Controls.Add(Me.btnConnect)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Form1"
        Me.tabsPDFConvert.ResumeLayout(False)
        Me.tabConvert.ResumeLayout(False)
        Me.gbConfigFile1.ResumeLayout(False)
        Me.tabCombine.ResumeLayout(False)
        Me.gbConfigFile2.ResumeLayout(False)
        Me.tabRotate.ResumeLayout(False)
        Me.tabDelete.ResumeLayout(False)
        Me.tabSecurity.ResumeLayout(False)
        Me.tabGetInformation.ResumeLayout(False)
        Me.gbLibraryInfo.ResumeLayout(False)
        Me.gbServerInfo.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
