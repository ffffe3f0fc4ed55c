' Responds to a new ComboBox7 selection by resetting the tempo radio buttons and ComboBox8, then
' refilling them in one of two ways depending on ComboBox6. Rows of teststring3_preset whose
' position 2 matches ComboBox7's text supply their position 3 value, and these values are
' compacted into a list with no gaps. When ComboBox6 names one of four instruments, ComboBox8 is
' locked and the data directory is searched for loop files named from ComboBox6, ComboBox7, a
' tempo and a scale. The first file found fixes preset1_recorded_scale, which in turn decides
' which tempo buttons are enabled and which is selected, the value of preset1_filename_encrypt,
' and ComboBox1's text. Otherwise ComboBox8 is filled with the distinct collected values.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The handler works in three stages: it resets the dependent controls, collects matching
    ''' values from teststring3_preset, and then takes one of two branches keyed on ComboBox6's
    ''' text. Both branches read ComboBox6.Text and ComboBox7.Text as they stand at the moment of
    ''' the change.
    ''' </summary>
    Private Sub ComboBox7_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox7.SelectedIndexChanged
        ' index counts the non-empty values collected and is also the next free slot in
        ' results_string1_preset2; it starts at 0.
        Dim index As Integer
        ' ComboBox8 is cleared first so that its items only reflect the current ComboBox7
        ' selection, never an earlier one.
        ComboBox8.Items.Clear()
        CheckBox5.Checked = False
        CheckBox5.Enabled = False
        ' All three arrays start empty. The first two are resized to the full row count of
        ' teststring3_preset so that every row has a slot. The third is sized later to exactly the
        ' number of values kept.
        Dim results_string1_preset1(-1) As String
        Dim results_string1_preset2(-1) As String
        Dim results_string1_preset3(-1) As String


        ReDim results_string1_preset1(teststring3_preset.GetUpperBound(0))

        ReDim results_string1_preset2(teststring3_preset.GetUpperBound(0))
        ' All four tempo buttons start disabled and unchecked. The instrument branch re-enables
        ' only those that have a matching file, and the other branch leaves all four disabled.
        RadioButton1.Enabled = False
        RadioButton2.Enabled = False
        RadioButton3.Enabled = False
        RadioButton26.Enabled = False
        RadioButton1.Checked = False
        RadioButton2.Checked = False
        RadioButton3.Checked = False
        RadioButton26.Checked = False

        ' Each row whose position 2 equals ComboBox7's text copies its position 3 into the same
        ' index. Unmatched rows leave Nothing in their slot, so the array has gaps. Every row must
        ' have at least four positions, or the indexing throws.
        For i6 As Integer = 0 To teststring3_preset.GetUpperBound(0) Step 1

            If teststring3_preset(i6)(2) = ComboBox7.Text Then
                results_string1_preset1(i6) = teststring3_preset(i6)(3)
            End If
        Next i6

        For i9 As Integer = 0 To results_string1_preset1.GetUpperBound(0) Step 1
            ' StrComp returns 0 for an equal comparison and treats Nothing as an empty string, so
            ' both gaps and empty values are skipped; any nonzero result counts as True. Example:
            ' slots {Nothing, "X", Nothing, "Y"} give results_string1_preset2 starting {"X", "Y"}
            ' and leave index at 2.
            If StrComp(results_string1_preset1(i9), "") Then
                results_string1_preset2(index) = results_string1_preset1(i9)
                index += 1
            End If

        Next i9


        ' An upper bound of index - 1 yields exactly index elements. When nothing matched, index
        ' is 0 and ReDim to -1 produces an empty array, so the later For Each adds nothing.
        ReDim results_string1_preset3(index - 1)
        For i19 As Integer = 0 To index - 1 Step 1
            results_string1_preset3(i19) = results_string1_preset2(i19)

        Next i19

        ' The four names are matched as substrings anywhere in ComboBox6's text, so a longer entry
        ' that contains one of them also takes this branch. Or evaluates every InStr call
        ' regardless of earlier results.
        If InStr(ComboBox6.Text, "Tabla") <> 0 Or InStr(ComboBox6.Text, "Khanjira") <> 0 Or InStr(ComboBox6.Text, "Mridangam") <> 0 Or InStr(ComboBox6.Text, "Ghatam") <> 0 Then

            ' In this branch ComboBox8 is blanked and locked, because the file chosen depends only
            ' on ComboBox6, ComboBox7, the tempo and the scale.
            ComboBox8.Text = ""
            ComboBox8.Enabled = False




            ' The search goes tempo by tempo (Slow, Med, Fast, Faster) and, within each tempo,
            ' through twelve scales from C to B, stopping at the first file that exists. A file at
            ' a slower tempo therefore decides the scale even if faster tempos exist only in
            ' another scale. Names follow data_directory & "-Loops-" & ComboBox6 & "-" & ComboBox7
            ' & "-" & tempo & "-" & scale & "-.encrypt", with no separator after data_directory.
            If (System.IO.File.Exists(data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-Slow-C-.encrypt")) Then

                preset1_recorded_scale = "C"

            ElseIf (System.IO.File.Exists(data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-Slow-CSharp-.encrypt")) Then

                preset1_recorded_scale = "CSharp"

            ElseIf (System.IO.File.Exists(data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-Slow-D-.encrypt")) Then

                preset1_recorded_scale = "D"

            ElseIf (System.IO.File.Exists(data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-Slow-DSharp-.encrypt")) Then

                preset1_recorded_scale = "DSharp"

            ElseIf (System.IO.File.Exists(data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-Slow-E-.encrypt")) Then

                preset1_recorded_scale = "E"

            ElseIf (System.IO.File.Exists(data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-Slow-F-.encrypt")) Then

                preset1_recorded_scale = "F"

            ElseIf (System.IO.File.Exists(data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-Slow-FSharp-.encrypt")) Then

                preset1_recorded_scale = "FSharp"

            ElseIf (System.IO.File.Exists(data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-Slow-G-.encrypt")) Then

                preset1_recorded_scale = "G"

            ElseIf (System.IO.File.Exists(data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-Slow-GSharp-.encrypt")) Then

                preset1_recorded_scale = "GSharp"

            ElseIf (System.IO.File.Exists(data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-Slow-A-.encrypt")) Then

                preset1_recorded_scale = "A"

            ElseIf (System.IO.File.Exists(data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-Slow-ASharp-.encrypt")) Then

                preset1_recorded_scale = "ASharp"

            ElseIf (System.IO.File.Exists(data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-Slow-B-.encrypt")) Then

                preset1_recorded_scale = "B"



            ElseIf (System.IO.File.Exists(data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-Med-C-.encrypt")) Then

                ' The Med pass is reached only when no Slow file exists in any of the twelve
                ' scales.
                preset1_recorded_scale = "C"

            ElseIf (System.IO.File.Exists(data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-Med-CSharp-.encrypt")) Then

                preset1_recorded_scale = "CSharp"

            ElseIf (System.IO.File.Exists(data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-Med-D-.encrypt")) Then

                preset1_recorded_scale = "D"

            ElseIf (System.IO.File.Exists(data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-Med-DSharp-.encrypt")) Then

                preset1_recorded_scale = "DSharp"

            ElseIf (System.IO.File.Exists(data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-Med-E-.encrypt")) Then

                preset1_recorded_scale = "E"

            ElseIf (System.IO.File.Exists(data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-Med-F-.encrypt")) Then

                preset1_recorded_scale = "F"

            ElseIf (System.IO.File.Exists(data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-Med-FSharp-.encrypt")) Then

                preset1_recorded_scale = "FSharp"

            ElseIf (System.IO.File.Exists(data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-Med-G-.encrypt")) Then

                preset1_recorded_scale = "G"

            ElseIf (System.IO.File.Exists(data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-Med-GSharp-.encrypt")) Then

                preset1_recorded_scale = "GSharp"

            ElseIf (System.IO.File.Exists(data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-Med-A-.encrypt")) Then

                preset1_recorded_scale = "A"

            ElseIf (System.IO.File.Exists(data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-Med-ASharp-.encrypt")) Then

                preset1_recorded_scale = "ASharp"

            ElseIf (System.IO.File.Exists(data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-Med-B-.encrypt")) Then

                preset1_recorded_scale = "B"



            ElseIf (System.IO.File.Exists(data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-Fast-C-.encrypt")) Then

                ' The Fast pass is reached only when neither Slow nor Med has a file in any scale.
                preset1_recorded_scale = "C"

            ElseIf (System.IO.File.Exists(data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-Fast-CSharp-.encrypt")) Then

                preset1_recorded_scale = "CSharp"

            ElseIf (System.IO.File.Exists(data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-Fast-D-.encrypt")) Then

                preset1_recorded_scale = "D"

            ElseIf (System.IO.File.Exists(data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-Fast-DSharp-.encrypt")) Then

                preset1_recorded_scale = "DSharp"

            ElseIf (System.IO.File.Exists(data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-Fast-E-.encrypt")) Then

                preset1_recorded_scale = "E"

            ElseIf (System.IO.File.Exists(data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-Fast-F-.encrypt")) Then

                preset1_recorded_scale = "F"

            ElseIf (System.IO.File.Exists(data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-Fast-FSharp-.encrypt")) Then

                preset1_recorded_scale = "FSharp"

            ElseIf (System.IO.File.Exists(data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-Fast-G-.encrypt")) Then

                preset1_recorded_scale = "G"

            ElseIf (System.IO.File.Exists(data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-Fast-GSharp-.encrypt")) Then

                preset1_recorded_scale = "GSharp"

            ElseIf (System.IO.File.Exists(data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-Fast-A-.encrypt")) Then

                preset1_recorded_scale = "A"

            ElseIf (System.IO.File.Exists(data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-Fast-ASharp-.encrypt")) Then

                preset1_recorded_scale = "ASharp"

            ElseIf (System.IO.File.Exists(data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-Fast-B-.encrypt")) Then

                preset1_recorded_scale = "B"

            ElseIf (System.IO.File.Exists(data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-Faster-C-.encrypt")) Then

                ' The Faster pass is the last one tried, after Slow, Med and Fast all found
                ' nothing.
                preset1_recorded_scale = "C"

            ElseIf (System.IO.File.Exists(data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-Faster-CSharp-.encrypt")) Then

                preset1_recorded_scale = "CSharp"

            ElseIf (System.IO.File.Exists(data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-Faster-D-.encrypt")) Then

                preset1_recorded_scale = "D"

            ElseIf (System.IO.File.Exists(data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-Faster-DSharp-.encrypt")) Then

                preset1_recorded_scale = "DSharp"

            ElseIf (System.IO.File.Exists(data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-Faster-E-.encrypt")) Then

                preset1_recorded_scale = "E"

            ElseIf (System.IO.File.Exists(data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-Faster-F-.encrypt")) Then

                preset1_recorded_scale = "F"

            ElseIf (System.IO.File.Exists(data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-Faster-FSharp-.encrypt")) Then

                preset1_recorded_scale = "FSharp"

            ElseIf (System.IO.File.Exists(data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-Faster-G-.encrypt")) Then

                preset1_recorded_scale = "G"

            ElseIf (System.IO.File.Exists(data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-Faster-GSharp-.encrypt")) Then

                preset1_recorded_scale = "GSharp"

            ElseIf (System.IO.File.Exists(data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-Faster-A-.encrypt")) Then

                preset1_recorded_scale = "A"

            ElseIf (System.IO.File.Exists(data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-Faster-ASharp-.encrypt")) Then

                preset1_recorded_scale = "ASharp"

            ElseIf (System.IO.File.Exists(data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-Faster-B-.encrypt")) Then

                preset1_recorded_scale = "B"


            Else

                ' When no file matches, preset1_recorded_scale is not assigned and keeps whatever
                ' value it held before this call. The checks below then build their file names
                ' from that value.
                MsgBox("File does not exist.")

            End If

            ' With the scale fixed, each tempo is checked again in that one scale, so a tempo
            ' whose file exists only in another scale stays disabled. Example: if only Med-D and
            ' Fast-D exist, the search picks D; RadioButton1 and RadioButton2 are enabled, while
            ' RadioButton3 and RadioButton26 stay off.
            If (System.IO.File.Exists(data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-Slow-" & preset1_recorded_scale & "-.encrypt")) Then

                RadioButton3.Enabled = True

            Else

                RadioButton3.Enabled = False
                RadioButton3.Checked = False

            End If

            ' RadioButton1 stands for the Med tempo in the chosen scale.
            If (System.IO.File.Exists(data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-Med-" & preset1_recorded_scale & "-.encrypt")) Then

                RadioButton1.Enabled = True

            Else

                RadioButton1.Enabled = False
                RadioButton1.Checked = False


            End If


            ' RadioButton2 stands for the Fast tempo in the chosen scale.
            If (System.IO.File.Exists(data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-Fast-" & preset1_recorded_scale & "-.encrypt")) Then

                RadioButton2.Enabled = True

            Else

                RadioButton2.Enabled = False
                RadioButton2.Checked = False

            End If

            ' RadioButton26 stands for the Faster tempo in the chosen scale.
            If (System.IO.File.Exists(data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-Faster-" & preset1_recorded_scale & "-.encrypt")) Then

                RadioButton26.Enabled = True

            Else

                RadioButton26.Enabled = False
                RadioButton26.Checked = False

            End If

            ' The first enabled button, in the order Slow, Med, Fast, Faster, is selected, and its
            ' file becomes preset1_filename_encrypt; in the example above, Med is chosen. If no
            ' button is enabled, preset1_filename_encrypt keeps its previous value and no button
            ' is checked.
            If RadioButton3.Enabled = True Then

                preset1_filename_encrypt = data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-Slow-" & preset1_recorded_scale & "-.encrypt"

                RadioButton3.Checked = True

            ElseIf RadioButton1.Enabled = True Then

                preset1_filename_encrypt = data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-Med-" & preset1_recorded_scale & "-.encrypt"

                RadioButton1.Checked = True

            ElseIf RadioButton2.Enabled = True Then

                preset1_filename_encrypt = data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-Fast-" & preset1_recorded_scale & "-.encrypt"

                RadioButton2.Checked = True

            ElseIf RadioButton26.Enabled = True Then

                preset1_filename_encrypt = data_directory & "-Loops-" & ComboBox6.Text & "-" & ComboBox7.Text & "-Faster-" & preset1_recorded_scale & "-.encrypt"

                RadioButton26.Checked = True

            End If


            ' ComboBox1 is set to the found scale name, for example "CSharp", so it stays in step
            ' with the selected file.
            ComboBox1.Text = preset1_recorded_scale


        Else

            ' Outside the four instruments, the tempo buttons stay disabled from the reset above,
            ' and ComboBox8 becomes the selector instead.
            RadioButton26.Enabled = False
            ComboBox8.Enabled = True

            ' The Contains check keeps the list distinct while preserving first-seen order, so
            ' values repeated in teststring3_preset appear only once.
            For Each element6 As String In results_string1_preset3
                If Not ComboBox8.Items.Contains(element6) Then ComboBox8.Items.Add(element6)
            Next


        End If

    End Sub

End Class
