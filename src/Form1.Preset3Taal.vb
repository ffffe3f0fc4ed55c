' When ComboBox13's selection changes, this handler first resets the speed radio buttons and
' CheckBox3. It then collects the column-3 values of the teststring3_preset rows whose column 2
' equals the selected text, and takes one of two paths. If ComboBox12 names one of four percussion
' instruments, it probes data_directory for loop files by speed and scale. It keeps the first
' scale found in preset3_recorded_scale, enables the speed buttons that have a file in that scale,
' and points preset2_filename_encrypt at the slowest one. Otherwise it fills ComboBox14 with the
' collected values, without duplicates.
Imports Microsoft.Win32
Imports System.IO
Imports System.Drawing.Drawing2D


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on ComboBox13's SelectedIndexChanged, not on a list box. It starts by clearing
    ''' ComboBox14 and by disabling and unchecking CheckBox3 and the four speed radio buttons, so
    ''' each branch below only turns back on what it finds.
    ''' </summary>
    Private Sub ListBox11_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox13.SelectedIndexChanged
        ComboBox14.Items.Clear()
        CheckBox3.Checked = False
        CheckBox3.Enabled = False
        RadioButton11.Enabled = False
        RadioButton12.Enabled = False
        RadioButton15.Enabled = False
        RadioButton28.Enabled = False
        RadioButton11.Checked = False
        RadioButton12.Checked = False
        RadioButton15.Checked = False
        RadioButton28.Checked = False
        Dim x As Integer
        Dim taal_files_count As Integer
        Dim taal_files_read() As String = {}
        Dim taal_files_packed() As String = {}
        Dim taal_files_list() As String = {}
        ' Both work arrays take the row count of teststring3_preset, so the packing index can
        ' never run past the end. Rows that don't match leave Nothing in taal_files_read. For
        ' example, five rows with matches at indexes 1 and 3 give {Nothing, a, Nothing, b,
        ' Nothing}.
        ReDim taal_files_read(teststring3_preset.GetUpperBound(0))
        ReDim taal_files_packed(teststring3_preset.GetUpperBound(0))
        For x = 0 To teststring3_preset.GetUpperBound(0)
            ' Each row is itself an array. Column 2 is compared with the ComboBox13 text as a
            ' whole string, and column 3 holds the value kept for ComboBox14.
            If teststring3_preset(x)(2) = ComboBox13.Text Then
                taal_files_read(x) = teststring3_preset(x)(3)
            End If
        Next x
        For x = 0 To taal_files_read.GetUpperBound(0)
            ' StrComp treats Nothing as an empty string, so this skips both the slots of rows that
            ' didn't match and matched rows whose column 3 is empty.
            If StrComp(taal_files_read(x), "") <> 0 Then
                ' Compacts the kept values to the front. In the example above, packed starts with
                ' {a, b} and taal_files_count ends at 2.
                taal_files_packed(taal_files_count) = taal_files_read(x)
                taal_files_count = taal_files_count + 1
            End If
        Next x
        ' If no row matched, taal_files_count is still 0 and this makes an empty array, so the
        ' list stays empty in the non-percussion branch.
        ReDim taal_files_list(taal_files_count - 1)
        ' Copies only the first taal_files_count entries, so taal_files_list holds exactly the
        ' kept values, {a, b} in the example, with no trailing Nothing slots.
        For x = 0 To taal_files_count - 1
            taal_files_list(x) = taal_files_packed(x)
        Next x

        ' InStr returns 0 when the text is absent, and Not applies to the whole comparison. The
        ' test is therefore true when any of the four names appears anywhere in ComboBox12's text.
        ' In this branch ComboBox14 is blanked and disabled, and taal_files_list is not used.
        If Not InStr(ComboBox12.Text, "Tabla") = 0 Or Not InStr(ComboBox12.Text, "Khanjira") = 0 Or Not InStr(ComboBox12.Text, "Mridangam") = 0 Or Not InStr(ComboBox12.Text, "Ghatam") = 0 Then
            ComboBox14.Text = ""
            ComboBox14.Enabled = False


            ' Names are built by appending directly to data_directory with no separator added.
            ' With ComboBox12 "Tabla" and ComboBox13 "X", the first probe is data_directory
            ' followed by "-Loops-Tabla-X-Slow-C-.encrypt". The chain goes speed first (Slow, Med,
            ' Fast, Faster) and then scale C to B within each speed. So if only Med-D and Fast-C
            ' exist, D is chosen.
            If File.Exists(data_directory & "-Loops-" & ComboBox12.Text & "-" & ComboBox13.Text & "-Slow-" & "C" & "-.encrypt") Then
                preset3_recorded_scale = "C"
            ElseIf File.Exists(data_directory & "-Loops-" & ComboBox12.Text & "-" & ComboBox13.Text & "-Slow-" & "CSharp" & "-.encrypt") Then
                preset3_recorded_scale = "CSharp"
            ElseIf File.Exists(data_directory & "-Loops-" & ComboBox12.Text & "-" & ComboBox13.Text & "-Slow-" & "D" & "-.encrypt") Then
                preset3_recorded_scale = "D"
            ElseIf File.Exists(data_directory & "-Loops-" & ComboBox12.Text & "-" & ComboBox13.Text & "-Slow-" & "DSharp" & "-.encrypt") Then
                preset3_recorded_scale = "DSharp"
            ElseIf File.Exists(data_directory & "-Loops-" & ComboBox12.Text & "-" & ComboBox13.Text & "-Slow-" & "E" & "-.encrypt") Then
                preset3_recorded_scale = "E"
            ElseIf File.Exists(data_directory & "-Loops-" & ComboBox12.Text & "-" & ComboBox13.Text & "-Slow-" & "F" & "-.encrypt") Then
                preset3_recorded_scale = "F"
            ElseIf File.Exists(data_directory & "-Loops-" & ComboBox12.Text & "-" & ComboBox13.Text & "-Slow-" & "FSharp" & "-.encrypt") Then
                preset3_recorded_scale = "FSharp"
            ElseIf File.Exists(data_directory & "-Loops-" & ComboBox12.Text & "-" & ComboBox13.Text & "-Slow-" & "G" & "-.encrypt") Then
                preset3_recorded_scale = "G"
            ElseIf File.Exists(data_directory & "-Loops-" & ComboBox12.Text & "-" & ComboBox13.Text & "-Slow-" & "GSharp" & "-.encrypt") Then
                preset3_recorded_scale = "GSharp"
            ElseIf File.Exists(data_directory & "-Loops-" & ComboBox12.Text & "-" & ComboBox13.Text & "-Slow-" & "A" & "-.encrypt") Then
                preset3_recorded_scale = "A"
            ElseIf File.Exists(data_directory & "-Loops-" & ComboBox12.Text & "-" & ComboBox13.Text & "-Slow-" & "ASharp" & "-.encrypt") Then
                preset3_recorded_scale = "ASharp"
            ElseIf File.Exists(data_directory & "-Loops-" & ComboBox12.Text & "-" & ComboBox13.Text & "-Slow-" & "B" & "-.encrypt") Then
                preset3_recorded_scale = "B"


            ElseIf File.Exists(data_directory & "-Loops-" & ComboBox12.Text & "-" & ComboBox13.Text & "-Med-" & "C" & "-.encrypt") Then
                preset3_recorded_scale = "C"
            ElseIf File.Exists(data_directory & "-Loops-" & ComboBox12.Text & "-" & ComboBox13.Text & "-Med-" & "CSharp" & "-.encrypt") Then
                preset3_recorded_scale = "CSharp"
            ElseIf File.Exists(data_directory & "-Loops-" & ComboBox12.Text & "-" & ComboBox13.Text & "-Med-" & "D" & "-.encrypt") Then
                preset3_recorded_scale = "D"
            ElseIf File.Exists(data_directory & "-Loops-" & ComboBox12.Text & "-" & ComboBox13.Text & "-Med-" & "DSharp" & "-.encrypt") Then
                preset3_recorded_scale = "DSharp"
            ElseIf File.Exists(data_directory & "-Loops-" & ComboBox12.Text & "-" & ComboBox13.Text & "-Med-" & "E" & "-.encrypt") Then
                preset3_recorded_scale = "E"
            ElseIf File.Exists(data_directory & "-Loops-" & ComboBox12.Text & "-" & ComboBox13.Text & "-Med-" & "F" & "-.encrypt") Then
                preset3_recorded_scale = "F"
            ElseIf File.Exists(data_directory & "-Loops-" & ComboBox12.Text & "-" & ComboBox13.Text & "-Med-" & "FSharp" & "-.encrypt") Then
                preset3_recorded_scale = "FSharp"
            ElseIf File.Exists(data_directory & "-Loops-" & ComboBox12.Text & "-" & ComboBox13.Text & "-Med-" & "G" & "-.encrypt") Then
                preset3_recorded_scale = "G"
            ElseIf File.Exists(data_directory & "-Loops-" & ComboBox12.Text & "-" & ComboBox13.Text & "-Med-" & "GSharp" & "-.encrypt") Then
                preset3_recorded_scale = "GSharp"
            ElseIf File.Exists(data_directory & "-Loops-" & ComboBox12.Text & "-" & ComboBox13.Text & "-Med-" & "A" & "-.encrypt") Then
                preset3_recorded_scale = "A"
            ElseIf File.Exists(data_directory & "-Loops-" & ComboBox12.Text & "-" & ComboBox13.Text & "-Med-" & "ASharp" & "-.encrypt") Then
                preset3_recorded_scale = "ASharp"
            ElseIf File.Exists(data_directory & "-Loops-" & ComboBox12.Text & "-" & ComboBox13.Text & "-Med-" & "B" & "-.encrypt") Then
                preset3_recorded_scale = "B"


            ElseIf File.Exists(data_directory & "-Loops-" & ComboBox12.Text & "-" & ComboBox13.Text & "-Fast-" & "C" & "-.encrypt") Then
                preset3_recorded_scale = "C"
            ElseIf File.Exists(data_directory & "-Loops-" & ComboBox12.Text & "-" & ComboBox13.Text & "-Fast-" & "CSharp" & "-.encrypt") Then
                preset3_recorded_scale = "CSharp"
            ElseIf File.Exists(data_directory & "-Loops-" & ComboBox12.Text & "-" & ComboBox13.Text & "-Fast-" & "D" & "-.encrypt") Then
                preset3_recorded_scale = "D"
            ElseIf File.Exists(data_directory & "-Loops-" & ComboBox12.Text & "-" & ComboBox13.Text & "-Fast-" & "DSharp" & "-.encrypt") Then
                preset3_recorded_scale = "DSharp"
            ElseIf File.Exists(data_directory & "-Loops-" & ComboBox12.Text & "-" & ComboBox13.Text & "-Fast-" & "E" & "-.encrypt") Then
                preset3_recorded_scale = "E"
            ElseIf File.Exists(data_directory & "-Loops-" & ComboBox12.Text & "-" & ComboBox13.Text & "-Fast-" & "F" & "-.encrypt") Then
                preset3_recorded_scale = "F"
            ElseIf File.Exists(data_directory & "-Loops-" & ComboBox12.Text & "-" & ComboBox13.Text & "-Fast-" & "FSharp" & "-.encrypt") Then
                preset3_recorded_scale = "FSharp"
            ElseIf File.Exists(data_directory & "-Loops-" & ComboBox12.Text & "-" & ComboBox13.Text & "-Fast-" & "G" & "-.encrypt") Then
                preset3_recorded_scale = "G"
            ElseIf File.Exists(data_directory & "-Loops-" & ComboBox12.Text & "-" & ComboBox13.Text & "-Fast-" & "GSharp" & "-.encrypt") Then
                preset3_recorded_scale = "GSharp"
            ElseIf File.Exists(data_directory & "-Loops-" & ComboBox12.Text & "-" & ComboBox13.Text & "-Fast-" & "A" & "-.encrypt") Then
                preset3_recorded_scale = "A"
            ElseIf File.Exists(data_directory & "-Loops-" & ComboBox12.Text & "-" & ComboBox13.Text & "-Fast-" & "ASharp" & "-.encrypt") Then
                preset3_recorded_scale = "ASharp"
            ElseIf File.Exists(data_directory & "-Loops-" & ComboBox12.Text & "-" & ComboBox13.Text & "-Fast-" & "B" & "-.encrypt") Then
                preset3_recorded_scale = "B"


            ElseIf File.Exists(data_directory & "-Loops-" & ComboBox12.Text & "-" & ComboBox13.Text & "-Faster-" & "C" & "-.encrypt") Then
                preset3_recorded_scale = "C"
            ElseIf File.Exists(data_directory & "-Loops-" & ComboBox12.Text & "-" & ComboBox13.Text & "-Faster-" & "CSharp" & "-.encrypt") Then
                preset3_recorded_scale = "CSharp"
            ElseIf File.Exists(data_directory & "-Loops-" & ComboBox12.Text & "-" & ComboBox13.Text & "-Faster-" & "D" & "-.encrypt") Then
                preset3_recorded_scale = "D"
            ElseIf File.Exists(data_directory & "-Loops-" & ComboBox12.Text & "-" & ComboBox13.Text & "-Faster-" & "DSharp" & "-.encrypt") Then
                preset3_recorded_scale = "DSharp"
            ElseIf File.Exists(data_directory & "-Loops-" & ComboBox12.Text & "-" & ComboBox13.Text & "-Faster-" & "E" & "-.encrypt") Then
                preset3_recorded_scale = "E"
            ElseIf File.Exists(data_directory & "-Loops-" & ComboBox12.Text & "-" & ComboBox13.Text & "-Faster-" & "F" & "-.encrypt") Then
                preset3_recorded_scale = "F"
            ElseIf File.Exists(data_directory & "-Loops-" & ComboBox12.Text & "-" & ComboBox13.Text & "-Faster-" & "FSharp" & "-.encrypt") Then
                preset3_recorded_scale = "FSharp"
            ElseIf File.Exists(data_directory & "-Loops-" & ComboBox12.Text & "-" & ComboBox13.Text & "-Faster-" & "G" & "-.encrypt") Then
                preset3_recorded_scale = "G"
            ElseIf File.Exists(data_directory & "-Loops-" & ComboBox12.Text & "-" & ComboBox13.Text & "-Faster-" & "GSharp" & "-.encrypt") Then
                preset3_recorded_scale = "GSharp"
            ElseIf File.Exists(data_directory & "-Loops-" & ComboBox12.Text & "-" & ComboBox13.Text & "-Faster-" & "A" & "-.encrypt") Then
                preset3_recorded_scale = "A"
            ElseIf File.Exists(data_directory & "-Loops-" & ComboBox12.Text & "-" & ComboBox13.Text & "-Faster-" & "ASharp" & "-.encrypt") Then
                preset3_recorded_scale = "ASharp"
            ElseIf File.Exists(data_directory & "-Loops-" & ComboBox12.Text & "-" & ComboBox13.Text & "-Faster-" & "B" & "-.encrypt") Then
                preset3_recorded_scale = "B"
            Else
                ' None of the 48 speed and scale names exists. The handler stops with every speed
                ' button disabled and ComboBox14 disabled, and preset3_recorded_scale and
                ' preset2_filename_encrypt keep their earlier values.
                MsgBox("File does not exist.")
                Exit Sub
            End If

            ' With the scale now fixed, each speed is checked again for that scale only. A speed
            ' whose files exist only in other scales stays disabled.
            If File.Exists(data_directory & "-Loops-" & ComboBox12.Text & "-" & ComboBox13.Text & "-Slow-" & preset3_recorded_scale & "-.encrypt") Then
                RadioButton15.Enabled = True
            Else
                RadioButton15.Enabled = False
                RadioButton15.Checked = False
            End If

            ' Same check for Med. It is always enabled when the scale was found in the Med block.
            If File.Exists(data_directory & "-Loops-" & ComboBox12.Text & "-" & ComboBox13.Text & "-Med-" & preset3_recorded_scale & "-.encrypt") Then
                RadioButton11.Enabled = True
            Else
                RadioButton11.Enabled = False
                RadioButton11.Checked = False
            End If

            ' Same check for Fast. Its file may exist even when the scale was found at Slow.
            If File.Exists(data_directory & "-Loops-" & ComboBox12.Text & "-" & ComboBox13.Text & "-Fast-" & preset3_recorded_scale & "-.encrypt") Then
                RadioButton12.Enabled = True
            Else
                RadioButton12.Enabled = False
                RadioButton12.Checked = False
            End If
            ' Same check for Faster, the last speed in the probe order.
            If File.Exists(data_directory & "-Loops-" & ComboBox12.Text & "-" & ComboBox13.Text & "-Faster-" & preset3_recorded_scale & "-.encrypt") Then
                RadioButton28.Enabled = True
            Else
                RadioButton28.Enabled = False
                RadioButton28.Checked = False
            End If
            ' Picks the slowest enabled speed, in the order Slow, Med, Fast, Faster. The file the
            ' scale was found through is in that scale, so at least one button is enabled and
            ' preset2_filename_encrypt is always set here. For example, with only Med-D and Fast-D
            ' present, it picks Med.
            If RadioButton15.Enabled = True Then
                preset2_filename_encrypt = data_directory & "-Loops-" & ComboBox12.Text & "-" & ComboBox13.Text & "-Slow-" & preset3_recorded_scale & "-.encrypt"
                RadioButton15.Checked = True
            ElseIf RadioButton11.Enabled = True Then
                preset2_filename_encrypt = data_directory & "-Loops-" & ComboBox12.Text & "-" & ComboBox13.Text & "-Med-" & preset3_recorded_scale & "-.encrypt"
                RadioButton11.Checked = True
            ElseIf RadioButton12.Enabled = True Then
                preset2_filename_encrypt = data_directory & "-Loops-" & ComboBox12.Text & "-" & ComboBox13.Text & "-Fast-" & preset3_recorded_scale & "-.encrypt"
                RadioButton12.Checked = True
            ElseIf RadioButton28.Enabled = True Then
                preset2_filename_encrypt = data_directory & "-Loops-" & ComboBox12.Text & "-" & ComboBox13.Text & "-Faster-" & preset3_recorded_scale & "-.encrypt"
                RadioButton28.Checked = True
            End If
            ' Shows the found scale name, such as "CSharp", in ComboBox3 exactly as used in the
            ' file names.
            ComboBox3.Text = preset3_recorded_scale
        Else
            ' Non-percussion path. Slow, Med and Fast stay disabled from the reset at the top, and
            ' ComboBox14 is re-enabled for the list.
            RadioButton28.Enabled = False
            ComboBox14.Enabled = True
            For Each item As String In taal_files_list
                ' The Contains check drops repeats, so collected values {a, b, a} add only a and
                ' b, in first-seen order.
                If Not ComboBox14.Items.Contains(item) Then
                    ComboBox14.Items.Add(item)
                End If
            Next
        End If
    End Sub

End Class
