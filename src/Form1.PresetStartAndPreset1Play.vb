' Starts preset playback from the Start button and plays the Preset 1 rhythm loop through the
' libZPlay player. Button2_Click locks the tempo and scale controls and checks that each enabled
' preset has a tempo choice. If the checks pass, it sets the per-preset intro and loop flags and
' the playback flags, which are form-level fields that other code reads. preset1_playMusic builds
' the Preset 1 file name from the instrument, beat, pattern, tempo and recorded scale, then
' deletes the previous file and calls DeCryptFile on the new one. It then opens the file, sets the
' tempo and repeats a window of the file loop_count times. The order matters: the player is closed
' before the old file is deleted, DeCryptFile runs before OpenFile, and stream info is read before
' the end point is checked against the stream length.
Imports GalraRo.libZPlay
Imports System.IO
Imports System.IO.Path
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography
Imports System.Reflection
Imports System.Math


Partial Public Class Form1
    Inherits System.Windows.Forms.Form


#Region "START  button"

    ''' <summary>
    ''' Handles the Start button: it stops playback, locks the controls, then runs an ElseIf chain
    ''' in which the first failing check shows a message and ends the handler; only when every check
    ''' passes do the flags get set and Button2 get disabled.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        ' Playback is stopped before anything is checked, so it stays stopped even when the checks
        ' below reject the start.
        player.StopPlayback()

        preset_stop_pressed = 0  'start playback

        ' This flag and preset_stop_pressed are form-level state, set here for the code that later
        ' drives the presets.
        preset_start_time_expired1 = 1

        ' These controls are disabled and unchecked before the checks run, so they stay locked
        ' even if a check below refuses to start.
        GroupBox2.Enabled = False

        Button6.Enabled = False
        SlowButton8.Enabled = False
        MedButton9.Enabled = False
        FastButton7.Enabled = False
        FasterButton6.Enabled = False
        SlowButton8.Checked = False
        MedButton9.Checked = False
        FastButton7.Checked = False
        FasterButton6.Checked = False

        CSharpScaleButton.Enabled = False
        CSharpScaleButton.Checked = False
        CScaleButton.Enabled = False
        CScaleButton.Checked = False
        DScaleButton.Enabled = False
        DScaleButton.Checked = False
        DSharpScaleButton.Enabled = False
        DSharpScaleButton.Checked = False
        EScaleButton.Enabled = False
        EScaleButton.Checked = False
        FScaleButton.Enabled = False
        FScaleButton.Checked = False
        FSharpScaleButton.Enabled = False
        FSharpScaleButton.Checked = False
        GScaleButton.Enabled = False
        GScaleButton.Checked = False
        GSharpScaleButton.Enabled = False
        GSharpScaleButton.Checked = False
        AScaleButton.Enabled = False
        AScaleButton.Checked = False
        ASharpScaleButton.Enabled = False
        ASharpScaleButton.Checked = False
        BScaleButton.Enabled = False
        BScaleButton.Checked = False
        BLowScaleButton.Enabled = False
        BLowScaleButton.Checked = False
        ASharpLowScaleButton.Enabled = False
        ASharpLowScaleButton.Checked = False
        ALowScaleButton.Enabled = False
        ALowScaleButton.Checked = False
        ' The two high scale buttons are only disabled, never unchecked, so any checked state they
        ' hold is kept.
        CHighScaleButton.Enabled = False
        CSharpHighScaleButton.Enabled = False

        ' First group of checks: an enabled preset whose four tempo radio buttons are all disabled
        ' cannot be started, so Button2 is turned off as well as showing the message.
        If EnablePreset1.Checked = True And RadioButton1.Enabled = False And RadioButton2.Enabled = False And RadioButton3.Enabled = False And RadioButton26.Enabled = False Then
            Button2.Enabled = False
            MsgBox("Correctly Select Preset 1 Selections")

        ElseIf EnablePreset2.Checked = True And RadioButton6.Enabled = False And RadioButton7.Enabled = False And RadioButton8.Enabled = False And RadioButton27.Enabled = False Then
            Button2.Enabled = False
            MsgBox("Correctly Select Preset 2 Selections")

        ElseIf EnablePreset3.Checked = True And RadioButton11.Enabled = False And RadioButton12.Enabled = False And RadioButton15.Enabled = False And RadioButton28.Enabled = False Then
            Button2.Enabled = False
            MsgBox("Correctly Select Preset 3 Selections")

        ElseIf ((InStr(ComboBox6.Text, "Tabla") <> 0) Or (InStr(ComboBox6.Text, "Khanjira") <> 0) Or (InStr(ComboBox6.Text, "Mridangam") <> 0) Or (InStr(ComboBox6.Text, "Ghatam") <> 0)) And EnablePreset1.Checked = True And RadioButton1.Checked = False And RadioButton2.Checked = False And RadioButton3.Checked = False And RadioButton26.Checked = False Then
            MsgBox("Please make all selection correct for Preset 1")

        ElseIf ComboBox7.Text <> "" And EnablePreset1.Checked = True And RadioButton1.Checked = False And RadioButton2.Checked = False And RadioButton3.Checked = False And RadioButton26.Checked = False Then
            MsgBox("Please make all selection correct for Preset 1")

        ElseIf ComboBox7.Text <> "" And ComboBox8.Text <> "" And EnablePreset1.Checked = True And RadioButton1.Checked = False And RadioButton2.Checked = False And RadioButton3.Checked = False And RadioButton26.Checked = False Then
            MsgBox("Please make all selection correct for Preset 1")

        ElseIf ComboBox7.Text = "" And EnablePreset1.Checked = True And RadioButton1.Checked = False And RadioButton2.Checked = False And RadioButton3.Checked = False And RadioButton26.Checked = False Then
            ' In these branches Button2 stays enabled, so the user can fix the selection and press
            ' Start again.
            MsgBox("Please make all selection correct for Preset 1")

        ElseIf ((InStr(ComboBox9.Text, "Tabla") <> 0) Or (InStr(ComboBox9.Text, "Khanjira") <> 0) Or (InStr(ComboBox9.Text, "Mridangam") <> 0) Or (InStr(ComboBox9.Text, "Ghatam") <> 0)) And EnablePreset2.Checked = True And RadioButton6.Checked = False And RadioButton7.Checked = False And RadioButton8.Checked = False And RadioButton27.Checked = False Then
            MsgBox("Please make all selection correct for Preset 2")

        ElseIf ComboBox10.Text <> "" And EnablePreset2.Checked = True And RadioButton6.Checked = False And RadioButton7.Checked = False And RadioButton8.Checked = False And RadioButton27.Checked = False Then
            MsgBox("Please make all selection correct for Preset 2")

        ElseIf ComboBox10.Text <> "" And ComboBox11.Text <> "" And EnablePreset2.Checked = True And RadioButton6.Checked = False And RadioButton7.Checked = False And RadioButton8.Checked = False And RadioButton27.Checked = False Then
            MsgBox("Please make all selection correct for Preset 2")

        ElseIf ComboBox10.Text = "" And EnablePreset2.Checked = True And RadioButton6.Checked = False And RadioButton7.Checked = False And RadioButton8.Checked = False And RadioButton27.Checked = False Then
            MsgBox("Please make all selection correct for Preset 2")

        ElseIf ((InStr(ComboBox12.Text, "Tabla") <> 0) Or (InStr(ComboBox12.Text, "Khanjira") <> 0) Or (InStr(ComboBox12.Text, "Mridangam") <> 0) Or (InStr(ComboBox12.Text, "Ghatam") <> 0)) And EnablePreset3.Checked = True And RadioButton11.Checked = False And RadioButton12.Checked = False And RadioButton15.Checked = False And RadioButton28.Checked = False Then
            MsgBox("Please make all selection correct for Preset 3")

        ElseIf ComboBox13.Text <> "" And EnablePreset3.Checked = True And RadioButton11.Checked = False And RadioButton12.Checked = False And RadioButton15.Checked = False And RadioButton28.Checked = False Then
            MsgBox("Please make all selection correct for Preset 3")

        ElseIf ComboBox13.Text <> "" And ComboBox14.Text <> "" And EnablePreset3.Checked = True And RadioButton11.Checked = False And RadioButton12.Checked = False And RadioButton15.Checked = False And RadioButton28.Checked = False Then
            MsgBox("Please make all selection correct for Preset 3")

        ElseIf ComboBox13.Text = "" And EnablePreset3.Checked = True And RadioButton11.Checked = False And RadioButton12.Checked = False And RadioButton15.Checked = False And RadioButton28.Checked = False Then
            MsgBox("Please make all selection correct for Preset 3")

        Else
            ' Flags per preset: enabled with its checkbox ticked gives intro 1 and loop 1, enabled
            ' without it gives intro 0 and loop 1, and disabled gives 0 and 0. For example,
            ' EnablePreset1 on and CheckBox5 off gives p1_intro_enable = 0 and p1_loop_enable = 1.
            If EnablePreset1.Checked = True And CheckBox5.Checked = True Then
                p1_intro_enable = 1
                p1_loop_enable = 1
            ElseIf EnablePreset1.Checked = True And CheckBox5.Checked = False Then
                p1_intro_enable = 0
                p1_loop_enable = 1
            Else
                p1_intro_enable = 0
                p1_loop_enable = 0
            End If

            ' Preset 2 follows the same rule, with CheckBox1 as its intro checkbox.
            If EnablePreset2.Checked = True And CheckBox1.Checked = True Then
                p2_intro_enable = 1
                p2_loop_enable = 1
            ElseIf EnablePreset2.Checked = True And CheckBox1.Checked = False Then
                p2_intro_enable = 0
                p2_loop_enable = 1
            Else
                p2_intro_enable = 0
                p2_loop_enable = 0
            End If

            ' Preset 3 follows the same rule, with CheckBox3 as its intro checkbox.
            If EnablePreset3.Checked = True And CheckBox3.Checked = True Then
                p3_intro_enable = 1
                p3_loop_enable = 1
            ElseIf EnablePreset3.Checked = True And CheckBox3.Checked = False Then
                p3_intro_enable = 0
                p3_loop_enable = 1
            Else
                p3_intro_enable = 0
                p3_loop_enable = 0
            End If

            preset_stop_pressed = 0  'start playback

            ' When the tanpura option is chosen for the preset, TanpuraOn and LockOn are both
            ' checked, and any handlers on those controls run as a result.
            If PresetTanpuraSelect.Checked = True Then
                TanpuraOn.Checked = True
                LockOn.Checked = True
            End If

            ' Button2 is disabled only on this path, so a start that passed the checks cannot be
            ' triggered a second time.
            Button2.Enabled = False

        End If

    End Sub
#End Region

    ''' <summary>
    ''' Plays the Preset 1 file at vscrollbar1_temp, where 100 means the file's own speed. It picks
    ''' the file, works out how many times one window must repeat to fill the time in TextBox6, and
    ''' plays that window with PlayLoop. It does nothing when player is Nothing.
    ''' </summary>
    Private Sub preset1_playMusic(ByVal vscrollbar1_temp As Integer)

        'Declare variables
        Dim loop_count As Integer
        ' Holds tempo_cycle_ms × beats × 100 / vscrollbar1_temp, the length of one window in
        ' milliseconds at the chosen tempo. loop_count is TextBox6 divided by that length in
        ' minutes. For example, with tempo_cycle_ms 500, 20 beats and tempo 100, this is 10000 ms,
        ' which is 1/6 of a minute, so TextBox6 = 2 gives loop_count 12. Non-numeric text leaves
        ' loop_count at 0, which is then raised to 1.
        Dim tempo_percent As Single
        ' The starting value 4 is always replaced, by the If just below, before it is used.
        Dim totalbeats_preset1 As Integer = 4
        ' "Slow" stays as the label passed to SelectBeatAndTempo when none of the four tempo
        ' buttons is checked.
        Dim tempo_type As String = "Slow"
        Dim loop_musicrev_delay1 As Integer = 0
        Dim startPosition As New TStreamTime
        Dim EndPosition As New TStreamTime
        Dim startPos As New TStreamTime
        Dim endPos As New TStreamTime
        Dim stream_info As New TStreamInfo
        Dim file_info As FileInfo

        'Check of which tempo type is selected from Python Radio Buttons
        If RadioButton1.Checked = True Or RadioButton2.Checked = True Or RadioButton26.Checked = True Then
            ' Med, Fast and Faster use a 20-beat window. Slow, or no choice at all, gives 12 here,
            ' but the looped-instrument branch below raises every tempo to 20.
            totalbeats_preset1 = 20
        Else
            totalbeats_preset1 = 12
        End If

        'play new starting samples
        If player Is Nothing = False Then
            'Detect the Python Tempo
            If RadioButton1.Checked = True Then
                tempo_type = "Med"
            ElseIf RadioButton3.Checked = True Then
                tempo_type = "Slow"
            ElseIf RadioButton2.Checked = True Then
                tempo_type = "Fast"
            ElseIf RadioButton26.Checked = True Then
                tempo_type = "Faster"
            End If

            ' This runs with the beat text and tempo label before the file name is rebuilt.
            SelectBeatAndTempo(ComboBox7.Text, tempo_type)

            ' The player is closed first so that the file it may have open can be deleted below.
            player.Close()
            'Check in the music directory for the existence of the looped file
            If (System.IO.File.Exists(preset1_filename_mp3)) Then
                'then delete it
                file_info = New FileInfo(preset1_filename_mp3)
                ' This deletes the file named by the previous value of preset1_filename_mp3,
                ' because the name is only reassigned below.
                file_info.Delete()
            End If

            ' Checking if the Python is loop or a basic pattern
            If (InStr(ComboBox6.Text, "Tabla") <> 0) Or (InStr(ComboBox6.Text, "Khanjira") <> 0) Or (InStr(ComboBox6.Text, "Mridangam") <> 0) Or (InStr(ComboBox6.Text, "Ghatam") <> 0) Then
                'this is a looped file. Determine the appropriate one to play.
                If RadioButton1.Checked = True Then
                    ' Looped instruments (Tabla, Khanjira, Mridangam, Ghatam) need no pattern in
                    ' the name. For example, instrument "Tabla", beat "T" and scale "C" at Med
                    ' give data_directory & "-Loops-Tabla-T-Med-C-.mp3".
                    preset1_filename_mp3 = data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-Med-" & preset1_recorded_scale & "-.mp3"
                    ' Every looped-instrument tempo uses 20 beats, which overrides the 12 set
                    ' above for Slow.
                    totalbeats_preset1 = 20
                ElseIf RadioButton3.Checked = True Then
                    preset1_filename_mp3 = data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-Slow-" & preset1_recorded_scale & "-.mp3"
                    totalbeats_preset1 = 20
                ElseIf RadioButton2.Checked = True Then
                    preset1_filename_mp3 = data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-Fast-" & preset1_recorded_scale & "-.mp3"
                    totalbeats_preset1 = 20
                ElseIf RadioButton26.Checked = True Then
                    preset1_filename_mp3 = data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-Faster-" & preset1_recorded_scale & "-.mp3"
                    totalbeats_preset1 = 20
                End If
            Else

                If RadioButton1.Checked = True Then
                    ' Other instruments add the ComboBox8 pattern between the beat and the tempo.
                    ' totalbeats_preset1 keeps the value from the first If, so Slow stays at 12
                    ' beats.
                    preset1_filename_mp3 = data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-" & ComboBox8.Text & "-Med-" & preset1_recorded_scale & "-.mp3"
                ElseIf RadioButton3.Checked = True Then
                    preset1_filename_mp3 = data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-" & ComboBox8.Text & "-Slow-" & preset1_recorded_scale & "-.mp3"
                ElseIf RadioButton2.Checked = True Then
                    preset1_filename_mp3 = data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-" & ComboBox8.Text & "-Fast-" & preset1_recorded_scale & "-.mp3"
                Else
                    ' Basic patterns have no Faster recording, so there is nothing to play.
                    Exit Sub
                End If

            End If

            'Navigation variables for Changing beats and pattern control
            'Tempo percent calculated from loops generated in selection of scale for looping in a way that tempo is proportional to 4 beats played at a speed indicated by the user through a cycle
            tempo_percent = (((tempo_cycle_ms * totalbeats_preset1) * 100) / vscrollbar1_temp)
            'Tempo calculated in a way that total number of loops a music piece of original tempo for 4 beats should be played is determined.
            If IsNumeric(TextBox6.Text) Then loop_count = CDbl(TextBox6.Text) / ((tempo_percent / 1000) / 60)

            'Ending beat should not be lesser than 1 beat
            If loop_count < 1 Then loop_count = 1


            'Open the loop file

            DeCryptFile(preset1_filename_mp3)

            ' DeCryptFile has already been called on this path, so the player opens the file as it
            ' stands after that call. If the open fails, the library's error text is shown and
            ' nothing plays.
            If player.OpenFile(preset1_filename_mp3, TStreamFormat.sfAutodetect) = False Then
                MessageBox.Show(player.GetError, String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            ' The tempo is applied by the player. The loop window below is measured on the file's
            ' own timeline and does not use vscrollbar1_temp.
            player.SetTempo(vscrollbar1_temp)


            showinfo()
            ' stream_info.Length is filled here and used below to tell whether a window runs past
            ' the end of the file.
            player.GetStreamInfo(stream_info)

            'Point an informative pointer at where the playback is happening in the sample player window
            player.GetPosition(startPosition)
            'Find out at which point of loops we should start the looped music with
            randomNum1 = RandomNumber(1, 6)
            ' randomNum1 is a form-level field set just before this call. The start offset in
            ' milliseconds comes from CalculateStartpos(CalculateStartpos_index).
            startPos.ms = CalculateStartpos(CalculateStartpos_index)

            'Start playing the looped music

            'If the Python is a loop then we need to exclude the rev delays in appropriate length defined above in a manner that python should play for just one bar
            If (InStr(ComboBox6.Text, "Tabla") <> 0) Or (InStr(ComboBox6.Text, "Khanjira") <> 0) Or (InStr(ComboBox6.Text, "Mridangam") <> 0) Or (InStr(ComboBox6.Text, "Ghatam") <> 0) Then

                ' Checking For Different Tempo Values
                If vscrollbar1_temp >= 10 And vscrollbar1_temp < 100 Then
                    'Rev1
                    endPos.ms = startPos.ms + (tempo_cycle_ms * totalbeats_preset1 + loop_musicrev_delay1)
                    ' loop_musicrev_delay1 stays 0, so every tempo branch sets the same window as
                    ' the tempo-100 branch: start plus tempo_cycle_ms × beats. Tempo values below
                    ' 10, or above 300, match no branch, so the file is opened but PlayLoop is
                    ' never called.
                    player.PlayLoop(TTimeFormat.tfMillisecond, startPos, TTimeFormat.tfMillisecond, endPos, loop_count, False)
                    ' If the window reaches past the end of the stream, a new start is taken and
                    ' PlayLoop is called again with the new window. For example, start 30000 with
                    ' a 10000 ms window gives an end of 40000, which is at least a 38000 ms stream
                    ' length, so the loop is restarted from a new position. The replacement window
                    ' is not checked a second time.
                    If endPos.ms >= stream_info.Length.ms Then
                        'Randomize pattern from which the loop would start
                        randomNum1 = RandomNumber(1, 4)
                        startPos.ms = CalculateStartpos(CalculateStartpos_index)
                        'Start playing the looped music
                        endPos.ms = startPos.ms + (tempo_cycle_ms * totalbeats_preset1 + loop_musicrev_delay1)
                        player.PlayLoop(TTimeFormat.tfMillisecond, startPos, TTimeFormat.tfMillisecond, endPos, loop_count, False)
                    End If
                    'Case 2
                ElseIf vscrollbar1_temp = 100 Then
                    'Rev2
                    endPos.ms = startPos.ms + (tempo_cycle_ms * totalbeats_preset1)
                    player.PlayLoop(TTimeFormat.tfMillisecond, startPos, TTimeFormat.tfMillisecond, endPos, loop_count, False)
                    If endPos.ms >= stream_info.Length.ms Then
                        'Randomize pattern from which the loop would start
                        randomNum1 = RandomNumber(1, 4)
                        startPos.ms = CalculateStartpos(CalculateStartpos_index)
                        'Start playing the looped music
                        endPos.ms = startPos.ms + (tempo_cycle_ms * totalbeats_preset1)
                        player.PlayLoop(TTimeFormat.tfMillisecond, startPos, TTimeFormat.tfMillisecond, endPos, loop_count, False)
                    End If
                    'Case 3
                ElseIf vscrollbar1_temp > 100 And vscrollbar1_temp <= 250 Then
                    endPos.ms = startPos.ms + (tempo_cycle_ms * totalbeats_preset1 + loop_musicrev_delay1)
                    player.PlayLoop(TTimeFormat.tfMillisecond, startPos, TTimeFormat.tfMillisecond, endPos, loop_count, False)
                    If endPos.ms >= stream_info.Length.ms Then
                        'Randomize pattern from which the loop would start
                        randomNum1 = RandomNumber(1, 4)
                        startPos.ms = CalculateStartpos(CalculateStartpos_index)
                        'Start playing the looped music
                        endPos.ms = startPos.ms + (tempo_cycle_ms * totalbeats_preset1 + loop_musicrev_delay1)
                        player.PlayLoop(TTimeFormat.tfMillisecond, startPos, TTimeFormat.tfMillisecond, endPos, loop_count, False)
                    End If

                    'Case 4
                ElseIf vscrollbar1_temp >= 250 And vscrollbar1_temp <= 270 Then
                    endPos.ms = startPos.ms + (tempo_cycle_ms * totalbeats_preset1 + loop_musicrev_delay1)
                    player.PlayLoop(TTimeFormat.tfMillisecond, startPos, TTimeFormat.tfMillisecond, endPos, loop_count, False)
                    If endPos.ms >= stream_info.Length.ms Then
                        'Randomize pattern from which the loop would start
                        randomNum1 = RandomNumber(1, 4)
                        startPos.ms = CalculateStartpos(CalculateStartpos_index)
                        'Start playing the looped music
                        endPos.ms = startPos.ms + (tempo_cycle_ms * totalbeats_preset1 + loop_musicrev_delay1)
                        player.PlayLoop(TTimeFormat.tfMillisecond, startPos, TTimeFormat.tfMillisecond, endPos, loop_count, False)
                    End If

                    'Case 5
                ElseIf vscrollbar1_temp > 270 And vscrollbar1_temp <= 300 Then
                    endPos.ms = startPos.ms + (tempo_cycle_ms * totalbeats_preset1 + loop_musicrev_delay1)
                    player.PlayLoop(TTimeFormat.tfMillisecond, startPos, TTimeFormat.tfMillisecond, endPos, loop_count, False)
                    If endPos.ms >= stream_info.Length.ms Then
                        'Randomize pattern from which the loop would start
                        randomNum1 = RandomNumber(1, 4)
                        startPos.ms = CalculateStartpos(CalculateStartpos_index)
                        'Start playing the looped music
                        endPos.ms = startPos.ms + (tempo_cycle_ms * totalbeats_preset1 + loop_musicrev_delay1)
                        player.PlayLoop(TTimeFormat.tfMillisecond, startPos, TTimeFormat.tfMillisecond, endPos, loop_count, False)
                    End If
                End If

            Else
                ' Pattern-based files use the same windows, but the lowest accepted tempo is 15
                ' rather than 10.
                If vscrollbar1_temp >= 15 And vscrollbar1_temp < 100 Then
                    'Rev1
                    endPos.ms = startPos.ms + (tempo_cycle_ms * totalbeats_preset1 + loop_musicrev_delay1)
                    player.PlayLoop(TTimeFormat.tfMillisecond, startPos, TTimeFormat.tfMillisecond, endPos, loop_count, False)
                    ' This is the same end-of-stream retry as in the looped branch: one new start,
                    ' then PlayLoop again.
                    If endPos.ms >= stream_info.Length.ms Then
                        'Randomize pattern from which the loop would start
                        randomNum1 = RandomNumber(1, 4)
                        startPos.ms = CalculateStartpos(CalculateStartpos_index)
                        'Start playing the looped music
                        endPos.ms = startPos.ms + (tempo_cycle_ms * totalbeats_preset1 + loop_musicrev_delay1)
                        player.PlayLoop(TTimeFormat.tfMillisecond, startPos, TTimeFormat.tfMillisecond, endPos, loop_count, False)
                    End If
                    'Case 2
                ElseIf vscrollbar1_temp = 100 Then
                    'Rev2
                    endPos.ms = startPos.ms + (tempo_cycle_ms * totalbeats_preset1)
                    player.PlayLoop(TTimeFormat.tfMillisecond, startPos, TTimeFormat.tfMillisecond, endPos, loop_count, False)
                    If endPos.ms >= stream_info.Length.ms Then
                        'Randomize pattern from which the loop would start
                        randomNum1 = RandomNumber(1, 4)
                        startPos.ms = CalculateStartpos(CalculateStartpos_index)
                        'Start playing the looped music
                        endPos.ms = startPos.ms + (tempo_cycle_ms * totalbeats_preset1)
                        player.PlayLoop(TTimeFormat.tfMillisecond, startPos, TTimeFormat.tfMillisecond, endPos, loop_count, False)
                    End If
                    'Case 3
                ElseIf vscrollbar1_temp > 100 And vscrollbar1_temp <= 250 Then
                    endPos.ms = startPos.ms + (tempo_cycle_ms * totalbeats_preset1 + loop_musicrev_delay1)
                    player.PlayLoop(TTimeFormat.tfMillisecond, startPos, TTimeFormat.tfMillisecond, endPos, loop_count, False)
                    If endPos.ms >= stream_info.Length.ms Then
                        'Randomize pattern from which the loop would start
                        randomNum1 = RandomNumber(1, 4)
                        startPos.ms = CalculateStartpos(CalculateStartpos_index)
                        'Start playing the looped music
                        endPos.ms = startPos.ms + (tempo_cycle_ms * totalbeats_preset1 + loop_musicrev_delay1)
                        player.PlayLoop(TTimeFormat.tfMillisecond, startPos, TTimeFormat.tfMillisecond, endPos, loop_count, False)
                    End If

                    'Case 4
                ElseIf vscrollbar1_temp >= 250 And vscrollbar1_temp <= 270 Then
                    endPos.ms = startPos.ms + (tempo_cycle_ms * totalbeats_preset1 + loop_musicrev_delay1)
                    player.PlayLoop(TTimeFormat.tfMillisecond, startPos, TTimeFormat.tfMillisecond, endPos, loop_count, False)
                    If endPos.ms >= stream_info.Length.ms Then
                        'Randomize pattern from which the loop would start
                        randomNum1 = RandomNumber(1, 4)
                        startPos.ms = CalculateStartpos(CalculateStartpos_index)
                        'Start playing the looped music
                        endPos.ms = startPos.ms + (tempo_cycle_ms * totalbeats_preset1 + loop_musicrev_delay1)
                        player.PlayLoop(TTimeFormat.tfMillisecond, startPos, TTimeFormat.tfMillisecond, endPos, loop_count, False)
                    End If

                    'Case 5
                ElseIf vscrollbar1_temp > 270 And vscrollbar1_temp <= 300 Then
                    endPos.ms = startPos.ms + (tempo_cycle_ms * totalbeats_preset1 + loop_musicrev_delay1)
                    player.PlayLoop(TTimeFormat.tfMillisecond, startPos, TTimeFormat.tfMillisecond, endPos, loop_count, False)
                    ' Above 300 nothing is played for pattern files either.
                    If endPos.ms >= stream_info.Length.ms Then
                        'Randomize pattern from which the loop would start
                        randomNum1 = RandomNumber(1, 4)
                        startPos.ms = CalculateStartpos(CalculateStartpos_index)
                        'Start playing the looped music
                        endPos.ms = startPos.ms + (tempo_cycle_ms * totalbeats_preset1 + loop_musicrev_delay1)
                        player.PlayLoop(TTimeFormat.tfMillisecond, startPos, TTimeFormat.tfMillisecond, endPos, loop_count, False)
                    End If

                End If
            End If

        End If

    End Sub

End Class
