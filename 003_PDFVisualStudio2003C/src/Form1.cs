/*
 * Drives a PDF server client through the awPDF functions from a six-tab Windows Forms dialog:
 * connect and disconnect, PDF conversion, file combining, page rotation, page deletion, security
 * removal, and server and library information. Connecting stores a session ID in SID, and every
 * later call passes it along. Each Run button calls BeginJob, may do some preparation checked by
 * StartFailed, starts the job, and hands the start result to WaitJob, which polls
 * awPDF_CheckStatus and pumps messages until the job reaches a terminal status. The shared Cancel
 * handler runs from inside that pumping and sets CancelFlg, so WaitJob returns quietly afterwards.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.IO;
using System.Windows.Forms;

namespace PDFVisualStudio2003C
{
  /// <summary>
  /// Form1 の概要の説明です。
  /// </summary>
  public partial class Form1 : System.Windows.Forms.Form
  {
    private System.Windows.Forms.Button btnConnect;
    private System.Windows.Forms.Button btnGetServerSetting;
    private System.Windows.Forms.Label lblHost;
    private System.Windows.Forms.TextBox txtHost;
    private System.Windows.Forms.Label lblPortNo;
    private System.Windows.Forms.TextBox txtPortNo;
    private System.Windows.Forms.TabControl tabsPDFConvert;
    private System.Windows.Forms.TabPage tabConvert;
    private System.Windows.Forms.TabPage tabCombine;
    private System.Windows.Forms.TabPage tabRotate;
    private System.Windows.Forms.TabPage tabDelete;
    private System.Windows.Forms.TabPage tabSecurity;
    private System.Windows.Forms.TabPage tabGetInformation;
    private System.Windows.Forms.Label lblTargetFile1;
    private System.Windows.Forms.TextBox txtTargetFile1;
    private System.Windows.Forms.Button btnRefTarget1;
    private System.Windows.Forms.Label lblSaveFile1;
    private System.Windows.Forms.TextBox txtSaveFile1;
    private System.Windows.Forms.Button btnRefSaveFile1;
    private System.Windows.Forms.CheckBox cbOverWrite1;
    private System.Windows.Forms.CheckBox cbConfigFile1;
    private System.Windows.Forms.GroupBox gbConfigFile1;
    private System.Windows.Forms.Label lblConfigFile1;
    private System.Windows.Forms.TextBox txtConfigFile1;
    private System.Windows.Forms.Button btnRefConfig1;
    private System.Windows.Forms.Label lblOwnerPassword1;
    private System.Windows.Forms.TextBox txtOwnerPassword1;
    private System.Windows.Forms.TextBox txtUserPassword1;
    private System.Windows.Forms.Label lblStatus1;
    private System.Windows.Forms.Button btnConvert;
    private System.Windows.Forms.Button btnCancel1;
    private System.Windows.Forms.Label lblUserPassword1;
    private System.Windows.Forms.Button btnCancel2;
    private System.Windows.Forms.Button btnCombine;
    private System.Windows.Forms.CheckBox cbConfigFile2;
    private System.Windows.Forms.CheckBox cbOverWrite2;
    private System.Windows.Forms.Button btnRefSaveFile2;
    private System.Windows.Forms.TextBox txtSaveFile2;
    private System.Windows.Forms.Label lblSaveFile2;
    private System.Windows.Forms.Button btnRefTarget2_1;
    private System.Windows.Forms.TextBox txtTargetFile2_1;
    private System.Windows.Forms.Label lblTargetFile2_1;
    private System.Windows.Forms.GroupBox gbConfigFile2;
    private System.Windows.Forms.TextBox txtUserPassword2;
    private System.Windows.Forms.Label lblUserPassword2;
    private System.Windows.Forms.TextBox txtOwnerPassword2;
    private System.Windows.Forms.Label lblOwnerPassword2;
    private System.Windows.Forms.Button btnRefConfig2;
    private System.Windows.Forms.TextBox txtConfigFile2;
    private System.Windows.Forms.Label lblConfigFile2;
    private System.Windows.Forms.Label lblStatus2;
    private System.Windows.Forms.Button btnRefTarget2_2;
    private System.Windows.Forms.TextBox txtTargetFile2_2;
    private System.Windows.Forms.Label lblTargetFile2_2;
    private System.Windows.Forms.Button btnRefTarget2_3;
    private System.Windows.Forms.TextBox txtTargetFile2_3;
    private System.Windows.Forms.Label lblTargetFile2_3;
    private System.Windows.Forms.Button btnCancel3;
    private System.Windows.Forms.Button btnRotate;
    private System.Windows.Forms.Label lblStatus3;
    private System.Windows.Forms.CheckBox cbOverWrite3;
    private System.Windows.Forms.Button btnSaveFile3;
    private System.Windows.Forms.TextBox txtSaveFile3;
    private System.Windows.Forms.Label lblSaveFile3;
    private System.Windows.Forms.Button btnRefTarget3;
    private System.Windows.Forms.TextBox txtTargetFile3;
    private System.Windows.Forms.Label lblTargetFile3;
    private System.Windows.Forms.Label lblPageRange3;
    private System.Windows.Forms.TextBox txtPageRange3;
    private System.Windows.Forms.Label lblRem3_1;
    private System.Windows.Forms.Label lblRem3_2;
    private System.Windows.Forms.Label lblRem3_3;
    private System.Windows.Forms.Label lblRem3_4;
    private System.Windows.Forms.Label lblRem3_5;
    private System.Windows.Forms.Label lblPageAngle;
    private System.Windows.Forms.RadioButton rbRotateAngle1;
    private System.Windows.Forms.RadioButton rbRotateAngle2;
    private System.Windows.Forms.RadioButton rbRotateAngle3;
    private System.Windows.Forms.Label lblRotatePassword;
    private System.Windows.Forms.CheckBox cbRemoveSecurity3;
    private System.Windows.Forms.Label lblSecRem3_2;
    private System.Windows.Forms.Label lblSecRem3_1;
    private System.Windows.Forms.TextBox txtRotatePassword;
    private System.Windows.Forms.Label lblSecRem4_2;
    private System.Windows.Forms.Label lblSecRem4_1;
    private System.Windows.Forms.CheckBox cbRemoveSecurity4;
    private System.Windows.Forms.TextBox txtDeletePassword;
    private System.Windows.Forms.Label lblDeletePassword;
    private System.Windows.Forms.Label lblRem4_4;
    private System.Windows.Forms.Label lblRem4_3;
    private System.Windows.Forms.Label lblRem4_2;
    private System.Windows.Forms.Label lblRem4_1;
    private System.Windows.Forms.TextBox txtPageRange4;
    private System.Windows.Forms.Label lblPageRange4;
    private System.Windows.Forms.Button btnCancel4;
    private System.Windows.Forms.Button btnDelete;
    private System.Windows.Forms.Label lblStatus4;
    private System.Windows.Forms.CheckBox cbOverWrite4;
    private System.Windows.Forms.Button btnRefSaveFile4;
    private System.Windows.Forms.TextBox txtSaveFile4;
    private System.Windows.Forms.Label lblSaveFile4;
    private System.Windows.Forms.Button btnRefTarget4;
    private System.Windows.Forms.TextBox txtTargetFile4;
    private System.Windows.Forms.Label lblTargetFile4;
    private System.Windows.Forms.Button btnCancel5;
    private System.Windows.Forms.Button btnRemoveSecurity;
    private System.Windows.Forms.Label lblStatus5;
    private System.Windows.Forms.CheckBox cbOverWrite5;
    private System.Windows.Forms.Button btnRefSaveFile5;
    private System.Windows.Forms.TextBox txtSaveFile5;
    private System.Windows.Forms.Label lblSaveFile5;
    private System.Windows.Forms.Button btnRefTarget5;
    private System.Windows.Forms.TextBox txtTargetFile5;
    private System.Windows.Forms.Label lblTargetFile5;
    private System.Windows.Forms.TextBox txtSecurityPassword;
    private System.Windows.Forms.Label lblSecurityPassword;
    private System.Windows.Forms.GroupBox gbServerInfo;
    private System.Windows.Forms.GroupBox gbLibraryInfo;
    private System.Windows.Forms.Label lblServerInfo;
    private System.Windows.Forms.Label lblLibraryInfo;
    private System.Windows.Forms.Button btnDisconnect;
    /// <summary>
    /// One open dialog is shared by every Browse button, so btnRefTarget1_Click sets its Filter
    /// again on each click.
    /// </summary>
    private System.Windows.Forms.OpenFileDialog OpenFileDlg;
    /// <summary>
    /// Shared by the save-file Browse buttons and btnGetServerSetting_Click, and each of them sets
    /// Filter and DefaultExt before showing it.
    /// </summary>
    private System.Windows.Forms.SaveFileDialog SaveFileDlg;
    /// <summary>
    /// 必要なデザイナ変数です。
    /// </summary>
    private System.ComponentModel.Container components = null;

    /// <summary>
    /// Set to -1 before connecting and filled by awPDF_ConnectServer through ref. It is passed to
    /// every job, status and cancel call, and disconnecting does not reset it.
    /// </summary>
    public int SID;             // セッションID
    /// <summary>
    /// BeginJob clears it and btnCancel1_Click sets it. WaitJob reads it after its polling loop to
    /// skip its own messages and button restore when a cancel has already handled them.
    /// </summary>
    public bool CancelFlg;      // キャンセルフラグ

    public Form1()
    {
      //
      // windows フォーム デザイナ サポートに必要です。
      //
      InitializeComponent();
    }

    /// <summary>
    /// 使用されているリソースに後処理を行います。
    /// </summary>
    protected override void Dispose( bool disposing )
    {
      if( disposing )
      {
        if (components != null) 
        {
          components.Dispose();
        }
      }
      base.Dispose( disposing );
    }

    #region Windows フォーム デザイナで生成されたコード
    /// <summary>
    /// デザイナ サポートに必要なメソッドです。このメソッドの内容を
    /// コード エディタで変更しないでください。
    /// </summary>
    private void InitializeComponent()
    {
      btnConnect = new System.Windows.Forms.Button();
      btnDisconnect = new System.Windows.Forms.Button();
      btnGetServerSetting = new System.Windows.Forms.Button();
      lblHost = new System.Windows.Forms.Label();
      txtHost = new System.Windows.Forms.TextBox();
      lblPortNo = new System.Windows.Forms.Label();
      txtPortNo = new System.Windows.Forms.TextBox();
      tabsPDFConvert = new System.Windows.Forms.TabControl();
      tabConvert = new System.Windows.Forms.TabPage();
      btnCancel1 = new System.Windows.Forms.Button();
      btnConvert = new System.Windows.Forms.Button();
      lblStatus1 = new System.Windows.Forms.Label();
      cbConfigFile1 = new System.Windows.Forms.CheckBox();
      cbOverWrite1 = new System.Windows.Forms.CheckBox();
      btnRefSaveFile1 = new System.Windows.Forms.Button();
      txtSaveFile1 = new System.Windows.Forms.TextBox();
      lblSaveFile1 = new System.Windows.Forms.Label();
      btnRefTarget1 = new System.Windows.Forms.Button();
      txtTargetFile1 = new System.Windows.Forms.TextBox();
      lblTargetFile1 = new System.Windows.Forms.Label();
      gbConfigFile1 = new System.Windows.Forms.GroupBox();
      txtUserPassword1 = new System.Windows.Forms.TextBox();
      lblUserPassword1 = new System.Windows.Forms.Label();
      txtOwnerPassword1 = new System.Windows.Forms.TextBox();
      lblOwnerPassword1 = new System.Windows.Forms.Label();
      btnRefConfig1 = new System.Windows.Forms.Button();
      txtConfigFile1 = new System.Windows.Forms.TextBox();
      lblConfigFile1 = new System.Windows.Forms.Label();
      tabCombine = new System.Windows.Forms.TabPage();
      btnRefTarget2_3 = new System.Windows.Forms.Button();
      txtTargetFile2_3 = new System.Windows.Forms.TextBox();
      lblTargetFile2_3 = new System.Windows.Forms.Label();
      btnRefTarget2_2 = new System.Windows.Forms.Button();
      txtTargetFile2_2 = new System.Windows.Forms.TextBox();
      lblTargetFile2_2 = new System.Windows.Forms.Label();
      lblStatus2 = new System.Windows.Forms.Label();
      btnCancel2 = new System.Windows.Forms.Button();
      btnCombine = new System.Windows.Forms.Button();
      cbConfigFile2 = new System.Windows.Forms.CheckBox();
      cbOverWrite2 = new System.Windows.Forms.CheckBox();
      btnRefSaveFile2 = new System.Windows.Forms.Button();
      txtSaveFile2 = new System.Windows.Forms.TextBox();
      lblSaveFile2 = new System.Windows.Forms.Label();
      btnRefTarget2_1 = new System.Windows.Forms.Button();
      txtTargetFile2_1 = new System.Windows.Forms.TextBox();
      lblTargetFile2_1 = new System.Windows.Forms.Label();
      gbConfigFile2 = new System.Windows.Forms.GroupBox();
      txtUserPassword2 = new System.Windows.Forms.TextBox();
      lblUserPassword2 = new System.Windows.Forms.Label();
      txtOwnerPassword2 = new System.Windows.Forms.TextBox();
      lblOwnerPassword2 = new System.Windows.Forms.Label();
      btnRefConfig2 = new System.Windows.Forms.Button();
      txtConfigFile2 = new System.Windows.Forms.TextBox();
      lblConfigFile2 = new System.Windows.Forms.Label();
      tabRotate = new System.Windows.Forms.TabPage();
      lblSecRem3_2 = new System.Windows.Forms.Label();
      lblSecRem3_1 = new System.Windows.Forms.Label();
      cbRemoveSecurity3 = new System.Windows.Forms.CheckBox();
      txtRotatePassword = new System.Windows.Forms.TextBox();
      lblRotatePassword = new System.Windows.Forms.Label();
      rbRotateAngle3 = new System.Windows.Forms.RadioButton();
      rbRotateAngle2 = new System.Windows.Forms.RadioButton();
      rbRotateAngle1 = new System.Windows.Forms.RadioButton();
      lblPageAngle = new System.Windows.Forms.Label();
      lblRem3_5 = new System.Windows.Forms.Label();
      lblRem3_4 = new System.Windows.Forms.Label();
      lblRem3_3 = new System.Windows.Forms.Label();
      lblRem3_2 = new System.Windows.Forms.Label();
      lblRem3_1 = new System.Windows.Forms.Label();
      txtPageRange3 = new System.Windows.Forms.TextBox();
      lblPageRange3 = new System.Windows.Forms.Label();
      btnCancel3 = new System.Windows.Forms.Button();
      btnRotate = new System.Windows.Forms.Button();
      lblStatus3 = new System.Windows.Forms.Label();
      cbOverWrite3 = new System.Windows.Forms.CheckBox();
      btnSaveFile3 = new System.Windows.Forms.Button();
      txtSaveFile3 = new System.Windows.Forms.TextBox();
      lblSaveFile3 = new System.Windows.Forms.Label();
      btnRefTarget3 = new System.Windows.Forms.Button();
      txtTargetFile3 = new System.Windows.Forms.TextBox();
      lblTargetFile3 = new System.Windows.Forms.Label();
      tabDelete = new System.Windows.Forms.TabPage();
      lblSecRem4_2 = new System.Windows.Forms.Label();
      lblSecRem4_1 = new System.Windows.Forms.Label();
      cbRemoveSecurity4 = new System.Windows.Forms.CheckBox();
      txtDeletePassword = new System.Windows.Forms.TextBox();
      lblDeletePassword = new System.Windows.Forms.Label();
      lblRem4_4 = new System.Windows.Forms.Label();
      lblRem4_3 = new System.Windows.Forms.Label();
      lblRem4_2 = new System.Windows.Forms.Label();
      lblRem4_1 = new System.Windows.Forms.Label();
      txtPageRange4 = new System.Windows.Forms.TextBox();
      lblPageRange4 = new System.Windows.Forms.Label();
      btnCancel4 = new System.Windows.Forms.Button();
      btnDelete = new System.Windows.Forms.Button();
      lblStatus4 = new System.Windows.Forms.Label();
      cbOverWrite4 = new System.Windows.Forms.CheckBox();
      btnRefSaveFile4 = new System.Windows.Forms.Button();
      txtSaveFile4 = new System.Windows.Forms.TextBox();
      lblSaveFile4 = new System.Windows.Forms.Label();
      btnRefTarget4 = new System.Windows.Forms.Button();
      txtTargetFile4 = new System.Windows.Forms.TextBox();
      lblTargetFile4 = new System.Windows.Forms.Label();
      tabSecurity = new System.Windows.Forms.TabPage();
      txtSecurityPassword = new System.Windows.Forms.TextBox();
      lblSecurityPassword = new System.Windows.Forms.Label();
      btnCancel5 = new System.Windows.Forms.Button();
      btnRemoveSecurity = new System.Windows.Forms.Button();
      lblStatus5 = new System.Windows.Forms.Label();
      cbOverWrite5 = new System.Windows.Forms.CheckBox();
      btnRefSaveFile5 = new System.Windows.Forms.Button();
      txtSaveFile5 = new System.Windows.Forms.TextBox();
      lblSaveFile5 = new System.Windows.Forms.Label();
      btnRefTarget5 = new System.Windows.Forms.Button();
      txtTargetFile5 = new System.Windows.Forms.TextBox();
      lblTargetFile5 = new System.Windows.Forms.Label();
      tabGetInformation = new System.Windows.Forms.TabPage();
      gbLibraryInfo = new System.Windows.Forms.GroupBox();
      lblLibraryInfo = new System.Windows.Forms.Label();
      gbServerInfo = new System.Windows.Forms.GroupBox();
      lblServerInfo = new System.Windows.Forms.Label();
      OpenFileDlg = new System.Windows.Forms.OpenFileDialog();
      SaveFileDlg = new System.Windows.Forms.SaveFileDialog();
      tabsPDFConvert.SuspendLayout();
      tabConvert.SuspendLayout();
      gbConfigFile1.SuspendLayout();
      tabCombine.SuspendLayout();
      gbConfigFile2.SuspendLayout();
      tabRotate.SuspendLayout();
      tabDelete.SuspendLayout();
      tabSecurity.SuspendLayout();
      tabGetInformation.SuspendLayout();
      gbLibraryInfo.SuspendLayout();
      gbServerInfo.SuspendLayout();
      SuspendLayout();
      //
      // btnConnect
      //
      btnConnect.Location = new System.Drawing.Point(8, 8);
      btnConnect.Name = "btnConnect";
      btnConnect.Size = new System.Drawing.Size(65, 25);
      btnConnect.TabIndex = 0;
      btnConnect.Text = "接続";
      btnConnect.Click += new System.EventHandler(this.btnConnect_Click);
      //
      // btnDisconnect
      //
      btnDisconnect.Enabled = false;
      btnDisconnect.Location = new System.Drawing.Point(80, 8);
      btnDisconnect.Name = "btnDisconnect";
      btnDisconnect.Size = new System.Drawing.Size(65, 25);
      btnDisconnect.TabIndex = 1;
      btnDisconnect.Text = "切断";
      btnDisconnect.Click += new System.EventHandler(this.btnDisconnect_Click);
      //
      // btnGetServerSetting
      //
      btnGetServerSetting.Enabled = false;
      btnGetServerSetting.Location = new System.Drawing.Point(152, 8);
      btnGetServerSetting.Name = "btnGetServerSetting";
      btnGetServerSetting.Size = new System.Drawing.Size(129, 25);
      btnGetServerSetting.TabIndex = 2;
      btnGetServerSetting.Text = "変換設定ファイル取得";
      btnGetServerSetting.Click += new System.EventHandler(this.btnGetServerSetting_Click);
      //
      // lblHost
      //
      lblHost.AutoSize = true;
      lblHost.Location = new System.Drawing.Point(12, 45);
      lblHost.Name = "lblHost";
      lblHost.Size = new System.Drawing.Size(47, 15);
      lblHost.TabIndex = 3;
      lblHost.Text = "ホスト ： ";
      //
      // txtHost
      //
      txtHost.Location = new System.Drawing.Point(68, 41);
      txtHost.Name = "txtHost";
      txtHost.Size = new System.Drawing.Size(201, 19);
      txtHost.TabIndex = 4;
      txtHost.Text = "pdf-server.example";
      //
      // lblPortNo
      //
      lblPortNo.AutoSize = true;
      lblPortNo.Location = new System.Drawing.Point(284, 45);
      lblPortNo.Name = "lblPortNo";
      lblPortNo.Size = new System.Drawing.Size(72, 15);
      lblPortNo.TabIndex = 5;
      lblPortNo.Text = "ポート番号 ： ";
      //
      // txtPortNo
      //
      txtPortNo.Location = new System.Drawing.Point(353, 41);
      txtPortNo.Name = "txtPortNo";
      txtPortNo.Size = new System.Drawing.Size(72, 19);
      txtPortNo.TabIndex = 6;
      txtPortNo.Text = "15000";
      //
      // tabsPDFConvert
      //
      tabsPDFConvert.Controls.Add(tabConvert);
      tabsPDFConvert.Controls.Add(tabCombine);
      tabsPDFConvert.Controls.Add(tabRotate);
      tabsPDFConvert.Controls.Add(tabDelete);
      tabsPDFConvert.Controls.Add(tabSecurity);
      tabsPDFConvert.Controls.Add(tabGetInformation);
      tabsPDFConvert.Location = new System.Drawing.Point(8, 76);
      tabsPDFConvert.Name = "tabsPDFConvert";
      tabsPDFConvert.SelectedIndex = 0;
      tabsPDFConvert.Size = new System.Drawing.Size(553, 401);
      tabsPDFConvert.TabIndex = 7;
      //
      // tabConvert
      //
      tabConvert.Controls.Add(btnCancel1);
      tabConvert.Controls.Add(btnConvert);
      tabConvert.Controls.Add(lblStatus1);
      tabConvert.Controls.Add(cbConfigFile1);
      tabConvert.Controls.Add(cbOverWrite1);
      tabConvert.Controls.Add(btnRefSaveFile1);
      tabConvert.Controls.Add(txtSaveFile1);
      tabConvert.Controls.Add(lblSaveFile1);
      tabConvert.Controls.Add(btnRefTarget1);
      tabConvert.Controls.Add(txtTargetFile1);
      tabConvert.Controls.Add(lblTargetFile1);
      tabConvert.Controls.Add(gbConfigFile1);
      tabConvert.Location = new System.Drawing.Point(4, 21);
      tabConvert.Name = "tabConvert";
      tabConvert.Size = new System.Drawing.Size(545, 376);
      tabConvert.TabIndex = 0;
      tabConvert.Text = "PDF変換";
      //
      // btnCancel1
      //
      btnCancel1.Enabled = false;
      btnCancel1.Location = new System.Drawing.Point(280, 340);
      btnCancel1.Name = "btnCancel1";
      btnCancel1.Size = new System.Drawing.Size(73, 25);
      btnCancel1.TabIndex = 11;
      btnCancel1.Text = "キャンセル";
      btnCancel1.Click += new System.EventHandler(this.btnCancel1_Click);
      //
      // btnConvert
      //
      btnConvert.Enabled = false;
      btnConvert.Location = new System.Drawing.Point(200, 340);
      btnConvert.Name = "btnConvert";
      btnConvert.Size = new System.Drawing.Size(73, 25);
      btnConvert.TabIndex = 10;
      btnConvert.Text = "実行";
      btnConvert.Click += new System.EventHandler(this.btnConvert_Click);
      //
      // lblStatus1
      //
      lblStatus1.AutoSize = true;
      lblStatus1.Location = new System.Drawing.Point(8, 356);
      lblStatus1.Name = "lblStatus1";
      lblStatus1.Size = new System.Drawing.Size(56, 15);
      lblStatus1.TabIndex = 9;
      lblStatus1.Text = "lblStatus1";
      //
      // cbConfigFile1
      //
      cbConfigFile1.Location = new System.Drawing.Point(20, 98);
      cbConfigFile1.Name = "cbConfigFile1";
      cbConfigFile1.Size = new System.Drawing.Size(167, 21);
      cbConfigFile1.TabIndex = 7;
      cbConfigFile1.Tag = "0";
      cbConfigFile1.Text = "変換設定ファイルを使用する";
      cbConfigFile1.Click += new System.EventHandler(this.cbConfigFile1_Click);
      //
      // cbOverWrite1
      //
      cbOverWrite1.Location = new System.Drawing.Point(20, 72);
      cbOverWrite1.Name = "cbOverWrite1";
      cbOverWrite1.Size = new System.Drawing.Size(249, 21);
      cbOverWrite1.TabIndex = 6;
      cbOverWrite1.Text = "変換後ファイルが存在する場合は上書きする";
      //
      // btnRefSaveFile1
      //
      btnRefSaveFile1.Location = new System.Drawing.Point(484, 40);
      btnRefSaveFile1.Name = "btnRefSaveFile1";
      btnRefSaveFile1.Size = new System.Drawing.Size(49, 21);
      btnRefSaveFile1.TabIndex = 5;
      btnRefSaveFile1.Text = "参照";
      btnRefSaveFile1.Click += new System.EventHandler(this.btnRefSaveFile1_Click);
      //
      // txtSaveFile1
      //
      txtSaveFile1.Location = new System.Drawing.Point(119, 40);
      txtSaveFile1.Name = "txtSaveFile1";
      txtSaveFile1.Size = new System.Drawing.Size(358, 19);
      txtSaveFile1.TabIndex = 4;
      txtSaveFile1.Text = "";
      //
      // lblSaveFile1
      //
      lblSaveFile1.Location = new System.Drawing.Point(8, 44);
      lblSaveFile1.Name = "lblSaveFile1";
      lblSaveFile1.Size = new System.Drawing.Size(111, 12);
      lblSaveFile1.TabIndex = 3;
      lblSaveFile1.Text = "変換後ファイル ： ";
      lblSaveFile1.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
      //
      // btnRefTarget1
      //
      btnRefTarget1.Location = new System.Drawing.Point(484, 12);
      btnRefTarget1.Name = "btnRefTarget1";
      btnRefTarget1.Size = new System.Drawing.Size(49, 21);
      btnRefTarget1.TabIndex = 2;
      btnRefTarget1.Text = "参照";
      btnRefTarget1.Click += new System.EventHandler(this.btnRefTarget1_Click);
      //
      // txtTargetFile1
      //
      txtTargetFile1.Location = new System.Drawing.Point(119, 12);
      txtTargetFile1.Name = "txtTargetFile1";
      txtTargetFile1.Size = new System.Drawing.Size(358, 19);
      txtTargetFile1.TabIndex = 1;
      txtTargetFile1.Text = "";
      //
      // lblTargetFile1
      //
      lblTargetFile1.Location = new System.Drawing.Point(8, 16);
      lblTargetFile1.Name = "lblTargetFile1";
      lblTargetFile1.Size = new System.Drawing.Size(111, 12);
      lblTargetFile1.TabIndex = 0;
      lblTargetFile1.Text = "変換対象ファイル ： ";
      lblTargetFile1.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
      //
      // gbConfigFile1
      //
      gbConfigFile1.Controls.Add(txtUserPassword1);
      gbConfigFile1.Controls.Add(lblUserPassword1);
      gbConfigFile1.Controls.Add(txtOwnerPassword1);
      gbConfigFile1.Controls.Add(lblOwnerPassword1);
      gbConfigFile1.Controls.Add(btnRefConfig1);
      gbConfigFile1.Controls.Add(txtConfigFile1);
      gbConfigFile1.Controls.Add(lblConfigFile1);
      gbConfigFile1.Location = new System.Drawing.Point(8, 102);
      gbConfigFile1.Name = "gbConfigFile1";
      gbConfigFile1.Size = new System.Drawing.Size(529, 121);
      gbConfigFile1.TabIndex = 8;
      gbConfigFile1.TabStop = false;
      gbConfigFile1.Text = "     ";
      //
      // txtUserPassword1
      //
      txtUserPassword1.BackColor = System.Drawing.SystemColors.Control;
      txtUserPassword1.Enabled = false;
      txtUserPassword1.Location = new System.Drawing.Point(217, 56);
      txtUserPassword1.Name = "txtUserPassword1";
      txtUserPassword1.Size = new System.Drawing.Size(129, 19);
      txtUserPassword1.TabIndex = 4;
      txtUserPassword1.Text = "";
      //
      // lblUserPassword1
      //
      lblUserPassword1.Location = new System.Drawing.Point(40, 60);
      lblUserPassword1.Name = "lblUserPassword1";
      lblUserPassword1.Size = new System.Drawing.Size(177, 12);
      lblUserPassword1.TabIndex = 3;
      lblUserPassword1.Text = "文書を開くためのパスワード ： ";
      lblUserPassword1.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
      //
      // txtOwnerPassword1
      //
      txtOwnerPassword1.BackColor = System.Drawing.SystemColors.Control;
      txtOwnerPassword1.Enabled = false;
      txtOwnerPassword1.Location = new System.Drawing.Point(217, 84);
      txtOwnerPassword1.Name = "txtOwnerPassword1";
      txtOwnerPassword1.Size = new System.Drawing.Size(129, 19);
      txtOwnerPassword1.TabIndex = 6;
      txtOwnerPassword1.Text = "";
      //
      // lblOwnerPassword1
      //
      lblOwnerPassword1.Location = new System.Drawing.Point(40, 88);
      lblOwnerPassword1.Name = "lblOwnerPassword1";
      lblOwnerPassword1.Size = new System.Drawing.Size(177, 12);
      lblOwnerPassword1.TabIndex = 5;
      lblOwnerPassword1.Text = "セキュリティ設定変更パスワード ： ";
      lblOwnerPassword1.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
      //
      // btnRefConfig1
      //
      btnRefConfig1.Enabled = false;
      btnRefConfig1.Location = new System.Drawing.Point(468, 28);
      btnRefConfig1.Name = "btnRefConfig1";
      btnRefConfig1.Size = new System.Drawing.Size(49, 21);
      btnRefConfig1.TabIndex = 2;
      btnRefConfig1.Text = "参照";
      btnRefConfig1.Click += new System.EventHandler(this.btnRefTarget1_Click);
      //
      // txtConfigFile1
      //
      txtConfigFile1.BackColor = System.Drawing.SystemColors.Control;
      txtConfigFile1.Enabled = false;
      txtConfigFile1.Location = new System.Drawing.Point(119, 28);
      txtConfigFile1.Name = "txtConfigFile1";
      txtConfigFile1.Size = new System.Drawing.Size(342, 19);
      txtConfigFile1.TabIndex = 1;
      txtConfigFile1.Text = "";
      //
      // lblConfigFile1
      //
      lblConfigFile1.Location = new System.Drawing.Point(16, 32);
      lblConfigFile1.Name = "lblConfigFile1";
      lblConfigFile1.Size = new System.Drawing.Size(103, 12);
      lblConfigFile1.TabIndex = 0;
      lblConfigFile1.Text = "変換設定ファイル ： ";
      //
      // tabCombine
      //
      tabCombine.Controls.Add(btnRefTarget2_3);
      tabCombine.Controls.Add(txtTargetFile2_3);
      tabCombine.Controls.Add(lblTargetFile2_3);
      tabCombine.Controls.Add(btnRefTarget2_2);
      tabCombine.Controls.Add(txtTargetFile2_2);
      tabCombine.Controls.Add(lblTargetFile2_2);
      tabCombine.Controls.Add(lblStatus2);
      tabCombine.Controls.Add(btnCancel2);
      tabCombine.Controls.Add(btnCombine);
      tabCombine.Controls.Add(cbConfigFile2);
      tabCombine.Controls.Add(cbOverWrite2);
      tabCombine.Controls.Add(btnRefSaveFile2);
      tabCombine.Controls.Add(txtSaveFile2);
      tabCombine.Controls.Add(lblSaveFile2);
      tabCombine.Controls.Add(btnRefTarget2_1);
      tabCombine.Controls.Add(txtTargetFile2_1);
      tabCombine.Controls.Add(lblTargetFile2_1);
      tabCombine.Controls.Add(gbConfigFile2);
      tabCombine.Location = new System.Drawing.Point(4, 21);
      tabCombine.Name = "tabCombine";
      tabCombine.Size = new System.Drawing.Size(545, 376);
      tabCombine.TabIndex = 1;
      tabCombine.Text = "ファイル結合";
      //
      // btnRefTarget2_3
      //
      btnRefTarget2_3.Location = new System.Drawing.Point(484, 68);
      btnRefTarget2_3.Name = "btnRefTarget2_3";
      btnRefTarget2_3.Size = new System.Drawing.Size(49, 21);
      btnRefTarget2_3.TabIndex = 8;
      btnRefTarget2_3.Text = "参照";
      btnRefTarget2_3.Click += new System.EventHandler(this.btnRefTarget1_Click);
      //
      // txtTargetFile2_3
      //
      txtTargetFile2_3.Location = new System.Drawing.Point(119, 68);
      txtTargetFile2_3.Name = "txtTargetFile2_3";
      txtTargetFile2_3.Size = new System.Drawing.Size(358, 19);
      txtTargetFile2_3.TabIndex = 7;
      txtTargetFile2_3.Text = "";
      //
      // lblTargetFile2_3
      //
      lblTargetFile2_3.Location = new System.Drawing.Point(8, 72);
      lblTargetFile2_3.Name = "lblTargetFile2_3";
      lblTargetFile2_3.Size = new System.Drawing.Size(111, 12);
      lblTargetFile2_3.TabIndex = 6;
      lblTargetFile2_3.Text = "変換対象ファイル３ ： ";
      lblTargetFile2_3.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
      //
      // btnRefTarget2_2
      //
      btnRefTarget2_2.Location = new System.Drawing.Point(484, 40);
      btnRefTarget2_2.Name = "btnRefTarget2_2";
      btnRefTarget2_2.Size = new System.Drawing.Size(49, 21);
      btnRefTarget2_2.TabIndex = 5;
      btnRefTarget2_2.Text = "参照";
      btnRefTarget2_2.Click += new System.EventHandler(this.btnRefTarget1_Click);
      //
      // txtTargetFile2_2
      //
      txtTargetFile2_2.Location = new System.Drawing.Point(119, 40);
      txtTargetFile2_2.Name = "txtTargetFile2_2";
      txtTargetFile2_2.Size = new System.Drawing.Size(358, 19);
      txtTargetFile2_2.TabIndex = 4;
      txtTargetFile2_2.Text = "";
      //
      // lblTargetFile2_2
      //
      lblTargetFile2_2.Location = new System.Drawing.Point(8, 44);
      lblTargetFile2_2.Name = "lblTargetFile2_2";
      lblTargetFile2_2.Size = new System.Drawing.Size(111, 12);
      lblTargetFile2_2.TabIndex = 3;
      lblTargetFile2_2.Text = "変換対象ファイル２ ： ";
      lblTargetFile2_2.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
      //
      // lblStatus2
      //
      lblStatus2.AutoSize = true;
      lblStatus2.Location = new System.Drawing.Point(8, 356);
      lblStatus2.Name = "lblStatus2";
      lblStatus2.Size = new System.Drawing.Size(56, 15);
      lblStatus2.TabIndex = 15;
      lblStatus2.Text = "lblStatus2";
      //
      // btnCancel2
      //
      btnCancel2.Enabled = false;
      btnCancel2.Location = new System.Drawing.Point(280, 340);
      btnCancel2.Name = "btnCancel2";
      btnCancel2.Size = new System.Drawing.Size(73, 25);
      btnCancel2.TabIndex = 17;
      btnCancel2.Text = "キャンセル";
      btnCancel2.Click += new System.EventHandler(this.btnCancel1_Click);
      //
      // btnCombine
      //
      btnCombine.Enabled = false;
      btnCombine.Location = new System.Drawing.Point(200, 340);
      btnCombine.Name = "btnCombine";
      btnCombine.Size = new System.Drawing.Size(73, 25);
      btnCombine.TabIndex = 16;
      btnCombine.Text = "実行";
      btnCombine.Click += new System.EventHandler(this.btnCombine_Click);
      //
      // cbConfigFile2
      //
      cbConfigFile2.Location = new System.Drawing.Point(20, 154);
      cbConfigFile2.Name = "cbConfigFile2";
      cbConfigFile2.Size = new System.Drawing.Size(167, 21);
      cbConfigFile2.TabIndex = 13;
      cbConfigFile2.Text = "変換設定ファイルを使用する";
      cbConfigFile2.Click += new System.EventHandler(this.cbConfigFile1_Click);
      //
      // cbOverWrite2
      //
      cbOverWrite2.Location = new System.Drawing.Point(20, 128);
      cbOverWrite2.Name = "cbOverWrite2";
      cbOverWrite2.Size = new System.Drawing.Size(249, 21);
      cbOverWrite2.TabIndex = 12;
      cbOverWrite2.Text = "変換後ファイルが存在する場合は上書きする";
      //
      // btnRefSaveFile2
      //
      btnRefSaveFile2.Location = new System.Drawing.Point(484, 96);
      btnRefSaveFile2.Name = "btnRefSaveFile2";
      btnRefSaveFile2.Size = new System.Drawing.Size(49, 21);
      btnRefSaveFile2.TabIndex = 11;
      btnRefSaveFile2.Text = "参照";
      btnRefSaveFile2.Click += new System.EventHandler(this.btnRefSaveFile1_Click);
      //
      // txtSaveFile2
      //
      txtSaveFile2.Location = new System.Drawing.Point(119, 96);
      txtSaveFile2.Name = "txtSaveFile2";
      txtSaveFile2.Size = new System.Drawing.Size(358, 19);
      txtSaveFile2.TabIndex = 10;
      txtSaveFile2.Text = "";
      //
      // lblSaveFile2
      //
      lblSaveFile2.Location = new System.Drawing.Point(8, 100);
      lblSaveFile2.Name = "lblSaveFile2";
      lblSaveFile2.Size = new System.Drawing.Size(111, 12);
      lblSaveFile2.TabIndex = 9;
      lblSaveFile2.Text = "変換後ファイル ： ";
      lblSaveFile2.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
      //
      // btnRefTarget2_1
      //
      btnRefTarget2_1.Location = new System.Drawing.Point(484, 12);
      btnRefTarget2_1.Name = "btnRefTarget2_1";
      btnRefTarget2_1.Size = new System.Drawing.Size(49, 21);
      btnRefTarget2_1.TabIndex = 2;
      btnRefTarget2_1.Text = "参照";
      btnRefTarget2_1.Click += new System.EventHandler(this.btnRefTarget1_Click);
      //
      // txtTargetFile2_1
      //
      txtTargetFile2_1.Location = new System.Drawing.Point(119, 12);
      txtTargetFile2_1.Name = "txtTargetFile2_1";
      txtTargetFile2_1.Size = new System.Drawing.Size(358, 19);
      txtTargetFile2_1.TabIndex = 1;
      txtTargetFile2_1.Text = "";
      //
      // lblTargetFile2_1
      //
      lblTargetFile2_1.Location = new System.Drawing.Point(8, 16);
      lblTargetFile2_1.Name = "lblTargetFile2_1";
      lblTargetFile2_1.Size = new System.Drawing.Size(111, 12);
      lblTargetFile2_1.TabIndex = 0;
      lblTargetFile2_1.Text = "変換対象ファイル１ ： ";
      lblTargetFile2_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
      //
      // gbConfigFile2
      //
      gbConfigFile2.Controls.Add(txtUserPassword2);
      gbConfigFile2.Controls.Add(lblUserPassword2);
      gbConfigFile2.Controls.Add(txtOwnerPassword2);
      gbConfigFile2.Controls.Add(lblOwnerPassword2);
      gbConfigFile2.Controls.Add(btnRefConfig2);
      gbConfigFile2.Controls.Add(txtConfigFile2);
      gbConfigFile2.Controls.Add(lblConfigFile2);
      gbConfigFile2.Location = new System.Drawing.Point(8, 158);
      gbConfigFile2.Name = "gbConfigFile2";
      gbConfigFile2.Size = new System.Drawing.Size(529, 121);
      gbConfigFile2.TabIndex = 14;
      gbConfigFile2.TabStop = false;
      gbConfigFile2.Text = "     ";
      //
      // txtUserPassword2
      //
      txtUserPassword2.BackColor = System.Drawing.SystemColors.Control;
      txtUserPassword2.Enabled = false;
      txtUserPassword2.Location = new System.Drawing.Point(217, 56);
      txtUserPassword2.Name = "txtUserPassword2";
      txtUserPassword2.Size = new System.Drawing.Size(129, 19);
      txtUserPassword2.TabIndex = 4;
      txtUserPassword2.Text = "";
      //
      // lblUserPassword2
      //
      lblUserPassword2.Location = new System.Drawing.Point(40, 60);
      lblUserPassword2.Name = "lblUserPassword2";
      lblUserPassword2.Size = new System.Drawing.Size(177, 12);
      lblUserPassword2.TabIndex = 3;
      lblUserPassword2.Text = "文書を開くためのパスワード ： ";
      lblUserPassword2.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
      //
      // txtOwnerPassword2
      //
      txtOwnerPassword2.BackColor = System.Drawing.SystemColors.Control;
      txtOwnerPassword2.Enabled = false;
      txtOwnerPassword2.Location = new System.Drawing.Point(217, 84);
      txtOwnerPassword2.Name = "txtOwnerPassword2";
      txtOwnerPassword2.Size = new System.Drawing.Size(129, 19);
      txtOwnerPassword2.TabIndex = 6;
      txtOwnerPassword2.Text = "";
      //
      // lblOwnerPassword2
      //
      lblOwnerPassword2.Location = new System.Drawing.Point(40, 88);
      lblOwnerPassword2.Name = "lblOwnerPassword2";
      lblOwnerPassword2.Size = new System.Drawing.Size(177, 12);
      lblOwnerPassword2.TabIndex = 5;
      lblOwnerPassword2.Text = "セキュリティ設定変更パスワード ： ";
      lblOwnerPassword2.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
      //
      // btnRefConfig2
      //
      btnRefConfig2.Enabled = false;
      btnRefConfig2.Location = new System.Drawing.Point(468, 28);
      btnRefConfig2.Name = "btnRefConfig2";
      btnRefConfig2.Size = new System.Drawing.Size(49, 21);
      btnRefConfig2.TabIndex = 2;
      btnRefConfig2.Text = "参照";
      btnRefConfig2.Click += new System.EventHandler(this.btnRefTarget1_Click);
      //
      // txtConfigFile2
      //
      txtConfigFile2.BackColor = System.Drawing.SystemColors.Control;
      txtConfigFile2.Enabled = false;
      txtConfigFile2.Location = new System.Drawing.Point(119, 28);
      txtConfigFile2.Name = "txtConfigFile2";
      txtConfigFile2.Size = new System.Drawing.Size(342, 19);
      txtConfigFile2.TabIndex = 1;
      txtConfigFile2.Text = "";
      //
      // lblConfigFile2
      //
      lblConfigFile2.Location = new System.Drawing.Point(16, 32);
      lblConfigFile2.Name = "lblConfigFile2";
      lblConfigFile2.Size = new System.Drawing.Size(103, 12);
      lblConfigFile2.TabIndex = 0;
      lblConfigFile2.Text = "変換設定ファイル ： ";
      //
      // tabRotate
      //
      tabRotate.Controls.Add(lblSecRem3_2);
      tabRotate.Controls.Add(lblSecRem3_1);
      tabRotate.Controls.Add(cbRemoveSecurity3);
      tabRotate.Controls.Add(txtRotatePassword);
      tabRotate.Controls.Add(lblRotatePassword);
      tabRotate.Controls.Add(rbRotateAngle3);
      tabRotate.Controls.Add(rbRotateAngle2);
      tabRotate.Controls.Add(rbRotateAngle1);
      tabRotate.Controls.Add(lblPageAngle);
      tabRotate.Controls.Add(lblRem3_5);
      tabRotate.Controls.Add(lblRem3_4);
      tabRotate.Controls.Add(lblRem3_3);
      tabRotate.Controls.Add(lblRem3_2);
      tabRotate.Controls.Add(lblRem3_1);
      tabRotate.Controls.Add(txtPageRange3);
      tabRotate.Controls.Add(lblPageRange3);
      tabRotate.Controls.Add(btnCancel3);
      tabRotate.Controls.Add(btnRotate);
      tabRotate.Controls.Add(lblStatus3);
      tabRotate.Controls.Add(cbOverWrite3);
      tabRotate.Controls.Add(btnSaveFile3);
      tabRotate.Controls.Add(txtSaveFile3);
      tabRotate.Controls.Add(lblSaveFile3);
      tabRotate.Controls.Add(btnRefTarget3);
      tabRotate.Controls.Add(txtTargetFile3);
      tabRotate.Controls.Add(lblTargetFile3);
      tabRotate.Location = new System.Drawing.Point(4, 21);
      tabRotate.Name = "tabRotate";
      tabRotate.Size = new System.Drawing.Size(545, 376);
      tabRotate.TabIndex = 2;
      tabRotate.Text = "ページ回転";
      //
      // lblSecRem3_2
      //
      lblSecRem3_2.Location = new System.Drawing.Point(141, 312);
      lblSecRem3_2.Name = "lblSecRem3_2";
      lblSecRem3_2.Size = new System.Drawing.Size(306, 12);
      lblSecRem3_2.TabIndex = 22;
      lblSecRem3_2.Text = "セキュリティ設定変更パスワードを入力する必要があります。";
      //
      // lblSecRem3_1
      //
      lblSecRem3_1.Location = new System.Drawing.Point(125, 296);
      lblSecRem3_1.Name = "lblSecRem3_1";
      lblSecRem3_1.Size = new System.Drawing.Size(407, 12);
      lblSecRem3_1.TabIndex = 21;
      lblSecRem3_1.Text = "※ セキュリティ設定変更パスワードが設定されているファイルの解除を行う場合、";
      //
      // cbRemoveSecurity3
      //
      cbRemoveSecurity3.Location = new System.Drawing.Point(119, 268);
      cbRemoveSecurity3.Name = "cbRemoveSecurity3";
      cbRemoveSecurity3.Size = new System.Drawing.Size(145, 21);
      cbRemoveSecurity3.TabIndex = 20;
      cbRemoveSecurity3.Text = "セキュリティを解除する";
      //
      // txtRotatePassword
      //
      txtRotatePassword.Location = new System.Drawing.Point(119, 214);
      txtRotatePassword.Name = "txtRotatePassword";
      txtRotatePassword.Size = new System.Drawing.Size(121, 19);
      txtRotatePassword.TabIndex = 18;
      txtRotatePassword.Text = "";
      //
      // lblRotatePassword
      //
      lblRotatePassword.Location = new System.Drawing.Point(8, 218);
      lblRotatePassword.Name = "lblRotatePassword";
      lblRotatePassword.Size = new System.Drawing.Size(111, 12);
      lblRotatePassword.TabIndex = 17;
      lblRotatePassword.Text = "パスワード ： ";
      lblRotatePassword.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
      //
      // rbRotateAngle3
      //
      rbRotateAngle3.Location = new System.Drawing.Point(240, 191);
      rbRotateAngle3.Name = "rbRotateAngle3";
      rbRotateAngle3.Size = new System.Drawing.Size(53, 17);
      rbRotateAngle3.TabIndex = 16;
      rbRotateAngle3.Text = "右90°";
      //
      // rbRotateAngle2
      //
      rbRotateAngle2.Location = new System.Drawing.Point(184, 191);
      rbRotateAngle2.Name = "rbRotateAngle2";
      rbRotateAngle2.Size = new System.Drawing.Size(53, 17);
      rbRotateAngle2.TabIndex = 15;
      rbRotateAngle2.Text = "180°";
      //
      // rbRotateAngle1
      //
      rbRotateAngle1.Checked = true;
      rbRotateAngle1.Location = new System.Drawing.Point(122, 191);
      rbRotateAngle1.Name = "rbRotateAngle1";
      rbRotateAngle1.Size = new System.Drawing.Size(53, 17);
      rbRotateAngle1.TabIndex = 14;
      rbRotateAngle1.TabStop = true;
      rbRotateAngle1.Text = "左90°";
      //
      // lblPageAngle
      //
      lblPageAngle.Location = new System.Drawing.Point(8, 192);
      lblPageAngle.Name = "lblPageAngle";
      lblPageAngle.Size = new System.Drawing.Size(111, 12);
      lblPageAngle.TabIndex = 13;
      lblPageAngle.Text = "回転角度 ： ";
      lblPageAngle.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
      //
      // lblRem3_5
      //
      lblRem3_5.Location = new System.Drawing.Point(125, 168);
      lblRem3_5.Name = "lblRem3_5";
      lblRem3_5.Size = new System.Drawing.Size(295, 12);
      lblRem3_5.TabIndex = 12;
      lblRem3_5.Text = "※ 全ページを回転する場合、指定する必要はありません。";
      //
      // lblRem3_4
      //
      lblRem3_4.Location = new System.Drawing.Point(141, 149);
      lblRem3_4.Name = "lblRem3_4";
      lblRem3_4.Size = new System.Drawing.Size(286, 12);
      lblRem3_4.TabIndex = 11;
      lblRem3_4.Text = "2, 5, 6, 7, 8 ページと 15ページ以降全てが回転されます。";
      //
      // lblRem3_3
      //
      lblRem3_3.Location = new System.Drawing.Point(141, 133);
      lblRem3_3.Name = "lblRem3_3";
      lblRem3_3.Size = new System.Drawing.Size(186, 12);
      lblRem3_3.TabIndex = 10;
      lblRem3_3.Text = "例えば 2, 5-8, 15- と指定した場合、";
      //
      // lblRem3_2
      //
      lblRem3_2.Location = new System.Drawing.Point(141, 112);
      lblRem3_2.Name = "lblRem3_2";
      lblRem3_2.Size = new System.Drawing.Size(221, 12);
      lblRem3_2.TabIndex = 9;
      lblRem3_2.Text = "4-8 のようにページ範囲を指定してください。";
      //
      // lblRem3_1
      //
      lblRem3_1.Location = new System.Drawing.Point(125, 96);
      lblRem3_1.Name = "lblRem3_1";
      lblRem3_1.Size = new System.Drawing.Size(304, 12);
      lblRem3_1.TabIndex = 8;
      lblRem3_1.Text = "※ 1,3,6 のようにページ番号をカンマで区切って指定するか、";
      //
      // txtPageRange3
      //
      txtPageRange3.Location = new System.Drawing.Point(119, 68);
      txtPageRange3.Name = "txtPageRange3";
      txtPageRange3.Size = new System.Drawing.Size(358, 19);
      txtPageRange3.TabIndex = 7;
      txtPageRange3.Text = "";
      //
      // lblPageRange3
      //
      lblPageRange3.Location = new System.Drawing.Point(8, 72);
      lblPageRange3.Name = "lblPageRange3";
      lblPageRange3.Size = new System.Drawing.Size(111, 12);
      lblPageRange3.TabIndex = 6;
      lblPageRange3.Text = "ページ範囲 ： ";
      lblPageRange3.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
      //
      // btnCancel3
      //
      btnCancel3.Enabled = false;
      btnCancel3.Location = new System.Drawing.Point(280, 340);
      btnCancel3.Name = "btnCancel3";
      btnCancel3.Size = new System.Drawing.Size(73, 25);
      btnCancel3.TabIndex = 25;
      btnCancel3.Text = "キャンセル";
      btnCancel3.Click += new System.EventHandler(this.btnCancel1_Click);
      //
      // btnRotate
      //
      btnRotate.Enabled = false;
      btnRotate.Location = new System.Drawing.Point(200, 340);
      btnRotate.Name = "btnRotate";
      btnRotate.Size = new System.Drawing.Size(73, 25);
      btnRotate.TabIndex = 24;
      btnRotate.Text = "実行";
      btnRotate.Click += new System.EventHandler(this.btnRotate_Click);
      //
      // lblStatus3
      //
      lblStatus3.AutoSize = true;
      lblStatus3.Location = new System.Drawing.Point(8, 356);
      lblStatus3.Name = "lblStatus3";
      lblStatus3.Size = new System.Drawing.Size(56, 15);
      lblStatus3.TabIndex = 23;
      lblStatus3.Text = "lblStatus3";
      //
      // cbOverWrite3
      //
      cbOverWrite3.Location = new System.Drawing.Point(119, 244);
      cbOverWrite3.Name = "cbOverWrite3";
      cbOverWrite3.Size = new System.Drawing.Size(249, 21);
      cbOverWrite3.TabIndex = 19;
      cbOverWrite3.Text = "変換後ファイルが存在する場合は上書きする";
      //
      // btnSaveFile3
      //
      btnSaveFile3.Location = new System.Drawing.Point(484, 40);
      btnSaveFile3.Name = "btnSaveFile3";
      btnSaveFile3.Size = new System.Drawing.Size(49, 21);
      btnSaveFile3.TabIndex = 5;
      btnSaveFile3.Text = "参照";
      btnSaveFile3.Click += new System.EventHandler(this.btnRefSaveFile1_Click);
      //
      // txtSaveFile3
      //
      txtSaveFile3.Location = new System.Drawing.Point(119, 40);
      txtSaveFile3.Name = "txtSaveFile3";
      txtSaveFile3.Size = new System.Drawing.Size(358, 19);
      txtSaveFile3.TabIndex = 4;
      txtSaveFile3.Text = "";
      //
      // lblSaveFile3
      //
      lblSaveFile3.Location = new System.Drawing.Point(8, 44);
      lblSaveFile3.Name = "lblSaveFile3";
      lblSaveFile3.Size = new System.Drawing.Size(111, 12);
      lblSaveFile3.TabIndex = 3;
      lblSaveFile3.Text = "変換後ファイル ： ";
      lblSaveFile3.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
      //
      // btnRefTarget3
      //
      btnRefTarget3.Location = new System.Drawing.Point(484, 12);
      btnRefTarget3.Name = "btnRefTarget3";
      btnRefTarget3.Size = new System.Drawing.Size(49, 21);
      btnRefTarget3.TabIndex = 2;
      btnRefTarget3.Text = "参照";
      btnRefTarget3.Click += new System.EventHandler(this.btnRefTarget1_Click);
      //
      // txtTargetFile3
      //
      txtTargetFile3.Location = new System.Drawing.Point(119, 12);
      txtTargetFile3.Name = "txtTargetFile3";
      txtTargetFile3.Size = new System.Drawing.Size(358, 19);
      txtTargetFile3.TabIndex = 1;
      txtTargetFile3.Text = "";
      //
      // lblTargetFile3
      //
      lblTargetFile3.Location = new System.Drawing.Point(8, 16);
      lblTargetFile3.Name = "lblTargetFile3";
      lblTargetFile3.Size = new System.Drawing.Size(111, 12);
      lblTargetFile3.TabIndex = 0;
      lblTargetFile3.Text = "対象PDFファイル ： ";
      lblTargetFile3.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
      //
      // tabDelete
      //
      tabDelete.Controls.Add(lblSecRem4_2);
      tabDelete.Controls.Add(lblSecRem4_1);
      tabDelete.Controls.Add(cbRemoveSecurity4);
      tabDelete.Controls.Add(txtDeletePassword);
      tabDelete.Controls.Add(lblDeletePassword);
      tabDelete.Controls.Add(lblRem4_4);
      tabDelete.Controls.Add(lblRem4_3);
      tabDelete.Controls.Add(lblRem4_2);
      tabDelete.Controls.Add(lblRem4_1);
      tabDelete.Controls.Add(txtPageRange4);
      tabDelete.Controls.Add(lblPageRange4);
      tabDelete.Controls.Add(btnCancel4);
      tabDelete.Controls.Add(btnDelete);
      tabDelete.Controls.Add(lblStatus4);
      tabDelete.Controls.Add(cbOverWrite4);
      tabDelete.Controls.Add(btnRefSaveFile4);
      tabDelete.Controls.Add(txtSaveFile4);
      tabDelete.Controls.Add(lblSaveFile4);
      tabDelete.Controls.Add(btnRefTarget4);
      tabDelete.Controls.Add(txtTargetFile4);
      tabDelete.Controls.Add(lblTargetFile4);
      tabDelete.Location = new System.Drawing.Point(4, 21);
      tabDelete.Name = "tabDelete";
      tabDelete.Size = new System.Drawing.Size(545, 376);
      tabDelete.TabIndex = 3;
      tabDelete.Text = "ページ削除";
      //
      // lblSecRem4_2
      //
      lblSecRem4_2.Location = new System.Drawing.Point(141, 264);
      lblSecRem4_2.Name = "lblSecRem4_2";
      lblSecRem4_2.Size = new System.Drawing.Size(306, 12);
      lblSecRem4_2.TabIndex = 18;
      lblSecRem4_2.Text = "セキュリティ設定変更パスワードを入力する必要があります。";
      //
      // lblSecRem4_1
      //
      lblSecRem4_1.Location = new System.Drawing.Point(125, 248);
      lblSecRem4_1.Name = "lblSecRem4_1";
      lblSecRem4_1.Size = new System.Drawing.Size(407, 12);
      lblSecRem4_1.TabIndex = 17;
      lblSecRem4_1.Text = "※ セキュリティ設定変更パスワードが設定されているファイルの解除を行う場合、";
      //
      // cbRemoveSecurity4
      //
      cbRemoveSecurity4.Location = new System.Drawing.Point(119, 220);
      cbRemoveSecurity4.Name = "cbRemoveSecurity4";
      cbRemoveSecurity4.Size = new System.Drawing.Size(145, 21);
      cbRemoveSecurity4.TabIndex = 16;
      cbRemoveSecurity4.Text = "セキュリティを解除する";
      //
      // txtDeletePassword
      //
      txtDeletePassword.Location = new System.Drawing.Point(119, 168);
      txtDeletePassword.Name = "txtDeletePassword";
      txtDeletePassword.Size = new System.Drawing.Size(121, 19);
      txtDeletePassword.TabIndex = 14;
      txtDeletePassword.Text = "";
      //
      // lblDeletePassword
      //
      lblDeletePassword.Location = new System.Drawing.Point(8, 172);
      lblDeletePassword.Name = "lblDeletePassword";
      lblDeletePassword.Size = new System.Drawing.Size(111, 12);
      lblDeletePassword.TabIndex = 13;
      lblDeletePassword.Text = "パスワード ： ";
      lblDeletePassword.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
      //
      // lblRem4_4
      //
      lblRem4_4.Location = new System.Drawing.Point(141, 149);
      lblRem4_4.Name = "lblRem4_4";
      lblRem4_4.Size = new System.Drawing.Size(286, 12);
      lblRem4_4.TabIndex = 11;
      lblRem4_4.Text = "2, 5, 6, 7, 8 ページと 15ページ以降全てが回転されます。";
      //
      // lblRem4_3
      //
      lblRem4_3.Location = new System.Drawing.Point(141, 133);
      lblRem4_3.Name = "lblRem4_3";
      lblRem4_3.Size = new System.Drawing.Size(186, 12);
      lblRem4_3.TabIndex = 10;
      lblRem4_3.Text = "例えば 2, 5-8, 15- と指定した場合、";
      //
      // lblRem4_2
      //
      lblRem4_2.Location = new System.Drawing.Point(141, 112);
      lblRem4_2.Name = "lblRem4_2";
      lblRem4_2.Size = new System.Drawing.Size(221, 12);
      lblRem4_2.TabIndex = 9;
      lblRem4_2.Text = "4-8 のようにページ範囲を指定してください。";
      //
      // lblRem4_1
      //
      lblRem4_1.Location = new System.Drawing.Point(125, 96);
      lblRem4_1.Name = "lblRem4_1";
      lblRem4_1.Size = new System.Drawing.Size(304, 12);
      lblRem4_1.TabIndex = 8;
      lblRem4_1.Text = "※ 1,3,6 のようにページ番号をカンマで区切って指定するか、";
      //
      // txtPageRange4
      //
      txtPageRange4.Location = new System.Drawing.Point(119, 68);
      txtPageRange4.Name = "txtPageRange4";
      txtPageRange4.Size = new System.Drawing.Size(358, 19);
      txtPageRange4.TabIndex = 7;
      txtPageRange4.Text = "";
      //
      // lblPageRange4
      //
      lblPageRange4.Location = new System.Drawing.Point(8, 72);
      lblPageRange4.Name = "lblPageRange4";
      lblPageRange4.Size = new System.Drawing.Size(111, 12);
      lblPageRange4.TabIndex = 6;
      lblPageRange4.Text = "ページ範囲 ： ";
      lblPageRange4.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
      //
      // btnCancel4
      //
      btnCancel4.Enabled = false;
      btnCancel4.Location = new System.Drawing.Point(280, 340);
      btnCancel4.Name = "btnCancel4";
      btnCancel4.Size = new System.Drawing.Size(73, 25);
      btnCancel4.TabIndex = 21;
      btnCancel4.Text = "キャンセル";
      btnCancel4.Click += new System.EventHandler(this.btnCancel1_Click);
      //
      // btnDelete
      //
      btnDelete.Enabled = false;
      btnDelete.Location = new System.Drawing.Point(200, 340);
      btnDelete.Name = "btnDelete";
      btnDelete.Size = new System.Drawing.Size(73, 25);
      btnDelete.TabIndex = 20;
      btnDelete.Text = "実行";
      btnDelete.Click += new System.EventHandler(this.btnDelete_Click);
      //
      // lblStatus4
      //
      lblStatus4.AutoSize = true;
      lblStatus4.Location = new System.Drawing.Point(8, 356);
      lblStatus4.Name = "lblStatus4";
      lblStatus4.Size = new System.Drawing.Size(56, 15);
      lblStatus4.TabIndex = 19;
      lblStatus4.Text = "lblStatus4";
      //
      // cbOverWrite4
      //
      cbOverWrite4.Location = new System.Drawing.Point(119, 196);
      cbOverWrite4.Name = "cbOverWrite4";
      cbOverWrite4.Size = new System.Drawing.Size(249, 21);
      cbOverWrite4.TabIndex = 15;
      cbOverWrite4.Text = "変換後ファイルが存在する場合は上書きする";
      //
      // btnRefSaveFile4
      //
      btnRefSaveFile4.Location = new System.Drawing.Point(484, 40);
      btnRefSaveFile4.Name = "btnRefSaveFile4";
      btnRefSaveFile4.Size = new System.Drawing.Size(49, 21);
      btnRefSaveFile4.TabIndex = 5;
      btnRefSaveFile4.Text = "参照";
      btnRefSaveFile4.Click += new System.EventHandler(this.btnRefSaveFile1_Click);
      //
      // txtSaveFile4
      //
      txtSaveFile4.Location = new System.Drawing.Point(119, 40);
      txtSaveFile4.Name = "txtSaveFile4";
      txtSaveFile4.Size = new System.Drawing.Size(358, 19);
      txtSaveFile4.TabIndex = 4;
      txtSaveFile4.Text = "";
      //
      // lblSaveFile4
      //
      lblSaveFile4.Location = new System.Drawing.Point(8, 44);
      lblSaveFile4.Name = "lblSaveFile4";
      lblSaveFile4.Size = new System.Drawing.Size(111, 12);
      lblSaveFile4.TabIndex = 3;
      lblSaveFile4.Text = "変換後ファイル ： ";
      lblSaveFile4.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
      //
      // btnRefTarget4
      //
      btnRefTarget4.Location = new System.Drawing.Point(484, 12);
      btnRefTarget4.Name = "btnRefTarget4";
      btnRefTarget4.Size = new System.Drawing.Size(49, 21);
      btnRefTarget4.TabIndex = 2;
      btnRefTarget4.Text = "参照";
      btnRefTarget4.Click += new System.EventHandler(this.btnRefTarget1_Click);
      //
      // txtTargetFile4
      //
      txtTargetFile4.Location = new System.Drawing.Point(119, 12);
      txtTargetFile4.Name = "txtTargetFile4";
      txtTargetFile4.Size = new System.Drawing.Size(358, 19);
      txtTargetFile4.TabIndex = 1;
      txtTargetFile4.Text = "";
      //
      // lblTargetFile4
      //
      lblTargetFile4.Location = new System.Drawing.Point(8, 16);
      lblTargetFile4.Name = "lblTargetFile4";
      lblTargetFile4.Size = new System.Drawing.Size(111, 12);
      lblTargetFile4.TabIndex = 0;
      lblTargetFile4.Text = "対象PDFファイル ： ";
      lblTargetFile4.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
      //
      // tabSecurity
      //
      tabSecurity.Controls.Add(txtSecurityPassword);
      tabSecurity.Controls.Add(lblSecurityPassword);
      tabSecurity.Controls.Add(btnCancel5);
      tabSecurity.Controls.Add(btnRemoveSecurity);
      tabSecurity.Controls.Add(lblStatus5);
      tabSecurity.Controls.Add(cbOverWrite5);
      tabSecurity.Controls.Add(btnRefSaveFile5);
      tabSecurity.Controls.Add(txtSaveFile5);
      tabSecurity.Controls.Add(lblSaveFile5);
      tabSecurity.Controls.Add(btnRefTarget5);
      tabSecurity.Controls.Add(txtTargetFile5);
      tabSecurity.Controls.Add(lblTargetFile5);
      tabSecurity.Location = new System.Drawing.Point(4, 21);
      tabSecurity.Name = "tabSecurity";
      tabSecurity.Size = new System.Drawing.Size(545, 376);
      tabSecurity.TabIndex = 4;
      tabSecurity.Text = "セキュリティ解除";
      //
      // txtSecurityPassword
      //
      txtSecurityPassword.Location = new System.Drawing.Point(119, 68);
      txtSecurityPassword.Name = "txtSecurityPassword";
      txtSecurityPassword.Size = new System.Drawing.Size(121, 19);
      txtSecurityPassword.TabIndex = 7;
      txtSecurityPassword.Text = "";
      //
      // lblSecurityPassword
      //
      lblSecurityPassword.Location = new System.Drawing.Point(8, 72);
      lblSecurityPassword.Name = "lblSecurityPassword";
      lblSecurityPassword.Size = new System.Drawing.Size(111, 12);
      lblSecurityPassword.TabIndex = 6;
      lblSecurityPassword.Text = "パスワード ： ";
      lblSecurityPassword.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
      //
      // btnCancel5
      //
      btnCancel5.Enabled = false;
      btnCancel5.Location = new System.Drawing.Point(280, 340);
      btnCancel5.Name = "btnCancel5";
      btnCancel5.Size = new System.Drawing.Size(73, 25);
      btnCancel5.TabIndex = 11;
      btnCancel5.Text = "キャンセル";
      btnCancel5.Click += new System.EventHandler(this.btnCancel1_Click);
      //
      // btnRemoveSecurity
      //
      btnRemoveSecurity.Enabled = false;
      btnRemoveSecurity.Location = new System.Drawing.Point(200, 340);
      btnRemoveSecurity.Name = "btnRemoveSecurity";
      btnRemoveSecurity.Size = new System.Drawing.Size(73, 25);
      btnRemoveSecurity.TabIndex = 10;
      btnRemoveSecurity.Text = "実行";
      btnRemoveSecurity.Click += new System.EventHandler(this.btnRemoveSecurity_Click);
      //
      // lblStatus5
      //
      lblStatus5.AutoSize = true;
      lblStatus5.Location = new System.Drawing.Point(8, 356);
      lblStatus5.Name = "lblStatus5";
      lblStatus5.Size = new System.Drawing.Size(56, 15);
      lblStatus5.TabIndex = 9;
      lblStatus5.Text = "lblStatus5";
      //
      // cbOverWrite5
      //
      cbOverWrite5.Location = new System.Drawing.Point(119, 100);
      cbOverWrite5.Name = "cbOverWrite5";
      cbOverWrite5.Size = new System.Drawing.Size(249, 21);
      cbOverWrite5.TabIndex = 8;
      cbOverWrite5.Text = "変換後ファイルが存在する場合は上書きする";
      //
      // btnRefSaveFile5
      //
      btnRefSaveFile5.Location = new System.Drawing.Point(484, 40);
      btnRefSaveFile5.Name = "btnRefSaveFile5";
      btnRefSaveFile5.Size = new System.Drawing.Size(49, 21);
      btnRefSaveFile5.TabIndex = 5;
      btnRefSaveFile5.Text = "参照";
      btnRefSaveFile5.Click += new System.EventHandler(this.btnRefSaveFile1_Click);
      //
      // txtSaveFile5
      //
      txtSaveFile5.Location = new System.Drawing.Point(119, 40);
      txtSaveFile5.Name = "txtSaveFile5";
      txtSaveFile5.Size = new System.Drawing.Size(358, 19);
      txtSaveFile5.TabIndex = 4;
      txtSaveFile5.Text = "";
      //
      // lblSaveFile5
      //
      lblSaveFile5.Location = new System.Drawing.Point(8, 44);
      lblSaveFile5.Name = "lblSaveFile5";
      lblSaveFile5.Size = new System.Drawing.Size(111, 12);
      lblSaveFile5.TabIndex = 3;
      lblSaveFile5.Text = "変換後ファイル ： ";
      lblSaveFile5.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
      //
      // btnRefTarget5
      //
      btnRefTarget5.Location = new System.Drawing.Point(484, 12);
      btnRefTarget5.Name = "btnRefTarget5";
      btnRefTarget5.Size = new System.Drawing.Size(49, 21);
      btnRefTarget5.TabIndex = 2;
      btnRefTarget5.Text = "参照";
      btnRefTarget5.Click += new System.EventHandler(this.btnRefTarget1_Click);
      //
      // txtTargetFile5
      //
      txtTargetFile5.Location = new System.Drawing.Point(119, 12);
      txtTargetFile5.Name = "txtTargetFile5";
      txtTargetFile5.Size = new System.Drawing.Size(358, 19);
      txtTargetFile5.TabIndex = 1;
      txtTargetFile5.Text = "";
      //
      // lblTargetFile5
      //
      lblTargetFile5.Location = new System.Drawing.Point(8, 16);
      lblTargetFile5.Name = "lblTargetFile5";
      lblTargetFile5.Size = new System.Drawing.Size(111, 12);
      lblTargetFile5.TabIndex = 0;
      lblTargetFile5.Text = "対象PDFファイル ： ";
      lblTargetFile5.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
      //
      // tabGetInformation
      //
      tabGetInformation.Controls.Add(gbLibraryInfo);
      tabGetInformation.Controls.Add(gbServerInfo);
      tabGetInformation.Location = new System.Drawing.Point(4, 21);
      tabGetInformation.Name = "tabGetInformation";
      tabGetInformation.Size = new System.Drawing.Size(545, 376);
      tabGetInformation.TabIndex = 5;
      tabGetInformation.Text = "サーバー/ライブラリ情報";
      //
      // gbLibraryInfo
      //
      gbLibraryInfo.Controls.Add(lblLibraryInfo);
      gbLibraryInfo.Location = new System.Drawing.Point(276, 8);
      gbLibraryInfo.Name = "gbLibraryInfo";
      gbLibraryInfo.Size = new System.Drawing.Size(265, 361);
      gbLibraryInfo.TabIndex = 1;
      gbLibraryInfo.TabStop = false;
      gbLibraryInfo.Text = "ライブラリ情報";
      //
      // lblLibraryInfo
      //
      lblLibraryInfo.BackColor = System.Drawing.SystemColors.Window;
      lblLibraryInfo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
      lblLibraryInfo.Location = new System.Drawing.Point(8, 16);
      lblLibraryInfo.Name = "lblLibraryInfo";
      lblLibraryInfo.Size = new System.Drawing.Size(247, 337);
      lblLibraryInfo.TabIndex = 0;
      //
      // gbServerInfo
      //
      gbServerInfo.Controls.Add(lblServerInfo);
      gbServerInfo.Location = new System.Drawing.Point(4, 8);
      gbServerInfo.Name = "gbServerInfo";
      gbServerInfo.Size = new System.Drawing.Size(265, 361);
      gbServerInfo.TabIndex = 0;
      gbServerInfo.TabStop = false;
      gbServerInfo.Text = "サーバー情報";
      //
      // lblServerInfo
      //
      lblServerInfo.BackColor = System.Drawing.SystemColors.Window;
      lblServerInfo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
      lblServerInfo.Location = new System.Drawing.Point(8, 16);
      lblServerInfo.Name = "lblServerInfo";
      lblServerInfo.Size = new System.Drawing.Size(247, 337);
      lblServerInfo.TabIndex = 0;
      //
      // Form1
      //
      AutoScaleBaseSize = new System.Drawing.Size(5, 12);
      ClientSize = new System.Drawing.Size(567, 483);
      Controls.Add(tabsPDFConvert);
      Controls.Add(txtPortNo);
      Controls.Add(lblPortNo);
      Controls.Add(txtHost);
      Controls.Add(lblHost);
      Controls.Add(btnGetServerSetting);
      Controls.Add(btnDisconnect);
      Controls.Add(btnConnect);
      MaximizeBox = false;
      MinimizeBox = false;
      Name = "Form1";
      StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
      Text = "Form1";
      Load += new System.EventHandler(Form1_Load);
      Closed += new System.EventHandler(Form1_Closed);
      tabsPDFConvert.ResumeLayout(false);
      tabConvert.ResumeLayout(false);
      gbConfigFile1.ResumeLayout(false);
      tabCombine.ResumeLayout(false);
      gbConfigFile2.ResumeLayout(false);
      tabRotate.ResumeLayout(false);
      tabDelete.ResumeLayout(false);
      tabSecurity.ResumeLayout(false);
      tabGetInformation.ResumeLayout(false);
      gbLibraryInfo.ResumeLayout(false);
      gbServerInfo.ResumeLayout(false);
      ResumeLayout(false);
    }
        #endregion

    /// <summary>
    /// アプリケーションのメイン エントリ ポイントです。
    /// </summary>
    [STAThread]
    static void Main()
    {
      // Runs the message loop on the STA thread. Form1_Load and Form1_Closed bracket it with
      // library initialisation and disposal.
      Application.Run(new Form1());
    }

        // サーバー情報取得
        private void GetServerLibraryInfo( int flg )
        {
            // Forwards flg with session ID 0.
            GetServerLibraryInfo( flg, 0);
        }

    // サーバー情報・ライブラリ情報を取得します(サーバー情報は flg が 1 の場合のみ)
    private void GetServerLibraryInfo( int flg, int sessionId )
    {
      // These are initialised because they are passed by ref. When a getter fails, InfoEntry shows
      // the error code instead of the untouched value.
      string host = null, serverVer = null, driverVer = null, cadVer = null, libVer = null;
      int portNo = 0, maxFileSize = 0, serverIfVer = 0, colorMode = 0, libIfVer = 0;
      // Clearing both labels first means a disconnected call (flg 0) leaves the server pane empty.
      lblServerInfo.Text = "";
      lblLibraryInfo.Text = "";
      // 項目ごとに取得し、失敗した項目にはエラーコードを表示します。項目の間は空行で区切ります
      if (flg == 1)
      {
        // C# evaluates arguments left to right, so each getter fills its ref variable before the
        // same InfoEntry call reads it. The array order is also the order of the server calls.
        // Joining with a double CRLF puts a blank line between entries.
        lblServerInfo.Text = String.Join("\r\n\r\n", new string[] {
          InfoEntry("ホスト名", awPDF.awPDF_GetHost(sessionId, ref host), host),
          InfoEntry("ポート番号", awPDF.awPDF_GetPortNo(sessionId, ref portNo), portNo),
          InfoEntry("最大ファイルサイズ", awPDF.awPDF_GetMaxFileSize(sessionId, ref maxFileSize), maxFileSize),
          InfoEntry("サーバーバージョン", awPDF.awPDF_GetServerVersion(sessionId, ref serverVer), serverVer),
          InfoEntry("サーバーインターフェースバージョン", awPDF.awPDF_GetServerInterfaceVersion(sessionId, ref serverIfVer), serverIfVer),
          InfoEntry("ドライババージョン", awPDF.awPDF_GetServerDriverVersion(sessionId, ref driverVer), driverVer),
          InfoEntry("CADバージョン", awPDF.awPDF_GetServerCADVersion(sessionId, ref cadVer), cadVer),
          InfoEntry("CADデフォルトカラーモード", awPDF.awPDF_GetServerCADDefaultColorMode(sessionId, ref colorMode), colorMode) });
      }
      // ライブラリ情報はセッション不要のため常に取得します
      lblLibraryInfo.Text = String.Join("\r\n\r\n", new string[] {
        InfoEntry("ライブラリバージョン", awPDF.awPDF_GetLibraryVersion(ref libVer), libVer),
        InfoEntry("ライブラリインターフェースバージョン", awPDF.awPDF_GetLibraryInterfaceVersion(ref libIfVer), libIfVer) });
    }

    // 情報の1項目(「名前：値」または「名前：取得に失敗しました。 ErrCode：nnn」)
    private static string InfoEntry(string name, int ret, object value)
    {
      // The conditional yields object, and string concatenation calls ToString on it, so ints
      // print as digits and a null string prints as nothing. A failed call with code 1234 gives
      // "name：取得に失敗しました。 ErrCode：1234".
      return name + "：" + (ret == awConst.AWPDF_SUCCESS ? value : "取得に失敗しました。 ErrCode：" + ret);
    }

    // フォームの読み込み時
    private void Form1_Load(object sender, System.EventArgs e)
    {
      // ステータス表示用ラベルを初期化します
      foreach (Label lbl in new Label[] { lblStatus1, lblStatus2, lblStatus3, lblStatus4, lblStatus5 }) lbl.Text = "";
      // ライブラリを初期化します
      int ret = awPDF.awPDF_InitializeLibrary();
      // If initialisation fails, the info panes stay empty but the form still opens with Connect
      // enabled.
      if (ret != awConst.AWPDF_SUCCESS)
        MessageBox.Show("エラーが発生しました。\r\nErrCode : " + ret);
      else
        GetServerLibraryInfo(0, 0);     // PDF変換エンジンの情報を取得(未接続)
    }

    // フォームのクローズ時
    private void Form1_Closed(object sender, System.EventArgs e)
    {
      // ライブラリを解放します
      int ret = awPDF.awPDF_DisposeLibrary();
      // Runs on close whether or not a session is still connected; no disconnect call is made
      // here.
      if (ret != awConst.AWPDF_SUCCESS)
        MessageBox.Show("エラーが発生しました。\r\n\r\nErrCode : " + ret);
    }

    // 接続ボタンクリック時
    private void btnConnect_Click(object sender, System.EventArgs e)
    {
      // PDF変換エンジンを利用するコネクションIDを初期化し、接続します(ポート番号が空欄なら 0)
      SID = -1;
      // An empty port box sends 0, and any other text goes through int.Parse. The controls switch
      // to the connected state only when the call returns AWPDF_SUCCESS.
      int ret = awPDF.awPDF_ConnectServer(txtHost.Text, txtPortNo.Text == "" ? 0 : int.Parse(txtPortNo.Text), ref SID);
      if (ret != awConst.AWPDF_SUCCESS)
        MessageBox.Show("エラーが発生しました。\r\n\r\nErrCode : " + ret);
      else
        SetConnected(true);
    }

    // 切断ボタンクリック時
    private void btnDisconnect_Click(object sender, System.EventArgs e)
    {
      // On failure the form stays in the connected state, so the user can retry Disconnect with
      // the same SID.
      int ret = awPDF.awPDF_DisconnectServer(SID);
      if (ret != awConst.AWPDF_SUCCESS)
        MessageBox.Show("エラーが発生しました。\r\n\r\nErrCode : " + ret);
      else
        SetConnected(false);
    }

    // 接続中/未接続に合わせてコントロールを切り替え、PDF変換エンジンの情報を取得します
    private void SetConnected(bool connected)
    {
      // Host and port are locked while connected. The background colour is set by hand to match
      // the grey or white look the form uses elsewhere.
      txtHost.Enabled = !connected;
      txtHost.BackColor = connected ? SystemColors.Control : SystemColors.Window;
      txtPortNo.Enabled = !connected;
      txtPortNo.BackColor = txtHost.BackColor;
      btnConnect.Enabled = !connected;
      btnDisconnect.Enabled = connected;
      // The Run buttons and the server-setting button follow the connection state. The Cancel
      // buttons are left alone because only BeginJob and WaitJob toggle them.
      foreach (Button btn in new Button[] { btnConvert, btnCombine, btnRotate, btnDelete, btnRemoveSecurity, btnGetServerSetting }) btn.Enabled = connected;
      foreach (Label lbl in new Label[] { lblStatus1, lblStatus2, lblStatus3, lblStatus4, lblStatus5 }) lbl.Text = "";
      // Connected gives flg 1 with the live SID, so both panes refresh. Disconnected gives flg 0
      // with session 0, so only library info is read.
      GetServerLibraryInfo(connected ? 1 : 0, connected ? SID : 0);
    }

    // 設定ファイル使用チェックボックスクリック時(cbConfigFile1, cbConfigFile2)
    private void cbConfigFile1_Click(object sender, System.EventArgs e)
    {
      // 設定ファイル・パスワード欄をチェックに合わせて使用可/グレーアウトにします
      bool on = ((CheckBox)sender).Checked;
      // This handler is shared, and any sender other than cbConfigFile1 is treated as
      // cbConfigFile2.
      Control[] ctls = sender == cbConfigFile1
        ? new Control[] { txtConfigFile1, btnRefConfig1, txtOwnerPassword1, txtUserPassword1 }
        : new Control[] { txtConfigFile2, btnRefConfig2, txtOwnerPassword2, txtUserPassword2 };
      foreach (Control ctl in ctls)
      {
        // Only text boxes get the colour change; the Browse button shows its state through Enabled
        // alone.
        if (ctl is TextBox) ctl.BackColor = on ? SystemColors.Window : SystemColors.Control;
        ctl.Enabled = on;
      }
    }

    // 参照ボタンクリック時(対象ファイル・設定ファイル)
    private void btnRefTarget1_Click(object sender, System.EventArgs e)
    {
      // ダイアログボックスのフィルタ設定
      if (sender == btnRefConfig1 || sender == btnRefConfig2)
        OpenFileDlg.Filter = "変換設定ファイル (*.pcf)|*.pcf|すべてのファイル (*.*)|*.*";
      else if (sender == btnRefTarget3 || sender == btnRefTarget4 || sender == btnRefTarget5)
        OpenFileDlg.Filter = "PDFファイル (*.pdf)|*.pdf";
      else
        OpenFileDlg.Filter = "すべてのファイル (*.*)|*.*";
      // The dialog result is not checked; an empty FileName is taken as "nothing chosen".
      OpenFileDlg.ShowDialog();
      if (OpenFileDlg.FileName == "") return;

      // 選択したファイルを表示するテキストボックスと、出力ファイル名のテキストボックス
      TextBox txtTarget = null, txtSave = null;
      // Maps each wired Browse button to the box that shows the chosen file and, for target files,
      // to its tab's output box. All three combine targets share txtSaveFile2, so the latest pick
      // decides the default output name.
      if (sender == btnRefTarget1) { txtTarget = txtTargetFile1; txtSave = txtSaveFile1; }
      else if (sender == btnRefConfig1) txtTarget = txtConfigFile1;
      else if (sender == btnRefTarget2_1) { txtTarget = txtTargetFile2_1; txtSave = txtSaveFile2; }
      else if (sender == btnRefTarget2_2) { txtTarget = txtTargetFile2_2; txtSave = txtSaveFile2; }
      else if (sender == btnRefTarget2_3) { txtTarget = txtTargetFile2_3; txtSave = txtSaveFile2; }
      else if (sender == btnRefConfig2) txtTarget = txtConfigFile2;
      else if (sender == btnRefTarget3) { txtTarget = txtTargetFile3; txtSave = txtSaveFile3; }
      else if (sender == btnRefTarget4) { txtTarget = txtTargetFile4; txtSave = txtSaveFile4; }
      else if (sender == btnRefTarget5) { txtTarget = txtTargetFile5; txtSave = txtSaveFile5; }
      txtTarget.Text = OpenFileDlg.FileName;
      // Config-file pickers have no output box and stop here.
      if (txtSave == null) return;
      // 拡張子を.pdfにしたファイルが存在していたら(1).pdfに。なければ.pdf
      string file = txtTarget.Text;
      // For example, C:\a\doc.docx becomes C:\a\doc.pdf, or C:\a\doc(1).pdf if doc.pdf already
      // exists. Only one level is tried, so doc(1).pdf is not checked. For a PDF target on the
      // rotate, delete or security tabs, the changed name is the input itself, which exists, so
      // the default output is always the "(1)" name.
      if (File.Exists(Path.ChangeExtension(file, ".pdf")))
        txtSave.Text = Path.GetDirectoryName(file) + "\\" + Path.GetFileNameWithoutExtension(file) + "(1)" + ".pdf";
      else
        txtSave.Text = Path.ChangeExtension(file, ".pdf");
    }

    // 保存先参照ボタンクリック時
    private void btnRefSaveFile1_Click(object sender, System.EventArgs e)
    {
      // Reset on every click because btnGetServerSetting_Click reuses this dialog with a .pcf
      // filter.
      SaveFileDlg.Filter = "PDFファイル (*.pdf)|*.pdf";
      SaveFileDlg.DefaultExt = "pdf";
      SaveFileDlg.ShowDialog();
      if (SaveFileDlg.FileName == "") return;
      // Any sender not listed leaves every box unchanged.
      if (sender == btnRefSaveFile1) txtSaveFile1.Text = SaveFileDlg.FileName;
      else if (sender == btnRefSaveFile2) txtSaveFile2.Text = SaveFileDlg.FileName;
      else if (sender == btnSaveFile3) txtSaveFile3.Text = SaveFileDlg.FileName;
      else if (sender == btnRefSaveFile4) txtSaveFile4.Text = SaveFileDlg.FileName;
      else if (sender == btnRefSaveFile5) txtSaveFile5.Text = SaveFileDlg.FileName;
    }

    // PDF変換
    private void btnConvert_Click(object sender, System.EventArgs e)
    {
      // BeginJob runs before the preparation calls so that StartFailed can undo it if they fail.
      BeginJob(btnConvert, btnCancel1, lblStatus1);
      // 設定ファイルの反映、または設定項目のクリア
      if (StartFailed(cbConfigFile1.Checked
          ? awPDF.awPDF_LoadConfigFile(SID, txtConfigFile1.Text, txtOwnerPassword1.Text, txtUserPassword1.Text)
          : awPDF.awPDF_ClearConfigFile(SID), btnConvert, btnCancel1, "エラーが発生しました。\r\n\r\nErrCode : ")) return;
      // The start result is not checked here; WaitJob reports a failed start the same way as a
      // failure while polling.
      WaitJob(awPDF.awPDF_ConvertToPDF(SID, txtTargetFile1.Text, txtSaveFile1.Text, cbOverWrite1.Checked),
        btnConvert, btnCancel1, lblStatus1, "PDF変換が完了しました。");
    }

    // ファイル結合
    private void btnCombine_Click(object sender, System.EventArgs e)
    {
      // Same sequence as btnConvert_Click, using the combine tab's controls, plus a file-list step
      // before execution.
      BeginJob(btnCombine, btnCancel2, lblStatus2);
      // 設定ファイルの反映、または設定項目のクリア
      if (StartFailed(cbConfigFile2.Checked
          ? awPDF.awPDF_LoadConfigFile(SID, txtConfigFile2.Text, txtOwnerPassword2.Text, txtUserPassword2.Text)
          : awPDF.awPDF_ClearConfigFile(SID), btnCombine, btnCancel2, "エラーが発生しました。\r\n\r\nErrCode : ")) return;
      // 変換対象リストを初期化し、空欄でない対象ファイルを1行目から順に追加します
      int ret = awPDF.awPDF_CombineClearFiles(SID);
      // After the first failure, ret stays non-success and the remaining boxes are skipped. Empty
      // boxes are skipped but order is kept, so filling boxes 1 and 3 adds two files in that
      // order. If all three are empty, ret is the clear result and execution goes ahead with no
      // files added.
      foreach (TextBox txt in new TextBox[] { txtTargetFile2_1, txtTargetFile2_2, txtTargetFile2_3 })
        if (ret == awConst.AWPDF_SUCCESS && txt.Text != "") ret = awPDF.awPDF_CombineAddFile(SID, txt.Text);
      // The message has no "ErrCode" prefix, so the code is appended straight after the text.
      if (StartFailed(ret, btnCombine, btnCancel2, "エラーが発生しました。")) return;
      // The output name and overwrite flag are read only now, after the list has been built.
      WaitJob(awPDF.awPDF_CombineExecute(SID, txtSaveFile2.Text, cbOverWrite2.Checked),
        btnCombine, btnCancel2, lblStatus2, "ファイル結合が完了しました。");
    }

    // ページ回転
    private void btnRotate_Click(object sender, System.EventArgs e)
    {
      BeginJob(btnRotate, btnCancel3, lblStatus3);
      // 回転角度(左に90°は270、180°、右に90°は90)
      int angle = rbRotateAngle1.Checked ? 270 : rbRotateAngle2.Checked ? 180 : rbRotateAngle3.Checked ? 90 : 0;
      // The checked radio button picks the angle: left 90° sends 270, 180° sends 180, right 90°
      // sends 90, and 0 is sent if none is checked. The page range text goes through exactly as
      // typed.
      WaitJob(awPDF.awPDF_RotatePages(SID, txtTargetFile3.Text, txtSaveFile3.Text, cbOverWrite3.Checked, txtPageRange3.Text,
          angle, txtRotatePassword.Text, cbRemoveSecurity3.Checked),
        btnRotate, btnCancel3, lblStatus3, "ページ回転が完了しました。");
    }

    // ページ削除
    private void btnDelete_Click(object sender, System.EventArgs e)
    {
      // Same pattern as rotation, without an angle; the page range, password and remove-security
      // flag are passed as entered.
      BeginJob(btnDelete, btnCancel4, lblStatus4);
      WaitJob(awPDF.awPDF_DeletePages(SID, txtTargetFile4.Text, txtSaveFile4.Text, cbOverWrite4.Checked, txtPageRange4.Text,
          txtDeletePassword.Text, cbRemoveSecurity4.Checked),
        btnDelete, btnCancel4, lblStatus4, "ページ削除が完了しました。");
    }

    // セキュリティ解除
    private void btnRemoveSecurity_Click(object sender, System.EventArgs e)
    {
      // A single-call job: no preparation step, so no StartFailed check.
      BeginJob(btnRemoveSecurity, btnCancel5, lblStatus5);
      WaitJob(awPDF.awPDF_RemoveSecurity(SID, txtTargetFile5.Text, txtSaveFile5.Text, cbOverWrite5.Checked, txtSecurityPassword.Text),
        btnRemoveSecurity, btnCancel5, lblStatus5, "セキュリティ解除が完了しました。");
    }

    // ジョブ開始時: 実行ボタンを使用不可、キャンセルボタンを使用可にし、キャンセルフラグを初期化します
    private void BeginJob(Button btnJob, Button btnCancel, Label lblStatus)
    {
      // Resetting CancelFlg here keeps a cancel from an earlier job from silencing this job's
      // WaitJob.
      Cursor = Cursors.WaitCursor;
      btnJob.Enabled = false;
      btnCancel.Enabled = true;
      lblStatus.Text = "";
      CancelFlg = false;
    }

    // ジョブ開始前の処理が失敗した場合(ret が 0 以外)、ボタンを戻してエラーを表示し true を返します
    private bool StartFailed(int ret, Button btnJob, Button btnCancel, string msg)
    {
      // On success it returns false and leaves the UI in the BeginJob state, so the caller can go
      // on with the job.
      if (ret == awConst.AWPDF_SUCCESS) return false;
      Cursor = Cursors.Default;
      btnJob.Enabled = true;
      btnCancel.Enabled = false;
      MessageBox.Show(msg + ret);
      return true;
    }

    // 変換ステータスごとの表示(変換待ちの件数とエラーは WaitJob で扱います)
    private static readonly string[] StatusText = { "初期化済み", "送信待ち", "送信中. . .", "変換待ち", "変換中. . .",
      "変換完了", "受信中. . .", "完了", null, "キャンセル中．．．", "キャンセル済" };

    // ジョブの完了を待ち、結果を表示します。ret はジョブ開始関数の戻り値です
    private void WaitJob(int ret, Button btnJob, Button btnCancel, Label lblStatus, string doneMsg)
    {
      // queue starts at -1 so the queue-count text appears only after a poll reports a positive
      // count.
      int status = awConst.AWPDF_UNINITIALIZED, queue = -1, errCode = 0;
      string errMsg = "", msg = "";
      if (ret == awConst.AWPDF_SUCCESS)
      {
        // ステータス「完了」「エラー」「キャンセル済み」の場合、変換完了とする
        while (status != awConst.AWPDF_COMPLETE && status != awConst.AWPDF_ABEND && status != awConst.AWPDF_CANCEL_COMPLETE)
        {
          // Each pass polls once and then pumps messages, with no delay between polls. status,
          // queue, errCode and errMsg are overwritten by ref every time.
          ret = awPDF.awPDF_CheckStatus(SID, ref status, ref queue, ref errCode, ref errMsg);
          // Return code 8037 leaves msg empty. The checks after the loop then show no message and
          // keep the Run button disabled.
          if (ret == 8037) break;     // キャンセル済
          // Any other non-success return ends polling with that code as the error.
          if (ret != awConst.AWPDF_SUCCESS)
          {
            msg = "ErrCode : " + ret + "\r\n";
            break;
          }
          // An abnormal end keeps the server's error code and text for the message, and the loop
          // then stops on AWPDF_ABEND. Otherwise status indexes StatusText when it is 0 to 10. The
          // null entry sets the label text to null, which shows as empty.
          if (status == awConst.AWPDF_ABEND)
            msg = "ErrCode : " + errCode + "\r\n" + errMsg;
          else if (status == awConst.AWPDF_QUEUE && queue > 0)
            lblStatus.Text = "変換待ち（" + queue + "件）";
          else if (status >= 0 && status < StatusText.Length)
            lblStatus.Text = StatusText[status];
          // キャンセルボタンのクリックはここで処理されます
          Application.DoEvents();
        }
      }
      else
        msg = "ErrCode : " + ret + "\r\n";
      // Reached in every case, so the wait cursor set by BeginJob is always cleared here.
      Cursor = Cursors.Default;
      // キャンセルボタンから呼ばれた場合は処理を終了します
      if (CancelFlg) return;
      // 8037(キャンセル済)の場合はメッセージを出さず、実行ボタンも使用不可のままにします
      if (ret != 8037)
      {
        // An error message wins over the done message. A job whose final status is
        // AWPDF_CANCEL_COMPLETE but that was not cancelled from this form shows neither.
        if (msg != "")
          MessageBox.Show("エラーが発生しました。\r\n\r\n" + msg);
        else if (status != awConst.AWPDF_CANCEL_COMPLETE)
          MessageBox.Show(doneMsg);
      }
      // After 8037 the Run button stays disabled until SetConnected enables it again.
      btnJob.Enabled = ret != 8037;
      btnCancel.Enabled = false;
      lblStatus.Text = "";
    }

    // 変換サーバー設定を取得する
    private void btnGetServerSetting_Click(object sender, System.EventArgs e)
    {
      // The server settings are saved as a .pcf file at the path chosen in the shared save dialog.
      SaveFileDlg.Filter = "変換設定ファイル (*.pcf)|*.pcf";
      SaveFileDlg.DefaultExt = "pcf";
      SaveFileDlg.ShowDialog();
      // An empty FileName means nothing was chosen, so no server call is made.
      if (SaveFileDlg.FileName == "") return;
      Cursor = Cursors.WaitCursor;
      string fileName = SaveFileDlg.FileName;
      // A blocking call with no status polling and no cancel path; the wait cursor is the only
      // feedback.
      int ret = awPDF.awPDF_GetServerSetting(SID, fileName);
      Cursor = Cursors.Default;
      if (ret != awConst.AWPDF_SUCCESS)
        MessageBox.Show("エラーが発生しました。\r\n\r\nErrCode : " + ret);
      else
        MessageBox.Show("\"" + fileName + "\"に保存されました。");
    }

    // キャンセルボタン押下(btnCancel1～5 共通)
    private void btnCancel1_Click(object sender, System.EventArgs e)
    {
      // Any sender other than btnCancel1 to btnCancel4 maps to lblStatus5.
      Label lblStatus = sender == btnCancel1 ? lblStatus1 : sender == btnCancel2 ? lblStatus2
        : sender == btnCancel3 ? lblStatus3 : sender == btnCancel4 ? lblStatus4 : lblStatus5;
      int status = awConst.AWPDF_UNINITIALIZED, queue = -1, errCode = 0;
      string errMsg = "";
      Cursor = Cursors.WaitCursor;
      ((Button)sender).Enabled = false;
      // 実行中のジョブの待機ループにメッセージを出さずに終了させます
      CancelFlg = true;
      // A Cancel click is handled from Application.DoEvents inside WaitJob's loop, so this handler
      // runs nested in it. CancelFlg is set before this call so that WaitJob's code after its loop
      // stays silent.
      int ret = awPDF.awPDF_ConvertCancel(SID, ref status);
      if (ret == awConst.AWPDF_SUCCESS)
      {
        lblStatus.Text = "キャンセル中．．．";
        // ステータスが「キャンセル済」になるまで待ちます
        awPDF.awPDF_CheckStatus(SID, ref status, ref queue, ref errCode, ref errMsg);
        // Polls until the status is AWPDF_CANCEL_COMPLETE and ignores CheckStatus return codes.
        // Only after this handler returns does WaitJob's loop resume and see the terminal status.
        while (status != awConst.AWPDF_CANCEL_COMPLETE)
        {
          awPDF.awPDF_CheckStatus(SID, ref status, ref queue, ref errCode, ref errMsg);
          Application.DoEvents();
        }
      }
      Cursor = Cursors.Default;
      // On failure the Cancel button stays disabled and CancelFlg stays set, so WaitJob will still
      // skip its messages and button restore.
      if (ret != awConst.AWPDF_SUCCESS)
        MessageBox.Show("エラーが発生しました。\r\n\r\nErrCode : " + ret + "\r\n");
      else
      {
        // Cleared before the message so the label does not keep showing the cancelling text behind
        // the dialog.
        lblStatus.Text = "";
        MessageBox.Show("キャンセルが完了しました。");
      }
    }
    }
}
