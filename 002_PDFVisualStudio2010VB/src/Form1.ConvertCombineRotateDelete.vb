' Windows Forms handlers that drive a PDF server through the awPDF calls. Connecting enables the
' action buttons, and the file pickers fill the path boxes and propose an output name. Four
' actions (convert, combine, rotate and delete) each start a server job. Each then polls
' awPDF_CheckStatusW, showing every state in its own status label and pumping messages with
' Application.DoEvents until the job reports state 7, 8 or 10. All server calls share SID, so
' connecting must succeed first, and the handlers share CancelFlg and use the form's wait cursor
' as a busy marker that keeps two jobs from running at once.
Option Explicit On
Option Strict On
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Connect handler: on success it locks the host and port boxes, enables the six buttons the
    ''' disconnect handler later disables, and clears all five status labels. The action handlers
    ''' can therefore only be reached after a connect that returned 0.
    ''' </summary>
    Private Sub btnConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConnect.Click
        '［接続］ボタン押下処理
        Dim Host As String
        Dim PortNo As Integer
        Dim Res As Integer
        ' SID is reset to -1 before the connect call so no value from an earlier session is
        ' carried in; the same variable is then passed to every later server call in this class.
        SID = -1
        Host = txtHost.Text
        ' An empty port box, or text that is not a whole number in Integer range, leaves PortNo at 0,
        ' and the connect call answers it with an error.
        If txtPortNo.Text <> "" Then
            Integer.TryParse(txtPortNo.Text, PortNo)
        End If
        ' A return of 0 means success; any other value is shown as an error code and leaves every
        ' control as it was, so the user can correct host or port and retry.
        Res = awPDF_ConnectServerW(Host, PortNo, SID)
        If Res = 0 Then
            ' コンポーネント初期化に成功した場合の処理 
            txtHost.Enabled = False
            ' ButtonFace greys the disabled boxes so the fixed host and port visibly read as
            ' locked while connected.
            txtHost.BackColor = System.Drawing.SystemColors.ButtonFace
            txtPortNo.Enabled = False
            txtPortNo.BackColor = System.Drawing.SystemColors.ButtonFace
            btnConnect.Enabled = False
            btnDisconnect.Enabled = True
            btnConvert.Enabled = True
            lblStatus1.Text = ""
            btnCombine.Enabled = True
            lblStatus2.Text = ""
            btnRotate.Enabled = True
            lblStatus3.Text = ""
            btnDelete.Enabled = True
            lblStatus4.Text = ""
            btnRemoveSecurity.Enabled = True
            lblStatus5.Text = ""
            btnGetServerSetting.Enabled = True
            ' After a connect the library info routine receives 1 and the session value; the
            ' disconnect handler calls it with 0 and 0 instead.
            Call GetServerLibraryInfo(1, SID)
        Else
            ' エラーの場合の処理 
            MsgBox("エラーが発生しました。" & vbCrLf & vbCrLf & "ErrCode : " & Res.ToString)
        End If
    End Sub

    ''' <summary>
    ''' Disconnect handler mirrors the connect handler: on success it re-enables host and port entry
    ''' and disables the action buttons again; on failure the form keeps its connected layout and
    ''' shows the code.
    ''' </summary>
    Private Sub btnDisconnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDisconnect.Click
        '［切断］ボタン押下処理
        Dim Res As Integer
        Res = awPDF.awPDF_DisconnectServer(SID)
        If Res = 0 Then
            ' コンポーネント終了に成功した場合の処理
            txtHost.Enabled = True
            ' Window restores the normal edit background that ButtonFace replaced while connected.
            txtHost.BackColor = System.Drawing.SystemColors.Window
            txtPortNo.Enabled = True
            txtPortNo.BackColor = System.Drawing.SystemColors.Window
            btnConnect.Enabled = True
            btnDisconnect.Enabled = False
            btnConvert.Enabled = False
            lblStatus1.Text = ""
            btnCombine.Enabled = False
            lblStatus2.Text = ""
            btnRotate.Enabled = False
            lblStatus3.Text = ""
            btnDelete.Enabled = False
            lblStatus4.Text = ""
            btnRemoveSecurity.Enabled = False
            lblStatus5.Text = ""
            btnGetServerSetting.Enabled = False
            Call GetServerLibraryInfo(0, 0)
        Else
            ' エラーの場合の処理
            MsgBox("エラーが発生しました。" & vbCrLf & vbCrLf & "ErrCode : " & Res.ToString)
        End If
    End Sub

    ''' <summary>
    ''' One handler serves both check boxes; sender tells which tab's config path, browse button and
    ''' password boxes to toggle. Each BackColor is switched together with Enabled so a disabled
    ''' field also looks greyed out.
    ''' </summary>
    Private Sub cbConfigFile1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbConfigFile1.Click, cbConfigFile2.Click
        '［変換設定ファイルを指定して変換する］チェックボックスクリック処理
        If sender Is cbConfigFile1 Then
            If cbConfigFile1.Checked = True Then
                txtConfigFile1.BackColor = System.Drawing.SystemColors.Window
                txtConfigFile1.Enabled = True
                btnRefConfig1.Enabled = True
                ' The owner and user passwords are only editable together with a config file,
                ' because they are sent only to awPDF_LoadConfigFileW.
                txtOwnerPassword1.BackColor = System.Drawing.SystemColors.Window
                txtOwnerPassword1.Enabled = True
                txtUserPassword1.BackColor = System.Drawing.SystemColors.Window
                txtUserPassword1.Enabled = True
            Else
                txtConfigFile1.BackColor = System.Drawing.SystemColors.ButtonFace
                txtConfigFile1.Enabled = False
                btnRefConfig1.Enabled = False
                txtOwnerPassword1.BackColor = System.Drawing.SystemColors.ButtonFace
                txtOwnerPassword1.Enabled = False
                txtUserPassword1.BackColor = System.Drawing.SystemColors.ButtonFace
                txtUserPassword1.Enabled = False
            End If
        ElseIf sender Is cbConfigFile2 Then
            If cbConfigFile2.Checked = True Then
                txtConfigFile2.BackColor = System.Drawing.SystemColors.Window
                txtConfigFile2.Enabled = True
                btnRefConfig2.Enabled = True
                txtOwnerPassword2.BackColor = System.Drawing.SystemColors.Window
                txtOwnerPassword2.Enabled = True
                txtUserPassword2.BackColor = System.Drawing.SystemColors.Window
                txtUserPassword2.Enabled = True
            Else
                txtConfigFile2.BackColor = System.Drawing.SystemColors.ButtonFace
                txtConfigFile2.Enabled = False
                btnRefConfig2.Enabled = False
                txtOwnerPassword2.BackColor = System.Drawing.SystemColors.ButtonFace
                txtOwnerPassword2.Enabled = False
                txtUserPassword2.BackColor = System.Drawing.SystemColors.ButtonFace
                txtUserPassword2.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' All browse buttons for source and config files share this handler: the dialog filter is
    ''' chosen first from sender, then the picked path goes into the matching text box.
    ''' </summary>
    Private Sub btnRefTarget1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefTarget1.Click, btnRefTarget2_1.Click, btnRefTarget2_2.Click, btnRefTarget2_3.Click, btnRefTarget3.Click, btnRefTarget4.Click, btnRefTarget5.Click, btnRefConfig1.Click, btnRefConfig2.Click
        '[…]ボタン押下処理
        Dim TargetFilePath As String
        ' Config browse buttons list .pcf files, the rotate, delete and fifth target buttons list
        ' only PDFs, and the convert and combine target buttons allow any file.
        If (sender Is btnRefConfig1) Or (sender Is btnRefConfig2) Then
            Me.OpenFile.Filter = "変換設定ファイル (*.pcf)|*.pcf|すべてのファイル (*.*)|*.*"
        ElseIf (sender Is btnRefTarget3) Or (sender Is btnRefTarget4) Or (sender Is btnRefTarget5) Then
            Me.OpenFile.Filter = "PDFファイル (*.pdf)|*.pdf"
        Else
            Me.OpenFile.Filter = "すべてのファイル (*.*)|*.*"
        End If

        ' A cancelled dialog or an empty FileName ends here with no field changed.
        If Me.OpenFile.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
        If OpenFile.FileName = "" Then Exit Sub

        If sender Is btnRefTarget1 Then
            txtTargetFile1.Text = OpenFile.FileName
            TargetFilePath = txtTargetFile1.Text
            ' The save box gets a proposed output path: the source with a .pdf extension, or, if
            ' that file already exists, the same name with (1) added. For docs\a.docx this gives
            ' docs\a.pdf, or docs\a(1).pdf when a.pdf is present.
            If File.Exists(Path.ChangeExtension(TargetFilePath, ".pdf")) Then
                txtSaveFile1.Text = Path.GetDirectoryName(TargetFilePath) & "\" & Path.GetFileNameWithoutExtension(TargetFilePath) & "(1).pdf"
            Else
                txtSaveFile1.Text = Path.ChangeExtension(TargetFilePath, ".pdf")
            End If
        ElseIf sender Is btnRefConfig1 Then
            txtConfigFile1.Text = OpenFile.FileName
        ElseIf sender Is btnRefTarget2_1 Then
            txtTargetFile2_1.Text = OpenFile.FileName
            TargetFilePath = txtTargetFile2_1.Text
            If File.Exists(Path.ChangeExtension(TargetFilePath, ".pdf")) = True Then
                txtSaveFile2.Text = Path.GetDirectoryName(TargetFilePath) & "\" & Path.GetFileNameWithoutExtension(TargetFilePath) & "(1).pdf"
            Else
                txtSaveFile2.Text = Path.ChangeExtension(TargetFilePath, ".pdf")
            End If
        ElseIf sender Is btnRefTarget2_2 Then
            txtTargetFile2_2.Text = OpenFile.FileName
            TargetFilePath = txtTargetFile2_2.Text
            If File.Exists(Path.ChangeExtension(TargetFilePath, ".pdf")) = True Then
                txtSaveFile2.Text = Path.GetDirectoryName(TargetFilePath) & "\" & Path.GetFileNameWithoutExtension(TargetFilePath) & "(1).pdf"
            Else
                txtSaveFile2.Text = Path.ChangeExtension(TargetFilePath, ".pdf")
            End If
        ElseIf sender Is btnRefTarget2_3 Then
            txtTargetFile2_3.Text = OpenFile.FileName
            TargetFilePath = txtTargetFile2_3.Text
            If File.Exists(Path.ChangeExtension(TargetFilePath, ".pdf")) = True Then
                txtSaveFile2.Text = Path.GetDirectoryName(TargetFilePath) & "\" & Path.GetFileNameWithoutExtension(TargetFilePath) & "(1).pdf"
            Else
                txtSaveFile2.Text = Path.ChangeExtension(TargetFilePath, ".pdf")
            End If
        ElseIf sender Is btnRefConfig2 Then
            txtConfigFile2.Text = OpenFile.FileName
        ElseIf sender Is btnRefTarget3 Then
            ' For a chosen .pdf file, changing the extension gives back the source path itself,
            ' which exists, so the proposal becomes name(1).pdf beside the source; the same holds
            ' for tabs 4 and 5.
            txtTargetFile3.Text = OpenFile.FileName
            TargetFilePath = txtTargetFile3.Text
            If File.Exists(Path.ChangeExtension(TargetFilePath, ".pdf")) = True Then
                txtSaveFile3.Text = Path.GetDirectoryName(TargetFilePath) & "\" & Path.GetFileNameWithoutExtension(TargetFilePath) & "(1).pdf"
            Else
                txtSaveFile3.Text = Path.ChangeExtension(TargetFilePath, ".pdf")
            End If
        ElseIf sender Is btnRefTarget4 Then
            txtTargetFile4.Text = OpenFile.FileName
            TargetFilePath = txtTargetFile4.Text
            If File.Exists(Path.ChangeExtension(TargetFilePath, ".pdf")) = True Then
                txtSaveFile4.Text = Path.GetDirectoryName(TargetFilePath) & "\" & Path.GetFileNameWithoutExtension(TargetFilePath) & "(1).pdf"
            Else
                txtSaveFile4.Text = Path.ChangeExtension(TargetFilePath, ".pdf")
            End If
        ElseIf sender Is btnRefTarget5 Then
            txtTargetFile5.Text = OpenFile.FileName
            TargetFilePath = txtTargetFile5.Text
            If File.Exists(Path.ChangeExtension(TargetFilePath, ".pdf")) = True Then
                txtSaveFile5.Text = Path.GetDirectoryName(TargetFilePath) & "\" & Path.GetFileNameWithoutExtension(TargetFilePath) & "(1).pdf"
            Else
                txtSaveFile5.Text = Path.ChangeExtension(TargetFilePath, ".pdf")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Save-path browse buttons share one handler; DefaultExt makes the dialog append .pdf when the
    ''' typed name has no extension, and a cancel or empty name leaves the box as it was.
    ''' </summary>
    Private Sub btnRefSaveFile1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefSaveFile1.Click, btnRefSaveFile2.Click, btnRefSaveFile3.Click, btnRefSaveFile4.Click, btnRefSaveFile5.Click
        '[…]ボタン押下処理
        Me.SaveFile.Filter = "PDFファイル (*.pdf)|*.pdf"
        Me.SaveFile.DefaultExt = "pdf"
        If Me.SaveFile.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
        If SaveFile.FileName = "" Then Exit Sub
        If sender Is btnRefSaveFile1 Then
            txtSaveFile1.Text = SaveFile.FileName
        ElseIf sender Is btnRefSaveFile2 Then
            txtSaveFile2.Text = SaveFile.FileName
        ElseIf sender Is btnRefSaveFile3 Then
            txtSaveFile3.Text = SaveFile.FileName
        ElseIf sender Is btnRefSaveFile4 Then
            txtSaveFile4.Text = SaveFile.FileName
        ElseIf sender Is btnRefSaveFile5 Then
            txtSaveFile5.Text = SaveFile.FileName
        End If
    End Sub

    ''' <summary>
    ''' Convert handler: loads or clears the config file, starts conversion of the target file,
    ''' polls the job state until it ends, then restores the buttons and reports the outcome.
    ''' </summary>
    Private Sub btnConvert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConvert.Click
        '［変換実行］ボタン押下処理
        '処理中(ビジー状態)は、別の処理を開始しない。
        If Me.Cursor Is System.Windows.Forms.Cursors.WaitCursor Then Exit Sub
        'マウスカーソルをビジー状態にする。
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        'PDF変換実行
        btnConvert.Enabled = False
        ' The cancel button is live only while the job runs, and every early exit below disables
        ' it again.
        btnCancel1.Enabled = True
        lblStatus1.Text = ""
        ' CancelFlg is cleared so a cancel from an earlier run cannot suppress this run's result
        ' messages.
        CancelFlg = False

        Dim Stat As Integer
        Dim Remain As Integer
        Dim Err_Code As Integer
        Dim ErrMsg As String
        ' Stat starts at 0 so the polling loop runs at least once; Remain starts at -1 so no
        ' waiting count is shown until the server reports a positive one.
        Stat = 0
        Remain = -1
        Err_Code = 0
        ErrMsg = ""
        Dim Res As Integer
        Dim ConfigFile As String
        Dim SaveFilePath As String
        Dim OwnerPassword As String
        Dim UserPassword As String
        Dim ResMsg As String

        ResMsg = ""
        '設定ファイル読込
        If cbConfigFile1.Checked = True Then
            '変換設定ファイルを指定して変換する場合
            ConfigFile = txtConfigFile1.Text
            OwnerPassword = txtOwnerPassword1.Text
            UserPassword = txtUserPassword1.Text
            ' A failed load ends the handler here, undoing the busy cursor and button changes so
            ' the user can retry; no job has been started yet.
            Res = awPDF_LoadConfigFileW(SID, ConfigFile, OwnerPassword, UserPassword)
            If Res <> 0 Then
                ' エラーの場合の処理 
                Me.Cursor = System.Windows.Forms.Cursors.Default
                btnConvert.Enabled = True
                btnCancel1.Enabled = False
                MsgBox("エラーが発生しました。" & vbCrLf & vbCrLf & "ErrCode : " & Res.ToString)
                Exit Sub
            End If
        Else
            '変換設定ファイルを指定しない場合
            Res = awPDF_ClearConfigFile(SID)
            If Res <> 0 Then
                ' エラーの場合の処理 
                Me.Cursor = System.Windows.Forms.Cursors.Default
                btnConvert.Enabled = True
                btnCancel1.Enabled = False
                MsgBox("エラーが発生しました。" & vbCrLf & vbCrLf & "ErrCode : " & Res.ToString)
                Exit Sub
            End If
        End If

        'PDF変換実行
        Dim TargetFilePath As String
        TargetFilePath = txtTargetFile1.Text
        SaveFilePath = txtSaveFile1.Text
        ' The overwrite check box is passed straight through as the job's overwrite flag; a
        ' non-zero return skips polling entirely and becomes the error text.
        Res = awPDF_ConvertToPDFW(SID, TargetFilePath, SaveFilePath, cbOverWrite1.Checked)
        If Res = 0 Then
            ' States 7, 8 and 10 end the loop; 8 turns Err_Code and ErrMsg into error text, while
            ' 7 and 10 leave ResMsg empty. Any other state only updates the label before the next
            ' poll.
            While (Stat <> 7) And (Stat <> 8) And (Stat <> 10)
                ' A non-zero return other than 8037 stops polling with that code as the error;
                ' 8037 stops it with no text, which the wrap-up below handles on its own.
                Res = awPDF_CheckStatusW(SID, Stat, Remain, Err_Code, ErrMsg)
                If Res = 0 Then
                    If Stat = 0 Then
                        lblStatus1.Text = "初期化済み"               '0
                    ElseIf Stat = 1 Then
                        lblStatus1.Text = "送信待ち"                 '1
                    ElseIf Stat = 2 Then
                        lblStatus1.Text = "送信中. . ."             '2
                    ElseIf Stat = 3 Then
                        ' Remain is shown only when above 0, so the initial -1 or a reported 0
                        ' gives the plain waiting label.
                        If Remain > 0 Then                          '3
                            lblStatus1.Text = "変換待ち（" & Remain.ToString & "件）"
                        Else
                            lblStatus1.Text = "変換待ち"
                        End If
                    ElseIf Stat = 4 Then
                        lblStatus1.Text = "変換中. . ."             '4
                    ElseIf Stat = 5 Then
                        lblStatus1.Text = "変換完了"                 '5
                    ElseIf Stat = 6 Then
                        lblStatus1.Text = "受信中. . ."             '6
                    ElseIf Stat = 7 Then
                        lblStatus1.Text = "完了"                     '7
                    ElseIf Stat = 8 Then
                        ' State 8 sets only ResMsg, not the label, so the label keeps the previous
                        ' state's text until the wrap-up clears it.
                        ResMsg = "ErrCode : " & Err_Code.ToString & vbCrLf
                        ResMsg = ResMsg & ErrMsg.ToString
                    ElseIf Stat = 9 Then
                        lblStatus1.Text = "キャンセル中．．．"       'VB.NET 2010
                    ElseIf Stat = 10 Then
                        lblStatus1.Text = "キャンセル済"               'VB.NET 2010
                    End If
                    ' DoEvents lets the form repaint the label and handle clicks, including the
                    ' cancel button, between polls. It is also why the wait-cursor check at the
                    ' top matters, since another action button could otherwise start a second job
                    ' inside this loop.
                    Application.DoEvents()
                ElseIf Res = 8037 Then
                    Exit While
                Else
                    ResMsg = "ErrCode : " & Res.ToString & vbCrLf
                    Exit While
                End If
            End While
        Else
            ' When the job never starts, Stat stays 0 and ResMsg holds the start call's code, so
            ' the wrap-up shows an error.
            ResMsg = "ErrCode : " & Res.ToString & vbCrLf
        End If

        '１．マウスカーソルを戻す。
        Me.Cursor = System.Windows.Forms.Cursors.Default
        ' If CancelFlg was set while DoEvents ran, no message is shown here and only the convert
        ' button is enabled again; the cancel handler shows the result.
        If CancelFlg = False Then
            ' With Res = 8037 the action and cancel buttons both stay disabled and no message
            ' appears. Res keeps the value of the last call, so an 8037 returned by the start call
            ' itself also lands here even though ResMsg was filled.
            If Res = 8037 Then
                btnConvert.Enabled = False
                btnCancel1.Enabled = False
                lblStatus1.Text = ""
            Else
                If ResMsg <> "" Then
                    MsgBox("エラーが発生しました。" & vbCrLf & vbCrLf & ResMsg)
                Else
                    ' A loop that ended on state 10 shows neither an error nor a completion
                    ' message.
                    If Stat <> 10 Then
                        MsgBox("PDF変換が完了しました。")
                    End If
                End If
                ' After any outcome except 8037 the action button returns, cancel is disabled and
                ' the label is cleared, ready for the next run.
                btnConvert.Enabled = True
                btnCancel1.Enabled = False
                lblStatus1.Text = ""
            End If
        Else
            btnConvert.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Combine handler follows the convert handler's steps, with an extra stage between config and
    ''' execute: the server's file list is cleared, then each non-empty target box is added in slot
    ''' order 1, 2, 3.
    ''' </summary>
    Private Sub btnCombine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCombine.Click
        '［ファイル結合］ボタン押下処理
        '処理中(ビジー状態)は、別の処理を開始しない。
        If Me.Cursor Is System.Windows.Forms.Cursors.WaitCursor Then Exit Sub
        'マウスカーソルをビジー状態にする。
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        'PDFファイル結合実行
        btnCombine.Enabled = False
        btnCancel2.Enabled = True
        lblStatus2.Text = ""
        ' As in convert, CancelFlg is cleared so a leftover value cannot suppress this run's
        ' messages.
        CancelFlg = False

        Dim Stat As Integer
        Dim Remain As Integer
        Dim Err_Code As Integer
        Dim ErrMsg As String
        Stat = 0
        Remain = -1
        Err_Code = 0
        ErrMsg = ""
        Dim Res As Integer
        Dim ConfigFile As String
        Dim SaveFilePath As String
        Dim OwnerPassword As String
        Dim UserPassword As String
        Dim ResMsg As String

        ResMsg = ""
        '設定ファイル読込
        If cbConfigFile2.Checked = True Then
            '変換設定ファイルを指定して変換する場合
            ConfigFile = txtConfigFile2.Text
            OwnerPassword = txtOwnerPassword2.Text
            UserPassword = txtUserPassword2.Text
            Res = awPDF_LoadConfigFileW(SID, ConfigFile, OwnerPassword, UserPassword)
            If Res <> 0 Then
                ' エラーの場合の処理 
                Me.Cursor = System.Windows.Forms.Cursors.Default
                btnCombine.Enabled = True
                btnCancel2.Enabled = False
                MsgBox("エラーが発生しました。" & vbCrLf & vbCrLf & "ErrCode : " & Res.ToString)
                Exit Sub
            End If
        Else
            '変換設定ファイルを指定しない場合
            Res = awPDF_ClearConfigFile(SID)
            If Res <> 0 Then
                ' エラーの場合の処理 
                Me.Cursor = System.Windows.Forms.Cursors.Default
                btnCombine.Enabled = True
                btnCancel2.Enabled = False
                MsgBox("エラーが発生しました。" & vbCrLf & vbCrLf & "ErrCode : " & Res.ToString)
                Exit Sub
            End If
        End If

        'ファイル結合クリア実行
        Res = awPDF.awPDF_CombineClearFiles(SID)
        If Res <> 0 Then
            ' エラーの場合の処理 
            Me.Cursor = System.Windows.Forms.Cursors.Default
            btnCombine.Enabled = True
            btnCancel2.Enabled = False
            MsgBox("エラーが発生しました。" & Res.ToString)
            Exit Sub
        End If

        ' 対象ファイル設定
        Dim TargetFilePath As String
        ''''  対象ファイル1'''
        If txtTargetFile2_1.Text <> "" Then
            '対象ファイルが設定されている場合
            TargetFilePath = txtTargetFile2_1.Text
            ' An add failure aborts the whole combine with the same cleanup as a config failure;
            ' slots added before it are not removed here.
            Res = awPDF_CombineAddFileW(SID, TargetFilePath)
            If Res <> 0 Then
                ' エラーの場合の処理 
                Me.Cursor = System.Windows.Forms.Cursors.Default
                btnCombine.Enabled = True
                btnCancel2.Enabled = False
                MsgBox("エラーが発生しました。" & Res.ToString)
                Exit Sub
            End If
            TargetFilePath = ""
        End If

        ''''  対象ファイル2'''
        If txtTargetFile2_2.Text <> "" Then
            '対象ファイルが設定されている場合
            TargetFilePath = txtTargetFile2_2.Text
            Res = awPDF_CombineAddFileW(SID, TargetFilePath)
            If Res <> 0 Then
                ' エラーの場合の処理 
                Me.Cursor = System.Windows.Forms.Cursors.Default
                btnCombine.Enabled = True
                btnCancel2.Enabled = False
                MsgBox("エラーが発生しました。" & Res.ToString)
                Exit Sub
            End If
            TargetFilePath = ""
        End If

        ''''  対象ファイル3'''
        If txtTargetFile2_3.Text <> "" Then
            '対象ファイルが設定されている場合
            TargetFilePath = txtTargetFile2_3.Text
            Res = awPDF_CombineAddFileW(SID, TargetFilePath)
            If Res <> 0 Then
                ' エラーの場合の処理 
                Me.Cursor = System.Windows.Forms.Cursors.Default
                btnCombine.Enabled = True
                btnCancel2.Enabled = False
                MsgBox("エラーが発生しました。" & Res.ToString)
                Exit Sub
            End If
            TargetFilePath = ""
        End If

        'PDFファイル結合実行
        SaveFilePath = txtSaveFile2.Text
        ' The save path comes from the shared combine save box, proposed by the target slot
        ' browsed last unless typed by hand.
        Res = awPDF_CombineExecuteW(SID, SaveFilePath, cbOverWrite2.Checked)
        If Res = 0 Then
            ' Polling matches the convert handler but reports through lblStatus2.
            While (Stat <> 7) And (Stat <> 8) And (Stat <> 10)
                Res = awPDF_CheckStatusW(SID, Stat, Remain, Err_Code, ErrMsg)
                If Res = 0 Then
                    If Stat = 0 Then
                        lblStatus2.Text = "初期化済み"               '0
                    ElseIf Stat = 1 Then
                        lblStatus2.Text = "送信待ち"                 '1
                    ElseIf Stat = 2 Then
                        lblStatus2.Text = "送信中. . ."             '2
                    ElseIf Stat = 3 Then
                        If Remain > 0 Then                          '3
                            lblStatus2.Text = "変換待ち（" & Remain.ToString & "件）"
                        Else
                            lblStatus2.Text = "変換待ち"
                        End If
                    ElseIf Stat = 4 Then
                        lblStatus2.Text = "変換中. . ."             '4
                    ElseIf Stat = 5 Then
                        lblStatus2.Text = "変換完了"                 '5
                    ElseIf Stat = 6 Then
                        lblStatus2.Text = "受信中. . ."             '6
                    ElseIf Stat = 7 Then
                        lblStatus2.Text = "完了"                     '7
                    ElseIf Stat = 8 Then
                        ResMsg = "ErrCode : " & Err_Code.ToString & vbCrLf
                        ResMsg = ResMsg & ErrMsg.ToString
                    ElseIf Stat = 9 Then
                        lblStatus2.Text = "キャンセル中．．．"       'VB.NET 2010
                    ElseIf Stat = 10 Then
                        lblStatus2.Text = "キャンセル済"               'VB.NET 2010
                    End If
                    Application.DoEvents()
                ElseIf Res = 8037 Then
                    Exit While
                Else
                    ResMsg = "ErrCode : " & Res.ToString & vbCrLf
                    Exit While
                End If
            End While
        Else
            ResMsg = "ErrCode : " & Res.ToString & vbCrLf
        End If

        '１．マウスカーソルを戻す。
        Me.Cursor = System.Windows.Forms.Cursors.Default
        ' Wrap-up as in convert: 8037 leaves btnCombine and btnCancel2 disabled, a set CancelFlg
        ' re-enables only btnCombine, and otherwise the result is shown and the buttons reset.
        If CancelFlg = False Then
            If Res = 8037 Then
                btnCombine.Enabled = False
                btnCancel2.Enabled = False
                lblStatus2.Text = ""
            Else
                If ResMsg <> "" Then
                    MsgBox("エラーが発生しました。" & vbCrLf & vbCrLf & ResMsg)
                Else
                    If Stat <> 10 Then
                        MsgBox("ファイル結合が完了しました。")
                    End If
                End If
                btnCombine.Enabled = True
                btnCancel2.Enabled = False
                lblStatus2.Text = ""
            End If
        Else
            btnCombine.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Rotate handler: a single server call rotates the given page range of the target PDF,
    ''' followed by the same polling and wrap-up as the other actions.
    ''' </summary>
    Private Sub btnRotate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRotate.Click
        '［ページ回転］ボタン押下処理
        '処理中(ビジー状態)は、別の処理を開始しない。
        If Me.Cursor Is System.Windows.Forms.Cursors.WaitCursor Then Exit Sub
        'マウスカーソルをビジー状態にする。
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        ' The action button is disabled at once, and CancelFlg is cleared below just as in convert
        ' and combine.
        btnRotate.Enabled = False
        btnCancel3.Enabled = True
        lblStatus3.Text = ""
        CancelFlg = False

        Dim Stat As Integer
        Dim Remain As Integer
        Dim Err_Code As Integer
        Dim ErrMsg As String
        Stat = 0
        Remain = -1
        Err_Code = 0
        ErrMsg = ""
        Dim Res As Integer
        Dim ResMsg As String
        ResMsg = ""

        Dim Angle As Integer
        ' The three radio buttons map to 270, 180 and 90 degrees; with none checked Angle keeps
        ' its default of 0 and that is what gets sent.
        If rbRotateAngle1.Checked Then
            Angle = 270
        ElseIf rbRotateAngle2.Checked Then
            Angle = 180
        ElseIf rbRotateAngle3.Checked Then
            Angle = 90
        End If

        'PDFページ回転実行
        Dim TargetFilePath As String
        Dim SaveFilePath As String
        Dim PageRange As String
        TargetFilePath = txtTargetFile3.Text
        SaveFilePath = txtSaveFile3.Text
        ' The page range text is passed exactly as typed, with no check in this handler.
        PageRange = txtPageRange3.Text
        ' VB.NET2010ではボタン押下時のPWがセットされなくなったので、テキストボックス設定に変更
        Dim RotatePassword As String
        RotatePassword = txtRotatePassword.Text
        ' Besides the paths, overwrite flag, range and angle, the call takes the password from its
        ' text box and the remove-security check box as a flag.
        Res = awPDF_RotatePagesW(SID, TargetFilePath, SaveFilePath, cbOverWrite3.Checked, PageRange, Angle, RotatePassword, cbRemoveSecurity3.Checked)
        If Res = 0 Then
            ' Polling matches the other handlers, reporting through lblStatus3.
            While (Stat <> 7) And (Stat <> 8) And (Stat <> 10)
                Res = awPDF_CheckStatusW(SID, Stat, Remain, Err_Code, ErrMsg)
                If Res = 0 Then
                    If Stat = 0 Then
                        lblStatus3.Text = "初期化済み"               '0
                    ElseIf Stat = 1 Then
                        lblStatus3.Text = "送信待ち"                 '1
                    ElseIf Stat = 2 Then
                        lblStatus3.Text = "送信中. . ."             '2
                    ElseIf Stat = 3 Then
                        If Remain > 0 Then                          '3
                            lblStatus3.Text = "変換待ち（" & Remain.ToString & "件）"
                        Else
                            lblStatus3.Text = "変換待ち"
                        End If
                    ElseIf Stat = 4 Then
                        lblStatus3.Text = "変換中. . ."             '4
                    ElseIf Stat = 5 Then
                        lblStatus3.Text = "変換完了"                 '5
                    ElseIf Stat = 6 Then
                        lblStatus3.Text = "受信中. . ."             '6
                    ElseIf Stat = 7 Then
                        lblStatus3.Text = "完了"                     '7
                    ElseIf Stat = 8 Then
                        ResMsg = "ErrCode : " & Err_Code.ToString & vbCrLf
                        ResMsg = ResMsg & ErrMsg.ToString
                    ElseIf Stat = 9 Then
                        lblStatus3.Text = "キャンセル中．．．"       'VB.NET 2010
                    ElseIf Stat = 10 Then
                        lblStatus3.Text = "キャンセル済"               'VB.NET 2010
                    End If
                    Application.DoEvents()
                ElseIf Res = 8037 Then
                    Exit While
                Else
                    ResMsg = "ErrCode : " & Res.ToString & vbCrLf
                    Exit While
                End If
            End While
        Else
            ResMsg = "ErrCode : " & Res.ToString & vbCrLf
        End If

        '１．マウスカーソルを戻す。
        Me.Cursor = System.Windows.Forms.Cursors.Default
        ' Wrap-up as in the convert handler, using btnRotate and btnCancel3; only the success
        ' message text differs.
        If CancelFlg = False Then
            If Res = 8037 Then
                btnRotate.Enabled = False
                btnCancel3.Enabled = False
                lblStatus3.Text = ""
            Else
                If ResMsg <> "" Then
                    MsgBox("エラーが発生しました。" & vbCrLf & vbCrLf & ResMsg)
                Else
                    If Stat <> 10 Then
                        MsgBox("ページ回転が完了しました。")
                    End If
                End If
                btnRotate.Enabled = True
                btnCancel3.Enabled = False
                lblStatus3.Text = ""
            End If
        Else
            btnRotate.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Delete handler mirrors the rotate handler without an angle: it sends target, save path,
    ''' overwrite flag, page range, password and remove-security flag, then polls.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        '［ページ削除］ボタン押下処理
        '処理中(ビジー状態)は、別の処理を開始しない。
        If Me.Cursor Is System.Windows.Forms.Cursors.WaitCursor Then Exit Sub
        'マウスカーソルをビジー状態にする。
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        btnDelete.Enabled = False
        btnCancel4.Enabled = True
        lblStatus4.Text = ""
        ' Cleared here for the same reason as in the other actions.
        CancelFlg = False

        Dim Stat As Integer
        Dim Remain As Integer
        Dim Err_Code As Integer
        Dim ErrMsg As String
        Stat = 0
        Remain = -1
        Err_Code = 0
        ErrMsg = ""
        Dim Res As Integer
        Dim ResMsg As String
        ResMsg = ""

        'PDFページ削除実行
        Dim TargetFilePath As String
        Dim SaveFilePath As String
        Dim PageRange As String
        TargetFilePath = txtTargetFile4.Text
        SaveFilePath = txtSaveFile4.Text
        ' As with rotate, the range text goes to the server unchecked.
        PageRange = txtPageRange4.Text
        ' VB.NET2010ではボタン押下時のPWがセットされなくなったので、テキストボックス設定に変更
        Dim DeletePassword As String
        DeletePassword = txtDeletePassword.Text
        Res = awPDF_DeletePagesW(SID, TargetFilePath, SaveFilePath, cbOverWrite4.Checked, PageRange, DeletePassword, cbRemoveSecurity4.Checked)
        If Res = 0 Then
            ' Same polling loop as the other actions, reporting through lblStatus4.
            While (Stat <> 7) And (Stat <> 8) And (Stat <> 10)
                Res = awPDF_CheckStatusW(SID, Stat, Remain, Err_Code, ErrMsg)
                If Res = 0 Then
                    If Stat = 0 Then
                        lblStatus4.Text = "初期化済み"               '0
                    ElseIf Stat = 1 Then
                        lblStatus4.Text = "送信待ち"                 '1
                    ElseIf Stat = 2 Then
                        lblStatus4.Text = "送信中. . ."             '2
                    ElseIf Stat = 3 Then
                        If Remain > 0 Then                          '3
                            lblStatus4.Text = "変換待ち（" & Remain.ToString & "件）"
                        Else
                            lblStatus4.Text = "変換待ち"
                        End If
                    ElseIf Stat = 4 Then
                        lblStatus4.Text = "変換中. . ."             '4
                    ElseIf Stat = 5 Then
                        lblStatus4.Text = "変換完了"                 '5
                    ElseIf Stat = 6 Then
                        lblStatus4.Text = "受信中. . ."             '6
                    ElseIf Stat = 7 Then
                        lblStatus4.Text = "完了"                     '7
                    ElseIf Stat = 8 Then
                        ResMsg = "ErrCode : " & Err_Code.ToString & vbCrLf
                        ResMsg = ResMsg & ErrMsg.ToString
                    ElseIf Stat = 9 Then
                        lblStatus4.Text = "キャンセル中．．．"       'VB.NET 2010
                    ElseIf Stat = 10 Then
                        lblStatus4.Text = "キャンセル済"               'VB.NET 2010
                    End If
                    Application.DoEvents()
                ElseIf Res = 8037 Then
                    Exit While
                Else
                    ResMsg = "ErrCode : " & Res.ToString & vbCrLf
                    Exit While
                End If
            End While
        Else
            ResMsg = "ErrCode : " & Res.ToString & vbCrLf
        End If

        '１．マウスカーソルを戻す。
        Me.Cursor = System.Windows.Forms.Cursors.Default
        ' Wrap-up as in the other handlers, using btnDelete and btnCancel4; only the success
        ' message text differs.
        If CancelFlg = False Then
            If Res = 8037 Then
                btnDelete.Enabled = False
                btnCancel4.Enabled = False
                lblStatus4.Text = ""
            Else
                If ResMsg <> "" Then
                    MsgBox("エラーが発生しました。" & vbCrLf & vbCrLf & ResMsg)
                Else
                    If Stat <> 10 Then
                        MsgBox("ページ削除が完了しました。")
                    End If
                End If
                btnDelete.Enabled = True
                btnCancel4.Enabled = False
                lblStatus4.Text = ""
            End If
        Else
            btnDelete.Enabled = True
        End If
    End Sub

End Class
