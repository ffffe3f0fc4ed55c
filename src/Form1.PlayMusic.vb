Imports GalraRo.libZPlay
Imports GalraRo.clsAudio
Imports System.IO
Imports GalraRo.clsAudioTransform
Imports GalraRo.clsAudio.TAudio
Imports GalraRo.clsFFT
Imports GalraRo.clsTuning
Imports GalraRo.clsMUV.clsfmod

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Variables"
#End Region

    ''' <summary>
    ''' Picks the loop file for the chosen instrument, rhythm cycle, raga and tempo, shows the tempo
    ''' in BPM, then loops a stretch of cycles. The vscrollbar13_temp parameter shadows the field of
    ''' the same name, so every use below reads the argument.
    ''' </summary>
    Private Sub playMusic(ByVal vscrollbar13_temp As Integer)
        Dim tempo_value As Single
        Dim tempo1 As Single
        Dim playpos As TStreamTime = Nothing
        Dim length1 As TStreamTime = Nothing
        Dim pos As TStreamTime = Nothing
        Dim Tempo_measured As String
        Dim start_pos As TStreamTime = Nothing
        Dim end_pos As TStreamTime = Nothing
        Dim infor As TStreamInfo = Nothing
        Dim end_position As TStreamTime = Nothing
        Dim end_position1 As TStreamTime = Nothing
        Dim start_position As TStreamTime = Nothing
        tempo_value = 0.0
        tempo1 = 0.0
        ' Milliseconds added past the cycle window. The percussion branch at exactly 100 leaves it
        ' out.
        Dim offset As Integer = 100
        Tempo_measured = "Slow"
        Dim fileinfo As System.IO.FileInfo
        Dim fullcomposition_pos_list() As String
        'Cycle-NumberWise reading of the Backgound "Full-Composition" data file, varies with Tempo selected
        If (MedButton9.Checked = True Or FastButton7.Checked = True Or FasterButton6.Checked = True) Then
            ' Number of cycles in each loop window. The percussion branch below resets it to 20
            ' for every tempo, so 12 only reaches melody files.
            number_of_variations = 20
        ElseIf (SlowButton8.Checked = True) Then
            number_of_variations = 12 ' Because Slow runs over 1.5 - 2 Cycles
        Else
            number_of_variations = 20
        End If

        ' Stays disabled unless the state is "Compositions", and also stays disabled if opening
        ' the file fails.
        GroupBox2.Enabled = False
        ' If no player exists, the "Slow" default set above is passed on whatever button is
        ' checked.
        If Not (player Is Nothing) Then
            If MedButton9.Checked = True Then
                Tempo_measured = "Med"
            ElseIf SlowButton8.Checked = True Then
                Tempo_measured = "Slow"
            ElseIf FastButton7.Checked = True Then
                Tempo_measured = "Fast"
            ElseIf FasterButton6.Checked = True Then
                Tempo_measured = "Faster"
            End If
        End If
        ' The BPM formula below reads tempo_cycle_ms and beat_per_cycle, so this call has to come
        ' first.
        SelectBeatAndTempo(TaalSelectBox.Text, Tempo_measured)

        ' The cycle length is scaled by 100/slider, converted to seconds and split per beat. 16000
        ' ms, 16 beats, slider 100 gives 1 s per beat, 60 BPM. Slider 200 gives 120 BPM.
        tempo_value = 60 / ((100 * tempo_cycle_ms) / vscrollbar13_temp / 1000 / beat_per_cycle)
        ' In Slow, cycles named _30BPM show half and _15BPM a quarter of the computed value, so 60
        ' displays as 30 or 15. The Single is converted to text and may show decimals.
        If (InStr(TaalSelectBox.Text, "_30BPM") <> 0 And SlowButton8.Checked = True) Then
            Tempo.Text = tempo_value / 2
        ElseIf (InStr(TaalSelectBox.Text, "_15BPM") <> 0 And SlowButton8.Checked = True) Then
            Tempo.Text = tempo_value / 4
        Else

            Tempo.Text = tempo_value
        End If

        ' Closed before the delete below so the file is not held open.
        player.Close()
        Buttonplay.Enabled = False
        ' filename still holds the previous call's path here, so this removes the last played file
        ' before a new name is built.
        If (System.IO.File.Exists(filename) = True) Then
            fileinfo = New System.IO.FileInfo(filename)
            fileinfo.Delete() ' deleting old created file
        End If
        ' Percussion file names carry no raga. If no tempo button is checked, filename keeps its
        ' old, just-deleted value.
        If (InStr(VocalInstrumentSelectBox.Text, ("Tabla")) <> 0 Or InStr(VocalInstrumentSelectBox.Text, ("Khanjira")) <> 0 Or InStr(VocalInstrumentSelectBox.Text, "Mridangam") <> 0 Or InStr(VocalInstrumentSelectBox.Text, "Ghatam") <> 0 Or InStr(VocalInstrumentSelectBox.Text, ("Percussion")) <> 0) Then 'for percussions the tempo is not changing A-140 - D-280 mridangam
            If (MedButton9.Checked = True) Then
                filename = data_directory + "-" + Loop_Composition_State + "-" + VocalInstrumentSelectBox.Text + "-" + TaalSelectBox.Text + "-Med-" + recorded_scale + "-.mp3"
                number_of_variations = 20
            ElseIf (SlowButton8.Checked = True) Then
                filename = data_directory + "-" + Loop_Composition_State + "-" + VocalInstrumentSelectBox.Text + "-" + TaalSelectBox.Text + "-Slow-" + recorded_scale + "-.mp3"
                number_of_variations = 20
            ElseIf (FastButton7.Checked = True) Then
                filename = data_directory + "-" + Loop_Composition_State + "-" + VocalInstrumentSelectBox.Text + "-" + TaalSelectBox.Text + "-Fast-" + recorded_scale + "-.mp3"
                number_of_variations = 20
            ElseIf (FasterButton6.Checked = True) Then
                filename = data_directory + "-" + Loop_Composition_State + "-" + VocalInstrumentSelectBox.Text + "-" + TaalSelectBox.Text + "-Faster-" + recorded_scale + "-.mp3"
                number_of_variations = 20
            End If
        Else
            ' Melody names are only built for Med, Slow and Fast. If Faster was checked, it is
            ' cleared here, none of the branches below match, and there is nothing to play.
            FasterButton6.Enabled = False
            FasterButton6.Checked = False
            If (MedButton9.Checked = True) Then
                ' data_directory is joined with "-" rather than a path separator, giving
                ' dir-state-instrument-cycle-raga-Med-scale-.mp3.
                filename = data_directory + "-" + Loop_Composition_State + "-" + VocalInstrumentSelectBox.Text + "-" + TaalSelectBox.Text + "-" + RaagSelectBox.Text + "-Med-" + recorded_scale + "-.mp3"
            ElseIf (SlowButton8.Checked = True) Then
                filename = data_directory + "-" + Loop_Composition_State + "-" + VocalInstrumentSelectBox.Text + "-" + TaalSelectBox.Text + "-" + RaagSelectBox.Text + "-Slow-" + recorded_scale + "-.mp3"
            ElseIf (FastButton7.Checked = True) Then
                filename = data_directory + "-" + Loop_Composition_State + "-" + VocalInstrumentSelectBox.Text + "-" + TaalSelectBox.Text + "-" + RaagSelectBox.Text + "-Fast-" + recorded_scale + "-.mp3"
            Else
                Exit Sub
            End If
        End If

        ' OpenFile reads this same path next, so this must run first.
        DeCryptFile(filename)
        If (Loop_Composition_State = "Compositions") Then
            GroupBox2.Enabled = True
        End If

        ' Returning here leaves Buttonplay disabled, since it was turned off above.
        If (Not player.OpenFile(filename, TStreamFormat.sfAutodetect)) Then
            MessageBox.Show(player.GetError(), String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Exit Sub
        End If

        showinfo()
        player.GetPosition(playpos)
        player.GetStreamInfo(infor)
        ' The first start uses the range 1 to 6. The retries below use 1 to 4.
        randomNum1 = RandomNumber(1, 6)  'Random Start Pos Selection
        start_pos.ms = CalculateStartpos(CalculateStartpos_index)
        If (InStr(VocalInstrumentSelectBox.Text, ("Tabla")) <> 0 Or InStr(VocalInstrumentSelectBox.Text, ("Khanjira")) <> 0 Or InStr(VocalInstrumentSelectBox.Text, "Mridangam") <> 0 Or InStr(VocalInstrumentSelectBox.Text, "Ghatam") <> 0 Or InStr(VocalInstrumentSelectBox.Text, ("Percussion")) <> 0) Then
            ' Percussion covers slider 30 to 300. A value of 250 falls into the earlier branch, so
            ' the 250 to 270 branch only sees 251 to 270. Outside 30 to 300 the file opens but
            ' nothing is played.
            If (vscrollbar13_temp >= 30 And vscrollbar13_temp < 100) Then
                ' tempo_cycle_ms is not scaled by the slider here. With 16000 ms and 20 cycles the
                ' window is start + 320100 ms.
                end_pos.ms = start_pos.ms + (tempo_cycle_ms * number_of_variations) + offset 'Cycle change in Composition  
                ' If the window runs past the end of the file, this loop is replaced by a second
                ' one starting at startpos_offset.
                player.PlayLoop(TTimeFormat.tfMillisecond, start_pos, TTimeFormat.tfMillisecond, end_pos, loop1, False)
                If ((end_pos.ms >= infor.Length.ms)) Then
                    start_pos.ms = startpos_offset
                    end_pos.ms = start_pos.ms + (tempo_cycle_ms * number_of_variations) + offset 'Cycle change in Composition  
                    player.PlayLoop(TTimeFormat.tfMillisecond, start_pos, TTimeFormat.tfMillisecond, end_pos, loop1, False)
                End If
            ElseIf (vscrollbar13_temp = 100) Then
                ' Exactly 100% loops whole cycles with no extra offset.
                end_pos.ms = start_pos.ms + (tempo_cycle_ms * number_of_variations) 'Cycle change in Composition  
                player.PlayLoop(TTimeFormat.tfMillisecond, start_pos, TTimeFormat.tfMillisecond, end_pos, loop1, False)
                If ((end_pos.ms >= infor.Length.ms)) Then
                    start_pos.ms = startpos_offset
                    end_pos.ms = start_pos.ms + (tempo_cycle_ms * number_of_variations) 'Cycle change in Composition  
                    player.PlayLoop(TTimeFormat.tfMillisecond, start_pos, TTimeFormat.tfMillisecond, end_pos, loop1, False)
                End If
            ElseIf (vscrollbar13_temp > 100 And vscrollbar13_temp <= 250) Then
                end_pos.ms = start_pos.ms + (tempo_cycle_ms * number_of_variations) + offset 'Cycle change in Composition  
                player.PlayLoop(TTimeFormat.tfMillisecond, start_pos, TTimeFormat.tfMillisecond, end_pos, loop1, False)
                If ((end_pos.ms >= infor.Length.ms)) Then
                    start_pos.ms = startpos_offset
                    end_pos.ms = start_pos.ms + (tempo_cycle_ms * number_of_variations) + offset 'Cycle change in Composition  
                    player.PlayLoop(TTimeFormat.tfMillisecond, start_pos, TTimeFormat.tfMillisecond, end_pos, loop1, False)
                End If
            ElseIf (vscrollbar13_temp >= 250 And vscrollbar13_temp <= 270) Then
                end_pos.ms = start_pos.ms + (tempo_cycle_ms * number_of_variations) + offset 'Cycle change in Composition  
                player.PlayLoop(TTimeFormat.tfMillisecond, start_pos, TTimeFormat.tfMillisecond, end_pos, loop1, False)
                If ((end_pos.ms >= infor.Length.ms)) Then
                    start_pos.ms = startpos_offset
                    end_pos.ms = start_pos.ms + (tempo_cycle_ms * number_of_variations) + offset 'Cycle change in Composition  
                    player.PlayLoop(TTimeFormat.tfMillisecond, start_pos, TTimeFormat.tfMillisecond, end_pos, loop1, False)
                End If
            ElseIf (vscrollbar13_temp > 270 And vscrollbar13_temp <= 300) Then
                end_pos.ms = start_pos.ms + (tempo_cycle_ms * number_of_variations) + offset 'Cycle change in Composition  
                player.PlayLoop(TTimeFormat.tfMillisecond, start_pos, TTimeFormat.tfMillisecond, end_pos, loop1, False)
                If ((end_pos.ms >= infor.Length.ms)) Then
                    start_pos.ms = startpos_offset
                    end_pos.ms = start_pos.ms + (tempo_cycle_ms * number_of_variations) + offset 'Cycle change in Composition  
                    player.PlayLoop(TTimeFormat.tfMillisecond, start_pos, TTimeFormat.tfMillisecond, end_pos, loop1, False)
                End If
            End If
        Else
            If (vscrollbar13_temp >= 60 And vscrollbar13_temp < 100) Then
                ' The window choice follows Button15.Text, while GroupBox2 above follows
                ' Loop_Composition_State.
                If (Button15.Text = "Compositions") Then
                    end_pos.ms = start_pos.ms + (tempo_cycle_ms * number_of_variations) + offset
                    'Cycle change in Composition
                Else
                    ' With the end at the file length, the check below is always true. One of the
                    ' replacement loops therefore always runs for background files.
                    end_pos.ms = infor.Length.ms ' added in order to hear the whole background loop
                End If
                player.PlayLoop(TTimeFormat.tfMillisecond, start_pos, TTimeFormat.tfMillisecond, end_pos, loop1, False)
                ' And binds tighter than Or, so this reads as past-the-end with Fast, or
                ' past-the-end with Faster.
                If ((end_pos.ms >= infor.Length.ms) And FastButton7.Checked = True Or (end_pos.ms >= infor.Length.ms) And FasterButton6.Checked = True) Then
                    start_pos.ms = startpos_offset '* because of repetition (this is beginnning of composition file & first two bar of the composerpos..
                    ' In this range the restart always uses the cycle window, even for background
                    ' files. The other ranges check Button15.Text here.
                    end_pos.ms = start_pos.ms + (tempo_cycle_ms * number_of_variations) + offset 'Cycle change in Composition (originally without tempo_cycle_ms * number_of_variations)
                    player.PlayLoop(TTimeFormat.tfMillisecond, start_pos, TTimeFormat.tfMillisecond, end_pos, loop1, False)
                Else

                    If ((end_pos.ms >= infor.Length.ms)) Then
                        ' A new random start is picked from the narrower range and the loop is
                        ' restarted from there.
                        randomNum1 = RandomNumber(1, 4) ' now repeated in every 4 iterations for a 22 Tala file
                        start_pos.ms = CalculateStartpos(CalculateStartpos_index)
                        end_pos.ms = start_pos.ms + (tempo_cycle_ms * number_of_variations) + offset
                        'Cycle change in Composition (originally without tempo_cycle_ms * number_of_variations)
                        player.PlayLoop(TTimeFormat.tfMillisecond, start_pos, TTimeFormat.tfMillisecond, end_pos, loop1, False)
                    End If
                End If
            ElseIf (vscrollbar13_temp = 100) Then
                If (Button15.Text = "Compositions") Then
                    end_pos.ms = start_pos.ms + (tempo_cycle_ms * number_of_variations) + offset
                    'Cycle change in Composition
                Else
                    end_pos.ms = infor.Length.ms ' added in order to hear the whole background loop
                End If
                player.PlayLoop(TTimeFormat.tfMillisecond, start_pos, TTimeFormat.tfMillisecond, end_pos, loop1, False)
                If ((end_pos.ms >= infor.Length.ms) And FastButton7.Checked = True Or (end_pos.ms >= infor.Length.ms) And FasterButton6.Checked = True) Then
                    start_pos.ms = startpos_offset '* because of repetition (this is beginnning of composition file & first two bar of the composerpos..
                    If (Button15.Text = "Compositions") Then
                        end_pos.ms = start_pos.ms + (tempo_cycle_ms * number_of_variations) + offset
                        'Cycle change in Composition
                    Else
                        end_pos.ms = infor.Length.ms ' added in order to hear the whole background loop
                    End If
                    player.PlayLoop(TTimeFormat.tfMillisecond, start_pos, TTimeFormat.tfMillisecond, end_pos, loop1, False)
                Else

                    If ((end_pos.ms >= infor.Length.ms)) Then
                        randomNum1 = RandomNumber(1, 4) ' now repeated in every 4 iterations for a 22 Tala file
                        start_pos.ms = CalculateStartpos(CalculateStartpos_index)
                        If (Button15.Text = "Compositions") Then
                            end_pos.ms = start_pos.ms + (tempo_cycle_ms * number_of_variations) + offset
                            'Cycle change in Composition
                        Else
                            end_pos.ms = infor.Length.ms ' added in order to hear the whole background loop
                        End If
                        player.PlayLoop(TTimeFormat.tfMillisecond, start_pos, TTimeFormat.tfMillisecond, end_pos, loop1, False)
                    End If
                End If
            ElseIf (vscrollbar13_temp > 100 And vscrollbar13_temp <= 250) Then
                If (Button15.Text = "Compositions") Then
                    end_pos.ms = start_pos.ms + (tempo_cycle_ms * number_of_variations) + offset
                    'Cycle change in Composition
                Else
                    end_pos.ms = infor.Length.ms ' added in order to hear the whole background loop
                End If
                player.PlayLoop(TTimeFormat.tfMillisecond, start_pos, TTimeFormat.tfMillisecond, end_pos, loop1, False)
                If ((end_pos.ms >= infor.Length.ms) And FastButton7.Checked = True Or (end_pos.ms >= infor.Length.ms) And FasterButton6.Checked = True) Then
                    start_pos.ms = startpos_offset '* because of repetition (this is beginnning of composition file & first two bar of the composerpos..
                    If (Button15.Text = "Compositions") Then
                        end_pos.ms = start_pos.ms + (tempo_cycle_ms * number_of_variations) + offset
                        'Cycle change in Composition
                    Else
                        end_pos.ms = infor.Length.ms ' added in order to hear the whole background loop
                    End If
                    player.PlayLoop(TTimeFormat.tfMillisecond, start_pos, TTimeFormat.tfMillisecond, end_pos, loop1, False)
                Else

                    If ((end_pos.ms >= infor.Length.ms)) Then
                        randomNum1 = RandomNumber(1, 4) ' now repeated in every 4 iterations for a 22 Tala file
                        start_pos.ms = CalculateStartpos(CalculateStartpos_index)
                        If (Button15.Text = "Compositions") Then
                            end_pos.ms = start_pos.ms + (tempo_cycle_ms * number_of_variations) + offset
                            'Cycle change in Composition
                        Else
                            end_pos.ms = infor.Length.ms ' added in order to hear the whole background loop
                        End If
                        player.PlayLoop(TTimeFormat.tfMillisecond, start_pos, TTimeFormat.tfMillisecond, end_pos, loop1, False)
                    End If
                End If
            ElseIf (vscrollbar13_temp >= 250 And vscrollbar13_temp <= 270) Then
                If (Button15.Text = "Compositions") Then
                    end_pos.ms = start_pos.ms + (tempo_cycle_ms * number_of_variations) + offset
                    'Cycle change in Composition
                Else
                    end_pos.ms = infor.Length.ms ' added in order to hear the whole background loop
                End If

                player.PlayLoop(TTimeFormat.tfMillisecond, start_pos, TTimeFormat.tfMillisecond, end_pos, loop1, False)
                If ((end_pos.ms >= infor.Length.ms) And FastButton7.Checked = True Or (end_pos.ms >= infor.Length.ms) And FasterButton6.Checked = True) Then
                    start_pos.ms = startpos_offset '* because of repetition (this is beginnning of composition file & first two bar of the composerpos..
                    If (Button15.Text = "Compositions") Then
                        end_pos.ms = start_pos.ms + (tempo_cycle_ms * number_of_variations) + offset
                        'Cycle change in Composition
                    Else
                        end_pos.ms = infor.Length.ms ' added in order to hear the whole background loop
                    End If
                    player.PlayLoop(TTimeFormat.tfMillisecond, start_pos, TTimeFormat.tfMillisecond, end_pos, loop1, False)
                Else

                    If ((end_pos.ms >= infor.Length.ms)) Then
                        randomNum1 = RandomNumber(1, 4) ' now repeated in every 4 iterations for a 22 Tala file
                        start_pos.ms = CalculateStartpos(CalculateStartpos_index)
                        If (Button15.Text = "Compositions") Then
                            end_pos.ms = start_pos.ms + (tempo_cycle_ms * number_of_variations) + offset
                            'Cycle change in Composition
                        Else
                            end_pos.ms = infor.Length.ms ' added in order to hear the whole background loop
                        End If
                        player.PlayLoop(TTimeFormat.tfMillisecond, start_pos, TTimeFormat.tfMillisecond, end_pos, loop1, False)
                    End If
                End If
            ElseIf (vscrollbar13_temp > 270 And vscrollbar13_temp <= 700) Then
                If (Button15.Text = "Compositions") Then
                    end_pos.ms = start_pos.ms + (tempo_cycle_ms * number_of_variations) + offset
                    'Cycle change in Composition
                Else
                    end_pos.ms = infor.Length.ms ' added in order to hear the whole background loop
                End If
                player.PlayLoop(TTimeFormat.tfMillisecond, start_pos, TTimeFormat.tfMillisecond, end_pos, loop1, False)
                If ((end_pos.ms >= infor.Length.ms) And FastButton7.Checked = True Or (end_pos.ms >= infor.Length.ms) And FasterButton6.Checked = True) Then
                    start_pos.ms = startpos_offset '* because of repetition (this is beginnning of composition file & first two bar of the composerpos..
                    If (Button15.Text = "Compositions") Then
                        end_pos.ms = start_pos.ms + (tempo_cycle_ms * number_of_variations) + offset
                        'Cycle change in Composition
                    Else
                        end_pos.ms = infor.Length.ms ' added in order to hear the whole background loop
                    End If
                    player.PlayLoop(TTimeFormat.tfMillisecond, start_pos, TTimeFormat.tfMillisecond, end_pos, loop1, False)
                Else

                    If ((end_pos.ms >= infor.Length.ms)) Then
                        randomNum1 = RandomNumber(1, 4) ' now repeated in every 4 iterations for a 22 Tala file
                        start_pos.ms = CalculateStartpos(CalculateStartpos_index)
                        If (Button15.Text = "Compositions") Then
                            end_pos.ms = start_pos.ms + (tempo_cycle_ms * number_of_variations) + offset
                            'Cycle change in Composition
                        Else
                            end_pos.ms = infor.Length.ms ' added in order to hear the whole background loop
                        End If
                        player.PlayLoop(TTimeFormat.tfMillisecond, start_pos, TTimeFormat.tfMillisecond, end_pos, loop1, False)
                    End If
                End If
            End If
        End If
    End Sub

End Class
