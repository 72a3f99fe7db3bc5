' Menu, picture-box and button handlers for the main form. They open folders and web pages, switch
' tabs, export the status log, start the WAV player, save and load settings as XML, and run the
' archive schedule. For scheduling, cmdSetSchedule_Click turns the chosen hour into 24-hour form
' and picks a mode from the radio buttons. It then either arms FSW1 or calls a schedule helper,
' which sets the shared targetTime and restarts tmrSchedule through SetAlarm. On each tick,
' tmrSchedule_Elapsed compares targetTime with now and either updates the countdown or archives
' and reschedules. SaveItemsXML and ReadItemsXML share Settings.xml and its element names, so they
' must change together.
Imports System.Xml
Imports System.Threading
Imports System.Diagnostics
Imports System.IO
Imports System


Partial Public Class frmMAIN
    Inherits System.Windows.Forms.Form

#Region "Error Handler"

    ''' <summary>
    ''' Shows a notice and logs an Error 615 line; inserting at index 0 keeps lstStatus newest
    ''' first, which the error report export relies on for its order.
    ''' </summary>
    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        MsgBox("Not Active in BETA Version.", MsgBoxStyle.OKOnly + MsgBoxStyle.Information, "Not yet active - Error: 615")
        lstStatus.Items.Insert(0, Now & "    " & "Error 615: - BETA Error - Not yet active - Help Contents Item")
    End Sub

    ''' <summary>
    ''' Same notice-and-log pattern as the other placeholder item, with code 616.
    ''' </summary>
    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        MsgBox("Not Active in BETA Version.", MsgBoxStyle.OKOnly + MsgBoxStyle.Information, "Not yet active - Error: 616")
        lstStatus.Items.Insert(0, Now & "    " & "Error 616: - BETA Error - Not yet active - Update Menu Item")
    End Sub

#End Region

#Region "Sorce Dir"

    'The way to open the archives folder 1-19-2005
    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        ' An empty archive path is refused; any other text goes to Process.Start, which hands it
        ' to the shell, so a folder path opens in the file explorer.
        If txtArchivePath.Text = "" Then
            MsgBox("Please enter a path to where the files will be archived to first.", MsgBoxStyle.Exclamation, "Archive Folder Error")
        Else
            System.Diagnostics.Process.Start(txtArchivePath.Text)
        End If
    End Sub

#End Region

#Region "Visit Website"
    'This is the code for the website Visit Option 3-9-2005
    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        ' Passing a web address to Process.Start lets the shell open it in the default browser.
        System.Diagnostics.Process.Start("http://www.archivetools.example")
    End Sub
#End Region

#Region "Suggestion Report"
    ''' <summary>
    ''' Opens the suggestion page in the default browser.
    ''' </summary>
    Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
        System.Diagnostics.Process.Start("http://archivetools.example/vmarchive_suggestion_report_tool.asp")
    End Sub
#End Region

#Region "Report An Error"
    'This opens a page to gather information from the users to do error reporting.
    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click

        ' Opens the bug report page in the default browser.
        System.Diagnostics.Process.Start("http://archivetools.example/vmarchive_bug_report_tool.asp")

    End Sub
#End Region

#Region "Error Reporting"

    ''' <summary>
    ''' Writes each lstStatus entry to ErrorReport.txt in the application folder. The StreamWriter
    ''' constructor replaces any earlier file, so each export holds only the current log, newest
    ''' entry first.
    ''' </summary>
    Private Sub MenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem16.Click
        Dim ErrorReport As StreamWriter
        ErrorReport = New StreamWriter(Application.StartupPath & "\" & "ErrorReport.txt")
        ' itm is a String, so each list item is converted as the loop reads it; the handlers in
        ' this file insert only strings.
        Dim itm As String
        For Each itm In lstStatus.Items
            ' Now is prefixed at export time, in front of the timestamp each entry already
            ' carries, so every line has two times.
            ErrorReport.WriteLine(Now & itm)
        Next
        ' Closing flushes the buffered text to disk; until then the file may be empty.
        ErrorReport.Close()
        MsgBox("Error report exported to" & vbCrLf & vbCrLf & _
                Application.StartupPath & "\" & "ErrorReport.txt" & vbCrLf & vbCrLf & _
                "Please send it to the support department at development@archivetools.example", _
                MsgBoxStyle.OKOnly + MsgBoxStyle.Information, "Error report export")
    End Sub

#End Region

#Region "Options Page Item"

    Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click
        ' Jumps straight to the options tab.
        Me.TabControl1.SelectedTab = Me.tabOptionsPage
    End Sub

#End Region

#Region "VIsit Website About"
    'Visit the website About page
    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        ' Opens the about page in the default browser.
        System.Diagnostics.Process.Start("http://www.archivetools.example/voicemail_archive_manager_about.htm")
    End Sub

#End Region

#Region "Notifications"
    Private Sub MenuItem19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem19.Click
        ' Jumps straight to the notification tab.
        Me.TabControl1.SelectedTab = Me.tabNotify
    End Sub
#End Region

#Region "Wav Player"

    ''' <summary>
    ''' The player form is created first but shown only when waveOutGetNumDevs reports at least one
    ''' output device; with zero, the error box appears and the form is never shown.
    ''' </summary>
    Private Sub MenuItem17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem17.Click
        Dim MyWave As New frmWAVPlayer()
        Dim DevCount As Long
        DevCount = waveOutGetNumDevs()
        If DevCount = 0 Then
            MessageBox.Show("Computer DOES NOT HAVE SOUND CARD!", "NO SOUND CARD", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        MyWave.Show()
    End Sub

#End Region

#Region "Scheduler"
    Private Sub MenuItem18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem18.Click
        ' Jumps straight to the schedule tab.
        Me.TabControl1.SelectedTab = Me.tabSchedulePage
    End Sub

#End Region

#Region "Website Graphics"

    ''' <summary>
    ''' Each of these picture boxes opens the same web site.
    ''' </summary>
    Private Sub PictureBox6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        System.Diagnostics.Process.Start("http://www.archivetools.example")
    End Sub

    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        System.Diagnostics.Process.Start("http://www.archivetools.example")
    End Sub

    Private Sub PictureBox7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        System.Diagnostics.Process.Start("http://www.archivetools.example")
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        System.Diagnostics.Process.Start("http://www.archivetools.example")
    End Sub

    ''' <summary>
    ''' Runs on every click on the tab strip. If either path is empty, the user is sent back to the
    ''' options tab with Error 618. Both branches do the same thing, so when source is set and
    ''' archive is empty the Or branch fires. The schedule, notify and main tabs are enabled only
    ''' when both paths have text.
    ''' </summary>
    Private Sub TabControl1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.Click
        If txtPathLoc.Text = "" And txtArchivePath.Text = "" Then
            MsgBox("Please make sure you have selected a source path and destination path", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Error 618: - Path Selection Error")
            TabControl1.SelectedTab = tabOptionsPage
            Exit Sub
        ElseIf txtPathLoc.Text = "" Or txtArchivePath.Text = "" Then
            MsgBox("Please make sure you have selected a source path and destination path", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Error 618: - Path Selection Error")
            TabControl1.SelectedTab = tabOptionsPage
            Exit Sub
        Else
            tabSchedulePage.Enabled = True
            tabNotify.Enabled = True
            tabMainPage.Enabled = True
        End If
    End Sub

#End Region

#Region "Checked List Box Changed Index"
    ''' <summary>
    ''' btnArchSel follows the check state of the list. CheckedIndices also holds indeterminate
    ''' items, so GetItemCheckState filters for fully checked ones. The first such item enables the
    ''' button and returns. If none is found, the button is disabled. This runs on selection change,
    ''' not on ItemCheck.
    ''' </summary>
    Private Sub ChkLst1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkLst1.SelectedIndexChanged
        Dim i As Integer
        For Each i In ChkLst1.CheckedIndices
            If ChkLst1.GetItemCheckState(i) = CheckState.Checked Then
                btnArchSel.Enabled = True
                Exit Sub
            End If
        Next
        btnArchSel.Enabled = False
    End Sub
#End Region

#Region "Play Wav"

    ''' <summary>
    ''' Same sound-device check as the menu item, and it also logs a line once the player is shown.
    ''' </summary>
    Private Sub Button3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim MyWave As New frmWAVPlayer()
        Dim DevCount As Long
        DevCount = waveOutGetNumDevs()
        If DevCount = 0 Then
            MessageBox.Show("Computer DOES NOT HAVE SOUND CARD!", "NO SOUND CARD", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        MyWave.Show()
        lstStatus.Items.Insert(0, Now & "   Message File Player Opened Successfully.")
    End Sub

#End Region

#Region "File Menu Save Config"
    ''' <summary>
    ''' Writes every option to Settings.xml in the application folder, replacing the file. The
    ''' radiobuttons1 to radiobuttons6 elements hold, in order, 30 days, 15 days, weekly, daily,
    ''' hourly and new file; ReadItemsXML depends on this mapping.
    ''' </summary>
    Private Sub SaveItemsXML()
        'Get selected radio button items
        Dim radioThirtyDays_txt As String

        ' Each flag stays Nothing unless its control is checked, so unchecked options are written
        ' with no text.
        Dim radioFifteenDays_txt As String

        Dim radioEveryWeek_txt As String

        Dim radioEveryDay_txt As String

        Dim radioEveryHour_txt As String

        Dim radioNewFileArrives_txt As String

        Dim emailNotify_txt As String

        Dim requiresAuth_txt As String

        'Create a new XmlTextWriter
        Dim settings As New XmlTextWriter(Application.StartupPath & "\" & "Settings.xml", System.Text.Encoding.UTF8)

        'Set format indentation to true
        settings.Formatting = Formatting.Indented

        'Start writing XML
        settings.WriteStartDocument()

        'Write comments
        settings.WriteComment("Item List Created With XML Writer on " & Now)

        'Write the root element
        settings.WriteStartElement("items")

        'Now write a single attribute to the root node, just to show how its done.
        settings.WriteAttributeString("Posted", Now)

        'Get radio buttons and convert checked to "True"
        If radioNewFileArrives.Checked = True Then
            radioNewFileArrives_txt = "True"
        ElseIf radioHourly.Checked = True Then
            radioEveryHour_txt = "True"
        ElseIf radioDaily.Checked = True Then
            radioEveryDay_txt = "True"
        ElseIf radioWeekly.Checked = True Then
            radioEveryWeek_txt = "True"
        ElseIf radio15Days.Checked = True Then
            radioFifteenDays_txt = "True"
        ElseIf radio30Days.Checked = True Then
            radioThirtyDays_txt = "True"
        End If

        ' An unchecked box leaves the flag Nothing, which ReadItemsXML reads back as an empty
        ' string, not "True".
        If chkEmailNotify.Checked = True Then
            emailNotify_txt = "True"
        End If

        If chkboxRequiresAuth.Checked = True Then
            requiresAuth_txt = "True"

        End If

        settings.WriteElementString("radiobuttons1", radioThirtyDays_txt)
        settings.WriteElementString("radiobuttons2", radioFifteenDays_txt)
        settings.WriteElementString("radiobuttons3", radioEveryWeek_txt)
        settings.WriteElementString("radiobuttons4", radioEveryDay_txt)
        settings.WriteElementString("radiobuttons5", radioEveryHour_txt)
        settings.WriteElementString("radiobuttons6", radioNewFileArrives_txt)
        settings.WriteElementString("email1", emailNotify_txt)
        settings.WriteElementString("fromlocation", txtPathLoc.Text)
        settings.WriteElementString("tolocation", txtArchivePath.Text)
        ' SelectedItem is an Object; with no selection the element is written with no text.
        settings.WriteElementString("timelist", cmbTimeList.SelectedItem)
        settings.WriteElementString("ampm", cmbAMPM.SelectedItem)
        settings.WriteElementString("dayofweek", cmbDayList.SelectedItem)
        settings.WriteElementString("emailaddy", txtEmail.Text)
        settings.WriteElementString("sms", txtSMS.Text)
        settings.WriteElementString("smtpsvr", txtSMTPSVR.Text)
        settings.WriteElementString("username", txtUSERName.Text)
        settings.WriteElementString("reqauth", requiresAuth_txt)

        'Write the end tag for the root element
        settings.WriteEndElement()

        'End the XML document
        settings.Close()

        MsgBox("Settings Saved", MsgBoxStyle.OKOnly + MsgBoxStyle.Information, "Settings Saved")
    End Sub

#End Region

#Region "Read XML Values"
    ''' <summary>
    ''' Loads Settings.xml and pushes its values back into the controls. Setting XmlResolver to
    ''' Nothing stops the document from resolving external resources such as a DTD. A missing file,
    ''' malformed XML or missing element all land in the empty Catch. Controls set before the
    ''' failure keep their new values, and the rest stay as they were.
    ''' </summary>
    Private Sub ReadItemsXML()
        Dim doc As New XmlDocument()
        doc.XmlResolver = Nothing
        Try
            'Load the XML file into the XmlDocument object
            doc.Load(Application.StartupPath & "\" & "Settings.xml")
            'Retrieve the root element node
            Dim node As Object = doc.SelectSingleNode("//items")
            ' The "//" paths search the whole document, not just under node, so node only has to
            ' exist. If the root is missing, node is Nothing and this call throws into the Catch.
            ' Nodes declared as Object resolve InnerText at run time.
            Dim radioThirtyDays As Object = node.SelectSingleNode("//radiobuttons1")
            Dim radioFifteenDays As Object = node.SelectSingleNode("//radiobuttons2")
            Dim radioEveryWeek As Object = node.SelectSingleNode("//radiobuttons3")
            Dim radioEveryDay As Object = node.SelectSingleNode("//radiobuttons4")
            Dim radioEveryHour As Object = node.SelectSingleNode("//radiobuttons5")
            Dim radioNewFile As Object = node.SelectSingleNode("//radiobuttons6")
            Dim emailNotify As Object = node.SelectSingleNode("//email1")
            Dim FromLocation As XmlNode = node.SelectSingleNode("//fromlocation")
            Dim ToLocation As XmlNode = node.SelectSingleNode("//tolocation")
            Dim TimeList As XmlNode = node.SelectSingleNode("//timelist")
            Dim AMPM As XmlNode = node.SelectSingleNode("//ampm")
            Dim DayOfWeek As XmlNode = node.SelectSingleNode("//dayofweek")
            Dim EmailAddy As XmlNode = node.SelectSingleNode("//emailaddy")
            Dim SMS As XmlNode = node.SelectSingleNode("//sms")
            Dim SMTPSVR As XmlNode = node.SelectSingleNode("//smtpsvr")
            Dim USERName As XmlNode = node.SelectSingleNode("//username")
            Dim reqauth As XmlNode = node.SelectSingleNode("//reqauth")

            'Convert radiobuttons that were true to checked
            If radioThirtyDays.InnerText = "True" Then
                radio30Days.Checked = True
            Else
                radio30Days.Checked = False
            End If

            If radioFifteenDays.InnerText = "True" Then
                radio15Days.Checked = True
            Else
                radio15Days.Checked = False
            End If

            If radioEveryWeek.InnerText = "True" Then
                radioWeekly.Checked = True
            Else
                radioWeekly.Checked = False
            End If

            If radioEveryDay.InnerText = "True" Then
                radioDaily.Checked = True
            Else
                radioDaily.Checked = False
            End If

            If radioEveryHour.InnerText = "True" Then
                radioHourly.Checked = True
            Else
                radioHourly.Checked = False
            End If

            If radioNewFile.InnerText = "True" Then
                radioNewFileArrives.Checked = True
            Else
                radioNewFileArrives.Checked = False
            End If

            ' Unlike the radio buttons, the check boxes are only ever turned on here; empty text
            ' leaves their current state.
            If emailNotify.InnerText = "True" Then
                chkEmailNotify.Checked = True
            End If

            If reqauth.InnerText = "True" Then
                chkboxRequiresAuth.Checked = True
            End If

            ' Text boxes take the stored strings directly; the combo boxes are given the stored
            ' text as their selected item.
            txtPathLoc.Text = FromLocation.InnerText
            txtArchivePath.Text = ToLocation.InnerText
            cmbTimeList.SelectedItem = TimeList.InnerText
            cmbAMPM.SelectedItem = AMPM.InnerText
            cmbDayList.SelectedItem = DayOfWeek.InnerText
            txtEmail.Text = EmailAddy.InnerText
            txtSMS.Text = SMS.InnerText
            txtSMTPSVR.Text = SMTPSVR.InnerText
            txtUSERName.Text = USERName.InnerText


        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region "Options Page Save Button"

    ''' <summary>
    ''' Saves first, so an exception while writing the file leaves the handler before the success
    ''' line is logged.
    ''' </summary>
    Private Sub cmdSaveSettings_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSaveSettings.Click
        SaveItemsXML()
        lstStatus.Items.Insert(0, Now & "   Options and settings saved successfully.")
    End Sub

#End Region

#Region "Scheduler Misc Click Code"

    ''' <summary>
    ''' Runs on every tick of tmrSchedule. The timer only ticks; the real deadline is targetTime,
    ''' which is checked again on each tick.
    ''' </summary>
    Private Sub tmrSchedule_Elapsed(ByVal sender As System.Object, ByVal e As System.Timers.ElapsedEventArgs) Handles tmrSchedule.Elapsed
        ' ts drops to zero or below once targetTime has passed. Example: target 14:00:00 and now
        ' 13:58:30 gives 90 seconds, which formats below as "01m 30s".
        Dim ts As TimeSpan = targetTime.Subtract(Now)
        If ts.TotalSeconds <= 0 Then
            ' The timer is stopped so no later tick starts the archive again while it runs. Its
            ' message boxes wait for a user, so they come after the archive: cmdSetSchedule_Click
            ' then moves targetTime to the next period, whichever tab is showing, and starts the
            ' timer again. Later ticks then count down to the new time.
            tmrSchedule.Stop()
            ' Restores the window so the archive run and its messages appear even if the form was
            ' minimized.
            Me.WindowState = FormWindowState.Normal
            ArchiveAction()
            ' Calls the Set Schedule handler with the current controls, so the next target follows
            ' the same mode. In new-file mode it arms the watcher instead, and it shows its own
            ' "Time set" box and sends email notification when that box is checked.
            cmdSetSchedule_Click(cmdSetSchedule, EventArgs.Empty)
            MsgBox(DateTime.Now.ToString, MsgBoxStyle.OKOnly, Nothing)
            Exit Sub
        End If

        ' Format the time remaining into a human-readable string
        strCountdown = ""
        ' With whole days left, all four parts are shown: 1 day, 2 h, 5 m, 7 s gives "1d 02h 05m
        ' 07s".
        If ts.Days > 0 Then
            strCountdown &= ts.Days & "d "
            strCountdown &= Format(ts.Hours, "00") & "h "
            strCountdown &= Format(ts.Minutes, "00") & "m "
            strCountdown &= Format(ts.Seconds, "00") & "s"
        ElseIf ts.Hours > 0 Then
            ' Only HH:mm:ss of this DateTime is formatted; the date part never appears. 3 h 4 m 5
            ' s gives "03:04:05".
            strCountdown &= New DateTime(2005, 1, 1, ts.Hours, ts.Minutes, ts.Seconds).ToString("HH:mm:ss")
        Else
            ' Under an hour, minutes appear only when non-zero: 45 seconds gives "45s", and 2 m 9
            ' s gives "02m 09s".
            If ts.Minutes > 0 Then strCountdown &= Format(ts.Minutes, "00") & "m"
            If strCountdown.Length > 0 Then strCountdown &= " "
            strCountdown &= Format(ts.Seconds, "00") & "s"
        End If
        Me.StatusBarPanel1.Text = "Time till next scheduled archive : " & strCountdown
    End Sub

    ''' <summary>
    ''' Targets the next top of the hour. At 23:xx, Hour + 1 would be 24, which the DateTime
    ''' constructor rejects, so the day is advanced and midnight is used. AddDays also rolls months
    ''' and years, so 23:40 on a month's last day gives 00:00 on the 1st.
    ''' </summary>
    Private Sub scheduleNextHour()
        Dim currentTime As Date = DateTime.Now
        If currentTime.Hour = 23 Then
            currentTime = currentTime.AddDays(1)
            targetTime = New DateTime(currentTime.Year, currentTime.Month, currentTime.Day, 0, 0, 0)
        Else
            targetTime = New DateTime(currentTime.Year, currentTime.Month, currentTime.Day, currentTime.Hour + 1, 0, 0)
        End If
        SetAlarm()
    End Sub

    ''' <summary>
    ''' Targets today at the given hour, or tomorrow if the current hour is already at or past it.
    ''' With hour 9: 08:59 gives today 09:00, while 09:15 gives tomorrow 09:00. Only hours are
    ''' compared, so 09:00:00 exactly also moves to tomorrow.
    ''' </summary>
    Private Sub scheduleDailyAtHour(ByVal hour As Integer)
        Dim currentTime As Date = DateTime.Now
        targetTime = New DateTime(currentTime.Year, currentTime.Month, currentTime.Day, hour, 0, 0)
        If currentTime.Hour >= hour Then
            targetTime = targetTime.AddDays(1)
        End If
        SetAlarm()
    End Sub

    ''' <summary>
    ''' Always today's date at the hour plus 15 days, whatever the current time. Example: day 1 at
    ''' 10:00 with hour 8 gives day 16 at 08:00.
    ''' </summary>
    Private Sub schedule15DaysAtHour(ByVal hour As Integer)
        Dim currentTime As Date = DateTime.Now
        targetTime = New DateTime(currentTime.Year, currentTime.Month, currentTime.Day, hour, 0, 0)
        targetTime = targetTime.AddDays(15)
        SetAlarm()
    End Sub

    ''' <summary>
    ''' Same as the 15-day helper with 30 days: day 1 at hour 8 gives day 31 at 08:00, or the next
    ''' month where AddDays rolls over.
    ''' </summary>
    Private Sub schedule30DaysAtHour(ByVal hour As Integer)
        Dim currentTime As Date = DateTime.Now
        targetTime = New DateTime(currentTime.Year, currentTime.Month, currentTime.Day, hour, 0, 0)
        targetTime = targetTime.AddDays(30)
        SetAlarm()
    End Sub

    ''' <summary>
    ''' Walks forward day by day until DayOfWeek equals cmbDayList.SelectedIndex. The day list must
    ''' therefore follow the DayOfWeek order (0 = Sunday to 6 = Saturday), and the index must be 0
    ''' to 6 for any day to match. cmdSetSchedule_Click rejects empty day text before calling.
    ''' </summary>
    Private Sub scheduleWeeklyAtHour(ByVal hour As Integer)
        Dim currentTime As Date = DateTime.Now
        targetTime = New DateTime(currentTime.Year, currentTime.Month, currentTime.Day, hour, 0, 0)
        While targetTime.DayOfWeek <> cmbDayList.SelectedIndex
            targetTime = targetTime.AddDays(1)
        End While
        ' If the matching day is today and that hour is already reached, the run moves a week on.
        ' Example: Monday 10:00 with Monday and hour 8 gives next Monday 08:00.
        If targetTime <= currentTime Then
            targetTime = targetTime.AddDays(7)
        End If
        SetAlarm()
    End Sub


    ''' <summary>
    ''' Stopping before starting restarts the tick cycle. Debug.WriteLine runs only in builds with
    ''' DEBUG defined.
    ''' </summary>
    Private Sub SetAlarm()
        tmrSchedule.Stop()
        Debug.WriteLine(targetTime.Subtract(Now).TotalSeconds & " seconds to next alarm")
        tmrSchedule.Start()
    End Sub
#End Region

#Region "Set Schedule Button"
    ''' <summary>
    ''' Turns the hour combo and AM/PM into a 24-hour value. Val reads the leading number, and a
    ''' non-numeric start gives 0. Examples: "12" A.M. gives 0, "12" P.M. gives 12, "7" P.M. gives
    ''' 19. Any AM/PM text other than exactly "P.M." counts as morning, and Mod 24 keeps the result
    ''' within 0 to 23.
    ''' </summary>
    Private Sub cmdSetSchedule_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSetSchedule.Click
        Dim h As Integer = CInt(Val(cmbTimeList.Text))
        If h = 12 Then
            h = 0
        End If
        If cmbAMPM.Text = "P.M." Then
            h += 12
        End If
        h = h Mod 24

        ' In this mode the file watcher triggers archiving, so the countdown timer is stopped.
        ' It watches the VM folder and the mailbox folders under it, and only in this mode.
        FSW1.EnableRaisingEvents = False
        If radioNewFileArrives.Checked = True Then
            ' Setting Path needs an existing directory; an empty or missing one throws here.
            FSW1.Path = txtPathLoc.Text
            FSW1.IncludeSubdirectories = True
            FSW1.EnableRaisingEvents = True
            tmrSchedule.Stop()
            StatusBarPanel1.Text = "Time till next scheduled archive : " & "00:00"
            MsgBox("Time set to when new message is created.", MsgBoxStyle.OKOnly + MsgBoxStyle.Information, "Time Schedule Set")
            lstStatus.Items.Insert(0, Now & "   New File Arrives schedule selected.")
        ElseIf radioHourly.Checked = True Then
            ' Hourly mode ignores the chosen hour.
            scheduleNextHour()
            MsgBox("Time set to Hourly Archives", MsgBoxStyle.OKOnly + MsgBoxStyle.Information, "Time Schedule Set")
            lstStatus.Items.Insert(0, Now & "   Hourly schedule selected.")
        ElseIf radioDaily.Checked = True Then
            scheduleDailyAtHour(h)
            MsgBox("Time set to Daily Archives", MsgBoxStyle.OKOnly + MsgBoxStyle.Information, "Time Schedule Set")
            lstStatus.Items.Insert(0, Now & "   Daily schedule selected.")
        ElseIf radioWeekly.Checked = True Then
            ' An empty day list would leave no valid weekday for scheduleWeeklyAtHour.
            If cmbDayList.Text = "" Then
                MsgBox("Please select a day of the week to schedule.", MsgBoxStyle.OKOnly + MsgBoxStyle.Information, "Select Day")
                lstStatus.Items.Insert(0, Now & "   Day not selected error.")
                Exit Sub
            Else
                scheduleWeeklyAtHour(h)
                MsgBox("Time set to Weekly Archives", MsgBoxStyle.OKOnly + MsgBoxStyle.Information, "Time Schedule Set")
                lstStatus.Items.Insert(0, Now & "   Weekly schedule selected.")
            End If
        ElseIf radio15Days.Checked = True Then
            schedule15DaysAtHour(h)
            MsgBox("Time set to every 15 days Archives", MsgBoxStyle.OKOnly + MsgBoxStyle.Information, "Time Schedule Set")
            lstStatus.Items.Insert(0, Now & "   15 Days schedule selected.")
        ElseIf radio30Days.Checked = True Then
            schedule30DaysAtHour(h)
            MsgBox("Time set to every 30 days Archives", MsgBoxStyle.OKOnly + MsgBoxStyle.Information, "Time Schedule Set")
            lstStatus.Items.Insert(0, Now & "   30 Days schedule selected.")
        End If
        ' Notification runs after any branch, including the no-mode case.
        If chkEmailNotify.Checked = True Then
            EmailNotification()
        End If
        cmdClearSchedule.Enabled = True
    End Sub

#End Region

#Region "Clear Schedule"
    ''' <summary>
    ''' Returns the schedule area to its idle state. All modes are unchecked, every schedule control
    ''' is disabled, the watcher and timer are stopped, and the countdown texts are reset. A new
    ''' schedule can start only after a mode is picked again and its CheckedChanged enables the
    ''' controls.
    ''' </summary>
    Private Sub cmdClearSchedule_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClearSchedule.Click
        ' Unchecking an option runs its CheckedChanged handler, which enables the controls, so
        ' the options are unchecked before the controls are disabled.
        radioNewFileArrives.Checked = False
        radioHourly.Checked = False
        radioDaily.Checked = False
        radioWeekly.Checked = False
        radio15Days.Checked = False
        radio30Days.Checked = False
        cmdSetSchedule.Enabled = False
        cmbTimeList.Enabled = False
        cmdClearSchedule.Enabled = False
        cmbAMPM.Enabled = False
        cmbDayList.Enabled = False
        chkEmailNotify.Enabled = False
        FSW1.EnableRaisingEvents = False
        ' With the timer stopped, tmrSchedule_Elapsed no longer updates the status bar, so it is set
        ' here.
        tmrSchedule.Stop()

        ' With the timer stopped, tmrSchedule_Elapsed no longer touches these labels, so they are
        ' reset here.
        lblCountdown.Text = "00:00"
        StatusBarPanel1.Text = "Schedule is not running."
        MsgBox("Schedule Stopped.", MsgBoxStyle.OKOnly + MsgBoxStyle.Information, "Timer for Schedule stopped")
        lstStatus.Items.Insert(0, Now & "   Archive schedule cleared.")
    End Sub

#End Region

#Region "Open Archive on init of Form"
    ''' <summary>
    ''' Same check as the menu item, but it exits early and logs a line once the folder has been
    ''' opened.
    ''' </summary>
    Private Sub cmdOpenArchive_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOpenArchive.Click
        If txtArchivePath.Text = "" Then
            MsgBox("Please enter a path to where the files will be archived to first.", MsgBoxStyle.Exclamation, "Archive Folder Error")
            Exit Sub
        End If
        System.Diagnostics.Process.Start(txtArchivePath.Text)
        lstStatus.Items.Insert(0, Now & "   Archive Folder Opened Successfully.")
    End Sub
#End Region

#Region "Set Schedule on init of Form"
    ''' <summary>
    ''' Runs on both check and uncheck, which is why cmdClearSchedule_Click unchecks the options
    ''' before disabling controls. New-file mode needs no time or day, so those combos are disabled.
    ''' Email notification and the Set button are enabled.
    ''' </summary>
    Private Sub radioNewFileArrives_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radioNewFileArrives.CheckedChanged
        If cmbTimeList.Enabled = True Then
            cmbTimeList.Enabled = False
        End If
        If cmbAMPM.Enabled = True Then
            cmbAMPM.Enabled = False
        End If
        If cmbDayList.Enabled = True Then
            cmbDayList.Enabled = False
        End If
        chkEmailNotify.Enabled = True
        cmdSetSchedule.Enabled = True
    End Sub
#End Region

#Region "Add Folders"
    ''' <summary>
    ''' Clearing before AddFolders means each click starts from an empty list. The list and the
    ''' Archive All button become usable afterwards.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        ChkLst1.Enabled = True
        ChkLst1.Items.Clear()
        Call AddFolders()
        btnArchAll.Enabled = True
    End Sub
#End Region
End Class
