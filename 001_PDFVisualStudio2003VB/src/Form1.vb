' Windows form that holds controls for several tab pages and a routine that reports server and
' library details through the awPDF function library. GetServerLibraryInfo clears two labels,
' calls a series of awPDF query functions, collects one text line per call in an ArrayList, and
' joins those lines into the labels with blank lines between them. Server queries run only when
' Flg is 1, using the given session; library queries always run. SID and CancelFlg are public
' fields that any code holding the form can read or set, and a kernel32 Sleep declaration is
' available for pausing the calling thread.
Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices

Imports awpdf214.awPDF


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナで生成されたコード "

    ''' <summary>
    ''' The base Form is constructed first. The controls declared below are Nothing until they are
    ''' assigned, so InitializeComponent has to run before any code, such as GetServerLibraryInfo,
    ''' reads or writes them.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()
    End Sub

    'フォーム がコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Owned components are released only on an explicit Dispose, when disposing is True; on
        ' the finalizer path only the base class cleans up. components can be Nothing when the
        ' form holds no such components, hence the check.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base call runs on both paths, so the Form's own resources are released after the
        ' owned components.
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets event handlers attach through Handles clauses. The numeric suffixes (1 to 5,
    ''' and 2_1 to 2_3) group controls that repeat with the same role, such as target file, save
    ''' file, overwrite check box, status label and cancel button.
    ''' </summary>
    Friend WithEvents tabConvert As System.Windows.Forms.TabPage
    Friend WithEvents gbServerInfo As System.Windows.Forms.GroupBox
    Friend WithEvents gbLibraryInfo As System.Windows.Forms.GroupBox
    Friend WithEvents lblServerInfo As System.Windows.Forms.Label
    Friend WithEvents lblUserPassword2 As System.Windows.Forms.Label
    Friend WithEvents lblLibraryInfo As System.Windows.Forms.Label
    Friend WithEvents OpenFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFile As System.Windows.Forms.SaveFileDialog
    Friend WithEvents btnGetServerSetting As System.Windows.Forms.Button
    Friend WithEvents txtOwnerPassword2 As System.Windows.Forms.TextBox
    Friend WithEvents txtUserPassword1 As System.Windows.Forms.TextBox
    Friend WithEvents cbOverWrite5 As System.Windows.Forms.CheckBox
    Friend WithEvents btnConnect As System.Windows.Forms.Button
    Friend WithEvents btnDisconnect As System.Windows.Forms.Button
    Friend WithEvents lblHost As System.Windows.Forms.Label
    Friend WithEvents lblPortNo As System.Windows.Forms.Label
    Friend WithEvents txtHost As System.Windows.Forms.TextBox
    Friend WithEvents txtUserPassword2 As System.Windows.Forms.TextBox
    Friend WithEvents txtTargetFile5 As System.Windows.Forms.TextBox
    Friend WithEvents txtPortNo As System.Windows.Forms.TextBox
    Friend WithEvents btnRefTarget5 As System.Windows.Forms.Button
    Friend WithEvents lblSaveFile5 As System.Windows.Forms.Label
    Friend WithEvents txtSaveFile5 As System.Windows.Forms.TextBox
    Friend WithEvents tabsPDFConvert As System.Windows.Forms.TabControl
    Friend WithEvents lblOwnerPassword2 As System.Windows.Forms.Label
    Friend WithEvents btnRefSaveFile5 As System.Windows.Forms.Button
    Friend WithEvents lblSecurityPassword As System.Windows.Forms.Label
    Friend WithEvents tabCombine As System.Windows.Forms.TabPage
    Friend WithEvents txtSecurityPassword As System.Windows.Forms.TextBox
    Friend WithEvents tabRotate As System.Windows.Forms.TabPage
    Friend WithEvents gbConfigFile2 As System.Windows.Forms.GroupBox
    Friend WithEvents lblStatus5 As System.Windows.Forms.Label
    Friend WithEvents tabDelete As System.Windows.Forms.TabPage
    Friend WithEvents btnRemoveSecurity As System.Windows.Forms.Button
    Friend WithEvents btnCancel5 As System.Windows.Forms.Button
    Friend WithEvents lblTargetFile4 As System.Windows.Forms.Label
    Friend WithEvents tabSecurity As System.Windows.Forms.TabPage
    Friend WithEvents txtTargetFile4 As System.Windows.Forms.TextBox
    Friend WithEvents tabGetInformation As System.Windows.Forms.TabPage
    Friend WithEvents btnRefTarget4 As System.Windows.Forms.Button
    Friend WithEvents lblTargetFile1 As System.Windows.Forms.Label
    Friend WithEvents btnRefConfig2 As System.Windows.Forms.Button
    Friend WithEvents lblSaveFile4 As System.Windows.Forms.Label
    Friend WithEvents lblTargetFile2_1 As System.Windows.Forms.Label
    Friend WithEvents txtTargetFile1 As System.Windows.Forms.TextBox
    Friend WithEvents btnRefTarget1 As System.Windows.Forms.Button
    Friend WithEvents lblSaveFile1 As System.Windows.Forms.Label
    Friend WithEvents txtSaveFile1 As System.Windows.Forms.TextBox
    Friend WithEvents btnRefSaveFile1 As System.Windows.Forms.Button
    Friend WithEvents cbOverWrite1 As System.Windows.Forms.CheckBox
    Friend WithEvents cbConfigFile1 As System.Windows.Forms.CheckBox
    Friend WithEvents gbConfigFile1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtSaveFile4 As System.Windows.Forms.TextBox
    Friend WithEvents btnRefSaveFile4 As System.Windows.Forms.Button
    Friend WithEvents lblPageRange4 As System.Windows.Forms.Label
    Friend WithEvents txtConfigFile2 As System.Windows.Forms.TextBox
    Friend WithEvents txtTargetFile2_1 As System.Windows.Forms.TextBox
    Friend WithEvents txtPageRange4 As System.Windows.Forms.TextBox
    Friend WithEvents lblRem4_1 As System.Windows.Forms.Label
    Friend WithEvents lblRem4_2 As System.Windows.Forms.Label
    Friend WithEvents lblRem4_3 As System.Windows.Forms.Label
    Friend WithEvents lblRem4_4 As System.Windows.Forms.Label
    Friend WithEvents lblConfigFile1 As System.Windows.Forms.Label
    Friend WithEvents lblDeletePassword As System.Windows.Forms.Label
    Friend WithEvents txtDeletePassword As System.Windows.Forms.TextBox
    Friend WithEvents cbOverWrite4 As System.Windows.Forms.CheckBox
    Friend WithEvents cbRemoveSecurity4 As System.Windows.Forms.CheckBox
    Friend WithEvents lblSecRem4_1 As System.Windows.Forms.Label
    Friend WithEvents lblSecRem4_2 As System.Windows.Forms.Label
    Friend WithEvents btnRefTarget2_1 As System.Windows.Forms.Button
    Friend WithEvents lblConfigFile2 As System.Windows.Forms.Label
    Friend WithEvents lblStatus4 As System.Windows.Forms.Label
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnCancel4 As System.Windows.Forms.Button
    Friend WithEvents lblStatus3 As System.Windows.Forms.Label
    Friend WithEvents btnRotate As System.Windows.Forms.Button
    Friend WithEvents btnCancel3 As System.Windows.Forms.Button
    Friend WithEvents txtConfigFile1 As System.Windows.Forms.TextBox
    Friend WithEvents lblSecRem3_2 As System.Windows.Forms.Label
    Friend WithEvents lblSecRem3_1 As System.Windows.Forms.Label
    Friend WithEvents cbRemoveSecurity3 As System.Windows.Forms.CheckBox
    Friend WithEvents cbOverWrite3 As System.Windows.Forms.CheckBox
    Friend WithEvents lblSaveFile2 As System.Windows.Forms.Label
    Friend WithEvents lblRotatePassword As System.Windows.Forms.Label
    Friend WithEvents btnRefTarget2_2 As System.Windows.Forms.Button
    Friend WithEvents txtRotatePassword As System.Windows.Forms.TextBox
    Friend WithEvents rbRotateAngle3 As System.Windows.Forms.RadioButton
    Friend WithEvents rbRotateAngle2 As System.Windows.Forms.RadioButton
    Friend WithEvents rbRotateAngle1 As System.Windows.Forms.RadioButton
    Friend WithEvents lblPageAngle As System.Windows.Forms.Label
    Friend WithEvents lblRem3_5 As System.Windows.Forms.Label
    Friend WithEvents btnRefConfig1 As System.Windows.Forms.Button
    Friend WithEvents lblRem3_4 As System.Windows.Forms.Label
    Friend WithEvents lblRem3_3 As System.Windows.Forms.Label
    Friend WithEvents lblRem3_2 As System.Windows.Forms.Label
    Friend WithEvents txtSaveFile2 As System.Windows.Forms.TextBox
    Friend WithEvents lblRem3_1 As System.Windows.Forms.Label
    Friend WithEvents lblPageRange3 As System.Windows.Forms.Label
    Friend WithEvents txtTargetFile2_2 As System.Windows.Forms.TextBox
    Friend WithEvents txtPageRange3 As System.Windows.Forms.TextBox
    Friend WithEvents lblOwnerPassword1 As System.Windows.Forms.Label
    Friend WithEvents lblTargetFile3 As System.Windows.Forms.Label
    Friend WithEvents txtOwnerPassword1 As System.Windows.Forms.TextBox
    Friend WithEvents txtTargetFile3 As System.Windows.Forms.TextBox
    Friend WithEvents lblUserPassword1 As System.Windows.Forms.Label
    Friend WithEvents btnRefTarget3 As System.Windows.Forms.Button
    Friend WithEvents lblStatus1 As System.Windows.Forms.Label
    Friend WithEvents lblSaveFile3 As System.Windows.Forms.Label
    Friend WithEvents btnRefSaveFile2 As System.Windows.Forms.Button
    Friend WithEvents btnConvert As System.Windows.Forms.Button
    Friend WithEvents txtSaveFile3 As System.Windows.Forms.TextBox
    Friend WithEvents lblTargetFile2_2 As System.Windows.Forms.Label
    Friend WithEvents btnCancel1 As System.Windows.Forms.Button
    Friend WithEvents lblTargetFile5 As System.Windows.Forms.Label
    Friend WithEvents btnCancel2 As System.Windows.Forms.Button
    Friend WithEvents btnRefSaveFile3 As System.Windows.Forms.Button
    Friend WithEvents btnCombine As System.Windows.Forms.Button
    Friend WithEvents lblTargetFile2_3 As System.Windows.Forms.Label
    Friend WithEvents lblStatus2 As System.Windows.Forms.Label
    Friend WithEvents txtTargetFile2_3 As System.Windows.Forms.TextBox
    Friend WithEvents cbOverWrite2 As System.Windows.Forms.CheckBox
    Friend WithEvents cbConfigFile2 As System.Windows.Forms.CheckBox
    Friend WithEvents btnRefTarget2_3 As System.Windows.Forms.Button

    ''' <summary>
    ''' This Integer field is 0 until code assigns a session ID to it.
    ''' </summary>
    Public SID As Integer       'セッションID
    ''' <summary>
    ''' Starts as False; because it is public, any code with a reference to the form can set or
    ''' clear it.
    ''' </summary>
    Public CancelFlg As Boolean 'キャンセルフラグ

    ''' <summary>
    ''' Declare binds to the Win32 Sleep export in kernel32, which blocks the calling thread for the
    ''' given number of milliseconds. Called on the UI thread, it freezes the form for that time,
    ''' because no messages are processed while it waits.
    ''' </summary>
    Private Declare Sub Sleep Lib "kernel32" (ByVal dwMilliseconds As Integer)

#End Region

    ''' <summary>
    ''' Flg = 1 adds the server section, which uses SessionID; any other Flg value skips that
    ''' section and leaves lblServerInfo empty. Because SessionID is an Integer, the default Nothing
    ''' becomes 0, so a call that omits it but passes Flg = 1 queries with session 0.
    ''' </summary>
    Private Sub GetServerLibraryInfo(ByVal Flg As Integer, Optional ByVal SessionID As Integer = Nothing)
        '
        'awPDF_GetHost、awPDF_GetMaxFileSize、awPDF_GetPortNoはセッションが必要
        'セッションが無い場合も可能性があるため、パラメータ追加
        '
        Dim sHost As String
        ' nRet is reused for every call's status. Each result is compared to awConst.AWPDF_SUCCESS
        ' right after its call, before the next call overwrites it.
        Dim nRet As Integer
        Dim i As Integer

        ' The query results are read back from these locals after each call. A value is shown only
        ' when its call reports success, so whatever a local holds after a failed call is never
        ' displayed.
        Dim nMaxFileSize As Integer
        Dim nPortNo As Integer
        Dim sCADVer As String
        Dim nCADDefaultColorMode As Integer
        Dim sDriverVer As String
        Dim nServerInterfaceVer As Integer
        Dim sServerVer As String
        Dim sLibraryVer As String
        Dim nLibraryInterfaceVer As Integer

        ' Both labels are cleared first for two reasons: the join loops below treat empty Text as
        ' meaning no entry has been written yet, and when the server section is skipped, the
        ' server label must not keep text from an earlier call.
        lblServerInfo.Text = ""
        lblLibraryInfo.Text = ""

        ' One ArrayList collects the display lines for the server section and is then cleared and
        ' reused for the library section.
        Dim alString As New ArrayList

        If Flg = 1 Then
            ' A failing query does not stop the sequence. Its line shows the error code in place
            ' of the value and the next query still runs, so the server label gets one line per
            ' query, eight in all.
            nRet = awPDF_GetHost(SessionID, sHost)
            If nRet = awConst.AWPDF_SUCCESS Then
                alString.Add("ホスト名：" & sHost)
            Else
                alString.Add("ホスト名：取得に失敗しました。 ErrCode：" & nRet.ToString)
            End If
            nRet = awPDF_GetPortNo(SessionID, nPortNo)
            If nRet = awConst.AWPDF_SUCCESS Then
                alString.Add("ポート番号：" & nPortNo.ToString)
            Else
                alString.Add("ポート番号：取得に失敗しました。 ErrCode：" & nRet.ToString)
            End If
            ' The maximum file size is shown as the raw integer returned by the library, with no
            ' unit or conversion.
            nRet = awPDF_GetMaxFileSize(SessionID, nMaxFileSize)
            If nRet = awConst.AWPDF_SUCCESS Then
                alString.Add("最大ファイルサイズ：" & nMaxFileSize.ToString)
            Else
                alString.Add("最大ファイルサイズ：取得に失敗しました。 ErrCode：" & nRet.ToString)
            End If

            ' Version strings and interface version numbers are reported on separate lines, so a
            ' mismatch between them stays visible to the user.
            nRet = awPDF_GetServerVersion(SessionID, sServerVer)
            If nRet = awConst.AWPDF_SUCCESS Then
                alString.Add("サーバーバージョン：" & sServerVer)
            Else
                alString.Add("サーバーバージョン：取得に失敗しました。 ErrCode：" & nRet.ToString)
            End If
            nRet = awPDF_GetServerInterfaceVersion(SessionID, nServerInterfaceVer)
            If nRet = awConst.AWPDF_SUCCESS Then
                alString.Add("サーバーインターフェースバージョン：" & nServerInterfaceVer.ToString)
            Else
                alString.Add("サーバーインターフェースバージョン：取得に失敗しました。 ErrCode：" & nRet.ToString)
            End If
            nRet = awPDF_GetServerDriverVersion(SessionID, sDriverVer)
            If nRet = awConst.AWPDF_SUCCESS Then
                alString.Add("ドライババージョン：" & sDriverVer)
            Else
                alString.Add("ドライババージョン：取得に失敗しました。 ErrCode：" & nRet.ToString)
            End If

            nRet = awPDF_GetServerCADVersion(SessionID, sCADVer)
            If nRet = awConst.AWPDF_SUCCESS Then
                alString.Add("CADバージョン：" & sCADVer)
            Else
                alString.Add("CADバージョン：取得に失敗しました。 ErrCode：" & nRet.ToString)
            End If

            ' The color mode is shown as its raw integer value; no mapping to a name is applied
            ' here.
            nRet = awPDF_GetServerCADDefaultColorMode(SessionID, nCADDefaultColorMode)
            If nRet = awConst.AWPDF_SUCCESS Then
                alString.Add("CADデフォルトカラーモード：" & nCADDefaultColorMode.ToString)
            Else
                alString.Add("CADデフォルトカラーモード：取得に失敗しました。 ErrCode：" & nRet.ToString)
            End If

            ' Entries are joined with a blank line between them. With three entries A, B and C,
            ' the label reads A, CRLF CRLF, B, CRLF CRLF, C. No separator is placed before the
            ' first entry because the label starts empty.
            For i = 0 To alString.Count - 1
                If Not lblServerInfo.Text = "" Then
                    lblServerInfo.Text = lblServerInfo.Text & vbCrLf & vbCrLf
                End If
                lblServerInfo.Text = lblServerInfo.Text & alString(i)
            Next

        End If

        ' Clearing here keeps the server lines out of the library label. When Flg is not 1, the
        ' list is already empty and this call changes nothing.
        alString.Clear()

        ' The library queries take no session, so they run whatever Flg is, and this section
        ' always yields exactly two lines, each holding either a value or an error code.
        nRet = awPDF_GetLibraryVersion(sLibraryVer)
        If nRet = awConst.AWPDF_SUCCESS Then
            alString.Add("ライブラリバージョン：" & sLibraryVer)
        Else
            alString.Add("ライブラリバージョン：取得に失敗しました。 ErrCode：" & nRet.ToString)
        End If

        nRet = awPDF_GetLibraryInterfaceVersion(nLibraryInterfaceVer)
        If nRet = awConst.AWPDF_SUCCESS Then
            alString.Add("ライブラリインターフェースバージョン：" & nLibraryInterfaceVer.ToString)
        Else
            alString.Add("ライブラリインターフェースバージョン：取得に失敗しました。 ErrCode：" & nRet.ToString)
        End If

        ' This uses the same join as the server section, writing into lblLibraryInfo, which was
        ' also cleared at the start.
        For i = 0 To alString.Count - 1
            If Not lblLibraryInfo.Text = "" Then
                lblLibraryInfo.Text = lblLibraryInfo.Text & vbCrLf & vbCrLf
            End If
            lblLibraryInfo.Text = lblLibraryInfo.Text & alString(i)
        Next

    End Sub

End Class
