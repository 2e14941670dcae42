' Declares the main window as a Windows Forms form holding a menu strip, context menus, toolbar
' buttons, labels, panels, several timers, web browsers, an embedded Windows Media Player control
' and a VB6-style file list box, each bound WithEvents so handlers can attach to its events.
' Beside the controls it keeps per-window state: channel arrays, recording and drag flags with
' start points, size limits, encoder objects and a stopwatch. The constructor fills the eight
' media-info captions before InitializeComponent builds the controls. Dispose releases the
' component container, then hands off to the base Form disposal.
Imports System
Imports System.Text
Imports System.Windows.Forms
Imports System.Drawing
Imports Microsoft.Win32

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds components that are released together in Dispose; it may be Nothing, which is why
    ''' Dispose tests it before calling into it.
    ''' </summary>
    Private _components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods with a Handles clause receive this item's events; assigning a new
    ''' object to the field moves those handlers to it, and setting it to Nothing detaches them, and
    ''' the same holds for every WithEvents field below.
    ''' </summary>
    Friend WithEvents m_M_CameraDevices As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LabelMediaInfo As System.Windows.Forms.Label
    Friend WithEvents m_M_RecordingDevices As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_M_Rec_Format As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_M_Rec_A_Format As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents m_M_Rec_AV_Format As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_M_Rec_AC_Format As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents m_M_Rec_AS_Format As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_M_InputDevices As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_M_Exit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_M_PreviewCamera As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_M_OpenURL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TimerMediaInfo As System.Windows.Forms.Timer
    Friend WithEvents m_M As System.Windows.Forms.MenuStrip
    Friend WithEvents m_M_File As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_M_Open As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_M_Options As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_M_TopMost As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_M_HideRecFiles As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_M_HideChannels As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_M_AutoReconnect As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_M_AutoPlayLastChannel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_M_RestrictMouseAreaOnScreen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_M_RecordingMute As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_M_LivePlaybackRecScreen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_M_SystemWideHotkey As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_M_RecordTimeLength As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_M_Help As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_M_HowToWork As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_M_HelpOnline As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_M_Forum As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_M_AppSite As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_M_About As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Public rather than Friend, so code outside this assembly holding a form reference can reach
    ''' this timer, as it can ListBoxChannels, TimerReconnect, ToolTip1 and PictureBoxCam.
    ''' </summary>
    Public WithEvents TimerRecFileSize As Timer
    Friend WithEvents TimerRestricMouse As System.Windows.Forms.Timer
    Friend WithEvents TimerCheckUpdate As System.Windows.Forms.Timer
    Friend WithEvents LabelPlayingTime As System.Windows.Forms.Label
    Friend WithEvents PanelChannel As System.Windows.Forms.Panel
    Public WithEvents ListBoxChannels As ListBox
    Friend WithEvents m_ListBoxChannels As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents m_ListBoxChannels_Add As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_ListBoxChannels_Delete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_ListBoxChannels_Edit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_ListBoxChannels_ImportChannels As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_ListBoxChannels_ExportChannels As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_ListBoxChannels_SearchMoreChannel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LabelChannels As System.Windows.Forms.Label
    Friend WithEvents WebBrowserAdsCheck As System.Windows.Forms.WebBrowser
    Friend WithEvents TimerAdsShow As System.Windows.Forms.Timer
    Friend WithEvents TimerLimitedUserDefinition As System.Windows.Forms.Timer
    Friend WithEvents TimerShowHelp As System.Windows.Forms.Timer
    Friend WithEvents BufferTimer As Timer
    Friend WithEvents TimerTrialVersionLimited As System.Windows.Forms.Timer
    ''' <summary>
    ''' Interop wrapper around the Windows Media Player ActiveX control; as an ActiveX host it needs
    ''' the form's thread to run in a single-threaded apartment.
    ''' </summary>
    Friend WithEvents AxWindowsMediaPlayer1 As AxWMPLib.AxWindowsMediaPlayer
    Friend WithEvents TimerLoadMainFormState As System.Windows.Forms.Timer
    Friend WithEvents m_RecFileList_Rename As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents TimerReconnect As Timer
    Friend WithEvents m_RecFileList_OpenFolder As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents PictureBoxCam As System.Windows.Forms.PictureBox
    Friend WithEvents m_RecFileList_Delete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_RecFileList As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents m_RecFileList_AverageSplit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_RecFileList_GetPartOf As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_RecFileList_SelectOutFolder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PanelAds As System.Windows.Forms.Panel
    Friend WithEvents LinkLabelNewVersion As System.Windows.Forms.LinkLabel
    Friend WithEvents PictureBoxOS As System.Windows.Forms.PictureBox
    Friend WithEvents WebBrowserAds As System.Windows.Forms.WebBrowser
    Friend WithEvents LabelRecFileSize As System.Windows.Forms.Label
    Friend WithEvents PanelRecFile As System.Windows.Forms.Panel
    Friend WithEvents LabelOutputFiles As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ButtonMute As System.Windows.Forms.ToolStripButton
    Friend WithEvents ButtonStop As System.Windows.Forms.ToolStripButton
    Friend WithEvents LabelProgressTop As System.Windows.Forms.Label
    Friend WithEvents LabelProgressBack As System.Windows.Forms.Label
    Friend WithEvents LabelFastForward As System.Windows.Forms.Label
    Friend WithEvents LabelFastReverse As System.Windows.Forms.Label
    Friend WithEvents LabelPlaySpeed As System.Windows.Forms.Label
    Friend WithEvents NumericUpDownPlaySpeed As System.Windows.Forms.NumericUpDown
    Friend WithEvents TimerPlaying As System.Windows.Forms.Timer
    Friend WithEvents ButtonPlay As System.Windows.Forms.ToolStripButton
    Friend WithEvents PictureBoxVolumeTop As System.Windows.Forms.PictureBox
    Friend WithEvents WebBrowserUpdate As System.Windows.Forms.WebBrowser
    Friend WithEvents PanelButton As System.Windows.Forms.Panel
    Friend WithEvents LabelVolumeBack As System.Windows.Forms.Label
    Friend WithEvents ButtonRecScreen As System.Windows.Forms.Button
    Friend WithEvents ButtonRecTVCam As System.Windows.Forms.Button
    Friend WithEvents ButtonRecVoice As System.Windows.Forms.Button
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    ''' <summary>
    ''' File list box from the Microsoft.VisualBasic.Compatibility assembly, which mimics the VB6
    ''' control and lists the files of one folder that match its pattern.
    ''' </summary>
    Friend WithEvents FileListBoxRecFileList As Microsoft.VisualBasic.Compatibility.VB6.FileListBox

    ''' <summary>
    ''' One generator per form, created with the form; reusing it avoids the repeated values that
    ''' several Random instances created in quick succession can give, since each is seeded from the
    ''' clock.
    ''' </summary>
    Private _random As New Random
    Private _playTick As Integer
    Private _selectedChannel As String
    ''' <summary>
    ''' Starts at 0 until code assigns a count.
    ''' </summary>
    Private _channelCount As Integer
    ''' <summary>
    ''' Both channel arrays start as Nothing, so indexing either before it is assigned raises
    ''' NullReferenceException.
    ''' </summary>
    Private _channelNames As String()
    Private _channelURLs As String()
    Private _isRecording As Boolean
    Private _restrictMouseProcess As System.Diagnostics.Process
    ''' <summary>
    ''' Both encoder objects stay Nothing until code assigns them, and any member call before that
    ''' fails with NullReferenceException.
    ''' </summary>
    Private _encoder As WMEncoderLib.WMEncoder
    Private _profileManager As WMEncoderLib.WMEncProfileManager
    ''' <summary>
    ''' The explicit False matches the Boolean default; each drag flag pairs with the Point after
    ''' it, which starts at (0, 0) until a drag records its origin.
    ''' </summary>
    Private _isVolumeDragging As Boolean = False
    Private _volumeDragStart As System.Drawing.Point
    Private _isSeekDragging As Boolean = False
    Private _seekDragStart As System.Drawing.Point
    ''' <summary>
    ''' Declared as Object() rather than String(), so each caption read from it comes back typed
    ''' Object and needs conversion where a String is wanted.
    ''' </summary>
    Private _mediaInfoNames As Object()
    ''' <summary>
    ''' UShort keeps the index between 0 and 65535, but only 0 to 7 are valid for _mediaInfoNames;
    ''' assigning a negative value raises OverflowException unless integer overflow checks are
    ''' turned off.
    ''' </summary>
    Private _mediaInfoIndex As UShort
    Private _currentMediaInfo As String
    ''' <summary>
    ''' Both sizes start as (0, 0) until set.
    ''' </summary>
    Private _minimumSize As System.Drawing.Size
    Private _maximumSize As System.Drawing.Size
    ''' <summary>
    ''' These video and capture dimensions all default to 0 until assigned.
    ''' </summary>
    Private _videoHeight As Integer
    Private _videoWidth As Integer
    Private _captureWidth As Integer
    Private _captureHeight As Integer
    ''' <summary>
    ''' Nothing until assigned, so string comparisons against it see Nothing, which VB treats as
    ''' equal to an empty string with the = operator.
    ''' </summary>
    Private _nudgeDirection As String
    ''' <summary>
    ''' Nothing until a Stopwatch is created; once created it measures time only while running.
    ''' </summary>
    Private _elapsedWatch As System.Diagnostics.Stopwatch

    '''' create the form object, call the initial functions.
    Sub New()

        ' New Object(7) sets the upper bound to 7, so this holds eight captions at indices 0 to 7.
        ' Any index used to read _mediaInfoNames must stay within that range, or an
        ' IndexOutOfRangeException is raised. Each form instance resolves these strings once, at
        ' construction.
        _mediaInfoNames = New Object(7) {StringResolver.GetString(2131700546), StringResolver.GetString(2131700532), StringResolver.GetString(2131700515), StringResolver.GetString(2131700499), StringResolver.GetString(2131700495), StringResolver.GetString(2131699964), StringResolver.GetString(2131699944), StringResolver.GetString(2131699943)}

        ' The captions are filled before this call, so anything run during it can already read
        ' _mediaInfoNames without meeting Nothing.
        Me.InitializeComponent()

    End Sub 'New

    ''' <summary>
    ''' Tells the debugger to step over this method by default.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes sure MyBase.Dispose runs even if disposing the components throws.
        Try
            ' disposing is False on the finalizer path, where other managed objects may already be
            ' finalized, so the container is released only on an explicit Dispose; AndAlso skips
            ' the call when the container is Nothing.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            ' Passes the same flag on so the base Form releases its own window handle and child
            ' controls.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class 'MainForm
