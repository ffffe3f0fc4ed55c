' Handles the form's play, speed, variation and key buttons, turning their state into tempo and
' pitch settings for playback. The medium and fast speed handlers reset the VScrollBar13 tempo bar
' and set play_intro_once from CheckBox2. They then store 300 minus the bar value in
' vscrollbar13_temp, which every playMusic call in this file is given. The variation handlers pick
' number_of_variations from whichever speed button is checked. Each key handler passes a note
' frequency to ChangeScale, which moves VScrollBar12 relative to the frequency of recorded_scale,
' and then calls TanpuraAutoTune if LockOn is checked.
Imports System


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Starts playback through the shared player object, without touching the tempo or variation
    ''' settings made by the handlers below.
    ''' </summary>
    Private Sub Buttonplay_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Buttonplay.Click

        player.StartPlayback()

    End Sub

    Private Sub VScrollBar12_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles VScrollBar12.Scroll

    End Sub




    Private Sub MedButton9_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MedButton9.CheckedChanged

        ' Choosing a speed clears EnablePreset1 and leaves SimpleOnButton as the enabled variation
        ' button, with SimpleVariationOnButton disabled.
        EnablePreset1.Checked = False
        SimpleOnButton.Enabled = True
        SimpleVariationOnButton.Enabled = False
        VScrollBar13.Enabled = True
        ' The tempo bar goes back to 200 unless play_intro_once is 2; this handler leaves it at 1
        ' or 3, so it is never 2 afterwards.
        If play_intro_once <> 2 Then VScrollBar13.Value = 200
        If CheckBox2.Checked Then
            play_intro_once = 1
        Else
            play_intro_once = 3
        End If
        ' The bar value is inverted, so a higher bar value gives a smaller playMusic argument;
        ' after the reset, 300 - 200 = 100.
        vscrollbar13_temp = 300 - VScrollBar13.Value

        ' While Button15 reads "Loops", only the settings above change and nothing is played.
        If Button15.Text = "Loops" Then


        Else

            ' CheckedChanged also fires when the button is being unchecked; the setup above runs
            ' in both cases, but only the newly checked button starts music.
            If MedButton9.Checked Then
                ' Music starts only when Button6 is enabled and CheckBox2 is clear, which is also
                ' the case where play_intro_once was just set to 3.
                If Button6.Enabled And Not CheckBox2.Checked Then


                    playMusic(vscrollbar13_temp)
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Matches the medium speed handler step for step, except that it has no Button15 "Loops"
    ''' check, so it can start music in either mode.
    ''' </summary>
    Private Sub FastButton7_Checked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FastButton7.CheckedChanged

        EnablePreset1.Checked = False
        SimpleOnButton.Enabled = True
        SimpleVariationOnButton.Enabled = False
        VScrollBar13.Enabled = True
        If play_intro_once <> 2 Then VScrollBar13.Value = 200
        If CheckBox2.Checked Then
            play_intro_once = 1
        Else
            play_intro_once = 3
        End If
        vscrollbar13_temp = 300 - VScrollBar13.Value
        If FastButton7.Checked Then
            If Button6.Enabled And Not CheckBox2.Checked Then
                playMusic(vscrollbar13_temp)
            End If
        End If

    End Sub


    ''' <summary>
    ''' Slow speed gives 12 variations; medium, fast, faster or no speed selected all give 20, since
    ''' the first and last branches set the same value.
    ''' </summary>
    Private Sub SimpleOnButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleOnButton.CheckedChanged


        If MedButton9.Checked Or FastButton7.Checked Or FasterButton6.Checked Then

            number_of_variations = 20


        ElseIf SlowButton8.Checked Then

            number_of_variations = 12
        Else
            number_of_variations = 20
        End If

        ' Replays with the tempo last stored by a speed handler; if no speed handler has run yet,
        ' vscrollbar13_temp keeps whatever value it already held.
        If SimpleOnButton.Checked Then

            If Button6.Enabled Then

                playMusic(vscrollbar13_temp)

            End If
        End If

    End Sub

    ''' <summary>
    ''' Uses the same speed-to-count mapping as SimpleOnButton, then refuses to play when no speed
    ''' is chosen.
    ''' </summary>
    Private Sub VariationOnButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleVariationOnButton.CheckedChanged

        If MedButton9.Checked Or FastButton7.Checked Or FasterButton6.Checked Then

            number_of_variations = 20

        ElseIf SlowButton8.Checked Then

            number_of_variations = 12
        Else
            number_of_variations = 20
        End If

        ' With none of the four speed buttons checked and this button checked, the user is warned
        ' and any running playback is stopped instead of being restarted.
        If Not SlowButton8.Checked And Not MedButton9.Checked And Not FastButton7.Checked And Not FasterButton6.Checked And SimpleVariationOnButton.Checked = True Then

            MsgBox("Select a valid Taal or Speed")
            player.StopPlayback()
        Else

            If SimpleVariationOnButton.Checked Then
                If Button6.Enabled Then

                    playMusic(vscrollbar13_temp)
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Checking sets play_intro_once to 1, the same value the speed handlers use; clearing sets it
    ''' to 0, whereas the speed handlers use 3 when CheckBox2 is clear.
    ''' </summary>
    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged

        If CheckBox2.Checked Then

            play_intro_once = 1

        Else
            play_intro_once = 0
        End If


    End Sub

    ' ===========================Key Names=========================================

    Private Sub CSharpScaleButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CSharpScaleButton.CheckedChanged

        ' Each key handler holds the equal-tempered frequency in hertz of its note in the octave
        ' from C at 130.81 up to B at 246.94, with A at 220.
        Dim desired_frequency = 138.59
        If CSharpScaleButton.Checked Then
            ChangeScale(desired_frequency)

        End If
        ' TanpuraAutoTune runs even on the uncheck event, so switching keys with LockOn checked
        ' calls it once for the old key and once for the new one.
        If LockOn.Checked Then
            TanpuraAutoTune()
        End If
    End Sub

    Private Sub DScaleButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DScaleButton.CheckedChanged
        Dim desired_frequency = 146.83
        If DScaleButton.Checked Then
            ChangeScale(desired_frequency)

        End If
        If LockOn.Checked Then
            TanpuraAutoTune()
        End If
    End Sub

    Private Sub CScaleButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CScaleButton.CheckedChanged
        Dim desired_frequency = 130.81
        If CScaleButton.Checked Then
            ChangeScale(desired_frequency)

        End If
        If LockOn.Checked Then
            TanpuraAutoTune()
        End If

    End Sub

    Private Sub DSharpScaleButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DSharpScaleButton.CheckedChanged
        Dim desired_frequency = 155.56
        If DSharpScaleButton.Checked Then
            ChangeScale(desired_frequency)

        End If
        If LockOn.Checked Then
            TanpuraAutoTune()
        End If
    End Sub

    Private Sub EScaleButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EScaleButton.CheckedChanged
        Dim desired_frequency = 164.81
        If EScaleButton.Checked Then
            ChangeScale(desired_frequency)

        End If

        If LockOn.Checked Then
            TanpuraAutoTune()
        End If

    End Sub

    Private Sub FScaleButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FScaleButton.CheckedChanged
        Dim desired_frequency = 174.61
        If FScaleButton.Checked Then
            ChangeScale(desired_frequency)

        End If

        If LockOn.Checked Then
            TanpuraAutoTune()
        End If

    End Sub

    Private Sub FSharpScaleButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FSharpScaleButton.CheckedChanged
        Dim desired_frequency As Double = 185
        If FSharpScaleButton.Checked Then
            ChangeScale(desired_frequency)

        End If
        If LockOn.Checked Then
            TanpuraAutoTune()
        End If
    End Sub

    Private Sub GScaleButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GScaleButton.CheckedChanged
        Dim desired_frequency As Double = 196
        If GScaleButton.Checked Then
            ChangeScale(desired_frequency)

        End If
        If LockOn.Checked Then
            TanpuraAutoTune()
        End If
    End Sub

    Private Sub GSharpScaleButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GSharpScaleButton.CheckedChanged
        Dim desired_frequency = 207.65
        If GSharpScaleButton.Checked Then
            ChangeScale(desired_frequency)

        End If
        If LockOn.Checked Then
            TanpuraAutoTune()
        End If
    End Sub

    Private Sub AScaleButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AScaleButton.CheckedChanged
        Dim desired_frequency As Double = 220
        If AScaleButton.Checked Then
            ChangeScale(desired_frequency)

        End If

        If LockOn.Checked Then
            TanpuraAutoTune()
        End If

    End Sub

    Private Sub ASharpScaleButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ASharpScaleButton.CheckedChanged
        Dim desired_frequency = 233.08
        If ASharpScaleButton.Checked Then
            ChangeScale(desired_frequency)

        End If
        If LockOn.Checked Then
            TanpuraAutoTune()
        End If
    End Sub

    Private Sub BScaleButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BScaleButton.CheckedChanged
        Dim desired_frequency = 246.94
        If BScaleButton.Checked Then
            ChangeScale(desired_frequency)

        End If
        If LockOn.Checked Then
            TanpuraAutoTune()
        End If

    End Sub


    ''' <summary>
    ''' Sets VScrollBar12 to Maximum minus 100 times the ratio of the requested frequency to the
    ''' recorded key's frequency. For example, with recorded_scale "C" and key D, 100 * 146.83 /
    ''' 130.81 is about 112.25, so the value becomes Maximum - 112 after rounding. Choosing the
    ''' recorded key itself gives Maximum - 100.
    ''' </summary>
    Private Sub ChangeScale(ByVal freq As Double)

        Dim C_freq = 130.81
        Dim Csharp_freq = 138.59
        Dim D_freq = 146.83
        Dim Dsharp_freq = 155.56
        Dim E_freq = 164.81
        Dim F_freq = 174.61
        Dim Fsharp_freq As Double = 185
        Dim G_freq As Double = 196
        Dim Gsharp_freq = 207.65
        Dim A_freq As Double = 220
        Dim Asharp_freq = 233.08
        Dim B_freq = 246.94


        ' These three reference notes lie one octave below B, A sharp and A (123.47 is half of
        ' 246.94), so their ratios run larger. With "ALow" and key B, 100 * 246.94 / 110 is about
        ' 224.5.
        Dim Blow_freq = 123.47
        Dim Aslow_freq = 116.54
        Dim Alow_freq As Double = 110

        ' A ScrollBar throws ArgumentOutOfRangeException when Value falls outside Minimum to
        ' Maximum; the empty Catch swallows it, so an out-of-range result leaves the bar where it
        ' was.
        Try

            ' When recorded_scale matches none of the fifteen names, no branch runs and
            ' VScrollBar12 keeps its current value.
            If recorded_scale = "C" Then
                VScrollBar12.Value = VScrollBar12.Maximum - 100 * freq / C_freq
            ElseIf recorded_scale = "CSharp" Then
                VScrollBar12.Value = VScrollBar12.Maximum - 100 * freq / Csharp_freq
            ElseIf recorded_scale = "D" Then
                VScrollBar12.Value = VScrollBar12.Maximum - 100 * freq / D_freq
            ElseIf recorded_scale = "DSharp" Then
                VScrollBar12.Value = VScrollBar12.Maximum - 100 * freq / Dsharp_freq
            ElseIf recorded_scale = "E" Then
                VScrollBar12.Value = VScrollBar12.Maximum - 100 * freq / E_freq
            ElseIf recorded_scale = "F" Then
                VScrollBar12.Value = VScrollBar12.Maximum - 100 * freq / F_freq
            ElseIf recorded_scale = "FSharp" Then
                VScrollBar12.Value = VScrollBar12.Maximum - 100 * freq / Fsharp_freq
            ElseIf recorded_scale = "G" Then
                VScrollBar12.Value = VScrollBar12.Maximum - 100 * freq / G_freq
            ElseIf recorded_scale = "GSharp" Then
                VScrollBar12.Value = VScrollBar12.Maximum - 100 * freq / Gsharp_freq
            ElseIf recorded_scale = "A" Then
                VScrollBar12.Value = VScrollBar12.Maximum - 100 * freq / A_freq
            ElseIf recorded_scale = "ASharp" Then
                VScrollBar12.Value = VScrollBar12.Maximum - 100 * freq / Asharp_freq
            ElseIf recorded_scale = "B" Then
                VScrollBar12.Value = VScrollBar12.Maximum - 100 * freq / B_freq
            ElseIf recorded_scale = "BLow" Then
                VScrollBar12.Value = VScrollBar12.Maximum - 100 * freq / Blow_freq
            ElseIf recorded_scale = "ASharpLow" Then
                VScrollBar12.Value = VScrollBar12.Maximum - 100 * freq / Aslow_freq
            ElseIf recorded_scale = "ALow" Then
                VScrollBar12.Value = VScrollBar12.Maximum - 100 * freq / Alow_freq
            End If

        Catch ex As Exception

        End Try


    End Sub


End Class
