Imports Microsoft.Win32
Imports System.Security.Principal
Imports System.IO
Imports System.Xml.XPath


Partial Public Class frmMAIN
    Inherits System.Windows.Forms.Form

#Region "Hourly RadioButton"
    ''' <summary>
    ''' Hourly needs no time or day, so those combo boxes are turned off. This handler also runs on
    ''' uncheck, as Checked is not tested.
    ''' </summary>
    Private Sub radioHourly_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radioHourly.CheckedChanged

        ''' <summary>
        ''' This part checks to see if or not the time comboboxes are enabled for EACH button
        ''' as normally they should NOT be used for the hourly selection. 
        ''' This will disable them if they are prematurely enabled without the user realizing it
        ''' </summary>


        If Me.cmbTimeList.Enabled = True Then
            Me.cmbTimeList.Enabled = False
        End If

        If Me.cmbAMPM.Enabled = True Then
            Me.cmbAMPM.Enabled = False
        End If


        If Me.cmbDayList.Enabled = True Then
            Me.cmbDayList.Enabled = False
        End If

        ' Any frequency choice makes e-mail notice and scheduling available.
        Me.chkEmailNotify.Enabled = True
        Me.cmdSetSchedule.Enabled = True

    End Sub
#End Region

#Region "Daily RadioButton"
    ''' <summary>
    ''' Daily, weekly, 15-day and 30-day all turn on the same controls, including the day list.
    ''' </summary>
    Private Sub radioDaily_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radioDaily.CheckedChanged

        ''' <summary>
        ''' The time comboboxes are enabled here, as they are needed for the DAILY, WEEKLY, 
        ''' 15 DAYS and 30 DAYS selections
        ''' </summary>

        Me.chkEmailNotify.Enabled = True
        Me.cmdSetSchedule.Enabled = True

        Me.cmbTimeList.Enabled = True
        Me.cmbAMPM.Enabled = True
        Me.cmbDayList.Enabled = True
    End Sub
#End Region

#Region "Weekly RadioButton"
    Private Sub radioWeekly_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radioWeekly.CheckedChanged

        ''' <summary>
        ''' This part enables the day of the week combobox as it is needed for the weekly option
        ''' to be scheduled
        ''' </summary>

        Me.chkEmailNotify.Enabled = True
        Me.cmdSetSchedule.Enabled = True

        Me.cmbTimeList.Enabled = True
        Me.cmbAMPM.Enabled = True
        Me.cmbDayList.Enabled = True
    End Sub
#End Region

#Region "15 Days RadioButton"
    Private Sub radio15Days_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radio15Days.CheckedChanged

        Me.chkEmailNotify.Enabled = True
        Me.cmdSetSchedule.Enabled = True

        Me.cmbTimeList.Enabled = True
        Me.cmbAMPM.Enabled = True
        Me.cmbDayList.Enabled = True
    End Sub
#End Region

#Region "30 Days RadioButton"
    Private Sub radio30Days_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radio30Days.CheckedChanged

        Me.chkEmailNotify.Enabled = True
        Me.cmdSetSchedule.Enabled = True

        Me.cmbTimeList.Enabled = True
        Me.cmbAMPM.Enabled = True
        Me.cmbDayList.Enabled = True
    End Sub
#End Region



#Region "Close Button Press"

    ''' <summary>
    ''' Writes the status list to the error report file and closes the application.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Inserted at the top before the list is written, so the close entry becomes the first
        ' line of the report.
        Me.lstStatus.Items.Insert(0, Now & "   Archive Manager Closed with no errors.")

        Dim sErrorMessage As String

        ' Opens in overwrite mode, so each close replaces the previous report in the startup
        ' folder.
        Dim myfilewriter2 As New System.IO.StreamWriter(Application.StartupPath & "\ErrorReport.txt")


        For Each sErrorMessage In Me.lstStatus.Items
            ' Every line gets the write time prepended, ahead of any timestamp the entry already
            ' holds.
            myfilewriter2.WriteLine(Now & sErrorMessage)

        Next

        ' Close flushes the buffered lines to disk before the application exits.
        myfilewriter2.Close()
        Application.Exit()
    End Sub

#End Region


    Private Sub GroupBox4_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox4.Enter

    End Sub

End Class
