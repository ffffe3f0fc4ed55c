' Drives the preset-3 loop selection, the tempo scroll bar and the tanpura scroll bars on the
' form. When ComboBox14 changes, the handler probes data_directory for encrypted loop files named
' from three combo selections. It uses them to find the recorded scale and which of the Slow, Med
' and Fast tempos exist, then enables and checks the matching radio buttons. Checking a tempo
' radio button resets TextBox10 and VScrollBar3 to a baseline, and VScrollBar3_Scroll recomputes
' the displayed beat rate from there. The tanpura scroll bars map inverted bar positions onto
' playerTanpura's pitch and volume.
Imports System.IO
Imports VB = Microsoft.VisualBasic
Imports System.Security.Cryptography
Imports GalraRo.libZPlay


Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Probes file names of the form data_directory + "-Loops-" + ComboBox12 + "-" + ComboBox13 +
    ''' "-" + ComboBox14 + "-" + tempo + "-" + scale + "-.encrypt". It tries Slow, then Med, then
    ''' Fast, and within each tempo the twelve scales from C to B; the first file found sets
    ''' preset3_recorded_scale. For example, selections X, Y, Z with only a Med D file give
    ''' data_directory + "-Loops-X-Y-Z-Med-D-.encrypt" and scale "D".
    ''' </summary>
    Private Sub ComboBox14_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox14.SelectedIndexChanged
        Dim i, a As Integer
        Dim teststring3_reshape() As String
        teststring3_reshape = New String() {}
        Dim teststring3_speed() As String
        teststring3_speed = New String() {}
        Dim teststring3_vol() As String
        teststring3_vol = New String() {}

        ' Both arrays are sized to the full preset table so that index i can be reused directly in
        ' the filter loop.
        ReDim teststring3_reshape(teststring3_preset.GetUpperBound(0))
        ReDim teststring3_speed(teststring3_preset.GetUpperBound(0))

        ' Keeps field 4 only for rows whose field 3 matches ComboBox14 and field 2 matches
        ' ComboBox13; other slots stay Nothing.
        For i = 0 To teststring3_preset.GetUpperBound(0)
            If teststring3_preset(i)(3) = ComboBox14.Text And teststring3_preset(i)(2) = ComboBox13.Text Then

                teststring3_reshape(i) = teststring3_preset(i)(4)
            End If
        Next

        ' StrComp treats Nothing as an empty string and returns 0 for it, so only filled slots are
        ' packed to the front, with a counting them.
        For i = 0 To teststring3_reshape.GetUpperBound(0)
            If StrComp(teststring3_reshape(i), "") Then
                teststring3_speed(a) = teststring3_reshape(i)
                a = a + 1
            End If
        Next


        ' When no row matched, a is 0 and this produces an empty array.
        ReDim teststring3_vol(a - 1)
        For i = 0 To a - 1
            teststring3_vol(i) = teststring3_speed(i)
        Next


        'filename check starts

        If File.Exists(data_directory + "-Loops-" + ComboBox12.Text + "-" + ComboBox13.Text + "-" + ComboBox14.Text + "-" + "Slow" + "-C-.encrypt") Then
            preset3_recorded_scale = "C"

        ElseIf File.Exists(data_directory + "-Loops-" + ComboBox12.Text + "-" + ComboBox13.Text + "-" + ComboBox14.Text + "-" + "Slow" + "-CSharp-.encrypt") Then
            preset3_recorded_scale = "CSharp"

        ElseIf File.Exists(data_directory + "-Loops-" + ComboBox12.Text + "-" + ComboBox13.Text + "-" + ComboBox14.Text + "-" + "Slow" + "-D-.encrypt") Then
            preset3_recorded_scale = "D"

        ElseIf File.Exists(data_directory + "-Loops-" + ComboBox12.Text + "-" + ComboBox13.Text + "-" + ComboBox14.Text + "-" + "Slow" + "-DSharp-.encrypt") Then
            preset3_recorded_scale = "DSharp"

        ElseIf File.Exists(data_directory + "-Loops-" + ComboBox12.Text + "-" + ComboBox13.Text + "-" + ComboBox14.Text + "-" + "Slow" + "-E-.encrypt") Then
            preset3_recorded_scale = "E"

        ElseIf File.Exists(data_directory + "-Loops-" + ComboBox12.Text + "-" + ComboBox13.Text + "-" + ComboBox14.Text + "-" + "Slow" + "-F-.encrypt") Then
            preset3_recorded_scale = "F"

        ElseIf File.Exists(data_directory + "-Loops-" + ComboBox12.Text + "-" + ComboBox13.Text + "-" + ComboBox14.Text + "-" + "Slow" + "-FSharp-.encrypt") Then
            preset3_recorded_scale = "FSharp"

        ElseIf File.Exists(data_directory + "-Loops-" + ComboBox12.Text + "-" + ComboBox13.Text + "-" + ComboBox14.Text + "-" + "Slow" + "-G-.encrypt") Then
            preset3_recorded_scale = "G"

        ElseIf File.Exists(data_directory + "-Loops-" + ComboBox12.Text + "-" + ComboBox13.Text + "-" + ComboBox14.Text + "-" + "Slow" + "-GSharp-.encrypt") Then
            preset3_recorded_scale = "GSharp"

        ElseIf File.Exists(data_directory + "-Loops-" + ComboBox12.Text + "-" + ComboBox13.Text + "-" + ComboBox14.Text + "-" + "Slow" + "-A-.encrypt") Then
            preset3_recorded_scale = "A"

        ElseIf File.Exists(data_directory + "-Loops-" + ComboBox12.Text + "-" + ComboBox13.Text + "-" + ComboBox14.Text + "-" + "Slow" + "-ASharp-.encrypt") Then
            preset3_recorded_scale = "ASharp"

        ElseIf File.Exists(data_directory + "-Loops-" + ComboBox12.Text + "-" + ComboBox13.Text + "-" + ComboBox14.Text + "-" + "Slow" + "-B-.encrypt") Then
            preset3_recorded_scale = "B"

            'med starts
        ElseIf File.Exists(data_directory + "-Loops-" + ComboBox12.Text + "-" + ComboBox13.Text + "-" + ComboBox14.Text + "-" + "Med" + "-C-.encrypt") Then
            preset3_recorded_scale = "C"

        ElseIf File.Exists(data_directory + "-Loops-" + ComboBox12.Text + "-" + ComboBox13.Text + "-" + ComboBox14.Text + "-" + "Med" + "-CSharp-.encrypt") Then
            preset3_recorded_scale = "CSharp"

        ElseIf File.Exists(data_directory + "-Loops-" + ComboBox12.Text + "-" + ComboBox13.Text + "-" + ComboBox14.Text + "-" + "Med" + "-D-.encrypt") Then
            preset3_recorded_scale = "D"

        ElseIf File.Exists(data_directory + "-Loops-" + ComboBox12.Text + "-" + ComboBox13.Text + "-" + ComboBox14.Text + "-" + "Med" + "-DSharp-.encrypt") Then
            preset3_recorded_scale = "DSharp"

        ElseIf File.Exists(data_directory + "-Loops-" + ComboBox12.Text + "-" + ComboBox13.Text + "-" + ComboBox14.Text + "-" + "Med" + "-E-.encrypt") Then
            preset3_recorded_scale = "E"

        ElseIf File.Exists(data_directory + "-Loops-" + ComboBox12.Text + "-" + ComboBox13.Text + "-" + ComboBox14.Text + "-" + "Med" + "-F-.encrypt") Then
            preset3_recorded_scale = "F"

        ElseIf File.Exists(data_directory + "-Loops-" + ComboBox12.Text + "-" + ComboBox13.Text + "-" + ComboBox14.Text + "-" + "Med" + "-FSharp-.encrypt") Then
            preset3_recorded_scale = "FSharp"

        ElseIf File.Exists(data_directory + "-Loops-" + ComboBox12.Text + "-" + ComboBox13.Text + "-" + ComboBox14.Text + "-" + "Med" + "-G-.encrypt") Then
            preset3_recorded_scale = "G"

        ElseIf File.Exists(data_directory + "-Loops-" + ComboBox12.Text + "-" + ComboBox13.Text + "-" + ComboBox14.Text + "-" + "Med" + "-GSharp-.encrypt") Then
            preset3_recorded_scale = "GSharp"

        ElseIf File.Exists(data_directory + "-Loops-" + ComboBox12.Text + "-" + ComboBox13.Text + "-" + ComboBox14.Text + "-" + "Med" + "-A-.encrypt") Then
            preset3_recorded_scale = "A"

        ElseIf File.Exists(data_directory + "-Loops-" + ComboBox12.Text + "-" + ComboBox13.Text + "-" + ComboBox14.Text + "-" + "Med" + "-ASharp-.encrypt") Then
            preset3_recorded_scale = "ASharp"

        ElseIf File.Exists(data_directory + "-Loops-" + ComboBox12.Text + "-" + ComboBox13.Text + "-" + ComboBox14.Text + "-" + "Med" + "-B-.encrypt") Then
            preset3_recorded_scale = "B"

            'fast starts
        ElseIf File.Exists(data_directory + "-Loops-" + ComboBox12.Text + "-" + ComboBox13.Text + "-" + ComboBox14.Text + "-" + "Fast" + "-C-.encrypt") Then
            preset3_recorded_scale = "C"

        ElseIf File.Exists(data_directory + "-Loops-" + ComboBox12.Text + "-" + ComboBox13.Text + "-" + ComboBox14.Text + "-" + "Fast" + "-CSharp-.encrypt") Then
            preset3_recorded_scale = "CSharp"

        ElseIf File.Exists(data_directory + "-Loops-" + ComboBox12.Text + "-" + ComboBox13.Text + "-" + ComboBox14.Text + "-" + "Fast" + "-D-.encrypt") Then
            preset3_recorded_scale = "D"

        ElseIf File.Exists(data_directory + "-Loops-" + ComboBox12.Text + "-" + ComboBox13.Text + "-" + ComboBox14.Text + "-" + "Fast" + "-DSharp-.encrypt") Then
            preset3_recorded_scale = "DSharp"

        ElseIf File.Exists(data_directory + "-Loops-" + ComboBox12.Text + "-" + ComboBox13.Text + "-" + ComboBox14.Text + "-" + "Fast" + "-E-.encrypt") Then
            preset3_recorded_scale = "E"

        ElseIf File.Exists(data_directory + "-Loops-" + ComboBox12.Text + "-" + ComboBox13.Text + "-" + ComboBox14.Text + "-" + "Fast" + "-F-.encrypt") Then
            preset3_recorded_scale = "F"

        ElseIf File.Exists(data_directory + "-Loops-" + ComboBox12.Text + "-" + ComboBox13.Text + "-" + ComboBox14.Text + "-" + "Fast" + "-FSharp-.encrypt") Then
            preset3_recorded_scale = "FSharp"

        ElseIf File.Exists(data_directory + "-Loops-" + ComboBox12.Text + "-" + ComboBox13.Text + "-" + ComboBox14.Text + "-" + "Fast" + "-G-.encrypt") Then
            preset3_recorded_scale = "G"

        ElseIf File.Exists(data_directory + "-Loops-" + ComboBox12.Text + "-" + ComboBox13.Text + "-" + ComboBox14.Text + "-" + "Fast" + "-GSharp-.encrypt") Then
            preset3_recorded_scale = "GSharp"

        ElseIf File.Exists(data_directory + "-Loops-" + ComboBox12.Text + "-" + ComboBox13.Text + "-" + ComboBox14.Text + "-" + "Fast" + "-A-.encrypt") Then
            preset3_recorded_scale = "A"

        ElseIf File.Exists(data_directory + "-Loops-" + ComboBox12.Text + "-" + ComboBox13.Text + "-" + ComboBox14.Text + "-" + "Fast" + "-ASharp-.encrypt") Then
            preset3_recorded_scale = "ASharp"

        ElseIf File.Exists(data_directory + "-Loops-" + ComboBox12.Text + "-" + ComboBox13.Text + "-" + ComboBox14.Text + "-" + "Fast" + "-B-.encrypt") Then
            preset3_recorded_scale = "B"

        Else
            ' If no file is found for any tempo or scale, preset3_recorded_scale keeps its value
            ' from an earlier selection, and the names built below still use it.
            MsgBox("File does not exist.")
        End If
        'filename check ends

        preset3_filename_intro = data_directory + "-Loops-" + ComboBox12.Text + "-" + ComboBox13.Text + "-" + ComboBox14.Text + "-" + "intro-" + preset3_recorded_scale + "-" + ".mp3"
        ' The existence test uses the .encrypt name, but DeCryptFile is handed the .mp3 name held
        ' in preset3_filename_intro.
        If File.Exists(data_directory + "-Loops-" + ComboBox12.Text + "-" + ComboBox13.Text + "-" + ComboBox14.Text + "-" + "intro-" + preset3_recorded_scale + "-" + ".encrypt") Then
            DeCryptFile(preset3_filename_intro)

        End If
        ' CheckBox3 depends on the .mp3 intro being present after the decryption step, not on the
        ' .encrypt file.
        If File.Exists(preset3_filename_intro) Then
            CheckBox3.Enabled = True
        Else
            CheckBox3.Enabled = False
        End If
        ' Each tempo button is enabled only if its loop exists for the chosen scale; a disabled
        ' button is also unchecked so it cannot remain selected.
        If File.Exists(data_directory + "-Loops-" + ComboBox12.Text + "-" + ComboBox13.Text + "-" + ComboBox14.Text + "-" + "Slow" + "-" + preset3_recorded_scale + "-" + ".encrypt") Then
            RadioButton15.Enabled = True

        Else
            RadioButton15.Enabled = False
            RadioButton15.Checked = False
        End If

        If File.Exists(data_directory + "-Loops-" + ComboBox12.Text + "-" + ComboBox13.Text + "-" + ComboBox14.Text + "-" + "Med" + "-" + preset3_recorded_scale + "-" + ".encrypt") Then
            RadioButton11.Enabled = True

        Else
            RadioButton11.Enabled = False
            RadioButton11.Checked = False
        End If

        If File.Exists(data_directory + "-Loops-" + ComboBox12.Text + "-" + ComboBox13.Text + "-" + ComboBox14.Text + "-" + "Fast" + "-" + preset3_recorded_scale + "-" + ".encrypt") Then
            RadioButton12.Enabled = True

        Else
            RadioButton12.Enabled = False
            RadioButton12.Checked = False
        End If

        ' Selects the first available tempo in the order Slow, Med, Fast. Setting Checked raises
        ' that button's CheckedChanged handler, which resets TextBox10 and VScrollBar3. If no
        ' tempo is enabled, preset1_filename_encrypt keeps its previous value.
        If RadioButton15.Enabled Then
            preset1_filename_encrypt = data_directory + "-Loops-" + ComboBox12.Text + "-" + ComboBox13.Text + "-" + ComboBox14.Text + "-" + "Slow" + "-" + preset3_recorded_scale + "-" + ".encrypt"
            RadioButton15.Checked = True
        ElseIf RadioButton11.Enabled Then
            preset1_filename_encrypt = data_directory + "-Loops-" + ComboBox12.Text + "-" + ComboBox13.Text + "-" + ComboBox14.Text + "-" + "Med" + "-" + preset3_recorded_scale + "-" + ".encrypt"
            RadioButton11.Checked = True
        ElseIf RadioButton12.Enabled Then
            preset1_filename_encrypt = data_directory + "-Loops-" + ComboBox12.Text + "-" + ComboBox13.Text + "-" + ComboBox14.Text + "-" + "Fast" + "-" + preset3_recorded_scale + "-" + ".encrypt"
            RadioButton12.Checked = True
        End If

        ' Mirrors the detected scale into ComboBox3.
        ComboBox3.Text = preset3_recorded_scale

    End Sub



    ''' <summary>
    ''' Recomputes the beats-per-minute shown in TextBox10 from the scroll position and the tempo
    ''' picked by the radio buttons. If no tempo button is checked, the key stays "Slow".
    ''' </summary>
    Private Sub VScrollBar3_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles VScrollBar3.Scroll
        Dim beat_temp As Integer
        Dim key_string As String = "Slow"

        ' The bar is inverted: Value 200, the baseline the radio handlers set, gives 100, and
        ' moving the thumb up raises the number.
        vscrollbar3_temp = 300 - CType(sender, VScrollBar).Value
        If RadioButton11.Checked Then
            key_string = "Med"
        ElseIf RadioButton15.Checked Then
            key_string = "Slow"
        ElseIf RadioButton12.Checked Then
            key_string = "Fast"
        ElseIf RadioButton28.Checked Then
            key_string = "Faster"
        End If

        ' The formula below uses tempo_cycle_ms and beat_per_cycle as they stand after this call.
        SelectBeatAndTempo(ComboBox13.Text, key_string)

        ' This reduces to 600 * beat_per_cycle * vscrollbar3_temp / tempo_cycle_ms. For example,
        ' tempo_cycle_ms 4000 and beat_per_cycle 4 give 60 at vscrollbar3_temp 100 and 90 at 150.
        beat_temp = CInt(60 / ((100 * tempo_cycle_ms) / vscrollbar3_temp / 1000 / beat_per_cycle))
        ' InStr with vbBinaryCompare is case-sensitive. For Slow loops marked _30BPM or _15BPM,
        ' the shown rate is halved or quartered, so 60 becomes 30 or 15, matching the values
        ' RadioButton15_CheckedChanged writes. The division yields a Double, so an odd beat_temp
        ' such as 61 shows as 30.5.
        If (InStr(ComboBox13.Text, "_30BPM", vbBinaryCompare) <> 0) And RadioButton15.Checked Then
            TextBox10.Text = beat_temp / 2
        ElseIf (InStr(ComboBox13.Text, "_15BPM", vbBinaryCompare) <> 0) And RadioButton15.Checked Then
            TextBox10.Text = beat_temp / 4
        Else
            TextBox10.Text = beat_temp
        End If

    End Sub

    Private Sub VScrollBar4_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs)


    End Sub



    ''' <summary>
    ''' CheckedChanged fires when the button is checked and again when it is unchecked. This body
    ''' therefore also runs when Fast is deselected.
    ''' </summary>
    Private Sub RadioButton12_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton12.CheckedChanged
        TextBox10.Text = "240"
        ' Value 200 pairs with vscrollbar3_temp 100 (300 - 200), so the stored baseline and the
        ' bar position agree before the next scroll.
        VScrollBar3.Value = 200
        vscrollbar3_temp = 100

        ' The Fast tempo forces RadioButton10 and disables RadioButton9; the Med and Slow handlers
        ' re-enable RadioButton9.
        RadioButton10.Checked = True
        RadioButton9.Enabled = False

    End Sub

    Private Sub RadioButton11_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton11.CheckedChanged
        TextBox10.Text = "120"
        VScrollBar3.Value = 200
        vscrollbar3_temp = 100
        RadioButton9.Enabled = True

    End Sub

    ''' <summary>
    ''' Sets the Slow baseline text from the same _30BPM and _15BPM markers that VScrollBar3_Scroll
    ''' uses, giving 30, 15 or otherwise 60.
    ''' </summary>
    Private Sub RadioButton15_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton15.CheckedChanged

        RadioButton9.Enabled = True
        If InStr(ComboBox13.Text, "_30BPM", vbBinaryCompare) <> 0 Then TextBox10.Text = "30" Else If InStr(ComboBox13.Text, "_15BPM", vbBinaryCompare) <> 0 Then TextBox10.Text = "15" Else TextBox10.Text = "60"


        VScrollBar3.Value = 200
        vscrollbar3_temp = 100
    End Sub



    Private Sub TanpuraPitchScroll_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles TanpuraPitchScroll.Scroll
        ' The bar is inverted. With Maximum 200, Value 100 gives CInt(99.9) = 100 and Value 0
        ' gives CInt(199.8) = 200.
        If playerTanpura IsNot Nothing Then playerTanpura.SetPitch(CInt((TanpuraPitchScroll.Maximum - CType(sender, VScrollBar).Value) * 0.999))

    End Sub

    Private Sub TanpuraVolScroll_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles TanpuraVolScroll.Scroll
        ' The same inverted value, 100 - Value, goes to both the left and right channels, so Value
        ' 0 gives 100 on each side.
        playerTanpura.SetPlayerVolume(100 - CType(sender, VScrollBar).Value, 100 - CType(sender, VScrollBar).Value)
    End Sub

    ''' <summary>
    ''' Positions the pitch bar so that Maximum - Value equals 100 * freq / 138.59. Setting Value
    ''' raises ValueChanged, not Scroll, so this does not call SetPitch by itself.
    ''' </summary>
    Private Sub ChangeScaleTanpura(ByVal freq As Double)
        Dim freqB As Double = 138.59
        ' A freq of 138.59 puts Value at Maximum - 100, and 146.83 gives CInt(105.9) = 106. A
        ' result outside Minimum to Maximum makes the Value setter throw
        ' ArgumentOutOfRangeException.
        TanpuraPitchScroll.Value = CInt(TanpuraPitchScroll.Maximum - (100 * freq / freqB))

    End Sub


End Class
