''' <summary>
''' Drives a part's Form1 as a person would: shows it, reaches its controls by name, answers the
''' file dialogs with the paths queued in Answers (Nothing cancels the dialog), and closes each message box after keeping its
''' text in Messages. Also makes the PDF files that the tests work on, and reads results with qpdf.
''' </summary>
Public Class FormDriver
    Implements IDisposable

    Public ReadOnly Form As Form
    ' Japanese characters in the folder name: the jobs must pass such paths to the library whole.
    Public ReadOnly Dir As String = IO.Path.Combine(IO.Path.GetTempPath(), "vbtests" & Guid.NewGuid().ToString("N") & "日本語の作業フォルダ名")
    Public ReadOnly Messages As New List(Of String)
    Public ReadOnly Answers As New Queue(Of String)
    Private WithEvents Waiter As New Timer With {.Interval = 20}
    Private pendingWhen As Func(Of Boolean), pendingAction As Action
    Private WithEvents Ticker As New Timer With {.Interval = 20}

    Public Sub New(form As Form)
        IO.Directory.CreateDirectory(Dir)
        ' Mono's file dialog opens on the desktop folder and complains when there is none.
        IO.Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory))
        Me.Form = form
        form.Show()
        Ticker.Start()
    End Sub

    Public Function Item(Of T)(name As String) As T
        Dim flags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic
        Dim p = Form.GetType().GetProperty(name, flags)
        Return CType(If(p IsNot Nothing, p.GetValue(Form), Form.GetType().GetField(name, flags).GetValue(Form)), T)
    End Function

    Public Function Text(name As String) As String
        Return Item(Of Control)(name).Text
    End Function

    Public Sub SetText(name As String, value As String)
        Item(Of Control)(name).Text = value
    End Sub

    Public Sub Click(name As String)
        Dim c = Item(Of Control)(name)
        Dim page = c.Parent
        While page IsNot Nothing AndAlso Not TypeOf page Is TabPage
            page = page.Parent
        End While
        If page IsNot Nothing Then CType(page.Parent, TabControl).SelectedTab = CType(page, TabPage)
        If TypeOf c Is Button Then
            CType(c, Button).PerformClick()
        Else
            GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(c, {EventArgs.Empty})
        End If
    End Sub

    ''' <summary>Clicks name and gives the one message box that the click shows.</summary>
    Public Function ClickForMessage(name As String) As String
        Messages.Clear()
        Click(name)
        Assert.Single(Messages)
        Return Messages(0)
    End Function

    ''' <summary>Runs action once, on the first tick at which condition holds, while the form works.</summary>
    Public Sub WhenThen(condition As Func(Of Boolean), action As Action)
        pendingAction = action
        pendingWhen = condition
        Waiter.Start()
    End Sub

    ''' <summary>A separate timer: the one that closes message boxes must go on ticking while the action shows one.</summary>
    Private Sub Waiter_Tick(sender As Object, e As EventArgs) Handles Waiter.Tick
        If pendingWhen() Then
            Waiter.Stop()
            pendingAction()
        End If
    End Sub

    Public Function PathOf(name As String) As String
        Return IO.Path.Combine(Dir, name)
    End Function

    Private Sub Ticker_Tick(sender As Object, e As EventArgs) Handles Ticker.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            If f.GetType().Name = "MessageBoxForm" Then
                Messages.Add(CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(f)))
                f.Close()
            ElseIf f.GetType().Name = "DialogForm" AndAlso f.Visible AndAlso Answers.Count > 0 Then
                Dim all = Descendants(f)
                Dim answer = Answers.Dequeue()
                f.BeginInvoke(Sub()
                                  If answer IsNot Nothing Then all.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = answer
                                  all.OfType(Of Button)().First(Function(b) If(answer Is Nothing, b.Text = "Cancel", b.Text = "Open" OrElse b.Text = "Save")).PerformClick()
                              End Sub)
            End If
        Next
    End Sub

    Private Shared Function Descendants(c As Control) As List(Of Control)
        Dim all As New List(Of Control)
        For Each child As Control In c.Controls
            all.Add(child)
            all.AddRange(Descendants(child))
        Next
        Return all
    End Function

    ''' <summary>Writes a PDF of pages whose sizes are 100, 101, ... points, encrypted when owner is given.</summary>
    Public Function MakePdf(name As String, pages As Integer, Optional owner As String = Nothing, Optional user As String = "") As String
        Dim raw = PathOf(name & ".raw")
        Dim kids = String.Join(" ", Enumerable.Range(0, pages).Select(Function(i) $"{i + 3} 0 R"))
        Dim body = $"%PDF-1.4{vbLf}1 0 obj <</Type/Catalog/Pages 2 0 R>> endobj{vbLf}2 0 obj <</Type/Pages/Kids[{kids}]/Count {pages}>> endobj{vbLf}"
        For i = 0 To pages - 1
            body &= $"{i + 3} 0 obj <</Type/Page/Parent 2 0 R/MediaBox[0 0 {100 + i} {100 + i}]>> endobj{vbLf}"
        Next
        IO.File.WriteAllText(raw, body & $"trailer <</Root 1 0 R/Size {pages + 3}>>{vbLf}%%EOF{vbLf}")
        Dim pdf = PathOf(name)
        If owner Is Nothing Then Qpdf(raw, pdf) Else Qpdf("--encrypt", user, owner, "256", "--", raw, pdf)
        Return pdf
    End Function

    ''' <summary>Runs qpdf and gives what it printed; warnings (exit 3) are not failures.</summary>
    Public Shared Function Qpdf(ParamArray args As String()) As String
        Dim info As New ProcessStartInfo("qpdf", String.Join(" ", args.Select(Function(a) """" & a & """"))) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
        Using p = Process.Start(info)
            Dim output = p.StandardOutput.ReadToEnd() & p.StandardError.ReadToEnd()
            p.WaitForExit()
            Return p.ExitCode & ":" & output.Trim()
        End Using
    End Function

    ''' <summary>The pages in order, each as its size and any rotation ("100,101@90"), read with password.</summary>
    Public Shared Function Pages(pdf As String, Optional password As String = "") As String
        Dim qdf = Qpdf("--qdf", "--object-streams=disable", "--password=" & password, "--decrypt", pdf, "-")
        Return String.Join(",", qdf.Split({"%% Page "}, StringSplitOptions.None).Skip(1).Select(Function(page) _
            System.Text.RegularExpressions.Regex.Match(page, "/MediaBox \[\s*0\s+0\s+(\d+)").Groups(1).Value &
            System.Text.RegularExpressions.Regex.Match(page, "/Rotate (\d+)").Groups(1).Value.Insert(0, "@").TrimEnd("@"c)))
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Ticker.Stop()
        Waiter.Stop()
        Form.Close()
        IO.Directory.Delete(Dir, True)
        ' Mono runs finalizers on a thread of its own: let this test's run now, not during the next test's job.
        GC.Collect()
        GC.WaitForPendingFinalizers()
    End Sub
End Class
