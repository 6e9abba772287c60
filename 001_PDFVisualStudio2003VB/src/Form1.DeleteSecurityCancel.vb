' Runs two server-side PDF jobs (deleting pages and removing security), downloads the server's
' settings file, and cancels any running job, all on the awPDF session held in SID. Each job
' handler starts its job and then polls awPDF_CheckStatus in a loop. The loop shows progress in
' that tab's status label and calls Application.DoEvents, so a cancel click runs nested inside it.
' A single cancel handler serves all five cancel buttons and waits for an end state. It then tells
' the interrupted job handler through CancelFlg whether the outcome was already reported.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "フィールド"
#End Region

#Region " Windows フォーム デザイナで生成されたコード "

#End Region

#Region "メソッド"

#Region "ボタンイベント"


    '// ページ削除ボタン押下
    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim iRet As Integer
        Dim Status As Integer
        Dim Msg As String
        Dim ConvQueue As Integer
        Dim ErrCode As Integer
        Dim ErrMsg As String

        ' While a job or a cancel runs (wait cursor), DoEvents still processes clicks; no second job
        ' starts on the same session then.
        If Me.Cursor Is System.Windows.Forms.Cursors.WaitCursor Then Exit Sub
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        btnDelete.Enabled = False
        ' The cancel button is enabled before the job starts because it can only be clicked from
        ' inside this handler's DoEvents calls.
        btnCancel4.Enabled = True
        lblStatus4.Text = ""
        ' Reset so that a flag left by an earlier cancel cannot make this run end silently.
        CancelFlg = False

        ' An uninitialized Status lets the loop condition pass on its first test. ConvQueue -1
        ' stays out of the label until a status check fills it.
        Status = AWPDF_UNINITIALIZED
        ConvQueue = -1
        ErrCode = 0
        ErrMsg = ""
        Msg = ""

        ' A non-success code here means no polling happens, and the raw code becomes the error
        ' text.
        iRet = awPDF.awPDF_DeletePages(Me.SID, txtTargetFile4.Text, txtSaveFile4.Text, cbOverWrite4.Checked, txtPageRange4.Text, txtDeletePassword.Text, cbRemoveSecurity4.Checked)
        If iRet = awConst.AWPDF_SUCCESS Then
            '//ステータス確認
            Do While Status <> AWPDF_COMPLETE And Status <> AWPDF_ABEND And Status <> AWPDF_CANCEL_COMPLETE
                iRet = awPDF.awPDF_CheckStatus(Me.SID, Status, ConvQueue, ErrCode, ErrMsg)
                If iRet = awConst.AWPDF_SUCCESS Then
                    If Status = AWPDF_UNINITIALIZED Then
                        lblStatus4.Text = "初期化済み"
                    ElseIf Status = AWPDF_WAIT Then
                        lblStatus4.Text = "送信待ち"
                    ElseIf Status = AWPDF_SENDING Then
                        lblStatus4.Text = "送信中. . ."
                    ElseIf Status = AWPDF_QUEUE Then
                        ' The count is shown only when it is positive. For example, 3 gives
                        ' "変換待ち（3件）", while the initial -1 or a 0 shows the plain text.
                        If ConvQueue > 0 Then
                            lblStatus4.Text = "変換待ち（" & ConvQueue.ToString() & "件）"
                        Else
                            lblStatus4.Text = "変換待ち"
                        End If
                    ElseIf Status = AWPDF_PROCESSING Then
                        lblStatus4.Text = "変換中. . ."
                    ElseIf Status = AWPDF_CONVERTED Then
                        lblStatus4.Text = "変換完了"
                    ElseIf Status = AWPDF_RECEIVING Then
                        lblStatus4.Text = "受信中. . ."
                    ElseIf Status = AWPDF_COMPLETE Then
                        lblStatus4.Text = "完了"
                    ElseIf Status = AWPDF_ABEND Then
                        '//エラー発生
                        Msg = "ErrCode : " & ErrCode.ToString() & vbCrLf
                        ' The label is not changed for an abnormal end. Msg carries the server's
                        ' code and text to the error box after the loop.
                        Msg = Msg & ErrMsg.ToString()
                    ElseIf Status = AWPDF_CANCEL_REQUEST Then
                        lblStatus4.Text = "キャンセル中．．．"
                    ElseIf Status = AWPDF_CANCEL_COMPLETE Then
                        lblStatus4.Text = "キャンセル済"
                    End If
                    ' Any cancel handler runs inside this call, and the next status check in this
                    ' loop starts only after it returns.
                    Application.DoEvents()
                ElseIf iRet = 8037 Then
                    'キャンセル済
                    Exit Do
                Else
                    ' When the status check itself fails, its own return code is reported and the
                    ' server's error fields are ignored.
                    Msg = "ErrCode : " & iRet.ToString() & vbCrLf
                    Exit Do
                End If
            Loop
        Else
            Msg = "ErrCode : " & iRet.ToString() & vbCrLf
        End If
        Me.Cursor = System.Windows.Forms.Cursors.Default

        ' When the cancel handler ran, it has already reported the outcome, so this handler shows
        ' nothing more and only enables its button again.
        If CancelFlg Then
            btnDelete.Enabled = True
            Exit Sub
        End If

        If iRet = 8037 Then
            'キャンセル済
            btnDelete.Enabled = False
            btnCancel4.Enabled = False
            lblStatus4.Text = ""
        Else
            ' A non-empty Msg always wins. A run that ended in the cancel-complete state without
            ' CancelFlg set gets no success box.
            If Msg <> "" Then
                MsgBox("エラーが発生しました。" & vbCrLf & vbCrLf & Msg)
            ElseIf Status <> AWPDF_CANCEL_COMPLETE Then
                MsgBox("ページ削除が完了しました。")
            End If
            ' Re-enabled in both the error and success cases, so the user can retry.
            btnDelete.Enabled = True
            btnCancel4.Enabled = False
            lblStatus4.Text = ""
        End If

    End Sub

    '// セキュリティ解除ボタン押下
    Private Sub btnRemoveSecurity_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRemoveSecurity.Click
        ' Follows the same steps and exit rules as the page-delete handler, using the tab-5
        ' controls and awPDF_RemoveSecurity.
        Dim iRet As Integer
        Dim Status As Integer
        Dim Msg As String
        Dim ConvQueue As Integer
        Dim ErrCode As Integer
        Dim ErrMsg As String

        If Me.Cursor Is System.Windows.Forms.Cursors.WaitCursor Then Exit Sub
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        btnRemoveSecurity.Enabled = False
        btnCancel5.Enabled = True
        lblStatus5.Text = ""
        CancelFlg = False

        Status = AWPDF_UNINITIALIZED
        ConvQueue = -1
        ErrCode = 0
        ErrMsg = ""
        Msg = ""

        ' No page range and no remove-security flag are passed. The password is the only input
        ' beyond the file names and the overwrite choice.
        iRet = awPDF.awPDF_RemoveSecurity(Me.SID, txtTargetFile5.Text, txtSaveFile5.Text, cbOverWrite5.Checked, txtSecurityPassword.Text)
        If iRet = awConst.AWPDF_SUCCESS Then
            '//ステータス確認
            Do While Status <> AWPDF_COMPLETE And Status <> AWPDF_ABEND And Status <> AWPDF_CANCEL_COMPLETE
                iRet = awPDF.awPDF_CheckStatus(Me.SID, Status, ConvQueue, ErrCode, ErrMsg)
                If iRet = awConst.AWPDF_SUCCESS Then
                    If Status = AWPDF_UNINITIALIZED Then
                        lblStatus5.Text = "初期化済み"
                    ElseIf Status = AWPDF_WAIT Then
                        lblStatus5.Text = "送信待ち"
                    ElseIf Status = AWPDF_SENDING Then
                        lblStatus5.Text = "送信中. . ."
                    ElseIf Status = AWPDF_QUEUE Then
                        If ConvQueue > 0 Then
                            lblStatus5.Text = "変換待ち（" & ConvQueue.ToString() & "件）"
                        Else
                            lblStatus5.Text = "変換待ち"
                        End If
                    ElseIf Status = AWPDF_PROCESSING Then
                        lblStatus5.Text = "変換中. . ."
                    ElseIf Status = AWPDF_CONVERTED Then
                        lblStatus5.Text = "変換完了"
                    ElseIf Status = AWPDF_RECEIVING Then
                        lblStatus5.Text = "受信中. . ."
                    ElseIf Status = AWPDF_COMPLETE Then
                        lblStatus5.Text = "完了"
                    ElseIf Status = AWPDF_ABEND Then
                        '//エラー発生
                        Msg = "ErrCode : " & ErrCode.ToString() & vbCrLf
                        Msg = Msg & ErrMsg.ToString()
                    ElseIf Status = AWPDF_CANCEL_REQUEST Then
                        lblStatus5.Text = "キャンセル中．．．"
                    ElseIf Status = AWPDF_CANCEL_COMPLETE Then
                        lblStatus5.Text = "キャンセル済"
                    End If
                    Application.DoEvents()
                ElseIf iRet = 8037 Then
                    'キャンセル済
                    Exit Do
                Else
                    Msg = "ErrCode : " & iRet.ToString() & vbCrLf
                    Exit Do
                End If
            Loop
        Else
            Msg = "ErrCode : " & iRet.ToString() & vbCrLf
        End If
        Me.Cursor = System.Windows.Forms.Cursors.Default

        ' Set by the cancel handler only when the cancel finished, so the outcome has already been
        ' shown.
        If CancelFlg Then
            btnRemoveSecurity.Enabled = True
            Exit Sub
        End If

        If iRet = 8037 Then
            'キャンセル済
            btnRemoveSecurity.Enabled = False
            btnCancel5.Enabled = False
            lblStatus5.Text = ""
        Else
            If Msg <> "" Then
                MsgBox("エラーが発生しました。" & vbCrLf & vbCrLf & Msg)
            ElseIf Status <> AWPDF_CANCEL_COMPLETE Then
                MsgBox("セキュリティ解除が完了しました。")
            End If
            btnRemoveSecurity.Enabled = True
            btnCancel5.Enabled = False
            lblStatus5.Text = ""
        End If

    End Sub

    '// 変換サーバー設定を取得する
    Private Sub btnGetServerSetting_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGetServerSetting.Click
        ' Makes no status polling and no CancelFlg check: the return code of the one call is the
        ' whole result. The wait cursor is held only for that call.
        Dim iRet As Integer
        Dim FileName As String

        ' DefaultExt adds .pcf when the user types a name without an extension.
        SaveFile.Filter = "変換設定ファイル (*.pcf)|*.pcf"
        SaveFile.DefaultExt = "pcf"
        ' A cancelled dialog or an empty file name stops the request.
        If SaveFile.ShowDialog() <> DialogResult.OK Or SaveFile.FileName = "" Then
            Exit Sub
        End If

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        FileName = SaveFile.FileName()
        iRet = awPDF.awPDF_GetServerSetting(Me.SID, FileName)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        If iRet <> awConst.AWPDF_SUCCESS Then
            MsgBox("エラーが発生しました。" & vbCrLf & vbCrLf & "ErrCode : " & iRet.ToString())
        Else
            ' The four-quote literal is a single double-quote character, so the saved path is
            ' shown inside quotes.
            MsgBox("""" & FileName & """に保存されました。")
        End If
    End Sub

    '// キャンセルボタン押下
    Private Sub btnCancel1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel1.Click, btnCancel2.Click, btnCancel3.Click, btnCancel4.Click, btnCancel5.Click
        ' Handles all five cancel buttons. The sender decides which button is disabled and which
        ' status label is updated, while the server-side cancel uses the one session.
        Dim iRet As Integer
        Dim Status As Integer
        Dim Msg As String
        Dim ConvQueue As Integer
        Dim ErrCode As Integer
        Dim ErrMsg As String

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        If sender Is Me.btnCancel1 Then
            Me.btnCancel1.Enabled = False
        ElseIf sender Is Me.btnCancel2 Then
            Me.btnCancel2.Enabled = False
        ElseIf sender Is Me.btnCancel3 Then
            Me.btnCancel3.Enabled = False
        ElseIf sender Is Me.btnCancel4 Then
            Me.btnCancel4.Enabled = False
        ElseIf sender Is Me.btnCancel5 Then
            Me.btnCancel5.Enabled = False
        End If
        ' Recomputed at the end from the cancel outcome. This value only holds while the cancel is
        ' in progress.
        CancelFlg = True

        Status = AWPDF_UNINITIALIZED
        ConvQueue = -1
        ErrCode = 0
        ErrMsg = ""
        Msg = ""

        ' Status is passed ByRef and may be overwritten by the call before the polling below reads
        ' it.
        iRet = awPDF.awPDF_ConvertCancel(SID, Status)
        If iRet = awConst.AWPDF_SUCCESS Then
            If sender Is Me.btnCancel1 Then
                lblStatus1.Text = "キャンセル中．．．"
            ElseIf sender Is Me.btnCancel2 Then
                lblStatus2.Text = "キャンセル中．．．"
            ElseIf sender Is Me.btnCancel3 Then
                lblStatus3.Text = "キャンセル中．．．"
            ElseIf sender Is Me.btnCancel4 Then
                lblStatus4.Text = "キャンセル中．．．"
            ElseIf sender Is Me.btnCancel5 Then
                lblStatus5.Text = "キャンセル中．．．"
            End If
            ' The result of this first check is not used. The loop below reads Status and its
            ' own return code.
            awPDF.awPDF_CheckStatus(SID, Status, ConvQueue, ErrCode, ErrMsg)
            ' The wait ends when the job is cancelled (10), ended before the cancel took effect
            ' (7 or 8), or the status check fails.
            Do While Status <> AWPDF_COMPLETE And Status <> AWPDF_ABEND And Status <> AWPDF_CANCEL_COMPLETE And iRet = awConst.AWPDF_SUCCESS
                iRet = awPDF.awPDF_CheckStatus(SID, Status, ConvQueue, ErrCode, ErrMsg)
                ' The job's polling loop sits lower on the stack and resumes only after this
                ' handler returns. After a cancel it then sees CancelFlg and exits without a
                ' message.
                Application.DoEvents()
            Loop
        Else
            ' A rejected cancel shows its code below and leaves CancelFlg false, so the job
            ' handler still reports its own result.
            Msg = "ErrCode : " & iRet.ToString() & vbCrLf
        End If
        ' Unless the job was cancelled, its own handler goes on and reports how it ended.
        CancelFlg = (iRet = awConst.AWPDF_SUCCESS And Status = AWPDF_CANCEL_COMPLETE)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        ' For example, if the wait loop ends with success and AWPDF_CANCEL_COMPLETE, the flag is
        ' true: the label is cleared and "キャンセルが完了しました。" is shown. If it ends with AWPDF_COMPLETE
        ' instead, the flag is false and nothing is shown here. A check failure inside the wait
        ' loop also leaves Msg empty.
        If Msg <> "" Then
            MsgBox("エラーが発生しました。" & vbCrLf & vbCrLf & Msg)
        ElseIf CancelFlg Then
            If sender Is Me.btnCancel1 Then
                lblStatus1.Text = ""
            ElseIf sender Is Me.btnCancel2 Then
                lblStatus2.Text = ""
            ElseIf sender Is Me.btnCancel3 Then
                lblStatus3.Text = ""
            ElseIf sender Is Me.btnCancel4 Then
                lblStatus4.Text = ""
            ElseIf sender Is Me.btnCancel5 Then
                lblStatus5.Text = ""
            End If
            MsgBox("キャンセルが完了しました。")
        End If
    End Sub

#End Region

#End Region

End Class
