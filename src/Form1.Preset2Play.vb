' Plays a looping rhythm track for the second preset, using form controls and shared form fields.
' preset2_playMusic reads the instrument, pattern and tempo selections and calls
' SelectBeatAndTempo. It deletes the file named by the previous value of preset2_filename_mp3,
' builds a new loop file name under data_directory, and runs DeCryptFile on that name before
' opening it in the libZPlay player. It then sets the playback tempo from the slider value and
' gets a start position from CalculateStartpos. Finally it asks PlayLoop to repeat a window of
' tempo_cycle_ms times the beat count, with enough passes to fill the minutes typed in TextBox7.
Imports GalraRo.libZPlay
Imports System.IO
Imports System.Media
Imports System.Drawing.SystemIcons
Imports System.Resources
Partial Public Class Form1
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' vscrollbar2_temp is a tempo percentage where 100 is the recorded speed, and only values from
    ''' 15 to 300 reach a PlayLoop call. Nothing happens if ComboBox9 is empty, if player is
    ''' Nothing, or if a non-percussion instrument is paired with the Faster button.
    ''' </summary>
    Private Sub preset2_playMusic(ByVal vscrollbar2_temp As Integer)

        Dim fi As FileInfo
        Dim tempo As String
        Dim temp_localtempo As Double
        Dim len_ms_temp As Single


        Dim handle_position, handle_position_end, StartPos As TStreamTime
        ' TStreamTime is a structure, so assigning Nothing resets its fields to zero; only the ms
        ' field is set and read below.
        handle_position = Nothing
        StartPos = Nothing
        handle_position_end = Nothing

        Dim info As New TStreamInfo

        ' These defaults apply when no tempo radio button is checked: the label stays Slow and the
        ' pass count stays zero until TextBox7 is read.
        tempo = "Slow"
        temp_localtempo = 0.0
        len_ms_temp = 0.0
        ' offset is added to every loop end except in the 100 percent branch; because it stays 0,
        ' every branch computes the same end.
        Dim offset As Integer = 0
        Dim beat_number As Integer
        beat_number = 4

        If ComboBox9.Text = "" Then
            Exit Sub
        End If


        ' Med, Fast and Faster get a 20-beat window and Slow gets 12. The percussion branch below
        ' raises Slow to 20 as well, so only non-percussion Slow loops keep 12 beats.
        If RadioButton6.Checked Or RadioButton27.Checked Or RadioButton7.Checked Then beat_number = 20 Else beat_number = 12

        If player Is Nothing Then Exit Sub


        ' The label chosen here only goes to SelectBeatAndTempo; the file name below repeats the
        ' same radio-button test instead of reading tempo.
        If RadioButton6.Checked = True Then
            tempo = "Med"

        ElseIf RadioButton8.Checked = True Then
            tempo = "Slow"

        ElseIf RadioButton7.Checked = True Then
            tempo = "Fast"

        ElseIf RadioButton27.Checked = True Then
            tempo = "Faster"
        End If

        ' Runs before the file name is built and before tempo_cycle_ms is read for the loop
        ' length.
        SelectBeatAndTempo(ComboBox10.Text, tempo)

        ' The player is closed first, so the file about to be deleted is no longer its open
        ' stream.
        player.Close()

        ' preset2_filename_mp3 is form state, so this removes the file named by its previous value
        ' before the name is rebuilt; if no such file exists, the delete is skipped.
        If System.IO.File.Exists(preset2_filename_mp3) Then
            fi = New FileInfo(preset2_filename_mp3)
            fi.Delete()
        End If



        ' Substring match on the instrument name. These four instruments leave ComboBox11 out of
        ' the name and use 20 beats for each tempo button. The name is data_directory, "-Loops-",
        ' instrument, pattern, tempo label and preset2_recorded_scale, joined by dashes, with a
        ' trailing dash before ".mp3".
        If InStr(ComboBox9.Text, "Tabla") <> 0 Or InStr(ComboBox9.Text, "Khanjira") <> 0 Or InStr(ComboBox9.Text, "Mridangam") <> 0 Or InStr(ComboBox9.Text, "Ghatam") <> 0 Then

            If RadioButton6.Checked = True Then
                preset2_filename_mp3 = data_directory + "-Loops-" + ComboBox9.Text + "-" + ComboBox10.Text + "-" + "Med" + "-" + preset2_recorded_scale + "-" + ".mp3"
                beat_number = 20

            ElseIf RadioButton8.Checked = True Then

                preset2_filename_mp3 = data_directory + "-Loops-" + ComboBox9.Text + "-" + ComboBox10.Text + "-" + "Slow" + "-" + preset2_recorded_scale + "-" + ".mp3"
                beat_number = 20

            ElseIf RadioButton7.Checked = True Then

                preset2_filename_mp3 = data_directory + "-Loops-" + ComboBox9.Text + "-" + ComboBox10.Text + "-" + "Fast" + "-" + preset2_recorded_scale + "-" + ".mp3"
                beat_number = 20

            ElseIf RadioButton27.Checked = True Then

                preset2_filename_mp3 = data_directory + "-Loops-" + ComboBox9.Text + "-" + ComboBox10.Text + "-" + "Faster" + "-" + preset2_recorded_scale + "-" + ".mp3"
                beat_number = 20

            End If

        Else
            ' Other instruments put ComboBox11 between the pattern and the tempo label, and Slow
            ' keeps the 12-beat window set above.
            If RadioButton6.Checked = True Then

                preset2_filename_mp3 = data_directory + "-Loops-" + ComboBox9.Text + "-" + ComboBox10.Text + "-" + ComboBox11.Text + "-" + "Med" + "-" + preset2_recorded_scale + "-" + ".mp3"

            ElseIf RadioButton8.Checked = True Then

                preset2_filename_mp3 = data_directory + "-Loops-" + ComboBox9.Text + "-" + ComboBox10.Text + "-" + ComboBox11.Text + "-" + "Slow" + "-" + preset2_recorded_scale + "-" + ".mp3"

            ElseIf RadioButton7.Checked = True Then

                preset2_filename_mp3 = data_directory + "-Loops-" + ComboBox9.Text + "-" + ComboBox10.Text + "-" + ComboBox11.Text + "-" + "Fast" + "-" + preset2_recorded_scale + "-" + ".mp3"

            Else
                ' Other instruments have no Faster recording, so there is nothing to play.
                Exit Sub
            End If
        End If


        ' Real-time length of one loop: the file window tempo_cycle_ms * beat_number is scaled by
        ' 100 / tempo. With a 150 ms cycle and 20 beats, a tempo of 100 gives 3000 ms and a tempo
        ' of 200 gives 1500 ms.
        len_ms_temp = tempo_cycle_ms * beat_number * 100 / vscrollbar2_temp

        ' This gives the number of loop passes: TextBox7 divided by the loop length in minutes.
        ' 3000 ms is 0.05 min, so "5" gives 100 passes. Empty or non-numeric text leaves 0.
        If IsNumeric(TextBox7.Text) Then temp_localtempo = TextBox7.Text / (len_ms_temp / 1000.0F / 60.0F)

        ' At least one pass is always requested, even when TextBox7 is empty, zero or shorter than
        ' one loop.
        If temp_localtempo < 1 Then temp_localtempo = 1

        ' DeCryptFile has to run on the new name before OpenFile reads the same path.
        DeCryptFile(preset2_filename_mp3)

        ' If the file fails to open, the player's error text is shown and nothing plays.
        If (player.OpenFile(preset2_filename_mp3, TStreamFormat.sfAutodetect) = False) Then
            MessageBox.Show(player.GetError(), String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' SetTempo gets the same percentage that was used for len_ms_temp, so the pass count
        ' matches the sped-up or slowed-down loop.
        player.SetTempo(vscrollbar2_temp)
        showinfo()
        ' info.Length.ms is the length of the file; it is used below to test whether the loop
        ' window runs past the end.
        player.GetStreamInfo(info)

        player.GetPosition(handle_position)
        ' randomNum1 is a form field that is set here before CalculateStartpos is called.
        ' StartPos.ms takes whatever CalculateStartpos returns for CalculateStartpos_index.
        randomNum1 = RandomNumber(1, 6)

        StartPos.ms = CalculateStartpos(CalculateStartpos_index)

        ' The percussion and classical blocks run identical loop code; they differ only in the
        ' file name and beat count chosen earlier. The window is measured in file time, not scaled
        ' by tempo: at tempo 200, a 150 ms cycle with 20 beats still spans 3000 ms of the file and
        ' plays in 1500 ms.
        If InStr(ComboBox9.Text, "Tabla") <> 0 Or InStr(ComboBox9.Text, "Khanjira") <> 0 Or InStr(ComboBox9.Text, "Mridangam") <> 0 Or InStr(ComboBox9.Text, "Ghatam") <> 0 Then

            '*********************tabla Loop********************
            If vscrollbar2_temp >= 15 And vscrollbar2_temp < 100 Then


                ' End of the loop window in file milliseconds. For example, a start of 6000 with a
                ' 150 ms cycle and 20 beats gives 9000.
                handle_position_end.ms = StartPos.ms + tempo_cycle_ms * beat_number + offset
                player.PlayLoop(TTimeFormat.tfMillisecond, StartPos, TTimeFormat.tfMillisecond, handle_position_end, temp_localtempo, False)
                ' If the window reaches or passes the end of the file, randomNum1 is redrawn from
                ' a smaller range, the start and end are recomputed, and PlayLoop is called again
                ' with the new window. The check runs once, so the second window is not tested
                ' against the length.
                If handle_position_end.ms >= info.Length.ms Then
                    randomNum1 = RandomNumber(1, 4)
                    StartPos.ms = CalculateStartpos(CalculateStartpos_index)
                    handle_position_end.ms = StartPos.ms + tempo_cycle_ms * beat_number + offset
                    player.PlayLoop(TTimeFormat.tfMillisecond, StartPos, TTimeFormat.tfMillisecond, handle_position_end, temp_localtempo, False)
                End If
            ElseIf vscrollbar2_temp = 100 Then

                ' The 100 percent branch leaves out offset, and with offset at 0 it gets the same
                ' end as the other branches.
                handle_position_end.ms = StartPos.ms + tempo_cycle_ms * beat_number


                player.PlayLoop(TTimeFormat.tfMillisecond, StartPos, TTimeFormat.tfMillisecond, handle_position_end, temp_localtempo, False)
                If handle_position_end.ms >= info.Length.ms Then
                    randomNum1 = RandomNumber(1, 4)
                    StartPos.ms = CalculateStartpos(CalculateStartpos_index)
                    handle_position_end.ms = StartPos.ms + tempo_cycle_ms * beat_number
                    player.PlayLoop(TTimeFormat.tfMillisecond, StartPos, TTimeFormat.tfMillisecond, handle_position_end, temp_localtempo, False)
                End If

            ElseIf vscrollbar2_temp > 100 And vscrollbar2_temp <= 250 Then


                ' The range 101 to 250 uses the same window and the same retry as the branches
                ' above.
                handle_position_end.ms = StartPos.ms + tempo_cycle_ms * beat_number + offset

                player.PlayLoop(TTimeFormat.tfMillisecond, StartPos, TTimeFormat.tfMillisecond, handle_position_end, temp_localtempo, False)
                If handle_position_end.ms >= info.Length.ms Then
                    randomNum1 = RandomNumber(1, 4)
                    StartPos.ms = CalculateStartpos(CalculateStartpos_index)
                    handle_position_end.ms = StartPos.ms + tempo_cycle_ms * beat_number + offset
                    player.PlayLoop(TTimeFormat.tfMillisecond, StartPos, TTimeFormat.tfMillisecond, handle_position_end, temp_localtempo, False)
                End If

            ElseIf vscrollbar2_temp >= 250 And vscrollbar2_temp <= 270 Then

                ' A value of 250 is caught by the previous branch first, so this branch covers 251
                ' to 270.
                handle_position_end.ms = StartPos.ms + tempo_cycle_ms * beat_number + offset
                player.PlayLoop(TTimeFormat.tfMillisecond, StartPos, TTimeFormat.tfMillisecond, handle_position_end, temp_localtempo, False)
                If handle_position_end.ms >= info.Length.ms Then
                    randomNum1 = RandomNumber(1, 4)
                    StartPos.ms = CalculateStartpos(CalculateStartpos_index)
                    handle_position_end.ms = StartPos.ms + tempo_cycle_ms * beat_number + offset
                    player.PlayLoop(TTimeFormat.tfMillisecond, StartPos, TTimeFormat.tfMillisecond, handle_position_end, temp_localtempo, False)
                End If

            ElseIf vscrollbar2_temp > 270 And vscrollbar2_temp <= 300 Then

                ' Values above 300 fall through every branch, which leaves the file open but
                ' starts no loop.
                handle_position_end.ms = StartPos.ms + tempo_cycle_ms * beat_number + offset
                player.PlayLoop(TTimeFormat.tfMillisecond, StartPos, TTimeFormat.tfMillisecond, handle_position_end, temp_localtempo, False)
                If handle_position_end.ms >= info.Length.ms Then
                    randomNum1 = RandomNumber(1, 4)
                    StartPos.ms = CalculateStartpos(CalculateStartpos_index)
                    handle_position_end.ms = StartPos.ms + tempo_cycle_ms * beat_number + offset
                    player.PlayLoop(TTimeFormat.tfMillisecond, StartPos, TTimeFormat.tfMillisecond, handle_position_end, temp_localtempo, False)
                End If

            End If

        Else

            '***************************************************classical***************************************************

            If vscrollbar2_temp >= 15 And vscrollbar2_temp < 100 Then


                ' Same window and retry as the percussion block. For a non-percussion Slow loop
                ' the window is 12 beats, so a 150 ms cycle covers 1800 ms of the file.
                handle_position_end.ms = StartPos.ms + tempo_cycle_ms * beat_number + offset

                player.PlayLoop(TTimeFormat.tfMillisecond, StartPos, TTimeFormat.tfMillisecond, handle_position_end, temp_localtempo, False)
                If handle_position_end.ms >= info.Length.ms Then
                    randomNum1 = RandomNumber(1, 4)
                    StartPos.ms = CalculateStartpos(CalculateStartpos_index)
                    handle_position_end.ms = StartPos.ms + tempo_cycle_ms * beat_number + offset
                    player.PlayLoop(TTimeFormat.tfMillisecond, StartPos, TTimeFormat.tfMillisecond, handle_position_end, temp_localtempo, False)
                End If
            ElseIf vscrollbar2_temp = 100 Then

                ' As in the percussion block, the exact 100 percent case omits offset.
                handle_position_end.ms = StartPos.ms + tempo_cycle_ms * beat_number


                player.PlayLoop(TTimeFormat.tfMillisecond, StartPos, TTimeFormat.tfMillisecond, handle_position_end, temp_localtempo, False)
                If handle_position_end.ms >= info.Length.ms Then
                    randomNum1 = RandomNumber(1, 4)
                    StartPos.ms = CalculateStartpos(CalculateStartpos_index)
                    handle_position_end.ms = StartPos.ms + tempo_cycle_ms * beat_number
                    player.PlayLoop(TTimeFormat.tfMillisecond, StartPos, TTimeFormat.tfMillisecond, handle_position_end, temp_localtempo, False)
                End If

            ElseIf vscrollbar2_temp > 100 And vscrollbar2_temp <= 250 Then


                handle_position_end.ms = StartPos.ms + tempo_cycle_ms * beat_number + offset

                player.PlayLoop(TTimeFormat.tfMillisecond, StartPos, TTimeFormat.tfMillisecond, handle_position_end, temp_localtempo, False)
                If handle_position_end.ms >= info.Length.ms Then
                    randomNum1 = RandomNumber(1, 4)
                    StartPos.ms = CalculateStartpos(CalculateStartpos_index)
                    handle_position_end.ms = StartPos.ms + tempo_cycle_ms * beat_number + offset
                    player.PlayLoop(TTimeFormat.tfMillisecond, StartPos, TTimeFormat.tfMillisecond, handle_position_end, temp_localtempo, False)
                End If

            ElseIf vscrollbar2_temp >= 250 And vscrollbar2_temp <= 270 Then

                ' Again reached only from 251 upward, because the previous branch already takes
                ' 250.
                handle_position_end.ms = StartPos.ms + tempo_cycle_ms * beat_number + offset

                player.PlayLoop(TTimeFormat.tfMillisecond, StartPos, TTimeFormat.tfMillisecond, handle_position_end, temp_localtempo, False)
                If handle_position_end.ms >= info.Length.ms Then
                    randomNum1 = RandomNumber(1, 4)
                    StartPos.ms = CalculateStartpos(CalculateStartpos_index)
                    handle_position_end.ms = StartPos.ms + tempo_cycle_ms * beat_number + offset
                    player.PlayLoop(TTimeFormat.tfMillisecond, StartPos, TTimeFormat.tfMillisecond, handle_position_end, temp_localtempo, False)
                End If
            ElseIf vscrollbar2_temp > 270 And vscrollbar2_temp <= 300 Then


                handle_position_end.ms = StartPos.ms + tempo_cycle_ms * beat_number + offset

                player.PlayLoop(TTimeFormat.tfMillisecond, StartPos, TTimeFormat.tfMillisecond, handle_position_end, temp_localtempo, False)
                ' The retry uses the same one-time length check as every other branch before the
                ' sub ends.
                If handle_position_end.ms >= info.Length.ms Then
                    randomNum1 = RandomNumber(1, 4)
                    StartPos.ms = CalculateStartpos(CalculateStartpos_index)
                    handle_position_end.ms = StartPos.ms + tempo_cycle_ms * beat_number + offset
                    player.PlayLoop(TTimeFormat.tfMillisecond, StartPos, TTimeFormat.tfMillisecond, handle_position_end, temp_localtempo, False)
                End If

            End If

        End If
    End Sub

End Class
