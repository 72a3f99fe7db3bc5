''' <summary>
''' Lets the user pick a message wave file, shows the caller number, caller name, date and time and
''' length that a header-reading object takes from it, and plays or stops it. Opening a file builds
''' the SoundPlayer held in oPlayer, which the play and stop buttons reuse; the open handler enables
''' those buttons only after every read has succeeded.
''' </summary>
Public Class frmWAVPlayer

    Dim oPlayer As System.Media.SoundPlayer

    Private Sub btnOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpen.Click
        OpenFileDialog1.Filter = frmMAIN.cWAVFilter
        If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then
            Exit Sub
        End If
        Try
            Dim oWave As New AvayaWave(OpenFileDialog1.FileName)
            lblCID.Text = "Caller ID : " & oWave.GetAvayaCIDInfo()
            lblCIDName.Text = "Caller Name : " & oWave.GetAvayaCIDNameInfo()
            lblDateTime.Text = "Date and Time : " & oWave.GetAvayaDateTimeInfo()
            lblLength.Text = "Length : " & oWave.GetWavefileLength() & " seconds"
            ' Built after all the reads, so a file whose details fail to load keeps the earlier
            ' player.
            oPlayer = New System.Media.SoundPlayer(OpenFileDialog1.FileName)
            btnPlay.Enabled = True
            btnStop.Enabled = True
        Catch ex As Exception
            MsgBox("Error loading message file : " & ex.Message, MsgBoxStyle.Information, "Message File Error")
        End Try
    End Sub

    Private Sub btnPlay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPlay.Click
        oPlayer.Play()
    End Sub

    Private Sub btnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStop.Click
        oPlayer.Stop()
    End Sub

End Class
