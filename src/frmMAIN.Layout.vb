Partial Public Class frmMAIN
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmMAIN))
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.MenuItem17 = New System.Windows.Forms.MenuItem
        Me.MenuItem12 = New System.Windows.Forms.MenuItem
        Me.MenuItem13 = New System.Windows.Forms.MenuItem
        Me.MenuItem18 = New System.Windows.Forms.MenuItem
        Me.MenuItem19 = New System.Windows.Forms.MenuItem
        Me.MenuItem8 = New System.Windows.Forms.MenuItem
        Me.MenuItem9 = New System.Windows.Forms.MenuItem
        Me.MenuItem10 = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.MenuItem11 = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.MenuItem14 = New System.Windows.Forms.MenuItem
        Me.MenuItem15 = New System.Windows.Forms.MenuItem
        Me.MenuItem16 = New System.Windows.Forms.MenuItem
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.tabOptionsPage = New System.Windows.Forms.TabPage
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.txtArchivePath = New System.Windows.Forms.TextBox
        Me.btnPathTo = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtPathLoc = New System.Windows.Forms.TextBox
        Me.btnVMPath = New System.Windows.Forms.Button
        Me.Label11 = New System.Windows.Forms.Label
        Me.tabSchedulePage = New System.Windows.Forms.TabPage
        Me.Label25 = New System.Windows.Forms.Label
        Me.PictureBox8 = New System.Windows.Forms.PictureBox
        Me.PictureBox7 = New System.Windows.Forms.PictureBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.cmbAMPM = New System.Windows.Forms.ComboBox
        Me.cmbDayList = New System.Windows.Forms.ComboBox
        Me.cmbTimeList = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.lblCountdown = New System.Windows.Forms.Label
        Me.cmdClearSchedule = New System.Windows.Forms.Button
        Me.cmdSetSchedule = New System.Windows.Forms.Button
        Me.chkEmailNotify = New System.Windows.Forms.CheckBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.radio30Days = New System.Windows.Forms.RadioButton
        Me.radio15Days = New System.Windows.Forms.RadioButton
        Me.radioWeekly = New System.Windows.Forms.RadioButton
        Me.radioDaily = New System.Windows.Forms.RadioButton
        Me.radioHourly = New System.Windows.Forms.RadioButton
        Me.radioNewFileArrives = New System.Windows.Forms.RadioButton
        Me.Label9 = New System.Windows.Forms.Label
        Me.tabNotify = New System.Windows.Forms.TabPage
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Button5 = New System.Windows.Forms.Button
        Me.chkboxRequiresAuth = New System.Windows.Forms.CheckBox
        Me.txtUSRPasswd = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.txtUSERName = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtSMTPSVR = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtSMS = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtEmail = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.tabMainPage = New System.Windows.Forms.TabPage
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.lstStatus = New System.Windows.Forms.ListBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.ChkLst1 = New System.Windows.Forms.CheckedListBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cmdOpenArchive = New System.Windows.Forms.Button
        Me.cmdSaveSettings = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.ProgBarCopy = New System.Windows.Forms.ProgressBar
        Me.btnArchAll = New System.Windows.Forms.Button
        Me.btnArchSel = New System.Windows.Forms.Button
        Me.lblProgressFileCopy = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.StatusBar1 = New System.Windows.Forms.StatusBar
        Me.StatusBarPanel1 = New System.Windows.Forms.StatusBarPanel
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.FldrSel = New System.Windows.Forms.FolderBrowserDialog
        Me.FSW1 = New System.IO.FileSystemWatcher
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.tabOptionsPage.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.tabSchedulePage.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.tabNotify.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.tabMainPage.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FSW1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem4, Me.MenuItem12, Me.MenuItem8})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem2})
        Me.MenuItem1.Text = "File"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 0
        Me.MenuItem2.Text = "Exit"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 1
        Me.MenuItem4.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem5, Me.MenuItem17})
        Me.MenuItem4.Text = "View"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 0
        Me.MenuItem5.Text = "Archive Folder"
        '
        'MenuItem17
        '
        Me.MenuItem17.Index = 1
        Me.MenuItem17.Text = "VM File Player"
        '
        'MenuItem12
        '
        Me.MenuItem12.Index = 2
        Me.MenuItem12.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem13, Me.MenuItem18, Me.MenuItem19})
        Me.MenuItem12.Text = "Configure"
        '
        'MenuItem13
        '
        Me.MenuItem13.Index = 0
        Me.MenuItem13.Text = "Options"
        '
        'MenuItem18
        '
        Me.MenuItem18.Index = 1
        Me.MenuItem18.Text = "Schedule"
        '
        'MenuItem19
        '
        Me.MenuItem19.Index = 2
        Me.MenuItem19.Text = "Notification"
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 3
        Me.MenuItem8.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem9, Me.MenuItem10, Me.MenuItem3, Me.MenuItem11, Me.MenuItem6, Me.MenuItem7, Me.MenuItem14, Me.MenuItem15, Me.MenuItem16})
        Me.MenuItem8.Text = "Help"
        '
        'MenuItem9
        '
        Me.MenuItem9.Index = 0
        Me.MenuItem9.Text = "Contents"
        '
        'MenuItem10
        '
        Me.MenuItem10.Index = 1
        Me.MenuItem10.Text = "About"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 2
        Me.MenuItem3.Text = "Website"
        '
        'MenuItem11
        '
        Me.MenuItem11.Index = 3
        Me.MenuItem11.Text = "Update"
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 4
        Me.MenuItem6.Text = "-"
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 5
        Me.MenuItem7.Text = "Report Bug"
        '
        'MenuItem14
        '
        Me.MenuItem14.Index = 6
        Me.MenuItem14.Text = "Make Suggestion"
        '
        'MenuItem15
        '
        Me.MenuItem15.Index = 7
        Me.MenuItem15.Text = "-"
        '
        'MenuItem16
        '
        Me.MenuItem16.Index = 8
        Me.MenuItem16.Text = "Export Error List"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tabOptionsPage)
        Me.TabControl1.Controls.Add(Me.tabSchedulePage)
        Me.TabControl1.Controls.Add(Me.tabNotify)
        Me.TabControl1.Controls.Add(Me.tabMainPage)
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(856, 616)
        Me.TabControl1.TabIndex = 0
        '
        'tabOptionsPage
        '
        Me.tabOptionsPage.Controls.Add(Me.PictureBox6)
        Me.tabOptionsPage.Controls.Add(Me.PictureBox4)
        Me.tabOptionsPage.Controls.Add(Me.GroupBox5)
        Me.tabOptionsPage.Location = New System.Drawing.Point(4, 22)
        Me.tabOptionsPage.Name = "tabOptionsPage"
        Me.tabOptionsPage.Size = New System.Drawing.Size(848, 590)
        Me.tabOptionsPage.TabIndex = 1
        Me.tabOptionsPage.Text = "Configuration (Required)"
        '
        'PictureBox6
        '
        Me.PictureBox6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
        Me.PictureBox6.Location = New System.Drawing.Point(744, 8)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(95, 50)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox6.TabIndex = 36
        Me.PictureBox6.TabStop = False
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(8, 8)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox4.TabIndex = 35
        Me.PictureBox4.TabStop = False
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label21)
        Me.GroupBox5.Controls.Add(Me.txtArchivePath)
        Me.GroupBox5.Controls.Add(Me.btnPathTo)
        Me.GroupBox5.Controls.Add(Me.Label2)
        Me.GroupBox5.Controls.Add(Me.Label4)
        Me.GroupBox5.Controls.Add(Me.txtPathLoc)
        Me.GroupBox5.Controls.Add(Me.btnVMPath)
        Me.GroupBox5.Controls.Add(Me.Label11)
        Me.GroupBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.Location = New System.Drawing.Point(72, 16)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(656, 232)
        Me.GroupBox5.TabIndex = 34
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Options and Configuration (Required) :"
        '
        'Label21
        '
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label21.Location = New System.Drawing.Point(16, 72)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(368, 23)
        Me.Label21.TabIndex = 12
        Me.Label21.Text = "e.g.: C:\Program Files\Avaya\IP Office\Voicemail Pro\VM\Accounts"
        '
        'txtArchivePath
        '
        Me.txtArchivePath.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtArchivePath.Location = New System.Drawing.Point(16, 128)
        Me.txtArchivePath.Name = "txtArchivePath"
        Me.txtArchivePath.Size = New System.Drawing.Size(584, 20)
        Me.txtArchivePath.TabIndex = 2
        Me.txtArchivePath.Text = ""
        '
        'btnPathTo
        '
        Me.btnPathTo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnPathTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPathTo.Location = New System.Drawing.Point(608, 126)
        Me.btnPathTo.Name = "btnPathTo"
        Me.btnPathTo.Size = New System.Drawing.Size(24, 23)
        Me.btnPathTo.TabIndex = 3
        Me.btnPathTo.Text = "..."
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline Or System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(16, 112)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(248, 23)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Path where the Archive will be :"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(8, 192)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(408, 23)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "NOTE : Options will only apply to the selected accounts in the main window."
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txtPathLoc
        '
        Me.txtPathLoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPathLoc.Location = New System.Drawing.Point(16, 48)
        Me.txtPathLoc.Name = "txtPathLoc"
        Me.txtPathLoc.Size = New System.Drawing.Size(584, 20)
        Me.txtPathLoc.TabIndex = 0
        Me.txtPathLoc.Text = ""
        '
        'btnVMPath
        '
        Me.btnVMPath.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnVMPath.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVMPath.Location = New System.Drawing.Point(608, 46)
        Me.btnVMPath.Name = "btnVMPath"
        Me.btnVMPath.Size = New System.Drawing.Size(24, 23)
        Me.btnVMPath.TabIndex = 1
        Me.btnVMPath.Text = "..."
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline Or System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(16, 32)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(248, 23)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = "Path where the VM Accounts folder is located :"
        '
        'tabSchedulePage
        '
        Me.tabSchedulePage.Controls.Add(Me.Label25)
        Me.tabSchedulePage.Controls.Add(Me.PictureBox8)
        Me.tabSchedulePage.Controls.Add(Me.PictureBox7)
        Me.tabSchedulePage.Controls.Add(Me.GroupBox6)
        Me.tabSchedulePage.Location = New System.Drawing.Point(4, 22)
        Me.tabSchedulePage.Name = "tabSchedulePage"
        Me.tabSchedulePage.Size = New System.Drawing.Size(848, 590)
        Me.tabSchedulePage.TabIndex = 2
        Me.tabSchedulePage.Text = "Archive Schedule"
        '
        'Label25
        '
        Me.Label25.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(80, 424)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(648, 64)
        Me.Label25.TabIndex = 45
        Me.Label25.Text = "NOTE: The scheduling option only applies to ALL folders within the message direct" & _
        "ory. And will only run when this application is running. A Service module will be" & _
        " added in the next release."
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PictureBox8
        '
        Me.PictureBox8.Image = CType(resources.GetObject("PictureBox8.Image"), System.Drawing.Image)
        Me.PictureBox8.Location = New System.Drawing.Point(8, 8)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox8.TabIndex = 39
        Me.PictureBox8.TabStop = False
        '
        'PictureBox7
        '
        Me.PictureBox7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox7.Image = CType(resources.GetObject("PictureBox7.Image"), System.Drawing.Image)
        Me.PictureBox7.Location = New System.Drawing.Point(744, 8)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(95, 50)
        Me.PictureBox7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox7.TabIndex = 38
        Me.PictureBox7.TabStop = False
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label24)
        Me.GroupBox6.Controls.Add(Me.Label23)
        Me.GroupBox6.Controls.Add(Me.cmbAMPM)
        Me.GroupBox6.Controls.Add(Me.cmbDayList)
        Me.GroupBox6.Controls.Add(Me.cmbTimeList)
        Me.GroupBox6.Controls.Add(Me.Label10)
        Me.GroupBox6.Controls.Add(Me.Label22)
        Me.GroupBox6.Controls.Add(Me.lblCountdown)
        Me.GroupBox6.Controls.Add(Me.cmdClearSchedule)
        Me.GroupBox6.Controls.Add(Me.cmdSetSchedule)
        Me.GroupBox6.Controls.Add(Me.chkEmailNotify)
        Me.GroupBox6.Controls.Add(Me.Label5)
        Me.GroupBox6.Controls.Add(Me.Label6)
        Me.GroupBox6.Controls.Add(Me.radio30Days)
        Me.GroupBox6.Controls.Add(Me.radio15Days)
        Me.GroupBox6.Controls.Add(Me.radioWeekly)
        Me.GroupBox6.Controls.Add(Me.radioDaily)
        Me.GroupBox6.Controls.Add(Me.radioHourly)
        Me.GroupBox6.Controls.Add(Me.radioNewFileArrives)
        Me.GroupBox6.Controls.Add(Me.Label9)
        Me.GroupBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox6.Location = New System.Drawing.Point(72, 16)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(656, 312)
        Me.GroupBox6.TabIndex = 37
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Schedule when Archiver Needs to Run (Optional) :"
        '
        'Label24
        '
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(344, 280)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(216, 23)
        Me.Label24.TabIndex = 31
        Me.Label24.Text = "Label24"
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(208, 280)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(136, 23)
        Me.Label23.TabIndex = 30
        Me.Label23.Text = "Current Date and Time :"
        '
        'cmbAMPM
        '
        Me.cmbAMPM.BackColor = System.Drawing.SystemColors.Info
        Me.cmbAMPM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAMPM.Items.AddRange(New Object() {"A.M.", "P.M."})
        Me.cmbAMPM.Location = New System.Drawing.Point(464, 48)
        Me.cmbAMPM.Name = "cmbAMPM"
        Me.cmbAMPM.Size = New System.Drawing.Size(48, 21)
        Me.cmbAMPM.TabIndex = 27
        '
        'cmbDayList
        '
        Me.cmbDayList.BackColor = System.Drawing.SystemColors.Info
        Me.cmbDayList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDayList.Items.AddRange(New Object() {"Sunday", "Monday", "Tuesday", "Wednesday", "Thursday", "Friday", "Saturday"})
        Me.cmbDayList.Location = New System.Drawing.Point(392, 80)
        Me.cmbDayList.Name = "cmbDayList"
        Me.cmbDayList.Size = New System.Drawing.Size(121, 21)
        Me.cmbDayList.TabIndex = 28
        '
        'cmbTimeList
        '
        Me.cmbTimeList.BackColor = System.Drawing.SystemColors.Info
        Me.cmbTimeList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTimeList.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12"})
        Me.cmbTimeList.Location = New System.Drawing.Point(392, 48)
        Me.cmbTimeList.Name = "cmbTimeList"
        Me.cmbTimeList.Size = New System.Drawing.Size(64, 21)
        Me.cmbTimeList.TabIndex = 26
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline Or System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(392, 32)
        Me.Label10.Name = "Label10"
        Me.Label10.TabIndex = 29
        Me.Label10.Text = "Select Criteria :"
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(176, 240)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(168, 23)
        Me.Label22.TabIndex = 25
        Me.Label22.Text = "Time till next scheduled archive :"
        '
        'lblCountdown
        '
        Me.lblCountdown.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCountdown.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblCountdown.Location = New System.Drawing.Point(352, 232)
        Me.lblCountdown.Name = "lblCountdown"
        Me.lblCountdown.Size = New System.Drawing.Size(152, 32)
        Me.lblCountdown.TabIndex = 24
        Me.lblCountdown.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdClearSchedule
        '
        Me.cmdClearSchedule.Enabled = False
        Me.cmdClearSchedule.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdClearSchedule.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClearSchedule.Location = New System.Drawing.Point(344, 184)
        Me.cmdClearSchedule.Name = "cmdClearSchedule"
        Me.cmdClearSchedule.Size = New System.Drawing.Size(168, 23)
        Me.cmdClearSchedule.TabIndex = 23
        Me.cmdClearSchedule.Text = "Clear Schedule"
        '
        'cmdSetSchedule
        '
        Me.cmdSetSchedule.Enabled = False
        Me.cmdSetSchedule.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdSetSchedule.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSetSchedule.Location = New System.Drawing.Point(344, 152)
        Me.cmdSetSchedule.Name = "cmdSetSchedule"
        Me.cmdSetSchedule.Size = New System.Drawing.Size(168, 23)
        Me.cmdSetSchedule.TabIndex = 22
        Me.cmdSetSchedule.Text = "Set Schedule"
        '
        'chkEmailNotify
        '
        Me.chkEmailNotify.Enabled = False
        Me.chkEmailNotify.Location = New System.Drawing.Point(352, 120)
        Me.chkEmailNotify.Name = "chkEmailNotify"
        Me.chkEmailNotify.Size = New System.Drawing.Size(160, 24)
        Me.chkEmailNotify.TabIndex = 9
        Me.chkEmailNotify.Text = "Send notification to Email"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(344, 84)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(35, 16)
        Me.Label5.TabIndex = 21
        Me.Label5.Text = "DAY :"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(344, 52)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(39, 16)
        Me.Label6.TabIndex = 20
        Me.Label6.Text = "TIME :"
        '
        'radio30Days
        '
        Me.radio30Days.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radio30Days.Location = New System.Drawing.Point(168, 168)
        Me.radio30Days.Name = "radio30Days"
        Me.radio30Days.Size = New System.Drawing.Size(176, 24)
        Me.radio30Days.TabIndex = 5
        Me.radio30Days.Text = "Every 30 Days"
        '
        'radio15Days
        '
        Me.radio15Days.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radio15Days.Location = New System.Drawing.Point(168, 144)
        Me.radio15Days.Name = "radio15Days"
        Me.radio15Days.Size = New System.Drawing.Size(176, 24)
        Me.radio15Days.TabIndex = 4
        Me.radio15Days.Text = "Every 15 Days"
        '
        'radioWeekly
        '
        Me.radioWeekly.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radioWeekly.Location = New System.Drawing.Point(168, 120)
        Me.radioWeekly.Name = "radioWeekly"
        Me.radioWeekly.Size = New System.Drawing.Size(176, 24)
        Me.radioWeekly.TabIndex = 3
        Me.radioWeekly.Text = "Weekly"
        '
        'radioDaily
        '
        Me.radioDaily.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radioDaily.Location = New System.Drawing.Point(168, 96)
        Me.radioDaily.Name = "radioDaily"
        Me.radioDaily.Size = New System.Drawing.Size(176, 24)
        Me.radioDaily.TabIndex = 2
        Me.radioDaily.Text = "Daily"
        '
        'radioHourly
        '
        Me.radioHourly.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radioHourly.Location = New System.Drawing.Point(168, 72)
        Me.radioHourly.Name = "radioHourly"
        Me.radioHourly.Size = New System.Drawing.Size(176, 24)
        Me.radioHourly.TabIndex = 1
        Me.radioHourly.Text = "Hourly"
        '
        'radioNewFileArrives
        '
        Me.radioNewFileArrives.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radioNewFileArrives.Location = New System.Drawing.Point(168, 48)
        Me.radioNewFileArrives.Name = "radioNewFileArrives"
        Me.radioNewFileArrives.Size = New System.Drawing.Size(176, 24)
        Me.radioNewFileArrives.TabIndex = 0
        Me.radioNewFileArrives.Text = "When a new message arrives"
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline Or System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(160, 32)
        Me.Label9.Name = "Label9"
        Me.Label9.TabIndex = 13
        Me.Label9.Text = "Select Duration :"
        '
        'tabNotify
        '
        Me.tabNotify.Controls.Add(Me.PictureBox5)
        Me.tabNotify.Controls.Add(Me.GroupBox2)
        Me.tabNotify.Controls.Add(Me.PictureBox3)
        Me.tabNotify.Location = New System.Drawing.Point(4, 22)
        Me.tabNotify.Name = "tabNotify"
        Me.tabNotify.Size = New System.Drawing.Size(848, 590)
        Me.tabNotify.TabIndex = 3
        Me.tabNotify.Text = "Notification"
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(8, 8)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox5.TabIndex = 39
        Me.PictureBox5.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Button5)
        Me.GroupBox2.Controls.Add(Me.chkboxRequiresAuth)
        Me.GroupBox2.Controls.Add(Me.txtUSRPasswd)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.txtUSERName)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.txtSMTPSVR)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.txtSMS)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.txtEmail)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(72, 16)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(656, 256)
        Me.GroupBox2.TabIndex = 38
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Email and or SMS Notfication (Optional) :"
        '
        'Button5
        '
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button5.Location = New System.Drawing.Point(528, 128)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(64, 23)
        Me.Button5.TabIndex = 6
        Me.Button5.Text = "Test"
        '
        'chkboxRequiresAuth
        '
        Me.chkboxRequiresAuth.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkboxRequiresAuth.Location = New System.Drawing.Point(368, 152)
        Me.chkboxRequiresAuth.Name = "chkboxRequiresAuth"
        Me.chkboxRequiresAuth.Size = New System.Drawing.Size(152, 24)
        Me.chkboxRequiresAuth.TabIndex = 5
        Me.chkboxRequiresAuth.Text = "Requires Authentication"
        '
        'txtUSRPasswd
        '
        Me.txtUSRPasswd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUSRPasswd.ForeColor = System.Drawing.Color.Red
        Me.txtUSRPasswd.Location = New System.Drawing.Point(368, 128)
        Me.txtUSRPasswd.Name = "txtUSRPasswd"
        Me.txtUSRPasswd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtUSRPasswd.Size = New System.Drawing.Size(144, 20)
        Me.txtUSRPasswd.TabIndex = 4
        Me.txtUSRPasswd.Text = ""
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(368, 112)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(128, 23)
        Me.Label16.TabIndex = 20
        Me.Label16.Text = "Password :"
        '
        'txtUSERName
        '
        Me.txtUSERName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUSERName.Location = New System.Drawing.Point(368, 88)
        Me.txtUSERName.Name = "txtUSERName"
        Me.txtUSERName.Size = New System.Drawing.Size(144, 20)
        Me.txtUSERName.TabIndex = 3
        Me.txtUSERName.Text = ""
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(368, 72)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(128, 23)
        Me.Label15.TabIndex = 18
        Me.Label15.Text = "User Name :"
        '
        'txtSMTPSVR
        '
        Me.txtSMTPSVR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSMTPSVR.Location = New System.Drawing.Point(368, 48)
        Me.txtSMTPSVR.Name = "txtSMTPSVR"
        Me.txtSMTPSVR.Size = New System.Drawing.Size(144, 20)
        Me.txtSMTPSVR.TabIndex = 2
        Me.txtSMTPSVR.Text = ""
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(368, 32)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(128, 23)
        Me.Label14.TabIndex = 15
        Me.Label14.Text = "SMTP Server :"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(88, 72)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(160, 23)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "e.g. : user@emailaddress.com"
        '
        'txtSMS
        '
        Me.txtSMS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSMS.Location = New System.Drawing.Point(88, 112)
        Me.txtSMS.Name = "txtSMS"
        Me.txtSMS.Size = New System.Drawing.Size(152, 20)
        Me.txtSMS.TabIndex = 1
        Me.txtSMS.Text = ""
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(88, 96)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(200, 23)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "SMS Address (Cell Phone SMS) :"
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(120, 208)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(408, 40)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "If you want error notification, please enter the information here. You will need " & _
        "to fill out ALL of the SMTP Server fields if you want this option to function."
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txtEmail
        '
        Me.txtEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmail.Location = New System.Drawing.Point(88, 48)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(144, 20)
        Me.txtEmail.TabIndex = 0
        Me.txtEmail.Text = ""
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(88, 32)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(128, 23)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "Email Address :"
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(88, 136)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(160, 23)
        Me.Label13.TabIndex = 12
        Me.Label13.Text = "e.g. : 7145551212@vtext.com"
        '
        'PictureBox3
        '
        Me.PictureBox3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(744, 8)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(95, 50)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox3.TabIndex = 37
        Me.PictureBox3.TabStop = False
        '
        'tabMainPage
        '
        Me.tabMainPage.Controls.Add(Me.GroupBox4)
        Me.tabMainPage.Controls.Add(Me.GroupBox3)
        Me.tabMainPage.Controls.Add(Me.PictureBox2)
        Me.tabMainPage.Controls.Add(Me.GroupBox1)
        Me.tabMainPage.Controls.Add(Me.Label1)
        Me.tabMainPage.Controls.Add(Me.PictureBox1)
        Me.tabMainPage.Location = New System.Drawing.Point(4, 22)
        Me.tabMainPage.Name = "tabMainPage"
        Me.tabMainPage.Size = New System.Drawing.Size(848, 590)
        Me.tabMainPage.TabIndex = 0
        Me.tabMainPage.Text = "Archive Manager"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.lstStatus)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(8, 320)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(832, 264)
        Me.GroupBox4.TabIndex = 35
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Status and Errors :"
        '
        'lstStatus
        '
        Me.lstStatus.BackColor = System.Drawing.Color.Black
        Me.lstStatus.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstStatus.ForeColor = System.Drawing.Color.Lime
        Me.lstStatus.HorizontalScrollbar = True
        Me.lstStatus.Location = New System.Drawing.Point(8, 24)
        Me.lstStatus.Name = "lstStatus"
        Me.lstStatus.SelectionMode = System.Windows.Forms.SelectionMode.None
        Me.lstStatus.Size = New System.Drawing.Size(816, 225)
        Me.lstStatus.TabIndex = 18
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.ChkLst1)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(8, 64)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(832, 152)
        Me.GroupBox3.TabIndex = 34
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Folder List :"
        '
        'ChkLst1
        '
        Me.ChkLst1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkLst1.Location = New System.Drawing.Point(12, 18)
        Me.ChkLst1.Name = "ChkLst1"
        Me.ChkLst1.Size = New System.Drawing.Size(812, 124)
        Me.ChkLst1.TabIndex = 0
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(8, 8)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 27
        Me.PictureBox2.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmdOpenArchive)
        Me.GroupBox1.Controls.Add(Me.cmdSaveSettings)
        Me.GroupBox1.Controls.Add(Me.Button3)
        Me.GroupBox1.Controls.Add(Me.Button2)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.ProgBarCopy)
        Me.GroupBox1.Controls.Add(Me.btnArchAll)
        Me.GroupBox1.Controls.Add(Me.btnArchSel)
        Me.GroupBox1.Controls.Add(Me.lblProgressFileCopy)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(8, 224)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(832, 88)
        Me.GroupBox1.TabIndex = 26
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Controls :"
        '
        'cmdOpenArchive
        '
        Me.cmdOpenArchive.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdOpenArchive.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOpenArchive.Location = New System.Drawing.Point(744, 24)
        Me.cmdOpenArchive.Name = "cmdOpenArchive"
        Me.cmdOpenArchive.Size = New System.Drawing.Size(80, 23)
        Me.cmdOpenArchive.TabIndex = 10
        Me.cmdOpenArchive.Text = "Open Archive"
        '
        'cmdSaveSettings
        '
        Me.cmdSaveSettings.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdSaveSettings.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSaveSettings.Location = New System.Drawing.Point(632, 24)
        Me.cmdSaveSettings.Name = "cmdSaveSettings"
        Me.cmdSaveSettings.Size = New System.Drawing.Size(104, 23)
        Me.cmdSaveSettings.TabIndex = 9
        Me.cmdSaveSettings.Text = "Save Settings"
        '
        'Button3
        '
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Image = CType(resources.GetObject("Button3.Image"), System.Drawing.Image)
        Me.Button3.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button3.Location = New System.Drawing.Point(488, 24)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(136, 56)
        Me.Button3.TabIndex = 4
        Me.Button3.Text = "Open Archive Player"
        Me.Button3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Button2
        '
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(8, 24)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(136, 23)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "Load Folder/File List"
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(632, 56)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(192, 23)
        Me.Button1.TabIndex = 5
        Me.Button1.Text = "Exit"
        '
        'ProgBarCopy
        '
        Me.ProgBarCopy.Location = New System.Drawing.Point(24, 56)
        Me.ProgBarCopy.Maximum = 500
        Me.ProgBarCopy.Name = "ProgBarCopy"
        Me.ProgBarCopy.Size = New System.Drawing.Size(312, 16)
        Me.ProgBarCopy.Step = 5
        Me.ProgBarCopy.TabIndex = 7
        '
        'btnArchAll
        '
        Me.btnArchAll.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnArchAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnArchAll.Location = New System.Drawing.Point(152, 24)
        Me.btnArchAll.Name = "btnArchAll"
        Me.btnArchAll.Size = New System.Drawing.Size(152, 23)
        Me.btnArchAll.TabIndex = 2
        Me.btnArchAll.Text = "Archive All Folders/Files Now"
        '
        'btnArchSel
        '
        Me.btnArchSel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnArchSel.Enabled = False
        Me.btnArchSel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnArchSel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnArchSel.Location = New System.Drawing.Point(312, 24)
        Me.btnArchSel.Name = "btnArchSel"
        Me.btnArchSel.Size = New System.Drawing.Size(168, 23)
        Me.btnArchSel.TabIndex = 3
        Me.btnArchSel.Text = "Archive Selected Folders/Files"
        '
        'lblProgressFileCopy
        '
        Me.lblProgressFileCopy.Location = New System.Drawing.Point(304, 56)
        Me.lblProgressFileCopy.Name = "lblProgressFileCopy"
        Me.lblProgressFileCopy.Size = New System.Drawing.Size(168, 16)
        Me.lblProgressFileCopy.TabIndex = 8
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline Or System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(64, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(200, 23)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Current Folders/Files :"
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(744, 8)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(95, 50)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 25
        Me.PictureBox1.TabStop = False
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(64, 32)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'StatusBar1
        '
        Me.StatusBar1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusBar1.Location = New System.Drawing.Point(0, 620)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatusBarPanel1})
        Me.StatusBar1.ShowPanels = True
        Me.StatusBar1.Size = New System.Drawing.Size(862, 32)
        Me.StatusBar1.SizingGrip = False
        Me.StatusBar1.TabIndex = 1
        Me.StatusBar1.Text = "StatusBar1"
        '
        'StatusBarPanel1
        '
        Me.StatusBarPanel1.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.StatusBarPanel1.Icon = CType(resources.GetObject("StatusBarPanel1.Icon"), System.Drawing.Icon)
        Me.StatusBarPanel1.Text = "StatusBarPanel1"
        Me.StatusBarPanel1.Width = 862
        '
        'Timer1
        '
        Me.Timer1.Interval = 250
        '
        'FSW1
        '
        Me.FSW1.EnableRaisingEvents = True
        Me.FSW1.SynchronizingObject = Me
        '
        'Timer2
        '
        Me.Timer2.Interval = 1000
        '
        'frmMAIN
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(862, 652)
        Me.Controls.Add(Me.StatusBar1)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Menu = Me.MainMenu1
        Me.Name = "frmMAIN"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "File Archive Manager - Ver. 1.0.0r"
        Me.TabControl1.ResumeLayout(False)
        Me.tabOptionsPage.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.tabSchedulePage.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.tabNotify.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.tabMainPage.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FSW1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region


End Class
