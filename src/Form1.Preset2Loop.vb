' When the ComboBox11 selection changes, the code works out which note's encrypted loop file
' exists for the ComboBox9/ComboBox10/ComboBox11 combination and stores that note name in
' preset2_recorded_scale. It then enables the intro checkbox and the Slow/Med/Fast radio buttons
' (RadioButton8/6/7) based on which files exist for that note, and selects the slowest available
' tempo. The scroll handler reads those radio buttons, so it depends on this handler having set
' them. It turns the VScrollBar2 position into a speed factor in vscrollbar2_temp and shows a
' beats-per-minute figure in TextBox8. Every file path is built the same way: data_directory,
' "-Loops-", the three combo box texts joined by "-", then a tempo or "intro" part, the note, and
' an extension.
Imports System.IO
Imports System.Media

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Once a note is found, every later file check reuses preset2_recorded_scale, so the controls
    ''' only reflect files recorded in that one note.
    ''' </summary>
    Private Sub ComboBox11_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox11.SelectedIndexChanged

        Dim y As Integer

        Dim x1 As Integer

        Dim some_list(-1), list_notes(-1), final_list(-1) As String

        ReDim some_list(teststring_preset.GetUpperBound(0))

        ReDim list_notes(teststring_preset.GetUpperBound(0))

        y = 0

        For x1 = 0 To teststring_preset.GetUpperBound(0)

            If teststring_preset(x1)(3) = ComboBox11.Text And teststring_preset(x1)(2) = ComboBox10.Text Then

                some_list(x1) = teststring_preset(x1)(4)

            End If

        Next

        For x1 = 0 To UBound(some_list)

            If StrComp(some_list(x1), "", CompareMethod.Binary) Then

                list_notes(y) = some_list(x1)

                y = y + 1

            End If

        Next

        ReDim final_list(y - 1)

        For x1 = 0 To UBound(final_list)

            final_list(x1) = list_notes(x1)

        Next

        ' The first existing file wins, with all Slow files tried first, then Med, then Fast, and
        ' within each tempo the notes run C, CSharp, D through B. For example, if only "-Med-E-"
        ' and "-Fast-C-" exist, Med-E is reached before any Fast check, so the note becomes "E".
        If File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-" & ComboBox11.Text & "-Slow-C-.encrypt") Then

            preset2_recorded_scale = "C"

        ElseIf File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-" & ComboBox11.Text & "-Slow-CSharp-.encrypt") Then

            preset2_recorded_scale = "CSharp"

        ElseIf File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-" & ComboBox11.Text & "-Slow-D-.encrypt") Then

            preset2_recorded_scale = "D"

        ElseIf File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-" & ComboBox11.Text & "-Slow-DSharp-.encrypt") Then

            preset2_recorded_scale = "DSharp"

        ElseIf File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-" & ComboBox11.Text & "-Slow-E-.encrypt") Then

            preset2_recorded_scale = "E"

        ElseIf File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-" & ComboBox11.Text & "-Slow-F-.encrypt") Then

            preset2_recorded_scale = "F"

        ElseIf File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-" & ComboBox11.Text & "-Slow-FSharp-.encrypt") Then

            preset2_recorded_scale = "FSharp"

        ElseIf File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-" & ComboBox11.Text & "-Slow-G-.encrypt") Then

            preset2_recorded_scale = "G"

        ElseIf File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-" & ComboBox11.Text & "-Slow-GSharp-.encrypt") Then

            preset2_recorded_scale = "GSharp"

        ElseIf File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-" & ComboBox11.Text & "-Slow-A-.encrypt") Then

            preset2_recorded_scale = "A"

        ElseIf File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-" & ComboBox11.Text & "-Slow-ASharp-.encrypt") Then

            preset2_recorded_scale = "ASharp"

        ElseIf File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-" & ComboBox11.Text & "-Slow-B-.encrypt") Then

            preset2_recorded_scale = "B"

        ElseIf File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-" & ComboBox11.Text & "-Med-C-.encrypt") Then

            preset2_recorded_scale = "C"

        ElseIf File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-" & ComboBox11.Text & "-Med-CSharp-.encrypt") Then

            preset2_recorded_scale = "CSharp"

        ElseIf File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-" & ComboBox11.Text & "-Med-D-.encrypt") Then

            preset2_recorded_scale = "D"

        ElseIf File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-" & ComboBox11.Text & "-Med-DSharp-.encrypt") Then

            preset2_recorded_scale = "DSharp"

        ElseIf File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-" & ComboBox11.Text & "-Med-E-.encrypt") Then

            preset2_recorded_scale = "E"

        ElseIf File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-" & ComboBox11.Text & "-Med-F-.encrypt") Then

            preset2_recorded_scale = "F"

        ElseIf File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-" & ComboBox11.Text & "-Med-FSharp-.encrypt") Then

            preset2_recorded_scale = "FSharp"

        ElseIf File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-" & ComboBox11.Text & "-Med-G-.encrypt") Then

            preset2_recorded_scale = "G"

        ElseIf File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-" & ComboBox11.Text & "-Med-GSharp-.encrypt") Then

            preset2_recorded_scale = "GSharp"

        ElseIf File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-" & ComboBox11.Text & "-Med-A-.encrypt") Then

            preset2_recorded_scale = "A"

        ElseIf File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-" & ComboBox11.Text & "-Med-ASharp-.encrypt") Then

            preset2_recorded_scale = "ASharp"

        ElseIf File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-" & ComboBox11.Text & "-Med-B-.encrypt") Then

            preset2_recorded_scale = "B"

        ElseIf File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-" & ComboBox11.Text & "-Fast-C-.encrypt") Then

            preset2_recorded_scale = "C"

        ElseIf File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-" & ComboBox11.Text & "-Fast-CSharp-.encrypt") Then

            preset2_recorded_scale = "CSharp"

        ElseIf File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-" & ComboBox11.Text & "-Fast-D-.encrypt") Then

            preset2_recorded_scale = "D"

        ElseIf File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-" & ComboBox11.Text & "-Fast-DSharp-.encrypt") Then

            preset2_recorded_scale = "DSharp"

        ElseIf File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-" & ComboBox11.Text & "-Fast-E-.encrypt") Then

            preset2_recorded_scale = "E"

        ElseIf File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-" & ComboBox11.Text & "-Fast-F-.encrypt") Then

            preset2_recorded_scale = "F"

        ElseIf File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-" & ComboBox11.Text & "-Fast-FSharp-.encrypt") Then

            preset2_recorded_scale = "FSharp"

        ElseIf File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-" & ComboBox11.Text & "-Fast-G-.encrypt") Then

            preset2_recorded_scale = "G"

        ElseIf File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-" & ComboBox11.Text & "-Fast-GSharp-.encrypt") Then

            preset2_recorded_scale = "GSharp"

        ElseIf File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-" & ComboBox11.Text & "-Fast-A-.encrypt") Then

            preset2_recorded_scale = "A"

        ElseIf File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-" & ComboBox11.Text & "-Fast-ASharp-.encrypt") Then

            preset2_recorded_scale = "ASharp"

        ElseIf File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-" & ComboBox11.Text & "-Fast-B-.encrypt") Then

            preset2_recorded_scale = "B"

        Else

            ' No file exists for any tempo and note, so the handler stops here and
            ' preset2_recorded_scale and the controls keep their values from the previous
            ' selection.
            MsgBox("File does not exist.")

            Exit Sub

        End If

        ' The intro path is the .mp3 name, while the existence test below looks for the .encrypt
        ' name with the same stem.
        preset2_filename_intro = data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-" & ComboBox11.Text & "-intro-" & preset2_recorded_scale & "-.mp3"

        If File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-" & ComboBox11.Text & "-intro-" & preset2_recorded_scale & "-.encrypt") Then

            ' DeCryptFile receives the .mp3 path, not the .encrypt path that was just found.
            DeCryptFile(preset2_filename_intro)

        End If

        'check first and enable only checkbox1

        If File.Exists(preset2_filename_intro) Then

            ' The checkbox is enabled only if the .mp3 is on disk after the decrypt step has had
            ' its chance to run.
            CheckBox1.Enabled = True

        Else

            CheckBox1.Enabled = False

            ' The box is also unchecked, so a checked state from an earlier selection cannot
            ' remain on a disabled control.
            CheckBox1.Checked = False

        End If

        ' Each tempo button is enabled only when its file exists for the chosen note, and it is
        ' unchecked when disabled for the same reason as CheckBox1.
        If File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-" & ComboBox11.Text & "-Slow-" & preset2_recorded_scale & "-.encrypt") Then

            RadioButton8.Enabled = True

        Else

            RadioButton8.Enabled = False

            RadioButton8.Checked = False

        End If

        If File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-" & ComboBox11.Text & "-Med-" & preset2_recorded_scale & "-.encrypt") Then

            RadioButton6.Enabled = True

        Else

            RadioButton6.Enabled = False

            RadioButton6.Checked = False

        End If

        If File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-" & ComboBox11.Text & "-Fast-" & preset2_recorded_scale & "-.encrypt") Then

            RadioButton7.Enabled = True

        Else

            RadioButton7.Enabled = False

            RadioButton7.Checked = False

        End If

        ' The chain above matched a file whose path is the same as one of these three checks, so
        ' at least one button is enabled and one branch always runs. Slow is preferred, then Med,
        ' then Fast. The chosen path goes into preset1_filename_encrypt.
        If RadioButton8.Enabled = True Then

            preset1_filename_encrypt = data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-" & ComboBox11.Text & "-Slow-" & preset2_recorded_scale & "-.encrypt"

            RadioButton8.Checked = True

        ElseIf RadioButton6.Enabled = True Then

            preset1_filename_encrypt = data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-" & ComboBox11.Text & "-Med-" & preset2_recorded_scale & "-.encrypt"

            RadioButton6.Checked = True

        ElseIf RadioButton7.Enabled = True Then

            preset1_filename_encrypt = data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-" & ComboBox11.Text & "-Fast-" & preset2_recorded_scale & "-.encrypt"

            RadioButton7.Checked = True

        End If

        ' The detected note is shown in ComboBox2.
        ComboBox2.Text = preset2_recorded_scale

    End Sub

    ''' <summary>
    ''' Recomputes the displayed tempo each time the scrollbar moves, using whichever tempo radio
    ''' button is currently checked.
    ''' </summary>
    Private Sub VScrollBar2_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles VScrollBar2.Scroll

        ' "Slow" stays the mode if no tempo button is checked.
        Dim slow_med_fast_text As String =  "Slow", beat_tempo_calc As Integer

        ' The value is inverted, so dragging the bar up gives a larger number. For example, Value
        ' 200 gives 100, and Value 0 gives 300.
        vscrollbar2_temp =  300 - CType(sender,VScrollBar).Value

        ' Med is tested first, then Slow, Fast and Faster (RadioButton27). Normally only one
        ' button is checked, so the order matters only if several are.
        If RadioButton6.Checked Then

            slow_med_fast_text =  "Med"

        ElseIf RadioButton8.Checked Then

            slow_med_fast_text =  "Slow"

        ElseIf RadioButton7.Checked Then

            slow_med_fast_text =  "Fast"

        ElseIf RadioButton27.Checked Then

            slow_med_fast_text =  "Faster"

        End If

        ' This call runs before the formula below, which reads tempo_cycle_ms and beat_per_cycle.
        SelectBeatAndTempo(ComboBox10.Text, slow_med_fast_text)

        ' The expression reduces to 600 × vscrollbar2_temp × beat_per_cycle / tempo_cycle_ms. Here
        ' 100 × tempo_cycle_ms / vscrollbar2_temp is the cycle length in ms, scaled so that a
        ' factor of 100 keeps the stored length. Dividing by 1000 and by beat_per_cycle gives
        ' seconds per beat, and 60 divided by that gives beats per minute. For example, a factor
        ' of 100, tempo_cycle_ms 2000 and beat_per_cycle 4 give 120. CInt rounds half to even.
        beat_tempo_calc =  CInt(60 / (100 * tempo_cycle_ms / vscrollbar2_temp / 1000 / beat_per_cycle))

        ' Only in Slow mode, a ComboBox10 text containing "_30BPM" halves the figure and "_15BPM"
        ' quarters it. The "_30BPM" test wins if both appear. The division yields a Double, so 121
        ' shows as 60.5. InStr returns 0 when the text is absent.
        If InStr(ComboBox10.Text, "_30BPM") <> 0 And RadioButton8.Checked Then

            TextBox8.Text = beat_tempo_calc / 2

        ElseIf InStr(ComboBox10.Text, "_15BPM") <> 0 And RadioButton8.Checked Then

            TextBox8.Text = beat_tempo_calc / 4

        Else

            TextBox8.Text = beat_tempo_calc

        End If

    End Sub

End Class
