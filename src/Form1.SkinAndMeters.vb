' Sets up the form's skinning before its controls are built, and drives the playback progress bar
' and the VU meters from the player. showinfo sizes the progress bar to the current stream's
' length and then starts Timer1. Each Timer2 tick copies the player's left and right levels into
' the two meters. While preset_start_time_expired1 is 1, each tick also advances a counter and
' raises preset_start_time_expired2 when the count reaches the minutes typed in TextBox13.
Imports System
Imports System.IO
Imports GalraRo.libZPlay
Imports System.Media
Imports System.IO.Directory
Imports Microsoft.Win32
Imports System.Drawing.Image
Imports System.Threading
Imports System.Windows
Imports System.Windows.Forms
Imports System.Math


Partial Public Class Form1
    Inherits System.Windows.Forms.Form


#Region "SkinCrafter"

    ''' <summary>
    ''' The skin object is created and decoration is switched on before InitializeComponent runs, so
    ''' it is in place before any control exists.
    ''' </summary>
    Friend Sub New()
        'SkinCrafter
        DMSoft.SkinCrafter.Init()
        SkinOb = New DMSoft.SkinCrafter
        SkinOb.InitLicenKeys("Example User", "", "user@example.com", "YOUR_SKINCRAFTER_LICENSE_KEY")
        SkinOb.InitDecoration(True)
        InitializeComponent()
    End Sub

#End Region





    Private NextSong As Boolean = False
    Private BlockSlideLeft As Boolean = False
    Private BlockSlideRight As Boolean = False

    Public vscrollbar13_temp As Integer = 100
    Public vscrollbar1_temp As Integer = 100
    Public vscrollbar2_temp As Integer = 100
    Public vscrollbar3_temp As Integer = 100
    Public vscrollbar4_temp As Integer = 100

    Public loop1 As Integer = 10000
    Public tempo_cycle_ms As Integer = 8000
    Public number_of_variations As Integer = 1
    Public randomNum1 As Integer = 1
    Public filename_tanpura As String = "Track0CSKharaj"
    Public Loop_Composition_State As String = "Loops"
    Public leftvolume_mute As Boolean = False
    Public rightvolume_mute As Boolean = False
    Public load_player_once As Integer = 1

    Public load_default_settings As Integer = 1
    Public menu_exit_button_pressed As Integer = 0


    Public Sub showinfo()

        Dim streaminfo As TStreamInfo

        streaminfo = New TStreamInfo
        'the stream information is retrieved from player->GetStreamInfo 

        player.GetStreamInfo(streaminfo)

        ProgressBar1.Minimum = 0

        ' Fix truncates toward zero, so a 215.8 second stream gives a maximum of 215.
        ProgressBar1.Maximum = Fix(streaminfo.Length.sec)


        ' The bar starts from zero before Timer1 begins ticking.
        ProgressBar1.Value = 0
        Timer1.Enabled = True

    End Sub

    Public startpos_offset As Integer = 25
    Public CalculateStartpos_index As Integer = 1

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        Dim left As Integer
        Dim right As Integer
        Dim status As TStreamStatus

        status = New TStreamStatus
        'the volume is retrieved from player->GetVUData
        player.GetVUData(left, right)


        leftvu.Value = left
        rightvu.Value = right

        Dim preset_timer_stop As Integer

        If preset_start_time_expired1 = 1 Then

            If IsNumeric(TextBox13.Text) Then
                ' Minutes are turned into ticks. For example, "2" with a 100 ms interval gives
                ' 2*60*1000/100 = 1200.
                preset_timer_stop = (CDbl(TextBox13.Text) * 60 * 1000) / Timer2.Interval
            Else
                ' An empty or non-numeric box gives a target of zero ticks.
                preset_timer_stop = 0 / Timer2.Interval
            End If

            ' The test is for equality and runs before the increment, so the flag is set once, on
            ' the tick where the counter equals the target.
            If (preset_timer_start = preset_timer_stop) Then
                preset_start_time_expired2 = 1

            End If

            preset_timer_start = preset_timer_start + 1
        Else
            ' The expired2 flag stays at 1 until expired1 is no longer 1.
            preset_start_time_expired2 = 0
        End If


        If TabControl1.SelectedTab.Text = "Artist Bio" Or TabControl1.SelectedTab.Text = "Docs" Or TabControl1.SelectedTab.Text = "Presets" Then


        End If


    End Sub


End Class
