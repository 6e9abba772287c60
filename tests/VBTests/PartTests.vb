''' <summary>
''' One test a job of a VB part, run on the part's Form1 as the program starts it. Each part's
''' class below gives its form; the stand-in library (stubs/awPDF) does the work.
''' </summary>
Public MustInherit Class PartTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit makes a new instance of the test class for each test, so every test gets its own form,
    ''' driver and work folder, and Dispose ends them.
    ''' </summary>
    Protected ReadOnly D As FormDriver

    Protected Sub New(form As Form)
        ' The driver shows the form at once, so its startup work has already run before any test
        ' body starts.
        D = New FormDriver(form)
    End Sub

    ''' <summary>
    ''' Every job test calls this first, because the job buttons become enabled only after a
    ''' connect.
    ''' </summary>
    Protected Sub Connect()
        D.SetText("txtHost", "localhost")
        D.SetText("txtPortNo", "8080")
        D.Click("btnConnect")
    End Sub

    ''' <summary>
    ''' Only the start is anchored: the form's error text, a blank line, then a four-digit code
    ''' beginning with 8. Lines after the code, such as the server's ErrorMsg, still match.
    ''' </summary>
    Private Shared Sub AssertError(message As String)
        Assert.Matches("^エラーが発生しました。\r\n\r\nErrCode : 8\d{3}", message)
    End Sub

    <Fact>
    Public Sub StartShowsTheLibraryAndClosingReleasesIt()
        ' The version may be any text without spaces, but the interface version must be digits
        ' only.
        Assert.Matches("^ライブラリバージョン：\S+\r\n\r\nライブラリインターフェースバージョン：\d+$", D.Text("lblLibraryInfo"))
        Assert.Equal("", D.Text("lblServerInfo"))
        Dim sid = 0
        ' sid comes back ByRef. This connect succeeds while the form holds the library open; after
        ' Close the same call must fail.
        Assert.Equal(0, NativeLibrary.awPDF_ConnectServer("localhost", 8080, sid))
        D.Form.Close()
        Assert.NotEqual(0, NativeLibrary.awPDF_ConnectServer("localhost", 8080, sid))
    End Sub

    <Fact>
    Public Sub ConnectLocksTheServerAndListsItsInformation()
        Connect()
        Assert.False(D.Item(Of Control)("txtHost").Enabled)
        Assert.False(D.Item(Of Control)("txtPortNo").Enabled)
        ' Each of the seven job and settings buttons must be usable after one connect.
        For Each name In {"btnDisconnect", "btnConvert", "btnCombine", "btnRotate", "btnDelete", "btnRemoveSecurity", "btnGetServerSetting"}
            Assert.True(D.Item(Of Control)(name).Enabled, name)
        Next
        ' Entries are split on blank lines: host and port as typed come first, then six more,
        ' eight in all, none carrying an error code.
        Dim entries = D.Text("lblServerInfo").Split({vbCrLf & vbCrLf}, StringSplitOptions.None)
        Assert.Equal({"ホスト名：localhost", "ポート番号：8080"}, entries.Take(2))
        Assert.Equal(8, entries.Length)
        Assert.DoesNotContain(entries, Function(entry) entry.Contains("ErrCode"))
    End Sub

    <Fact>
    Public Sub ConnectToAHostThatDoesNotResolveOrAPortThatIsNoNumberShowsTheError()
        ' This host name cannot resolve. The failed connect must leave the server fields editable
        ' and the jobs disabled.
        D.SetText("txtHost", "no-such-host.invalid")
        D.SetText("txtPortNo", "8080")
        AssertError(D.ClickForMessage("btnConnect"))
        Assert.True(D.Item(Of Control)("txtHost").Enabled)
        Assert.False(D.Item(Of Control)("btnConvert").Enabled)
        D.SetText("txtHost", "localhost")
        ' A port with a letter in it must fail the same way and leave the connect button usable.
        D.SetText("txtPortNo", "80a")
        AssertError(D.ClickForMessage("btnConnect"))
        Assert.True(D.Item(Of Control)("btnConnect").Enabled)
    End Sub

    <Fact>
    Public Sub DisconnectUnlocksTheServer()
        Connect()
        D.Click("btnDisconnect")
        Assert.True(D.Item(Of Control)("txtHost").Enabled)
        Assert.True(D.Item(Of Control)("btnConnect").Enabled)
        Assert.False(D.Item(Of Control)("btnConvert").Enabled)
        Assert.False(D.Item(Of Control)("btnGetServerSetting").Enabled)
        Assert.Equal("", D.Text("lblServerInfo"))
    End Sub

    <Theory>
    <InlineData("1")>
    <InlineData("2")>
    Public Sub SettingsFileCheckBoxTogglesItsControls(n As String)
        Dim names = {"txtConfigFile" & n, "btnRefConfig" & n, "txtOwnerPassword" & n, "txtUserPassword" & n}
        Assert.All(names, Sub(name) Assert.False(D.Item(Of Control)(name).Enabled, name))
        ' A CheckBox is not a Button, so the driver raises OnClick through reflection, and that
        ' toggles Checked.
        D.Click("cbConfigFile" & n)
        Assert.All(names, Sub(name) Assert.True(D.Item(Of Control)(name).Enabled, name))
        D.Click("cbConfigFile" & n)
        Assert.All(names, Sub(name) Assert.False(D.Item(Of Control)(name).Enabled, name))
    End Sub

    <Fact>
    Public Sub BrowseTakesTheFileAndProposesTheOutputName()
        Dim doc = D.PathOf("a.txt")
        IO.File.WriteAllText(doc, "a")
        ' The queued path answers the next file dialog the click opens.
        D.Answers.Enqueue(doc)
        D.Click("btnRefTarget1")
        Assert.Equal(doc, D.Text("txtTargetFile1"))
        ' The proposed output is the chosen file with its extension changed to .pdf, in the same
        ' folder.
        Assert.Equal(D.PathOf("a.pdf"), D.Text("txtSaveFile1"))
        Dim pdf = D.MakePdf("b.pdf", 1)
        D.Answers.Enqueue(pdf)
        D.Click("btnRefTarget2_3")
        Assert.Equal(pdf, D.Text("txtTargetFile2_3"))
        ' The expected name is joined with a literal backslash rather than PathOf, so it holds the
        ' form to that separator. The combine tab proposes b(1).pdf, not b.pdf.
        Assert.Equal(D.Dir & "\b(1).pdf", D.Text("txtSaveFile2"))
        D.Answers.Enqueue(doc)
        D.Click("cbConfigFile1")
        ' The settings browse button works only after the checkbox above has enabled it.
        D.Click("btnRefConfig1")
        Assert.Equal(doc, D.Text("txtConfigFile1"))
        ' Nothing makes the driver press Cancel, so both fields must stay empty.
        D.Answers.Enqueue(Nothing)
        D.Click("btnRefTarget4")
        Assert.Equal("", D.Text("txtTargetFile4"))
        Assert.Equal("", D.Text("txtSaveFile4"))
    End Sub

    <Fact>
    Public Sub BrowseForTheOutputTakesTheFile()
        D.Answers.Enqueue(D.PathOf("out.pdf"))
        D.Click("btnRefSaveFile4")
        Assert.Equal(D.PathOf("out.pdf"), D.Text("txtSaveFile4"))
        D.Answers.Enqueue(Nothing)
        D.Click("btnRefSaveFile5")
        Assert.Equal("", D.Text("txtSaveFile5"))
    End Sub

    <Fact>
    Public Sub ConvertMakesThePdf()
        Connect()
        Dim doc = D.PathOf("letter.txt")
        IO.File.WriteAllText(doc, "Hello")
        D.SetText("txtTargetFile1", doc)
        D.SetText("txtSaveFile1", D.PathOf("letter.pdf"))
        ' Another job's button does nothing while this one runs.
        D.WhenThen(Function() D.Text("lblStatus1") = "変換中. . .", Sub() D.Click("btnCombine"))
        ' The convert handler polls with DoEvents, so this returns only when the job is over. The
        ' single message also shows that the combine click made during the run showed nothing.
        Assert.Equal("PDF変換が完了しました。", D.ClickForMessage("btnConvert"))
        ' The driver's Qpdf output is the exit code, a colon, then what qpdf printed; "0:1" means
        ' success and one page.
        Assert.StartsWith("0:1", FormDriver.Qpdf("--show-npages", D.PathOf("letter.pdf")))
        Assert.True(D.Item(Of Control)("btnConvert").Enabled)
        ' Running the same job again, now that the output exists, must end in an error code.
        AssertError(D.ClickForMessage("btnConvert"))
    End Sub

    <Fact>
    Public Sub ConvertWithASecuritySettingsFileEncrypts()
        Connect()
        Dim config = D.PathOf("secure.pcf")
        IO.File.WriteAllText(config, "Security=1" & vbCrLf)
        D.Click("cbConfigFile1")
        D.SetText("txtConfigFile1", config)
        D.SetText("txtOwnerPassword1", "owner")
        D.SetText("txtUserPassword1", "user")
        D.SetText("txtTargetFile1", D.MakePdf("in.pdf", 2))
        D.SetText("txtSaveFile1", D.PathOf("out.pdf"))
        Assert.Equal("PDF変換が完了しました。", D.ClickForMessage("btnConvert"))
        ' qpdf's --requires-password exits 0 when a password is needed and 2 when it is not.
        Assert.StartsWith("0:", FormDriver.Qpdf("--requires-password", D.PathOf("out.pdf")))
        ' Either password must open the result, and both pages must keep their sizes.
        Assert.Equal("100,101", FormDriver.Pages(D.PathOf("out.pdf"), "user"))
        Assert.Equal("100,101", FormDriver.Pages(D.PathOf("out.pdf"), "owner"))
    End Sub

    <Fact>
    Public Sub AJobThatCannotStartShowsTheCodeAndCanBeTriedAgain()
        Connect()
        D.Click("cbConfigFile1")
        ' A settings file that does not exist stops the job from starting. The button must be
        ' enabled again, and its cancel button must stay off.
        D.SetText("txtConfigFile1", D.PathOf("missing.pcf"))
        AssertError(D.ClickForMessage("btnConvert"))
        Assert.True(D.Item(Of Control)("btnConvert").Enabled)
        Assert.False(D.Item(Of Control)("btnCancel1").Enabled)
        D.SetText("txtTargetFile2_2", D.PathOf("missing.pdf"))
        ' The combine tab's error puts the code straight after the text, with no blank line, so
        ' AssertError would not match it.
        Assert.Matches("^エラーが発生しました。8\d{3}$", D.ClickForMessage("btnCombine"))
        Assert.True(D.Item(Of Control)("btnCombine").Enabled)
        Assert.False(D.Item(Of Control)("btnCancel2").Enabled)
    End Sub

    <Fact>
    Public Sub CombineJoinsTheRowsInOrderSkippingEmptyOnes()
        Connect()
        D.SetText("txtTargetFile2_1", D.MakePdf("one.pdf", 2))
        D.SetText("txtTargetFile2_3", D.MakePdf("three.pdf", 1))
        D.SetText("txtSaveFile2", D.PathOf("all.pdf"))
        Assert.Equal("ファイル結合が完了しました。", D.ClickForMessage("btnCombine"))
        ' Row 2 is empty and skipped: one.pdf gives 100,101, then three.pdf gives 100.
        Assert.Equal("100,101,100", FormDriver.Pages(D.PathOf("all.pdf")))
    End Sub

    <Fact>
    Public Sub RotateTurnsTheRangeByEachAngle()
        Connect()
        D.SetText("txtTargetFile3", D.MakePdf("locked.pdf", 4, "owner", "user"))
        ' "2, 4-" means page 2 and page 4 to the end, so pages 2 and 4 of the four turn.
        D.SetText("txtPageRange3", "2, 4-")
        D.SetText("txtRotatePassword", "user")
        D.Item(Of CheckBox)("cbRemoveSecurity3").Checked = True
        D.Item(Of CheckBox)("cbOverWrite3").Checked = True
        D.SetText("txtSaveFile3", D.PathOf("turned.pdf"))
        ' The first character picks the radio button. Each run reads locked.pdf again and
        ' overwrites turned.pdf, so the angle is replaced, not added; 270 then 180 gives 180, not
        ' 90.
        For Each angle In {"1:270", "2:180", "3:90"}
            D.Item(Of RadioButton)("rbRotateAngle" & angle(0)).Checked = True
            Assert.Equal("ページ回転が完了しました。", D.ClickForMessage("btnRotate"))
            Dim turned = angle.Substring(2)
            Assert.Equal($"100,101@{turned},102,103@{turned}", FormDriver.Pages(D.PathOf("turned.pdf")))
        Next
        ' Exit 2 shows the output no longer needs a password, because cbRemoveSecurity3 was
        ' checked.
        Assert.StartsWith("2:", FormDriver.Qpdf("--requires-password", D.PathOf("turned.pdf")))
        D.SetText("txtPageRange3", "2-x")
        AssertError(D.ClickForMessage("btnRotate"))
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheRange()
        Connect()
        D.SetText("txtTargetFile4", D.MakePdf("locked.pdf", 4, "owner", "user"))
        ' Deleting pages 1 and 3 of sizes 100 to 103 leaves 101 and 103.
        D.SetText("txtPageRange4", "1 3")
        D.SetText("txtDeletePassword", "owner")
        D.SetText("txtSaveFile4", D.PathOf("kept.pdf"))
        Assert.Equal("ページ削除が完了しました。", D.ClickForMessage("btnDelete"))
        Assert.Equal("101,103", FormDriver.Pages(D.PathOf("kept.pdf"), "user"))
        ' The output stays encrypted: the user password still opens it.
        Assert.StartsWith("0:", FormDriver.Qpdf("--requires-password", D.PathOf("kept.pdf")))
    End Sub

    <Fact>
    Public Sub RemoveSecurityDecryptsWithThePassword()
        Connect()
        D.SetText("txtTargetFile5", D.MakePdf("locked.pdf", 1, "owner", "user"))
        D.SetText("txtSaveFile5", D.PathOf("open.pdf"))
        D.SetText("txtSecurityPassword", "wrong")
        ' A wrong password gives status 8, so the message carries the server's ErrorMsg, and no
        ' output file is written.
        Dim message = D.ClickForMessage("btnRemoveSecurity")
        AssertError(message)
        Assert.Contains("invalid password", message)
        Assert.False(IO.File.Exists(D.PathOf("open.pdf")))
        D.SetText("txtSecurityPassword", "owner")
        Assert.Equal("セキュリティ解除が完了しました。", D.ClickForMessage("btnRemoveSecurity"))
        Assert.StartsWith("2:", FormDriver.Qpdf("--requires-password", D.PathOf("open.pdf")))
    End Sub

    <Fact>
    Public Sub SaveServerSettingsWritesTheFile()
        Connect()
        Dim pcf = D.PathOf("server.pcf")
        D.Answers.Enqueue(pcf)
        Assert.Equal("""" & pcf & """に保存されました。", D.ClickForMessage("btnGetServerSetting"))
        Assert.Contains("MaxFileSize=", IO.File.ReadAllText(pcf))
    End Sub

    <Fact>
    Public Sub CancelStopsARunningConversion()
        Connect()
        Dim doc = D.PathOf("long.txt")
        ' 5000 lines keep the conversion running long enough to reach the converting state and be
        ' cancelled.
        IO.File.WriteAllText(doc, String.Join(vbLf, Enumerable.Repeat("line", 5000)))
        D.SetText("txtTargetFile1", doc)
        D.SetText("txtSaveFile1", D.PathOf("long.pdf"))
        D.WhenThen(Function() D.Text("lblStatus1") = "変換中. . .", Sub() D.Click("btnCancel1"))
        ' The only message is the cancel handler's. The convert handler shows none once CancelFlg
        ' stays set.
        Assert.Equal("キャンセルが完了しました。", D.ClickForMessage("btnConvert"))
        Assert.False(IO.File.Exists(D.PathOf("long.pdf")))
        ' The cancel handler clears the label, and the job handler enables its button again.
        Assert.Equal("", D.Text("lblStatus1"))
        Assert.True(D.Item(Of Control)("btnConvert").Enabled)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        D.Dispose()
    End Sub
End Class

''' <summary>The one call that tells from outside whether the form has released the library.</summary>
Friend Module NativeLibrary
    ''' <summary>
    ''' Declare without Ansi or Unicode passes strings as ANSI; this is the non-W entry point,
    ''' opened outside any form.
    ''' </summary>
    Public Declare Function awPDF_ConnectServer Lib "awPDF.dll" (ByVal Host As String, ByVal PortNo As Integer, ByRef SessionID As Integer) As Integer
End Module

''' <summary>
''' Each part class runs every inherited test against its own form.
''' </summary>
Public Class Part001Tests
    Inherits PartTests
    Public Sub New()
        MyBase.New(New PDF変換サンプル_VisualStudio2003VB_.Form1())
    End Sub
End Class

Public Class Part002Tests
    Inherits PartTests
    Public Sub New()
        MyBase.New(New PDF変換サンプル_VisualStudio2010VB_.Form1())
    End Sub

    <Fact>
    Public Sub Module1ReadsTheServerInterfaceVersion()
        Connect()
        ' Invoke copies the ByRef result back into the array, so args(1) holds the version after
        ' the call.
        Dim args As Object() = {D.Item(Of Integer)("SID"), Nothing}
        Dim module1 = D.Form.GetType().Assembly.GetType("PDF変換サンプル_VisualStudio2010VB_.Module1")
        ' The call returns 0 as a Long. Assert.Equal compares boxed values here, so a 0 of another
        ' type would not be equal.
        Assert.Equal(0L, module1.GetMethod("awPDF_GetServerInterfaceVersion").Invoke(Nothing, args))
        ' The version read directly must be the one that the connect listed on the form.
        Assert.Contains("サーバーインターフェースバージョン：" & args(1).ToString(), D.Text("lblServerInfo"))
    End Sub
End Class
