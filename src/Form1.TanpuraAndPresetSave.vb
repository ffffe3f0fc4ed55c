' Runs a looping tanpura drone through playerTanpura from the form's controls, and writes the
' preset panel's settings to a text file. Turning TanpuraOn on enables the note buttons and scroll
' bars, opens and loops the audio file, and turning it off stops playback and clears every note
' button. Each note handler passes its frequency to ChangeScaleTanpura and then reapplies the
' pitch scroll bar, so the drone pitch always reflects the scroll position. PresetChangeScale
' moves the main player's pitch by the ratio between a target note and a recorded note. Button12
' picks a path and hands it to SaveToFile, which builds the whole file in memory before writing
' it.
Option Strict Off
Option Explicit On
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Both branches switch the same seventeen note buttons and ComboBox4 together. Turning on also
    ''' enables the pitch and volume scroll bars and forces LockOn on; turning off reverses each of
    ''' these.
    ''' </summary>
    Private Sub TanpuraOn_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TanpuraOn.CheckedChanged
        Dim start_TStreamTime As libZPlay.TStreamTime
        start_TStreamTime = New libZPlay.TStreamTime
        Dim end_TStreamTime As libZPlay.TStreamTime
        end_TStreamTime = New libZPlay.TStreamTime
        Dim end_playback_pos As libZPlay.TStreamTime
        end_playback_pos = New libZPlay.TStreamTime

        If TanpuraOn.Checked = True Then

            ' LockOn is set before anything else in this branch, so by the Kharaj check below it
            ' is already on.
            LockOn.Checked = True

            TanpuraCSHigh.Enabled = True
            TanpuraCHigh.Enabled = True
            TanpuraB.Enabled = True
            TanpuraAS.Enabled = True
            TanpuraA.Enabled = True
            TanpuraGS.Enabled = True
            TanpuraG.Enabled = True
            TanpuraFS.Enabled = True
            TanpuraF.Enabled = True
            TanpuraE.Enabled = True
            TanpuraDS.Enabled = True
            TanpuraD.Enabled = True
            TanpuraCS.Enabled = True
            TanpuraC.Enabled = True
            TanpuraBLow.Enabled = True
            TanpuraASLow.Enabled = True
            TanpuraALow.Enabled = True
            ComboBox4.Enabled = True
            TanpuraPitchScroll.Enabled = True
            TanpuraVolScroll.Enabled = True

            ' The previous stream is closed before OpenFile so the player holds only one file at a
            ' time; re-checking TanpuraOn reopens the file from scratch.
            playerTanpura.Close()

            ' InStr returns 0 when the text is absent, and comparing with Nothing compares with 0
            ' here. The test matches ".mp3" anywhere in the name, not just at the end. Example:
            ' "Track0CSKharaj" becomes "Track0CSKharaj.mp3", while a name that already holds
            ' ".mp3" is kept as it is.
            If InStr(filename_tanpura, ".mp3") <> Nothing Then
                filename_tanpura = filename_tanpura
            Else
                filename_tanpura = filename_tanpura + ".mp3"
            End If
            ' DeCryptFile is called on the same full path that OpenFile uses next, so the two must
            ' receive identical strings.
            Call DeCryptFile(tanpura_directory + filename_tanpura)
            ' On failure the library's error text is shown and the handler returns. The controls
            ' enabled above and LockOn stay on, but nothing plays.
            If playerTanpura.OpenFile((tanpura_directory + filename_tanpura), libZPlay.TStreamFormat.sfAutodetect) = False Then
                MessageBox.Show(playerTanpura.GetError, String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            showinfo()


            playerTanpura.GetPosition(end_playback_pos)
            ' PlayLoop is given millisecond positions through the ms field. The loop starts at
            ' startpos_offset, and a negative or non-integral offset would fail or round in this
            ' CUInt conversion.
            start_TStreamTime.ms = CUInt(startpos_offset)

            ' The loop's end point is fixed at 120000 ms, two minutes into the track, whatever the
            ' file's length.
            end_TStreamTime.ms = 120000


            ' The pitch is applied before PlayLoop so playback starts at the scrolled pitch. The
            ' scroll bar is read inverted: with a Maximum of 200 and a Value of 80, SetPitch
            ' receives 120.
            playerTanpura.SetPitch(TanpuraPitchScroll.Maximum - TanpuraPitchScroll.Value)
            ' Both positions use millisecond format, and the loop runs for 10000 cycles, with
            ' False as the final flag.
            playerTanpura.PlayLoop(libZPlay.TTimeFormat.tfMillisecond, start_TStreamTime, libZPlay.TTimeFormat.tfMillisecond, end_TStreamTime, CUInt(10000), False)

            ' The comparison is exact and case-sensitive on the name after ".mp3" has been
            ' appended.
            If filename_tanpura = "Track0CSKharaj.mp3" Then
                ComboBox4.Text = "Kharaj"
                ' Because LockOn was checked at the top of this branch, TanpuraCS is checked here
                ' only if LockOn has been cleared in between.
                If LockOn.Checked = False Then
                    TanpuraCS.Checked = True
                End If
            End If


        Else
            ' StopPlayback is used rather than Close, so the file stays open until the next
            ' switch-on closes it.
            playerTanpura.StopPlayback()

            TanpuraCSHigh.Enabled = False
            TanpuraCHigh.Enabled = False
            TanpuraB.Enabled = False
            TanpuraAS.Enabled = False
            TanpuraA.Enabled = False
            TanpuraGS.Enabled = False
            TanpuraG.Enabled = False
            TanpuraFS.Enabled = False
            TanpuraF.Enabled = False
            TanpuraE.Enabled = False
            TanpuraDS.Enabled = False
            TanpuraD.Enabled = False
            TanpuraCS.Enabled = False
            TanpuraC.Enabled = False
            TanpuraBLow.Enabled = False
            TanpuraASLow.Enabled = False
            TanpuraALow.Enabled = False
            ComboBox4.Enabled = False

            ' Each of these assignments raises that button's CheckedChanged event. Most handlers
            ' act only when Checked is True, so they do nothing here; TanpuraCS's handler runs
            ' anyway.
            TanpuraCSHigh.Checked = False
            TanpuraCHigh.Checked = False
            TanpuraB.Checked = False
            TanpuraAS.Checked = False
            TanpuraA.Checked = False
            TanpuraGS.Checked = False
            TanpuraG.Checked = False
            TanpuraFS.Checked = False
            TanpuraF.Checked = False
            TanpuraE.Checked = False
            TanpuraDS.Checked = False
            TanpuraD.Checked = False
            TanpuraCS.Checked = False
            TanpuraC.Checked = False
            TanpuraBLow.Checked = False
            TanpuraASLow.Checked = False
            TanpuraALow.Checked = False

            TanpuraPitchScroll.Enabled = False
            TanpuraVolScroll.Enabled = False
            ' LockOn is cleared last, after all note buttons are already unchecked.
            LockOn.Checked = False

        End If

    End Sub

    ''' <summary>
    ''' The note handlers differ only in frequency, which is the equal-tempered pitch in Hz for the
    ''' note in the octave whose A is 220. They act only when their button becomes checked, because
    ''' unchecking raises the same event.
    ''' </summary>
    Private Sub TanpuraD_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TanpuraD.CheckedChanged
        Dim scale_tmp As Double
        scale_tmp = 146.83
        If TanpuraD.Checked = True Then
            ChangeScaleTanpura(scale_tmp)
            ' ChangeScaleTanpura runs first, and the pitch scroll bar's setting is then reapplied,
            ' so that step does not replace the user's pitch offset.
            playerTanpura.SetPitch(TanpuraPitchScroll.Maximum - TanpuraPitchScroll.Value)

        End If
    End Sub

    ''' <summary>
    ''' Unlike the other note handlers, this one has no Checked test. It runs on both checking and
    ''' unchecking, including the uncheck in TanpuraOn's off branch.
    ''' </summary>
    Private Sub TanpuraCS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TanpuraCS.CheckedChanged
        Dim scale_tmp As Double
        scale_tmp = 138.59
        ChangeScaleTanpura(scale_tmp)
        playerTanpura.SetPitch(TanpuraPitchScroll.Maximum - TanpuraPitchScroll.Value)
    End Sub

    Private Sub TanpuraC_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TanpuraC.CheckedChanged
        Dim scale_tmp As Double
        scale_tmp = 130.81
        If TanpuraC.Checked = True Then
            ChangeScaleTanpura(scale_tmp)
            playerTanpura.SetPitch(TanpuraPitchScroll.Maximum - TanpuraPitchScroll.Value)
        End If

    End Sub

    Private Sub TanpuraDS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TanpuraDS.CheckedChanged
        Dim scale_tmp As Double
        scale_tmp = 155.56
        If TanpuraDS.Checked = True Then
            ChangeScaleTanpura(scale_tmp)
            playerTanpura.SetPitch(TanpuraPitchScroll.Maximum - TanpuraPitchScroll.Value)
        End If
    End Sub

    Private Sub TanpuraE_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TanpuraE.CheckedChanged
        Dim scale_tmp As Double
        scale_tmp = 164.81
        If TanpuraE.Checked = True Then
            ChangeScaleTanpura(scale_tmp)
            playerTanpura.SetPitch(TanpuraPitchScroll.Maximum - TanpuraPitchScroll.Value)
        End If
    End Sub

    Private Sub TanpuraF_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TanpuraF.CheckedChanged
        Dim scale_tmp As Double
        scale_tmp = 174.61
        If TanpuraF.Checked = True Then
            ChangeScaleTanpura(scale_tmp)
            playerTanpura.SetPitch(TanpuraPitchScroll.Maximum - TanpuraPitchScroll.Value)
        End If
    End Sub

    Private Sub TanpuraFS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TanpuraFS.CheckedChanged
        Dim scale_tmp As Double
        scale_tmp = 185
        If TanpuraFS.Checked = True Then
            ChangeScaleTanpura(scale_tmp)
            playerTanpura.SetPitch(TanpuraPitchScroll.Maximum - TanpuraPitchScroll.Value)
        End If
    End Sub

    Private Sub TanpuraG_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TanpuraG.CheckedChanged
        Dim scale_tmp As Double
        scale_tmp = 196
        If TanpuraG.Checked = True Then
            ChangeScaleTanpura(scale_tmp)
            playerTanpura.SetPitch(TanpuraPitchScroll.Maximum - TanpuraPitchScroll.Value)
        End If
    End Sub

    Private Sub TanpuraGS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TanpuraGS.CheckedChanged
        Dim scale_tmp As Double
        scale_tmp = 207.65
        If TanpuraGS.Checked = True Then
            ChangeScaleTanpura(scale_tmp)
            playerTanpura.SetPitch(TanpuraPitchScroll.Maximum - TanpuraPitchScroll.Value)
        End If
    End Sub

    Private Sub TanpuraA_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TanpuraA.CheckedChanged
        Dim scale_tmp As Double
        scale_tmp = 220
        If TanpuraA.Checked = True Then
            ChangeScaleTanpura(scale_tmp)
            playerTanpura.SetPitch(TanpuraPitchScroll.Maximum - TanpuraPitchScroll.Value)

        End If
    End Sub

    Private Sub TanpuraAS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TanpuraAS.CheckedChanged
        Dim scale_tmp As Double
        scale_tmp = 233.08
        If TanpuraAS.Checked = True Then
            ChangeScaleTanpura(scale_tmp)
            playerTanpura.SetPitch(TanpuraPitchScroll.Maximum - TanpuraPitchScroll.Value)
        End If

    End Sub

    Private Sub TanpuraB_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TanpuraB.CheckedChanged
        Dim scale_tmp As Double
        scale_tmp = 246.94
        If TanpuraB.Checked = True Then
            ChangeScaleTanpura(scale_tmp)
            playerTanpura.SetPitch(TanpuraPitchScroll.Maximum - TanpuraPitchScroll.Value)
        End If
    End Sub

    ''' <summary>
    ''' FreqString picks the target note and checks its scale button, and preset_recorded_scale_tmp
    ''' names the note the material was recorded in. The main player's pitch becomes 100 times their
    ''' frequency ratio. Example: recorded "C" (130.81) and target "D" (146.83) give 100 * 146.83 /
    ''' 130.81 ≈ 112.25, stored as Maximum − 112, so SetPitch receives 112.
    ''' </summary>
    Private Sub PresetChangeScale(ByVal FreqString As String, ByVal preset_recorded_scale_tmp As String)

        Dim scale_tmp As Double
        ' Recorded-note frequencies are held in these locals. Only twelve notes from C to B have
        ' one, while the target may also be ALow, ASharpLow, BLow, CHigh or CSharpHigh.
        Dim a, b, d, e, f, g, h, i, j, k, l, m As Double
        scale_tmp = 0

        d = 130.81
        e = 138.59
        f = 146.83
        g = 155.56
        h = 164.81
        i = 174.61
        j = 185
        k = 196
        l = 207.65
        a = 220
        b = 233.08
        m = 246.94

        ' Checking the matching scale button happens before the pitch is computed, and any handler
        ' on that button runs at this point.
        If FreqString = "ALow" Then
            scale_tmp = 110
            ALowScaleButton.Checked = True
        ElseIf FreqString = "ASharpLow" Then
            scale_tmp = 116.54
            ASharpLowScaleButton.Checked = True
        ElseIf FreqString = "BLow" Then
            scale_tmp = 123.47
            BLowScaleButton.Checked = True
        ElseIf FreqString = "C" Then
            scale_tmp = 130.81
            CScaleButton.Checked = True
        ElseIf FreqString = "CSharp" Then
            scale_tmp = 138.59
            CSharpScaleButton.Checked = True
        ElseIf FreqString = "D" Then
            scale_tmp = 146.83
            DScaleButton.Checked = True
        ElseIf FreqString = "DSharp" Then
            scale_tmp = 155.56
            DSharpScaleButton.Checked = True
        ElseIf FreqString = "E" Then
            scale_tmp = 164.81
            EScaleButton.Checked = True
        ElseIf FreqString = "F" Then
            scale_tmp = 174.61
            FScaleButton.Checked = True
        ElseIf FreqString = "FSharp" Then
            scale_tmp = 185
            FSharpScaleButton.Checked = True
        ElseIf FreqString = "G" Then
            scale_tmp = 196
            GScaleButton.Checked = True
        ElseIf FreqString = "GSharp" Then
            scale_tmp = 207.65
            GSharpScaleButton.Checked = True
        ElseIf FreqString = "A" Then
            scale_tmp = 220
            AScaleButton.Checked = True
        ElseIf FreqString = "ASharp" Then
            scale_tmp = 233.08
            ASharpScaleButton.Checked = True
        ElseIf FreqString = "B" Then
            scale_tmp = 246.94
            BScaleButton.Checked = True
        ElseIf FreqString = "CHigh" Then
            scale_tmp = 261.63
            CHighScaleButton.Checked = True
        ElseIf FreqString = "CSharpHigh" Then
            scale_tmp = 277.18
            CSharpHighScaleButton.Checked = True
        Else
            ' An unknown target name stops here, before the scroll bar or the player is touched.
            MsgBox("Select a valid preset scale")
            Exit Sub
        End If
        ' A recorded name outside C..B matches no branch, so VScrollBar12 keeps its value and the
        ' player is still set from it below. The Double result is converted to the scroll bar's
        ' Integer under Option Strict Off, and a value outside Minimum..Maximum makes the
        ' ScrollBar throw.
        If preset_recorded_scale_tmp = ("C") Then
            VScrollBar12.Value = VScrollBar12.Maximum - 100 * scale_tmp / d
        ElseIf preset_recorded_scale_tmp = ("CSharp") Then
            VScrollBar12.Value = VScrollBar12.Maximum - 100 * scale_tmp / e
        ElseIf preset_recorded_scale_tmp = ("D") Then
            VScrollBar12.Value = VScrollBar12.Maximum - 100 * scale_tmp / f
        ElseIf preset_recorded_scale_tmp = ("DSharp") Then
            VScrollBar12.Value = VScrollBar12.Maximum - 100 * scale_tmp / g
        ElseIf preset_recorded_scale_tmp = ("E") Then
            VScrollBar12.Value = VScrollBar12.Maximum - 100 * scale_tmp / h
        ElseIf preset_recorded_scale_tmp = ("F") Then
            VScrollBar12.Value = VScrollBar12.Maximum - 100 * scale_tmp / i
        ElseIf preset_recorded_scale_tmp = ("FSharp") Then
            VScrollBar12.Value = VScrollBar12.Maximum - 100 * scale_tmp / j
        ElseIf preset_recorded_scale_tmp = ("G") Then
            VScrollBar12.Value = VScrollBar12.Maximum - 100 * scale_tmp / k
        ElseIf preset_recorded_scale_tmp = ("GSharp") Then
            VScrollBar12.Value = VScrollBar12.Maximum - 100 * scale_tmp / l
        ElseIf preset_recorded_scale_tmp = ("A") Then
            VScrollBar12.Value = VScrollBar12.Maximum - 100 * scale_tmp / a
        ElseIf preset_recorded_scale_tmp = ("ASharp") Then
            VScrollBar12.Value = VScrollBar12.Maximum - 100 * scale_tmp / b
        ElseIf preset_recorded_scale_tmp = ("B") Then
            VScrollBar12.Value = VScrollBar12.Maximum - 100 * scale_tmp / m
        End If

        ' The main player is reset from the scroll bar, not from the computed ratio directly, so
        ' the scroll bar and the player stay in step.
        player.SetPitch(VScrollBar12.Maximum - VScrollBar12.Value)

    End Sub


    ''' <summary>
    ''' Cancelling the dialog saves nothing. AddExtension with DefaultExt appends ".txt" when the
    ''' typed name has no extension.
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        'save settings
        Dim filename As String
        filename = ""

        Dim saveFileDialog1 As New System.Windows.Forms.SaveFileDialog

        saveFileDialog1.Filter = "Text files (*.txt)| *.txt"
        saveFileDialog1.InitialDirectory = data_directory
        saveFileDialog1.AddExtension = True
        saveFileDialog1.DefaultExt = "txt"

        If saveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            filename = (saveFileDialog1.FileName)
            SaveToFile(filename)
        End If

    End Sub

    ''' <summary>
    ''' The file is opened for reading with FileShare.None, so any other open handle makes File.Open
    ''' throw. Every exception maps to True, including a missing file (FileMode.Open requires it to
    ''' exist) and denied access.
    ''' </summary>
    Private Function IsFileOpen(ByVal filename As String) As Boolean
        Try
            Dim fs As FileStream = File.Open(filename, FileMode.Open, FileAccess.Read, FileShare.None)
            fs.Close()
            Return False
        Catch ex As Exception
            Return True
        End Try
    End Function

    ''' <summary>
    ''' Writes one tag line for the tanpura preset switch, then an eight-line block for each enabled
    ''' preset: intro flag, three combo texts, speed tag, scale name, simple/variation tag and two
    ''' text box values. Disabled presets leave no lines, so the line count varies; presets 1 and 3
    ''' enabled gives 1 + 8 + 8 = 17 lines.
    ''' </summary>
    Private Sub SaveToFile(ByVal fileName As String)
        IsFileOpen(fileName)

        Dim myStream As System.IO.MemoryStream
        ' The lines are gathered in memory and written to the file only at the end, so any Exit
        ' Sub below leaves an existing file as it was.
        myStream = New System.IO.MemoryStream()

        ' The writer wraps the memory stream, so closing it on any exit also closes the stream.
        Dim myReader = New StreamWriter(myStream)

        Dim line As String
        line = ""

        If PresetTanpuraSelect.Checked = True Then
            myReader.WriteLine("PresetTanpuraChecked")
        Else
            myReader.WriteLine("PresetTanpuraUnchecked")
        End If

        If EnablePreset1.Checked = True Then
            'preset1 settings
            If CheckBox5.Checked = True Then
                myReader.WriteLine("Preset1IntroChecked")
            Else
                myReader.WriteLine("Preset1IntroUnchecked")
            End If

            ' These combo and text box values are written verbatim. A value containing a line
            ' break would add lines and shift every later line of the block.
            myReader.WriteLine(ComboBox6.Text)
            myReader.WriteLine(ComboBox7.Text)
            myReader.WriteLine(ComboBox8.Text)

            ' The first checked of the three speed buttons is written. With none checked the save
            ' is abandoned with a message, and no file is written.
            If RadioButton2.Checked = True Then
                myReader.WriteLine("Preset1FastButtonChecked")
            ElseIf RadioButton1.Checked = True Then
                myReader.WriteLine("Preset1MedButtonChecked")
            ElseIf RadioButton3.Checked = True Then
                myReader.WriteLine("Preset1SlowButtonChecked")
            Else
                MsgBox("Select Preset1 Speed")
                myReader.Flush()
                myReader.Close()
                Exit Sub
            End If

            ' The scale name written is the combo text itself, accepted only if it is one of the
            ' twelve names C through B. The low and high names that PresetChangeScale also accepts
            ' are rejected here.
            If ComboBox1.Text = "C" Then
                myReader.WriteLine("C")
            ElseIf ComboBox1.Text = "CSharp" Then
                myReader.WriteLine("CSharp")
            ElseIf ComboBox1.Text = "D" Then
                myReader.WriteLine("D")
            ElseIf ComboBox1.Text = "DSharp" Then
                myReader.WriteLine("DSharp")
            ElseIf ComboBox1.Text = "E" Then
                myReader.WriteLine("E")
            ElseIf ComboBox1.Text = "F" Then
                myReader.WriteLine("F")
            ElseIf ComboBox1.Text = "FSharp" Then
                myReader.WriteLine("FSharp")
            ElseIf ComboBox1.Text = "G" Then
                myReader.WriteLine("G")
            ElseIf ComboBox1.Text = "GSharp" Then
                myReader.WriteLine("GSharp")
            ElseIf ComboBox1.Text = "A" Then
                myReader.WriteLine("A")
            ElseIf ComboBox1.Text = "ASharp" Then
                myReader.WriteLine("ASharp")
            ElseIf ComboBox1.Text = "B" Then
                myReader.WriteLine("B")
            Else
                MsgBox("Select Preset1 scale")
                myReader.Flush()
                myReader.Close()
                Exit Sub
            End If

            If RadioButton14.Checked = True Then
                myReader.WriteLine("Preset1SimpleChecked")
            ElseIf RadioButton13.Checked = True Then
                myReader.WriteLine("Preset1VariationChecked")
            Else
                MsgBox("Select Preset1 Simple or Variation")
                myReader.Flush()
                myReader.Close()
                Exit Sub
            End If

            myReader.WriteLine(TextBox1.Text)
            myReader.WriteLine(TextBox6.Text)

        End If
        ' Preset 2 uses the same block layout as preset 1, with its own controls and tags prefixed
        ' "Preset2".
        If EnablePreset2.Checked = True Then
            'preset2 settings
            If CheckBox1.Checked = True Then
                myReader.WriteLine("Preset2IntroChecked")
            Else
                myReader.WriteLine("Preset2IntroUnchecked")
            End If

            myReader.WriteLine(ComboBox9.Text)
            myReader.WriteLine(ComboBox10.Text)
            myReader.WriteLine(ComboBox11.Text)
            'preset 2 speed settings
            If RadioButton7.Checked = True Then
                myReader.WriteLine("Preset2FastButtonChecked")
            ElseIf RadioButton6.Checked = True Then
                myReader.WriteLine("Preset2MedButtonChecked")
            ElseIf RadioButton8.Checked = True Then
                myReader.WriteLine("Preset2SlowButtonChecked")
            Else
                MsgBox("Select Preset2 speed")
                myReader.Flush()
                myReader.Close()
                Exit Sub
            End If

            If ComboBox2.Text = "C" Then
                myReader.WriteLine("C")
            ElseIf ComboBox2.Text = "CSharp" Then
                myReader.WriteLine("CSharp")
            ElseIf ComboBox2.Text = "D" Then
                myReader.WriteLine("D")
            ElseIf ComboBox2.Text = "DSharp" Then
                myReader.WriteLine("DSharp")
            ElseIf ComboBox2.Text = "E" Then
                myReader.WriteLine("E")
            ElseIf ComboBox2.Text = "F" Then
                myReader.WriteLine("F")
            ElseIf ComboBox2.Text = "FSharp" Then
                myReader.WriteLine("FSharp")
            ElseIf ComboBox2.Text = "G" Then
                myReader.WriteLine("G")
            ElseIf ComboBox2.Text = "GSharp" Then
                myReader.WriteLine("GSharp")
            ElseIf ComboBox2.Text = "A" Then
                myReader.WriteLine("A")
            ElseIf ComboBox2.Text = "ASharp" Then
                myReader.WriteLine("ASharp")
            ElseIf ComboBox2.Text = "B" Then
                myReader.WriteLine("B")
            Else
                MsgBox("Select Preset2 scale")
                myReader.Flush()
                myReader.Close()
                Exit Sub
            End If

            If RadioButton5.Checked = True Then
                myReader.WriteLine("Preset2SimpleChecked")
            ElseIf RadioButton4.Checked = True Then
                myReader.WriteLine("Preset2VariationChecked")
            Else
                MsgBox("Select Preset2 Simple or Variation")
                myReader.Flush()
                myReader.Close()
                Exit Sub
            End If

            myReader.WriteLine(TextBox8.Text)
            myReader.WriteLine(TextBox7.Text)

        End If
        ' Preset 3 follows the same layout again with "Preset3" tags, so all three blocks keep the
        ' same eight lines in the same order.
        If EnablePreset3.Checked = True Then
            'preset3 settings
            If CheckBox3.Checked = True Then
                myReader.WriteLine("Preset3IntroChecked")
            Else
                myReader.WriteLine("Preset3IntroUnchecked")
            End If

            myReader.WriteLine(ComboBox12.Text)
            myReader.WriteLine(ComboBox13.Text)
            myReader.WriteLine(ComboBox14.Text)

            If RadioButton12.Checked = True Then
                myReader.WriteLine("Preset3FastButtonChecked")
            ElseIf RadioButton11.Checked = True Then
                myReader.WriteLine("Preset3MedButtonChecked")
            ElseIf RadioButton15.Checked = True Then
                myReader.WriteLine("Preset3SlowButtonChecked")
            Else
                MsgBox("Select Preset3 speed")
                myReader.Flush()
                myReader.Close()
                Exit Sub
            End If

            'preset 3 scale settings

            If ComboBox3.Text = "C" Then
                myReader.WriteLine("C")
            ElseIf ComboBox3.Text = "CSharp" Then
                myReader.WriteLine("CSharp")
            ElseIf ComboBox3.Text = "D" Then
                myReader.WriteLine("D")
            ElseIf ComboBox3.Text = "DSharp" Then
                myReader.WriteLine("DSharp")
            ElseIf ComboBox3.Text = "E" Then
                myReader.WriteLine("E")
            ElseIf ComboBox3.Text = "F" Then
                myReader.WriteLine("F")
            ElseIf ComboBox3.Text = "FSharp" Then
                myReader.WriteLine("FSharp")
            ElseIf ComboBox3.Text = "G" Then
                myReader.WriteLine("G")
            ElseIf ComboBox3.Text = "GSharp" Then
                myReader.WriteLine("GSharp")
            ElseIf ComboBox3.Text = "A" Then
                myReader.WriteLine("A")
            ElseIf ComboBox3.Text = "ASharp" Then
                myReader.WriteLine("ASharp")
            ElseIf ComboBox3.Text = "B" Then
                myReader.WriteLine("B")
            Else
                MsgBox("Select Preset3 scale")
                myReader.Flush()
                myReader.Close()
                Exit Sub
            End If

            If RadioButton10.Checked = True Then
                myReader.WriteLine("Preset3SimpleChecked")
            ElseIf RadioButton9.Checked = True Then
                myReader.WriteLine("Preset3VariationChecked")
            Else
                MsgBox("Select Preset3 simple or variation")
                myReader.Flush()
                myReader.Close()
                Exit Sub
            End If

            myReader.WriteLine(TextBox10.Text)
            myReader.WriteLine(TextBox9.Text)

        End If

        ' The special message is chosen whenever the full path contains "loaddefaultsettings.txt",
        ' whatever folder it is in.
        If InStr(fileName, "loaddefaultsettings.txt") <> Nothing Then
            ' The message box appears before the file is written, so it is written once the user
            ' dismisses it.
            MsgBox("Presets saved to " + fileName + ". It will be loaded by default next time when GalraRo Trial is opened.")
        Else
            MsgBox("Presets saved to " + fileName + ". ")
        End If

        ' Flush must come before ToArray; otherwise text still buffered in the StreamWriter would
        ' be missing from the bytes. WriteAllBytes creates the file or overwrites all of an
        ' existing one.
        myReader.Flush()
        File.WriteAllBytes(fileName, myStream.ToArray())
        myReader.Close()

    End Sub

    ''' <summary>
    ''' OpenFileDialog2 is a form-level dialog, so its filter and starting folder are reset on every
    ''' click before it is shown. Its result is not read in this handler.
    ''' </summary>
    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        'load settings
        OpenFileDialog2.Filter = "Text Files (*.txt)|*.txt"
        OpenFileDialog2.InitialDirectory = data_directory
        OpenFileDialog2.ShowDialog()

    End Sub

End Class
