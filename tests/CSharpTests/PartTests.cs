/*
 * Runs one shared xUnit suite against every Form1 that derives a test class from it. xUnit builds
 * a new instance for each test, so each test gets a fresh form and temp folder from FormDriver,
 * and Dispose tears both down. Tests type into controls and click them by member name. They check
 * results through message-box texts, label texts, Enabled flags and the PDFs the jobs write, read
 * back with qpdf. Most job tests call Connect first, because the job buttons stay disabled until a
 * session exists.
 */
using System;
using System.IO;
using System.Linq;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using Xunit;

namespace CSharpTests
{
    /// <summary>
    /// One test a job of a C# part, run on the part's Form1 as the program starts it. Each part's
    /// class below gives its form; the stand-in library (stubs/awPDF) does the work.
    /// </summary>
    public abstract class PartTests : IDisposable
    {
        protected readonly FormDriver D;

        protected PartTests(Form form)
        {
            // Constructing the driver shows the form, which must therefore load and initialize the
            // library before any test body runs.
            D = new FormDriver(form);
        }

        /// <summary>
        /// The port is typed as text, so parsing it is left to the form, just as for a user.
        /// </summary>
        void Connect()
        {
            D.SetText("txtHost", "localhost");
            D.SetText("txtPortNo", "8080");
            D.Click("btnConnect");
        }

        /// <summary>
        /// Accepts the error header, a blank line, then "ErrCode : " and four digits starting with
        /// 8. For example, "ErrCode : 8123" passes and "ErrCode : 123" fails. Text after the code
        /// is allowed, so a caller can still look for the library's message.
        /// </summary>
        static void AssertError(string message) => Assert.Matches(@"^エラーが発生しました。\r\n\r\nErrCode : 8\d{3}", message);

        [Fact]
        public void StartShowsTheLibraryAndClosingReleasesIt()
        {
            Assert.Matches(@"^ライブラリバージョン：\S+\r\n\r\nライブラリインターフェースバージョン：\d+$", D.Text("lblLibraryInfo"));
            Assert.Equal("", D.Text("lblServerInfo"));
            var sid = 0;
            // Calling the DLL directly in the same process shows that the form left it
            // initialized. After Close, the same call must fail, which is only possible if closing
            // the form disposed the library.
            Assert.Equal(0, NativeLibrary.awPDF_ConnectServer("localhost", 8080, ref sid));
            D.Form.Close();
            Assert.NotEqual(0, NativeLibrary.awPDF_ConnectServer("localhost", 8080, ref sid));
        }

        [Fact]
        public void ConnectLocksTheServerAndListsItsInformation()
        {
            Connect();
            Assert.False(D.Item<Control>("txtHost").Enabled);
            Assert.False(D.Item<Control>("txtPortNo").Enabled);
            foreach (var name in new[] { "btnDisconnect", "btnConvert", "btnCombine", "btnRotate", "btnDelete", "btnRemoveSecurity", "btnGetServerSetting" })
                Assert.True(D.Item<Control>(name).Enabled, name);
            // Entries are separated by blank lines. The host and port are echoed first, eight
            // entries come in all, and none may carry an error code.
            var entries = D.Text("lblServerInfo").Split(new[] { "\r\n\r\n" }, StringSplitOptions.None);
            Assert.Equal(new[] { "ホスト名：localhost", "ポート番号：8080" }, entries.Take(2));
            Assert.Equal(8, entries.Length);
            Assert.DoesNotContain(entries, entry => entry.Contains("ErrCode"));
        }

        [Fact]
        public void ConnectToAHostThatDoesNotResolveShowsTheError()
        {
            // The .invalid top-level domain is reserved and never resolves, so the connect must
            // fail and leave the form unconnected.
            D.SetText("txtHost", "no-such-host.invalid");
            D.SetText("txtPortNo", "8080");
            AssertError(D.ClickForMessage("btnConnect"));
            Assert.True(D.Item<Control>("txtHost").Enabled);
            Assert.False(D.Item<Control>("btnConvert").Enabled);
        }

        [Fact]
        public void DisconnectUnlocksTheServer()
        {
            Connect();
            D.Click("btnDisconnect");
            Assert.True(D.Item<Control>("txtHost").Enabled);
            Assert.True(D.Item<Control>("btnConnect").Enabled);
            Assert.False(D.Item<Control>("btnConvert").Enabled);
            Assert.False(D.Item<Control>("btnGetServerSetting").Enabled);
            Assert.Equal("", D.Text("lblServerInfo"));
        }

        [Theory]
        [InlineData("1")]
        [InlineData("2")]
        public void SettingsFileCheckBoxTogglesItsControls(string n)
        {
            // For n = "2" this gives txtConfigFile2, btnRefConfig2, txtOwnerPassword2 and
            // txtUserPassword2; two clicks must bring them back to disabled.
            var names = new[] { "txtConfigFile" + n, "btnRefConfig" + n, "txtOwnerPassword" + n, "txtUserPassword" + n };
            Assert.All(names, name => Assert.False(D.Item<Control>(name).Enabled, name));
            D.Click("cbConfigFile" + n);
            Assert.All(names, name => Assert.True(D.Item<Control>(name).Enabled, name));
            D.Click("cbConfigFile" + n);
            Assert.All(names, name => Assert.False(D.Item<Control>(name).Enabled, name));
        }

        [Fact]
        public void BrowseTakesTheFileAndProposesTheOutputName()
        {
            var doc = D.PathOf("a.txt");
            File.WriteAllText(doc, "a");
            // The driver's ticker takes this path off the queue when the open dialog appears and
            // confirms it.
            D.Answers.Enqueue(doc);
            D.Click("btnRefTarget1");
            Assert.Equal(doc, D.Text("txtTargetFile1"));
            Assert.Equal(D.PathOf("a.pdf"), D.Text("txtSaveFile1"));
            var pdf = D.MakePdf("b.pdf", 1);
            D.Answers.Enqueue(pdf);
            D.Click("btnRefTarget2_3");
            Assert.Equal(pdf, D.Text("txtTargetFile2_3"));
            // For a source that is already a .pdf, the proposed name gets a "(1)" suffix so the
            // output cannot be the input.
            Assert.Equal(D.Dir + @"\b(1).pdf", D.Text("txtSaveFile2"));
            D.Answers.Enqueue(doc);
            // The browse button for the settings file stays disabled until the check box is
            // ticked.
            D.Click("cbConfigFile1");
            D.Click("btnRefConfig1");
            Assert.Equal(doc, D.Text("txtConfigFile1"));
        }

        [Fact]
        public void BrowseForTheOutputTakesTheFile()
        {
            D.Answers.Enqueue(D.PathOf("out.pdf"));
            D.Click("btnRefSaveFile4");
            Assert.Equal(D.PathOf("out.pdf"), D.Text("txtSaveFile4"));
        }

        [Fact]
        public void ConvertMakesThePdf()
        {
            Connect();
            var doc = D.PathOf("letter.txt");
            File.WriteAllText(doc, "Hello");
            D.SetText("txtTargetFile1", doc);
            D.SetText("txtSaveFile1", D.PathOf("letter.pdf"));
            Assert.Equal("PDF変換が完了しました。", D.ClickForMessage("btnConvert"));
            // The result starts with qpdf's exit code, so "0:1" means the file opened cleanly and
            // has one page.
            Assert.StartsWith("0:1", FormDriver.Qpdf("--show-npages", D.PathOf("letter.pdf")));
            Assert.True(D.Item<Control>("btnConvert").Enabled);
            // A second run with the same settings onto the output just written must fail with a
            // coded error, not a crash.
            AssertError(D.ClickForMessage("btnConvert"));
        }

        [Fact]
        public void ConvertWithASecuritySettingsFileEncrypts()
        {
            Connect();
            var config = D.PathOf("secure.pcf");
            File.WriteAllText(config, "Security=1\r\n");
            D.Click("cbConfigFile1");
            D.SetText("txtConfigFile1", config);
            D.SetText("txtOwnerPassword1", "owner");
            D.SetText("txtUserPassword1", "user");
            D.SetText("txtTargetFile1", D.MakePdf("in.pdf", 2));
            D.SetText("txtSaveFile1", D.PathOf("out.pdf"));
            Assert.Equal("PDF変換が完了しました。", D.ClickForMessage("btnConvert"));
            Assert.StartsWith("0:", FormDriver.Qpdf("--requires-password", D.PathOf("out.pdf")));
            // Both passwords must open the result, and the page sizes 100 and 101 show that the
            // pages passed through unchanged.
            Assert.Equal("100,101", FormDriver.Pages(D.PathOf("out.pdf"), "user"));
            Assert.Equal("100,101", FormDriver.Pages(D.PathOf("out.pdf"), "owner"));
        }

        [Fact]
        public void AJobThatCannotStartShowsTheCodeAndCanBeTriedAgain()
        {
            Connect();
            D.Click("cbConfigFile1");
            D.SetText("txtConfigFile1", D.PathOf("missing.pcf"));
            // A settings file that does not exist stops the job before it starts. The job button
            // must come back and the cancel button must stay off.
            AssertError(D.ClickForMessage("btnConvert"));
            Assert.True(D.Item<Control>("btnConvert").Enabled);
            Assert.False(D.Item<Control>("btnCancel1").Enabled);
            D.SetText("txtTargetFile2_2", D.PathOf("missing.pdf"));
            // The combine job reports errors in a shorter form: the header followed directly by
            // the code, without a line break or label.
            Assert.Matches(@"^エラーが発生しました。8\d{3}$", D.ClickForMessage("btnCombine"));
            Assert.True(D.Item<Control>("btnCombine").Enabled);
            Assert.False(D.Item<Control>("btnCancel2").Enabled);
        }

        [Fact]
        public void CombineJoinsTheRowsInOrderSkippingEmptyOnes()
        {
            Connect();
            D.SetText("txtTargetFile2_1", D.MakePdf("one.pdf", 2));
            D.SetText("txtTargetFile2_3", D.MakePdf("three.pdf", 1));
            D.SetText("txtSaveFile2", D.PathOf("all.pdf"));
            Assert.Equal("ファイル結合が完了しました。", D.ClickForMessage("btnCombine"));
            // Rows 1 and 3 are used and the empty row 2 is skipped, so one.pdf's 100,101 is
            // followed by three.pdf's 100.
            Assert.Equal("100,101,100", FormDriver.Pages(D.PathOf("all.pdf")));
        }

        [Fact]
        public void RotateTurnsTheRangeByEachAngle()
        {
            Connect();
            // With four pages, "2, 4-" selects pages 2 and 4, so the expected layout is
            // 100,101@a,102,103@a.
            D.SetText("txtTargetFile3", D.MakePdf("locked.pdf", 4, "owner", "user"));
            D.SetText("txtPageRange3", "2, 4-");
            D.SetText("txtRotatePassword", "user");
            D.Item<CheckBox>("cbRemoveSecurity3").Checked = true;
            // Every pass of the loop writes the same output file, which is why overwriting has to
            // be allowed.
            D.Item<CheckBox>("cbOverWrite3").Checked = true;
            D.SetText("txtSaveFile3", D.PathOf("turned.pdf"));
            foreach (var angle in new[] { "1:270", "2:180", "3:90" })
            {
                // angle[0] picks the radio button's number and Substring(2) the degrees it stands
                // for, e.g. "2:180" selects rbRotateAngle2 and expects 180.
                D.Item<RadioButton>("rbRotateAngle" + angle[0]).Checked = true;
                Assert.Equal("ページ回転が完了しました。", D.ClickForMessage("btnRotate"));
                var turned = angle.Substring(2);
                Assert.Equal($"100,101@{turned},102,103@{turned}", FormDriver.Pages(D.PathOf("turned.pdf")));
            }
            // Exit 2 shows that the rotated output carries no encryption, since cbRemoveSecurity3
            // was ticked.
            Assert.StartsWith("2:", FormDriver.Qpdf("--requires-password", D.PathOf("turned.pdf")));
            D.SetText("txtPageRange3", "2-x");
            AssertError(D.ClickForMessage("btnRotate"));
        }

        [Fact]
        public void DeleteRemovesTheRange()
        {
            Connect();
            D.SetText("txtTargetFile4", D.MakePdf("locked.pdf", 4, "owner", "user"));
            // Removing pages 1 and 3 of four leaves 101 and 103. Security is not removed here, so
            // the output still needs a password.
            D.SetText("txtPageRange4", "1 3");
            D.SetText("txtDeletePassword", "owner");
            D.SetText("txtSaveFile4", D.PathOf("kept.pdf"));
            Assert.Equal("ページ削除が完了しました。", D.ClickForMessage("btnDelete"));
            Assert.Equal("101,103", FormDriver.Pages(D.PathOf("kept.pdf"), "user"));
            Assert.StartsWith("0:", FormDriver.Qpdf("--requires-password", D.PathOf("kept.pdf")));
        }

        [Fact]
        public void RemoveSecurityDecryptsWithThePassword()
        {
            Connect();
            D.SetText("txtTargetFile5", D.MakePdf("locked.pdf", 1, "owner", "user"));
            D.SetText("txtSaveFile5", D.PathOf("open.pdf"));
            D.SetText("txtSecurityPassword", "wrong");
            var message = D.ClickForMessage("btnRemoveSecurity");
            AssertError(message);
            // The error message must pass on the library's own reason, and no output file may
            // appear.
            Assert.Contains("invalid password", message);
            Assert.False(File.Exists(D.PathOf("open.pdf")));
            D.SetText("txtSecurityPassword", "owner");
            Assert.Equal("セキュリティ解除が完了しました。", D.ClickForMessage("btnRemoveSecurity"));
            Assert.StartsWith("2:", FormDriver.Qpdf("--requires-password", D.PathOf("open.pdf")));
        }

        [Fact]
        public void SaveServerSettingsWritesTheFile()
        {
            Connect();
            var pcf = D.PathOf("server.pcf");
            D.Answers.Enqueue(pcf);
            // The save dialog is answered from Answers; the message quotes the chosen path.
            Assert.Equal("\"" + pcf + "\"に保存されました。", D.ClickForMessage("btnGetServerSetting"));
            Assert.Contains("MaxFileSize=", File.ReadAllText(pcf));
        }

        [Fact]
        public void CancelStopsARunningConversion()
        {
            Connect();
            var doc = D.PathOf("long.txt");
            // 5000 lines make the conversion last long enough to be caught in the processing
            // state.
            File.WriteAllText(doc, string.Join("\n", Enumerable.Repeat("line", 5000)));
            D.SetText("txtTargetFile1", doc);
            D.SetText("txtSaveFile1", D.PathOf("long.pdf"));
            // WhenThen clicks Cancel from a timer tick while the convert click is still running,
            // so the single expected message is the cancel confirmation.
            D.WhenThen(() => D.Text("lblStatus1") == "変換中. . .", () => D.Click("btnCancel1"));
            Assert.Equal("キャンセルが完了しました。", D.ClickForMessage("btnConvert"));
            Assert.False(File.Exists(D.PathOf("long.pdf")));
            Assert.Equal("", D.Text("lblStatus1"));
        }

        /// <summary>
        /// Closes the form, stops the driver's timers and deletes the temp folder after every test.
        /// </summary>
        public void Dispose() => D.Dispose();
    }

    /// <summary>The one call that tells from outside whether the form has released the library.</summary>
    static class NativeLibrary
    {
        /// <summary>
        /// Declares the same DLL name as the form, so the call reaches the module the form already
        /// loaded and sees its state.
        /// </summary>
        [DllImport("awPDF.dll")] public static extern int awPDF_ConnectServer(string Host, int PortNo, ref int SessionID);
    }

    public class Part003Tests : PartTests
    {
        /// <summary>
        /// xUnit runs every inherited Fact and Theory once for each derived class, here against one
        /// form.
        /// </summary>
        public Part003Tests() : base(new PDFVisualStudio2003C.Form1()) { }
    }

    public class Part004Tests : PartTests
    {
        public Part004Tests() : base(new C_Sample.Form1()) { }
    }
}
