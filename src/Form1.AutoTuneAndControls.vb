' Partial Form1 code that keeps the tanpura drone in tune with the selected scale, switches the
' form between its two playback modes, and handles playback, seek, image, help and settings-save
' buttons. TanpuraAutoTune is the hub: scale-button handlers and the LockOn checkbox call it, and
' it checks one Tanpura* radio button, whose handler then retunes playerTanpura. It reads the
' shared p1–p3 intro/loop enable flags, which Button15 clears to zero on every mode switch.
' Several checkbox handlers simply delegate to Button9_Click. Playback state lives in the shared
' player, playerTanpura and filename fields.
Imports System.IO
Imports GalraRo.libZPlay

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds a 16-byte array from a password string. Each character is turned into a byte with
    ''' Asc, the bytes are hashed with SHA-512 (64 bytes of output), and bytes 32 through 47 of the
    ''' hash are copied out. The same password always gives the same 16 bytes.
    ''' </summary>
    Private Function CreateIV(ByVal strPassword As String) As Byte()
        Dim arrInputChars As Char()
        arrInputChars = strPassword.ToCharArray()
        Dim I As Integer = arrInputChars.GetUpperBound(0)
        Dim arrValues(I) As Byte
        Dim arrOutput As Byte()
        ' Declared with upper bound 15, so it holds 16 bytes.
        Dim arrReturn(15) As Byte
        For J = 0 To arrInputChars.GetUpperBound(0)
            arrValues(J) = Asc(arrInputChars(J))

        Next
        Dim SH512 As New System.Security.Cryptography.SHA512Managed
        arrOutput = SH512.ComputeHash(arrValues)

        ' Copies hash indices 32..47 into result indices 0..15. For example, intCounter 40 lands
        ' at arrReturn(8).
        For intCounter = 32 To 47
            arrReturn(intCounter - 32) = arrOutput(intCounter)
        Next
        Return arrReturn

    End Function

    ''' <summary>
    ''' Chooses which Tanpura* radio button to check, following a fixed priority. If player 1's
    ''' intro or loop flag is set, ComboBox1's note name is used; otherwise player 2 with ComboBox2;
    ''' otherwise player 3 with ComboBox3. Only when all six flags are zero does it fall back to the
    ''' checked scale radio button. Only the first matching source is consulted. If that combo's
    ''' text matches none of the listed names, no tanpura button changes and the drone stays as it
    ''' was.
    ''' </summary>
    Private Sub TanpuraAutoTune()
        ' The flags are 0/1 values, so Or is true when either the intro or the loop of that player
        ' is enabled.
        If p1_intro_enable Or p1_loop_enable Then
            If ComboBox1.Text = "BLow" Then
                TanpuraBLow.Checked = True
            ElseIf ComboBox1.Text = "ASharpLow" Then
                TanpuraASLow.Checked = True
            ElseIf ComboBox1.Text = "ALow" Then
                TanpuraALow.Checked = True
            ElseIf ComboBox1.Text = "C" Then
                TanpuraC.Checked = True
            ElseIf ComboBox1.Text = "CSharp" Then
                TanpuraCS.Checked = True
            ElseIf ComboBox1.Text = "D" Then
                TanpuraD.Checked = True
            ElseIf ComboBox1.Text = "DSharp" Then
                TanpuraDS.Checked = True
            ElseIf ComboBox1.Text = "E" Then
                TanpuraE.Checked = True
            ElseIf ComboBox1.Text = "F" Then
                TanpuraF.Checked = True
            ElseIf ComboBox1.Text = "FSharp" Then
                TanpuraFS.Checked = True
            ElseIf ComboBox1.Text = "G" Then
                TanpuraG.Checked = True
            ElseIf ComboBox1.Text = "GSharp" Then
                TanpuraGS.Checked = True
            ElseIf ComboBox1.Text = "A" Then
                TanpuraA.Checked = True
            ElseIf ComboBox1.Text = "ASharp" Then
                TanpuraAS.Checked = True
            ElseIf ComboBox1.Text = "B" Then
                TanpuraB.Checked = True
            ElseIf ComboBox1.Text = "CHigh" Then
                TanpuraCHigh.Checked = True
            ElseIf ComboBox1.Text = "CSharpHigh" Then
                TanpuraCSHigh.Checked = True
            End If
        ElseIf p2_intro_enable Or p2_loop_enable Then
            If ComboBox2.Text = "BLow" Then
                TanpuraBLow.Checked = True
            ElseIf ComboBox2.Text = "ASharpLow" Then
                TanpuraASLow.Checked = True
            ElseIf ComboBox2.Text = "ALow" Then
                TanpuraALow.Checked = True
            ElseIf ComboBox2.Text = "C" Then
                TanpuraC.Checked = True
            ElseIf ComboBox2.Text = "CSharp" Then
                TanpuraCS.Checked = True
            ElseIf ComboBox2.Text = "D" Then
                TanpuraD.Checked = True
            ElseIf ComboBox2.Text = "DSharp" Then
                TanpuraDS.Checked = True
            ElseIf ComboBox2.Text = "E" Then
                TanpuraE.Checked = True
            ElseIf ComboBox2.Text = "F" Then
                TanpuraF.Checked = True
            ElseIf ComboBox2.Text = "FSharp" Then
                TanpuraFS.Checked = True
            ElseIf ComboBox2.Text = "G" Then
                TanpuraG.Checked = True
            ElseIf ComboBox2.Text = "GSharp" Then
                TanpuraGS.Checked = True
            ElseIf ComboBox2.Text = "A" Then
                TanpuraA.Checked = True
            ElseIf ComboBox2.Text = "ASharp" Then
                TanpuraAS.Checked = True
            ElseIf ComboBox2.Text = "B" Then
                TanpuraB.Checked = True
            ElseIf ComboBox2.Text = "CHigh" Then
                TanpuraCHigh.Checked = True
            ElseIf ComboBox2.Text = "CSharpHigh" Then
                TanpuraCSHigh.Checked = True
            End If
        ElseIf p3_intro_enable Or p3_loop_enable Then
            If ComboBox3.Text = "BLow" Then
                TanpuraBLow.Checked = True
            ElseIf ComboBox3.Text = "ASharpLow" Then
                TanpuraASLow.Checked = True
            ElseIf ComboBox3.Text = "ALow" Then
                TanpuraALow.Checked = True
            ElseIf ComboBox3.Text = "C" Then
                TanpuraC.Checked = True
            ElseIf ComboBox3.Text = "CSharp" Then
                TanpuraCS.Checked = True
            ElseIf ComboBox3.Text = "D" Then
                TanpuraD.Checked = True
            ElseIf ComboBox3.Text = "DSharp" Then
                TanpuraDS.Checked = True
            ElseIf ComboBox3.Text = "E" Then
                TanpuraE.Checked = True
            ElseIf ComboBox3.Text = "F" Then
                TanpuraF.Checked = True
            ElseIf ComboBox3.Text = "FSharp" Then
                TanpuraFS.Checked = True
            ElseIf ComboBox3.Text = "G" Then
                TanpuraG.Checked = True
            ElseIf ComboBox3.Text = "GSharp" Then
                TanpuraGS.Checked = True
            ElseIf ComboBox3.Text = "A" Then
                TanpuraA.Checked = True
            ElseIf ComboBox3.Text = "ASharp" Then
                TanpuraAS.Checked = True
            ElseIf ComboBox3.Text = "B" Then
                TanpuraB.Checked = True
            ElseIf ComboBox3.Text = "CHigh" Then
                TanpuraCHigh.Checked = True
            ElseIf ComboBox3.Text = "CSharpHigh" Then
                TanpuraCSHigh.Checked = True
            End If

        Else
            ' Scale buttons are radio buttons, so normally exactly one of these branches matches.
            ' If none is checked, nothing changes.
            If BLowScaleButton.Checked = True Then
                TanpuraBLow.Checked = True
            ElseIf ASharpLowScaleButton.Checked = True Then
                TanpuraASLow.Checked = True
            ElseIf ALowScaleButton.Checked = True Then
                TanpuraALow.Checked = True
            ElseIf CScaleButton.Checked = True Then
                TanpuraC.Checked = True
            ElseIf CSharpScaleButton.Checked = True Then
                TanpuraCS.Checked = True
            ElseIf DScaleButton.Checked = True Then
                TanpuraD.Checked = True
            ElseIf DSharpScaleButton.Checked = True Then
                TanpuraDS.Checked = True
            ElseIf EScaleButton.Checked = True Then
                TanpuraE.Checked = True
            ElseIf FScaleButton.Checked = True Then
                TanpuraF.Checked = True
            ElseIf FSharpScaleButton.Checked = True Then
                TanpuraFS.Checked = True
            ElseIf GScaleButton.Checked = True Then
                TanpuraG.Checked = True
            ElseIf GSharpScaleButton.Checked = True Then
                TanpuraGS.Checked = True
            ElseIf AScaleButton.Checked = True Then
                TanpuraA.Checked = True
            ElseIf ASharpScaleButton.Checked = True Then
                TanpuraAS.Checked = True
            ElseIf BScaleButton.Checked = True Then
                TanpuraB.Checked = True
            ElseIf CHighScaleButton.Checked = True Then
                TanpuraCHigh.Checked = True
            ElseIf CSharpHighScaleButton.Checked = True Then
                TanpuraCSHigh.Checked = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Keeps the lock on only while the tanpura is on. Turning the lock on with the tanpura off
    ''' immediately unchecks it again. That re-raises this event, which lands in the Else branch and
    ''' sets False once more. The value no longer changes, so the recursion stops there.
    ''' </summary>
    Private Sub LockOn_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles LockOn.CheckedChanged
        If LockOn.Checked = True And TanpuraOn.Checked = True Then
            TanpuraAutoTune()
        Else
            LockOn.Checked = False
        End If
    End Sub
    Private Sub Button8_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button8.Click
        ' Stops the main player and re-enables GroupBox2 so its controls can be used again.
        player.StopPlayback()
        GroupBox2.Enabled = True
    End Sub
    ''' <summary>
    ''' Toggles between the two modes, named by Button15's text. In both directions it disables the
    ''' speed radio buttons and Button6, resets the main player's pitch to 100, closes the player,
    ''' and re-initialises the form. Re-initialising goes through Button7_Click when documents are
    ''' open, otherwise through Form1_Load.
    ''' </summary>
    Private Sub Button15_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button15.Click
        CheckBox2.Enabled = False
        Button6.Enabled = False
        SlowButton8.Checked = False
        SlowButton8.Enabled = False
        MedButton9.Checked = False
        MedButton9.Enabled = False
        FastButton7.Checked = False
        FastButton7.Enabled = False
        FasterButton6.Checked = False
        FasterButton6.Enabled = False
        If Button15.Text = "Loops" Then
            ' Pitch is reset only when a file has been chosen, either through filename or through
            ' the open dialog.
            If (player IsNot Nothing And filename <> "") Or (OpenFileDialog1.FileName <> "") Then
                player.SetPitch(100)
            End If
            Button15.Text = "Compositions"
            player.Close()
            If Button7.Text = "Close Documents" Then
                Button7_Click(sender, e)
            Else
                Form1_Load(sender, e)
            End If
        Else
            If (player IsNot Nothing And filename <> "") Or (OpenFileDialog1.FileName <> "") Then
                player.SetPitch(100)
            End If
            ' Leaving the "Compositions" side also unchecks CheckBox2 and disables the
            ' VScrollBar13 speed control, which FasterButton6 re-enables.
            CheckBox2.Checked = False
            player.Close()
            VScrollBar13.Enabled = False
            Button15.Text = "Loops"
            If Button7.Text = "Close Documents" Then
                Button7_Click(sender, e)
            Else
                Form1_Load(sender, e)
            End If
        End If
        TabControl1.SelectedTab = Artistbio
        ' The intro/loop flags are cleared after the reload, so all eight end at 0 whatever
        ' Form1_Load or Button7_Click set. TanpuraAutoTune therefore falls back to the scale
        ' buttons until flags are set again.
        p1_intro_enable = 0
        p1_loop_enable = 0
        p2_intro_enable = 0
        p2_loop_enable = 0
        p3_intro_enable = 0
        p3_loop_enable = 0
        p4_intro_enable = 0
        p4_loop_enable = 0
    End Sub
    ''' <summary>
    ''' CheckedChanged fires on both check and uncheck, so these presets are applied in both cases.
    ''' This handler and the next two each set one player's tempo box to "480", its scrollbar to 200
    ''' and its temp value to 100. Each then forces a companion radio button on and disables
    ''' another.
    ''' </summary>
    Private Sub RadioButton26_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RadioButton26.CheckedChanged
        TextBox1.Text = "480"
        VScrollBar1.Value = 200
        vscrollbar1_temp = 100
        RadioButton14.Checked = True
        RadioButton13.Enabled = False
    End Sub
    Private Sub RadioButton27_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RadioButton27.CheckedChanged
        TextBox8.Text = "480"
        VScrollBar2.Value = 200
        vscrollbar2_temp = 100
        RadioButton5.Checked = True
        RadioButton4.Enabled = False
    End Sub
    Private Sub RadioButton28_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RadioButton28.CheckedChanged
        TextBox10.Text = "480"
        VScrollBar3.Value = 200
        vscrollbar3_temp = 100
        RadioButton10.Checked = True
        RadioButton9.Enabled = False
    End Sub
    Private Sub RadioButton24_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        TextBox1.Text = "240"
    End Sub
    ''' <summary>
    ''' Sets the Detect_F1 flag to 1 when F1 is pressed. Nothing here resets it. A form-level
    ''' KeyDown only sees keys when KeyPreview is enabled or the form itself has focus.
    ''' </summary>
    Private Sub form1_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then
            Detect_F1 = 1

        End If
    End Sub
    Private Sub Back_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Back.Click
        ' libZPlay seeks five seconds back from the current position. The TStreamTime carries the
        ' amount in its sec field, interpreted through tfSecond.
        Dim startPositionTime As New TStreamTime()
        startPositionTime.sec = 5
        player.Seek(TTimeFormat.tfSecond, startPositionTime, TSeekMethod.smFromCurrentBackward)
    End Sub
    Private Sub FWD_Click(ByVal sender As Object, ByVal e As EventArgs) Handles FWD.Click
        ' Same as Back but seeks five seconds forward from the current position.
        Dim startPositionTime As New TStreamTime()
        startPositionTime.sec = 5
        player.Seek(TTimeFormat.tfSecond, startPositionTime, TSeekMethod.smFromCurrentForward)
    End Sub
    ''' <summary>
    ''' Runs on both check and uncheck. Either way it resets preset and variation buttons, enables
    ''' the speed scrollbar, and updates play_intro_once.
    ''' </summary>
    Private Sub FasterButton6_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles FasterButton6.CheckedChanged
        EnablePreset1.Checked = False
        SimpleOnButton.Enabled = True
        SimpleVariationOnButton.Enabled = False
        VScrollBar13.Enabled = True
        ' When play_intro_once is 2, the user's current speed position is kept. Otherwise it snaps
        ' to 200.
        If play_intro_once <> 2 Then
            VScrollBar13.Value = 200
        End If
        If CheckBox2.Checked = True Then
            ' play_intro_once becomes 1 when CheckBox2 is checked and 3 when it is not. This
            ' overwrites any earlier 2.
            play_intro_once = 1
        Else
            play_intro_once = 3
        End If
        ' The scrollbar is read inverted. A Value of 200 gives a temp of 100, and a Value of 100
        ' gives 200.
        vscrollbar13_temp = 300 - VScrollBar13.Value
        If Button15.Text = "Loops" Then
        Else
            ' Playback starts only when all of these hold: Button15 does not read "Loops", this
            ' button is being checked, Button6 is enabled, and CheckBox2 is clear.
            If FasterButton6.Checked = True Then
                If Button6.Enabled = True And CheckBox2.Checked = False Then
                    playMusic(vscrollbar13_temp)
                End If
            End If
        End If
    End Sub
    Private Sub CheckBox5_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBox5.CheckedChanged
        Button9_Click(sender, e)
    End Sub
    ''' <summary>
    ''' This handler has no Handles clause. It maps CheckBox3's state to p3_intro_enable as 1 or 0.
    ''' </summary>
    Private Sub CheckBox3_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        If CheckBox3.Checked = True Then
            p3_intro_enable = 1
        Else
            p3_intro_enable = 0
        End If
    End Sub
    Private Sub CheckBox1_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBox1.CheckedChanged
        Button9_Click(sender, e)
    End Sub
    Private Sub CheckBox3_CheckedChanged_1(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBox3.CheckedChanged
        Button9_Click(sender, e)
    End Sub
    Private Sub CheckBox4_CheckedChanged_1(ByVal sender As Object, ByVal e As EventArgs)
        Button9_Click(sender, e)
    End Sub
    ''' <summary>
    ''' Saves the current settings to loaddefaultsettings.txt in data_directory, replacing any
    ''' existing copy. The old file is deleted first. If the delete throws, the user is told and
    ''' SaveToFile is never called, so the existing file is left as it was.
    ''' </summary>
    Private Sub Button14_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button14.Click
        Dim fnm As String = ""
        Dim fi As New IO.FileInfo(data_directory + "loaddefaultsettings.txt")
        If System.IO.File.Exists(Path.Combine(data_directory, "loaddefaultsettings.txt")) Then
            Try
                fi.Delete()
            Catch
                MsgBox("Please close or delete the Loaddefaultsettings.txt file before saving")
                Exit Sub

            End Try
        End If
        fnm = data_directory + "loaddefaultsettings.txt"
        SaveToFile(fnm)
    End Sub
    ''' <summary>
    ''' Acts only when this button becomes checked, so the handler raised for a button losing its
    ''' check does nothing. The value passed to ChangeScaleTanpura matches the one ALowScaleButton
    ''' passes to ChangeScale. Pitch is read inverted from TanpuraPitchScroll: Maximum minus Value,
    ''' so Value 0 gives Maximum. The four handlers that follow work the same way with their own
    ''' values.
    ''' </summary>
    Private Sub TanpuraALow_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TanpuraALow.CheckedChanged
        Dim newdisplayfs As Double = 110
        If TanpuraALow.Checked = True Then
            ChangeScaleTanpura(newdisplayfs)
            playerTanpura.SetPitch(TanpuraPitchScroll.Maximum - TanpuraPitchScroll.Value)
        End If
    End Sub
    Private Sub TanpuraASLow_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TanpuraASLow.CheckedChanged
        Dim newdisplayfs As Double = 116.54
        If TanpuraASLow.Checked = True Then
            ChangeScaleTanpura(newdisplayfs)
            playerTanpura.SetPitch(TanpuraPitchScroll.Maximum - TanpuraPitchScroll.Value)
        End If
    End Sub
    Private Sub TanpuraBLow_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TanpuraBLow.CheckedChanged
        Dim newdisplayfs As Double = 123.47
        If TanpuraBLow.Checked = True Then
            ChangeScaleTanpura(newdisplayfs)
            playerTanpura.SetPitch(TanpuraPitchScroll.Maximum - TanpuraPitchScroll.Value)
        End If
    End Sub
    Private Sub TanpuraCHigh_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TanpuraCHigh.CheckedChanged
        Dim newdisplayfs As Double = 261.63
        If TanpuraCHigh.Checked = True Then
            ChangeScaleTanpura(newdisplayfs)
            playerTanpura.SetPitch(TanpuraPitchScroll.Maximum - TanpuraPitchScroll.Value)
        End If
    End Sub
    Private Sub TanpuraCSHigh_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TanpuraCSHigh.CheckedChanged
        Dim newdisplayfs As Double = 277.18
        If TanpuraCSHigh.Checked = True Then
            ChangeScaleTanpura(newdisplayfs)
            playerTanpura.SetPitch(TanpuraPitchScroll.Maximum - TanpuraPitchScroll.Value)
        End If
    End Sub
    ''' <summary>
    ''' Maps a swara name to a tanpura track base name stored in filename_tanpura. Unmatched text
    ''' leaves the previous name in place. It then calls TanpuraOn_CheckedChanged, passing this
    ''' combo's sender and arguments.
    ''' </summary>
    Private Sub ComboBox4_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBox4.SelectedIndexChanged
        If ComboBox4.Text = "Kharaj" Then
            filename_tanpura = "Track0CSKharaj"
        ElseIf ComboBox4.Text = "ReKomal" Then
            filename_tanpura = "Track1CSReKomal"
        ElseIf ComboBox4.Text = "Re" Then
            filename_tanpura = "Track2CSRe"
        ElseIf ComboBox4.Text = "GaKomal" Then
            filename_tanpura = "Track3CSGaKomal"
        ElseIf ComboBox4.Text = "Ga" Then
            filename_tanpura = "Track4CSGa"
        ElseIf ComboBox4.Text = "Ma" Then
            filename_tanpura = "Track5CSMa"
        ElseIf ComboBox4.Text = "MaTeevra" Then
            filename_tanpura = "Track6CSMaTeevra"
        ElseIf ComboBox4.Text = "Pa" Then
            filename_tanpura = "Track7CSPa"
        ElseIf ComboBox4.Text = "DhaKomal" Then
            filename_tanpura = "Track8CSDhaKomal"
        ElseIf ComboBox4.Text = "Dha" Then
            filename_tanpura = "Track9CSDha"
        ElseIf ComboBox4.Text = "NiKomal" Then
            filename_tanpura = "Track10CSNiKomal"
        ElseIf ComboBox4.Text = "Ni" Then
            filename_tanpura = "Track11CSNi"
        ElseIf ComboBox4.Text = "Sa" Then
            filename_tanpura = "Track12CSSa"
        ElseIf ComboBox4.Text = "ReKomalH" Then
            filename_tanpura = "Track13CSReKomalH"
        ElseIf ComboBox4.Text = "ReHigh" Then
            filename_tanpura = "Track14CSReHigh"
        ElseIf ComboBox4.Text = "GaKomalH" Then
            filename_tanpura = "Track15CSGaKomalH"
        ElseIf ComboBox4.Text = "GaHigh" Then
            filename_tanpura = "Track16CSGaHigh"
        ElseIf ComboBox4.Text = "MaHigh" Then
            filename_tanpura = "Track17CSMaHigh"
        End If
        TanpuraOn_CheckedChanged(sender, e)
    End Sub
    ''' <summary>
    ''' ChangeScale runs only on becoming checked. The LockOn retune, however, runs on both check
    ''' and uncheck. TanpuraAutoTune reads whichever scale button is checked at that moment, or the
    ''' combo boxes when the player flags are set. The next four handlers follow the same pattern
    ''' with their own note values.
    ''' </summary>
    Private Sub BLowScaleButton_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles BLowScaleButton.CheckedChanged
        Dim newdisplayfs As Double = 123.47
        If BLowScaleButton.Checked = True Then
            ChangeScale(newdisplayfs)
        End If
        If LockOn.Checked = True Then
            TanpuraAutoTune()
        End If
    End Sub
    Private Sub ALowScaleButton_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ALowScaleButton.CheckedChanged
        Dim newdisplayfs As Double = 110
        If ALowScaleButton.Checked = True Then
            ChangeScale(newdisplayfs)

        End If
        If LockOn.Checked = True Then
            TanpuraAutoTune()
        End If
    End Sub
    Private Sub ASharpLowScaleButton_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ASharpLowScaleButton.CheckedChanged
        Dim newdisplayfs As Double = 116.54
        If ASharpLowScaleButton.Checked = True Then
            ChangeScale(newdisplayfs)
        End If
        If LockOn.Checked = True Then
            TanpuraAutoTune()
        End If
    End Sub
    Private Sub CHighScaleButton_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CHighScaleButton.CheckedChanged
        Dim newdisplayfs As Double = 261.63
        If CHighScaleButton.Checked = True Then
            ChangeScale(newdisplayfs)
        End If
        If LockOn.Checked = True Then
            TanpuraAutoTune()
        End If

    End Sub
    Private Sub CSharpHighScaleButton_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CSharpHighScaleButton.CheckedChanged
        Dim newdisplayfs As Double = 277.18
        If CSharpHighScaleButton.Checked = True Then
            ChangeScale(newdisplayfs)
        End If
        If LockOn.Checked = True Then
            TanpuraAutoTune()
        End If
    End Sub
    ''' <summary>
    ''' Checked shows the default galraro.jpg, and any load failure is ignored. Unchecked picks an
    ''' instrument image by mode: "-C" plus the instrument name when Button15 reads "Loops", "-L"
    ''' when it reads "Compositions". If that file is missing, it falls back to the default.
    ''' </summary>
    Private Sub CheckBox4_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBox4.CheckedChanged
        If CheckBox4.Checked = True Then
            Try

                PictureBox1.Load(Path.Combine(data_directory, "galraro.jpg"))
            Catch ex As Exception

            End Try
        Else
            ' These two loads are guarded only by File.Exists, not by Try. Only the default-image
            ' loads swallow exceptions.
            If System.IO.File.Exists(data_directory + "-C" + VocalInstrumentSelectBox.Text + ".jpg") And Button15.Text = "Loops" Then
                PictureBox1.Load(data_directory + "-C" + VocalInstrumentSelectBox.Text + ".jpg")
            ElseIf System.IO.File.Exists(data_directory + "-L" + VocalInstrumentSelectBox.Text + ".jpg") And Button15.Text = "Compositions" Then
                PictureBox1.Load(data_directory + "-L" + VocalInstrumentSelectBox.Text + ".jpg")
            Else
                Try
                    PictureBox1.Load(Path.Combine(data_directory, "galraro.jpg"))
                Catch ex As Exception

                End Try

            End If

        End If
    End Sub
    ''' <summary>
    ''' Switches to the PDFs tab and opens the user guide from data_directory in pdfBrowser,
    ''' ignoring any navigation error. Label26 is sent to the back of the z-order whether or not
    ''' navigation threw.
    ''' </summary>
    Private Sub Help_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Help.Click
        TabControl1.SelectedTab = PDFs
        Try
            pdfBrowser.Navigate(Path.Combine(data_directory, "-Article-GalraRoUserGuide-.pdf"))
        Catch ex As Exception

        End Try
        Label26.SendToBack()
    End Sub
End Class
