' Shows an RTF file from the startup folder when loaded; one button ends the program outright, the
' other closes only this form.
Imports Microsoft.Win32


Public Class frmSplash

    ''' <summary>
    ''' End stops the process immediately, without raising form closing events.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        End
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub frmSplash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.rtf1.LoadFile((Application.StartupPath & "\EULAforVMArchiveMGR.rtf"))
    End Sub

End Class
