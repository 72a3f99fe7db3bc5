''' <summary>
''' Drives the archive buttons of frmMAIN on the UI thread through Harness, then checks the results
''' on disk and in the log. Each test starts a form with a mailbox list, which fills in the mailbox
''' and archive paths. It then clicks btnArchAll or btnArchSel and finds the run folder that the
''' click created under the archive path by its kind name.
''' </summary>
Public Class ArchiveTests

    ''' <summary>
    ''' Lists the run folders of one kind; callers take Single, so exactly one run of that kind must
    ''' exist or the call throws.
    ''' </summary>
    Private Shared Function Archived(ByVal archive As String, ByVal kind As String) As String()
        Return Directory.GetDirectories(Path.Combine(archive, kind))
    End Function

    ''' <summary>Checks a mailbox, then selects it, as a click does, which enables btnArchSel.</summary>
    Private Shared Function CheckMailbox(ByVal main As frmMAIN, ByVal folder As String) As Integer
        ' The folder must match a listed item exactly; otherwise IndexOf gives -1 and
        ' SetItemChecked then throws.
        Dim index = main.ChkLst1.Items.IndexOf(folder)
        main.ChkLst1.SetItemChecked(index, True)
        ' Selecting after checking means the selection change that enables btnArchSel happens with
        ' the item already checked.
        main.ChkLst1.SelectedIndex = index
        Return index
    End Function

    <Fact> Public Sub ArchiveAll_CopiesEveryFileWithItsSubfolder()
        Harness.RunOnUi(
            Sub()
                Dim vm As String = Nothing, archive As String = Nothing
                Dim main = Harness.StartWithMailboxList(vm, archive)
                ' A loose one-byte wave at the mailbox root must be archived too, which makes four
                ' files together with the three in Box1 and Box2.
                File.WriteAllBytes(Path.Combine(vm, "root.wav"), New Byte() {9})
                Assert.True(main.btnArchAll.Enabled)
                main.btnArchAll.PerformClick()

                Dim run = Archived(archive, "ARCHIVED_ALL_FOLDERS").Single()
                For Each f In {Path.Combine("Box1", "a.wav"), Path.Combine("Box1", "b.wav"), Path.Combine("Box2", "c.wav"), "root.wav"}
                    Assert.Equal(File.ReadAllBytes(Path.Combine(vm, f)), File.ReadAllBytes(Path.Combine(run, f)))
                Next
                Assert.Equal(4, main.ProgBarCopy.Value)
                Assert.Equal(4, main.ProgBarCopy.Maximum)
                ' The size stays at 4 MB, as in the three-file run of TwoRuns, because the extra
                ' file is one byte.
                Assert.Contains("Total Files Copied: 4 Total Size: 4 MB", Harness.Log(main))
                Assert.Contains(Path.Combine(vm, "Box2", "c.wav"), Harness.Log(main))
            End Sub)
    End Sub

    <Fact> Public Sub ArchiveSelected_CopiesOnlyTheCheckedFolder_AndNothingWhenNoneIsChecked()
        Harness.RunOnUi(
            Sub()
                Dim vm As String = Nothing, archive As String = Nothing
                Dim main = Harness.StartWithMailboxList(vm, archive)
                Dim box2 = CheckMailbox(main, Path.Combine(vm, "Box2"))
                Assert.True(main.btnArchSel.Enabled)
                main.btnArchSel.PerformClick()

                Dim run = Archived(archive, "ARCHIVE_SINGLE_FOLDER").Single()
                Assert.Equal(File.ReadAllBytes(Path.Combine(vm, "Box2", "c.wav")), File.ReadAllBytes(Path.Combine(run, "c.wav")))
                ' A single-folder run copies the mailbox's files flat into the run folder, with no
                ' Box2 subfolder and nothing else.
                Assert.Equal({Path.Combine(run, "c.wav")}, Directory.GetFiles(run, "*", SearchOption.AllDirectories))

                ' The button stays enabled when the last check is taken off without a selection change.
                Directory.Delete(Path.Combine(archive, "ARCHIVE_SINGLE_FOLDER"), True)
                ' Forcing the button on reaches the handler's own guard, which must refuse to run
                ' while nothing is checked.
                main.btnArchSel.Enabled = True
                main.ChkLst1.SetItemChecked(box2, False)
                main.btnArchSel.PerformClick()
                Assert.True(Harness.HasMessage("Please Select at least one folder/file to archive."))
                Assert.Contains("Error 600", Harness.Log(main))
                ' The earlier run folder was deleted above, so this proves that the refused click
                ' created none.
                Assert.False(Directory.Exists(Path.Combine(archive, "ARCHIVE_SINGLE_FOLDER")))
            End Sub)
    End Sub

    <Fact> Public Sub FailedCopy_IsLoggedAndNotCounted_AndTheRunGoesOn()
        Harness.RunOnUi(
            Sub()
                Dim vm As String = Nothing, archive As String = Nothing
                Dim main = Harness.StartWithMailboxList(vm, archive)
                ' An open file that shares nothing cannot be copied.
                Using locked As New FileStream(Path.Combine(vm, "Box1", "a.wav"), FileMode.Open, FileAccess.ReadWrite, FileShare.None)
                    ' The click runs while the lock is held, so the copy of a.wav fails partway
                    ' through the run.
                    main.btnArchAll.PerformClick()
                End Using

                Dim run = Archived(archive, "ARCHIVED_ALL_FOLDERS").Single()
                Assert.False(File.Exists(Path.Combine(run, "Box1", "a.wav")))
                Assert.True(File.Exists(Path.Combine(run, "Box2", "c.wav")))
                Dim log = Harness.Log(main)
                Assert.Contains("With: From-" & Path.Combine(vm, "Box1", "a.wav"), log)
                ' The failed file is left out of both the count and the size, and the run still
                ' goes on to the remaining files.
                Assert.Contains("Total Files Copied: 2 Total Size: 1 MB", log)
                Assert.DoesNotContain("Total Files Copied: 3", log)
            End Sub)
    End Sub

    <Fact> Public Sub TwoRuns_EachReportTheirOwnSize()
        Harness.RunOnUi(
            Sub()
                Dim vm As String = Nothing, archive As String = Nothing
                Dim main = Harness.StartWithMailboxList(vm, archive)
                main.btnArchAll.PerformClick()
                Assert.Contains("Total Files Copied: 3 Total Size: 4 MB", Harness.Log(main))

                CheckMailbox(main, Path.Combine(vm, "Box2"))
                main.btnArchSel.PerformClick()
                ' Item 1 is the second run's line and must show 1 MB, not the 5 MB that a total
                ' carried over from the first run would give.
                Assert.EndsWith("Total Files Copied: 1 Total Size: 1 MB", CStr(main.lstStatus.Items(1)))
            End Sub)
    End Sub

End Class
