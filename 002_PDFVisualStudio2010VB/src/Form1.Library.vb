' Declares the remaining controls of the form and ties the awPDF library's lifetime to the form's.
' Form1_Load clears the status labels, initializes the library and, only if that returns 0, calls
' GetServerLibraryInfo(0) to show library information. Form1_FormClosed disposes the library.
' GetServerLibraryInfo queries each value separately, collects one text line per query in a list
' and joins the lines into a label. Server values are queried only when a session ID is passed
' with Flg = 1. Every awPDF call here runs between the initialize call in Load and the dispose
' call on close.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These fields are declared WithEvents so that handler methods elsewhere in the partial class
    ''' can attach to their events with Handles clauses; the numeric suffixes match the lblStatus4
    ''' and lblStatus5 labels that Form1_Load clears.
    ''' </summary>
    Friend WithEvents txtSaveFile3 As System.Windows.Forms.TextBox
    Friend WithEvents txtTargetFile3 As System.Windows.Forms.TextBox
    Friend WithEvents lblSaveFile3 As System.Windows.Forms.Label
    Friend WithEvents lblTargetFile3 As System.Windows.Forms.Label
    Friend WithEvents lblRem3_5 As System.Windows.Forms.Label
    Friend WithEvents lblRem3_4 As System.Windows.Forms.Label
    Friend WithEvents lblRem3_3 As System.Windows.Forms.Label
    Friend WithEvents lblRem3_2 As System.Windows.Forms.Label
    Friend WithEvents lblRem3_1 As System.Windows.Forms.Label
    Friend WithEvents lblRotateAngle As System.Windows.Forms.Label
    Friend WithEvents lblSecRem3_2 As System.Windows.Forms.Label
    Friend WithEvents lblSecRem3_1 As System.Windows.Forms.Label
    Friend WithEvents cbRemoveSecurity3 As System.Windows.Forms.CheckBox
    Friend WithEvents cbOverWrite3 As System.Windows.Forms.CheckBox
    Friend WithEvents txtRotatePassword As System.Windows.Forms.TextBox
    Friend WithEvents lblRotatePassword As System.Windows.Forms.Label
    Friend WithEvents rbRotateAngle3 As System.Windows.Forms.RadioButton
    Friend WithEvents rbRotateAngle2 As System.Windows.Forms.RadioButton
    Friend WithEvents rbRotateAngle1 As System.Windows.Forms.RadioButton
    Friend WithEvents lblSecRem4_2 As System.Windows.Forms.Label
    Friend WithEvents lblSecRem4_1 As System.Windows.Forms.Label
    Friend WithEvents cbRemoveSecurity4 As System.Windows.Forms.CheckBox
    Friend WithEvents cbOverWrite4 As System.Windows.Forms.CheckBox
    Friend WithEvents txtDeletePassword As System.Windows.Forms.TextBox
    Friend WithEvents lblDeletePassword As System.Windows.Forms.Label
    Friend WithEvents lblRem4_4 As System.Windows.Forms.Label
    Friend WithEvents lblRem4_3 As System.Windows.Forms.Label
    Friend WithEvents lblRem4_2 As System.Windows.Forms.Label
    Friend WithEvents lblRem4_1 As System.Windows.Forms.Label
    Friend WithEvents txtPageRange4 As System.Windows.Forms.TextBox
    Friend WithEvents lblPageRange4 As System.Windows.Forms.Label
    Friend WithEvents btnCancel4 As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents lblStatus4 As System.Windows.Forms.Label
    Friend WithEvents btnRefSaveFile4 As System.Windows.Forms.Button
    Friend WithEvents btnRefTarget4 As System.Windows.Forms.Button
    Friend WithEvents txtSaveFile4 As System.Windows.Forms.TextBox
    Friend WithEvents txtTargetFile4 As System.Windows.Forms.TextBox
    Friend WithEvents lblSaveFile4 As System.Windows.Forms.Label
    Friend WithEvents lblTargetFile4 As System.Windows.Forms.Label
    Friend WithEvents cbOverWrite5 As System.Windows.Forms.CheckBox
    Friend WithEvents txtSecurityPassword As System.Windows.Forms.TextBox
    Friend WithEvents lblSecurityPassword As System.Windows.Forms.Label
    Friend WithEvents btnCancel5 As System.Windows.Forms.Button
    Friend WithEvents btnRemoveSecurity As System.Windows.Forms.Button
    Friend WithEvents lblStatus5 As System.Windows.Forms.Label
    Friend WithEvents btnRefSaveFile5 As System.Windows.Forms.Button
    Friend WithEvents btnRefTarget5 As System.Windows.Forms.Button
    Friend WithEvents txtSaveFile5 As System.Windows.Forms.TextBox
    Friend WithEvents txtTargetFile5 As System.Windows.Forms.TextBox
    Friend WithEvents lblSaveFile5 As System.Windows.Forms.Label
    Friend WithEvents lblTargetFile5 As System.Windows.Forms.Label
    Friend WithEvents gbLibraryInfo As System.Windows.Forms.GroupBox
    Friend WithEvents lblLibraryInfo As System.Windows.Forms.Label
    Friend WithEvents gbSeverInfo As System.Windows.Forms.GroupBox
    Friend WithEvents lblServerInfo As System.Windows.Forms.Label
    Friend WithEvents OpenFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFile As System.Windows.Forms.SaveFileDialog

    ''' <summary>
    ''' サーバー情報、ライブラリ情報を取得する
    ''' </summary>
    Private Sub GetServerLibraryInfo(ByVal Flg As Integer, Optional ByVal SessionID As Integer = 0)
        ' Ret is reused for every awPDF call, and Sysinfo is reused for both sections. The server
        ' section runs only when Flg is exactly 1. Any other value, such as the 0 passed from
        ' Form1_Load, shows library information only, and SessionID is then never read.
        Dim Ret As Integer
        Dim Sysinfo As New List(Of String)

        ' Both labels are emptied first so that text from an earlier call is not kept. The join
        ' loops rely on this, because they treat a non-empty label as already holding at least one
        ' entry.
        Me.lblServerInfo.Text = ""
        Me.lblLibraryInfo.Text = ""
        'サーバー情報取得
        If Flg = 1 Then
            Dim strHostName As String = ""
            Dim intPortNo As Integer = 0
            Dim intMaxFileSize As Integer = 0
            Dim strServerVersion As String = ""
            Dim intServerInterfaceVersion As Integer = 0
            Dim strServerDriverVersion As String = ""
            Dim strCADVersion As String = ""
            Dim intCADDefaultColorMode As Integer = 0

            'サーバーホスト名
            Ret = awPDF.awPDF_GetHostW(SessionID, strHostName)
            ' A return of 0 means success. Any other value is shown as an error code in place of
            ' the value, and execution continues, so one failed query never hides the results of
            ' the others.
            If Ret = 0 Then
                Sysinfo.Add("ホスト名：" & strHostName)
            Else
                Sysinfo.Add("ホスト名：取得に失敗しました。 ErrCode：" & Ret.ToString)
            End If
            'ポート番号
            Ret = awPDF.awPDF_GetPortNo(SessionID, intPortNo)
            If Ret = 0 Then
                Sysinfo.Add("ポート番号：" & intPortNo.ToString)
            Else
                Sysinfo.Add("ポート番号：取得に失敗しました。 ErrCode：" & Ret.ToString)
            End If
            '最大ファイルサイズ
            Ret = awPDF.awPDF_GetMaxFileSize(SessionID, intMaxFileSize)
            If Ret = 0 Then
                ' The size is shown as the raw integer the library returns, with no unit
                ' conversion.
                Sysinfo.Add("最大ファイルサイズ：" & intMaxFileSize.ToString)
            Else
                Sysinfo.Add("最大ファイルサイズ：取得に失敗しました。 ErrCode：" & Ret.ToString)
            End If
            'サーバーアプリバージョン
            Ret = awPDF.awPDF_GetServerVersionW(SessionID, strServerVersion)
            If Ret = 0 Then
                Sysinfo.Add("サーバーバージョン：" & strServerVersion)
            Else
                Sysinfo.Add("サーバーバージョン：取得に失敗しました。 ErrCode：" & Ret.ToString)
            End If
            'サーバーインターフェースバージョン
            Ret = awPDF.awPDF_GetServerInterfaceVersion(SessionID, intServerInterfaceVersion)
            If Ret = 0 Then
                Sysinfo.Add("サーバーインターフェースバージョン：" & intServerInterfaceVersion.ToString)
            Else
                Sysinfo.Add("サーバーインターフェースバージョン：取得に失敗しました。 ErrCode：" & Ret.ToString)
            End If
            'ドライババージョン
            Ret = awPDF.awPDF_GetServerDriverVersionW(SessionID, strServerDriverVersion)
            If Ret = 0 Then
                Sysinfo.Add("ドライババージョン：" & strServerDriverVersion)
            Else
                Sysinfo.Add("ドライババージョン：取得に失敗しました。 ErrCode：" & Ret.ToString)
            End If
            'CADバージョン
            Ret = awPDF.awPDF_GetServerCADVersionW(SessionID, strCADVersion)
            If Ret = 0 Then
                Sysinfo.Add("CADバージョン：" & strCADVersion)
            Else
                Sysinfo.Add("CADバージョン：取得に失敗しました。 ErrCode：" & Ret.ToString)
            End If
            'カラーモード
            Ret = awPDF.awPDF_GetServerCADDefaultColorMode(SessionID, intCADDefaultColorMode)
            If Ret = 0 Then
                ' The color mode is shown as its integer code, not as a name.
                Sysinfo.Add("CADデフォルトカラーモード：" & intCADDefaultColorMode.ToString)
            Else
                Sysinfo.Add("CADデフォルトカラーモード：取得に失敗しました。 ErrCode：" & Ret.ToString)
            End If

            ' The separator is added only once the label already has text, so there is no leading
            ' blank line. For example, entries A, B and C become "A", then "A" CrLf CrLf "B", then
            ' the same again with "C".
            For i As Integer = 0 To Sysinfo.Count - 1
                If Me.lblServerInfo.Text <> "" Then Me.lblServerInfo.Text = Me.lblServerInfo.Text & vbCrLf & vbCrLf
                Me.lblServerInfo.Text = Me.lblServerInfo.Text & Sysinfo(i)
            Next
        End If

        ' The list is emptied so that the server lines are not repeated in the library label
        ' below.
        Sysinfo.Clear()

        'ライブラリーバージョン
        Dim strLibraryVersion As String = ""
        Dim intLibraryInterfaceVersion As Integer = 0
        ' The library queries take no session ID, so they run on every call whether or not the
        ' server section ran.
        Ret = awPDF.awPDF_GetLibraryVersionW(strLibraryVersion)
        If Ret = 0 Then
            Sysinfo.Add("ライブラリバージョン：" & strLibraryVersion)
        Else
            Sysinfo.Add("ライブラリバージョン：取得に失敗しました。 ErrCode：" & Ret.ToString)
        End If
        'ライブラリインターフェースバージョン
        Ret = awPDF.awPDF_GetLibraryInterfaceVersion(intLibraryInterfaceVersion)
        If Ret = 0 Then
            Sysinfo.Add("ライブラリインターフェースバージョン：" & intLibraryInterfaceVersion.ToString)
        Else
            Sysinfo.Add("ライブラリインターフェースバージョン：取得に失敗しました。 ErrCode：" & Ret.ToString)
        End If

        ' The lines are joined the same way as the server lines, giving two lines for the library
        ' version and the interface version.
        For i As Integer = 0 To Sysinfo.Count - 1
            If Me.lblLibraryInfo.Text <> "" Then Me.lblLibraryInfo.Text = Me.lblLibraryInfo.Text & vbCrLf & vbCrLf
            Me.lblLibraryInfo.Text = Me.lblLibraryInfo.Text & Sysinfo(i)
        Next

    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' All five status labels start empty. lblStatus1 to lblStatus3 belong to the class but are
        ' declared elsewhere in it.
        Me.lblStatus1.Text = ""
        Me.lblStatus2.Text = ""
        Me.lblStatus3.Text = ""
        Me.lblStatus4.Text = ""
        Me.lblStatus5.Text = ""

        'ライブラリの初期化
        Dim RetLibraryErr As Integer = awPDF.awPDF_InitializeLibrary()
        ' Library information is queried only after a successful initialization. On any nonzero
        ' code the user sees the code in a message box, and both info labels keep whatever text
        ' the designer gave them.
        If RetLibraryErr = 0 Then
            'ライブラリ情報取得
            Call GetServerLibraryInfo(0)
        Else
            MsgBox("エラーが発生しました。" & vbCrLf & "ErrCode : " & RetLibraryErr.ToString)
        End If
    End Sub

    Private Sub Form1_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        'ライブラリの解放
        Dim RetLibraryErr As Integer = awPDF.awPDF_DisposeLibrary()
        If RetLibraryErr <> 0 Then
            MsgBox("エラーが発生しました。" & vbCrLf & vbCrLf & "ErrCode : " & RetLibraryErr.ToString)
        End If
    End Sub
End Class
