<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWAVPlayer
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents btnOpen As System.Windows.Forms.Button
    Friend WithEvents btnPlay As System.Windows.Forms.Button
    Friend WithEvents btnStop As System.Windows.Forms.Button
    Friend WithEvents lblCID As System.Windows.Forms.Label
    Friend WithEvents lblCIDName As System.Windows.Forms.Label
    Friend WithEvents lblDateTime As System.Windows.Forms.Label
    Friend WithEvents lblLength As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnOpen = New System.Windows.Forms.Button
        Me.btnPlay = New System.Windows.Forms.Button
        Me.btnStop = New System.Windows.Forms.Button
        Me.lblCID = New System.Windows.Forms.Label
        Me.lblCIDName = New System.Windows.Forms.Label
        Me.lblDateTime = New System.Windows.Forms.Label
        Me.lblLength = New System.Windows.Forms.Label
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SuspendLayout()
        '
        'btnOpen
        '
        Me.btnOpen.Location = New System.Drawing.Point(8, 8)
        Me.btnOpen.Name = "btnOpen"
        Me.btnOpen.Size = New System.Drawing.Size(88, 32)
        Me.btnOpen.TabIndex = 1
        Me.btnOpen.Text = "Open..."
        '
        'btnPlay
        '
        Me.btnPlay.Enabled = False
        Me.btnPlay.Location = New System.Drawing.Point(104, 8)
        Me.btnPlay.Name = "btnPlay"
        Me.btnPlay.Size = New System.Drawing.Size(88, 32)
        Me.btnPlay.TabIndex = 2
        Me.btnPlay.Text = "Play"
        '
        'btnStop
        '
        Me.btnStop.Enabled = False
        Me.btnStop.Location = New System.Drawing.Point(200, 8)
        Me.btnStop.Name = "btnStop"
        Me.btnStop.Size = New System.Drawing.Size(88, 32)
        Me.btnStop.TabIndex = 3
        Me.btnStop.Text = "Stop"
        '
        'lblCID
        '
        Me.lblCID.Location = New System.Drawing.Point(8, 48)
        Me.lblCID.Name = "lblCID"
        Me.lblCID.Size = New System.Drawing.Size(280, 23)
        Me.lblCID.TabIndex = 4
        Me.lblCID.Text = "Caller ID :"
        '
        'lblCIDName
        '
        Me.lblCIDName.Location = New System.Drawing.Point(8, 72)
        Me.lblCIDName.Name = "lblCIDName"
        Me.lblCIDName.Size = New System.Drawing.Size(280, 23)
        Me.lblCIDName.TabIndex = 5
        Me.lblCIDName.Text = "Caller Name :"
        '
        'lblDateTime
        '
        Me.lblDateTime.Location = New System.Drawing.Point(8, 96)
        Me.lblDateTime.Name = "lblDateTime"
        Me.lblDateTime.Size = New System.Drawing.Size(280, 23)
        Me.lblDateTime.TabIndex = 6
        Me.lblDateTime.Text = "Date and Time :"
        '
        'lblLength
        '
        Me.lblLength.Location = New System.Drawing.Point(8, 120)
        Me.lblLength.Name = "lblLength"
        Me.lblLength.Size = New System.Drawing.Size(280, 23)
        Me.lblLength.TabIndex = 7
        Me.lblLength.Text = "Length :"
        '
        'frmWAVPlayer
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(296, 152)
        Me.Controls.Add(Me.lblLength)
        Me.Controls.Add(Me.lblDateTime)
        Me.Controls.Add(Me.lblCIDName)
        Me.Controls.Add(Me.lblCID)
        Me.Controls.Add(Me.btnStop)
        Me.Controls.Add(Me.btnPlay)
        Me.Controls.Add(Me.btnOpen)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmWAVPlayer"
        Me.Text = "VM File Player"
        Me.ResumeLayout(False)

    End Sub

End Class
