using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Text.RegularExpressions;
using System.Windows.Forms;
using Xunit;

namespace CSharpTests
{
    /// <summary>
    /// Drives a part's Form1 as a person would: shows it, reaches its controls by name, answers the
    /// file dialogs with the paths queued in Answers, and closes each message box after keeping its
    /// text in Messages. Also makes the PDF files that the tests work on, and reads results with qpdf.
    /// </summary>
    public class FormDriver : IDisposable
    {
        const BindingFlags Flags = BindingFlags.Instance | BindingFlags.Public | BindingFlags.NonPublic;

        public readonly Form Form;
        public readonly string Dir = Path.Combine(Path.GetTempPath(), "cstests" + Guid.NewGuid().ToString("N"));
        public readonly List<string> Messages = new List<string>();
        public readonly Queue<string> Answers = new Queue<string>();
        readonly Timer Waiter = new Timer { Interval = 20 };
        Func<bool> pendingWhen;
        Action pendingAction;
        readonly Timer Ticker = new Timer { Interval = 20 };

        public FormDriver(Form form)
        {
            Directory.CreateDirectory(Dir);
            // Mono's file dialog opens on the desktop folder and complains when there is none.
            Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory));
            Waiter.Tick += Waiter_Tick;
            Ticker.Tick += Ticker_Tick;
            Form = form;
            form.Show();
            Ticker.Start();
        }

        public T Item<T>(string name)
        {
            var p = Form.GetType().GetProperty(name, Flags);
            return (T)(p != null ? p.GetValue(Form) : Form.GetType().GetField(name, Flags).GetValue(Form));
        }

        public string Text(string name) => Item<Control>(name).Text;

        public void SetText(string name, string value) => Item<Control>(name).Text = value;

        public void Click(string name)
        {
            var c = Item<Control>(name);
            var page = c.Parent;
            while (page != null && !(page is TabPage))
                page = page.Parent;
            if (page != null) ((TabControl)page.Parent).SelectedTab = (TabPage)page;
            if (c is Button b)
                b.PerformClick();
            else
                typeof(Control).GetMethod("OnClick", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(c, new object[] { EventArgs.Empty });
        }

        /// <summary>Clicks name and gives the one message box that the click shows.</summary>
        public string ClickForMessage(string name)
        {
            Messages.Clear();
            Click(name);
            Assert.Single(Messages);
            return Messages[0];
        }

        /// <summary>Runs action once, on the first tick at which condition holds, while the form works.</summary>
        public void WhenThen(Func<bool> condition, Action action)
        {
            pendingAction = action;
            pendingWhen = condition;
            Waiter.Start();
        }

        /// <summary>A separate timer: the one that closes message boxes must go on ticking while the action shows one.</summary>
        void Waiter_Tick(object sender, EventArgs e)
        {
            if (pendingWhen())
            {
                Waiter.Stop();
                pendingAction();
            }
        }

        public string PathOf(string name) => Path.Combine(Dir, name);

        void Ticker_Tick(object sender, EventArgs e)
        {
            foreach (var f in Application.OpenForms.Cast<Form>().ToArray())
            {
                if (f.GetType().Name == "MessageBoxForm")
                {
                    Messages.Add((string)f.GetType().GetField("msgbox_text", BindingFlags.Instance | BindingFlags.NonPublic).GetValue(f));
                    f.Close();
                }
                else if (f.GetType().Name == "DialogForm" && f.Visible && Answers.Count > 0)
                {
                    var all = Descendants(f);
                    var answer = Answers.Dequeue();
                    f.BeginInvoke((Action)(() =>
                    {
                        all.OfType<ComboBox>().First(c => c.DropDownStyle == ComboBoxStyle.DropDown).Text = answer;
                        all.OfType<Button>().First(b => b.Text == "Open" || b.Text == "Save").PerformClick();
                    }));
                }
            }
        }

        static List<Control> Descendants(Control c)
        {
            var all = new List<Control>();
            foreach (Control child in c.Controls)
            {
                all.Add(child);
                all.AddRange(Descendants(child));
            }
            return all;
        }

        /// <summary>Writes a PDF of pages whose sizes are 100, 101, ... points, encrypted when owner is given.</summary>
        public string MakePdf(string name, int pages, string owner = null, string user = "")
        {
            var raw = PathOf(name + ".raw");
            var kids = string.Join(" ", Enumerable.Range(0, pages).Select(i => $"{i + 3} 0 R"));
            var body = $"%PDF-1.4\n1 0 obj <</Type/Catalog/Pages 2 0 R>> endobj\n2 0 obj <</Type/Pages/Kids[{kids}]/Count {pages}>> endobj\n";
            for (var i = 0; i < pages; i++)
                body += $"{i + 3} 0 obj <</Type/Page/Parent 2 0 R/MediaBox[0 0 {100 + i} {100 + i}]>> endobj\n";
            File.WriteAllText(raw, body + $"trailer <</Root 1 0 R/Size {pages + 3}>>\n%%EOF\n");
            var pdf = PathOf(name);
            if (owner == null) Qpdf(raw, pdf); else Qpdf("--encrypt", user, owner, "256", "--", raw, pdf);
            return pdf;
        }

        /// <summary>Runs qpdf and gives what it printed; warnings (exit 3) are not failures.</summary>
        public static string Qpdf(params string[] args)
        {
            var info = new ProcessStartInfo("qpdf", string.Join(" ", args.Select(a => "\"" + a + "\""))) { UseShellExecute = false, RedirectStandardOutput = true, RedirectStandardError = true };
            using (var p = Process.Start(info))
            {
                var output = p.StandardOutput.ReadToEnd() + p.StandardError.ReadToEnd();
                p.WaitForExit();
                return p.ExitCode + ":" + output.Trim();
            }
        }

        /// <summary>The pages in order, each as its size and any rotation ("100,101@90"), read with password.</summary>
        public static string Pages(string pdf, string password = "")
        {
            var qdf = Qpdf("--qdf", "--object-streams=disable", "--password=" + password, "--decrypt", pdf, "-");
            return string.Join(",", qdf.Split(new[] { "%% Page " }, StringSplitOptions.None).Skip(1).Select(page =>
                Regex.Match(page, @"/MediaBox \[\s*0\s+0\s+(\d+)").Groups[1].Value +
                Regex.Match(page, @"/Rotate (\d+)").Groups[1].Value.Insert(0, "@").TrimEnd('@')));
        }

        public void Dispose()
        {
            Ticker.Stop();
            Waiter.Stop();
            Form.Close();
            Directory.Delete(Dir, true);
            // Mono runs finalizers on a thread of its own: let this test's run now, not during the next test's job.
            GC.Collect();
            GC.WaitForPendingFinalizers();
        }
    }
}
