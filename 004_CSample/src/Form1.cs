/*
 * Runs a Windows Forms client that sends PDF jobs to a server through the static awPDF calls. Load
 * initializes the library, and Connect stores a session ID in SID that every later server call
 * uses. Each of five tabs starts one job: convert, combine, rotate, delete pages or remove
 * security. Each job goes through BeginJob, then optional setup steps checked by JobStepFailed,
 * then WaitForJob, which polls the job state on the UI thread with DoEvents. One cancel handler
 * runs inside that polling loop and signals it through CancelFlg, and the shared browse handlers
 * pick which boxes to fill from the sender's Name.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.IO;
using System.Windows.Forms;

namespace C_Sample
{
    public partial class Form1 : Form
    {
        /// <summary>
        /// SetConnectionControls switches the connect and disconnect buttons, the host and port
        /// boxes and the job buttons as a group; the designer starts with only btnConnect usable.
        /// </summary>
        private System.Windows.Forms.Button btnConnect;
        private System.Windows.Forms.Button btnDisconnect;
        private System.Windows.Forms.Button btnGetServerSetting;
        private System.Windows.Forms.Label lblHost;
        private System.Windows.Forms.TextBox txtHost;
        private System.Windows.Forms.Label lblPortNo;
        private System.Windows.Forms.TextBox txtPortNo;
        /// <summary>
        /// The shared handlers tell controls apart by the Name strings set in InitializeComponent,
        /// so renaming a control here breaks those string comparisons.
        /// </summary>
        private System.Windows.Forms.TabControl tabsPDFConvert;
        private System.Windows.Forms.TabPage tabConvert;
        private System.Windows.Forms.TabPage tabCombine;
        private System.Windows.Forms.TabPage tabRotate;
        private System.Windows.Forms.TabPage tabDelete;
        private System.Windows.Forms.TabPage tabSecurity;
        private System.Windows.Forms.TabPage tabGetInformation;
        /// <summary>
        /// Its Click event, not CheckedChanged, drives cbConfigFile1_Click, which enables or
        /// disables the settings-file group to match.
        /// </summary>
        private System.Windows.Forms.CheckBox cbConfigFile1;
        private System.Windows.Forms.CheckBox cbOverWrite1;
        private System.Windows.Forms.Button btnSaveFile1;
        private System.Windows.Forms.TextBox txtSaveFile1;
        private System.Windows.Forms.Label lblSaveFile1;
        private System.Windows.Forms.Button btnRefTarget1;
        private System.Windows.Forms.TextBox txtTargetFile1;
        private System.Windows.Forms.Label lblTargetFile1;
        private System.Windows.Forms.GroupBox gbConfigFile1;
        private System.Windows.Forms.TextBox txtUserPassword1;
        private System.Windows.Forms.Label lblUserPassword;
        private System.Windows.Forms.TextBox txtOwnerPassword1;
        private System.Windows.Forms.Label lblOwnerPassword1;
        private System.Windows.Forms.Button btnRefConfig1;
        private System.Windows.Forms.TextBox txtConfigFile1;
        private System.Windows.Forms.Label lblConfigFile1;
        private System.Windows.Forms.Button btnCancel1;
        private System.Windows.Forms.Button btnConvert;
        private System.Windows.Forms.Label lblStatus1;
        /// <summary>
        /// Of the three combine rows, only the non-empty ones are added to the combine list, always
        /// in the order 2_1, 2_2, 2_3.
        /// </summary>
        private System.Windows.Forms.Button btnRefTarget2_3;
        private System.Windows.Forms.TextBox txtTargetFile2_3;
        private System.Windows.Forms.Label lblTargetFile2_3;
        private System.Windows.Forms.Button btnRefTarget2_2;
        private System.Windows.Forms.TextBox txtTargetFile2_2;
        private System.Windows.Forms.Label lblTargetFile2_2;
        private System.Windows.Forms.Button btnCancel2;
        private System.Windows.Forms.Button btnCombine;
        private System.Windows.Forms.Label lblStatus2;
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
        private System.Windows.Forms.Button btnCancel3;
        private System.Windows.Forms.Button btnRotate;
        private System.Windows.Forms.Label lblStatus3;
        private System.Windows.Forms.Label lblSecRem3_2;
        private System.Windows.Forms.Label lblSecRem3_1;
        private System.Windows.Forms.CheckBox cbRemoveSecurity3;
        private System.Windows.Forms.CheckBox cbOverWrite3;
        private System.Windows.Forms.TextBox txtRotatePassword;
        private System.Windows.Forms.Label lblRotatePassword;
        /// <summary>
        /// btnRotate_Click maps the three options to 270, 180 and 90; none is checked at start, so
        /// the angle sent is 0 until one is picked.
        /// </summary>
        private System.Windows.Forms.RadioButton rbRotateAngle3;
        private System.Windows.Forms.RadioButton rbRotateAngle2;
        private System.Windows.Forms.RadioButton rbRotateAngle1;
        private System.Windows.Forms.Label lblPageAngle;
        private System.Windows.Forms.Label lblRem3_5;
        private System.Windows.Forms.Label lblRem3_4;
        private System.Windows.Forms.Label lblRem3_3;
        private System.Windows.Forms.Label lblRem3_2;
        private System.Windows.Forms.Label lblRem3_1;
        private System.Windows.Forms.TextBox txtPageRange3;
        private System.Windows.Forms.Label lblPageRange3;
        private System.Windows.Forms.Button btnRefSaveFile3;
        private System.Windows.Forms.TextBox txtSaveFile3;
        private System.Windows.Forms.Label lblSaveFile3;
        private System.Windows.Forms.Button btnRefTarget3;
        private System.Windows.Forms.TextBox txtTargetFile3;
        private System.Windows.Forms.Label lblTargetFile3;
        private System.Windows.Forms.Button btnCancel4;
        private System.Windows.Forms.Button btnDelete;
        private System.Windows.Forms.Label lblStatus4;
        private System.Windows.Forms.Label lblSecRem4_2;
        private System.Windows.Forms.Label lblSecRem4_1;
        private System.Windows.Forms.CheckBox cbRemoveSecurity4;
        private System.Windows.Forms.CheckBox cbOverWrite4;
        private System.Windows.Forms.TextBox txtDeletePassword;
        private System.Windows.Forms.Label lblDeletePassword;
        private System.Windows.Forms.Label lblRem4_4;
        private System.Windows.Forms.Label lblRem4_3;
        private System.Windows.Forms.Label lblRem4_2;
        private System.Windows.Forms.Label lblRem4_1;
        private System.Windows.Forms.TextBox txtPageRange4;
        private System.Windows.Forms.Label lblPageRange4;
        private System.Windows.Forms.Button btnRefSaveFile4;
        private System.Windows.Forms.TextBox txtSaveFile4;
        private System.Windows.Forms.Label lblSaveFile4;
        private System.Windows.Forms.Button btnRefTarget4;
        private System.Windows.Forms.TextBox txtTargetFile4;
        private System.Windows.Forms.Label lblTargetFile4;
        private System.Windows.Forms.Button btnCancel5;
        private System.Windows.Forms.Button btnRemoveSecurity;
        private System.Windows.Forms.Label lblStatus5;
        private System.Windows.Forms.TextBox txtSecurityPassword;
        private System.Windows.Forms.Label lblSecurityPassword;
        private System.Windows.Forms.Button btnRefSaveFile5;
        private System.Windows.Forms.TextBox txtSaveFile5;
        private System.Windows.Forms.Label lblSaveFile5;
        private System.Windows.Forms.Button btnRefTarget5;
        private System.Windows.Forms.TextBox txtTargetFile5;
        private System.Windows.Forms.Label lblTargetFile5;
        private System.Windows.Forms.GroupBox gbLibraryInfo;
        private System.Windows.Forms.Label lblLibraryInfo;
        private System.Windows.Forms.GroupBox gbServerInfo;
        private System.Windows.Forms.Label lblServerInfo;
        /// <summary>
        /// All browse buttons share these two dialogs, and every handler sets Filter before
        /// ShowDialog so an earlier filter does not carry over.
        /// </summary>
        private System.Windows.Forms.OpenFileDialog OpenFileDlg;
        private System.Windows.Forms.SaveFileDialog SaveFileDlg;
        private System.Windows.Forms.CheckBox cbOverWrite5;
        private System.ComponentModel.Container components;

        /// <summary>
        /// Public, as in the other parts, so that code outside the form can read or set them.
        /// </summary>
        public int SID;          // セッションID
        /// <summary>
        /// BeginJob clears it and btnCancel1_Click sets it; WaitForJob reads it after its loop to
        /// decide whether to show messages and restore buttons.
        /// </summary>
        public bool CancelFlg;   // キャンセルフラグ

        // Start of every error message that ends with a bare error code.
        private const string ErrCodeMessage = "エラーが発生しました。\r\n\r\nErrCode : ";

        // Status label text for each job state, indexed by its awConst value. ABEND (8) has none:
        // it is reported as an error and leaves the label as it was.
        private static readonly string[] StatusTexts = { "初期化済み", "送信待ち", "送信中. . .", "変換待ち", "変換中. . .", "変換完了", "受信中. . .", "完了", null, "キャンセル中．．．", "キャンセル済" };

        /// <summary>
        /// Only builds the controls; the library is initialized later, in Form1_Load.
        /// </summary>
        public Form1()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Hands disposal to the base Form, which also disposes the controls added to its Controls
        /// collections.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            base.Dispose(disposing);
        }

        /// <summary>
        /// Creates and lays out every control and wires the events. Job buttons, cancel buttons,
        /// btnDisconnect and btnGetServerSetting start disabled, so nothing can use SID before a
        /// connect. The settings-file inputs start disabled on ButtonFace to match the unchecked
        /// boxes.
        /// </summary>
        private void InitializeComponent()
        {
            this.btnConnect = new System.Windows.Forms.Button();
            this.btnDisconnect = new System.Windows.Forms.Button();
            this.btnGetServerSetting = new System.Windows.Forms.Button();
            this.lblHost = new System.Windows.Forms.Label();
            this.txtHost = new System.Windows.Forms.TextBox();
            this.lblPortNo = new System.Windows.Forms.Label();
            this.txtPortNo = new System.Windows.Forms.TextBox();
            this.tabsPDFConvert = new System.Windows.Forms.TabControl();
            this.tabConvert = new System.Windows.Forms.TabPage();
            this.btnCancel1 = new System.Windows.Forms.Button();
            this.btnConvert = new System.Windows.Forms.Button();
            this.lblStatus1 = new System.Windows.Forms.Label();
            this.cbConfigFile1 = new System.Windows.Forms.CheckBox();
            this.cbOverWrite1 = new System.Windows.Forms.CheckBox();
            this.btnSaveFile1 = new System.Windows.Forms.Button();
            this.txtSaveFile1 = new System.Windows.Forms.TextBox();
            this.lblSaveFile1 = new System.Windows.Forms.Label();
            this.btnRefTarget1 = new System.Windows.Forms.Button();
            this.txtTargetFile1 = new System.Windows.Forms.TextBox();
            this.lblTargetFile1 = new System.Windows.Forms.Label();
            this.gbConfigFile1 = new System.Windows.Forms.GroupBox();
            this.txtUserPassword1 = new System.Windows.Forms.TextBox();
            this.lblUserPassword = new System.Windows.Forms.Label();
            this.txtOwnerPassword1 = new System.Windows.Forms.TextBox();
            this.lblOwnerPassword1 = new System.Windows.Forms.Label();
            this.btnRefConfig1 = new System.Windows.Forms.Button();
            this.txtConfigFile1 = new System.Windows.Forms.TextBox();
            this.lblConfigFile1 = new System.Windows.Forms.Label();
            this.tabCombine = new System.Windows.Forms.TabPage();
            this.btnRefTarget2_3 = new System.Windows.Forms.Button();
            this.txtTargetFile2_3 = new System.Windows.Forms.TextBox();
            this.lblTargetFile2_3 = new System.Windows.Forms.Label();
            this.btnRefTarget2_2 = new System.Windows.Forms.Button();
            this.txtTargetFile2_2 = new System.Windows.Forms.TextBox();
            this.lblTargetFile2_2 = new System.Windows.Forms.Label();
            this.btnCancel2 = new System.Windows.Forms.Button();
            this.btnCombine = new System.Windows.Forms.Button();
            this.lblStatus2 = new System.Windows.Forms.Label();
            this.cbConfigFile2 = new System.Windows.Forms.CheckBox();
            this.cbOverWrite2 = new System.Windows.Forms.CheckBox();
            this.btnRefSaveFile2 = new System.Windows.Forms.Button();
            this.txtSaveFile2 = new System.Windows.Forms.TextBox();
            this.lblSaveFile2 = new System.Windows.Forms.Label();
            this.btnRefTarget2_1 = new System.Windows.Forms.Button();
            this.txtTargetFile2_1 = new System.Windows.Forms.TextBox();
            this.lblTargetFile2_1 = new System.Windows.Forms.Label();
            this.gbConfigFile2 = new System.Windows.Forms.GroupBox();
            this.txtUserPassword2 = new System.Windows.Forms.TextBox();
            this.lblUserPassword2 = new System.Windows.Forms.Label();
            this.txtOwnerPassword2 = new System.Windows.Forms.TextBox();
            this.lblOwnerPassword2 = new System.Windows.Forms.Label();
            this.btnRefConfig2 = new System.Windows.Forms.Button();
            this.txtConfigFile2 = new System.Windows.Forms.TextBox();
            this.lblConfigFile2 = new System.Windows.Forms.Label();
            this.tabRotate = new System.Windows.Forms.TabPage();
            this.btnCancel3 = new System.Windows.Forms.Button();
            this.btnRotate = new System.Windows.Forms.Button();
            this.lblStatus3 = new System.Windows.Forms.Label();
            this.lblSecRem3_2 = new System.Windows.Forms.Label();
            this.lblSecRem3_1 = new System.Windows.Forms.Label();
            this.cbRemoveSecurity3 = new System.Windows.Forms.CheckBox();
            this.cbOverWrite3 = new System.Windows.Forms.CheckBox();
            this.txtRotatePassword = new System.Windows.Forms.TextBox();
            this.lblRotatePassword = new System.Windows.Forms.Label();
            this.rbRotateAngle3 = new System.Windows.Forms.RadioButton();
            this.rbRotateAngle2 = new System.Windows.Forms.RadioButton();
            this.rbRotateAngle1 = new System.Windows.Forms.RadioButton();
            this.lblPageAngle = new System.Windows.Forms.Label();
            this.lblRem3_5 = new System.Windows.Forms.Label();
            this.lblRem3_4 = new System.Windows.Forms.Label();
            this.lblRem3_3 = new System.Windows.Forms.Label();
            this.lblRem3_2 = new System.Windows.Forms.Label();
            this.lblRem3_1 = new System.Windows.Forms.Label();
            this.txtPageRange3 = new System.Windows.Forms.TextBox();
            this.lblPageRange3 = new System.Windows.Forms.Label();
            this.btnRefSaveFile3 = new System.Windows.Forms.Button();
            this.txtSaveFile3 = new System.Windows.Forms.TextBox();
            this.lblSaveFile3 = new System.Windows.Forms.Label();
            this.btnRefTarget3 = new System.Windows.Forms.Button();
            this.txtTargetFile3 = new System.Windows.Forms.TextBox();
            this.lblTargetFile3 = new System.Windows.Forms.Label();
            this.tabDelete = new System.Windows.Forms.TabPage();
            this.btnCancel4 = new System.Windows.Forms.Button();
            this.btnDelete = new System.Windows.Forms.Button();
            this.lblStatus4 = new System.Windows.Forms.Label();
            this.lblSecRem4_2 = new System.Windows.Forms.Label();
            this.lblSecRem4_1 = new System.Windows.Forms.Label();
            this.cbRemoveSecurity4 = new System.Windows.Forms.CheckBox();
            this.cbOverWrite4 = new System.Windows.Forms.CheckBox();
            this.txtDeletePassword = new System.Windows.Forms.TextBox();
            this.lblDeletePassword = new System.Windows.Forms.Label();
            this.lblRem4_4 = new System.Windows.Forms.Label();
            this.lblRem4_3 = new System.Windows.Forms.Label();
            this.lblRem4_2 = new System.Windows.Forms.Label();
            this.lblRem4_1 = new System.Windows.Forms.Label();
            this.txtPageRange4 = new System.Windows.Forms.TextBox();
            this.lblPageRange4 = new System.Windows.Forms.Label();
            this.btnRefSaveFile4 = new System.Windows.Forms.Button();
            this.txtSaveFile4 = new System.Windows.Forms.TextBox();
            this.lblSaveFile4 = new System.Windows.Forms.Label();
            this.btnRefTarget4 = new System.Windows.Forms.Button();
            this.txtTargetFile4 = new System.Windows.Forms.TextBox();
            this.lblTargetFile4 = new System.Windows.Forms.Label();
            this.tabSecurity = new System.Windows.Forms.TabPage();
            this.cbOverWrite5 = new System.Windows.Forms.CheckBox();
            this.btnCancel5 = new System.Windows.Forms.Button();
            this.btnRemoveSecurity = new System.Windows.Forms.Button();
            this.lblStatus5 = new System.Windows.Forms.Label();
            this.txtSecurityPassword = new System.Windows.Forms.TextBox();
            this.lblSecurityPassword = new System.Windows.Forms.Label();
            this.btnRefSaveFile5 = new System.Windows.Forms.Button();
            this.txtSaveFile5 = new System.Windows.Forms.TextBox();
            this.lblSaveFile5 = new System.Windows.Forms.Label();
            this.btnRefTarget5 = new System.Windows.Forms.Button();
            this.txtTargetFile5 = new System.Windows.Forms.TextBox();
            this.lblTargetFile5 = new System.Windows.Forms.Label();
            this.tabGetInformation = new System.Windows.Forms.TabPage();
            this.gbLibraryInfo = new System.Windows.Forms.GroupBox();
            this.lblLibraryInfo = new System.Windows.Forms.Label();
            this.gbServerInfo = new System.Windows.Forms.GroupBox();
            this.lblServerInfo = new System.Windows.Forms.Label();
            this.OpenFileDlg = new System.Windows.Forms.OpenFileDialog();
            this.SaveFileDlg = new System.Windows.Forms.SaveFileDialog();
            this.tabsPDFConvert.SuspendLayout();
            this.tabConvert.SuspendLayout();
            this.gbConfigFile1.SuspendLayout();
            this.tabCombine.SuspendLayout();
            this.gbConfigFile2.SuspendLayout();
            this.tabRotate.SuspendLayout();
            this.tabDelete.SuspendLayout();
            this.tabSecurity.SuspendLayout();
            this.tabGetInformation.SuspendLayout();
            this.gbLibraryInfo.SuspendLayout();
            this.gbServerInfo.SuspendLayout();
            this.SuspendLayout();
            // 
            // btnConnect
            // 
            this.btnConnect.Location = new System.Drawing.Point(8, 8);
            this.btnConnect.Name = "btnConnect";
            this.btnConnect.Size = new System.Drawing.Size(65, 25);
            this.btnConnect.TabIndex = 0;
            this.btnConnect.Text = "接続";
            this.btnConnect.UseVisualStyleBackColor = true;
            this.btnConnect.Click += new System.EventHandler(this.btnConnect_Click);
            // 
            // btnDisconnect
            // 
            this.btnDisconnect.Enabled = false;
            this.btnDisconnect.Location = new System.Drawing.Point(80, 8);
            this.btnDisconnect.Name = "btnDisconnect";
            this.btnDisconnect.Size = new System.Drawing.Size(65, 25);
            this.btnDisconnect.TabIndex = 1;
            this.btnDisconnect.Text = "切断";
            this.btnDisconnect.UseVisualStyleBackColor = true;
            this.btnDisconnect.Click += new System.EventHandler(this.btnDisconnect_Click);
            // 
            // btnGetServerSetting
            // 
            this.btnGetServerSetting.Enabled = false;
            this.btnGetServerSetting.Location = new System.Drawing.Point(152, 8);
            this.btnGetServerSetting.Name = "btnGetServerSetting";
            this.btnGetServerSetting.Size = new System.Drawing.Size(129, 25);
            this.btnGetServerSetting.TabIndex = 2;
            this.btnGetServerSetting.Text = "変換設定ファイル取得";
            this.btnGetServerSetting.UseVisualStyleBackColor = true;
            this.btnGetServerSetting.Click += new System.EventHandler(this.btnGetServerSetting_Click);
            // 
            // lblHost
            // 
            this.lblHost.AutoSize = true;
            this.lblHost.Location = new System.Drawing.Point(12, 45);
            this.lblHost.Name = "lblHost";
            this.lblHost.Size = new System.Drawing.Size(58, 12);
            this.lblHost.TabIndex = 3;
            this.lblHost.Text = "ホスト名 ： ";
            // 
            // txtHost
            // 
            this.txtHost.Location = new System.Drawing.Point(68, 41);
            this.txtHost.Name = "txtHost";
            this.txtHost.Size = new System.Drawing.Size(201, 19);
            this.txtHost.TabIndex = 4;
            this.txtHost.Text = "pdfserver.example";
            // 
            // lblPortNo
            // 
            this.lblPortNo.AutoSize = true;
            this.lblPortNo.Location = new System.Drawing.Point(284, 45);
            this.lblPortNo.Name = "lblPortNo";
            this.lblPortNo.Size = new System.Drawing.Size(71, 12);
            this.lblPortNo.TabIndex = 5;
            this.lblPortNo.Text = "ポート番号 ： ";
            // 
            // txtPortNo
            // 
            this.txtPortNo.Location = new System.Drawing.Point(353, 41);
            this.txtPortNo.Name = "txtPortNo";
            this.txtPortNo.Size = new System.Drawing.Size(72, 19);
            this.txtPortNo.TabIndex = 6;
            this.txtPortNo.Text = "15000";
            // 
            // tabsPDFConvert
            // 
            this.tabsPDFConvert.Controls.Add(this.tabConvert);
            this.tabsPDFConvert.Controls.Add(this.tabCombine);
            this.tabsPDFConvert.Controls.Add(this.tabRotate);
            this.tabsPDFConvert.Controls.Add(this.tabDelete);
            this.tabsPDFConvert.Controls.Add(this.tabSecurity);
            this.tabsPDFConvert.Controls.Add(this.tabGetInformation);
            this.tabsPDFConvert.Location = new System.Drawing.Point(8, 76);
            this.tabsPDFConvert.Name = "tabsPDFConvert";
            this.tabsPDFConvert.SelectedIndex = 0;
            this.tabsPDFConvert.Size = new System.Drawing.Size(553, 401);
            this.tabsPDFConvert.TabIndex = 7;
            // 
            // tabConvert
            // 
            this.tabConvert.Controls.Add(this.btnCancel1);
            this.tabConvert.Controls.Add(this.btnConvert);
            this.tabConvert.Controls.Add(this.lblStatus1);
            this.tabConvert.Controls.Add(this.cbConfigFile1);
            this.tabConvert.Controls.Add(this.cbOverWrite1);
            this.tabConvert.Controls.Add(this.btnSaveFile1);
            this.tabConvert.Controls.Add(this.txtSaveFile1);
            this.tabConvert.Controls.Add(this.lblSaveFile1);
            this.tabConvert.Controls.Add(this.btnRefTarget1);
            this.tabConvert.Controls.Add(this.txtTargetFile1);
            this.tabConvert.Controls.Add(this.lblTargetFile1);
            this.tabConvert.Controls.Add(this.gbConfigFile1);
            this.tabConvert.Location = new System.Drawing.Point(4, 21);
            this.tabConvert.Name = "tabConvert";
            this.tabConvert.Padding = new System.Windows.Forms.Padding(3);
            this.tabConvert.Size = new System.Drawing.Size(545, 376);
            this.tabConvert.TabIndex = 0;
            this.tabConvert.Text = "PDF変換";
            this.tabConvert.UseVisualStyleBackColor = true;
            // 
            // btnCancel1
            // 
            this.btnCancel1.Enabled = false;
            this.btnCancel1.Location = new System.Drawing.Point(280, 340);
            this.btnCancel1.Name = "btnCancel1";
            this.btnCancel1.Size = new System.Drawing.Size(73, 25);
            this.btnCancel1.TabIndex = 11;
            this.btnCancel1.Text = "キャンセル";
            this.btnCancel1.UseVisualStyleBackColor = true;
            this.btnCancel1.Click += new System.EventHandler(this.btnCancel1_Click);
            // 
            // btnConvert
            // 
            this.btnConvert.Enabled = false;
            this.btnConvert.Location = new System.Drawing.Point(200, 340);
            this.btnConvert.Name = "btnConvert";
            this.btnConvert.Size = new System.Drawing.Size(73, 25);
            this.btnConvert.TabIndex = 10;
            this.btnConvert.Text = "実行";
            this.btnConvert.UseVisualStyleBackColor = true;
            this.btnConvert.Click += new System.EventHandler(this.btnConvert_Click);
            // 
            // lblStatus1
            // 
            this.lblStatus1.AutoSize = true;
            this.lblStatus1.Location = new System.Drawing.Point(8, 356);
            this.lblStatus1.Name = "lblStatus1";
            this.lblStatus1.Size = new System.Drawing.Size(56, 12);
            this.lblStatus1.TabIndex = 9;
            this.lblStatus1.Text = "lblStatus1";
            // 
            // cbConfigFile1
            // 
            this.cbConfigFile1.AutoSize = true;
            this.cbConfigFile1.Location = new System.Drawing.Point(20, 98);
            this.cbConfigFile1.Name = "cbConfigFile1";
            this.cbConfigFile1.Size = new System.Drawing.Size(158, 16);
            this.cbConfigFile1.TabIndex = 7;
            this.cbConfigFile1.Text = "変換設定ファイルを使用する";
            this.cbConfigFile1.UseVisualStyleBackColor = true;
            this.cbConfigFile1.Click += new System.EventHandler(this.cbConfigFile1_Click);
            // 
            // cbOverWrite1
            // 
            this.cbOverWrite1.AutoSize = true;
            this.cbOverWrite1.Location = new System.Drawing.Point(20, 72);
            this.cbOverWrite1.Name = "cbOverWrite1";
            this.cbOverWrite1.Size = new System.Drawing.Size(233, 16);
            this.cbOverWrite1.TabIndex = 6;
            this.cbOverWrite1.Text = "変換後ファイルが存在する場合は上書きする";
            this.cbOverWrite1.UseVisualStyleBackColor = true;
            // 
            // btnSaveFile1
            // 
            this.btnSaveFile1.Location = new System.Drawing.Point(484, 40);
            this.btnSaveFile1.Name = "btnSaveFile1";
            this.btnSaveFile1.Size = new System.Drawing.Size(49, 21);
            this.btnSaveFile1.TabIndex = 5;
            this.btnSaveFile1.Text = "参照";
            this.btnSaveFile1.UseVisualStyleBackColor = true;
            this.btnSaveFile1.Click += new System.EventHandler(this.btnSaveFile1_Click);
            // 
            // txtSaveFile1
            // 
            this.txtSaveFile1.Location = new System.Drawing.Point(119, 40);
            this.txtSaveFile1.Name = "txtSaveFile1";
            this.txtSaveFile1.Size = new System.Drawing.Size(358, 19);
            this.txtSaveFile1.TabIndex = 4;
            // 
            // lblSaveFile1
            // 
            this.lblSaveFile1.Location = new System.Drawing.Point(8, 44);
            this.lblSaveFile1.Name = "lblSaveFile1";
            this.lblSaveFile1.Size = new System.Drawing.Size(111, 12);
            this.lblSaveFile1.TabIndex = 3;
            this.lblSaveFile1.Text = "変換後ファイル ： ";
            this.lblSaveFile1.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            // 
            // btnRefTarget1
            // 
            this.btnRefTarget1.Location = new System.Drawing.Point(484, 12);
            this.btnRefTarget1.Name = "btnRefTarget1";
            this.btnRefTarget1.Size = new System.Drawing.Size(49, 21);
            this.btnRefTarget1.TabIndex = 2;
            this.btnRefTarget1.Text = "参照";
            this.btnRefTarget1.UseVisualStyleBackColor = true;
            this.btnRefTarget1.Click += new System.EventHandler(this.btnRefTarget1_Click);
            // 
            // txtTargetFile1
            // 
            this.txtTargetFile1.Location = new System.Drawing.Point(119, 12);
            this.txtTargetFile1.Name = "txtTargetFile1";
            this.txtTargetFile1.ShortcutsEnabled = false;
            this.txtTargetFile1.Size = new System.Drawing.Size(358, 19);
            this.txtTargetFile1.TabIndex = 1;
            // 
            // lblTargetFile1
            // 
            this.lblTargetFile1.Location = new System.Drawing.Point(8, 16);
            this.lblTargetFile1.Name = "lblTargetFile1";
            this.lblTargetFile1.Size = new System.Drawing.Size(111, 12);
            this.lblTargetFile1.TabIndex = 0;
            this.lblTargetFile1.Text = "変換対象ファイル ： ";
            this.lblTargetFile1.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            // 
            // gbConfigFile1
            // 
            this.gbConfigFile1.Controls.Add(this.txtUserPassword1);
            this.gbConfigFile1.Controls.Add(this.lblUserPassword);
            this.gbConfigFile1.Controls.Add(this.txtOwnerPassword1);
            this.gbConfigFile1.Controls.Add(this.lblOwnerPassword1);
            this.gbConfigFile1.Controls.Add(this.btnRefConfig1);
            this.gbConfigFile1.Controls.Add(this.txtConfigFile1);
            this.gbConfigFile1.Controls.Add(this.lblConfigFile1);
            this.gbConfigFile1.Location = new System.Drawing.Point(8, 100);
            this.gbConfigFile1.Name = "gbConfigFile1";
            this.gbConfigFile1.Size = new System.Drawing.Size(529, 121);
            this.gbConfigFile1.TabIndex = 8;
            this.gbConfigFile1.TabStop = false;
            this.gbConfigFile1.Text = "     ";
            // 
            // txtUserPassword1
            // 
            this.txtUserPassword1.BackColor = System.Drawing.SystemColors.ButtonFace;
            this.txtUserPassword1.Enabled = false;
            this.txtUserPassword1.Location = new System.Drawing.Point(217, 56);
            this.txtUserPassword1.Name = "txtUserPassword1";
            this.txtUserPassword1.Size = new System.Drawing.Size(129, 19);
            this.txtUserPassword1.TabIndex = 4;
            // 
            // lblUserPassword
            // 
            this.lblUserPassword.Location = new System.Drawing.Point(40, 60);
            this.lblUserPassword.Name = "lblUserPassword";
            this.lblUserPassword.Size = new System.Drawing.Size(177, 12);
            this.lblUserPassword.TabIndex = 3;
            this.lblUserPassword.Text = "文書を開くためのパスワード ： ";
            this.lblUserPassword.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            // 
            // txtOwnerPassword1
            // 
            this.txtOwnerPassword1.BackColor = System.Drawing.SystemColors.ButtonFace;
            this.txtOwnerPassword1.Enabled = false;
            this.txtOwnerPassword1.Location = new System.Drawing.Point(217, 84);
            this.txtOwnerPassword1.Name = "txtOwnerPassword1";
            this.txtOwnerPassword1.Size = new System.Drawing.Size(129, 19);
            this.txtOwnerPassword1.TabIndex = 6;
            // 
            // lblOwnerPassword1
            // 
            this.lblOwnerPassword1.Location = new System.Drawing.Point(40, 88);
            this.lblOwnerPassword1.Name = "lblOwnerPassword1";
            this.lblOwnerPassword1.Size = new System.Drawing.Size(177, 12);
            this.lblOwnerPassword1.TabIndex = 5;
            this.lblOwnerPassword1.Text = "セキュリティ変換設定パスワード ： ";
            this.lblOwnerPassword1.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            // 
            // btnRefConfig1
            // 
            this.btnRefConfig1.Enabled = false;
            this.btnRefConfig1.Location = new System.Drawing.Point(468, 28);
            this.btnRefConfig1.Name = "btnRefConfig1";
            this.btnRefConfig1.Size = new System.Drawing.Size(49, 21);
            this.btnRefConfig1.TabIndex = 2;
            this.btnRefConfig1.Text = "参照";
            this.btnRefConfig1.UseVisualStyleBackColor = true;
            this.btnRefConfig1.Click += new System.EventHandler(this.btnRefTarget1_Click);
            // 
            // txtConfigFile1
            // 
            this.txtConfigFile1.BackColor = System.Drawing.SystemColors.ButtonFace;
            this.txtConfigFile1.Enabled = false;
            this.txtConfigFile1.Location = new System.Drawing.Point(119, 28);
            this.txtConfigFile1.Name = "txtConfigFile1";
            this.txtConfigFile1.Size = new System.Drawing.Size(342, 19);
            this.txtConfigFile1.TabIndex = 1;
            // 
            // lblConfigFile1
            // 
            this.lblConfigFile1.AutoSize = true;
            this.lblConfigFile1.Location = new System.Drawing.Point(16, 32);
            this.lblConfigFile1.Name = "lblConfigFile1";
            this.lblConfigFile1.Size = new System.Drawing.Size(101, 12);
            this.lblConfigFile1.TabIndex = 0;
            this.lblConfigFile1.Text = "変換設定ファイル ： ";
            // 
            // tabCombine
            // 
            this.tabCombine.Controls.Add(this.btnRefTarget2_3);
            this.tabCombine.Controls.Add(this.txtTargetFile2_3);
            this.tabCombine.Controls.Add(this.lblTargetFile2_3);
            this.tabCombine.Controls.Add(this.btnRefTarget2_2);
            this.tabCombine.Controls.Add(this.txtTargetFile2_2);
            this.tabCombine.Controls.Add(this.lblTargetFile2_2);
            this.tabCombine.Controls.Add(this.btnCancel2);
            this.tabCombine.Controls.Add(this.btnCombine);
            this.tabCombine.Controls.Add(this.lblStatus2);
            this.tabCombine.Controls.Add(this.cbConfigFile2);
            this.tabCombine.Controls.Add(this.cbOverWrite2);
            this.tabCombine.Controls.Add(this.btnRefSaveFile2);
            this.tabCombine.Controls.Add(this.txtSaveFile2);
            this.tabCombine.Controls.Add(this.lblSaveFile2);
            this.tabCombine.Controls.Add(this.btnRefTarget2_1);
            this.tabCombine.Controls.Add(this.txtTargetFile2_1);
            this.tabCombine.Controls.Add(this.lblTargetFile2_1);
            this.tabCombine.Controls.Add(this.gbConfigFile2);
            this.tabCombine.Location = new System.Drawing.Point(4, 21);
            this.tabCombine.Name = "tabCombine";
            this.tabCombine.Padding = new System.Windows.Forms.Padding(3);
            this.tabCombine.Size = new System.Drawing.Size(545, 376);
            this.tabCombine.TabIndex = 1;
            this.tabCombine.Text = "ファイル結合";
            this.tabCombine.UseVisualStyleBackColor = true;
            // 
            // btnRefTarget2_3
            // 
            this.btnRefTarget2_3.Location = new System.Drawing.Point(484, 68);
            this.btnRefTarget2_3.Name = "btnRefTarget2_3";
            this.btnRefTarget2_3.Size = new System.Drawing.Size(49, 21);
            this.btnRefTarget2_3.TabIndex = 8;
            this.btnRefTarget2_3.Text = "参照";
            this.btnRefTarget2_3.UseVisualStyleBackColor = true;
            this.btnRefTarget2_3.Click += new System.EventHandler(this.btnRefTarget1_Click);
            // 
            // txtTargetFile2_3
            // 
            this.txtTargetFile2_3.Location = new System.Drawing.Point(119, 68);
            this.txtTargetFile2_3.Name = "txtTargetFile2_3";
            this.txtTargetFile2_3.ShortcutsEnabled = false;
            this.txtTargetFile2_3.Size = new System.Drawing.Size(358, 19);
            this.txtTargetFile2_3.TabIndex = 7;
            // 
            // lblTargetFile2_3
            // 
            this.lblTargetFile2_3.Location = new System.Drawing.Point(8, 72);
            this.lblTargetFile2_3.Name = "lblTargetFile2_3";
            this.lblTargetFile2_3.Size = new System.Drawing.Size(111, 12);
            this.lblTargetFile2_3.TabIndex = 6;
            this.lblTargetFile2_3.Text = "変換対象ファイル３ ： ";
            this.lblTargetFile2_3.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            // 
            // btnRefTarget2_2
            // 
            this.btnRefTarget2_2.Location = new System.Drawing.Point(484, 40);
            this.btnRefTarget2_2.Name = "btnRefTarget2_2";
            this.btnRefTarget2_2.Size = new System.Drawing.Size(49, 21);
            this.btnRefTarget2_2.TabIndex = 5;
            this.btnRefTarget2_2.Text = "参照";
            this.btnRefTarget2_2.UseVisualStyleBackColor = true;
            this.btnRefTarget2_2.Click += new System.EventHandler(this.btnRefTarget1_Click);
            // 
            // txtTargetFile2_2
            // 
            this.txtTargetFile2_2.Location = new System.Drawing.Point(119, 40);
            this.txtTargetFile2_2.Name = "txtTargetFile2_2";
            this.txtTargetFile2_2.ShortcutsEnabled = false;
            this.txtTargetFile2_2.Size = new System.Drawing.Size(358, 19);
            this.txtTargetFile2_2.TabIndex = 4;
            // 
            // lblTargetFile2_2
            // 
            this.lblTargetFile2_2.Location = new System.Drawing.Point(8, 44);
            this.lblTargetFile2_2.Name = "lblTargetFile2_2";
            this.lblTargetFile2_2.Size = new System.Drawing.Size(111, 12);
            this.lblTargetFile2_2.TabIndex = 3;
            this.lblTargetFile2_2.Text = "変換対象ファイル２ ： ";
            this.lblTargetFile2_2.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            // 
            // btnCancel2
            // 
            this.btnCancel2.Enabled = false;
            this.btnCancel2.Location = new System.Drawing.Point(280, 340);
            this.btnCancel2.Name = "btnCancel2";
            this.btnCancel2.Size = new System.Drawing.Size(73, 25);
            this.btnCancel2.TabIndex = 17;
            this.btnCancel2.Text = "キャンセル";
            this.btnCancel2.UseVisualStyleBackColor = true;
            this.btnCancel2.Click += new System.EventHandler(this.btnCancel1_Click);
            // 
            // btnCombine
            // 
            this.btnCombine.Enabled = false;
            this.btnCombine.Location = new System.Drawing.Point(200, 340);
            this.btnCombine.Name = "btnCombine";
            this.btnCombine.Size = new System.Drawing.Size(73, 25);
            this.btnCombine.TabIndex = 16;
            this.btnCombine.Text = "実行";
            this.btnCombine.UseVisualStyleBackColor = true;
            this.btnCombine.Click += new System.EventHandler(this.btnCombine_Click);
            // 
            // lblStatus2
            // 
            this.lblStatus2.AutoSize = true;
            this.lblStatus2.Location = new System.Drawing.Point(8, 356);
            this.lblStatus2.Name = "lblStatus2";
            this.lblStatus2.Size = new System.Drawing.Size(56, 12);
            this.lblStatus2.TabIndex = 15;
            this.lblStatus2.Text = "lblStatus2";
            // 
            // cbConfigFile2
            // 
            this.cbConfigFile2.AutoSize = true;
            this.cbConfigFile2.Location = new System.Drawing.Point(20, 154);
            this.cbConfigFile2.Name = "cbConfigFile2";
            this.cbConfigFile2.Size = new System.Drawing.Size(158, 16);
            this.cbConfigFile2.TabIndex = 13;
            this.cbConfigFile2.Text = "変換設定ファイルを使用する";
            this.cbConfigFile2.UseVisualStyleBackColor = true;
            this.cbConfigFile2.Click += new System.EventHandler(this.cbConfigFile1_Click);
            // 
            // cbOverWrite2
            // 
            this.cbOverWrite2.AutoSize = true;
            this.cbOverWrite2.Location = new System.Drawing.Point(20, 128);
            this.cbOverWrite2.Name = "cbOverWrite2";
            this.cbOverWrite2.Size = new System.Drawing.Size(233, 16);
            this.cbOverWrite2.TabIndex = 12;
            this.cbOverWrite2.Text = "変換後ファイルが存在する場合は上書きする";
            this.cbOverWrite2.UseVisualStyleBackColor = true;
            // 
            // btnRefSaveFile2
            // 
            this.btnRefSaveFile2.Location = new System.Drawing.Point(484, 96);
            this.btnRefSaveFile2.Name = "btnRefSaveFile2";
            this.btnRefSaveFile2.Size = new System.Drawing.Size(49, 21);
            this.btnRefSaveFile2.TabIndex = 11;
            this.btnRefSaveFile2.Text = "参照";
            this.btnRefSaveFile2.UseVisualStyleBackColor = true;
            this.btnRefSaveFile2.Click += new System.EventHandler(this.btnSaveFile1_Click);
            // 
            // txtSaveFile2
            // 
            this.txtSaveFile2.Location = new System.Drawing.Point(119, 96);
            this.txtSaveFile2.Name = "txtSaveFile2";
            this.txtSaveFile2.Size = new System.Drawing.Size(358, 19);
            this.txtSaveFile2.TabIndex = 10;
            // 
            // lblSaveFile2
            // 
            this.lblSaveFile2.Location = new System.Drawing.Point(8, 100);
            this.lblSaveFile2.Name = "lblSaveFile2";
            this.lblSaveFile2.Size = new System.Drawing.Size(111, 12);
            this.lblSaveFile2.TabIndex = 9;
            this.lblSaveFile2.Text = "変換後ファイル ： ";
            this.lblSaveFile2.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            // 
            // btnRefTarget2_1
            // 
            this.btnRefTarget2_1.Location = new System.Drawing.Point(484, 12);
            this.btnRefTarget2_1.Name = "btnRefTarget2_1";
            this.btnRefTarget2_1.Size = new System.Drawing.Size(49, 21);
            this.btnRefTarget2_1.TabIndex = 2;
            this.btnRefTarget2_1.Text = "参照";
            this.btnRefTarget2_1.UseVisualStyleBackColor = true;
            this.btnRefTarget2_1.Click += new System.EventHandler(this.btnRefTarget1_Click);
            // 
            // txtTargetFile2_1
            // 
            this.txtTargetFile2_1.Location = new System.Drawing.Point(119, 12);
            this.txtTargetFile2_1.Name = "txtTargetFile2_1";
            this.txtTargetFile2_1.ShortcutsEnabled = false;
            this.txtTargetFile2_1.Size = new System.Drawing.Size(358, 19);
            this.txtTargetFile2_1.TabIndex = 1;
            // 
            // lblTargetFile2_1
            // 
            this.lblTargetFile2_1.Location = new System.Drawing.Point(8, 16);
            this.lblTargetFile2_1.Name = "lblTargetFile2_1";
            this.lblTargetFile2_1.Size = new System.Drawing.Size(111, 12);
            this.lblTargetFile2_1.TabIndex = 0;
            this.lblTargetFile2_1.Text = "変換対象ファイル１ ： ";
            this.lblTargetFile2_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            // 
            // gbConfigFile2
            // 
            this.gbConfigFile2.Controls.Add(this.txtUserPassword2);
            this.gbConfigFile2.Controls.Add(this.lblUserPassword2);
            this.gbConfigFile2.Controls.Add(this.txtOwnerPassword2);
            this.gbConfigFile2.Controls.Add(this.lblOwnerPassword2);
            this.gbConfigFile2.Controls.Add(this.btnRefConfig2);
            this.gbConfigFile2.Controls.Add(this.txtConfigFile2);
            this.gbConfigFile2.Controls.Add(this.lblConfigFile2);
            this.gbConfigFile2.Location = new System.Drawing.Point(8, 156);
            this.gbConfigFile2.Name = "gbConfigFile2";
            this.gbConfigFile2.Size = new System.Drawing.Size(529, 121);
            this.gbConfigFile2.TabIndex = 14;
            this.gbConfigFile2.TabStop = false;
            this.gbConfigFile2.Text = "     ";
            // 
            // txtUserPassword2
            // 
            this.txtUserPassword2.BackColor = System.Drawing.SystemColors.ButtonFace;
            this.txtUserPassword2.Enabled = false;
            this.txtUserPassword2.Location = new System.Drawing.Point(217, 56);
            this.txtUserPassword2.Name = "txtUserPassword2";
            this.txtUserPassword2.Size = new System.Drawing.Size(129, 19);
            this.txtUserPassword2.TabIndex = 4;
            // 
            // lblUserPassword2
            // 
            this.lblUserPassword2.Location = new System.Drawing.Point(40, 60);
            this.lblUserPassword2.Name = "lblUserPassword2";
            this.lblUserPassword2.Size = new System.Drawing.Size(177, 12);
            this.lblUserPassword2.TabIndex = 3;
            this.lblUserPassword2.Text = "文書を開くためのパスワード ： ";
            this.lblUserPassword2.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            // 
            // txtOwnerPassword2
            // 
            this.txtOwnerPassword2.BackColor = System.Drawing.SystemColors.ButtonFace;
            this.txtOwnerPassword2.Enabled = false;
            this.txtOwnerPassword2.Location = new System.Drawing.Point(217, 84);
            this.txtOwnerPassword2.Name = "txtOwnerPassword2";
            this.txtOwnerPassword2.Size = new System.Drawing.Size(129, 19);
            this.txtOwnerPassword2.TabIndex = 6;
            // 
            // lblOwnerPassword2
            // 
            this.lblOwnerPassword2.Location = new System.Drawing.Point(39, 88);
            this.lblOwnerPassword2.Name = "lblOwnerPassword2";
            this.lblOwnerPassword2.Size = new System.Drawing.Size(177, 12);
            this.lblOwnerPassword2.TabIndex = 5;
            this.lblOwnerPassword2.Text = "セキュリティ変換設定パスワード ： ";
            this.lblOwnerPassword2.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            // 
            // btnRefConfig2
            // 
            this.btnRefConfig2.Enabled = false;
            this.btnRefConfig2.Location = new System.Drawing.Point(468, 28);
            this.btnRefConfig2.Name = "btnRefConfig2";
            this.btnRefConfig2.Size = new System.Drawing.Size(49, 21);
            this.btnRefConfig2.TabIndex = 2;
            this.btnRefConfig2.Text = "参照";
            this.btnRefConfig2.UseVisualStyleBackColor = true;
            this.btnRefConfig2.Click += new System.EventHandler(this.btnRefTarget1_Click);
            // 
            // txtConfigFile2
            // 
            this.txtConfigFile2.BackColor = System.Drawing.SystemColors.ButtonFace;
            this.txtConfigFile2.Enabled = false;
            this.txtConfigFile2.Location = new System.Drawing.Point(119, 28);
            this.txtConfigFile2.Name = "txtConfigFile2";
            this.txtConfigFile2.Size = new System.Drawing.Size(342, 19);
            this.txtConfigFile2.TabIndex = 1;
            // 
            // lblConfigFile2
            // 
            this.lblConfigFile2.AutoSize = true;
            this.lblConfigFile2.Location = new System.Drawing.Point(16, 32);
            this.lblConfigFile2.Name = "lblConfigFile2";
            this.lblConfigFile2.Size = new System.Drawing.Size(101, 12);
            this.lblConfigFile2.TabIndex = 0;
            this.lblConfigFile2.Text = "変換設定ファイル ： ";
            // 
            // tabRotate
            // 
            this.tabRotate.Controls.Add(this.btnCancel3);
            this.tabRotate.Controls.Add(this.btnRotate);
            this.tabRotate.Controls.Add(this.lblStatus3);
            this.tabRotate.Controls.Add(this.lblSecRem3_2);
            this.tabRotate.Controls.Add(this.lblSecRem3_1);
            this.tabRotate.Controls.Add(this.cbRemoveSecurity3);
            this.tabRotate.Controls.Add(this.cbOverWrite3);
            this.tabRotate.Controls.Add(this.txtRotatePassword);
            this.tabRotate.Controls.Add(this.lblRotatePassword);
            this.tabRotate.Controls.Add(this.rbRotateAngle3);
            this.tabRotate.Controls.Add(this.rbRotateAngle2);
            this.tabRotate.Controls.Add(this.rbRotateAngle1);
            this.tabRotate.Controls.Add(this.lblPageAngle);
            this.tabRotate.Controls.Add(this.lblRem3_5);
            this.tabRotate.Controls.Add(this.lblRem3_4);
            this.tabRotate.Controls.Add(this.lblRem3_3);
            this.tabRotate.Controls.Add(this.lblRem3_2);
            this.tabRotate.Controls.Add(this.lblRem3_1);
            this.tabRotate.Controls.Add(this.txtPageRange3);
            this.tabRotate.Controls.Add(this.lblPageRange3);
            this.tabRotate.Controls.Add(this.btnRefSaveFile3);
            this.tabRotate.Controls.Add(this.txtSaveFile3);
            this.tabRotate.Controls.Add(this.lblSaveFile3);
            this.tabRotate.Controls.Add(this.btnRefTarget3);
            this.tabRotate.Controls.Add(this.txtTargetFile3);
            this.tabRotate.Controls.Add(this.lblTargetFile3);
            this.tabRotate.Location = new System.Drawing.Point(4, 21);
            this.tabRotate.Name = "tabRotate";
            this.tabRotate.Padding = new System.Windows.Forms.Padding(3);
            this.tabRotate.Size = new System.Drawing.Size(545, 376);
            this.tabRotate.TabIndex = 2;
            this.tabRotate.Text = "ページ回転";
            this.tabRotate.UseVisualStyleBackColor = true;
            // 
            // btnCancel3
            // 
            this.btnCancel3.Enabled = false;
            this.btnCancel3.Location = new System.Drawing.Point(280, 340);
            this.btnCancel3.Name = "btnCancel3";
            this.btnCancel3.Size = new System.Drawing.Size(73, 25);
            this.btnCancel3.TabIndex = 25;
            this.btnCancel3.Text = "キャンセル";
            this.btnCancel3.UseVisualStyleBackColor = true;
            this.btnCancel3.Click += new System.EventHandler(this.btnCancel1_Click);
            // 
            // btnRotate
            // 
            this.btnRotate.Enabled = false;
            this.btnRotate.Location = new System.Drawing.Point(200, 340);
            this.btnRotate.Name = "btnRotate";
            this.btnRotate.Size = new System.Drawing.Size(73, 25);
            this.btnRotate.TabIndex = 24;
            this.btnRotate.Text = "実行";
            this.btnRotate.UseVisualStyleBackColor = true;
            this.btnRotate.Click += new System.EventHandler(this.btnRotate_Click);
            // 
            // lblStatus3
            // 
            this.lblStatus3.AutoSize = true;
            this.lblStatus3.Location = new System.Drawing.Point(8, 356);
            this.lblStatus3.Name = "lblStatus3";
            this.lblStatus3.Size = new System.Drawing.Size(56, 12);
            this.lblStatus3.TabIndex = 23;
            this.lblStatus3.Text = "lblStatus3";
            // 
            // lblSecRem3_2
            // 
            this.lblSecRem3_2.AutoSize = true;
            this.lblSecRem3_2.Location = new System.Drawing.Point(141, 312);
            this.lblSecRem3_2.Name = "lblSecRem3_2";
            this.lblSecRem3_2.Size = new System.Drawing.Size(282, 12);
            this.lblSecRem3_2.TabIndex = 22;
            this.lblSecRem3_2.Text = "セキュリティ設定変更パスワードを入力する必要があります。";
            // 
            // lblSecRem3_1
            // 
            this.lblSecRem3_1.AutoSize = true;
            this.lblSecRem3_1.Location = new System.Drawing.Point(125, 296);
            this.lblSecRem3_1.Name = "lblSecRem3_1";
            this.lblSecRem3_1.Size = new System.Drawing.Size(386, 12);
            this.lblSecRem3_1.TabIndex = 21;
            this.lblSecRem3_1.Text = "※ セキュリティ設定変更パスワードが設定されているファイルの解除を行う場合は、";
            // 
            // cbRemoveSecurity3
            // 
            this.cbRemoveSecurity3.AutoSize = true;
            this.cbRemoveSecurity3.Location = new System.Drawing.Point(119, 268);
            this.cbRemoveSecurity3.Name = "cbRemoveSecurity3";
            this.cbRemoveSecurity3.Size = new System.Drawing.Size(127, 16);
            this.cbRemoveSecurity3.TabIndex = 20;
            this.cbRemoveSecurity3.Text = "セキュリティを解除する";
            this.cbRemoveSecurity3.UseVisualStyleBackColor = true;
            // 
            // cbOverWrite3
            // 
            this.cbOverWrite3.AutoSize = true;
            this.cbOverWrite3.Location = new System.Drawing.Point(119, 244);
            this.cbOverWrite3.Name = "cbOverWrite3";
            this.cbOverWrite3.Size = new System.Drawing.Size(233, 16);
            this.cbOverWrite3.TabIndex = 19;
            this.cbOverWrite3.Text = "変換後ファイルが存在する場合は上書きする";
            this.cbOverWrite3.UseVisualStyleBackColor = true;
            // 
            // txtRotatePassword
            // 
            this.txtRotatePassword.Location = new System.Drawing.Point(119, 214);
            this.txtRotatePassword.Name = "txtRotatePassword";
            this.txtRotatePassword.Size = new System.Drawing.Size(121, 19);
            this.txtRotatePassword.TabIndex = 18;
            // 
            // lblRotatePassword
            // 
            this.lblRotatePassword.Location = new System.Drawing.Point(8, 218);
            this.lblRotatePassword.Name = "lblRotatePassword";
            this.lblRotatePassword.Size = new System.Drawing.Size(111, 12);
            this.lblRotatePassword.TabIndex = 17;
            this.lblRotatePassword.Text = "パスワード ： ";
            this.lblRotatePassword.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            // 
            // rbRotateAngle3
            // 
            this.rbRotateAngle3.AutoSize = true;
            this.rbRotateAngle3.Location = new System.Drawing.Point(240, 191);
            this.rbRotateAngle3.Name = "rbRotateAngle3";
            this.rbRotateAngle3.Size = new System.Drawing.Size(59, 16);
            this.rbRotateAngle3.TabIndex = 16;
            this.rbRotateAngle3.TabStop = true;
            this.rbRotateAngle3.Text = "右90°";
            this.rbRotateAngle3.UseVisualStyleBackColor = true;
            // 
            // rbRotateAngle2
            // 
            this.rbRotateAngle2.AutoSize = true;
            this.rbRotateAngle2.Location = new System.Drawing.Point(184, 191);
            this.rbRotateAngle2.Name = "rbRotateAngle2";
            this.rbRotateAngle2.Size = new System.Drawing.Size(53, 16);
            this.rbRotateAngle2.TabIndex = 15;
            this.rbRotateAngle2.TabStop = true;
            this.rbRotateAngle2.Text = "180°";
            this.rbRotateAngle2.UseVisualStyleBackColor = true;
            // 
            // rbRotateAngle1
            // 
            this.rbRotateAngle1.AutoSize = true;
            this.rbRotateAngle1.Location = new System.Drawing.Point(122, 191);
            this.rbRotateAngle1.Name = "rbRotateAngle1";
            this.rbRotateAngle1.Size = new System.Drawing.Size(59, 16);
            this.rbRotateAngle1.TabIndex = 14;
            this.rbRotateAngle1.TabStop = true;
            this.rbRotateAngle1.Text = "左90°";
            this.rbRotateAngle1.UseVisualStyleBackColor = true;
            // 
            // lblPageAngle
            // 
            this.lblPageAngle.Location = new System.Drawing.Point(8, 192);
            this.lblPageAngle.Name = "lblPageAngle";
            this.lblPageAngle.Size = new System.Drawing.Size(111, 12);
            this.lblPageAngle.TabIndex = 13;
            this.lblPageAngle.Text = "回転角度 ： ";
            this.lblPageAngle.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            // 
            // lblRem3_5
            // 
            this.lblRem3_5.AutoSize = true;
            this.lblRem3_5.Location = new System.Drawing.Point(125, 168);
            this.lblRem3_5.Name = "lblRem3_5";
            this.lblRem3_5.Size = new System.Drawing.Size(270, 12);
            this.lblRem3_5.TabIndex = 12;
            this.lblRem3_5.Text = "※ 全ページを回転する場合、指定の必要はありません。";
            // 
            // lblRem3_4
            // 
            this.lblRem3_4.AutoSize = true;
            this.lblRem3_4.Location = new System.Drawing.Point(141, 149);
            this.lblRem3_4.Name = "lblRem3_4";
            this.lblRem3_4.Size = new System.Drawing.Size(272, 12);
            this.lblRem3_4.TabIndex = 11;
            this.lblRem3_4.Text = "2, 5, 6, 7, 8 ページと 15ページ以降全てが回転されます。";
            // 
            // lblRem3_3
            // 
            this.lblRem3_3.AutoSize = true;
            this.lblRem3_3.Location = new System.Drawing.Point(141, 133);
            this.lblRem3_3.Name = "lblRem3_3";
            this.lblRem3_3.Size = new System.Drawing.Size(180, 12);
            this.lblRem3_3.TabIndex = 10;
            this.lblRem3_3.Text = "例えば 2, 5-8, 15- と指定した場合、";
            // 
            // lblRem3_2
            // 
            this.lblRem3_2.AutoSize = true;
            this.lblRem3_2.Location = new System.Drawing.Point(141, 112);
            this.lblRem3_2.Name = "lblRem3_2";
            this.lblRem3_2.Size = new System.Drawing.Size(208, 12);
            this.lblRem3_2.TabIndex = 9;
            this.lblRem3_2.Text = "4-8 のようにページ範囲を指定してください。";
            // 
            // lblRem3_1
            // 
            this.lblRem3_1.AutoSize = true;
            this.lblRem3_1.Location = new System.Drawing.Point(125, 96);
            this.lblRem3_1.Name = "lblRem3_1";
            this.lblRem3_1.Size = new System.Drawing.Size(284, 12);
            this.lblRem3_1.TabIndex = 8;
            this.lblRem3_1.Text = "※ 1,3,6 のようにページ番号をカンマで区切って指定するか、";
            // 
            // txtPageRange3
            // 
            this.txtPageRange3.Location = new System.Drawing.Point(119, 68);
            this.txtPageRange3.Name = "txtPageRange3";
            this.txtPageRange3.Size = new System.Drawing.Size(358, 19);
            this.txtPageRange3.TabIndex = 7;
            // 
            // lblPageRange3
            // 
            this.lblPageRange3.Location = new System.Drawing.Point(8, 72);
            this.lblPageRange3.Name = "lblPageRange3";
            this.lblPageRange3.Size = new System.Drawing.Size(111, 12);
            this.lblPageRange3.TabIndex = 6;
            this.lblPageRange3.Text = "ページ範囲 ： ";
            this.lblPageRange3.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            // 
            // btnRefSaveFile3
            // 
            this.btnRefSaveFile3.Location = new System.Drawing.Point(484, 40);
            this.btnRefSaveFile3.Name = "btnRefSaveFile3";
            this.btnRefSaveFile3.Size = new System.Drawing.Size(49, 21);
            this.btnRefSaveFile3.TabIndex = 5;
            this.btnRefSaveFile3.Text = "参照";
            this.btnRefSaveFile3.UseVisualStyleBackColor = true;
            this.btnRefSaveFile3.Click += new System.EventHandler(this.btnSaveFile1_Click);
            // 
            // txtSaveFile3
            // 
            this.txtSaveFile3.Location = new System.Drawing.Point(119, 40);
            this.txtSaveFile3.Name = "txtSaveFile3";
            this.txtSaveFile3.Size = new System.Drawing.Size(358, 19);
            this.txtSaveFile3.TabIndex = 4;
            // 
            // lblSaveFile3
            // 
            this.lblSaveFile3.Location = new System.Drawing.Point(8, 44);
            this.lblSaveFile3.Name = "lblSaveFile3";
            this.lblSaveFile3.Size = new System.Drawing.Size(111, 12);
            this.lblSaveFile3.TabIndex = 3;
            this.lblSaveFile3.Text = "変換後ファイル ： ";
            this.lblSaveFile3.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            // 
            // btnRefTarget3
            // 
            this.btnRefTarget3.Location = new System.Drawing.Point(484, 12);
            this.btnRefTarget3.Name = "btnRefTarget3";
            this.btnRefTarget3.Size = new System.Drawing.Size(49, 21);
            this.btnRefTarget3.TabIndex = 2;
            this.btnRefTarget3.Text = "参照";
            this.btnRefTarget3.UseVisualStyleBackColor = true;
            this.btnRefTarget3.Click += new System.EventHandler(this.btnRefTarget1_Click);
            // 
            // txtTargetFile3
            // 
            this.txtTargetFile3.Location = new System.Drawing.Point(119, 12);
            this.txtTargetFile3.Name = "txtTargetFile3";
            this.txtTargetFile3.ShortcutsEnabled = false;
            this.txtTargetFile3.Size = new System.Drawing.Size(358, 19);
            this.txtTargetFile3.TabIndex = 1;
            // 
            // lblTargetFile3
            // 
            this.lblTargetFile3.Location = new System.Drawing.Point(8, 16);
            this.lblTargetFile3.Name = "lblTargetFile3";
            this.lblTargetFile3.Size = new System.Drawing.Size(111, 12);
            this.lblTargetFile3.TabIndex = 0;
            this.lblTargetFile3.Text = "対象PDFファイル ： ";
            this.lblTargetFile3.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            // 
            // tabDelete
            // 
            this.tabDelete.Controls.Add(this.btnCancel4);
            this.tabDelete.Controls.Add(this.btnDelete);
            this.tabDelete.Controls.Add(this.lblStatus4);
            this.tabDelete.Controls.Add(this.lblSecRem4_2);
            this.tabDelete.Controls.Add(this.lblSecRem4_1);
            this.tabDelete.Controls.Add(this.cbRemoveSecurity4);
            this.tabDelete.Controls.Add(this.cbOverWrite4);
            this.tabDelete.Controls.Add(this.txtDeletePassword);
            this.tabDelete.Controls.Add(this.lblDeletePassword);
            this.tabDelete.Controls.Add(this.lblRem4_4);
            this.tabDelete.Controls.Add(this.lblRem4_3);
            this.tabDelete.Controls.Add(this.lblRem4_2);
            this.tabDelete.Controls.Add(this.lblRem4_1);
            this.tabDelete.Controls.Add(this.txtPageRange4);
            this.tabDelete.Controls.Add(this.lblPageRange4);
            this.tabDelete.Controls.Add(this.btnRefSaveFile4);
            this.tabDelete.Controls.Add(this.txtSaveFile4);
            this.tabDelete.Controls.Add(this.lblSaveFile4);
            this.tabDelete.Controls.Add(this.btnRefTarget4);
            this.tabDelete.Controls.Add(this.txtTargetFile4);
            this.tabDelete.Controls.Add(this.lblTargetFile4);
            this.tabDelete.Location = new System.Drawing.Point(4, 21);
            this.tabDelete.Name = "tabDelete";
            this.tabDelete.Padding = new System.Windows.Forms.Padding(3);
            this.tabDelete.Size = new System.Drawing.Size(545, 376);
            this.tabDelete.TabIndex = 3;
            this.tabDelete.Text = "ページ削除";
            this.tabDelete.UseVisualStyleBackColor = true;
            // 
            // btnCancel4
            // 
            this.btnCancel4.Enabled = false;
            this.btnCancel4.Location = new System.Drawing.Point(280, 340);
            this.btnCancel4.Name = "btnCancel4";
            this.btnCancel4.Size = new System.Drawing.Size(73, 25);
            this.btnCancel4.TabIndex = 21;
            this.btnCancel4.Text = "キャンセル";
            this.btnCancel4.UseVisualStyleBackColor = true;
            this.btnCancel4.Click += new System.EventHandler(this.btnCancel1_Click);
            // 
            // btnDelete
            // 
            this.btnDelete.Enabled = false;
            this.btnDelete.Location = new System.Drawing.Point(200, 340);
            this.btnDelete.Name = "btnDelete";
            this.btnDelete.Size = new System.Drawing.Size(73, 25);
            this.btnDelete.TabIndex = 20;
            this.btnDelete.Text = "実行";
            this.btnDelete.UseVisualStyleBackColor = true;
            this.btnDelete.Click += new System.EventHandler(this.btnDelete_Click);
            // 
            // lblStatus4
            // 
            this.lblStatus4.AutoSize = true;
            this.lblStatus4.Location = new System.Drawing.Point(8, 356);
            this.lblStatus4.Name = "lblStatus4";
            this.lblStatus4.Size = new System.Drawing.Size(56, 12);
            this.lblStatus4.TabIndex = 19;
            this.lblStatus4.Text = "lblStatus4";
            // 
            // lblSecRem4_2
            // 
            this.lblSecRem4_2.AutoSize = true;
            this.lblSecRem4_2.Location = new System.Drawing.Point(141, 264);
            this.lblSecRem4_2.Name = "lblSecRem4_2";
            this.lblSecRem4_2.Size = new System.Drawing.Size(282, 12);
            this.lblSecRem4_2.TabIndex = 18;
            this.lblSecRem4_2.Text = "セキュリティ設定変更パスワードを入力する必要があります。";
            // 
            // lblSecRem4_1
            // 
            this.lblSecRem4_1.AutoSize = true;
            this.lblSecRem4_1.Location = new System.Drawing.Point(125, 248);
            this.lblSecRem4_1.Name = "lblSecRem4_1";
            this.lblSecRem4_1.Size = new System.Drawing.Size(386, 12);
            this.lblSecRem4_1.TabIndex = 17;
            this.lblSecRem4_1.Text = "※ セキュリティ設定変更パスワードが設定されているファイルの解除を行う場合は、";
            // 
            // cbRemoveSecurity4
            // 
            this.cbRemoveSecurity4.AutoSize = true;
            this.cbRemoveSecurity4.Location = new System.Drawing.Point(119, 220);
            this.cbRemoveSecurity4.Name = "cbRemoveSecurity4";
            this.cbRemoveSecurity4.Size = new System.Drawing.Size(127, 16);
            this.cbRemoveSecurity4.TabIndex = 16;
            this.cbRemoveSecurity4.Text = "セキュリティを解除する";
            this.cbRemoveSecurity4.UseVisualStyleBackColor = true;
            // 
            // cbOverWrite4
            // 
            this.cbOverWrite4.AutoSize = true;
            this.cbOverWrite4.Location = new System.Drawing.Point(119, 196);
            this.cbOverWrite4.Name = "cbOverWrite4";
            this.cbOverWrite4.Size = new System.Drawing.Size(233, 16);
            this.cbOverWrite4.TabIndex = 15;
            this.cbOverWrite4.Text = "変換後ファイルが存在する場合は上書きする";
            this.cbOverWrite4.UseVisualStyleBackColor = true;
            // 
            // txtDeletePassword
            // 
            this.txtDeletePassword.Location = new System.Drawing.Point(119, 168);
            this.txtDeletePassword.Name = "txtDeletePassword";
            this.txtDeletePassword.Size = new System.Drawing.Size(121, 19);
            this.txtDeletePassword.TabIndex = 14;
            // 
            // lblDeletePassword
            // 
            this.lblDeletePassword.Location = new System.Drawing.Point(8, 172);
            this.lblDeletePassword.Name = "lblDeletePassword";
            this.lblDeletePassword.Size = new System.Drawing.Size(111, 12);
            this.lblDeletePassword.TabIndex = 13;
            this.lblDeletePassword.Text = "パスワード ： ";
            this.lblDeletePassword.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            // 
            // lblRem4_4
            // 
            this.lblRem4_4.AutoSize = true;
            this.lblRem4_4.Location = new System.Drawing.Point(141, 149);
            this.lblRem4_4.Name = "lblRem4_4";
            this.lblRem4_4.Size = new System.Drawing.Size(272, 12);
            this.lblRem4_4.TabIndex = 11;
            this.lblRem4_4.Text = "2, 5, 6, 7, 8 ページと 15ページ以降全てが削除されます。";
            // 
            // lblRem4_3
            // 
            this.lblRem4_3.AutoSize = true;
            this.lblRem4_3.Location = new System.Drawing.Point(141, 133);
            this.lblRem4_3.Name = "lblRem4_3";
            this.lblRem4_3.Size = new System.Drawing.Size(180, 12);
            this.lblRem4_3.TabIndex = 10;
            this.lblRem4_3.Text = "例えば 2, 5-8, 15- と指定した場合、";
            // 
            // lblRem4_2
            // 
            this.lblRem4_2.AutoSize = true;
            this.lblRem4_2.Location = new System.Drawing.Point(141, 112);
            this.lblRem4_2.Name = "lblRem4_2";
            this.lblRem4_2.Size = new System.Drawing.Size(208, 12);
            this.lblRem4_2.TabIndex = 9;
            this.lblRem4_2.Text = "4-8 のようにページ範囲を指定してください。";
            // 
            // lblRem4_1
            // 
            this.lblRem4_1.AutoSize = true;
            this.lblRem4_1.Location = new System.Drawing.Point(125, 96);
            this.lblRem4_1.Name = "lblRem4_1";
            this.lblRem4_1.Size = new System.Drawing.Size(284, 12);
            this.lblRem4_1.TabIndex = 8;
            this.lblRem4_1.Text = "※ 1,3,6 のようにページ番号をカンマで区切って指定するか、";
            // 
            // txtPageRange4
            // 
            this.txtPageRange4.Location = new System.Drawing.Point(119, 68);
            this.txtPageRange4.Name = "txtPageRange4";
            this.txtPageRange4.Size = new System.Drawing.Size(358, 19);
            this.txtPageRange4.TabIndex = 7;
            // 
            // lblPageRange4
            // 
            this.lblPageRange4.Location = new System.Drawing.Point(8, 72);
            this.lblPageRange4.Name = "lblPageRange4";
            this.lblPageRange4.Size = new System.Drawing.Size(111, 12);
            this.lblPageRange4.TabIndex = 6;
            this.lblPageRange4.Text = "ページ範囲 ： ";
            this.lblPageRange4.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            // 
            // btnRefSaveFile4
            // 
            this.btnRefSaveFile4.Location = new System.Drawing.Point(484, 40);
            this.btnRefSaveFile4.Name = "btnRefSaveFile4";
            this.btnRefSaveFile4.Size = new System.Drawing.Size(49, 21);
            this.btnRefSaveFile4.TabIndex = 5;
            this.btnRefSaveFile4.Text = "参照";
            this.btnRefSaveFile4.UseVisualStyleBackColor = true;
            this.btnRefSaveFile4.Click += new System.EventHandler(this.btnSaveFile1_Click);
            // 
            // txtSaveFile4
            // 
            this.txtSaveFile4.Location = new System.Drawing.Point(119, 40);
            this.txtSaveFile4.Name = "txtSaveFile4";
            this.txtSaveFile4.Size = new System.Drawing.Size(358, 19);
            this.txtSaveFile4.TabIndex = 4;
            // 
            // lblSaveFile4
            // 
            this.lblSaveFile4.Location = new System.Drawing.Point(8, 44);
            this.lblSaveFile4.Name = "lblSaveFile4";
            this.lblSaveFile4.Size = new System.Drawing.Size(111, 12);
            this.lblSaveFile4.TabIndex = 3;
            this.lblSaveFile4.Text = "変換後ファイル ： ";
            this.lblSaveFile4.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            // 
            // btnRefTarget4
            // 
            this.btnRefTarget4.Location = new System.Drawing.Point(484, 12);
            this.btnRefTarget4.Name = "btnRefTarget4";
            this.btnRefTarget4.Size = new System.Drawing.Size(49, 21);
            this.btnRefTarget4.TabIndex = 2;
            this.btnRefTarget4.Text = "参照";
            this.btnRefTarget4.UseVisualStyleBackColor = true;
            this.btnRefTarget4.Click += new System.EventHandler(this.btnRefTarget1_Click);
            // 
            // txtTargetFile4
            // 
            this.txtTargetFile4.Location = new System.Drawing.Point(119, 12);
            this.txtTargetFile4.Name = "txtTargetFile4";
            this.txtTargetFile4.ShortcutsEnabled = false;
            this.txtTargetFile4.Size = new System.Drawing.Size(358, 19);
            this.txtTargetFile4.TabIndex = 1;
            // 
            // lblTargetFile4
            // 
            this.lblTargetFile4.Location = new System.Drawing.Point(8, 16);
            this.lblTargetFile4.Name = "lblTargetFile4";
            this.lblTargetFile4.Size = new System.Drawing.Size(111, 12);
            this.lblTargetFile4.TabIndex = 0;
            this.lblTargetFile4.Text = "対象PDFファイル ： ";
            this.lblTargetFile4.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            // 
            // tabSecurity
            // 
            this.tabSecurity.Controls.Add(this.cbOverWrite5);
            this.tabSecurity.Controls.Add(this.btnCancel5);
            this.tabSecurity.Controls.Add(this.btnRemoveSecurity);
            this.tabSecurity.Controls.Add(this.lblStatus5);
            this.tabSecurity.Controls.Add(this.txtSecurityPassword);
            this.tabSecurity.Controls.Add(this.lblSecurityPassword);
            this.tabSecurity.Controls.Add(this.btnRefSaveFile5);
            this.tabSecurity.Controls.Add(this.txtSaveFile5);
            this.tabSecurity.Controls.Add(this.lblSaveFile5);
            this.tabSecurity.Controls.Add(this.btnRefTarget5);
            this.tabSecurity.Controls.Add(this.txtTargetFile5);
            this.tabSecurity.Controls.Add(this.lblTargetFile5);
            this.tabSecurity.Location = new System.Drawing.Point(4, 21);
            this.tabSecurity.Name = "tabSecurity";
            this.tabSecurity.Padding = new System.Windows.Forms.Padding(3);
            this.tabSecurity.Size = new System.Drawing.Size(545, 376);
            this.tabSecurity.TabIndex = 4;
            this.tabSecurity.Text = "セキュリティ解除";
            this.tabSecurity.UseVisualStyleBackColor = true;
            // 
            // cbOverWrite5
            // 
            this.cbOverWrite5.AutoSize = true;
            this.cbOverWrite5.Location = new System.Drawing.Point(119, 100);
            this.cbOverWrite5.Name = "cbOverWrite5";
            this.cbOverWrite5.Size = new System.Drawing.Size(233, 16);
            this.cbOverWrite5.TabIndex = 8;
            this.cbOverWrite5.Text = "変換後ファイルが存在する場合は上書きする";
            this.cbOverWrite5.UseVisualStyleBackColor = true;
            // 
            // btnCancel5
            // 
            this.btnCancel5.Enabled = false;
            this.btnCancel5.Location = new System.Drawing.Point(280, 340);
            this.btnCancel5.Name = "btnCancel5";
            this.btnCancel5.Size = new System.Drawing.Size(73, 25);
            this.btnCancel5.TabIndex = 11;
            this.btnCancel5.Text = "キャンセル";
            this.btnCancel5.UseVisualStyleBackColor = true;
            this.btnCancel5.Click += new System.EventHandler(this.btnCancel1_Click);
            // 
            // btnRemoveSecurity
            // 
            this.btnRemoveSecurity.Enabled = false;
            this.btnRemoveSecurity.Location = new System.Drawing.Point(200, 340);
            this.btnRemoveSecurity.Name = "btnRemoveSecurity";
            this.btnRemoveSecurity.Size = new System.Drawing.Size(73, 25);
            this.btnRemoveSecurity.TabIndex = 10;
            this.btnRemoveSecurity.Text = "実行";
            this.btnRemoveSecurity.UseVisualStyleBackColor = true;
            this.btnRemoveSecurity.Click += new System.EventHandler(this.btnRemoveSecurity_Click);
            // 
            // lblStatus5
            // 
            this.lblStatus5.AutoSize = true;
            this.lblStatus5.Location = new System.Drawing.Point(8, 356);
            this.lblStatus5.Name = "lblStatus5";
            this.lblStatus5.Size = new System.Drawing.Size(56, 12);
            this.lblStatus5.TabIndex = 9;
            this.lblStatus5.Text = "lblStatus5";
            // 
            // txtSecurityPassword
            // 
            this.txtSecurityPassword.Location = new System.Drawing.Point(119, 68);
            this.txtSecurityPassword.Name = "txtSecurityPassword";
            this.txtSecurityPassword.Size = new System.Drawing.Size(121, 19);
            this.txtSecurityPassword.TabIndex = 7;
            // 
            // lblSecurityPassword
            // 
            this.lblSecurityPassword.Location = new System.Drawing.Point(8, 72);
            this.lblSecurityPassword.Name = "lblSecurityPassword";
            this.lblSecurityPassword.Size = new System.Drawing.Size(111, 12);
            this.lblSecurityPassword.TabIndex = 6;
            this.lblSecurityPassword.Text = "パスワード ： ";
            this.lblSecurityPassword.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            // 
            // btnRefSaveFile5
            // 
            this.btnRefSaveFile5.Location = new System.Drawing.Point(484, 40);
            this.btnRefSaveFile5.Name = "btnRefSaveFile5";
            this.btnRefSaveFile5.Size = new System.Drawing.Size(49, 21);
            this.btnRefSaveFile5.TabIndex = 5;
            this.btnRefSaveFile5.Text = "参照";
            this.btnRefSaveFile5.UseVisualStyleBackColor = true;
            this.btnRefSaveFile5.Click += new System.EventHandler(this.btnSaveFile1_Click);
            // 
            // txtSaveFile5
            // 
            this.txtSaveFile5.Location = new System.Drawing.Point(119, 40);
            this.txtSaveFile5.Name = "txtSaveFile5";
            this.txtSaveFile5.Size = new System.Drawing.Size(358, 19);
            this.txtSaveFile5.TabIndex = 4;
            // 
            // lblSaveFile5
            // 
            this.lblSaveFile5.Location = new System.Drawing.Point(8, 44);
            this.lblSaveFile5.Name = "lblSaveFile5";
            this.lblSaveFile5.Size = new System.Drawing.Size(111, 12);
            this.lblSaveFile5.TabIndex = 3;
            this.lblSaveFile5.Text = "変換後ファイル ： ";
            this.lblSaveFile5.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            // 
            // btnRefTarget5
            // 
            this.btnRefTarget5.Location = new System.Drawing.Point(484, 12);
            this.btnRefTarget5.Name = "btnRefTarget5";
            this.btnRefTarget5.Size = new System.Drawing.Size(49, 21);
            this.btnRefTarget5.TabIndex = 2;
            this.btnRefTarget5.Text = "参照";
            this.btnRefTarget5.UseVisualStyleBackColor = true;
            this.btnRefTarget5.Click += new System.EventHandler(this.btnRefTarget1_Click);
            // 
            // txtTargetFile5
            // 
            this.txtTargetFile5.Location = new System.Drawing.Point(119, 12);
            this.txtTargetFile5.Name = "txtTargetFile5";
            this.txtTargetFile5.ShortcutsEnabled = false;
            this.txtTargetFile5.Size = new System.Drawing.Size(358, 19);
            this.txtTargetFile5.TabIndex = 1;
            // 
            // lblTargetFile5
            // 
            this.lblTargetFile5.Location = new System.Drawing.Point(8, 16);
            this.lblTargetFile5.Name = "lblTargetFile5";
            this.lblTargetFile5.Size = new System.Drawing.Size(111, 12);
            this.lblTargetFile5.TabIndex = 0;
            this.lblTargetFile5.Text = "対象PDFファイル ： ";
            this.lblTargetFile5.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            // 
            // tabGetInformation
            // 
            this.tabGetInformation.Controls.Add(this.gbLibraryInfo);
            this.tabGetInformation.Controls.Add(this.gbServerInfo);
            this.tabGetInformation.Location = new System.Drawing.Point(4, 21);
            this.tabGetInformation.Name = "tabGetInformation";
            this.tabGetInformation.Padding = new System.Windows.Forms.Padding(3);
            this.tabGetInformation.Size = new System.Drawing.Size(545, 376);
            this.tabGetInformation.TabIndex = 5;
            this.tabGetInformation.Text = "サーバー/ライブラリ情報";
            this.tabGetInformation.UseVisualStyleBackColor = true;
            // 
            // gbLibraryInfo
            // 
            this.gbLibraryInfo.Controls.Add(this.lblLibraryInfo);
            this.gbLibraryInfo.Location = new System.Drawing.Point(276, 8);
            this.gbLibraryInfo.Name = "gbLibraryInfo";
            this.gbLibraryInfo.Size = new System.Drawing.Size(265, 361);
            this.gbLibraryInfo.TabIndex = 1;
            this.gbLibraryInfo.TabStop = false;
            this.gbLibraryInfo.Text = "ライブラリ情報";
            // 
            // lblLibraryInfo
            // 
            this.lblLibraryInfo.BackColor = System.Drawing.SystemColors.Window;
            this.lblLibraryInfo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.lblLibraryInfo.Location = new System.Drawing.Point(8, 16);
            this.lblLibraryInfo.Name = "lblLibraryInfo";
            this.lblLibraryInfo.Size = new System.Drawing.Size(247, 337);
            this.lblLibraryInfo.TabIndex = 0;
            // 
            // gbServerInfo
            // 
            this.gbServerInfo.Controls.Add(this.lblServerInfo);
            this.gbServerInfo.Location = new System.Drawing.Point(4, 8);
            this.gbServerInfo.Name = "gbServerInfo";
            this.gbServerInfo.Size = new System.Drawing.Size(265, 361);
            this.gbServerInfo.TabIndex = 0;
            this.gbServerInfo.TabStop = false;
            this.gbServerInfo.Text = "サーバー情報";
            // 
            // lblServerInfo
            // 
            this.lblServerInfo.BackColor = System.Drawing.SystemColors.Window;
            this.lblServerInfo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.lblServerInfo.Location = new System.Drawing.Point(8, 16);
            this.lblServerInfo.Name = "lblServerInfo";
            this.lblServerInfo.Size = new System.Drawing.Size(247, 337);
            this.lblServerInfo.TabIndex = 0;
            // 
            // Form1
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 12F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(567, 483);
            this.Controls.Add(this.tabsPDFConvert);
            this.Controls.Add(this.txtPortNo);
            this.Controls.Add(this.lblPortNo);
            this.Controls.Add(this.txtHost);
            this.Controls.Add(this.lblHost);
            this.Controls.Add(this.btnGetServerSetting);
            this.Controls.Add(this.btnDisconnect);
            this.Controls.Add(this.btnConnect);
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "Form1";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "Form1";
            this.FormClosed += new System.Windows.Forms.FormClosedEventHandler(this.Form1_FormClosed);
            this.Load += new System.EventHandler(this.Form1_Load);
            this.tabsPDFConvert.ResumeLayout(false);
            this.tabConvert.ResumeLayout(false);
            this.tabConvert.PerformLayout();
            this.gbConfigFile1.ResumeLayout(false);
            this.gbConfigFile1.PerformLayout();
            this.tabCombine.ResumeLayout(false);
            this.tabCombine.PerformLayout();
            this.gbConfigFile2.ResumeLayout(false);
            this.gbConfigFile2.PerformLayout();
            this.tabRotate.ResumeLayout(false);
            this.tabRotate.PerformLayout();
            this.tabDelete.ResumeLayout(false);
            this.tabDelete.PerformLayout();
            this.tabSecurity.ResumeLayout(false);
            this.tabSecurity.PerformLayout();
            this.tabGetInformation.ResumeLayout(false);
            this.gbLibraryInfo.ResumeLayout(false);
            this.gbServerInfo.ResumeLayout(false);
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        private void GetServerLibraryInfo(int flg)
        {
            // Session 0 is passed; when flg is not 1 the server queries are skipped, so this value
            // is never used.
            GetServerLibraryInfo(flg, 0);
        }

        /// <summary>
        /// Fills the server and library labels with the same entries as the other parts. The
        /// server queries need a session, so they run only when flg is 1; otherwise the server
        /// label is left empty. A failed query writes its error code into its own entry and the
        /// remaining queries still run. Entries are separated by one blank line.
        /// </summary>
        private void GetServerLibraryInfo(int flg, int sessionId)
        {
            // These are only read after their query succeeds; a failed entry shows the code, not
            // these starting values.
            string host = null, serverVersion = null, driverVersion = null, cadVersion = null, libraryVersion = null;
            int portNo = 0, maxFileSize = 0, serverInterfaceVersion = 0, cadColorMode = 0, libraryInterfaceVersion = 0;

            // C# evaluates arguments left to right, so each value is read after its query set it.
            lblServerInfo.Text = flg != 1 ? "" : string.Join("\r\n\r\n",
                InfoEntry("ホスト名", awPDF.awPDF_GetHost(sessionId, ref host), host),
                InfoEntry("ポート番号", awPDF.awPDF_GetPortNo(sessionId, ref portNo), portNo),
                InfoEntry("最大ファイルサイズ", awPDF.awPDF_GetMaxFileSize(sessionId, ref maxFileSize), maxFileSize),
                InfoEntry("サーバーバージョン", awPDF.awPDF_GetServerVersion(sessionId, ref serverVersion), serverVersion),
                InfoEntry("サーバーインターフェースバージョン", awPDF.awPDF_GetServerInterfaceVersion(sessionId, ref serverInterfaceVersion), serverInterfaceVersion),
                InfoEntry("ドライババージョン", awPDF.awPDF_GetServerDriverVersion(sessionId, ref driverVersion), driverVersion),
                InfoEntry("CADバージョン", awPDF.awPDF_GetServerCADVersion(sessionId, ref cadVersion), cadVersion),
                InfoEntry("CADデフォルトカラーモード", awPDF.awPDF_GetServerCADDefaultColorMode(sessionId, ref cadColorMode), cadColorMode));
            // The library queries take no session, so this label is filled after Load and after a
            // disconnect as well.
            lblLibraryInfo.Text = string.Join("\r\n\r\n",
                InfoEntry("ライブラリバージョン", awPDF.awPDF_GetLibraryVersion(ref libraryVersion), libraryVersion),
                InfoEntry("ライブラリインターフェースバージョン", awPDF.awPDF_GetLibraryInterfaceVersion(ref libraryInterfaceVersion), libraryInterfaceVersion));
        }

        // One information entry: "caption：value", or the failure text with the code when ret is not 0.
        private static string InfoEntry(string caption, int ret, object value)
        {
            // Convert.ToString gives "" for a null value. A ret of 12 ignores the value and yields
            // "caption：取得に失敗しました。 ErrCode：12".
            return caption + "：" + (ret == awConst.AWPDF_SUCCESS ? Convert.ToString(value) : "取得に失敗しました。 ErrCode：" + ret);
        }

        // Host and port are locked while connected, and the job buttons and the server-settings
        // button follow the connection. The status labels are cleared; cancel buttons are not touched.
        private void SetConnectionControls(bool connected)
        {
            // Both boxes stay locked while connected, so the host and port shown stay those used
            // to open SID.
            foreach (TextBox box in new[] { txtHost, txtPortNo })
            {
                box.Enabled = !connected;
                box.BackColor = connected ? SystemColors.ButtonFace : SystemColors.Window;
            }
            btnConnect.Enabled = !connected;
            btnDisconnect.Enabled = connected;
            // The job buttons become usable only after a connect and are disabled again on
            // disconnect, so no job runs without a session.
            foreach (Button button in new[] { btnConvert, btnCombine, btnRotate, btnDelete, btnRemoveSecurity, btnGetServerSetting })
            {
                button.Enabled = connected;
            }
            lblStatus1.Text = lblStatus2.Text = lblStatus3.Text = lblStatus4.Text = lblStatus5.Text = "";
        }

        // Loads the settings file when its box is ticked, otherwise clears the settings, so the
        // settings in effect always follow the checkbox. Returns the library's result.
        private int ApplyConfigFile(CheckBox useConfig, TextBox configFile, TextBox ownerPassword, TextBox userPassword)
        {
            // Both calls act on SID, so this must run after connect. With the box ticked, the
            // three texts are passed as they are, including empty ones.
            return useConfig.Checked
                ? awPDF.awPDF_LoadConfigFile(SID, configFile.Text, ownerPassword.Text, userPassword.Text)
                : awPDF.awPDF_ClearConfigFile(SID);
        }

        // Every job starts so: the job button is disabled for the whole run, so a click handled
        // during DoEvents cannot start a second job on SID, and its cancel button becomes usable.
        private void BeginJob(Button job, Button cancel, Label status)
        {
            Cursor = Cursors.WaitCursor;
            job.Enabled = false;
            // The cancel button becomes usable before the job starts, so it can be clicked during
            // WaitForJob's DoEvents.
            cancel.Enabled = true;
            status.Text = "";
            // Clearing the flag here keeps a cancel of an earlier job from silencing this one.
            CancelFlg = false;
        }

        // A step before the job start failed, so nothing runs: cursor and buttons are restored,
        // then messageStart followed by the code is shown. Returns false when ret is success.
        private bool JobStepFailed(int ret, string messageStart, Button job, Button cancel)
        {
            if (ret == awConst.AWPDF_SUCCESS)
            {
                return false;
            }
            // BeginJob set the wait cursor and swapped the buttons; this undoes that, because
            // WaitForJob is never reached.
            Cursor = Cursors.Default;
            job.Enabled = true;
            cancel.Enabled = false;
            MessageBox.Show(messageStart + ret);
            return true;
        }

        /// <summary>
        /// Follows a job whose start returned ret, shared by the five job buttons. A started job is
        /// polled with awPDF_CheckStatus, each state shown in status, until it completes, fails or
        /// is cancelled. DoEvents lets btnCancel1_Click run inside the loop; when it has, CancelFlg
        /// is set and this returns leaving buttons and label as they are. A result of 8037 (from
        /// the start or a status check) leaves both buttons disabled with no message. Otherwise
        /// the error or completion message is shown before the job button is enabled again.
        /// </summary>
        private void WaitForJob(int ret, Button job, Button cancel, Label status, string doneMessage)
        {
            int jobStatus = awConst.AWPDF_UNINITIALIZED, queue = -1, errCode = 0;
            string errMsg = "", error = "";

            // When the start already failed, ret is not success and the body never runs. Otherwise
            // the loop ends on a failed check or on COMPLETE, ABEND or CANCEL_COMPLETE.
            while (ret == awConst.AWPDF_SUCCESS && jobStatus != awConst.AWPDF_COMPLETE
                && jobStatus != awConst.AWPDF_ABEND && jobStatus != awConst.AWPDF_CANCEL_COMPLETE)
            {
                ret = awPDF.awPDF_CheckStatus(SID, ref jobStatus, ref queue, ref errCode, ref errMsg);
                if (ret != awConst.AWPDF_SUCCESS)
                {
                    break;
                }
                if (jobStatus == awConst.AWPDF_ABEND)
                {
                    // The text is only stored here; the loop condition then ends the polling,
                    // because the state is ABEND.
                    error = "ErrCode : " + errCode + "\r\n" + errMsg;
                }
                else if (jobStatus == awConst.AWPDF_QUEUE && queue > 0)
                {
                    // A positive queue count replaces the generic text, so a queue of 3 shows
                    // "変換待ち（3件）"; a queue of 0 or less falls through to StatusTexts.
                    status.Text = "変換待ち（" + queue + "件）";
                }
                else if (jobStatus >= 0 && jobStatus < StatusTexts.Length)
                {
                    // ABEND's null entry is never read, because ABEND is handled above; states
                    // outside the array leave the label unchanged.
                    status.Text = StatusTexts[jobStatus];
                }
                // The poll has no delay. DoEvents keeps the form painting and lets a cancel click
                // run to completion inside this call.
                Application.DoEvents();
            }
            if (ret != awConst.AWPDF_SUCCESS)
            {
                // A failed start or check replaces any ABEND text with the bare code.
                error = "ErrCode : " + ret + "\r\n";
            }

            Cursor = Cursors.Default;
            if (CancelFlg)
            {
                // After a cancel the job button stays disabled and the cancel handler has already
                // shown its own message.
                return;
            }
            // For this code no message is shown at all.
            if (ret != 8037)
            {
                if (error != "")
                {
                    MessageBox.Show("エラーが発生しました。\r\n\r\n" + error);
                }
                else if (jobStatus != awConst.AWPDF_CANCEL_COMPLETE)
                {
                    MessageBox.Show(doneMessage);
                }
            }
            // After 8037 the job button stays disabled until SetConnectionControls enables it on a
            // later connect.
            job.Enabled = ret != 8037;
            cancel.Enabled = false;
            status.Text = "";
        }

        private void Form1_Load(object sender, EventArgs e)
        {
            // The status labels carry their designer names as text, so they are blanked before the
            // form is shown.
            lblStatus1.Text = lblStatus2.Text = lblStatus3.Text = lblStatus4.Text = lblStatus5.Text = "";

            // On failure only the code is shown (after a single line break, as in the other parts)
            // and the form still opens.
            int ret = awPDF.awPDF_InitializeLibrary();
            if (ret != awConst.AWPDF_SUCCESS)
            {
                MessageBox.Show("エラーが発生しました。\r\nErrCode : " + ret);
            }
            else
            {
                // No session exists yet, so only the library entries are filled.
                GetServerLibraryInfo(0);
            }
        }

        private void Form1_FormClosed(object sender, FormClosedEventArgs e)
        {
            // Runs after the form has closed, whether or not a session is still open.
            int ret = awPDF.awPDF_DisposeLibrary();
            if (ret != awConst.AWPDF_SUCCESS)
            {
                MessageBox.Show(ErrCodeMessage + ret);
            }
        }

        private void btnConnect_Click(object sender, EventArgs e)
        {
            // SID is reset before the call, which writes the new session ID into it by ref.
            SID = -1;
            // An empty port box passes 0; text that is not a number throws before any connect attempt.
            int ret = awPDF.awPDF_ConnectServer(txtHost.Text, txtPortNo.Text == "" ? 0 : int.Parse(txtPortNo.Text), ref SID);
            if (ret != awConst.AWPDF_SUCCESS)
            {
                MessageBox.Show(ErrCodeMessage + ret);
                return;
            }
            // The controls are switched first, then the info is filled using the session just
            // returned.
            SetConnectionControls(true);
            GetServerLibraryInfo(1, SID);
        }

        // On failure the form stays connected and SID is kept, so disconnecting can be tried again.
        private void btnDisconnect_Click(object sender, EventArgs e)
        {
            int ret = awPDF.awPDF_DisconnectServer(SID);
            if (ret != awConst.AWPDF_SUCCESS)
            {
                MessageBox.Show(ErrCodeMessage + ret);
                return;
            }
            SetConnectionControls(false);
            // With flg 0 the server label is emptied and only the library entries are refreshed.
            GetServerLibraryInfo(0);
        }

        private void btnConvert_Click(object sender, EventArgs e)
        {
            BeginJob(btnConvert, btnCancel1, lblStatus1);
            // The settings are applied to SID before the start call, so the conversion runs with
            // the file chosen or with none.
            if (JobStepFailed(ApplyConfigFile(cbConfigFile1, txtConfigFile1, txtOwnerPassword1, txtUserPassword1), ErrCodeMessage, btnConvert, btnCancel1))
            {
                return;
            }
            // The start's result goes straight to WaitForJob, which handles both a failed start
            // and the polling.
            WaitForJob(awPDF.awPDF_ConvertToPDF(SID, txtTargetFile1.Text, txtSaveFile1.Text, cbOverWrite1.Checked),
                btnConvert, btnCancel1, lblStatus1, "PDF変換が完了しました。");
        }

        private void btnCombine_Click(object sender, EventArgs e)
        {
            BeginJob(btnCombine, btnCancel2, lblStatus2);
            if (JobStepFailed(ApplyConfigFile(cbConfigFile2, txtConfigFile2, txtOwnerPassword2, txtUserPassword2), ErrCodeMessage, btnCombine, btnCancel2))
            {
                return;
            }
            // The list on SID is cleared, then the non-empty rows are added in order until one fails.
            int ret = awPDF.awPDF_CombineClearFiles(SID);
            foreach (TextBox target in new[] { txtTargetFile2_1, txtTargetFile2_2, txtTargetFile2_3 })
            {
                if (ret == awConst.AWPDF_SUCCESS && target.Text != "")
                {
                    ret = awPDF.awPDF_CombineAddFile(SID, target.Text);
                }
            }
            // The other parts show these codes right after the sentence, without "ErrCode : ".
            if (JobStepFailed(ret, "エラーが発生しました。", btnCombine, btnCancel2))
            {
                return;
            }
            // The output path and overwrite flag are passed only here; the inputs are already on
            // SID's list.
            WaitForJob(awPDF.awPDF_CombineExecute(SID, txtSaveFile2.Text, cbOverWrite2.Checked),
                btnCombine, btnCancel2, lblStatus2, "ファイル結合が完了しました。");
        }

        private void btnRotate_Click(object sender, EventArgs e)
        {
            BeginJob(btnRotate, btnCancel3, lblStatus3);
            // Angles are clockwise, so a left turn is 270. With no option checked the angle is 0.
            int angle = rbRotateAngle1.Checked ? 270 : rbRotateAngle2.Checked ? 180 : rbRotateAngle3.Checked ? 90 : 0;
            // Rotate, delete and remove-security have no settings file and no setup step, so the
            // start goes straight to WaitForJob.
            WaitForJob(awPDF.awPDF_RotatePages(SID, txtTargetFile3.Text, txtSaveFile3.Text, cbOverWrite3.Checked, txtPageRange3.Text, angle, txtRotatePassword.Text, cbRemoveSecurity3.Checked),
                btnRotate, btnCancel3, lblStatus3, "ページ回転が完了しました。");
        }

        private void btnDelete_Click(object sender, EventArgs e)
        {
            BeginJob(btnDelete, btnCancel4, lblStatus4);
            WaitForJob(awPDF.awPDF_DeletePages(SID, txtTargetFile4.Text, txtSaveFile4.Text, cbOverWrite4.Checked, txtPageRange4.Text, txtDeletePassword.Text, cbRemoveSecurity4.Checked),
                btnDelete, btnCancel4, lblStatus4, "ページ削除が完了しました。");
        }

        private void btnRemoveSecurity_Click(object sender, EventArgs e)
        {
            BeginJob(btnRemoveSecurity, btnCancel5, lblStatus5);
            WaitForJob(awPDF.awPDF_RemoveSecurity(SID, txtTargetFile5.Text, txtSaveFile5.Text, cbOverWrite5.Checked, txtSecurityPassword.Text),
                btnRemoveSecurity, btnCancel5, lblStatus5, "セキュリティ解除が完了しました。");
        }

        // Saves the server's conversion settings to a .pcf file chosen in SaveFileDlg.
        private void btnGetServerSetting_Click(object sender, EventArgs e)
        {
            // The shared save dialog is switched to .pcf here, and btnSaveFile1_Click switches it
            // back to .pdf.
            SaveFileDlg.Filter = "変換設定ファイル (*.pcf)|*.pcf";
            SaveFileDlg.DefaultExt = "pcf";
            if (SaveFileDlg.ShowDialog() != DialogResult.OK)
            {
                return;
            }

            // The form waits here until the call returns.
            Cursor = Cursors.WaitCursor;
            // No DoEvents is called here, so the form does not repaint or take input until the
            // call returns.
            int ret = awPDF.awPDF_GetServerSetting(SID, SaveFileDlg.FileName);
            Cursor = Cursors.Default;
            MessageBox.Show(ret != awConst.AWPDF_SUCCESS ? ErrCodeMessage + ret : "\"" + SaveFileDlg.FileName + "\"に保存されました。");
        }

        /// <summary>
        /// Shared by the five cancel buttons; the sender's Name picks the status label. It cancels
        /// whatever job runs on SID and polls until the state is CANCEL_COMPLETE. It runs inside
        /// the job's DoEvents, so the job's loop resumes only after it returns, then sees CancelFlg
        /// and stops without a message; the job button is left disabled.
        /// </summary>
        private void btnCancel1_Click(object sender, EventArgs e)
        {
            string name = ((Control)sender).Name;
            // Any sender name other than the first four selects lblStatus5.
            Label status = name == "btnCancel1" ? lblStatus1 : name == "btnCancel2" ? lblStatus2
                : name == "btnCancel3" ? lblStatus3 : name == "btnCancel4" ? lblStatus4 : lblStatus5;
            int jobStatus = awConst.AWPDF_UNINITIALIZED, queue = -1, errCode = 0;
            string errMsg = "";

            Cursor = Cursors.WaitCursor;
            ((Control)sender).Enabled = false;
            // The flag is set before the cancel call, so WaitForJob skips its messages once it
            // resumes, whatever the cancel returns.
            CancelFlg = true;
            int ret = awPDF.awPDF_ConvertCancel(SID, ref jobStatus);
            if (ret == awConst.AWPDF_SUCCESS)
            {
                status.Text = "キャンセル中．．．";
                // Only the state ends this wait; the result codes of these checks are not used.
                awPDF.awPDF_CheckStatus(SID, ref jobStatus, ref queue, ref errCode, ref errMsg);
                // Only reaching CANCEL_COMPLETE ends this wait; a state that never reaches it
                // keeps the loop running.
                while (jobStatus != awConst.AWPDF_CANCEL_COMPLETE)
                {
                    awPDF.awPDF_CheckStatus(SID, ref jobStatus, ref queue, ref errCode, ref errMsg);
                    // This DoEvents runs nested inside the job's own DoEvents, so the job loop
                    // stays suspended until this handler returns.
                    Application.DoEvents();
                }
            }
            Cursor = Cursors.Default;

            if (ret != awConst.AWPDF_SUCCESS)
            {
                MessageBox.Show(ErrCodeMessage + ret + "\r\n");
            }
            else
            {
                // The label shown as "キャンセル中．．．" is blanked before the completion message.
                status.Text = "";
                MessageBox.Show("キャンセルが完了しました。");
            }
        }

        // Enables or disables the settings-file inputs together with their passwords.
        private void SetConfigFileControls(TextBox configFile, Button refConfig, TextBox ownerPassword, TextBox userPassword, bool enabled)
        {
            // Window marks the boxes as editable and ButtonFace as locked, the same colours
            // SetConnectionControls uses.
            Color backColor = enabled ? SystemColors.Window : SystemColors.ButtonFace;

            configFile.BackColor = backColor;
            configFile.Enabled = enabled;
            refConfig.Enabled = enabled;
            ownerPassword.BackColor = backColor;
            ownerPassword.Enabled = enabled;
            userPassword.BackColor = backColor;
            userPassword.Enabled = enabled;
        }

        private void cbConfigFile1_Click(object sender, EventArgs e)
        {
            string name = ((Control)sender).Name;

            // The sender's name picks which tab's group to switch; any other name changes nothing.
            if (name == "cbConfigFile1")
            {
                SetConfigFileControls(txtConfigFile1, btnRefConfig1, txtOwnerPassword1, txtUserPassword1, cbConfigFile1.Checked);
            }
            else if (name == "cbConfigFile2")
            {
                SetConfigFileControls(txtConfigFile2, btnRefConfig2, txtOwnerPassword2, txtUserPassword2, cbConfigFile2.Checked);
            }
        }

        // Proposes an output PDF name next to the source; adds "(1)" when that PDF already exists.
        private static string GetDefaultSaveFileName(string targetFile)
        {
            // C:\d\a.doc gives C:\d\a.pdf when that is absent and C:\d\a(1).pdf when it exists. A
            // .pdf source always exists, so a.pdf gives a(1).pdf.
            if (File.Exists(Path.ChangeExtension(targetFile, ".pdf")))
            {
                return Path.GetDirectoryName(targetFile) + "\\" + Path.GetFileNameWithoutExtension(targetFile) + "(1).pdf";
            }
            return Path.ChangeExtension(targetFile, ".pdf");
        }

        private void btnRefTarget1_Click(object sender, EventArgs e)
        {
            string name = ((Control)sender).Name;

            // The two config buttons share this handler with the targets, and their name selects
            // the .pcf filter.
            if (name == "btnRefConfig1" || name == "btnRefConfig2")
            {
                OpenFileDlg.Filter = "変換設定ファイル (*.pcf)|*.pcf|すべてのファイル (*.*)|*.*";
            }
            else if (name == "btnRefTarget3" || name == "btnRefTarget4" || name == "btnRefTarget5")
            {
                // The rotate, delete and security tabs take PDF input only, so only .pdf files are
                // listed.
                OpenFileDlg.Filter = "PDFファイル (*.pdf)|*.pdf";
            }
            else
            {
                OpenFileDlg.Filter = "すべてのファイル (*.*)|*.*";
            }

            if (OpenFileDlg.ShowDialog() != DialogResult.OK)
            {
                return;
            }

            // Picking a target also overwrites that tab's save box. On the combine tab, the last
            // row picked sets the proposed output name.
            switch (name)
            {
                case "btnRefTarget1":
                    txtTargetFile1.Text = OpenFileDlg.FileName;
                    txtSaveFile1.Text = GetDefaultSaveFileName(txtTargetFile1.Text);
                    break;
                case "btnRefConfig1":
                    txtConfigFile1.Text = OpenFileDlg.FileName;
                    break;
                case "btnRefTarget2_1":
                    txtTargetFile2_1.Text = OpenFileDlg.FileName;
                    txtSaveFile2.Text = GetDefaultSaveFileName(txtTargetFile2_1.Text);
                    break;
                case "btnRefTarget2_2":
                    txtTargetFile2_2.Text = OpenFileDlg.FileName;
                    txtSaveFile2.Text = GetDefaultSaveFileName(txtTargetFile2_2.Text);
                    break;
                case "btnRefTarget2_3":
                    txtTargetFile2_3.Text = OpenFileDlg.FileName;
                    txtSaveFile2.Text = GetDefaultSaveFileName(txtTargetFile2_3.Text);
                    break;
                case "btnRefConfig2":
                    txtConfigFile2.Text = OpenFileDlg.FileName;
                    break;
                case "btnRefTarget3":
                    txtTargetFile3.Text = OpenFileDlg.FileName;
                    txtSaveFile3.Text = GetDefaultSaveFileName(txtTargetFile3.Text);
                    break;
                case "btnRefTarget4":
                    txtTargetFile4.Text = OpenFileDlg.FileName;
                    txtSaveFile4.Text = GetDefaultSaveFileName(txtTargetFile4.Text);
                    break;
                case "btnRefTarget5":
                    txtTargetFile5.Text = OpenFileDlg.FileName;
                    txtSaveFile5.Text = GetDefaultSaveFileName(txtTargetFile5.Text);
                    break;
            }
        }

        private void btnSaveFile1_Click(object sender, EventArgs e)
        {
            // Reset on every click because btnGetServerSetting leaves the shared dialog set to
            // .pcf.
            SaveFileDlg.Filter = "PDFファイル (*.pdf)|*.pdf";
            SaveFileDlg.DefaultExt = "pdf";

            if (SaveFileDlg.ShowDialog() != DialogResult.OK)
            {
                return;
            }

            // The sender's Name chooses the save box; a name not listed here fills nothing.
            switch (((Control)sender).Name)
            {
                case "btnSaveFile1":
                    txtSaveFile1.Text = SaveFileDlg.FileName;
                    break;
                case "btnRefSaveFile2":
                    txtSaveFile2.Text = SaveFileDlg.FileName;
                    break;
                case "btnRefSaveFile3":
                    txtSaveFile3.Text = SaveFileDlg.FileName;
                    break;
                case "btnRefSaveFile4":
                    txtSaveFile4.Text = SaveFileDlg.FileName;
                    break;
                case "btnRefSaveFile5":
                    txtSaveFile5.Text = SaveFileDlg.FileName;
                    break;
            }
        }
    }
}
