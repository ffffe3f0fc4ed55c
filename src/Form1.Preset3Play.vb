' Builds and starts looped playback of an instrument recording for the third preset, and handles
' several checkbox and radio-button events on the same form. preset3_playMusic reads the
' instrument, beat and tempo choices from the form, calls SelectBeatAndTempo, closes the shared
' player, deletes the file it last played, composes a new file path, runs DeCryptFile on it and
' opens it with libZPlay. It then works out how many loop repetitions fill the amount typed in
' TextBox9 and plays a slice of one tempo cycle from a start given by CalculateStartpos. If that
' slice runs past the end of the stream, it retries once from a new start. The event handlers
' force the preset enable boxes back off and reset the second tempo controls and BPM text when one
' of those radio buttons changes.
Imports GalraRo.libZPlay
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' vscrollbar3_temp is passed to player.SetTempo and also divides the cycle duration below, so
    ''' 100 leaves the duration unchanged and 200 halves it; only values from 15 to 300 reach a
    ''' PlayLoop call.
    ''' </summary>
    Private Sub preset3_playMusic(ByVal vscrollbar3_temp As Integer)

        Dim total_percent As Single
        Dim samples2play As Integer
        Dim dummyPos As TStreamTime : dummyPos = New TStreamTime
        Dim startPos As TStreamTime : startPos = New TStreamTime
        Dim endPos As TStreamTime : endPos = New TStreamTime
        Dim info As New TStreamInfo
        Dim no_of_beats_tempo_cycle As Integer
        Dim tempo_speed As String
        ' loop_time_pause is only declared here and never assigned, so it adds its default 0
        ' wherever it appears in an end position.
        Dim loop_time_pause As Integer
        tempo_speed = "Slow"
        total_percent = 0.0
        no_of_beats_tempo_cycle = 4

        ' With no instrument selected, there is no file name to build, so nothing happens and the
        ' player is left untouched.
        If ComboBox12.Text = "" Then Exit Sub

        ' Sets the starting number of beats per cycle. For example, with RadioButton15 checked and
        ' a non-percussion instrument, the count stays 12; the percussion branch below overrides
        ' it to 20 for every tempo choice.
        If RadioButton11.Checked = True Or RadioButton28.Checked = True Or RadioButton12.Checked = True Then no_of_beats_tempo_cycle = 20 Else no_of_beats_tempo_cycle = 12

        If player IsNot Nothing Then
            ' If none of the four tempo buttons is checked, tempo_speed keeps its initial "Slow".
            If RadioButton11.Checked = True Then : tempo_speed = "Med" : ElseIf RadioButton15.Checked = True Then : tempo_speed = "Slow"
            ElseIf RadioButton12.Checked = True Then : tempo_speed = "Fast"
            ElseIf RadioButton28.Checked = True Then : tempo_speed = "Faster" : End If
            SelectBeatAndTempo(ComboBox13.Text, tempo_speed)

            ' Closing first releases the file opened on the previous call, so the delete below can
            ' remove that earlier file before the path is replaced.
            player.Close()
            If IO.File.Exists(preset3_filename_mp3) = True Then
                Dim deletemp3 As New IO.FileInfo(preset3_filename_mp3)
                deletemp3.Delete()
            End If
            ' Each InStr returns 0 when the text is absent, so the Integer Or is nonzero (True)
            ' exactly when any of the four names appears in the instrument text.
            If InStr(ComboBox12.Text, "Tabla") Or InStr(ComboBox12.Text, "Khanjira") Or InStr(ComboBox12.Text, "Mridangam") Or InStr(ComboBox12.Text, "Ghatam") Then
                If RadioButton11.Checked = True Then
                    ' Percussion paths leave out the ComboBox14 segment: data_directory,
                    ' "-Loops-", instrument, "-", ComboBox13 text, "-Med-",
                    ' preset3_recorded_scale, "-.mp3".
                    preset3_filename_mp3 = data_directory & "-Loops-" & ComboBox12.Text & "-" & ComboBox13.Text & "-Med-" & preset3_recorded_scale & "-.mp3"
                    no_of_beats_tempo_cycle = 20
                ElseIf RadioButton15.Checked = True Then
                    preset3_filename_mp3 = data_directory & "-Loops-" & ComboBox12.Text & "-" & ComboBox13.Text & "-Slow-" & preset3_recorded_scale & "-.mp3"
                    no_of_beats_tempo_cycle = 20
                ElseIf RadioButton12.Checked = True Then
                    preset3_filename_mp3 = data_directory & "-Loops-" & ComboBox12.Text & "-" & ComboBox13.Text & "-Fast-" & preset3_recorded_scale & "-.mp3"
                    no_of_beats_tempo_cycle = 20
                ElseIf RadioButton28.Checked = True Then
                    preset3_filename_mp3 = data_directory & "-Loops-" & ComboBox12.Text & "-" & ComboBox13.Text & "-Faster-" & preset3_recorded_scale & "-.mp3"
                    no_of_beats_tempo_cycle = 20
                End If
            Else
                ' Non-percussion paths add the ComboBox14 text before the tempo label and keep the
                ' beat count chosen above.
                If RadioButton11.Checked = True Then
                    preset3_filename_mp3 = data_directory & "-Loops-" & ComboBox12.Text & "-" & ComboBox13.Text & "-" & ComboBox14.Text & "-Med-" & preset3_recorded_scale & "-.mp3"
                ElseIf RadioButton15.Checked = True Then
                    preset3_filename_mp3 = data_directory & "-Loops-" & ComboBox12.Text & "-" & ComboBox13.Text & "-" & ComboBox14.Text & "-Slow-" & preset3_recorded_scale & "-.mp3"
                ElseIf RadioButton12.Checked = True Then
                    preset3_filename_mp3 = data_directory & "-Loops-" & ComboBox12.Text & "-" & ComboBox13.Text & "-" & ComboBox14.Text & "-Fast-" & preset3_recorded_scale & "-.mp3"
                Else
                    ' Other instruments have no Faster recording, so there is nothing to play.
                    Exit Sub
                End If
            End If

            ' This gives the length of one cycle in milliseconds, scaled by tempo. For example,
            ' tempo_cycle_ms 500, 20 beats and tempo 100 give 500*20*100/100 = 10000 ms. At tempo
            ' 200 the result is 5000 ms.
            total_percent = CSng(((tempo_cycle_ms * no_of_beats_tempo_cycle) * 100) / vscrollbar3_temp)  ' total_percent represents correct  percentage
            ' of total time that takes tempo_cycle_ms * no_of_beats_tempo_cycle * 100

            If IsNumeric(TextBox9.Text) Then samples2play = CInt((TextBox9.Text / (total_percent / 1000 / 60)))
            ' samples2play is the number of loops necessary to play
            If samples2play < 1 Then
                ' samples2play is TextBox9 divided by the cycle length in minutes; 10000 ms is
                ' 0.1667 min, so an entry of 1 gives 6 passes. Non-numeric text leaves it at 0,
                ' and a small entry can round to 0, so at least one pass is played.
                samples2play = 1
            End If
            ' DeCryptFile is run on the composed path before the player opens that same path.
            DeCryptFile(preset3_filename_mp3)
            ' On a failed open, the libZPlay error text is shown and no tempo or loop is set.
            If player.OpenFile(preset3_filename_mp3, TStreamFormat.sfAutodetect) = False Then
                MessageBox.Show(player.GetError, String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' The tempo is applied after the file is open, so it acts on the newly loaded stream.
            player.SetTempo(vscrollbar3_temp)
            showinfo()
            ' info.Length.ms is the stream length that each end position is compared against to
            ' detect a slice that overruns the file.
            player.GetStreamInfo(info)

            player.GetPosition(dummyPos)  ' prob unnecessary here
            ' randomNum1 is assigned before each CalculateStartpos call; the first draw uses
            ' RandomNumber(1, 6), while every retry below uses RandomNumber(1, 4).
            randomNum1 = RandomNumber(1, 6)
            startPos.ms = CalculateStartpos(CalculateStartpos_index)

            ' This test also counts any vocal selection containing "Percussion". Both this branch
            ' and the Else branch run identical code for each tempo range, so a change to one must
            ' be mirrored in the other.
            If InStr(ComboBox12.Text, "Tabla") Or InStr(ComboBox12.Text, "Khanjira") Or InStr(ComboBox12.Text, "Mridangam") Or InStr(ComboBox12.Text, "Ghatam") Or InStr(VocalInstrumentSelectBox.Text, "Percussion") Then
                If vscrollbar3_temp >= 15 And vscrollbar3_temp < 100 Then
                    ' End positions use the unscaled cycle length in file time. For example, start
                    ' 3000 with tempo_cycle_ms 500 and 20 beats gives 3000 + 10000 = 13000 ms.
                    endPos.ms = CUInt(startPos.ms + (CInt(tempo_cycle_ms * no_of_beats_tempo_cycle + loop_time_pause)))
                    player.PlayLoop(TTimeFormat.tfMilliSecond, startPos, TTimeFormat.tfMilliSecond, endPos, CUInt(samples2play), False)
                    ' If the slice ends at or beyond the stream length, for example 13000 against
                    ' a 12000 ms file, a new start is drawn and PlayLoop is called again with the
                    ' same repeat count. The second slice is not checked.
                    If endPos.ms >= info.Length.ms Then
                        randomNum1 = RandomNumber(1, 4)
                        startPos.ms = CalculateStartpos(CalculateStartpos_index)
                        endPos.ms = CUInt(startPos.ms + (CInt(tempo_cycle_ms * no_of_beats_tempo_cycle + loop_time_pause)))
                        player.PlayLoop(TTimeFormat.tfMilliSecond, startPos, TTimeFormat.tfMilliSecond, endPos, CUInt(samples2play), False)
                    End If
                ElseIf vscrollbar3_temp = 100 Then
                    ' Tempo 100 omits loop_time_pause, which gives the same end as the other
                    ' ranges while that variable is 0.
                    endPos.ms = CUInt(startPos.ms + (CInt(tempo_cycle_ms * no_of_beats_tempo_cycle)))
                    player.PlayLoop(TTimeFormat.tfMilliSecond, startPos, TTimeFormat.tfMilliSecond, endPos, CUInt(samples2play), False)
                    If endPos.ms >= info.Length.ms Then
                        randomNum1 = RandomNumber(1, 4)
                        startPos.ms = CalculateStartpos(CalculateStartpos_index)
                        endPos.ms = CUInt(startPos.ms + (CInt(tempo_cycle_ms * no_of_beats_tempo_cycle)))
                        player.PlayLoop(TTimeFormat.tfMilliSecond, startPos, TTimeFormat.tfMilliSecond, endPos, CUInt(samples2play), False)
                    End If
                ElseIf vscrollbar3_temp > 100 And vscrollbar3_temp <= 250 Then
                    endPos.ms = CUInt(startPos.ms + (CInt(tempo_cycle_ms * no_of_beats_tempo_cycle + loop_time_pause)))
                    player.PlayLoop(TTimeFormat.tfMilliSecond, startPos, TTimeFormat.tfMilliSecond, endPos, CUInt(samples2play), False)
                    If endPos.ms >= info.Length.ms Then
                        randomNum1 = RandomNumber(1, 4)
                        startPos.ms = CalculateStartpos(CalculateStartpos_index)
                        endPos.ms = CUInt(startPos.ms + (CInt(tempo_cycle_ms * no_of_beats_tempo_cycle + loop_time_pause)))
                        player.PlayLoop(TTimeFormat.tfMilliSecond, startPos, TTimeFormat.tfMilliSecond, endPos, CUInt(samples2play), False)
                    End If
                ElseIf vscrollbar3_temp >= 250 And vscrollbar3_temp <= 270 Then 'a trial
                    endPos.ms = CUInt(startPos.ms + (CInt(tempo_cycle_ms * no_of_beats_tempo_cycle + loop_time_pause)))
                    player.PlayLoop(TTimeFormat.tfMilliSecond, startPos, TTimeFormat.tfMilliSecond, endPos, CUInt(samples2play), False)
                    If endPos.ms >= info.Length.ms Then
                        randomNum1 = RandomNumber(1, 4)
                        startPos.ms = CalculateStartpos(CalculateStartpos_index)
                        endPos.ms = CUInt(startPos.ms + (CInt(tempo_cycle_ms * no_of_beats_tempo_cycle + loop_time_pause)))
                        player.PlayLoop(TTimeFormat.tfMilliSecond, startPos, TTimeFormat.tfMilliSecond, endPos, CUInt(samples2play), False)
                    End If
                ElseIf vscrollbar3_temp > 270 And vscrollbar3_temp <= 300 Then 'a trial
                    endPos.ms = CUInt(startPos.ms + (CInt(tempo_cycle_ms * no_of_beats_tempo_cycle + loop_time_pause)))
                    player.PlayLoop(TTimeFormat.tfMilliSecond, startPos, TTimeFormat.tfMilliSecond, endPos, CUInt(samples2play), False)
                    If endPos.ms >= info.Length.ms Then
                        randomNum1 = RandomNumber(1, 4)
                        startPos.ms = CalculateStartpos(CalculateStartpos_index)
                        endPos.ms = CUInt(startPos.ms + (CInt(tempo_cycle_ms * no_of_beats_tempo_cycle + loop_time_pause)))
                        player.PlayLoop(TTimeFormat.tfMilliSecond, startPos, TTimeFormat.tfMilliSecond, endPos, CUInt(samples2play), False)
                    End If
                End If
            Else
                ' Same tempo ranges and retry logic as the percussion branch above.
                If vscrollbar3_temp >= 15 And vscrollbar3_temp < 100 Then
                    endPos.ms = CUInt(startPos.ms + (CInt(tempo_cycle_ms * no_of_beats_tempo_cycle + loop_time_pause)))
                    player.PlayLoop(TTimeFormat.tfMilliSecond, startPos, TTimeFormat.tfMilliSecond, endPos, CUInt(samples2play), False)
                    If endPos.ms >= info.Length.ms Then
                        randomNum1 = RandomNumber(1, 4)
                        startPos.ms = CalculateStartpos(CalculateStartpos_index)
                        endPos.ms = CUInt(startPos.ms + (CInt(tempo_cycle_ms * no_of_beats_tempo_cycle + loop_time_pause)))
                        player.PlayLoop(TTimeFormat.tfMilliSecond, startPos, TTimeFormat.tfMilliSecond, endPos, CUInt(samples2play), False)
                    End If
                ElseIf vscrollbar3_temp = 100 Then
                    endPos.ms = CUInt(startPos.ms + (CInt(tempo_cycle_ms * no_of_beats_tempo_cycle)))
                    player.PlayLoop(TTimeFormat.tfMilliSecond, startPos, TTimeFormat.tfMilliSecond, endPos, CUInt(samples2play), False)
                    If endPos.ms >= info.Length.ms Then
                        randomNum1 = RandomNumber(1, 4)
                        startPos.ms = CalculateStartpos(CalculateStartpos_index)
                        endPos.ms = CUInt(startPos.ms + (CInt(tempo_cycle_ms * no_of_beats_tempo_cycle)))
                        player.PlayLoop(TTimeFormat.tfMilliSecond, startPos, TTimeFormat.tfMilliSecond, endPos, CUInt(samples2play), False)
                    End If
                ElseIf vscrollbar3_temp > 100 And vscrollbar3_temp <= 250 Then
                    endPos.ms = CUInt(startPos.ms + (CInt(tempo_cycle_ms * no_of_beats_tempo_cycle + loop_time_pause)))
                    player.PlayLoop(TTimeFormat.tfMilliSecond, startPos, TTimeFormat.tfMilliSecond, endPos, CUInt(samples2play), False)
                    If endPos.ms >= info.Length.ms Then
                        randomNum1 = RandomNumber(1, 4)
                        startPos.ms = CalculateStartpos(CalculateStartpos_index)
                        endPos.ms = CUInt(startPos.ms + (CInt(tempo_cycle_ms * no_of_beats_tempo_cycle + loop_time_pause)))
                        player.PlayLoop(TTimeFormat.tfMilliSecond, startPos, TTimeFormat.tfMilliSecond, endPos, CUInt(samples2play), False)
                    End If
                ElseIf vscrollbar3_temp >= 250 And vscrollbar3_temp <= 270 Then 'a trial
                    endPos.ms = CUInt(startPos.ms + (CInt(tempo_cycle_ms * no_of_beats_tempo_cycle + loop_time_pause)))
                    player.PlayLoop(TTimeFormat.tfMilliSecond, startPos, TTimeFormat.tfMilliSecond, endPos, CUInt(samples2play), False)
                    If endPos.ms >= info.Length.ms Then
                        randomNum1 = RandomNumber(1, 4)
                        startPos.ms = CalculateStartpos(CalculateStartpos_index)
                        endPos.ms = CUInt(startPos.ms + (CInt(tempo_cycle_ms * no_of_beats_tempo_cycle + loop_time_pause)))
                        player.PlayLoop(TTimeFormat.tfMilliSecond, startPos, TTimeFormat.tfMilliSecond, endPos, CUInt(samples2play), False)
                    End If
                ElseIf vscrollbar3_temp > 270 And vscrollbar3_temp <= 300 Then 'a trial
                    endPos.ms = CUInt(startPos.ms + (CInt(tempo_cycle_ms * no_of_beats_tempo_cycle + loop_time_pause)))
                    player.PlayLoop(TTimeFormat.tfMilliSecond, startPos, TTimeFormat.tfMilliSecond, endPos, CUInt(samples2play), False)
                    If endPos.ms >= info.Length.ms Then
                        randomNum1 = RandomNumber(1, 4)
                        startPos.ms = CalculateStartpos(CalculateStartpos_index)
                        endPos.ms = CUInt(startPos.ms + (CInt(tempo_cycle_ms * no_of_beats_tempo_cycle + loop_time_pause)))
                        player.PlayLoop(TTimeFormat.tfMilliSecond, startPos, TTimeFormat.tfMilliSecond, endPos, CUInt(samples2play), False)
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Setting Checked to False inside its own CheckedChanged handler raises the event once more
    ''' when the box had just been ticked. The nested call finds no further change, but it still
    ''' runs the whole handler, including Button9_Click.
    ''' </summary>
    Private Sub CheckBox14_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnablePreset1.CheckedChanged
        EnablePreset1.Checked = False
        ' Preset 1's four options are disabled and cleared so none of them stays selected while
        ' the preset is off.
        RadioButton1.Enabled = False
        RadioButton2.Enabled = False
        RadioButton3.Enabled = False
        RadioButton26.Enabled = False
        RadioButton1.Checked = False
        RadioButton2.Checked = False
        RadioButton3.Checked = False
        RadioButton26.Checked = False

        If EnablePreset1.Checked = True Then
        Else
            EnablePreset1.Checked = False
            GroupBox18.Enabled = False
            GroupBox19.Enabled = False
            GroupBox26.Enabled = False
            Button2.Enabled = False
        End If

        ' When the user ticks the box, Button9_Click runs twice: once from the nested event call
        ' and once here.
        Button9_Click(sender, e)
    End Sub

    Private Sub CheckBox15_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnablePreset2.CheckedChanged
        ' Forces preset 2's box to stay unticked; the re-raised event finds Checked already False
        ' and makes no further change.
        EnablePreset2.Checked = False
    End Sub

    Private Sub CheckBox16_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnablePreset3.CheckedChanged
        ' Forces preset 3's box to stay unticked in the same way as preset 2.
        EnablePreset3.Checked = False
    End Sub

    ''' <summary>
    ''' CheckedChanged fires on both checking and unchecking, so these resets also run when
    ''' RadioButton7 is deselected.
    ''' </summary>
    Private Sub RadioButton7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton7.CheckedChanged
        TextBox8.Text = "240"
        ' The scrollbar position 200 is paired with a tempo value of 100 held in vscrollbar2_temp;
        ' the same pair is set by the RadioButton6 and RadioButton8 handlers.
        VScrollBar2.Value = 200
        vscrollbar2_temp = 100
        ' Selecting RadioButton5 before disabling RadioButton4 means RadioButton4 is not left as
        ' the active choice while it is greyed out.
        RadioButton5.Checked = True

        RadioButton4.Enabled = False
    End Sub

    Private Sub RadioButton6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton6.CheckedChanged
        TextBox8.Text = "120"
        VScrollBar2.Value = 200
        vscrollbar2_temp = 100
        ' Re-enables RadioButton4, which the RadioButton7 handler disables.
        RadioButton4.Enabled = True
    End Sub

    Private Sub RadioButton8_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton8.CheckedChanged
        RadioButton4.Enabled = True

        ' InStr returns a nonzero position when the suffix is found. For example, "Beat_30BPM"
        ' gives 30, while a name with neither suffix gives 60; a name with both suffixes gets 30
        ' because that test comes first.
        If InStr(ComboBox10.Text, "_30BPM") Then
            TextBox8.Text = "30"
        ElseIf InStr(ComboBox10.Text, "_15BPM") Then
            TextBox8.Text = "15"
        Else
            TextBox8.Text = "60"
        End If

        VScrollBar2.Value = 200
        vscrollbar2_temp = 100
    End Sub


End Class
