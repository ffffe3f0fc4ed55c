' Declares the state of the main playback form: the controls the form works with and the fields
' its code shares. Two separate ZPlay objects give the main audio and the tanpura audio their own
' streams. Jagged string tables, per-preset file names and Integer flags, directory paths and
' encryption stream fields sit beside them. Because every field is class-level, any method of the
' form can read a value that another method stored, and each one starts at its type's default
' until something assigns it.
#Region "Imports"
Imports GalraRo.libZPlay
'------------------------------------------------------------
Imports System
Imports System.Collections
Imports System.ComponentModel
Imports System.IO
Imports System.Runtime.InteropServices
'------------------------------------------------------------
Imports System.Timers
Imports System.Media
Imports System.Threading
'-------------------------------
Imports System.Security.Cryptography
Imports Microsoft.VisualBasic.ApplicationServices

#Region "Imports: Help Webpage Launching"
#End Region
#End Region

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Controls"

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declared without WithEvents, so this box and the two meters below can't appear in a Handles
    ''' clause and need AddHandler if events are wanted.
    ''' </summary>
    Friend GroupBox3 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' A ProgressBar throws ArgumentOutOfRangeException when Value is set outside Minimum..Maximum,
    ''' so any level written here must be clamped first.
    ''' </summary>
    Friend leftvu As System.Windows.Forms.ProgressBar
    Friend rightvu As System.Windows.Forms.ProgressBar
    Friend GroupBox7 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' CheckedChanged fires for code that sets Checked as well as for clicks, so assigning these
    ''' boxes while loading state also runs their handlers.
    ''' </summary>
    Friend WithEvents EnablePreset1 As System.Windows.Forms.CheckBox
    Friend WithEvents EnablePreset2 As System.Windows.Forms.CheckBox
    Friend WithEvents EnablePreset3 As System.Windows.Forms.CheckBox
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents TextBox13 As System.Windows.Forms.TextBox
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' RadioButtons with the same parent uncheck each other, so one click raises CheckedChanged on
    ''' two buttons; a handler that doesn't test Checked runs twice per switch.
    ''' </summary>
    Friend WithEvents TanpuraAS As System.Windows.Forms.RadioButton
    Friend WithEvents TanpuraA As System.Windows.Forms.RadioButton
    Friend WithEvents TanpuraFS As System.Windows.Forms.RadioButton
    Friend WithEvents TanpuraGS As System.Windows.Forms.RadioButton
    Friend WithEvents TanpuraF As System.Windows.Forms.RadioButton
    Friend WithEvents TanpuraE As System.Windows.Forms.RadioButton
    Friend WithEvents TanpuraDS As System.Windows.Forms.RadioButton
    Friend WithEvents TanpuraG As System.Windows.Forms.RadioButton
    Friend WithEvents TanpuraD As System.Windows.Forms.RadioButton
    Friend WithEvents TanpuraCS As System.Windows.Forms.RadioButton
    Friend WithEvents TanpuraB As System.Windows.Forms.RadioButton
    Friend WithEvents TanpuraC As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' On a vertical scroll bar Value grows downward, and the largest value a user can reach is
    ''' Maximum - LargeChange + 1, e.g. Maximum 100 with LargeChange 10 stops at 91.
    ''' </summary>
    Friend WithEvents TanpuraPitchScroll As System.Windows.Forms.VScrollBar
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents TanpuraVolScroll As System.Windows.Forms.VScrollBar
    Friend WithEvents TanpuraOn As System.Windows.Forms.CheckBox
    Friend WithEvents OpenFileDialog2 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents LockOn As System.Windows.Forms.CheckBox
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FasterButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton26 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton27 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton28 As System.Windows.Forms.RadioButton
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents Artistbio As System.Windows.Forms.TabPage
    Friend WithEvents Presets As System.Windows.Forms.TabPage
    Friend WithEvents PDFs As System.Windows.Forms.TabPage
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents FWD As System.Windows.Forms.Button
    Friend WithEvents Back As System.Windows.Forms.Button
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog3 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents TanpuraBLow As System.Windows.Forms.RadioButton
    Friend WithEvents TanpuraASLow As System.Windows.Forms.RadioButton
    Friend WithEvents TanpuraALow As System.Windows.Forms.RadioButton
    Friend WithEvents TanpuraCSHigh As System.Windows.Forms.RadioButton
    Friend WithEvents TanpuraCHigh As System.Windows.Forms.RadioButton
    Friend WithEvents ComboBox4 As System.Windows.Forms.ComboBox
    Friend WithEvents BLowScaleButton As System.Windows.Forms.RadioButton
    Friend WithEvents ASharpLowScaleButton As System.Windows.Forms.RadioButton
    Friend WithEvents ALowScaleButton As System.Windows.Forms.RadioButton
    Friend WithEvents CHighScaleButton As System.Windows.Forms.RadioButton
    Friend WithEvents CSharpHighScaleButton As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' ImageList images are looked up by index or key, so reordering the list changes which picture
    ''' an index selects.
    ''' </summary>
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents pdfBrowser As System.Windows.Forms.WebBrowser
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Help As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SathSangeetWebsiteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Fully qualified because System.Timers and System.Threading are both imported and each has a
    ''' Timer type. This one raises Tick on the UI thread, so its handler can touch controls
    ''' directly.
    ''' </summary>
    Friend WithEvents Timer3 As System.Windows.Forms.Timer
    Friend WithEvents SkinCrafter1 As DMSoft.SkinCrafter
    Friend WithEvents Tempo As System.Windows.Forms.Label

#End Region

#Region "global variables"
#Region "Global Variables: Generic"
#Region "ZPlay Streams"

    ''' <summary>
    ''' Dim at class level makes these Private. They are separate instances, so opening, seeking or
    ''' stopping one never changes the other's stream, and both are Nothing until created.
    ''' </summary>
    Dim player As ZPlay
    Dim playerTanpura As ZPlay
    '------------------------------

#End Region
#End Region
#Region "Global Variables: Composition Progress Bar"

    Dim LoadMode As Integer
    Dim BufferCounter As Integer
    ''' <summary>
    ''' Holding the delegate in a field keeps it reachable for as long as the form lives, which a
    ''' callback handed to native playback code needs. A delegate kept only in a local variable
    ''' could be collected while still registered.
    ''' </summary>
    Dim CallbackFunc As TCallbackFunc
#End Region
#Region "Global Variables: Player Level Display"
#End Region
#Region "Global Variables: Raag, Taal, Vocal/Instrument"
    ''' <summary>
    ''' Jagged arrays: each row is its own array and starts as Nothing, so a row must be allocated
    ''' before any element in it is read or written.
    ''' </summary>
    Public teststring()() As String
    Public teststring_preset()() As String

    Public teststring2()() As String
    Public teststring3()() As String
    Public teststring2_preset()() As String
    Public teststring3_preset()() As String
    Public teststring3_preset_tmp()() As String
    '--------------------------------------------------------------------------------

    Public recorded_scale As String

    ''' <summary>
    ''' Strings start as Nothing. VB's &amp; and = treat Nothing like an empty string, but calling a
    ''' method on it, or passing it to Path.Combine, throws.
    ''' </summary>
    Public preset1_recorded_scale As String
    Public preset2_recorded_scale As String
    Public preset3_recorded_scale As String
    Public preset4_recorded_scale As String

    ''' <summary>
    ''' Integers are 0 when the form is created, so any test on these fields sees 0 until code
    ''' assigns them.
    ''' </summary>
    Public beat_per_cycle As Integer
    Public play_intro_once As Integer

    Public filename As String
    Public filename1 As String
    Public bio_textfilename As String

    Public filename1_encrypt As String

    Public preset1_filename_intro As String
    Public preset2_filename_intro As String
    Public preset3_filename_intro As String
    Public preset4_filename_intro As String
    Public preset1_filename_mp3 As String
    Public preset2_filename_mp3 As String
    Public preset3_filename_mp3 As String
    Public preset4_filename_mp3 As String
    Public preset1_filename_encrypt As String
    Public preset2_filename_encrypt As String
    Public preset3_filename_encrypt As String
    Public preset4_filename_encrypt As String

    Public k As Integer

    Public Detect_F1 As Integer

    Public loop_temp As Integer

    Public data_directory As String
    Public program_directory As String
    Public tanpura_directory As String

    ''' <summary>
    ''' Four parallel sets of preset fields indexed by the digit in each name; adding a preset means
    ''' adding a matching field to every set.
    ''' </summary>
    Public p1_intro_enable As Integer
    Public p2_intro_enable As Integer
    Public p3_intro_enable As Integer
    Public p4_intro_enable As Integer

    Public p1_loop_enable As Integer
    Public p2_loop_enable As Integer
    Public p3_loop_enable As Integer
    Public p4_loop_enable As Integer

    ''' <summary>
    ''' Public, so code outside this class can set this flag and the timing fields below between the
    ''' form's own event handlers.
    ''' </summary>
    Public preset_stop_pressed As Integer

    Public p1_temp As Integer
    Public p2_temp As Integer
    Public p3_temp As Integer
    Public p4_temp As Integer

    Public preset_loopbox_index As Integer

    Public preset_start_time_expired1 As Integer
    Public preset_start_time_expired2 As Integer
    Public preset_timer_start As Integer
    ''' <summary>
    ''' Same type as the designer field SkinCrafter1, but a separate reference that stays Nothing
    ''' unless code assigns it.
    ''' </summary>
    Public SkinOb As DMSoft.SkinCrafter


#End Region
#Region "Global Variables: Encryption"

    ''' <summary>
    ''' One As clause after several names gives all four the String type.
    ''' </summary>
    Private strFileToEncrypt, strFileToDecrypt, strOutputEncrypt, strOutputDecrypt As String
    ''' <summary>
    ''' Both are FileStreams; an open one keeps its file handle until Close or Dispose, and a later
    ''' open of the same file may fail while it is held.
    ''' </summary>
    Private fsInput, fsOutput As FileStream

#End Region

#End Region

End Class
