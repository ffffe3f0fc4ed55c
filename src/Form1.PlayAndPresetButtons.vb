' Handles the play, stop, pause, resume, documents and slow-speed controls for the main libZPlay
' player, which streams MP3 files whose names are built from the current selector texts and speed
' radio buttons. Button6_Click chooses between three play paths using the Button15 caption, the
' intro checkbox and play_intro_once. SlowButton8_CheckedChanged sets play_intro_once and
' vscrollbar13_temp, and Button6_Click reads both later. Button9_Click sets preset_stop_pressed,
' and Button6_Click clears it at the start of each play request.
Imports GalraRo.libZPlay
Imports System
Imports System.Windows.Forms
Imports System.Media
Imports System.IO


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the current position and loop count, resets all preset flags, then plays one of three
    ''' things. In Loops mode it opens a built filename directly. If the intro box is ticked and
    ''' play_intro_once is 1, it plays filename1 once. Otherwise it builds a filename from the
    ''' selected speed and hands it to playMusic.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button6.Click


        Dim pos As TStreamTime
        pos = New TStreamTime
        Dim pos1 As TStreamTime
        pos1 = New TStreamTime
        Dim pos2 As TStreamTime
        pos2 = New TStreamTime
        Dim length As TStreamTime
        length = New TStreamTime
        Dim info As TStreamInfo
        info = New TStreamInfo
        Dim loadInfo As TStreamLoadInfo
        loadInfo = New TStreamLoadInfo

        player.GetPosition(pos)
        player.GetStreamInfo(info)

        ' Updates the bar only while the elapsed seconds are below Maximum, because setting Value
        ' above Maximum would throw.
        If ProgressBar1.Maximum > CInt(Fix(pos.sec)) Then
            ProgressBar1.Value = CInt(Fix(pos.sec))
        End If

        Dim stat As TStreamStatus
        stat = New TStreamStatus
        player.GetStatus(stat)
        TextBox14.Text = stat.nLoop
        TextBox15.Text = stat.nLoop

        ' Clears every preset intro and loop enable flag and the stop marker before playback
        ' starts, so a new play request begins with no preset state active.
        p1_intro_enable = 0
        p1_loop_enable = 0
        p2_intro_enable = 0
        p2_loop_enable = 0
        p3_intro_enable = 0
        p3_loop_enable = 0
        p4_intro_enable = 0
        p4_loop_enable = 0
        CalculateStartpos_index = 1
        preset_stop_pressed = 0

        ' Loops mode opens the file itself and does not call playMusic. Speeds are tried in the
        ' order Med, Slow, Fast, and a radio button counts only if it is both checked and enabled.
        If (Button15.Text = "Loops") Then
            showinfo()
            player.Close()
            If MedButton9.Checked = True And MedButton9.Enabled = True Then
                ' The name joins parts with "-", for example data_directory + "-" + state + "-" +
                ' instrument + "-" + taal + "-" + raag + "-Med-" + scale + "-.mp3".
                filename = data_directory + "-" + Loop_Composition_State + "-" + VocalInstrumentSelectBox.Text + "-" + TaalSelectBox.Text + "-" + RaagSelectBox.Text + "-Med-" + recorded_scale + "-.mp3"
            ElseIf SlowButton8.Checked = True And SlowButton8.Enabled = True Then
                filename = data_directory + "-" + Loop_Composition_State + "-" + VocalInstrumentSelectBox.Text + "-" + TaalSelectBox.Text + "-" + RaagSelectBox.Text + "-Slow-" + recorded_scale + "-.mp3"
            ElseIf FastButton7.Checked = True And FastButton7.Enabled = True Then
                filename = data_directory + "-" + Loop_Composition_State + "-" + VocalInstrumentSelectBox.Text + "-" + TaalSelectBox.Text + "-" + RaagSelectBox.Text + "-Fast-" + recorded_scale + "-.mp3"
            Else
                MedButton9.Checked = 0 And SlowButton8.Checked = False And FastButton7.Checked = False And FasterButton6.Checked = False
                FastButton7.Checked = True
                playMusic(vscrollbar13_temp)
                GroupBox2.Enabled = True
                Exit Sub
            End If
            ' DeCryptFile runs on the built name before OpenFile reads the same path.
            DeCryptFile(filename)
            ' If opening fails, the player's own error text is shown and nothing starts.
            If Not player.OpenFile(filename, TStreamFormat.sfAutodetect) Then
                MessageBox.Show(player.GetError, [String].Empty, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                player.GetPosition(pos)
                player.GetStreamInfo(info)
                showinfo()
                play_intro_once = 0
                pos2.ms = info.Length.ms
                player.StartPlayback()
            End If
        ElseIf CheckBox2.Checked = True And play_intro_once = 1 Then
            showinfo()
            player.Close()
            If Not player.OpenFile(filename1, TStreamFormat.sfAutodetect) Then
                MessageBox.Show(player.GetError, [String].Empty, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            Else
                player.GetPosition(pos)
                player.GetStreamInfo(info)

                showinfo()
                ' Setting play_intro_once to 0 and unticking CheckBox2 stops the next click from
                ' replaying the intro.
                play_intro_once = 0
                CheckBox2.Checked = False

                pos2.ms = info.Length.ms
                player.StartPlayback()
                ' The tempo is reset to 100 after playback starts, so the intro plays at normal
                ' speed whatever tempo the earlier file used.
                player.SetTempo(100)
                ' Prepares the Slow-speed name for the following loop and runs DeCryptFile on it
                ' only if it exists on disk.
                Me.filename = data_directory + "-" + Loop_Composition_State + "-" + VocalInstrumentSelectBox.Text + "-" + TaalSelectBox.Text + "-" + RaagSelectBox.Text + "-Slow-" + recorded_scale + "-.mp3"
                If File.Exists(filename) = True Then
                    DeCryptFile(filename)
                End If

            End If
        ElseIf SlowButton8.Checked = True Or MedButton9.Checked = True Or FastButton7.Checked = True Or FasterButton6.Checked = True Then

            ' Percussion selections leave the raag segment out of the name and are the only ones
            ' that can use Faster. For example, "Tabla" with Med gives
            ' dir-state-Tabla-taal-Med-scale-.mp3.
            If InStr(VocalInstrumentSelectBox.Text, "Tabla") <> 0 Or InStr(VocalInstrumentSelectBox.Text, "Khanjira") <> 0 Or InStr(VocalInstrumentSelectBox.Text, "Mridangam") <> 0 Or InStr(VocalInstrumentSelectBox.Text, "Ghatam") <> 0 Or InStr(VocalInstrumentSelectBox.Text, "Percussion") <> 0 Then
                If MedButton9.Checked Then
                    filename = data_directory + "-" + Loop_Composition_State + "-" + VocalInstrumentSelectBox.Text + "-" + TaalSelectBox.Text + "-Med-" + recorded_scale + "-.mp3"
                ElseIf SlowButton8.Checked Then
                    filename = data_directory + "-" + Loop_Composition_State + "-" + VocalInstrumentSelectBox.Text + "-" + TaalSelectBox.Text + "-Slow-" + recorded_scale + "-.mp3"
                ElseIf FastButton7.Checked Then
                    filename = data_directory + "-" + Loop_Composition_State + "-" + VocalInstrumentSelectBox.Text + "-" + TaalSelectBox.Text + "-Fast-" + recorded_scale + "-.mp3"
                ElseIf FasterButton6.Checked Then
                    filename = data_directory + "-" + Loop_Composition_State + "-" + VocalInstrumentSelectBox.Text + "-" + TaalSelectBox.Text + "-Faster-" + recorded_scale + "-.mp3"
                End If
            Else
                ' For other instruments, Faster is disabled and unchecked, so only Med, Slow or
                ' Fast can set filename.
                FasterButton6.Enabled = False
                FasterButton6.Checked = False
                If MedButton9.Checked Then
                    filename = data_directory + "-" + Loop_Composition_State + "-" + VocalInstrumentSelectBox.Text + "-" + TaalSelectBox.Text + "-" + RaagSelectBox.Text + "-Med-" + recorded_scale + "-.mp3"
                ElseIf SlowButton8.Checked Then
                    filename = data_directory + "-" + Loop_Composition_State + "-" + VocalInstrumentSelectBox.Text + "-" + TaalSelectBox.Text + "-" + RaagSelectBox.Text + "-Slow-" + recorded_scale + "-.mp3"
                ElseIf FastButton7.Checked Then
                    filename = data_directory + "-" + Loop_Composition_State + "-" + VocalInstrumentSelectBox.Text + "-" + TaalSelectBox.Text + "-" + RaagSelectBox.Text + "-Fast-" + recorded_scale + "-.mp3"
                End If
            End If
            ' vscrollbar13_temp comes from SlowButton8_CheckedChanged as 300 minus the scrollbar
            ' value.
            playMusic(vscrollbar13_temp)
        Else
            ' Reached only when no speed radio button is checked at all.
            MsgBox("Please select speed")
            Exit Sub
        End If

    End Sub


    ''' <summary>
    ''' Stops both the main and tanpura players, sets preset_stop_pressed and re-enables the play
    ''' button, speed group and every scale button.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button9.Click
        player.StopPlayback()
        playerTanpura.StopPlayback()
        TanpuraOn.Checked = False

        preset_stop_pressed = 1
        preset_timer_start = 0
        preset_start_time_expired1 = 0
        Button2.Enabled = True
        GroupBox2.Enabled = True
        CSharpScaleButton.Enabled = True
        CScaleButton.Enabled = True
        DScaleButton.Enabled = True
        DSharpScaleButton.Enabled = True
        EScaleButton.Enabled = True
        FScaleButton.Enabled = True
        FSharpScaleButton.Enabled = True
        GScaleButton.Enabled = True
        GSharpScaleButton.Enabled = True
        AScaleButton.Enabled = True
        ASharpScaleButton.Enabled = True
        BScaleButton.Enabled = True
        BLowScaleButton.Enabled = True
        ASharpLowScaleButton.Enabled = True
        ALowScaleButton.Enabled = True
        CHighScaleButton.Enabled = True
        CSharpHighScaleButton.Enabled = True
    End Sub


    ''' <summary>
    ''' Acts on the main player only; the tanpura player is not resumed.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button10.Click
        player.ResumePlayback()
    End Sub


    ''' <summary>
    ''' Pauses the main player only; tanpura playback keeps running.
    ''' </summary>
    Private Sub Button11_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button11.Click
        player.PausePlayback()
    End Sub


    ''' <summary>
    ''' Switches to the documents tab and toggles the caption between the two states, disabling
    ''' Button6 in both. It re-runs Form1_Load so the form rebuilds its state for the new mode.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        TabControl1.SelectedTab = PDFs
        If (Button7.Text = "Open Documents") Then
            Button6.Enabled = False
            Button7.Text = "Close Documents"
            Label26.Text = "Select document to open from the menu on the left"
            CheckBox2.Checked = False
            Form1_Load(sender, e)
        Else
            Button6.Enabled = False
            Button7.Text = "Open Documents"
            Label26.Text = "Press Open Documents button to see list of available documents"
            Form1_Load(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Fires on both check and uncheck. The speed-related state is reset each time, but tempo and
    ''' playback change only when the button is checked.
    ''' </summary>
    Private Sub SlowButton8_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SlowButton8.CheckedChanged

        EnablePreset1.Checked = False
        SimpleOnButton.Enabled = True
        SimpleVariationOnButton.Enabled = False
        VScrollBar13.Enabled = True
        ' Keeps the current scrollbar value when play_intro_once is 2; otherwise it resets to 200.
        If play_intro_once <> 2 Then
            VScrollBar13.Value = 200
        End If
        ' Sets play_intro_once to 1 so that Button6_Click's intro branch runs when the intro box
        ' is ticked. Otherwise it is set to 3.
        If CheckBox2.Checked = True Then
            play_intro_once = 1
        Else
            play_intro_once = 3
        End If


        If SlowButton8.Checked = True Then
            ' The scrollbar is inverted, so the default value 200 gives 300 − 200 = 100.
            vscrollbar13_temp = 300 - VScrollBar13.Value

            ' In Loops mode, playback waits for Button6.
            If (Button15.Text = "Loops") Then
                Exit Sub
            End If

            ' Plays at once only when play is available and no intro is pending.
            If Button6.Enabled = True And CheckBox2.Checked = False Then
                playMusic(vscrollbar13_temp)
            End If

        End If

    End Sub
End Class
