' Rebuilds the second preset's dependent controls whenever ComboBox10 changes. It first resets
' ComboBox11, CheckBox1 and the four tempo radio buttons. It then gathers the fourth field of
' every teststring3_preset row whose third field equals the ComboBox10 text. For the instruments
' matched by name in ComboBox9, it probes data_directory for loop files, fixes one recorded scale,
' enables only the tempos that have a file in that scale, stores the chosen path in
' preset2_filename_encrypt and mirrors the scale into ComboBox2. For any other instrument it fills
' ComboBox11 with the gathered values and leaves the tempo buttons off.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' ComboBox9 is read as it stands when this fires, so both the percussion test and every file
    ''' path depend on the instrument already selected there.
    ''' </summary>
    Private Sub ComboBox10_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox10.SelectedIndexChanged
        Dim val_loop1 As Integer
        Dim val_j As Integer
        ' val_count starts at 0 by default and counts the non-empty values packed into count2.
        Dim val_count As Integer
        ' Values from an earlier selection never carry over, because ComboBox11 is refilled only
        ' in the non-percussion branch.
        ComboBox11.Items.Clear()
        ' CheckBox1 and every tempo choice start disabled and unchecked. Only the file checks
        ' further down turn tempo buttons back on, so a selection with no matching file leaves all
        ' of them off.
        CheckBox1.Checked = False
        CheckBox1.Enabled = False
        RadioButton6.Enabled = False
        RadioButton7.Enabled = False
        RadioButton8.Enabled = False
        RadioButton27.Enabled = False
        RadioButton6.Checked = False
        RadioButton7.Checked = False
        RadioButton8.Checked = False
        RadioButton27.Checked = False
        Dim count1() As String = {}
        Dim count2() As String = {}
        Dim count3() As String = {}

        ' count1 and count2 get one slot per preset row, so every index used in the loops below
        ' fits. Slots that are never written stay Nothing.
        ReDim count1(teststring3_preset.GetUpperBound(0))
        ReDim count2(teststring3_preset.GetUpperBound(0))


        ' The matching row's fourth field is copied to the same index in count1, which leaves gaps
        ' of Nothing wherever a row does not match.
        For val_loop1 = 0 To teststring3_preset.GetUpperBound(0)
            If teststring3_preset(val_loop1)(2) = ComboBox10.Text Then
                count1(val_loop1) = teststring3_preset(val_loop1)(3)
            End If
        Next
        ' StrComp treats Nothing as an empty string. Unmatched slots and matches with an empty
        ' fourth field are therefore both skipped, and the rest are packed to the front of count2
        ' in their original order. Example: count1 = {Nothing, "D", Nothing, "E"} gives count2
        ' starting "D","E" and val_count = 2.
        For val_loop1 = 0 To count1.GetUpperBound(0)
            If StrComp(count1(val_loop1), "") <> 0 Then
                count2(val_count) = count1(val_loop1)
                val_count = val_count + 1
            End If
        Next

        ' count3 is trimmed to exactly val_count items. With no matches val_count is 0, and ReDim
        ' to -1 gives an empty array, so the later For Each adds nothing.
        ReDim count3(val_count - 1)
        For val_j = 0 To val_count - 1
            count3(val_j) = count2(val_j)
        Next
        ' InStr matches a substring anywhere in ComboBox9.Text. Any instrument text containing one
        ' of these four words takes the file-probing branch.
        If InStr(ComboBox9.Text, "Tabla") <> 0 Or InStr(ComboBox9.Text, "Khanjira") <> 0 Or InStr(ComboBox9.Text, "Mridangam") <> 0 Or InStr(ComboBox9.Text, "Ghatam") <> 0 Then
            ' ComboBox11 is emptied and disabled here because the scale is taken from the files on
            ' disk, not from the preset list.
            ComboBox11.Text = ""
            ComboBox11.Enabled = False
            ' Paths are built as data_directory & "-Loops-" & instrument & "-" & ComboBox10 text &
            ' "-" & tempo & "-" & scale & "-.encrypt". The chain tries every Slow scale from C up
            ' to B, then Med, Fast and Faster in that same scale order. It stops at the first file
            ' found, so the scale of the slowest available tempo wins. Example: if only -Med-D-
            ' and -Fast-C- exist, Slow finds nothing, Med-C fails, Med-D matches, and the scale
            ' becomes D.
            If System.IO.File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-Slow-C-.encrypt") = True Then
                preset2_recorded_scale = "C"

            ElseIf System.IO.File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-Slow-CSharp-.encrypt") = True Then
                preset2_recorded_scale = "CSharp"

            ElseIf System.IO.File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-Slow-D-.encrypt") = True Then
                preset2_recorded_scale = "D"

            ElseIf System.IO.File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-Slow-DSharp-.encrypt") = True Then
                preset2_recorded_scale = "DSharp"

            ElseIf System.IO.File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-Slow-E-.encrypt") = True Then
                preset2_recorded_scale = "E"

            ElseIf System.IO.File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-Slow-F-.encrypt") = True Then
                preset2_recorded_scale = "F"

            ElseIf System.IO.File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-Slow-FSharp-.encrypt") = True Then
                preset2_recorded_scale = "FSharp"

            ElseIf System.IO.File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-Slow-G-.encrypt") = True Then
                preset2_recorded_scale = "G"

            ElseIf System.IO.File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-Slow-GSharp-.encrypt") = True Then
                preset2_recorded_scale = "GSharp"

            ElseIf System.IO.File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-Slow-A-.encrypt") = True Then
                preset2_recorded_scale = "A"

            ElseIf System.IO.File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-Slow-ASharp-.encrypt") = True Then
                preset2_recorded_scale = "ASharp"

            ElseIf System.IO.File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-Slow-B-.encrypt") = True Then
                preset2_recorded_scale = "B"

            ElseIf System.IO.File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-Med-C-.encrypt") = True Then
                preset2_recorded_scale = "C"

            ElseIf System.IO.File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-Med-CSharp-.encrypt") = True Then
                preset2_recorded_scale = "CSharp"

            ElseIf System.IO.File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-Med-D-.encrypt") = True Then
                preset2_recorded_scale = "D"

            ElseIf System.IO.File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-Med-DSharp-.encrypt") = True Then
                preset2_recorded_scale = "DSharp"

            ElseIf System.IO.File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-Med-E-.encrypt") = True Then
                preset2_recorded_scale = "E"

            ElseIf System.IO.File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-Med-F-.encrypt") = True Then
                preset2_recorded_scale = "F"

            ElseIf System.IO.File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-Med-FSharp-.encrypt") = True Then
                preset2_recorded_scale = "FSharp"

            ElseIf System.IO.File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-Med-G-.encrypt") = True Then
                preset2_recorded_scale = "G"

            ElseIf System.IO.File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-Med-GSharp-.encrypt") = True Then
                preset2_recorded_scale = "GSharp"

            ElseIf System.IO.File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-Med-A-.encrypt") = True Then
                preset2_recorded_scale = "A"

            ElseIf System.IO.File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-Med-ASharp-.encrypt") = True Then
                preset2_recorded_scale = "ASharp"

            ElseIf System.IO.File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-Med-B-.encrypt") = True Then
                preset2_recorded_scale = "B"

            ElseIf System.IO.File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-Fast-C-.encrypt") = True Then
                preset2_recorded_scale = "C"

            ElseIf System.IO.File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-Fast-CSharp-.encrypt") = True Then
                preset2_recorded_scale = "CSharp"

            ElseIf System.IO.File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-Fast-D-.encrypt") = True Then
                preset2_recorded_scale = "D"

            ElseIf System.IO.File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-Fast-DSharp-.encrypt") = True Then
                preset2_recorded_scale = "DSharp"

            ElseIf System.IO.File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-Fast-E-.encrypt") = True Then
                preset2_recorded_scale = "E"

            ElseIf System.IO.File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-Fast-F-.encrypt") = True Then
                preset2_recorded_scale = "F"

            ElseIf System.IO.File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-Fast-FSharp-.encrypt") = True Then
                preset2_recorded_scale = "FSharp"

            ElseIf System.IO.File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-Fast-G-.encrypt") = True Then
                preset2_recorded_scale = "G"

            ElseIf System.IO.File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-Fast-GSharp-.encrypt") = True Then
                preset2_recorded_scale = "GSharp"

            ElseIf System.IO.File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-Fast-A-.encrypt") = True Then
                preset2_recorded_scale = "A"

            ElseIf System.IO.File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-Fast-ASharp-.encrypt") = True Then
                preset2_recorded_scale = "ASharp"

            ElseIf System.IO.File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-Fast-B-.encrypt") = True Then
                preset2_recorded_scale = "B"

            ElseIf System.IO.File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-Faster-C-.encrypt") = True Then
                preset2_recorded_scale = "C"

            ElseIf System.IO.File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-Faster-CSharp-.encrypt") = True Then
                preset2_recorded_scale = "CSharp"

            ElseIf System.IO.File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-Faster-D-.encrypt") = True Then
                preset2_recorded_scale = "D"

            ElseIf System.IO.File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-Faster-DSharp-.encrypt") = True Then
                preset2_recorded_scale = "DSharp"

            ElseIf System.IO.File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-Faster-E-.encrypt") = True Then
                preset2_recorded_scale = "E"

            ElseIf System.IO.File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-Faster-F-.encrypt") = True Then
                preset2_recorded_scale = "F"

            ElseIf System.IO.File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-Faster-FSharp-.encrypt") = True Then
                preset2_recorded_scale = "FSharp"

            ElseIf System.IO.File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-Faster-G-.encrypt") = True Then
                preset2_recorded_scale = "G"

            ElseIf System.IO.File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-Faster-GSharp-.encrypt") = True Then
                preset2_recorded_scale = "GSharp"

            ElseIf System.IO.File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-Faster-A-.encrypt") = True Then
                preset2_recorded_scale = "A"

            ElseIf System.IO.File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-Faster-ASharp-.encrypt") = True Then
                preset2_recorded_scale = "ASharp"

            ElseIf System.IO.File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-Faster-B-.encrypt") = True Then
                preset2_recorded_scale = "B"
            Else
                ' When no file matches, preset2_recorded_scale is cleared, so the tempo checks below
                ' find nothing and no key is shown.
                preset2_recorded_scale = ""
                ' The message appears before the tempo checks, which then all fail, so every tempo
                ' button ends disabled.
                MsgBox("File does not exist.")
            End If
            ' With the scale fixed, each tempo is enabled only if a file exists for that same
            ' scale. Continuing the example above, Med-D enables RadioButton6. RadioButton7 stays
            ' off even though -Fast-C- exists, because no -Fast-D- file does.
            If System.IO.File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-Slow-" & preset2_recorded_scale & "-.encrypt") = True Then
                RadioButton8.Enabled = True
            Else
                RadioButton8.Enabled = False
                RadioButton8.Checked = False
            End If
            If System.IO.File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-Med-" & preset2_recorded_scale & "-.encrypt") = True Then
                RadioButton6.Enabled = True
            Else
                RadioButton6.Enabled = False
                RadioButton6.Checked = False
            End If
            If System.IO.File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-Fast-" & preset2_recorded_scale & "-.encrypt") = True Then
                RadioButton7.Enabled = True
            Else
                RadioButton7.Enabled = False
                RadioButton7.Checked = False
            End If
            If System.IO.File.Exists(data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-Faster-" & preset2_recorded_scale & "-.encrypt") = True Then
                RadioButton27.Enabled = True
            Else
                RadioButton27.Enabled = False
                RadioButton27.Checked = False
            End If
            ' The default selection prefers Slow, then Med, Fast and Faster, and records the
            ' matching path in preset2_filename_encrypt. The scale came from a file that was
            ' found, so at least one button is enabled whenever the chain matched. When none is
            ' enabled, preset2_filename_encrypt keeps whatever value it held before.
            If RadioButton8.Enabled = True Then
                preset2_filename_encrypt = data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-Slow-" & preset2_recorded_scale & "-.encrypt"
                RadioButton8.Checked = True
            ElseIf RadioButton6.Enabled = True Then
                preset2_filename_encrypt = data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-Med-" & preset2_recorded_scale & "-.encrypt"
                RadioButton6.Checked = True
            ElseIf RadioButton7.Enabled = True Then
                preset2_filename_encrypt = data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-Fast-" & preset2_recorded_scale & "-.encrypt"
                RadioButton7.Checked = True
            ElseIf RadioButton27.Enabled = True Then
                preset2_filename_encrypt = data_directory & "-Loops-" & ComboBox9.Text & "-" & ComboBox10.Text & "-Faster-" & preset2_recorded_scale & "-.encrypt"
                RadioButton27.Checked = True
            End If
            ' ComboBox2 receives the scale that was found, or an empty string when no file
            ' matched.
            ComboBox2.Text = preset2_recorded_scale
        Else
            ' For other instruments all four tempo buttons stay disabled and unchecked from the
            ' reset above, and no file path is chosen in this handler.
            RadioButton27.Enabled = False
            ComboBox11.Enabled = True
            ' The Contains check skips repeats, so each scale is listed once, in the order of its
            ' first matching preset row.
            For Each scale As String In count3
                If ComboBox11.Items.Contains(scale) = False Then
                    ComboBox11.Items.Add(scale)
                End If
            Next
        End If
    End Sub
End Class
