Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Session number passed as the first argument to each library call below; this file only reads
    ''' it.
    ''' </summary>
    Public SID As Integer
    ''' <summary>
    ''' Set by the shared cancel handler and cleared when a job starts. When set, the job handler
    ''' leaves the label and message boxes to the cancel handler and only enables its button again.
    ''' </summary>
    Public CancelFlg As Boolean

#Region "セキュリティ解除"
    Private Sub btnRemoveSecurity_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveSecurity.Click
        '処理中(ビジー状態)は、別の処理を開始しない。
        If Me.Cursor Is Cursors.WaitCursor Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        Me.btnRemoveSecurity.Enabled = False
        Me.btnCancel5.Enabled = True
        Me.lblStatus5.Text = ""
        Me.CancelFlg = False

        Dim Msg As String
        Dim Ret As Integer
        Dim Status As Integer = 0
        Dim SvrQueue As Integer = -1
        Dim ErrorCode As Integer = 0
        Dim ErrorMsg As String = ""

        Msg = ""

        Dim TargetFile, SaveFile, Pass As String
        TargetFile = Me.txtTargetFile5.Text
        SaveFile = Me.txtSaveFile5.Text
        Pass = Me.txtSecurityPassword.Text

        ' A return of 0 only means the request was accepted; progress and the outcome come from
        ' the status loop. A nonzero value becomes the error message shown after the loop.
        Ret = awPDF.awPDF_RemoveSecurityW(SID, TargetFile, SaveFile, Me.cbOverWrite5.Checked, Pass)
        If Ret = 0 Then

            '-- ステータス監視
            Do While Status <> 7 And Status <> 8 And Status <> 10
                Ret = awPDF.awPDF_CheckStatusW(SID, Status, SvrQueue, ErrorCode, ErrorMsg)
                If Ret = 0 Then
                    If Status = 0 Then
                        Me.lblStatus5.Text = "初期化済み"
                    ElseIf Status = 1 Then
                        Me.lblStatus5.Text = "送信待ち"
                    ElseIf Status = 2 Then
                        Me.lblStatus5.Text = "送信中. . ."
                    ElseIf Status = 3 Then
                        ' Example: status 3 with SvrQueue 2 shows 変換待ち（2件）, while a queue of 0 or
                        ' the initial -1 shows the label without a count.
                        If SvrQueue > 0 Then
                            Me.lblStatus5.Text = "変換待ち（" & SvrQueue.ToString & "件）"
                        Else
                            Me.lblStatus5.Text = "変換待ち"
                        End If
                    ElseIf Status = 4 Then
                        Me.lblStatus5.Text = "変換中. . ."
                    ElseIf Status = 5 Then
                        Me.lblStatus5.Text = "変換完了"
                    ElseIf Status = 6 Then
                        Me.lblStatus5.Text = "受信中. . ."
                    ElseIf Status = 7 Then
                        Me.lblStatus5.Text = "完了"
                    ElseIf Status = 8 Then
                        ' Status 8 leaves the label as it was and stores the library's ErrorCode
                        ' and ErrorMsg for the box shown after the loop; the loop condition then
                        ' ends on the same status.
                        Msg = "ErrCode : " & ErrorCode.ToString & vbCrLf
                        Msg = Msg & ErrorMsg.ToString
                    ElseIf Status = 9 Then
                        Me.lblStatus5.Text = "キャンセル中．．．"
                    ElseIf Status = 10 Then
                        Me.lblStatus5.Text = "キャンセル済"
                    End If
                    Application.DoEvents()
                Else
                    ' Return code 8037 leaves the loop without a message, and the branch below
                    ' handles it on its own.
                    If Ret = 8037 Then
                        Exit Do
                    Else
                        Msg = "ErrCode : " & Ret.ToString & vbCrLf
                        Exit Do
                    End If
                End If
            Loop
        Else
            Msg = "ErrCode : " & Ret.ToString & vbCrLf
        End If
        Me.Cursor = Cursors.Default
        ' After a cancel this handler only enables its button again; the cancel handler shows its
        ' own result and clears the label.
        If Me.CancelFlg = False Then
            ' For 8037 both buttons stay disabled and the label is cleared, with no message box.
            If Ret = 8037 Then
                Me.btnRemoveSecurity.Enabled = False
                Me.btnCancel5.Enabled = False
                Me.lblStatus5.Text = ""
            Else
                ' A status-call error or status 8 shows the error box; a clean finish shows the
                ' done message, and status 10 (cancelled) shows neither.
                If Msg <> "" Then
                    MsgBox("エラーが発生しました。" & vbCrLf & vbCrLf & Msg)
                ElseIf Status <> 10 And Ret <> 8037 Then
                    MsgBox("セキュリティ解除が完了しました。")
                End If
                Me.btnRemoveSecurity.Enabled = True
                Me.btnCancel5.Enabled = False
                Me.lblStatus5.Text = ""
            End If
        Else
            Me.btnRemoveSecurity.Enabled = True
        End If

    End Sub


#End Region

#Region "サーバー設定保存"
    Private Sub btnGetServerSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetServerSetting.Click
        Me.SaveFile.Filter = "変換設定ファイル (*.pcf)|*.pcf"
        Me.SaveFile.DefaultExt = "pcf"
        ' Cancelling the dialog or an empty file name returns before the cursor changes or the
        ' library is called.
        If Me.SaveFile.ShowDialog() <> System.Windows.Forms.DialogResult.OK OrElse (Me.SaveFile.FileName = "") Then
            Exit Sub
        End If

        Dim RetVal As Integer
        Dim ConfigFileName As String
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        ConfigFileName = SaveFile.FileName
        ' A single call with no status polling; the cursor stays busy until it returns, and the
        ' result code decides which message box appears.
        RetVal = awPDF.awPDF_GetServerSettingW(Me.SID, ConfigFileName)
        Me.Cursor = System.Windows.Forms.Cursors.Default

        If RetVal = 0 Then
            MsgBox("""" & ConfigFileName & """に保存されました。")
        Else
            MsgBox("エラーが発生しました。" & vbCrLf & vbCrLf & "ErrCode : " & RetVal.ToString)
        End If

    End Sub
#End Region

#Region "キャンセル"
    ''' <summary>
    ''' One handler serves all five cancel buttons, and sender selects which button is disabled and
    ''' which status label is updated. All of them cancel the job on the same session, SID.
    ''' </summary>
    Private Sub btnCancel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel1.Click, btnCancel2.Click, btnCancel3.Click, btnCancel4.Click, btnCancel5.Click
        Me.Cursor = Cursors.WaitCursor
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

        ' Set before the cancel call so the interrupted job handler skips its own result handling
        ' when its loop returns, unless the job is found to have ended otherwise.
        Me.CancelFlg = True

        Dim Msg As String
        Dim Ret As Integer, Status As Integer = 0
        Dim SvrQueue As Integer = -1
        Dim ErrorCode As Integer = 0
        Dim ErrorMsg As String = ""
        Msg = ""

        ' Status is passed by reference, but the loop below reads it again through CheckStatusW
        ' before it is tested.
        Ret = awPDF.awPDF_ConvertCancel(SID, Status)
        If Ret = 0 Then
            If sender Is Me.btnCancel1 Then
                Me.lblStatus1.Text = "キャンセル中．．．"
            ElseIf sender Is Me.btnCancel2 Then
                Me.lblStatus2.Text = "キャンセル中．．．"
            ElseIf sender Is Me.btnCancel3 Then
                Me.lblStatus3.Text = "キャンセル中．．．"
            ElseIf sender Is Me.btnCancel4 Then
                Me.lblStatus4.Text = "キャンセル中．．．"
            ElseIf sender Is Me.btnCancel5 Then
                Me.lblStatus5.Text = "キャンセル中．．．"
            End If

            '-- ステータス監視
            awPDF.awPDF_CheckStatusW(SID, Status, SvrQueue, ErrorCode, ErrorMsg)
            ' Waits for Status 10, the cancelled state, or 7 or 8 when the job ended before the
            ' cancel took effect, or a failed status call; DoEvents keeps the form responsive
            ' meanwhile.
            Do While Status <> 7 And Status <> 8 And Status <> 10 And Ret = 0
                Ret = awPDF.awPDF_CheckStatusW(SID, Status, SvrQueue, ErrorCode, ErrorMsg)
                Application.DoEvents()
            Loop
        Else
            Msg = "ErrCode : " & Ret.ToString & vbCrLf
        End If
        ' Unless the job was cancelled, its own handler goes on and reports how it ended.
        Me.CancelFlg = (Ret = 0 And Status = 10)
        Me.Cursor = Cursors.Default

        ' Msg is set only when ConvertCancel itself fails; a failed status call during the wait
        ' shows nothing here.
        If Msg <> "" Then
            MsgBox("エラーが発生しました。" & vbCrLf & vbCrLf & Msg)
        ElseIf Me.CancelFlg Then
            If sender Is Me.btnCancel1 Then
                Me.lblStatus1.Text = ""
            ElseIf sender Is Me.btnCancel2 Then
                Me.lblStatus2.Text = ""
            ElseIf sender Is Me.btnCancel3 Then
                Me.lblStatus3.Text = ""
            ElseIf sender Is Me.btnCancel4 Then
                Me.lblStatus4.Text = ""
            ElseIf sender Is Me.btnCancel5 Then
                Me.lblStatus5.Text = ""
            End If
            MsgBox("キャンセルが完了しました。")
        End If
    End Sub

#End Region

End Class
