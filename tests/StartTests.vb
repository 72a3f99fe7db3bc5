Imports System.Diagnostics

''' <summary>
''' Tests startup, the exit button, error report export and refusing the licence. The first three
''' run in the harness, which presses AGREE on the splash by itself. The DISAGREE test therefore
''' runs the built program under mono as a separate process and clicks that button through xdotool.
''' It then checks that the process ends with code 0 and that neither output stream mentions an
''' exception.
''' </summary>
Public Class StartTests

    <Fact> Public Sub Start_ShowsLicenceThenFourTabsInOrder()
        Harness.RunOnUi(
            Sub()
                Dim main = Harness.StartMain()
                Assert.Contains("End User Licence Agreement", Harness.LicenceText)
                Assert.True(main.Visible)
                Assert.Equal({"Configuration (Required)", "Archive Schedule", "Notification", "Archive Manager"},
                             main.TabControl1.TabPages.Cast(Of TabPage).Select(Function(p) p.Text).ToArray())
                ' The configuration tab is selected first.
                Assert.Same(main.tabOptionsPage, main.TabControl1.SelectedTab)
            End Sub)
    End Sub

    <Fact> Public Sub ExitButton_WritesTheReport_AndCloses()
        Harness.RunOnUi(
            Sub()
                Dim main = Harness.StartMain()
                Harness.SetPaths(main, Harness.NewFolder(), Harness.NewFolder())
                Harness.ClickTab(main, main.tabMainPage)
                ' Lists the mailboxes so the status list has entries before exiting.
                main.Button2.PerformClick()
                main.Button1.PerformClick()
                Application.DoEvents()
                Dim report = File.ReadAllLines(Harness.BesideExe("ErrorReport.txt"))
                Assert.EndsWith("Archive Manager Closed with no errors.", report(0))
                ' The report has one line per status list item, its first line ending with the
                ' closing text.
                Assert.Equal(main.lstStatus.Items.Count, report.Length)
                Assert.False(main.Visible)
            End Sub)
    End Sub

    <Fact> Public Sub ExportErrorList_WritesTheReport_AndTheProgramGoesOn()
        Harness.RunOnUi(
            Sub()
                Dim main = Harness.StartMain()
                main.MenuItem9.PerformClick()
                main.MenuItem16.PerformClick()
                Dim report = File.ReadAllLines(Harness.BesideExe("ErrorReport.txt"))
                ' After these two menu clicks, the report holds a single line carrying Error 615,
                ' and a box names the file.
                Assert.Single(report)
                Assert.Contains("Error 615", report(0))
                Assert.True(Harness.HasMessage("Error report exported to"))
                Assert.True(Harness.HasMessage("ErrorReport.txt"))
                Assert.True(main.Visible)
            End Sub)
    End Sub

    ''' <summary>
    ''' Runs the tool and returns its trimmed standard output; reading to the end before waiting
    ''' keeps a full pipe from stalling the child.
    ''' </summary>
    Private Shared Function Xdotool(ByVal args As String) As String
        Dim p = Process.Start(New ProcessStartInfo("xdotool", args) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim output = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        Return output.Trim()
    End Function

    ''' <summary>Runs the built program as its own process and clicks DISAGREE with xdotool.</summary>
    <Fact> Public Sub Disagree_EndsTheProgramCleanly_WithoutTheMainWindow()
        Dim info As New ProcessStartInfo("mono", "VMPROArchiveManager4.exe") With {
            .WorkingDirectory = Application.StartupPath, .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
        Dim program = Process.Start(info)
        ' Both streams are read asynchronously so that neither pipe fills while the program runs.
        Dim output = program.StandardOutput.ReadToEndAsync()
        Dim errors = program.StandardError.ReadToEndAsync()
        Dim disagree = ""
        ' Polls up to 150 times at 100 ms, about 15 s, for a window whose name is exactly
        ' DISAGREE.
        For i = 1 To 150
            disagree = Xdotool("search --name ^DISAGREE$")
            If disagree <> "" Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.NotEqual("", disagree)
        Threading.Thread.Sleep(500)
        ' Each control is an X window of its own, named after its text.
        Xdotool("mousemove --window " & disagree & " 10 10 click 1")
        ' A main window once open would keep the program running.
        Assert.True(program.WaitForExit(15000))
        ' Exit code 0, and no exception text in either stream.
        Assert.Equal(0, program.ExitCode)
        Assert.DoesNotContain("Exception", output.Result & errors.Result)
    End Sub

End Class
