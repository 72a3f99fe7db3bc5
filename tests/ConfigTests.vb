Imports System.Net
Imports System.Net.Sockets
Imports System.Threading.Tasks

Public Class ConfigTests

    <Fact> Public Sub Folders_BothPathsOpenTheOtherTabs_AnEmptyOneReturnsToConfiguration()
        Harness.RunOnUi(
            Sub()
                Dim main = Harness.StartMain()
                ' Clicking btnPathTo leaves the schedule and main tabs disabled; they come back
                ' only once both paths are set and a tab click passes the check.
                main.btnPathTo.PerformClick()
                Assert.False(main.tabSchedulePage.Enabled)
                Assert.False(main.tabMainPage.Enabled)

                main.txtArchivePath.Text = Harness.NewFolder()
                Harness.ClickTab(main, main.tabSchedulePage)
                ' With only the archive path set, the tab click is refused with Error 618 and the
                ' options tab stays selected.
                Assert.True(Harness.HasMessage("Error 618: - Path Selection Error"))
                Assert.Same(main.tabOptionsPage, main.TabControl1.SelectedTab)
                Assert.False(main.tabSchedulePage.Enabled)

                main.txtPathLoc.Text = Harness.NewFolder()
                Harness.ClickTab(main, main.tabSchedulePage)
                Assert.Same(main.tabSchedulePage, main.TabControl1.SelectedTab)
                ' Once both paths are set, the same click enables the schedule, notify and main
                ' tabs together.
                Assert.True(main.tabSchedulePage.Enabled And main.tabNotify.Enabled And main.tabMainPage.Enabled)

                ' The archive path emptied, and its tab reached by keyboard, which no click checks.
                main.txtArchivePath.Text = ""
                main.TabControl1.SelectedTab = main.tabMainPage
                ' The button runs its own check of the archive path, so the empty path is caught
                ' here as well.
                main.cmdOpenArchive.PerformClick()
                Assert.True(Harness.HasMessage("Please enter a path to where the files will be archived to first."))
            End Sub)
    End Sub

    <Fact> Public Sub LoadList_ListsEachMailbox()
        Harness.RunOnUi(
            Sub()
                Dim vm As String = Nothing, archive As String = Nothing
                Dim main = Harness.StartWithMailboxList(vm, archive)
                ' The list is sorted first, because the test fixes which mailboxes appear but not
                ' the order they are listed in.
                Assert.Equal({Path.Combine(vm, "Box1"), Path.Combine(vm, "Box2")}, main.ChkLst1.Items.Cast(Of String).OrderBy(Function(i) i).ToArray())
                ' The log names each mailbox by its folder name alone, not by its full path.
                Assert.Contains("Folder: - Box2 Loaded", Harness.Log(main))
                Assert.True(main.ChkLst1.Enabled)
            End Sub)
    End Sub

    <Fact> Public Sub LoadList_WithNoMailboxes_ListsTheWaves_AndAMissingFolderLogsError610()
        Harness.RunOnUi(
            Sub()
                Dim vm = Harness.NewFolder()
                File.WriteAllBytes(Path.Combine(vm, "one.wav"), New Byte() {1})
                ' A text file next to the wave shows that only .wav files are listed when there
                ' are no subfolders.
                File.WriteAllBytes(Path.Combine(vm, "notes.txt"), New Byte() {1})
                Dim main = Harness.StartMain()
                Harness.SetPaths(main, vm, Harness.NewFolder())
                Harness.ClickTab(main, main.tabMainPage)
                main.Button2.PerformClick()
                Assert.True(Harness.HasMessage("NO SUB FOLDERS LOADED"))
                ' The list still shows the loose waves but stays disabled, so they cannot be
                ' checked.
                Assert.False(main.ChkLst1.Enabled)
                Assert.Equal({Path.Combine(vm, "one.wav")}, main.ChkLst1.Items.Cast(Of String).ToArray())

                ' Pointing at a folder that does not exist makes the reload log Error 610 and show
                ' a message.
                main.txtPathLoc.Text = Path.Combine(vm, "gone")
                main.Button2.PerformClick()
                Assert.Contains("Error 610", Harness.Log(main))
                Assert.True(Harness.HasMessage("Error Loading Folders"))
            End Sub)
    End Sub

    <Fact> Public Sub SavedSettings_AreRestoredAtTheNextStart()
        Harness.RunOnUi(
            Sub()
                ' Accented names check that both paths come back from the settings file character
                ' for character.
                Dim vm = Path.Combine(Harness.NewFolder(), "Boîte vocale"), archive = Path.Combine(Harness.NewFolder(), "Archivé")
                Dim main = Harness.StartMain()
                Harness.SetPaths(main, vm, archive)
                main.radioWeekly.Checked = True
                main.cmbTimeList.SelectedItem = "9"
                main.cmbAMPM.SelectedItem = "P.M."
                main.cmbDayList.SelectedItem = "Friday"
                main.txtEmail.Text = "desk@example.test"
                main.txtSMS.Text = "5551212@sms.example.test"
                main.txtSMTPSVR.Text = "127.0.0.1"
                main.txtUSERName.Text = "archiver"
                main.chkboxRequiresAuth.Checked = True
                Harness.ClickTab(main, main.tabMainPage)
                main.cmdSaveSettings.PerformClick()
                Assert.True(Harness.HasMessage("Settings Saved"))
                ' Settings.xml is written next to the executable, and each new form reads it at
                ' start-up.
                Assert.True(File.Exists(Harness.BesideExe("Settings.xml")))
                main.Dispose()
                ' Every value below must come from the file, since the first form has been
                ' disposed.
                Dim again = Harness.StartMain()
                Assert.Equal(vm, again.txtPathLoc.Text)
                Assert.Equal(archive, again.txtArchivePath.Text)
                Assert.True(again.radioWeekly.Checked)
                Assert.Equal("9", again.cmbTimeList.SelectedItem)
                Assert.Equal("P.M.", again.cmbAMPM.SelectedItem)
                Assert.Equal("Friday", again.cmbDayList.SelectedItem)
                Assert.Equal("desk@example.test", again.txtEmail.Text)
                Assert.Equal("5551212@sms.example.test", again.txtSMS.Text)
                Assert.Equal("127.0.0.1", again.txtSMTPSVR.Text)
                Assert.Equal("archiver", again.txtUSERName.Text)
                Assert.True(again.chkboxRequiresAuth.Checked)
            End Sub)
    End Sub

    ''' <summary>Takes one message on 127.0.0.1 port 25 and returns what the client sent.</summary>
    Private Shared Function ReceiveOneMail() As Task(Of String)
        ' Binds port 25 on loopback only; if another process holds that port, Start throws and the
        ' test fails before any click.
        Dim listener As New TcpListener(IPAddress.Loopback, 25)
        ' The listener starts before the task, so a connection made before AcceptTcpClient is
        ' reached waits in the listener's backlog instead of being refused.
        listener.Start()
        Return Task.Run(
            Function()
                Dim received As New Text.StringBuilder()
                Using client = listener.AcceptTcpClient(), stream = client.GetStream()
                    Dim reader As New StreamReader(stream)
                    ' AutoFlush sends each reply at once, and CRLF line endings are what SMTP
                    ' clients expect.
                    Dim writer As New StreamWriter(stream) With {.AutoFlush = True, .NewLine = vbCrLf}
                    ' An SMTP server speaks first, so the greeting goes out before anything is
                    ' read.
                    writer.WriteLine("220 localhost")
                    Dim inData = False
                    Do
                        Dim line = reader.ReadLine()
                        ' A closed connection ends the session even when no QUIT arrives.
                        If line Is Nothing Then Exit Do
                        received.AppendLine(line)
                        ' While in DATA mode, body lines get no reply until a line holding a
                        ' single dot, which is answered with 250; a header such as Subject: is
                        ' therefore recorded but not treated as a command.
                        If inData Then
                            If line = "." Then inData = False : writer.WriteLine("250 OK")
                        ElseIf line.StartsWith("DATA") Then
                            inData = True : writer.WriteLine("354 Go on")
                        ElseIf line.StartsWith("QUIT") Then
                            writer.WriteLine("221 Bye") : Exit Do
                        Else
                            ' Every other command, such as EHLO, MAIL FROM or RCPT TO, is accepted
                            ' with 250.
                            writer.WriteLine("250 OK")
                        End If
                    Loop
                End Using
                ' Each listener serves one session; stopping it frees port 25 for the next test.
                listener.Stop()
                ' The transcript holds the commands and the message with its headers, which the
                ' tests search.
                Return received.ToString()
            End Function)
    End Function

    Private Shared Function StartOnNotify() As frmMAIN
        Dim main = Harness.StartMain()
        ' Both paths are set first, because a tab click is refused while either one is empty.
        Harness.SetPaths(main, Harness.NewFolder(), Harness.NewFolder())
        Harness.ClickTab(main, main.tabNotify)
        main.txtEmail.Text = "desk@example.test"
        main.txtSMTPSVR.Text = "127.0.0.1"
        Return main
    End Function

    <Fact> Public Sub EmailTest_SendsToTheSmtpServer()
        Harness.RunOnUi(
            Sub()
                Dim main = StartOnNotify()
                Dim mail = ReceiveOneMail()
                main.Button5.PerformClick()
                ' Result blocks until the session ends with QUIT or a closed connection, so the
                ' whole transcript is present.
                Dim text = mail.Result
                ' The optional space accepts a client that writes MAIL FROM: either with or
                ' without a space before the address.
                Assert.Matches("MAIL FROM: ?<desk@example.test>", text)
                Assert.Matches("RCPT TO: ?<desk@example.test>", text)
                Assert.Contains("Subject: Report from VM Archive Manager", text)
                Assert.Contains("The action has been completed in VM Archive Manager", text)
                Assert.True(Harness.HasMessage("Test message sent successfully!"))
                Assert.Contains("Email setup tested successfully.", Harness.Log(main))
            End Sub)
    End Sub

    <Fact> Public Sub ScheduleNotification_SendsToTheSmtpServer()
        Harness.RunOnUi(
            Sub()
                Dim main = StartOnNotify()
                Harness.ClickTab(main, main.tabSchedulePage)
                main.radioHourly.Checked = True
                main.chkEmailNotify.Checked = True
                Dim mail = ReceiveOneMail()
                ' Setting the schedule with email notification on sends the completion message
                ' straight away; the test does not wait for any scheduled time.
                main.cmdSetSchedule.PerformClick()
                Dim text = mail.Result
                Assert.Matches("RCPT TO: ?<desk@example.test>", text)
                Assert.Contains("Subject: Report from VM Archive Manager", text)
                Assert.Contains("The Voicemail Archive Manager has completed its scheduled archive.", text)
                Assert.Contains("Email sent successfully.", Harness.Log(main))
            End Sub)
    End Sub

    <Fact> Public Sub EmailTest_WithNoServerDetails_OrARefusingServer_IsNotASuccess()
        Harness.RunOnUi(
            Sub()
                Dim main = StartOnNotify()
                main.txtSMTPSVR.Text = ""
                main.Button5.PerformClick()
                ' An empty server field is stopped before any connection is tried.
                Assert.True(Harness.HasMessage("You need to fill out all of the SMTP server information"))

                ' Nothing listens on port 25 now, so the connection is refused.
                main.txtSMTPSVR.Text = "127.0.0.1"
                main.Button5.PerformClick()
                Assert.True(Harness.HasMessage("The following exception occurred:"))
                ' A refused connection shows the exception and logs no success.
                Assert.DoesNotContain("Email setup tested successfully.", Harness.Log(main))
            End Sub)
    End Sub

    <Fact> Public Sub Menus_SelectTheirTabs_AndShowTheirMessages()
        Harness.RunOnUi(
            Sub()
                Dim main = Harness.StartMain()
                ' MenuItem5 shows the same empty archive path prompt as cmdOpenArchive, while
                ' MenuItem18, 19 and 13 only switch tabs.
                main.MenuItem5.PerformClick()
                Assert.True(Harness.HasMessage("Please enter a path to where the files will be archived to first."))
                main.MenuItem18.PerformClick()
                Assert.Same(main.tabSchedulePage, main.TabControl1.SelectedTab)
                main.MenuItem19.PerformClick()
                Assert.Same(main.tabNotify, main.TabControl1.SelectedTab)
                main.MenuItem13.PerformClick()
                Assert.Same(main.tabOptionsPage, main.TabControl1.SelectedTab)
                main.MenuItem9.PerformClick()
                main.MenuItem11.PerformClick()
                ' Expects one beta message for each of MenuItem9 and MenuItem11, and each of them
                ' also logs its own error number.
                Assert.Equal(2, Harness.Messages.Where(Function(m) m.Contains("Not Active in BETA Version.")).Count())
                Assert.Contains("Error 615", Harness.Log(main))
                Assert.Contains("Error 616", Harness.Log(main))
            End Sub)
    End Sub

    <Fact> Public Sub ScheduleTab_ShowsTheCurrentTime()
        Harness.RunOnUi(
            Sub()
                Dim main = Harness.StartMain()
                ' Pumping lets the form process its pending messages. After that, Label24 must
                ' hold a time that CDate can parse in the current culture and that falls within
                ' the two seconds before now.
                Harness.Pump(400)
                Assert.InRange(CDate(main.Label24.Text), Now.AddSeconds(-2), Now)
            End Sub)
    End Sub

    <Fact> Public Sub DirPart_KeepsThePathUpToItsLastBackslash()
        ' dirPart is plain string work, so the form is built directly, without Harness or the UI
        ' thread.
        Dim main As New frmMAIN()
        ' dirPart keeps everything up to and including the last backslash.
        Assert.Equal("C:\VM\", main.dirPart("C:\VM\a.wav"))
        Assert.Equal("C:\VM\Box1\", main.dirPart("C:\VM\Box1\a.wav"))
        ' With no backslash the result is empty, and a backslash only at the very start also gives
        ' an empty string rather than a lone backslash.
        Assert.Equal("", main.dirPart("a.wav"))
        Assert.Equal("", main.dirPart("\a.wav"))
        main.Dispose()
    End Sub

End Class
