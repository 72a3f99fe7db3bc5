''' <summary>
''' Tests the Archive Schedule tab: the next target time for each period, the weekly day check, the
''' timer running an archive once the target passes, the new-file trigger and clearing it, and the
''' status bar countdown. StartOnSchedule fills both paths through SetPaths before opening the
''' schedule tab. SetSchedule picks a period and time, clicks set and reads back the private target
''' field through Harness.TargetTime. Tests also write that field, to a moment just passed or a few
''' minutes ahead, instead of waiting for real time. Expected targets are built from Date.Today and
''' Now.
''' </summary>
Public Class ScheduleTests

    Private Shared Function StartOnSchedule(ByVal vm As String, ByVal archive As String) As frmMAIN
        Dim main = Harness.StartMain()
        Harness.SetPaths(main, vm, archive)
        Harness.ClickTab(main, main.tabSchedulePage)
        Return main
    End Function

    ''' <summary>
    ''' A day of -1 leaves no day selected. Otherwise the index is used as a day of week, Sunday
    ''' being 0. When the click is refused, the returned target is still Date.MinValue.
    ''' </summary>
    Private Shared Function SetSchedule(ByVal main As frmMAIN, ByVal radio As RadioButton, ByVal hour As String, ByVal ampm As String, Optional ByVal day As Integer = -1) As Date
        radio.Checked = True
        main.cmbTimeList.SelectedItem = hour
        main.cmbAMPM.SelectedItem = ampm
        main.cmbDayList.SelectedIndex = day
        main.cmdSetSchedule.PerformClick()
        Return Harness.TargetTime(main)
    End Function

    <Fact> Public Sub SetSchedule_TargetsTheNextPeriod()
        Harness.RunOnUi(
            Sub()
                Dim main = StartOnSchedule(Harness.NewFolder(), Harness.NewFolder())
                Dim today = Date.Today
                Dim hourStart = today.AddHours(Now.Hour)
                ' Hourly ignores the chosen hour and targets the start of the next hour: at 14:37
                ' it gives 15:00.
                Assert.Equal(hourStart.AddHours(1), SetSchedule(main, main.radioHourly, "1", "A.M."))
                ' 12 A.M. is hour 0, which has always begun today.
                Assert.Equal(today.AddDays(1), SetSchedule(main, main.radioDaily, "12", "A.M."))
                ' Current hour as a 12-hour label: hour 0 gives 12, hour 13 gives 1.
                Dim h12 = If(Now.Hour Mod 12 = 0, 12, Now.Hour Mod 12)
                ' The current hour has already begun, so the daily target moves to the same hour
                ' tomorrow.
                Assert.Equal(hourStart.AddDays(1), SetSchedule(main, main.radioDaily, CStr(h12), If(Now.Hour >= 12, "P.M.", "A.M.")))
                ' 9 P.M. is hour 21.
                Assert.Equal(today.AddDays(15).AddHours(21), SetSchedule(main, main.radio15Days, "9", "P.M."))
                ' 1 P.M. is hour 13, thirty days ahead of today.
                Assert.Equal(today.AddDays(30).AddHours(13), SetSchedule(main, main.radio30Days, "1", "P.M."))
                Dim inTwoDays = today.AddDays(2)
                ' With the day two days ahead, the weekly target is that day at 3 A.M.
                Assert.Equal(inTwoDays.AddHours(3), SetSchedule(main, main.radioWeekly, "3", "A.M.", inTwoDays.DayOfWeek))
                Assert.Contains("Weekly schedule selected.", Harness.Log(main))
            End Sub)
    End Sub

    <Fact> Public Sub Weekly_WithNoDay_ShowsItsMessageAndSetsNothing()
        Harness.RunOnUi(
            Sub()
                Dim main = StartOnSchedule(Harness.NewFolder(), Harness.NewFolder())
                ' No day chosen, so the target field keeps its default value.
                Assert.Equal(Date.MinValue, SetSchedule(main, main.radioWeekly, "3", "A.M."))
                Assert.True(Harness.HasMessage("Please select a day of the week to schedule."))
                Assert.Contains("Day not selected error.", Harness.Log(main))
            End Sub)
    End Sub

    <Fact> Public Sub TargetTimePassing_RunsOneArchive_AndMovesTheTargetOn_WithAnotherTabShowing()
        Harness.RunOnUi(
            Sub()
                Dim vm As String = Nothing, archive As String = Nothing
                Harness.MakeMailboxes(vm, archive)
                ' Enough messages that the archive outlasts a tick of the timer.
                For i = 1 To 20
                    ' Three mailbox files plus these twenty make the 23 files expected.
                    File.WriteAllBytes(Path.Combine(vm, "Box2", i & ".wav"), New Byte() {1})
                Next
                Dim main = StartOnSchedule(vm, archive)
                ' Target for the next hour; a scheduled run moves the target back to this value,
                ' which is how completion is detected.
                Dim nextHour = SetSchedule(main, main.radioHourly, "1", "A.M.")
                Harness.ClickTab(main, main.tabMainPage)
                ' No one is at the machine to answer the boxes of the scheduled run.
                Harness.LeaveBoxesOpen = True
                Harness.TargetTime(main) = Now.AddSeconds(-1)
                Dim runs = Path.Combine(archive, "ARCHIVED_ALL_FOLDERS")
                ' The log is read only once the run waits on its boxes, as it is written from the timer's thread.
                Harness.WaitFor(Function() Harness.TargetTime(main) = nextHour, "the scheduled archive")
                ' Gives the run time to finish writing its log before it is read.
                Harness.Pump(2500)
                Dim run = Directory.GetDirectories(runs).Single()
                ' One run folder holding all 23 files across both mailboxes.
                Assert.Equal(23, Directory.GetFiles(run, "*", SearchOption.AllDirectories).Length)
                Assert.Contains("Total Files Copied: 23", Harness.Log(main))
                Harness.LeaveBoxesOpen = False
                ' Once boxes are answered again, the three the run left open are recorded.
                Harness.WaitFor(Function() Harness.Messages.Count = 3, "the boxes after the scheduled run")
            End Sub)
    End Sub

    <Fact> Public Sub NewMessage_IsArchived_UntilTheScheduleIsCleared()
        Harness.RunOnUi(
            Sub()
                Dim vm As String = Nothing, archive As String = Nothing
                Harness.MakeMailboxes(vm, archive)
                Dim main = StartOnSchedule(vm, archive)
                main.radioNewFileArrives.Checked = True
                main.cmdSetSchedule.PerformClick()
                File.WriteAllBytes(Path.Combine(vm, "Box2", "new.wav"), New Byte() {7, 7})
                ' Three mailbox files plus the new one give 4 copied.
                Harness.WaitFor(Function() Harness.Log(main).Contains("Total Files Copied: 4"), "the archive of the new message")
                Dim run = Directory.GetDirectories(Path.Combine(archive, "ARCHIVED_ALL_FOLDERS")).Single()
                ' The new file is copied byte for byte under its mailbox folder.
                Assert.Equal(New Byte() {7, 7}, File.ReadAllBytes(Path.Combine(run, "Box2", "new.wav")))

                main.cmdClearSchedule.PerformClick()
                For Each control As Control In {main.cmdSetSchedule, main.cmdClearSchedule, main.chkEmailNotify, main.cmbTimeList, main.cmbAMPM, main.cmbDayList}
                    Assert.False(control.Enabled, control.Name)
                Next
                ' Pumps before and after the later file give the watcher time to react if it still
                ' ran; one run folder must remain.
                Harness.Pump(1100)
                File.WriteAllBytes(Path.Combine(vm, "Box1", "later.wav"), New Byte() {8})
                Harness.Pump(2000)
                Assert.Single(Directory.GetDirectories(Path.Combine(archive, "ARCHIVED_ALL_FOLDERS")))
            End Sub)
    End Sub

    <Fact> Public Sub StatusBar_CountsDown()
        Harness.RunOnUi(
            Sub()
                Dim main = StartOnSchedule(Harness.NewFolder(), Harness.NewFolder())
                SetSchedule(main, main.radioHourly, "1", "A.M.")
                ' 3 minutes 30 seconds ahead, so the countdown reads 03m followed by the seconds;
                ' WaitFor allows for the timer's tick delay.
                Harness.TargetTime(main) = Now.AddMinutes(3).AddSeconds(30)
                Harness.WaitFor(Function() main.StatusBarPanel1.Text.StartsWith("Time till next scheduled archive : 03m "), "the countdown")
            End Sub)
    End Sub

End Class
