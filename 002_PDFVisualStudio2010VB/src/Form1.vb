' Declares the window's controls as Friend WithEvents fields: a tab control with six tab pages,
' plus buttons, labels, text boxes, check boxes and group boxes. No control is created, placed or
' wired in these lines, so each field is Nothing until an instance is assigned. Because the fields
' are WithEvents, any Handles clause on the class follows whatever control is assigned to the
' field. Assigning a new control moves those handlers to it, and assigning Nothing detaches them.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The tab page fields below appear in this control only after they are added to its TabPages
    ''' collection. Holding a TabPage reference alone does not show it.
    ''' </summary>
    Friend WithEvents tabsPDFConvert As System.Windows.Forms.TabControl
    Friend WithEvents tabConvert As System.Windows.Forms.TabPage
    Friend WithEvents tabCombine As System.Windows.Forms.TabPage
    Friend WithEvents tabRotate As System.Windows.Forms.TabPage
    Friend WithEvents tabDelete As System.Windows.Forms.TabPage
    Friend WithEvents tabSecurity As System.Windows.Forms.TabPage
    Friend WithEvents tabGetInformation As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Connect, disconnect and server-setting buttons are separate fields. Enabling one does not
    ''' change the others; that has to be done explicitly.
    ''' </summary>
    Friend WithEvents btnConnect As System.Windows.Forms.Button
    Friend WithEvents btnDisconnect As System.Windows.Forms.Button
    Friend WithEvents btnGetServerSetting As System.Windows.Forms.Button
    Friend WithEvents lblHost As System.Windows.Forms.Label
    Friend WithEvents txtHost As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The port number is held as TextBox text, not as a number. Code that reads it has to convert
    ''' it and handle empty or non-numeric input.
    ''' </summary>
    Friend WithEvents txtPortNo As System.Windows.Forms.TextBox
    Friend WithEvents lblPortNo As System.Windows.Forms.Label
    Friend WithEvents btnCancel1 As System.Windows.Forms.Button
    Friend WithEvents btnConvert As System.Windows.Forms.Button
    Friend WithEvents lblStatus1 As System.Windows.Forms.Label
    Friend WithEvents gbConfigFile1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnRefConfig1 As System.Windows.Forms.Button
    ''' <summary>
    ''' Whether these password boxes mask their input depends on the PasswordChar or
    ''' UseSystemPasswordChar property of each TextBox.
    ''' </summary>
    Friend WithEvents txtUserPassword1 As System.Windows.Forms.TextBox
    Friend WithEvents txtOwnerPassword1 As System.Windows.Forms.TextBox
    Friend WithEvents txtConfigFile1 As System.Windows.Forms.TextBox
    Friend WithEvents lblUserPassword As System.Windows.Forms.Label
    Friend WithEvents lblOwnerPassword1 As System.Windows.Forms.Label
    Friend WithEvents lblConfigFile1 As System.Windows.Forms.Label
    Friend WithEvents cbConfigFile1 As System.Windows.Forms.CheckBox
    Friend WithEvents cbOverWrite1 As System.Windows.Forms.CheckBox
    Friend WithEvents btnRefSaveFile1 As System.Windows.Forms.Button
    Friend WithEvents btnRefTarget1 As System.Windows.Forms.Button
    Friend WithEvents txtSaveFile1 As System.Windows.Forms.TextBox
    Friend WithEvents txtTargetFile1 As System.Windows.Forms.TextBox
    Friend WithEvents lblSaveFile1 As System.Windows.Forms.Label
    Friend WithEvents lblTargetFile1 As System.Windows.Forms.Label
    ''' <summary>
    ''' The target inputs suffixed _1, _2 and _3 are each a separate trio of TextBox, Label and
    ''' Button. Adding another input means declaring a new field of each kind.
    ''' </summary>
    Friend WithEvents btnRefTarget2_3 As System.Windows.Forms.Button
    Friend WithEvents txtTargetFile2_3 As System.Windows.Forms.TextBox
    Friend WithEvents lblTargetFile2_3 As System.Windows.Forms.Label
    Friend WithEvents btnRefTarget2_2 As System.Windows.Forms.Button
    Friend WithEvents txtTargetFile2_2 As System.Windows.Forms.TextBox
    Friend WithEvents lblTargetFile2_2 As System.Windows.Forms.Label
    Friend WithEvents cbConfigFile2 As System.Windows.Forms.CheckBox
    Friend WithEvents btnCancel2 As System.Windows.Forms.Button
    Friend WithEvents btnCombine As System.Windows.Forms.Button
    Friend WithEvents lblStatus2 As System.Windows.Forms.Label
    Friend WithEvents gbConfigFile2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnRefConfig2 As System.Windows.Forms.Button
    Friend WithEvents txtUserPassword2 As System.Windows.Forms.TextBox
    Friend WithEvents txtOwnerPassword2 As System.Windows.Forms.TextBox
    Friend WithEvents txtConfigFile2 As System.Windows.Forms.TextBox
    Friend WithEvents lblUserPassword2 As System.Windows.Forms.Label
    Friend WithEvents lblOwnerPassword2 As System.Windows.Forms.Label
    Friend WithEvents lblConfigFile2 As System.Windows.Forms.Label
    Friend WithEvents cbOverWrite2 As System.Windows.Forms.CheckBox
    Friend WithEvents btnRefSaveFile2 As System.Windows.Forms.Button
    Friend WithEvents btnRefTarget2_1 As System.Windows.Forms.Button
    Friend WithEvents txtSaveFile2 As System.Windows.Forms.TextBox
    Friend WithEvents txtTargetFile2_1 As System.Windows.Forms.TextBox
    Friend WithEvents lblSaveFile2 As System.Windows.Forms.Label
    Friend WithEvents lblTargetFile2_1 As System.Windows.Forms.Label
    ''' <summary>
    ''' The page range arrives as free text in this TextBox. Any reader has to parse it and reject
    ''' malformed or empty values.
    ''' </summary>
    Friend WithEvents txtPageRange3 As System.Windows.Forms.TextBox
    Friend WithEvents lblPageRange3 As System.Windows.Forms.Label
    Friend WithEvents btnCancel3 As System.Windows.Forms.Button
    Friend WithEvents btnRotate As System.Windows.Forms.Button
    Friend WithEvents lblStatus3 As System.Windows.Forms.Label
    Friend WithEvents btnRefSaveFile3 As System.Windows.Forms.Button
    Friend WithEvents btnRefTarget3 As System.Windows.Forms.Button
End Class
