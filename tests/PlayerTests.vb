Imports System.Text

''' <summary>
''' Tests the message player window and the wave class behind it. MakeWave builds RIFF files by hand
''' in a memory stream, so each test controls the chunk layout, the caller fields and the data
''' length. The UI tests run through Harness.RunOnUi. They set the sound-device count before a
''' player opens, and they answer the open-file dialog by filling its name box and clicking its open
''' button through reflection. AvayaWave_Rules needs no window, so it runs on the test thread and
''' cleans up its own temporary folder.
''' </summary>
Public Class PlayerTests
    ''' <summary>
    ''' Epoch for the caller chunk's stamp, which is stored as whole seconds since this moment in an
    ''' unsigned 32-bit field.
    ''' </summary>
    Shared ReadOnly Origin As New Date(1901, 1, 1)

    ''' <summary>An 8 kHz 16-bit mono PCM wave with dataBytes of silence and, when cid is given, an ALCH chunk.</summary>
    Public Shared Function MakeWave(ByVal folder As String, ByVal dataBytes As Integer, Optional ByVal cid As String = Nothing, Optional ByVal cidName As String = Nothing, Optional ByVal stamp As Date = Nothing, Optional ByVal oddChunk As Boolean = False) As String
        ' The body holds everything after the RIFF size field, so its length is what the outer
        ' writer stores as that size.
        Dim body As New MemoryStream()
        Dim w As New BinaryWriter(body)
        w.Write(Encoding.ASCII.GetBytes("WAVE"))
        w.Write(Encoding.ASCII.GetBytes("fmt ")) : w.Write(16)
        ' PCM format tag 1, one channel, 8000 samples per second, 16000 bytes per second, a 2-byte
        ' block and 16 bits: these give the bytes / 2 / 8000 length used in the assertions.
        w.Write(CShort(1)) : w.Write(CShort(1)) : w.Write(8000) : w.Write(16000) : w.Write(CShort(2)) : w.Write(CShort(16))
        If cid IsNot Nothing Then
            ' 128 zeroed bytes: caller ID at offset 32, name at 64 and the stamp as a
            ' little-endian UInt32 at 96. A string shorter than its field therefore ends at a zero
            ' byte. cidName and stamp must be given along with cid.
            Dim alch(127) As Byte
            Encoding.ASCII.GetBytes(cid).CopyTo(alch, 32)
            Encoding.ASCII.GetBytes(cidName).CopyTo(alch, 64)
            BitConverter.GetBytes(CUInt((stamp - Origin).TotalSeconds)).CopyTo(alch, 96)
            w.Write(Encoding.ASCII.GetBytes("ALCH")) : w.Write(alch.Length) : w.Write(alch)
        End If
        ' The chunk declares 3 bytes but 4 are written; the fourth is the pad byte RIFF puts after
        ' an odd-sized chunk, which the reader must skip to reach the data chunk.
        If oddChunk Then w.Write(Encoding.ASCII.GetBytes("LIST")) : w.Write(3) : w.Write(New Byte() {1, 2, 3, 0})
        ' With dataBytes 0 the array bound is -1, which gives an empty array and an empty data
        ' chunk.
        w.Write(Encoding.ASCII.GetBytes("data")) : w.Write(dataBytes) : w.Write(New Byte(dataBytes - 1) {})
        Dim file = Path.Combine(folder, Guid.NewGuid().ToString("N") & ".wav")
        Using out As New BinaryWriter(IO.File.Create(file))
            out.Write(Encoding.ASCII.GetBytes("RIFF")) : out.Write(CInt(body.Length)) : out.Write(body.ToArray())
        End Using
        Return file
    End Function

    Private Shared Function OpenPlayers() As frmWAVPlayer()
        Return Application.OpenForms.OfType(Of frmWAVPlayer)().ToArray()
    End Function

    <Fact> Public Sub Player_OpensFromTheMenuAndFromTheButton()
        Harness.RunOnUi(
            Sub()
                Harness.SoundDevices(1)
                Dim main = Harness.StartMain()
                main.MenuItem17.PerformClick()
                Assert.Single(OpenPlayers())
                Harness.SetPaths(main, Harness.NewFolder(), Harness.NewFolder())
                Harness.ClickTab(main, main.tabMainPage)
                main.Button3.PerformClick()
                Assert.Equal(2, OpenPlayers().Length)
                Assert.Contains("Message File Player Opened Successfully.", Harness.Log(main))

                ' With no devices, neither the menu nor the button adds a window; each attempt
                ' shows the sound-card box once, so two such texts are expected.
                Harness.SoundDevices(0)
                main.MenuItem17.PerformClick()
                main.Button3.PerformClick()
                Assert.Equal(2, OpenPlayers().Length)
                Assert.Equal(2, Harness.Messages.Where(Function(m) m.Contains("Computer DOES NOT HAVE SOUND CARD!")).Count())
            End Sub)
    End Sub

    <Fact> Public Sub Player_ShowsTheCallerAndLength_OfAPickedMessage_AndRejectsANonWave()
        Harness.RunOnUi(
            Sub()
                Dim folder = Harness.NewFolder()
                Dim stamp As New Date(2020, 5, 17, 10, 30, 0)
                Dim wave = MakeWave(folder, 26000, "7145551212", "JOHN SMITH", stamp)
                Harness.SoundDevices(1)
                Dim main = Harness.StartMain()
                main.MenuItem17.PerformClick()
                Dim player = OpenPlayers().Single()
                ' Where a person would browse to; the dialog otherwise opens where it was last.
                player.OpenFileDialog1.InitialDirectory = folder
                Dim pick = wave
                Dim answer As Action(Of Form) =
                    Sub(dialog)
                        Dim fields = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
                        ' Private fields of the platform's file dialog form; setting the name box
                        ' and pressing its open button returns the path the way a typed name
                        ' would.
                        CType(GetType(FileDialog).GetField("fileNameComboBox", fields).GetValue(player.OpenFileDialog1), ComboBox).Text = pick
                        CType(GetType(FileDialog).GetField("openSaveButton", fields).GetValue(player.OpenFileDialog1), Button).PerformClick()
                    End Sub
                Harness.AnswerDialog = answer
                ' The voicemail server still has the message open for reading.
                Using held As New FileStream(wave, FileMode.Open, FileAccess.Read, FileShare.Read)
                    player.btnOpen.PerformClick()
                End Using
                Assert.Equal("Caller ID : 7145551212", player.lblCID.Text)
                Assert.Equal("Caller Name : JOHN SMITH", player.lblCIDName.Text)
                ' The stamp is written as UTC seconds and is expected on screen converted to local
                ' time.
                Assert.Equal("Date and Time : " & CStr(TimeZone.CurrentTimeZone.ToLocalTime(stamp)), player.lblDateTime.Text)
                ' 26000 bytes / 2 per block / 8000 per second = 1.625 s, expected as 1.6.
                Assert.Equal("Length : 1.6 seconds", player.lblLength.Text)
                Assert.True(player.btnPlay.Enabled)
                player.btnPlay.PerformClick()
                player.btnStop.PerformClick()

                pick = Path.Combine(folder, "notes.wav")
                File.WriteAllText(pick, "RIFF....TEXTnot a wave at all")
                ' Setting the property again removes the dialog's form from the answered set, so
                ' the reused form is answered a second time.
                Harness.AnswerDialog = answer
                player.btnOpen.PerformClick()
                Assert.True(Harness.HasMessage("Invalid Wave File"))
                ' The rejected file leaves the labels showing the earlier message.
                Assert.Equal("Caller ID : 7145551212", player.lblCID.Text)
            End Sub)
    End Sub

    <Fact> Public Sub AvayaWave_Rules()
        Dim folder = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Try
            ' Caller ID and name end at the first zero byte; the stamp counts seconds from 1901.
            Dim stamp As New Date(2031, 12, 31, 23, 59, 58)
            ' The embedded zero bytes check truncation: "201" then zero then "99" must read back
            ' as "201".
            Dim wave As New VMPROArchiveManager4.AvayaWave(MakeWave(folder, 16001, "201" & ChrW(0) & "99", "A" & ChrW(0) & "B", stamp))
            Assert.Equal("201", wave.GetAvayaCIDInfo())
            Assert.Equal("A", wave.GetAvayaCIDNameInfo())
            Assert.Equal(stamp, wave.GetAvayaDateTimeInfoasUTC())
            ' 16001 bytes / 2 per block / 8000 per second = 1.0000625 s, shown as 1.0.
            Assert.Equal(1.0F, wave.GetWavefileLength())

            ' A chunk of odd size before the data is followed by its pad byte.
            Dim plain As New VMPROArchiveManager4.AvayaWave(MakeWave(folder, 12000, oddChunk:=True))
            ' A wave without the caller chunk gives empty strings rather than an error.
            Assert.Equal("", plain.GetAvayaCIDInfo())
            Assert.Equal("", plain.GetAvayaCIDNameInfo())
            ' 12000 / 2 / 8000 = 0.75 s, expected as 0.8.
            Assert.Equal(0.8F, plain.GetWavefileLength())

            Dim notWave = Path.Combine(folder, "x.wav")
            ' A RIFF header whose form type is not WAVE.
            File.WriteAllBytes(notWave, Encoding.ASCII.GetBytes("RIFF" & ChrW(4) & ChrW(0) & ChrW(0) & ChrW(0) & "AVI LIST"))
            Assert.Equal("Invalid Wave File", Assert.ThrowsAny(Of Exception)(Function() New VMPROArchiveManager4.AvayaWave(notWave)).Message)
            ' A missing file fails with its own message, checked separately from a malformed one.
            Assert.Equal("File does not exist.", Assert.ThrowsAny(Of Exception)(Function() New VMPROArchiveManager4.AvayaWave(Path.Combine(folder, "none.wav"))).Message)
        Finally
            Directory.Delete(folder, True)
        End Try
    End Sub

End Class
