' Defines the application's main window and its entry point. Main starts the message loop with a
' new instance, and the constructor then builds the controls. Besides the designer controls, the
' form holds a one-second System.Timers.Timer, a settings file path and an executable path next to
' the program, MP3 and WAV dialog filters, and a native call that counts wave output devices.
' Counters and a cancel flag are shared state for a file operation that spans several handlers.
Imports Microsoft.VisualBasic
Imports System.Xml
Imports System.Xml.XPath
Imports System.IO


Partial Public Class frmMAIN
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "

    Public Sub New()
        ' VB runs field initializers after this base call, so tmrSchedule and the startup-folder
        ' paths exist before InitializeComponent wires the controls.
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose; the finalizer path passes
        ' False and skips them.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem10 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem11 As System.Windows.Forms.MenuItem
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tabMainPage As System.Windows.Forms.TabPage
    Friend WithEvents MenuItem12 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem13 As System.Windows.Forms.MenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents StatusBar1 As System.Windows.Forms.StatusBar
    Friend WithEvents StatusBarPanel1 As System.Windows.Forms.StatusBarPanel
    ''' <summary>
    ''' Windows Forms timers raise Tick on the UI thread, so unlike tmrSchedule their handlers may
    ''' update controls directly.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ChkLst1 As System.Windows.Forms.CheckedListBox
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem14 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents lstStatus As System.Windows.Forms.ListBox
    Friend WithEvents btnArchSel As System.Windows.Forms.Button
    Friend WithEvents btnArchAll As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
#End Region
    Dim targetTime As System.DateTime
    ''' <summary>
    ''' Ticks every 1000 ms, which is one second.
    ''' </summary>
    Private WithEvents tmrSchedule As New System.Timers.Timer(1000)
    ''' <summary>
    ''' Built by plain concatenation, so the file is expected directly inside the folder the
    ''' executable was started from.
    ''' </summary>
    Dim fileName As String = Application.StartupPath + "\Settings.xml"
    ''' <summary>
    ''' Dialog filter strings take the form "description|pattern".
    ''' </summary>
    Const cMP3Filter As String = "MP3 Files (*.Mp3)|*.MP3"
    Friend Const cWAVFilter As String = "Wave Files (*.WAV)|*.WAV"
    Dim strLAMEPath As String = Application.StartupPath + "\lame.exe"
    Dim strCountdown As String
    ''' <summary>
    ''' Returns how many waveform output devices the system reports; zero means playback has no
    ''' device.
    ''' </summary>
    Private Declare Function waveOutGetNumDevs Lib "winmm.dll" () As Integer
#Region " Main "

  
    ''' <summary>
    ''' File dialogs and other COM-based Windows Forms features need a single-threaded apartment on
    ''' the UI thread.
    ''' </summary>
    <System.STAThread()> Public Shared Sub Main()
        Application.Run(New frmMAIN)
    End Sub
#End Region

#Region "Other Variables"
    Dim totalFiles As Integer
    Dim Cancel As Boolean
    Dim FilesCopied As Integer
    ''' <summary>
    ''' Declared as Long so a byte total can go past the Integer limit of about 2 GB without
    ''' overflowing.
    ''' </summary>
    Dim totalSize As Long
    Public bOK As Boolean
#End Region

End Class
