Imports System.IO
Imports System.Web.Mail


Partial Public Class frmMAIN : Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills ChkLst1 with the full path of each immediate subfolder of the folder in txtPathLoc and
    ''' logs each one. If ChkLst1 is still empty afterwards, the list is disabled and AddFiles fills
    ''' it with that folder's .wav files instead. Any exception, such as a missing path, is shown
    ''' and logged as error 610.
    ''' </summary>
    Private Sub AddFolders()

        Try
            'Read current folders from folder entered at option page (txtPathLoc - textbox)
            'Put current folder location into var
            'Declare var

            Dim diInfo As DirectoryInfo
            Dim sInfo As String
            Dim diSubFolder As DirectoryInfo

            diInfo = New DirectoryInfo(txtPathLoc.Text)

            For Each diSubFolder In diInfo.GetDirectories()
                sInfo = (diSubFolder.Name)

                'Put info of file selected in listbox one by one
                lstStatus.Items.Insert(0, (Now & "    Folder: - " & sInfo & " Loaded"))
                ChkLst1.Items.Add(diSubFolder.FullName)
            Next

            ' This tests the list's total item count, so the fallback runs only when the list
            ' holds no entry at all.
            If ChkLst1.Items.Count = 0 Then
                MsgBox("Error loading Folders. NO SUB FOLDERS LOADED. But you may archive the files that are within your selected folder by clicking the Archive All Folders/Files Now button.", MsgBoxStyle.Information, "Error Loading Folders")
                ChkLst1.Enabled = False
                AddFiles()

                Exit Sub
            End If
        Catch ex As Exception
            'Put error into our log
            MsgBox("Error Loading Folders : " & ex.Message, MsgBoxStyle.Information)
            lstStatus.Items.Insert(0, (Now & "    Error 610: -  " & ex.Message))
        End Try

    End Sub

    ''' <summary>
    ''' Adds the full path of each .wav file directly in the source folder, without looking into
    ''' subfolders. Any exception, whatever its cause, is reported only as "Drive not ready".
    ''' </summary>
    Private Sub AddFiles()
        Try
            Dim sPath As String
            Dim sInfo As String

            sPath = txtPathLoc.Text


            For Each sInfo In Directory.GetFiles(sPath, "*.wav")

                ChkLst1.Items.Add(sInfo)
            Next
        Catch ex As Exception
            MsgBox("Drive not ready", MsgBoxStyle.Information)
        End Try


    End Sub


    Private Sub frmMAIN_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Show splash screen
        Dim oSplash As New frmSplash
        ' The splash dialog is modal, so the rest of the setup runs only after the user closes it.
        oSplash.ShowDialog()
        oSplash.Dispose()

        StatusBarPanel1.Text = "Time till next scheduled archive : 00:00"

        ' These tabs stay disabled until btnPathTo_Click gets an archive folder.
        tabSchedulePage.Enabled = False
        tabNotify.Enabled = False
        tabMainPage.Enabled = False
        Dim iHourIndex As Integer
        Dim objtabcollection As TabControl.TabPageCollection
        With TabControl1
            objtabcollection = .TabPages
            ' Clearing and re-adding the pages fixes their order, with the options page first.
            objtabcollection.Clear()
            objtabcollection.Add(tabOptionsPage)
            objtabcollection.Add(tabSchedulePage)
            objtabcollection.Add(tabNotify)
            objtabcollection.Add(tabMainPage)
        End With
        objtabcollection = Nothing
        Timer1.Enabled = False
        ' Turning the timer off and then on restarts its interval.
        Timer1.Enabled = True
        btnArchAll.Enabled = False
        ' Maps targetTime's 24-hour value onto a 12-entry list whose index 0 is hour 1. Hour 13
        ' gives 1 and so index 0; hour 0 gives 0, then 12, and so index 11; hour 12 also gives
        ' index 11.
        iHourIndex = targetTime.Hour Mod 12
        If iHourIndex = 0 Then iHourIndex = 12
        iHourIndex = iHourIndex - 1
        cmbTimeList.SelectedIndex = iHourIndex

        ' Hour is always 0 to 23, so this picks the second AM/PM entry for every afternoon hour.
        If targetTime.Hour >= 12 And targetTime.Hour <= 23 Then
            cmbAMPM.SelectedIndex = 1
        Else
            cmbAMPM.SelectedIndex = 0
        End If
        cmbTimeList.Enabled = False
        cmbAMPM.Enabled = False
        cmbDayList.Enabled = False

        ReadItemsXML()

    End Sub

    Private Sub frmMAIN_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Ends the message loop for every form, so closing this window ends the program. Under
        ' Mono, Application.Exit raises Closing again, so it is only called the first time.
        Static bExiting As Boolean
        If bExiting Then Exit Sub
        bExiting = True
        Application.Exit()
    End Sub

    'Put the event for even monitoring into a sub
    Private Sub FileAdded(ByVal sender As Object, ByVal e As FileSystemEventArgs) Handles FSW1.Created
        ' Each file created in the watched location first shows a modal message and then runs a
        ' full ArchiveAction of the source folder.
        MsgBox("File was added", MsgBoxStyle.Information)
        ArchiveAction()
    End Sub

    Private Sub btnArchAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnArchAll.Click

        ArchiveAction()
    End Sub

    ''' <summary>
    ''' Shows only an information message; nothing is compressed here.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MsgBox("This will be released in the next version. The compression utility will compress the archived files to a smaller size then given access to play them.", MsgBoxStyle.Information)
    End Sub

    Private Sub btnArchSel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnArchSel.Click

        Dim item As String
        Dim idx As Integer
        ' With nothing checked, logs error 600 and returns without disabling the buttons.
        If ChkLst1.CheckedItems.Count = 0 Then

            MsgBox("Please Select at least one folder/file to archive.", MsgBoxStyle.Exclamation)
            lstStatus.Items.Insert(0, (Now & "    Error 600: - General Error - No selected item"))
            Exit Sub
        End If
        ' Each checked entry is archived separately, so each gets its own reset of FilesCopied and
        ' totalSize. The loop keeps going even though the first run leaves both archive buttons
        ' disabled.
        For Each idx In ChkLst1.CheckedIndices
            item = ChkLst1.Items(idx)


            ArchiveAction2(item)

        Next
    End Sub

    ''' <summary>
    ''' Setting CheckOnClick on each mouse down makes a single click toggle an item's check box
    ''' rather than only selecting it.
    ''' </summary>
    Private Sub ChkLst1_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ChkLst1.MouseDown

        'Make it so values can be chkd w/ mouse click

        Me.ChkLst1.CheckOnClick = True
    End Sub

    ''' <summary>
    ''' Shows the current date and time on the main tab once per timer interval.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        ''For tabmain
        Label24.Text = Now
    End Sub

    ''' <summary>
    ''' Copies every file under the source folder, subfolders included, into a new time-stamped
    ''' folder under the archive path and keeps the relative layout. A file already at its target is
    ''' left alone.
    ''' </summary>
    Private Sub ArchiveAction()
        Dim i As Integer
        Dim sSourceFolder As String
        Dim sDestinationFolder As String
        Dim aFiles() As FileInfo
        Dim fiSourceFile As FileInfo
        Dim fiDestFile As FileInfo
        Dim sDestinationFile As String
        Dim diDestPath As DirectoryInfo
        Dim oFileCopy As FileCopyAction


        ' Clearing Cancel here means only a change made during this run, while events are pumped
        ' in the copy loop, can stop it.
        Cancel = False

        ' FilesCopied and totalSize restart at zero for each run.
        FilesCopied = 0
        totalSize = 0
        ' Disabling both buttons keeps a click handled during Application.DoEvents below from
        ' starting a second run inside this one.
        Me.btnArchSel.Enabled = False

        Me.btnArchAll.Enabled = False

        sSourceFolder = txtPathLoc.Text

        ' The trailing backslash makes the source length used by Substring below include the
        ' separator, so relative paths start without one.
        If Not sSourceFolder.EndsWith("\") Then sSourceFolder = sSourceFolder & "\"

        Dim gtDate As String

        gtDate = Now

        ' The current time as text becomes a folder name by replacing spaces, slashes and colons
        ' with hyphens, so "10:05:07 AM" becomes "10-05-07-AM". The text follows the current
        ' culture and has one-second resolution.
        Dim replaceDate As String = gtDate.Replace(" ", "-")

        replaceDate = replaceDate.Replace("/", "-")
        replaceDate = replaceDate.Replace(":", "-")

        sDestinationFolder = txtArchivePath.Text & "\ARCHIVED_ALL_FOLDERS" & "\" & replaceDate
        If Not sDestinationFolder.EndsWith("\") Then sDestinationFolder = sDestinationFolder & "\"

        ' getFilesFromDir returns the top-level files first, then each subfolder's files
        ' depth-first; each name is logged before any copy starts.
        aFiles = getFilesFromDir(sSourceFolder)

        For i = 0 To aFiles.Length - 1
            lstStatus.Items.Insert(0, (Now & "   " & aFiles(i).Name))
        Next

        totalFiles = aFiles.Length
        lstStatus.Items.Insert(0, (Now & "   Total Files: " & totalFiles))

        ' Maximum equals the file count, and the value rises once per file visited, skipped and
        ' missing ones included, so the bar is full after the last file.
        ProgBarCopy.Value = 0
        ProgBarCopy.Maximum = totalFiles
        ProgBarCopy.Minimum = 0

        For i = 0 To aFiles.Length - 1
            fiSourceFile = aFiles(i)
            ' Strips the source prefix and appends the rest to the destination. Source "D:\VM\"
            ' and file "D:\VM\box1\a.wav" give "box1\a.wav", which with archive path "E:\Arc"
            ' lands in E:\Arc\ARCHIVED_ALL_FOLDERS, then the time-stamp folder, then box1\a.wav.
            ' This relies on each file's full path starting with exactly the source text.
            sDestinationFile = fiSourceFile.FullName.Substring(sSourceFolder.Length, fiSourceFile.FullName.Length - sSourceFolder.Length)
            sDestinationFile = sDestinationFolder & sDestinationFile

            fiDestFile = New FileInfo(sDestinationFile)

            Try
                ProgBarCopy.Value = ProgBarCopy.Value + 1
                lblProgressFileCopy.Text = ProgBarCopy.Value & " files copied"
                ProgBarCopy.Refresh()
                If File.Exists(fiSourceFile.FullName) Then
                    ' A file already present at the destination is skipped without a log entry or
                    ' a count.
                    If Not File.Exists(fiDestFile.FullName) Then
                        ' Creating the directory here builds each nested subfolder of the copy on
                        ' demand.
                        diDestPath = New DirectoryInfo(fiDestFile.DirectoryName)        'Check that the directory exists, create it if it does not exist
                        If Not diDestPath.Exists Then diDestPath.Create()

                        lstStatus.Items.Insert(0, (Now & "   " & fiSourceFile.FullName))
                        lstStatus.Items.Insert(0, (Now & "   " & fiDestFile.FullName))


                        lblProgressFileCopy.Refresh()

                        ' Cancel is checked once per file, after its folder exists but before its
                        ' copy starts, so a copy under way always runs to its end.
                        If Cancel = True Then
                            lstStatus.Items.Insert(0, (Now & "   Canceld"))

                            resetall()
                            Exit Sub
                        End If

                        oFileCopy = New FileCopyAction(fiSourceFile.FullName, fiDestFile.FullName)
                        ' Polls every 100 ms until the copy reports completion, pumping window
                        ' messages so the form repaints and handles input meanwhile.
                        While Not (oFileCopy.hasCompleted())
                            System.Threading.Thread.Sleep(100)
                            Application.DoEvents()
                        End While
                        ' A failed copy is only logged and not added to FilesCopied and totalSize.
                        If (oFileCopy.hasErrored() = True) Then
                            lstStatus.Items.Insert(0, (Now & "   " & oFileCopy.Ex().ToString & vbCrLf & "With: From-" & fiSourceFile.FullName & " To-" & fiDestFile.FullName & vbCrLf & vbCrLf))
                        Else
                            totalSize = totalSize + fiSourceFile.Length
                            FilesCopied = FilesCopied + 1
                        End If
                        ' Each copy object is disposed once its result has been read.
                        oFileCopy.Dispose()
                        ' The running total is converted to megabytes and rounded by CInt, with
                        ' halves going to the even value: 2,621,440 bytes is 2.5 MB and is logged
                        ' as 2.
                        lstStatus.Items.Insert(0, (Now & "   " & "Total Files Copied: " & FilesCopied & " Total Size: " & CInt(totalSize / 1024 / 1024) & " MB"))
                        lstStatus.Items.Insert(0, (Now & "   " & "DONE"))
                    Else

                    End If
                Else
                    ' A file that is gone by the time its turn comes is logged, and the loop moves
                    ' on.
                    lstStatus.Items.Insert(0, (Now & "   " & "File not Found " & fiSourceFile.FullName & vbCrLf))
                End If
            Catch ex As Exception
                ' Any exception for one file, such as a failed directory creation, is logged with
                ' both paths, and the loop goes on with the next file.
                lstStatus.Items.Insert(0, (Now & "   " & ex.ToString & vbCrLf & "With: From-" & fiSourceFile.FullName & " To-" & fiDestFile.FullName & vbCrLf & vbCrLf))
            End Try


        Next

        resetall()

    End Sub


    ''' <summary>
    ''' Runs the same copy steps as ArchiveAction, but rooted at one checked-list entry and writing
    ''' under ARCHIVE_SINGLE_FOLDER. Only the entry's contents are copied, not its own folder name,
    ''' so entries archived within the same second share one time-stamp folder.
    ''' </summary>
    Private Sub ArchiveAction2(ByVal fileName As String)

        Dim i As Integer
        Dim sSourceFolder As String
        Dim sDestinationFolder As String
        Dim aFiles() As FileInfo
        Dim fiSourceFile As FileInfo
        Dim fiDestFile As FileInfo
        Dim sDestinationFile As String
        Dim diDestPath As DirectoryInfo
        Dim oFileCopy As FileCopyAction

        ' The counters restart for each entry, so the totals logged cover only this entry.
        Cancel = False

        FilesCopied = 0
        totalSize = 0
        Me.btnArchSel.Enabled = False

        Me.btnArchAll.Enabled = False

        sSourceFolder = fileName

        If Not sSourceFolder.EndsWith("\") Then sSourceFolder = sSourceFolder & "\"


        Dim gtDate As String

        gtDate = Now

        Dim replaceDate As String = gtDate.Replace(" ", "-")

        replaceDate = replaceDate.Replace("/", "-")
        replaceDate = replaceDate.Replace(":", "-")

        sDestinationFolder = txtArchivePath.Text & "\ARCHIVE_SINGLE_FOLDER" & "\" & replaceDate
        If Not sDestinationFolder.EndsWith("\") Then sDestinationFolder = sDestinationFolder & "\"

        aFiles = getFilesFromDir(sSourceFolder)

        For i = 0 To aFiles.Length - 1
            lstStatus.Items.Insert(0, (Now & "   " & aFiles(i).Name))
        Next

        totalFiles = aFiles.Length
        lstStatus.Items.Insert(0, (Now & "   Total Files: " & totalFiles))

        ProgBarCopy.Value = 0
        ProgBarCopy.Maximum = totalFiles
        ProgBarCopy.Minimum = 0

        For i = 0 To aFiles.Length - 1
            fiSourceFile = aFiles(i)
            ' Relative paths are measured from the entry itself: entry "D:\VM\box1" becomes
            ' "D:\VM\box1\", and "D:\VM\box1\a.wav" is copied as "a.wav" directly under the
            ' time-stamp folder.
            sDestinationFile = fiSourceFile.FullName.Substring(sSourceFolder.Length, fiSourceFile.FullName.Length - sSourceFolder.Length)
            sDestinationFile = sDestinationFolder & sDestinationFile

            fiDestFile = New FileInfo(sDestinationFile)

            Try
                ProgBarCopy.Value = ProgBarCopy.Value + 1
                lblProgressFileCopy.Text = ProgBarCopy.Value & " files copied"
                ProgBarCopy.Refresh()
                If File.Exists(fiSourceFile.FullName) Then
                    If Not File.Exists(fiDestFile.FullName) Then
                        diDestPath = New DirectoryInfo(fiDestFile.DirectoryName)        'Check that the directory exists, create it if it does not exist
                        If Not diDestPath.Exists Then diDestPath.Create()

                        lstStatus.Items.Insert(0, (Now & "   " & fiSourceFile.FullName))
                        lstStatus.Items.Insert(0, (Now & "   " & fiDestFile.FullName))


                        lblProgressFileCopy.Refresh()

                        If Cancel = True Then
                            lstStatus.Items.Insert(0, (Now & "   Canceld"))

                            resetall()
                            Exit Sub
                        End If

                        oFileCopy = New FileCopyAction(fiSourceFile.FullName, fiDestFile.FullName)
                        While Not (oFileCopy.hasCompleted())
                            System.Threading.Thread.Sleep(100)
                            Application.DoEvents()
                        End While
                        If (oFileCopy.hasErrored() = True) Then
                            lstStatus.Items.Insert(0, (Now & "   " & oFileCopy.Ex().ToString & vbCrLf & "With: From-" & fiSourceFile.FullName & " To-" & fiDestFile.FullName & vbCrLf & vbCrLf))
                        Else
                            totalSize = totalSize + fiSourceFile.Length
                            FilesCopied = FilesCopied + 1
                        End If
                        oFileCopy.Dispose()
                        lstStatus.Items.Insert(0, (Now & "   " & "Total Files Copied: " & FilesCopied & " Total Size: " & CInt(totalSize / 1024 / 1024) & " MB"))
                        lstStatus.Items.Insert(0, (Now & "   " & "DONE"))
                    Else

                    End If
                Else
                    lstStatus.Items.Insert(0, (Now & "   " & "File not Found " & fiSourceFile.FullName & vbCrLf))
                End If
            Catch ex As Exception
                lstStatus.Items.Insert(0, (Now & "   " & ex.ToString & vbCrLf & "With: From-" & fiSourceFile.FullName & " To-" & fiDestFile.FullName & vbCrLf & vbCrLf))
            End Try


        Next

        resetall()

    End Sub

    ''' <summary>
    ''' Called at the end of every run and on cancel. It leaves both archive buttons disabled and
    ''' only replaces the progress text; it returns no value.
    ''' </summary>
    Private Function resetall()
        Me.btnArchSel.Enabled = False

        Me.btnArchAll.Enabled = False
        Me.lblProgressFileCopy.Text = "Action Completed"
    End Function

    ''' <summary>
    ''' Walks the directory tree recursively and returns one flat array. A folder holding a.wav and
    ''' sub\b.wav gives a.wav followed by sub\b.wav.
    ''' </summary>
    Private Function getFilesFromDir(ByVal Dir As String) As FileInfo()
        Dim strDir As String

        Dim diDir As New DirectoryInfo(Dir)

        strDir = diDir.FullName
        If Not strDir.EndsWith("\") Then strDir = strDir & "\"


        Dim dirList() As DirectoryInfo

        Dim files() As FileInfo = diDir.GetFiles()
        ' For an empty folder, files.Length - 1 is -1, which declares a zero-length array, so the
        ' loops and ReDim below still work.
        Dim tot() As FileInfo = New FileInfo(files.Length - 1) {}

        Dim i As Integer
        Dim t As Integer
        Dim k As Integer

        For i = 0 To files.Length - 1
            tot(i) = files(i)
        Next

        dirList = diDir.GetDirectories()

        For i = 0 To dirList.Length - 1
            Dim tmp() As FileInfo = getFilesFromDir(dirList(i).FullName)
            t = tot.Length
            ' Grows the array by the subfolder's count and copies its results after the old end t;
            ' an empty subfolder leaves the length unchanged.
            ReDim Preserve tot(tot.Length + tmp.Length - 1)
            For k = 0 To tmp.Length - 1
                tot(k + t) = tmp(k)
            Next
        Next

        Return tot
    End Function

    ''' <summary>
    ''' The search starts at index 1, so a backslash at index 0 is never counted. For "C:\VM\a.wav"
    ''' the last backslash is at 5 and Substring(0, 6) gives "C:\VM\". With no later backslash the
    ''' result is an empty string.
    ''' </summary>
    Public Function dirPart(ByVal fullPath As String) As String

        Dim i As Integer = 1
        i = fullPath.IndexOf("\", i)

        Dim lastOccurrance As Integer = -1

        ' IndexOf returns -1 once no backslash is left, which ends the loop; starting each search
        ' at i + 1 moves past the backslash just found.
        While i > 0
            lastOccurrance = i

            i = fullPath.IndexOf("\", i + 1)
        End While

        Return fullPath.Substring(0, lastOccurrance + 1)
    End Function

    ''' <summary>
    ''' Sends a test message with the form's current SMTP settings, using one address as both sender
    ''' and recipient.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click

        Dim smail As New System.Web.Mail.MailMessage
        'check to make sure the server box is filled in; the login is only needed with authentication
        If txtSMTPSVR.Text = "" Then
            MsgBox("You need to fill out all of the SMTP server information for this option to work properly!", MsgBoxStyle.Information)
            Exit Sub
        Else
            'set from and to
            smail.To = txtEmail.Text
            smail.From = txtEmail.Text
            'set title
            smail.Subject = "Report from VM Archive Manager"
            'set to be plain text formated
            smail.BodyFormat = Web.Mail.MailFormat.Text
            'set the body of the message
            smail.Body = "The action has been completed in VM Archive Manager (Future info here)"

            If chkboxRequiresAuth.Checked = True Then
                ' These CDO configuration fields carry basic authentication through
                ' System.Web.Mail. They are added only when the check box is set.
                smail.Fields.Add("http://schemas.microsoft.com/cdo/configuration/smtpauthenticate", "1")
                smail.Fields.Add("http://schemas.microsoft.com/cdo/configuration/sendusername", txtUSERName.Text)
                smail.Fields.Add("http://schemas.microsoft.com/cdo/configuration/sendpassword", txtUSRPasswd.Text)
            End If
            'name the smtp mail host
            System.Web.Mail.SmtpMail.SmtpServer = txtSMTPSVR.Text
            'send the mail
            Try
                System.Web.Mail.SmtpMail.Send(smail)
                MsgBox("Test message sent successfully!", MsgBoxStyle.Information)
                lstStatus.Items.Insert(0, (Now & "   Email setup tested successfully."))
            Catch ex As System.Exception
                MsgBox("The following exception occurred: " + ex.ToString)
                ' Shows one message box per nested exception, walking the InnerException chain
                ' down to the innermost one.
                While Not ex.InnerException Is Nothing
                    MsgBox("The following InnerException reported: " + ex.InnerException.ToString)
                    ex = ex.InnerException
                End While
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Builds the same message as Button5_Click with a completion text. Success is logged to
    ''' lstStatus; failure is logged there and also shown in message boxes, with no retry.
    ''' </summary>
    Private Sub EmailNotification()
        Dim smail As New System.Web.Mail.MailMessage
        'check to make sure the server box is filled in; the login is only needed with authentication
        If txtSMTPSVR.Text = "" Then
            MsgBox("You need to fill out all of the SMTP server information for this option to work properly!", MsgBoxStyle.Information)
            Exit Sub
        Else
            'set from and to
            smail.To = txtEmail.Text
            smail.From = txtEmail.Text
            'set title
            smail.Subject = "Report from VM Archive Manager"
            'set to be plain text formated
            smail.BodyFormat = Web.Mail.MailFormat.Text
            'set the body of the message
            smail.Body = "The Voicemail Archive Manager has completed its scheduled archive."

            If chkboxRequiresAuth.Checked = True Then
                smail.Fields.Add("http://schemas.microsoft.com/cdo/configuration/smtpauthenticate", "1")
                smail.Fields.Add("http://schemas.microsoft.com/cdo/configuration/sendusername", txtUSERName.Text)
                smail.Fields.Add("http://schemas.microsoft.com/cdo/configuration/sendpassword", txtUSRPasswd.Text)
            End If
            'name the smtp mail host
            System.Web.Mail.SmtpMail.SmtpServer = txtSMTPSVR.Text
            'send the mail
            Try
                System.Web.Mail.SmtpMail.Send(smail)
                lstStatus.Items.Insert(0, (Now & "   Email sent successfully."))
            Catch ex As System.Exception
                MsgBox("The following exception occurred: " + ex.ToString)
                lstStatus.Items.Insert(0, (Now & "   " & "Error: " & ex.ToString))
                While Not ex.InnerException Is Nothing
                    MsgBox("The following InnerException reported: " + ex.InnerException.ToString)
                    ex = ex.InnerException
                End While
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Sets txtPathLoc to the chosen folder. The emptiness check runs after the text box is set, so
    ''' an empty folder is still kept as the source and only a warning is shown.
    ''' </summary>
    Private Sub btnVMPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVMPath.Click

        FldrSel.Description = "Select the VM directory that you want to archive files from."
        FldrSel.ShowNewFolderButton = False
        FldrSel.RootFolder = Environment.SpecialFolder.MyComputer
        FldrSel.SelectedPath = Environment.SpecialFolder.MyComputer

        Dim result As DialogResult = FldrSel.ShowDialog

        If result = Windows.Forms.DialogResult.OK Then
            'get the info on the selected dir
            txtPathLoc.Text = FldrSel.SelectedPath
            Dim dirinfo As DirectoryInfo = New DirectoryInfo(FldrSel.SelectedPath)
            'check to see if directory has no files or folders
            If dirinfo.GetDirectories.Length = 0 AndAlso dirinfo.GetFiles.Length = 0 Then
                MsgBox("No Files and No Folders inside this folder")
                Exit Sub
            Else
            End If
        Else
            ' Cancelling the dialog leaves txtPathLoc unchanged.
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Fills txtArchivePath with the chosen folder. Cancelling the dialog changes nothing, so the
    ''' tab states set at load stay as they are.
    ''' </summary>
    Private Sub btnPathTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPathTo.Click
        FldrSel.Description = "Select the directory that you want to Archive files to."
        FldrSel.ShowNewFolderButton = True
        FldrSel.RootFolder = Environment.SpecialFolder.MyComputer
        FldrSel.SelectedPath = Environment.SpecialFolder.MyComputer

        Dim result As DialogResult = FldrSel.ShowDialog

        If result = Windows.Forms.DialogResult.OK Then
            txtArchivePath.Text = FldrSel.SelectedPath
            ' Only a picked folder turns the other tabs on.
            tabSchedulePage.Enabled = True
            tabNotify.Enabled = True
            tabMainPage.Enabled = True

            MenuItem13.Enabled = True
            MenuItem19.Enabled = True
        End If
    End Sub

#Region "Compression"

    ''' <summary>
    ''' Runs the command made of strLAMEPath followed by the options string. Shell with Wait set to
    ''' True blocks until the process exits, so the wait cursor stays up and the completion message
    ''' appears only after it ends.
    ''' </summary>
    Private Sub CompressToMP3()
        Dim strLAME_OPTS As String
        Dim theLAMECommand As String = strLAMEPath + strLAME_OPTS
        Cursor.Current = Cursors.WaitCursor

        Shell(theLAMECommand, AppWinStyle.MinimizedFocus, True)

        Cursor.Current = Cursors.Default
        MsgBox("WAV to MP3 Convertion is Complete", MsgBoxStyle.Information)

    End Sub

#End Region

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Application.Exit()
    End Sub

End Class
