' Drives a Windows Forms client for a PDF engine that is reached by host name and port through the
' awPDF library. The library is set up when the form loads and released when it closes, and the
' connect button opens a session whose id, kept in SID, is passed to every later library call. The
' three run handlers start a PDF conversion, a file combine or a page rotation on that session.
' Each of them applies or clears a configuration, starts the job, then polls awPDF_CheckStatus in
' a loop that updates its tab's status label and pumps window messages until the job ends. The
' wait cursor and the CancelFlg field are shared state: the cursor marks a running job, and
' CancelFlg decides whether a handler ends without any message.
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    '-----------------------------------------------------------------------
    '　フォームの読み込み時(Form_Load)
    '-----------------------------------------------------------------------
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'ステータス表示用ラベルを初期化します
        lblStatus1.Text = ""
        lblStatus2.Text = ""
        lblStatus3.Text = ""
        lblStatus4.Text = ""
        lblStatus5.Text = ""

        'AccelerPDF Server Easy Editionライブラリを初期化します
        Dim ret As Integer
        ' Library setup must succeed before any other awPDF call on this form; Form1_Closed
        ' releases the library with awPDF_DisposeLibrary.
        ret = awPDF.awPDF_InitializeLibrary()

        ' On failure only the error code is shown, and the form still opens. Nothing else is
        ' changed and the engine information is not fetched.
        If ret <> awConst.AWPDF_SUCCESS Then

            'エラーが発生した時は、エラーコードを表示して処理を終了します
            MsgBox("エラーが発生しました。" & vbCrLf & "ErrCode : " & ret.ToString())

        Else

            '初期化に成功した場合、PDF変換エンジンの情報を取得(未接続)
            Call GetServerLibraryInfo(0, 0)

        End If

    End Sub


    '-----------------------------------------------------------------------
    '　フォームのクローズ時(Form_Closed)
    '-----------------------------------------------------------------------
    Private Sub Form1_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Closed

        'AccelerPDF Server Easy Editionライブラリを解放します
        Dim ret As Integer
        ' Releases what Form1_Load set up. A non-success code is only reported, because the form
        ' is already closing.
        ret = awPDF.awPDF_DisposeLibrary()

        If ret <> awConst.AWPDF_SUCCESS Then

            'エラーが発生した時は、エラーコードを表示して処理を終了します
            MsgBox("エラーが発生しました。" & vbCrLf & vbCrLf & "ErrCode : " & ret.ToString())

        End If

    End Sub


    '-----------------------------------------------------------------------
    '　接続ボタンクリック時(btnConnect_Click)
    '-----------------------------------------------------------------------
    Private Sub btnConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles btnConnect.Click

        'PDF変換エンジンを利用するコネクションIDを初期化する
        SID = -1

        'PDF変換エンジン接続時に使用するパラメータ
        Dim sName As String         '接続ホスト名(IPアドレス)
        Dim nPort As Integer        'ポート番号
        sName = txtHost.Text        ' 接続ホスト名(IPアドレス)
        If txtPortNo.Text = "" Then
            ' An empty port box passes 0, the Integer value of Nothing. Text that is not a whole
            ' number in Integer range passes 0 too, and the connect call answers it with an error.
            nPort = Nothing
        Else
            ' A valid entry such as 8080 is passed on as it is; no port range check is made here.
            Integer.TryParse(txtPortNo.Text, nPort)    ' ポート番号
        End If

        'PDF変換エンジンへの接続
        Dim ret As Integer
        ' SID is reset to -1 just before this call. After a successful connect, every convert,
        ' combine, rotate and status call on this form passes SID.
        ret = awPDF.awPDF_ConnectServer(sName, nPort, SID)

        ' On failure every control keeps its disconnected state, so the user can correct the host
        ' or port and click connect again.
        If ret <> awConst.AWPDF_SUCCESS Then

            'エラーが発生した時は、エラーコードを表示して処理を終了します
            MsgBox("エラーが発生しました。" & vbCrLf & vbCrLf & "ErrCode : " & ret.ToString())

        Else

            '接続に成功した場合、コントロールを切替
            txtHost.Enabled = False
            ' Host and port are locked while connected so the text shown always matches the open
            ' session. Each run button is enabled and its stale status text is cleared.
            txtHost.BackColor = System.Drawing.SystemColors.Control
            txtPortNo.Enabled = False
            txtPortNo.BackColor = System.Drawing.SystemColors.Control

            btnConnect.Enabled = False
            btnDisconnect.Enabled = True

            btnConvert.Enabled = True           ' PDF変換ボタン使用可
            lblStatus1.Text = ""

            btnCombine.Enabled = True           ' ファイル結合ボタン使用可
            lblStatus2.Text = ""

            btnRotate.Enabled = True            ' ページ回転ボタン使用可
            lblStatus3.Text = ""

            btnDelete.Enabled = True                ' ページ削除ボタン使用可
            lblStatus4.Text = ""

            btnRemoveSecurity.Enabled = True        ' セキュリティ設定解除ボタン使用可
            lblStatus5.Text = ""

            btnGetServerSetting.Enabled = True  ' PDF変換エンジンの情報取得ボタン使用可

            '接続に成功した場合、PDF変換エンジンの情報を取得(接続中)
            Call GetServerLibraryInfo(1, SID)

        End If

    End Sub

    '-----------------------------------------------------------------------
    '　切断ボタンクリック時(btnDisconnect_Click)
    '-----------------------------------------------------------------------
    Private Sub btnDisconnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles btnDisconnect.Click

        'PDF変換エンジンの切断
        Dim ret As Integer
        ' Closes the session held in SID. SID itself is not reset here; the next connect click
        ' resets it.
        ret = awPDF.awPDF_DisconnectServer(SID)

        ' If the disconnect fails, the form stays in its connected state, so the run buttons
        ' remain usable on the same SID.
        If ret <> awConst.AWPDF_SUCCESS Then

            'エラーが発生した時は、エラーコードを表示して処理を終了します
            MsgBox("エラーが発生しました。" & vbCrLf & vbCrLf & "ErrCode : " & ret.ToString())

        Else

            'コントロールを切替
            txtHost.Enabled = True
            ' Mirrors the connect branch: host and port become editable again, and every run
            ' button and the engine-info button are disabled until the next connect.
            txtHost.BackColor = System.Drawing.SystemColors.Window
            txtPortNo.Enabled = True
            txtPortNo.BackColor = System.Drawing.SystemColors.Window

            btnConnect.Enabled = True
            btnDisconnect.Enabled = False

            btnConvert.Enabled = False          ' PDF変換ボタン使用不可
            lblStatus1.Text = ""

            btnCombine.Enabled = False          ' ファイル結合ボタン使用不可
            lblStatus2.Text = ""

            btnRotate.Enabled = False           ' ページ回転ボタン使用不可
            lblStatus3.Text = ""

            btnDelete.Enabled = False               ' ページ削除ボタン使用不可
            lblStatus4.Text = ""

            btnRemoveSecurity.Enabled = False       ' セキュリティ設定解除ボタン使用不可
            lblStatus5.Text = ""

            btnGetServerSetting.Enabled = False  ' PDF変換エンジンの情報取得ボタン使用不可

            '切断した後、PDF変換エンジンの情報を取得(未接続)
            Call GetServerLibraryInfo(0, 0)

        End If

    End Sub

    '-----------------------------------------------------------------------
    '　設定ファイル使用チェックボックスクリック時(cbConfigFile1_Click, cbConfigFile2_Click)
    '-----------------------------------------------------------------------
    Private Sub cbConfigFile1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles cbConfigFile1.Click, cbConfigFile2.Click

        ' One handler serves both check boxes; sender picks the tab, and each branch changes only
        ' that tab's controls.
        If sender Is cbConfigFile1 Then
            'PDF変換設定ファイルチェックボックスがオンの場合
            If cbConfigFile1.Checked = True Then
                'テキストボックスのバックカラーをデフォルト色
                txtConfigFile1.BackColor = System.Drawing.SystemColors.Window
                '使用可の場合
                txtConfigFile1.Enabled = True
                btnRefConfig1.Enabled = True

                'オーナーパスワードユーザーパスワードの設定
                txtOwnerPassword1.BackColor = System.Drawing.SystemColors.Window
                ' The owner and user password boxes follow the config check box because both
                ' passwords are passed only to awPDF_LoadConfigFile, which runs only when the box
                ' is checked.
                txtOwnerPassword1.Enabled = True
                txtUserPassword1.BackColor = System.Drawing.SystemColors.Window
                txtUserPassword1.Enabled = True
            Else
                'グレーアウト
                txtConfigFile1.BackColor = System.Drawing.SystemColors.Control
                txtConfigFile1.Enabled = False
                btnRefConfig1.Enabled = False

                'オーナーパスワードユーザーパスワードの設定
                txtOwnerPassword1.BackColor = System.Drawing.SystemColors.Control
                txtOwnerPassword1.Enabled = False
                txtUserPassword1.BackColor = System.Drawing.SystemColors.Control
                txtUserPassword1.Enabled = False
            End If
        ElseIf sender Is cbConfigFile2 Then
            'ファイル結合設定ファイルチェックボックスがオンの場合
            If cbConfigFile2.Checked = True Then
                '使用可の場合
                txtConfigFile2.BackColor = System.Drawing.SystemColors.Window
                txtConfigFile2.Enabled = True
                btnRefConfig2.Enabled = True

                'オーナーパスワードユーザーパスワードの設定
                txtOwnerPassword2.BackColor = System.Drawing.SystemColors.Window
                txtOwnerPassword2.Enabled = True
                txtUserPassword2.BackColor = System.Drawing.SystemColors.Window
                txtUserPassword2.Enabled = True
            Else
                'グレーアウト
                txtConfigFile2.BackColor = System.Drawing.SystemColors.Control
                txtConfigFile2.Enabled = False
                btnRefConfig2.Enabled = False

                'オーナーパスワードユーザーパスワードの設定
                txtOwnerPassword2.BackColor = System.Drawing.SystemColors.Control
                txtOwnerPassword2.Enabled = False
                txtUserPassword2.BackColor = System.Drawing.SystemColors.Control
                txtUserPassword2.Enabled = False
            End If
        End If

    End Sub

    '-----------------------------------------------------------------------
    '　参照ボタンクリック時(btnRef1Click,btnRefConfig_Click)
    '-----------------------------------------------------------------------
    Private Sub btnRefTarget1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles btnRefTarget1.Click, btnRefConfig1.Click, btnRefTarget2_1.Click, btnRefConfig2.Click, _
        btnRefTarget2_2.Click, btnRefTarget2_3.Click, btnRefTarget3.Click, btnRefTarget4.Click, _
        btnRefTarget5.Click

        'ダイアログボックスのフィルタ設定
        If sender Is btnRefConfig1 Or sender Is btnRefConfig2 Then
            ' OpenFile is one dialog shared by every browse button, so its filter is set again on
            ' each click; otherwise it would keep the filter from the previous button.
            OpenFile.Filter = _
                "変換設定ファイル (*.pcf)|*.pcf|すべてのファイル (*.*)|*.*"
        ElseIf sender Is btnRefTarget3 Or sender Is btnRefTarget4 Or sender Is btnRefTarget5 Then
            OpenFile.Filter = _
                "PDFファイル (*.pdf)|*.pdf"
        Else
            OpenFile.Filter = _
                "すべてのファイル (*.*)|*.*"
        End If

        'ダイアログボックスを表示(キャンセルの場合は処理を終了します)
        If OpenFile.ShowDialog() <> DialogResult.OK Then
            ' A cancelled dialog leaves all text boxes unchanged.
            Exit Sub
        End If

        Dim sResult As String
        sResult = OpenFile.FileName

        ' An empty file name is treated the same as a cancel.
        If sResult = "" Then
            Exit Sub
        End If

        Dim sSaveFile As String
        If sender Is btnRefTarget1 Then
            'PDF変換元ファイル選択ダイアログの場合
            'テキストボックスセットとデフォルトの出力ファイル名を設定
            txtTargetFile1.Text = sResult
            ' Example: picking C:\docs\report.docx tests C:\docs\report.pdf. If that file exists,
            ' the proposed output is C:\docs\report(1).pdf; otherwise it is C:\docs\report.pdf.
            ' Only the plain .pdf name is tested, so the (1) name is proposed even when it exists.
            sSaveFile = txtTargetFile1.Text
            '変換ファイル名から拡張子を仮に.pdfであると仮定してPDFファイルの存在を確認。
            '.pdfが存在していたら(1).pdfに。なければ.pdf
            If File.Exists(Path.ChangeExtension(sSaveFile, ".pdf")) = True Then
                txtSaveFile1.Text = Path.GetDirectoryName(sSaveFile) + _
                    "\" + Path.GetFileNameWithoutExtension(sSaveFile) + "(1)" + ".pdf"
            Else
                txtSaveFile1.Text = Path.ChangeExtension(sSaveFile, ".pdf")
            End If
        ElseIf sender Is btnRefConfig1 Then
            'PDF変換設定ファイル選択ダイアログの場合
            txtConfigFile1.Text = sResult
        ElseIf sender Is btnRefTarget2_1 Then
            'ビルダーファイル１行目選択ダイアログの場合
            'テキストボックスに表示
            txtTargetFile2_1.Text = sResult
            ' The three combine rows all write the single output box txtSaveFile2, so the row
            ' picked last decides the proposed output name.
            sSaveFile = txtTargetFile2_1.Text
            '変換ファイル名から拡張子を仮に.pdfであると仮定してPDFファイルの存在を確認。
            '.pdfが存在していたら(1).pdfに。なければ.pdf
            If File.Exists(Path.ChangeExtension(sSaveFile, ".pdf")) = True Then
                txtSaveFile2.Text = Path.GetDirectoryName(sSaveFile) + _
                    "\" + Path.GetFileNameWithoutExtension(sSaveFile) + "(1)" + ".pdf"
            Else
                txtSaveFile2.Text = Path.ChangeExtension(sSaveFile, ".pdf")
            End If
        ElseIf sender Is btnRefTarget2_2 Then
            'ビルダーファイル２行目選択ダイアログの場合
            'テキストボックスに表示
            txtTargetFile2_2.Text = sResult
            sSaveFile = txtTargetFile2_2.Text
            '変換ファイル名から拡張子を仮に.pdfであると仮定してPDFファイルの存在を確認。
            '.pdfが存在していたら(1).pdfに。なければ.pdf
            If File.Exists(Path.ChangeExtension(sSaveFile, ".pdf")) = True Then
                txtSaveFile2.Text = Path.GetDirectoryName(sSaveFile) + _
                    "\" + Path.GetFileNameWithoutExtension(sSaveFile) + "(1)" + ".pdf"
            Else
                txtSaveFile2.Text = Path.ChangeExtension(sSaveFile, ".pdf")
            End If
        ElseIf sender Is btnRefTarget2_3 Then
            'ビルダーファイル３行目選択ダイアログの場合
            'テキストボックスに表示
            txtTargetFile2_3.Text = sResult
            sSaveFile = txtTargetFile2_3.Text
            '変換ファイル名から拡張子を仮に.pdfであると仮定してPDFファイルの存在を確認。
            '.pdfが存在していたら(1).pdfに。なければ.pdf
            If File.Exists(Path.ChangeExtension(sSaveFile, ".pdf")) = True Then
                txtSaveFile2.Text = Path.GetDirectoryName(sSaveFile) + _
                    "\" + Path.GetFileNameWithoutExtension(sSaveFile) + "(1)" + ".pdf"
            Else
                txtSaveFile2.Text = Path.ChangeExtension(sSaveFile, ".pdf")
            End If
        ElseIf sender Is btnRefConfig2 Then
            'ファイル結合設定ファイル選択ダイアログの場合
            txtConfigFile2.Text = sResult
        ElseIf sender Is btnRefTarget3 Then
            'ページ回転ファイル選択ダイアログの場合
            'テキストボックスセットとデフォルトの出力ファイル名を設定
            txtTargetFile3.Text = sResult
            ' The rotate, delete and security tabs accept only .pdf sources, so ChangeExtension
            ' returns the source path itself, which exists. Picking C:\in\a.pdf therefore always
            ' proposes C:\in\a(1).pdf, and the source is never proposed as the output.
            sSaveFile = txtTargetFile3.Text
            '変換ファイル名から拡張子を仮に.pdfであると仮定してPDFファイルの存在を確認。
            '.pdfが存在していたら(1).pdfに。なければ.pdf
            If File.Exists(Path.ChangeExtension(sSaveFile, ".pdf")) = True Then
                txtSaveFile3.Text = Path.GetDirectoryName(sSaveFile) + _
                    "\" + Path.GetFileNameWithoutExtension(sSaveFile) + "(1)" + ".pdf"
            Else
                txtSaveFile3.Text = Path.ChangeExtension(sSaveFile, ".pdf")
            End If
        ElseIf sender Is btnRefTarget4 Then
            'ページ削除ファイル選択ダイアログの場合
            'テキストボックスセットとデフォルトの出力ファイル名を設定
            txtTargetFile4.Text = sResult
            sSaveFile = txtTargetFile4.Text
            '変換ファイル名から拡張子を仮に.pdfであると仮定してPDFファイルの存在を確認。
            '.pdfが存在していたら(1).pdfに。なければ.pdf
            If File.Exists(Path.ChangeExtension(sSaveFile, ".pdf")) = True Then
                txtSaveFile4.Text = Path.GetDirectoryName(sSaveFile) + _
                    "\" + Path.GetFileNameWithoutExtension(sSaveFile) + "(1)" + ".pdf"
            Else
                txtSaveFile4.Text = Path.ChangeExtension(sSaveFile, ".pdf")
            End If
        ElseIf sender Is btnRefTarget5 Then
            'セキュリティ解除ファイル選択ダイアログの場合
            'テキストボックスセットとデフォルトの出力ファイル名を設定
            txtTargetFile5.Text = sResult
            sSaveFile = txtTargetFile5.Text
            '変換ファイル名から拡張子を仮に.pdfであると仮定してPDFファイルの存在を確認。
            '.pdfが存在していたら(1).pdfに。なければ.pdf
            If File.Exists(Path.ChangeExtension(sSaveFile, ".pdf")) = True Then
                txtSaveFile5.Text = Path.GetDirectoryName(sSaveFile) + _
                    "\" + Path.GetFileNameWithoutExtension(sSaveFile) + "(1)" + ".pdf"
            Else
                txtSaveFile5.Text = Path.ChangeExtension(sSaveFile, ".pdf")
            End If
        End If
    End Sub

    '-----------------------------------------------------------------------
    '　保存先参照ボタンクリック時(btnRefSaveFile1_Click)
    '-----------------------------------------------------------------------
    Private Sub btnRefSaveFile1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles btnRefSaveFile1.Click, btnRefSaveFile2.Click, btnRefSaveFile3.Click, _
        btnRefSaveFile4.Click, btnRefSaveFile5.Click


        'ダイアログボックスのフィルタ設定
        SaveFile.Filter = _
            "PDFファイル (*.pdf)|*.pdf"
        ' With the default AddExtension setting, a typed name such as out becomes out.pdf.
        SaveFile.DefaultExt = "pdf"

        'ダイアログボックスを表示(キャンセルの場合は処理を終了します)
        If SaveFile.ShowDialog() <> DialogResult.OK Then
            Exit Sub
        End If

        Dim sResult As String
        sResult = SaveFile.FileName
        If sResult = "" Then
            Exit Sub
        End If

        ' All five save-browse buttons share this handler; sender decides which output box
        ' receives the chosen path.
        If sender Is btnRefSaveFile1 Then
            'PDF変換保存先ファイルの場合
            'テキストボックスに表示
            txtSaveFile1.Text = sResult

        ElseIf sender Is btnRefSaveFile2 Then
            'ファイル結合保存先ファイルの場合
            'テキストボックスに表示
            txtSaveFile2.Text = sResult

        ElseIf sender Is btnRefSaveFile3 Then
            'ページ回転保存先ファイルの場合
            'テキストボックスに表示
            txtSaveFile3.Text = sResult

        ElseIf sender Is btnRefSaveFile4 Then
            'ページ削除保存先ファイルの場合
            'テキストボックスに表示
            txtSaveFile4.Text = sResult

        ElseIf sender Is btnRefSaveFile5 Then
            'セキュリティ解除保存先ファイルの場合
            'テキストボックスに表示
            txtSaveFile5.Text = sResult

        End If

    End Sub

    '-----------------------------------------------------------------------
    '　PDF変換実行(btnConvert_Click)
    '-----------------------------------------------------------------------
    Private Sub btnConvert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConvert.Click

        ' The wait cursor shows that a job or a cancel runs on SID. A click handled during its
        ' DoEvents then starts no second job. Cancel is usable only while the job runs.
        If Me.Cursor Is Cursors.WaitCursor Then Exit Sub
        ' Restoring the default cursor on every exit path matters. While it stays WaitCursor, the
        ' guard above makes each run button click return at once.
        Me.Cursor = Cursors.WaitCursor
        btnConvert.Enabled = False
        ' The cancel button is enabled before any library call so it can be clicked during the
        ' DoEvents calls in the polling loop.
        btnCancel1.Enabled = True
        lblStatus1.Text = ""

        'キャンセルボタン押下の場合に使用するフラグを初期化します
        CancelFlg = False

        ' 各種変数
        Dim nStatus As Integer          ' 変換ステータス
        Dim nQueueNumber As Integer     ' 変換待ちレコード数
        Dim nErrCode As Integer         ' エラーコード
        Dim sErrMsg As String           ' エラーメッセージ
        Dim sErrMsgAll As String        ' エラーメッセージ(合計用)

        Dim nTempConfig As Integer      ' 設定ファイルロード時のエラーコード
        Dim nRet As Integer             ' PDF生成開始の戻り値

        '初期化
        nQueueNumber = -1
        ' nQueueNumber starts at -1 and nErrCode at 0; both are overwritten by each CheckStatus
        ' call. nStatus holds the loop state that the exit test checks.
        nErrCode = 0
        sErrMsg = ""
        sErrMsgAll = ""
        nStatus = AWPDF_UNINITIALIZED

        'チェックボックスの状態確認
        If cbConfigFile1.Checked = True Then

            ' 設定ファイルの反映
            nTempConfig = awPDF.awPDF_LoadConfigFile(SID, txtConfigFile1.Text, _
                                                            txtOwnerPassword1.Text, txtUserPassword1.Text)
            ' On a config load failure no job is started. The cursor and buttons go back to their
            ' idle state so the tab can be retried.
            If nTempConfig <> awConst.AWPDF_SUCCESS Then
                Me.Cursor = Cursors.Default
                btnConvert.Enabled = True
                btnCancel1.Enabled = False
                MsgBox("エラーが発生しました。" & vbCrLf & vbCrLf & "ErrCode : " & nTempConfig.ToString())
                Exit Sub
            End If
        Else

            '設定項目のクリア
            nTempConfig = awPDF.awPDF_ClearConfigFile(SID)
            ' Clearing when the box is unchecked keeps this job from running with whatever an
            ' earlier LoadConfigFile call left on SID. That includes a load made from the combine
            ' tab, which uses the same SID.
            If nTempConfig <> awConst.AWPDF_SUCCESS Then
                Me.Cursor = Cursors.Default
                btnConvert.Enabled = True
                btnCancel1.Enabled = False
                MsgBox("エラーが発生しました。" & vbCrLf & vbCrLf & "ErrCode : " & nTempConfig.ToString())
                Exit Sub
            End If
        End If

        ' PDF変換開始
        nRet = awPDF.awPDF_ConvertToPDF(SID, txtTargetFile1.Text, _
                                        txtSaveFile1.Text, cbOverWrite1.Checked)


        ' The loop ends on three states: complete, abend or cancel complete. It also ends early
        ' when CheckStatus itself fails. There is no delay between polls, so it repeats as fast as
        ' CheckStatus returns.
        If nRet = awConst.AWPDF_SUCCESS Then

            ' ステータス「完了」「変換エラー」「キャンセル済み」の場合、変換完了とする
            Do Until nStatus = AWPDF_COMPLETE Or nStatus = AWPDF_ABEND Or nStatus = AWPDF_CANCEL_COMPLETE

                '戻り値格納処理
                nRet = awPDF.awPDF_CheckStatus(SID, nStatus, nQueueNumber, nErrCode, sErrMsg)
                If nRet = awConst.AWPDF_SUCCESS Then

                    ' Each state only changes the label text. Because the label is set on the UI
                    ' thread, DoEvents is what lets it repaint while the loop runs.
                    If nStatus = AWPDF_UNINITIALIZED Then
                        lblStatus1.Text = "初期化済み"
                    ElseIf nStatus = AWPDF_WAIT Then
                        lblStatus1.Text = "送信待ち"
                    ElseIf nStatus = AWPDF_SENDING Then
                        lblStatus1.Text = "送信中. . ."
                    ElseIf nStatus = AWPDF_QUEUE Then

                        ' Example: a queue count of 3 shows 変換待ち（3件）. A count of 0 or less,
                        ' including the starting -1, shows the label without a count.
                        If nQueueNumber > 0 Then
                            lblStatus1.Text = "変換待ち（" & nQueueNumber & "件）"
                        Else
                            lblStatus1.Text = "変換待ち"
                        End If
                    ElseIf nStatus = AWPDF_PROCESSING Then
                        lblStatus1.Text = "変換中. . ."
                    ElseIf nStatus = AWPDF_CONVERTED Then
                        lblStatus1.Text = "変換完了"
                    ElseIf nStatus = AWPDF_RECEIVING Then
                        lblStatus1.Text = "受信中. . ."
                    ElseIf nStatus = AWPDF_COMPLETE Then
                        lblStatus1.Text = "完了"
                    ElseIf nStatus = AWPDF_ABEND Then

                        'PDF生成時エラー発生の場合、エラーコードを格納
                        sErrMsgAll = "ErrCode : " & nErrCode.ToString & vbCrLf
                        ' The library's error code and message are combined into one text. The
                        ' loop then ends because nStatus is now the abend state, and that text
                        ' goes into the error box below.
                        sErrMsgAll = sErrMsgAll + sErrMsg.ToString

                    ElseIf nStatus = AWPDF_CANCEL_REQUEST Then
                        lblStatus1.Text = "キャンセル中．．．"
                    ElseIf nStatus = AWPDF_CANCEL_COMPLETE Then
                        lblStatus1.Text = "キャンセル済"
                    End If

                    ' Without DoEvents the form would freeze during the job, and the cancel button
                    ' click could not run until the loop ended.
                    Application.DoEvents()
                Else
                    ' A CheckStatus result of 8037 leaves the loop without building any error
                    ' text. The check after the loop then handles it separately from the other
                    ' failures.
                    If nRet = 8037 Then
                        Exit Do
                    Else
                        ' Any other failing CheckStatus result is reported with its code only. No
                        ' server message is added, because sErrMsg comes only from a successful
                        ' call.
                        sErrMsgAll = "ErrCode : " & nRet.ToString & vbCrLf

                        Exit Do
                    End If
                End If
            Loop
        Else
            ' The job did not start, so no polling takes place and only the start call's code is
            ' reported.
            sErrMsgAll = "ErrCode : " & nRet.ToString & vbCrLf

        End If

        ' The cursor is restored before the CancelFlg check, so a cancelled run also clears the
        ' guard that blocks new jobs.
        Me.Cursor = Cursors.Default
        'キャンセルボタンから呼ばれた場合は処理を終了します
        If CancelFlg = True Then
            ' After a cancel the button can be used again; the cancel handler has disabled
            ' btnCancel1 and shown the result.
            btnConvert.Enabled = True
            Exit Sub
        End If

        ' After an 8037 result the run and cancel buttons both stay disabled and the label is
        ' cleared. No message box is shown.
        If nRet = 8037 Then
            btnConvert.Enabled = False
            btnCancel1.Enabled = False
            lblStatus1.Text = ""
            Exit Sub
        End If

        ' Error text takes priority. With no error text and an end state of cancel complete, no
        ' box is shown at all; any other end state reports success.
        If sErrMsgAll <> "" Then
            MsgBox("エラーが発生しました。" & vbCrLf & vbCrLf & sErrMsgAll)
        Else
            If nStatus <> awConst.AWPDF_CANCEL_COMPLETE Then
                MsgBox("PDF変換が完了しました。")
            End If
        End If

        ' Normal end: the tab returns to idle so another job can be started on the same session.
        btnConvert.Enabled = True
        btnCancel1.Enabled = False
        lblStatus1.Text = ""

    End Sub

    '-----------------------------------------------------------------------
    '　ファイル結合(btnCombine_Click)
    '-----------------------------------------------------------------------
    Private Sub btnCombine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCombine.Click

        ' Uses the same wait-cursor guard as the convert handler, so a combine, convert or rotate
        ' click made during another job's DoEvents returns at once.
        If Me.Cursor Is Cursors.WaitCursor Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        btnCombine.Enabled = False
        btnCancel2.Enabled = True
        lblStatus2.Text = ""

        'キャンセルボタン押下の場合に使用するフラグを初期化します
        CancelFlg = False

        ' 各種変数
        Dim nStatus As Integer          ' 変換ステータス
        Dim nQueueNumber As Integer     ' 変換待ちレコード数
        Dim nErrCode As Integer         ' エラーコード
        Dim sErrMsg As String           ' エラーメッセージ
        Dim sErrMsgAll As String        ' エラーメッセージ(合計用)

        ' The config settings for combine come from the second tab's boxes, but they are applied
        ' to the same SID that conversion uses.
        Dim nTempConfig As Integer      ' 設定ファイルロード時のエラーコード
        Dim nRet As Integer             ' PDF生成開始の戻り値

        '初期化
        nQueueNumber = -1
        nErrCode = 0
        sErrMsg = ""
        sErrMsgAll = ""
        nStatus = AWPDF_UNINITIALIZED

        'チェックボックスの状態確認
        If cbConfigFile2.Checked = True Then

            ' 設定ファイルの反映
            nTempConfig = awPDF.awPDF_LoadConfigFile(SID, txtConfigFile2.Text, txtOwnerPassword2.Text, txtUserPassword2.Text)
            If nTempConfig <> awConst.AWPDF_SUCCESS Then
                Me.Cursor = Cursors.Default
                btnCombine.Enabled = True
                btnCancel2.Enabled = False
                MsgBox("エラーが発生しました。" & vbCrLf & vbCrLf & "ErrCode : " & nTempConfig.ToString())
                Exit Sub
            End If
        Else

            '設定項目のクリア
            nTempConfig = awPDF.awPDF_ClearConfigFile(SID)
            If nTempConfig <> awConst.AWPDF_SUCCESS Then
                Me.Cursor = Cursors.Default
                btnCombine.Enabled = True
                btnCancel2.Enabled = False
                MsgBox("エラーが発生しました。" & vbCrLf & vbCrLf & "ErrCode : " & nTempConfig.ToString())
                Exit Sub
            End If
        End If

        '変換対象リストの初期化
        nRet = awPDF.awPDF_CombineClearFiles(SID)
        ' The file list on SID is emptied first so files added by an earlier combine run are not
        ' combined again. This failure message, and those for the adds below, show the bare code
        ' without the ErrCode label.
        If nRet <> awConst.AWPDF_SUCCESS Then
            Me.Cursor = Cursors.Default
            btnCombine.Enabled = True
            btnCancel2.Enabled = False
            MsgBox("エラーが発生しました。" & nRet.ToString())
            Exit Sub
        End If

        '対象ファイル１行目を変換対象リストに追加
        If txtTargetFile2_1.Text <> "" Then
            ' Rows are added in order and blank rows are skipped. Example: with only rows 1 and 3
            ' filled, the list holds two files, row 1 first. Nothing here requires at least one
            ' file before CombineExecute.
            nRet = awPDF.awPDF_CombineAddFile(SID, txtTargetFile2_1.Text)
            If nRet <> awConst.AWPDF_SUCCESS Then
                Me.Cursor = Cursors.Default
                btnCombine.Enabled = True
                btnCancel2.Enabled = False
                MsgBox("エラーが発生しました。" & nRet.ToString())
                Exit Sub
            End If
        End If

        '対象ファイル２行目を変換対象リストに追加
        If txtTargetFile2_2.Text <> "" Then
            ' A failed add stops the run; files already added stay on the list until the next
            ' CombineClearFiles.
            nRet = awPDF.awPDF_CombineAddFile(SID, txtTargetFile2_2.Text)
            If nRet <> awConst.AWPDF_SUCCESS Then
                Me.Cursor = Cursors.Default
                btnCombine.Enabled = True
                btnCancel2.Enabled = False
                MsgBox("エラーが発生しました。" & nRet.ToString())
                Exit Sub
            End If
        End If

        '対象ファイル３行目を変換対象リストに追加
        If txtTargetFile2_3.Text <> "" Then
            nRet = awPDF.awPDF_CombineAddFile(SID, txtTargetFile2_3.Text)
            If nRet <> awConst.AWPDF_SUCCESS Then
                Me.Cursor = Cursors.Default
                btnCombine.Enabled = True
                btnCancel2.Enabled = False
                MsgBox("エラーが発生しました。" & nRet.ToString())
                Exit Sub
            End If
        End If

        ' ファイル結合開始
        nRet = awPDF.awPDF_CombineExecute(SID, txtSaveFile2.Text, cbOverWrite2.Checked)

        ' The polling below matches the convert handler's but writes to lblStatus2.
        If nRet = awConst.AWPDF_SUCCESS Then

            ' ステータス「完了」「エラー」「キャンセル済み」の場合、変換完了とする
            Do Until nStatus = AWPDF_COMPLETE Or nStatus = AWPDF_ABEND Or nStatus = AWPDF_CANCEL_COMPLETE

                '戻り値格納処理
                nRet = awPDF.awPDF_CheckStatus(SID, nStatus, nQueueNumber, nErrCode, sErrMsg)
                If nRet = awConst.AWPDF_SUCCESS Then

                    If nStatus = AWPDF_UNINITIALIZED Then
                        lblStatus2.Text = "初期化済み"
                    ElseIf nStatus = AWPDF_WAIT Then
                        lblStatus2.Text = "送信待ち"
                    ElseIf nStatus = AWPDF_SENDING Then
                        lblStatus2.Text = "送信中. . ."
                    ElseIf nStatus = AWPDF_QUEUE Then

                        If nQueueNumber > 0 Then
                            lblStatus2.Text = "変換待ち（" & nQueueNumber & "件）"
                        Else
                            lblStatus2.Text = "変換待ち"
                        End If
                    ElseIf nStatus = AWPDF_PROCESSING Then
                        lblStatus2.Text = "変換中. . ."
                    ElseIf nStatus = AWPDF_CONVERTED Then
                        lblStatus2.Text = "変換完了"
                    ElseIf nStatus = AWPDF_RECEIVING Then
                        lblStatus2.Text = "受信中. . ."
                    ElseIf nStatus = AWPDF_COMPLETE Then
                        lblStatus2.Text = "完了"
                    ElseIf nStatus = AWPDF_ABEND Then

                        'ファイル結合時エラー発生の場合、エラーコードを格納
                        sErrMsgAll = "ErrCode : " & nErrCode.ToString & vbCrLf
                        ' For an abend, the message box shows the library's error code on one line
                        ' and its message text on the next.
                        sErrMsgAll = sErrMsgAll + sErrMsg.ToString

                    ElseIf nStatus = AWPDF_CANCEL_REQUEST Then
                        lblStatus2.Text = "キャンセル中．．．"
                    ElseIf nStatus = AWPDF_CANCEL_COMPLETE Then
                        lblStatus2.Text = "キャンセル済"
                    End If

                    ' DoEvents is what lets btnCancel2 run during the combine.
                    Application.DoEvents()
                Else
                    If nRet = 8037 Then
                        Exit Do
                    Else
                        sErrMsgAll = "ErrCode : " & nRet.ToString & vbCrLf

                        Exit Do
                    End If
                End If
            Loop
        Else
            sErrMsgAll = "ErrCode : " & nRet.ToString & vbCrLf

        End If

        ' The cursor is reset before the cancel check, as in the convert handler.
        Me.Cursor = Cursors.Default
        'キャンセルボタンから呼ばれた場合は処理を終了します
        If CancelFlg = True Then
            btnCombine.Enabled = True
            Exit Sub
        End If

        ' The 8037 case again leaves both combine buttons disabled with no message.
        If nRet = 8037 Then
            btnCombine.Enabled = False
            btnCancel2.Enabled = False
            lblStatus2.Text = ""
            Exit Sub
        End If

        If sErrMsgAll <> "" Then
            MsgBox("エラーが発生しました。" & vbCrLf & vbCrLf & sErrMsgAll)
        Else
            If nStatus <> awConst.AWPDF_CANCEL_COMPLETE Then
                MsgBox("ファイル結合が完了しました。")
            End If
        End If

        ' Back to idle after a completed or failed combine.
        btnCombine.Enabled = True
        btnCancel2.Enabled = False
        lblStatus2.Text = ""

    End Sub

    '-----------------------------------------------------------------------
    '　ページ回転(btnRotate_Click)
    '-----------------------------------------------------------------------
    Private Sub btnRotate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRotate.Click

        ' Rotation loads and clears no config file; its password and remove-security choice are
        ' passed straight to awPDF_RotatePages.
        If Me.Cursor Is Cursors.WaitCursor Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        btnRotate.Enabled = False
        btnCancel3.Enabled = True
        lblStatus3.Text = ""

        'キャンセルボタン押下の場合に使用するフラグを初期化します
        CancelFlg = False

        ' 各種変数
        Dim nStatus As Integer          ' 変換ステータス
        Dim nQueueNumber As Integer     ' 変換待ちレコード数
        Dim nErrCode As Integer         ' エラーコード
        Dim sErrMsg As String           ' エラーメッセージ
        Dim sErrMsgAll As String        ' エラーメッセージ(合計用)

        Dim nAngle As Integer           ' 回転角度の角度
        Dim nRet As Integer             ' PDF生成開始時の戻り値

        '初期化
        nQueueNumber = -1
        nErrCode = 0
        sErrMsg = ""
        sErrMsgAll = ""
        nStatus = AWPDF_UNINITIALIZED

        '回転角度の変換
        If rbRotateAngle1.Checked = True Then '左に90°回転
            ' Angles are given clockwise, so a left quarter turn becomes 270 and a right quarter
            ' turn becomes 90. If none of the three buttons is checked, nAngle keeps its default
            ' 0, and 0 is passed.
            nAngle = 270
        ElseIf rbRotateAngle2.Checked = True Then '180°回転
            nAngle = 180
        ElseIf rbRotateAngle3.Checked = True Then '右に90°回転
            nAngle = 90
        End If

        '変換処理
        nRet = awPDF.awPDF_RotatePages(SID, txtTargetFile3.Text, txtSaveFile3.Text, _
                                            cbOverWrite3.Checked, txtPageRange3.Text, _
                                            nAngle, txtRotatePassword.Text, cbRemoveSecurity3.Checked)

        ' The page range text and the angle go to the library as they are; nothing here checks
        ' their format.
        If nRet = awConst.AWPDF_SUCCESS Then

            ' ステータス「完了」「エラー」「キャンセル済み」の場合、変換完了とする
            Do Until nStatus = AWPDF_COMPLETE Or nStatus = AWPDF_ABEND Or nStatus = AWPDF_CANCEL_COMPLETE

                '戻り値格納処理
                nRet = awPDF.awPDF_CheckStatus(SID, nStatus, nQueueNumber, nErrCode, sErrMsg)
                If nRet = awConst.AWPDF_SUCCESS Then

                    If nStatus = AWPDF_UNINITIALIZED Then
                        lblStatus3.Text = "初期化済み"
                    ElseIf nStatus = AWPDF_WAIT Then
                        lblStatus3.Text = "送信待ち"
                    ElseIf nStatus = AWPDF_SENDING Then
                        lblStatus3.Text = "送信中. . ."
                    ElseIf nStatus = AWPDF_QUEUE Then

                        If nQueueNumber > 0 Then
                            lblStatus3.Text = "変換待ち（" & nQueueNumber & "件）"
                        Else
                            lblStatus3.Text = "変換待ち"
                        End If
                    ElseIf nStatus = AWPDF_PROCESSING Then
                        lblStatus3.Text = "変換中. . ."
                    ElseIf nStatus = AWPDF_CONVERTED Then
                        lblStatus3.Text = "変換完了"
                    ElseIf nStatus = AWPDF_RECEIVING Then
                        lblStatus3.Text = "受信中. . ."
                    ElseIf nStatus = AWPDF_COMPLETE Then
                        lblStatus3.Text = "完了"
                    ElseIf nStatus = AWPDF_ABEND Then

                        'ページ回転時エラー発生の場合、エラーコードを格納
                        sErrMsgAll = "ErrCode : " & nErrCode.ToString & vbCrLf
                        sErrMsgAll = sErrMsgAll + sErrMsg.ToString

                    ElseIf nStatus = AWPDF_CANCEL_REQUEST Then
                        lblStatus3.Text = "キャンセル中．．．"
                    ElseIf nStatus = AWPDF_CANCEL_COMPLETE Then
                        lblStatus3.Text = "キャンセル済"
                    End If

                    ' DoEvents keeps the form responsive and lets btnCancel3 run during the
                    ' rotation.
                    Application.DoEvents()
                Else
                    If nRet = 8037 Then
                        Exit Do
                    Else
                        sErrMsgAll = "ErrCode : " & nRet.ToString & vbCrLf

                        Exit Do
                    End If
                End If
            Loop
        Else
            sErrMsgAll = "ErrCode : " & nRet.ToString & vbCrLf

        End If

        ' The cursor is restored before the cancel and 8037 checks so the job guard is released on
        ' every exit path.
        Me.Cursor = Cursors.Default
        'キャンセルボタンから呼ばれた場合は処理を終了します
        If CancelFlg = True Then
            btnRotate.Enabled = True
            Exit Sub
        End If

        ' As in the other handlers, an 8037 result leaves the rotate and cancel buttons disabled.
        If nRet = 8037 Then
            btnRotate.Enabled = False
            btnCancel3.Enabled = False
            lblStatus3.Text = ""
            Exit Sub
        End If

        If sErrMsgAll <> "" Then
            MsgBox("エラーが発生しました。" & vbCrLf & vbCrLf & sErrMsgAll)
        Else
            If nStatus <> awConst.AWPDF_CANCEL_COMPLETE Then
                MsgBox("ページ回転が完了しました。")
            End If
        End If

        ' Back to idle; the rotate button can start another job on the same session.
        btnRotate.Enabled = True
        btnCancel3.Enabled = False
        lblStatus3.Text = ""

    End Sub

End Class
