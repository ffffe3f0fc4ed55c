' Handlers on the main form for the first preset loop. When a loop is chosen, one handler finds
' which key and speed files exist on disk, stores the key in preset1_recorded_scale and the chosen
' file in preset1_filename_encrypt, and enables the matching speed buttons and intro checkbox.
' Checking a speed button resets the displayed tempo and the slider to a baseline of 100. Moving
' the slider recomputes the tempo from tempo_cycle_ms and beat_per_cycle, scaled by
' vscrollbar1_temp.
Imports System.IO
Imports System.Security.Cryptography

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' File names follow the pattern data_directory &amp; "-Loops-" &amp; ComboBox6 &amp; "-" &amp;
    ''' ComboBox7 &amp; "-" &amp; ComboBox8 &amp; "-" &amp; speed &amp; "-" &amp; key &amp;
    ''' "-.encrypt". For example, with combo texts P, Q and R, a slow loop in C is data_directory
    ''' &amp; "-Loops-P-Q-R-Slow-C-.encrypt".
    ''' </summary>
    Private Sub ComboBox8_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox8.SelectedIndexChanged
        Dim i, j As Integer
        Dim test1() As String
        Dim test2() As String
        Dim test3() As String

        ReDim test1(-1)
        ReDim test2(-1)
        ReDim test3(-1)

        ' Both arrays get one slot per preset row, so the index i below is always in range. Slots
        ' for rows that do not match stay Nothing.
        ReDim test1(UBound(teststring3_preset))
        ReDim test2(UBound(teststring3_preset))

        For i = 0 To UBound(teststring3_preset)
            ' Every row must have at least five elements, because index 4 is read. With VB's And,
            ' both comparisons are evaluated for every row.
            If teststring3_preset(i)(3) = ComboBox8.Text And teststring3_preset(i)(2) = ComboBox7.Text Then
                test1(i) = teststring3_preset(i)(4)
            End If
        Next i

        For i = 0 To UBound(test1)
            ' StrComp treats Nothing as an empty string, so this skips both unmatched slots and
            ' matched rows whose field 4 is empty. j was never assigned, so it counts up from 0
            ' and packs the kept values to the front of test2.
            If StrComp(test1(i), "") <> 0 Then
                test2(j) = test1(i)
                j = j + 1
            End If
        Next i

        ' If nothing matched, j is 0 and ReDim test3(-1) gives an empty array rather than an
        ' error.
        ReDim test3(j - 1)

        For i = 0 To j - 1
            test3(i) = test2(i)
        Next

        ' The key is found by probing files in a fixed order: all twelve keys from C to B at Slow,
        ' then at Med, then at Fast. The first file that exists wins. So if both Slow-D and Med-C
        ' exist, the key becomes D.
        If (System.IO.File.Exists((data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-" & ComboBox8.Text & "-Slow-C-.encrypt"))) Then
            preset1_recorded_scale = "C"
        ElseIf (System.IO.File.Exists((data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-" & ComboBox8.Text & "-" & "Slow-CSharp-.encrypt"))) Then
            preset1_recorded_scale = "CSharp"
        ElseIf (System.IO.File.Exists((data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-" & ComboBox8.Text & "-" & "Slow-D-.encrypt"))) Then
            preset1_recorded_scale = "D"
        ElseIf (System.IO.File.Exists((data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-" & ComboBox8.Text & "-" & "Slow-DSharp-.encrypt"))) Then
            preset1_recorded_scale = "DSharp"
        ElseIf (System.IO.File.Exists((data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-" & ComboBox8.Text & "-" & "Slow-E-.encrypt"))) Then
            preset1_recorded_scale = "E"
        ElseIf (System.IO.File.Exists((data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-" & ComboBox8.Text & "-" & "Slow-F-.encrypt"))) Then
            preset1_recorded_scale = "F"
        ElseIf (System.IO.File.Exists((data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-" & ComboBox8.Text & "-" & "Slow-FSharp-.encrypt"))) Then
            preset1_recorded_scale = "FSharp"
        ElseIf (System.IO.File.Exists((data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-" & ComboBox8.Text & "-" & "Slow-G-.encrypt"))) Then
            preset1_recorded_scale = "G"
        ElseIf (System.IO.File.Exists((data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-" & ComboBox8.Text & "-" & "Slow-GSharp-.encrypt"))) Then
            preset1_recorded_scale = "GSharp"
        ElseIf (System.IO.File.Exists((data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-" & ComboBox8.Text & "-" & "Slow-A-.encrypt"))) Then
            preset1_recorded_scale = "A"
        ElseIf (System.IO.File.Exists((data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-" & ComboBox8.Text & "-" & "Slow-ASharp-.encrypt"))) Then
            preset1_recorded_scale = "ASharp"
        ElseIf (System.IO.File.Exists((data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-" & ComboBox8.Text & "-" & "Slow-B-.encrypt"))) Then
            preset1_recorded_scale = "B"

        ElseIf (System.IO.File.Exists((data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-" & ComboBox8.Text & "-" & "Med-C-.encrypt"))) Then
            preset1_recorded_scale = "C"
        ElseIf (System.IO.File.Exists((data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-" & ComboBox8.Text & "-" & "Med-CSharp-.encrypt"))) Then
            preset1_recorded_scale = "CSharp"
        ElseIf (System.IO.File.Exists((data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-" & ComboBox8.Text & "-" & "Med-D-.encrypt"))) Then
            preset1_recorded_scale = "D"
        ElseIf (System.IO.File.Exists((data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-" & ComboBox8.Text & "-" & "Med-DSharp-.encrypt"))) Then
            preset1_recorded_scale = "DSharp"
        ElseIf (System.IO.File.Exists((data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-" & ComboBox8.Text & "-" & "Med-E-.encrypt"))) Then
            preset1_recorded_scale = "E"
        ElseIf (System.IO.File.Exists((data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-" & ComboBox8.Text & "-" & "Med-F-.encrypt"))) Then
            preset1_recorded_scale = "F"
        ElseIf (System.IO.File.Exists((data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-" & ComboBox8.Text & "-" & "Med-FSharp-.encrypt"))) Then
            preset1_recorded_scale = "FSharp"
        ElseIf (System.IO.File.Exists((data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-" & ComboBox8.Text & "-" & "Med-G-.encrypt"))) Then
            preset1_recorded_scale = "G"
        ElseIf (System.IO.File.Exists((data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-" & ComboBox8.Text & "-" & "Med-GSharp-.encrypt"))) Then
            preset1_recorded_scale = "GSharp"
        ElseIf (System.IO.File.Exists((data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-" & ComboBox8.Text & "-" & "Med-A-.encrypt"))) Then
            preset1_recorded_scale = "A"
        ElseIf (System.IO.File.Exists((data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-" & ComboBox8.Text & "-" & "Med-ASharp-.encrypt"))) Then
            preset1_recorded_scale = "ASharp"
        ElseIf (System.IO.File.Exists((data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-" & ComboBox8.Text & "-" & "Med-B-.encrypt"))) Then
            preset1_recorded_scale = "B"

        ElseIf (System.IO.File.Exists((data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-" & ComboBox8.Text & "-" & "Fast-C-.encrypt"))) Then
            preset1_recorded_scale = "C"
        ElseIf (System.IO.File.Exists((data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-" & ComboBox8.Text & "-" & "Fast-CSharp-.encrypt"))) Then
            preset1_recorded_scale = "CSharp"
        ElseIf (System.IO.File.Exists((data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-" & ComboBox8.Text & "-" & "Fast-D-.encrypt"))) Then
            preset1_recorded_scale = "D"
        ElseIf (System.IO.File.Exists((data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-" & ComboBox8.Text & "-" & "Fast-DSharp-.encrypt"))) Then
            preset1_recorded_scale = "DSharp"
        ElseIf (System.IO.File.Exists((data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-" & ComboBox8.Text & "-" & "Fast-E-.encrypt"))) Then
            preset1_recorded_scale = "E"
        ElseIf (System.IO.File.Exists((data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-" & ComboBox8.Text & "-" & "Fast-F-.encrypt"))) Then
            preset1_recorded_scale = "F"
        ElseIf (System.IO.File.Exists((data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-" & ComboBox8.Text & "-" & "Fast-FSharp-.encrypt"))) Then
            preset1_recorded_scale = "FSharp"
        ElseIf (System.IO.File.Exists((data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-" & ComboBox8.Text & "-" & "Fast-G-.encrypt"))) Then
            preset1_recorded_scale = "G"
        ElseIf (System.IO.File.Exists((data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-" & ComboBox8.Text & "-" & "Fast-GSharp-.encrypt"))) Then
            preset1_recorded_scale = "GSharp"
        ElseIf (System.IO.File.Exists((data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-" & ComboBox8.Text & "-" & "Fast-A-.encrypt"))) Then
            preset1_recorded_scale = "A"
        ElseIf (System.IO.File.Exists((data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-" & ComboBox8.Text & "-" & "Fast-ASharp-.encrypt"))) Then
            preset1_recorded_scale = "ASharp"
        ElseIf (System.IO.File.Exists((data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-" & ComboBox8.Text & "-" & "Fast-B-.encrypt"))) Then
            preset1_recorded_scale = "B"
        Else
            ' When no file is found, the sub returns here. preset1_recorded_scale, the checkbox,
            ' the radio buttons and ComboBox1 keep whatever values they had from the previous
            ' selection.
            MsgBox("File does not exist.")
            Exit Sub
        End If

        ' The intro path ends in .mp3, but the probe checks for its .encrypt twin. DeCryptFile
        ' receives the .mp3 path, and the checkbox state is decided only by whether the .mp3
        ' exists once that call returns.
        preset1_filename_intro = data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-" & ComboBox8.Text & "-" & "intro-" & preset1_recorded_scale & "-.mp3"
        If (System.IO.File.Exists((data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-" & ComboBox8.Text & "-" & "intro-" & preset1_recorded_scale & "-.encrypt"))) Then DeCryptFile(preset1_filename_intro)
        If System.IO.File.Exists(preset1_filename_intro) Then
            CheckBox5.Enabled = True
        Else
            CheckBox5.Enabled = False
            ' The checkbox is also cleared, so a disabled intro cannot stay selected from an
            ' earlier loop.
            CheckBox5.Checked = False
        End If

        ' Each speed button is enabled only if a file exists for that speed in the key found
        ' above. At least one of the three is always enabled, because the key was taken from a
        ' file that exists at some speed. The Faster button is not updated here.
        If System.IO.File.Exists((data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-" & ComboBox8.Text & "-" & "Slow-" & preset1_recorded_scale & "-" & ".encrypt")) Then
            RadioButton3.Enabled = True
        Else
            RadioButton3.Enabled = False
        End If


        If System.IO.File.Exists((data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-" & ComboBox8.Text & "-" & "Med-" & preset1_recorded_scale & "-" & ".encrypt")) Then
            RadioButton1.Enabled = True
        Else
            RadioButton1.Enabled = False
        End If

        If System.IO.File.Exists((data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-" & ComboBox8.Text & "-" & "Fast-" & preset1_recorded_scale & "-" & ".encrypt")) Then
            RadioButton2.Enabled = True
        Else
            RadioButton2.Enabled = False
        End If


        ' The default speed is the first enabled one, in the order Slow, Med, Fast, the same order
        ' used when probing for the key. Setting Checked raises the CheckedChanged handlers below
        ' only if the value actually changes.
        If RadioButton3.Enabled = True Then
            preset1_filename_encrypt = data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-" & ComboBox8.Text & "-" & "Slow-" & preset1_recorded_scale & "-" & ".encrypt"
            RadioButton3.Checked = True
        ElseIf RadioButton1.Enabled = True Then
            preset1_filename_encrypt = data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-" & ComboBox8.Text & "-" & "Med-" & preset1_recorded_scale & "-" & ".encrypt"
            RadioButton1.Checked = True
        ElseIf RadioButton2.Enabled = True Then
            preset1_filename_encrypt = data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-" & ComboBox8.Text & "-" & "Fast-" & preset1_recorded_scale & "-" & ".encrypt"
            RadioButton2.Checked = True
        End If
        ' The detected key is copied into ComboBox1's text.
        ComboBox1.Text = preset1_recorded_scale

    End Sub

    Private Sub VScrollBar1_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles VScrollBar1.Scroll
        Dim tempo_tempo As Integer
        Dim temp As String = "Slow"

        ' vscrollbar1_temp rises as the slider value falls. At the reset position of 200 it is
        ' 100, the baseline used by the CheckedChanged handlers.
        vscrollbar1_temp = 300 - CType(sender, VScrollBar).Value

        ' Buttons are tested in the order Med, Slow, Fast, Faster. If none is checked, the speed
        ' stays "Slow".
        If RadioButton1.Checked Then
            temp = "Med"
        ElseIf RadioButton3.Checked Then
            temp = "Slow"
        ElseIf RadioButton2.Checked Then
            temp = "Fast"
        ElseIf RadioButton26.Checked Then
            temp = "Faster"
        End If
        ' This is called before the formula below, which reads tempo_cycle_ms and beat_per_cycle.
        SelectBeatAndTempo(ComboBox7.Text, temp)

        ' This reduces to 600 * beat_per_cycle * vscrollbar1_temp / tempo_cycle_ms. For example,
        ' with tempo_cycle_ms = 4000, beat_per_cycle = 4 and vscrollbar1_temp = 100, the cycle is
        ' 4 s, a beat is 1 s, and the tempo is 60. With vscrollbar1_temp = 150 it is 90. VB's /
        ' returns a non-integer type, and storing that in an Integer rounds half to even.
        tempo_tempo = 60 / (((100 * tempo_cycle_ms) / vscrollbar1_temp / 1000) / beat_per_cycle)

        ' Only at Slow speed is the tempo halved for names containing _30BPM, or quartered for
        ' _15BPM, matching the 30 and 15 bases set by RadioButton3's handler. _30BPM is tested
        ' first, so a name containing both is halved. The result may be fractional, for example 61
        ' / 2 gives 30.5.
        If (InStr(ComboBox7.Text, "_30BPM") <> 0) And RadioButton3.Checked Then
            TextBox1.Text = tempo_tempo / 2
        ElseIf (InStr(ComboBox7.Text, "_15BPM") <> 0) And RadioButton3.Checked Then
            TextBox1.Text = tempo_tempo / 4
        Else
            TextBox1.Text = tempo_tempo
        End If

    End Sub

    ''' <summary>
    ''' CheckedChanged fires when a button is cleared as well as when it is set, so this reset also
    ''' runs when leaving Slow. The base text is 30, 15 or 60, matching the divisors used in the
    ''' scroll handler.
    ''' </summary>
    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        RadioButton13.Enabled = True
        If InStr(ComboBox7.Text, "_30BPM") <> 0 Then
            TextBox1.Text = "30"
        ElseIf InStr(ComboBox7.Text, "_15BPM") <> 0 Then
            TextBox1.Text = "15"
        Else
            TextBox1.Text = "60"
        End If
        ' The slider value and vscrollbar1_temp are set together so that 300 - 200 = 100 stays
        ' consistent. Setting Value in code does not raise the Scroll event, so the tempo text set
        ' above is not recomputed.
        VScrollBar1.Value = 200
        vscrollbar1_temp = 100
    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        ' The Med base is 120, and the slider returns to the same baseline of 100. RadioButton13
        ' is re-enabled, because the Fast handler disables it.
        TextBox1.Text = "120"
        VScrollBar1.Value = 200
        vscrollbar1_temp = 100
        RadioButton13.Enabled = True
    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        ' The Fast base is 240. RadioButton14 is forced on and RadioButton13 disabled. Only the
        ' Slow and Med handlers shown here enable RadioButton13 again.
        TextBox1.Text = "240"
        VScrollBar1.Value = 200
        vscrollbar1_temp = 100
        RadioButton14.Checked = True
        RadioButton13.Enabled = False
    End Sub

End Class
