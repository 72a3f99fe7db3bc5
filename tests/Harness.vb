Imports System.Reflection
Imports System.Threading

''' <summary>
''' Runs each test on its own STA thread with frmMAIN started as Main starts it: the licence is
''' agreed to with the splash's own AGREE button. Message boxes and file dialogs the program opens
''' are answered from a timer on that thread, and their texts kept in Messages.
''' </summary>
Public Class Harness
    Public Shared Messages As New List(Of String)
    Public Shared LicenceText As String
    ''' <summary>While True, message boxes are left open, as on a machine no one is at.</summary>
    Public Shared LeaveBoxesOpen As Boolean
    Shared answerWith As Action(Of Form)

    ''' <summary>
    ''' Answers the next file or folder dialog; when Nothing dialogs are cancelled. A dialog keeps
    ''' its form between showings, so setting this lets that form be answered again.
    ''' </summary>
    Public Shared Property AnswerDialog As Action(Of Form)
        Get
            Return answerWith
        End Get
        Set(ByVal value As Action(Of Form))
            answerWith = value
            answered.RemoveWhere(Function(f) f.GetType().Name = "DialogForm")
        End Set
    End Property
    Shared answered As New HashSet(Of Form)
    Shared folders As New List(Of String)

    Public Shared ReadOnly Property BesideExe(ByVal name As String) As String
        Get
            Return Path.Combine(Application.StartupPath, name)
        End Get
    End Property

    Public Shared Sub RunOnUi(ByVal body As Action)
        Dim failure As Exception = Nothing
        Dim th As New Thread(
            Sub()
                Messages.Clear() : answered.Clear() : LicenceText = Nothing : AnswerDialog = Nothing : LeaveBoxesOpen = False
                File.Delete(BesideExe("Settings.xml")) : File.Delete(BesideExe("ErrorReport.txt"))
                Dim watcher As New System.Windows.Forms.Timer With {.Interval = 50}
                AddHandler watcher.Tick, AddressOf AnswerBoxes
                watcher.Start()
                Try
                    body()
                Catch ex As Exception
                    failure = ex
                End Try
                watcher.Stop()
                For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
                    f.Dispose()
                Next
                For Each d In folders
                    Directory.Delete(d, True)
                Next
                folders.Clear()
                File.Delete(BesideExe("Settings.xml")) : File.Delete(BesideExe("ErrorReport.txt"))
            End Sub)
        th.SetApartmentState(ApartmentState.STA)
        th.Start()
        th.Join()
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    Private Shared Sub AnswerBoxes(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
            If Not f.Visible OrElse answered.Contains(f) Then Continue For
            If TypeOf f Is frmSplash Then
                answered.Add(f)
                LicenceText = CType(f, frmSplash).rtf1.Text
                CType(f, frmSplash).Button2.PerformClick()
            ElseIf f.GetType().Name = "MessageBoxForm" AndAlso Not LeaveBoxesOpen Then
                answered.Add(f)
                SyncLock Messages
                    Messages.Add(f.Text & ": " & CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                End SyncLock
                f.BeginInvoke(New Action(Sub() f.DialogResult = DialogResult.OK))
            ElseIf f.GetType().Name = "DialogForm" Then
                answered.Add(f)
                Dim answer = If(answerWith, Sub(d As Form) d.DialogResult = DialogResult.Cancel)
                ' Answered after this tick, so boxes the dialog opens in turn are answered too.
                f.BeginInvoke(New Action(Sub() answer(f)))
            End If
        Next
    End Sub

    ''' <summary>Starts the main window as Main does; the licence is agreed to on the way.</summary>
    Public Shared Function StartMain() As frmMAIN
        Dim main As New frmMAIN()
        main.Show()
        Application.DoEvents()
        Return main
    End Function

    ''' <summary>Pumps the UI thread until the condition holds, or fails after the timeout.</summary>
    Public Shared Sub WaitFor(ByVal condition As Func(Of Boolean), ByVal what As String, Optional ByVal seconds As Integer = 10)
        Dim deadline = Now.AddSeconds(seconds)
        While Not condition()
            If Now > deadline Then Throw New TimeoutException("Timed out waiting for " & what)
            Application.DoEvents()
            Thread.Sleep(20)
        End While
    End Sub

    Public Shared Sub Pump(ByVal milliseconds As Integer)
        Dim deadline = Now.AddMilliseconds(milliseconds)
        While Now < deadline
            Application.DoEvents()
            Thread.Sleep(20)
        End While
    End Sub

    ''' <summary>Gives the winmm.dll stand-in a machine with this many sound playback devices.</summary>
    Public Shared Sub SoundDevices(ByVal count As Integer)
        Dim folder = NewFolder()
        For i = 1 To count
            File.WriteAllBytes(Path.Combine(folder, "pcmC0D" & i & "p"), New Byte() {})
        Next
        Environment.SetEnvironmentVariable("WINMM_SOUND_DEVICES", Path.Combine(folder, "pcmC*D*p"))
    End Sub

    Public Shared Function NewFolder() As String
        Dim d = Path.Combine(Path.GetTempPath(), "vmarch-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(d)
        folders.Add(d)
        Return d
    End Function

    ''' <summary>A VM folder with mailboxes Box1 (a.wav, b.wav) and Box2 (c.wav), and an archive folder.</summary>
    Public Shared Sub MakeMailboxes(ByRef vm As String, ByRef archive As String)
        vm = NewFolder() : archive = NewFolder()
        Directory.CreateDirectory(Path.Combine(vm, "Box1"))
        Directory.CreateDirectory(Path.Combine(vm, "Box2"))
        File.WriteAllBytes(Path.Combine(vm, "Box1", "a.wav"), Enumerable.Repeat(CByte(1), 3 * 1024 * 1024).ToArray())
        File.WriteAllBytes(Path.Combine(vm, "Box1", "b.wav"), New Byte() {2, 3, 4})
        File.WriteAllBytes(Path.Combine(vm, "Box2", "c.wav"), Enumerable.Repeat(CByte(5), 1024 * 1024).ToArray())
    End Sub

    ''' <summary>Starts on the Archive Manager tab with the mailboxes of MakeMailboxes listed.</summary>
    Public Shared Function StartWithMailboxList(ByRef vm As String, ByRef archive As String) As frmMAIN
        MakeMailboxes(vm, archive)
        Dim main = StartMain()
        SetPaths(main, vm, archive)
        ClickTab(main, main.tabMainPage)
        main.Button2.PerformClick()
        Return main
    End Function

    ''' <summary>Fills both paths and opens the other tabs the way a click on a tab does.</summary>
    Public Shared Sub SetPaths(ByVal main As frmMAIN, ByVal vm As String, ByVal archive As String)
        main.txtPathLoc.Text = vm
        main.txtArchivePath.Text = archive
        ClickTab(main, main.tabOptionsPage)
    End Sub

    Public Shared Sub ClickTab(ByVal main As frmMAIN, ByVal page As TabPage)
        main.TabControl1.SelectedTab = page
        Call NonPublic(main.TabControl1, "OnClick", EventArgs.Empty)
        Application.DoEvents()
    End Sub

    Public Shared Function Log(ByVal main As frmMAIN) As String
        Return String.Join(vbLf, main.lstStatus.Items.Cast(Of Object).Select(Function(i) CStr(i)))
    End Function

    Public Shared Function NonPublic(ByVal target As Object, ByVal method As String, ByVal ParamArray args() As Object) As Object
        Dim t = target.GetType()
        While t.GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance) Is Nothing
            t = t.BaseType
        End While
        Return t.GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, args)
    End Function

    Shared ReadOnly targetTimeField As FieldInfo = GetType(frmMAIN).GetField("targetTime", BindingFlags.NonPublic Or BindingFlags.Instance)

    Public Shared Property TargetTime(ByVal main As frmMAIN) As Date
        Get
            Return CDate(targetTimeField.GetValue(main))
        End Get
        Set(ByVal value As Date)
            targetTimeField.SetValue(main, value)
        End Set
    End Property

    Public Shared Function HasMessage(ByVal text As String) As Boolean
        SyncLock Messages
            Return Messages.Any(Function(m) m.Contains(text))
        End SyncLock
    End Function
End Class
