' Two event handlers of the main form. One turns the tempo scroll bar into a clamped tempo for the
' player and shows the resulting beats per minute. The other rebuilds the form when a vocal or
' instrument entry is chosen: it filters the teststring table by that entry, fills TaalSelectBox
' or opens the matching PDF article, and loads a picture. Both read and write form-level state
' (vscrollbar13_temp, teststring2, teststring3, data_directory) shared with other parts of Form1.
Imports System.IO

Imports GalraRo.libZPlay

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub VScrollBar13_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VScrollBar13.ValueChanged
        Dim lastpos As New TStreamTime
        Dim tmppos As New TStreamTime

        Dim poslast As New TStreamTime

        Dim vscroll13Value As Single = 0
        Dim tempoValue As Single = 0
        Dim tempovalue2 As Single = 0
        Dim tempovalue3 As Single = 0
        Dim tempovalue4 As Single = 0
        Dim tempovalue5 As Single = 0
        Dim tempovalue6 As Single = 0

        If (player IsNot Nothing) Then

            ' The bar is inverted so that moving it up raises the tempo; a bar value of 200 gives
            ' a tempo of 100. SetTempo is applied before clamping and again after each clamp, so
            ' the player ends on the clamped value.
            vscrollbar13_temp = 300 - CType(sender, System.Windows.Forms.VScrollBar).Value
            player.SetTempo(vscrollbar13_temp)

            ' Every selection has a floor of 70. The checks below then narrow it to 85 to 120 for
            ' entries whose name contains Vocal or one of the listed percussion names.
            If (vscrollbar13_temp <= 70) Then
                vscrollbar13_temp = 70
                player.SetTempo(vscrollbar13_temp)
            End If

            If (InStr(VocalInstrumentSelectBox.Text, "Vocal")) <> 0 And vscrollbar13_temp <= 85 Then
                vscrollbar13_temp = 85
                player.SetTempo(vscrollbar13_temp)
            End If

            If (InStr(VocalInstrumentSelectBox.Text, "Vocal")) <> 0 And vscrollbar13_temp >= 120 Then
                vscrollbar13_temp = 120
                player.SetTempo(vscrollbar13_temp)
            End If

            If (InStr(VocalInstrumentSelectBox.Text, "Tabla")) <> 0 And vscrollbar13_temp <= 85 Or (InStr(VocalInstrumentSelectBox.Text, "Khanjira")) <> 0 And vscrollbar13_temp <= 85 Or (InStr(VocalInstrumentSelectBox.Text, "Mridangam")) <> 0 And vscrollbar13_temp <= 85 Or (InStr(VocalInstrumentSelectBox.Text, "Ghatam")) <> 0 And vscrollbar13_temp <= 85 Or (InStr(VocalInstrumentSelectBox.Text, "Percussion")) <> 0 And vscrollbar13_temp <= 85 Then
                vscrollbar13_temp = 85
                player.SetTempo(vscrollbar13_temp)
            End If
            If (InStr(VocalInstrumentSelectBox.Text, "Tabla")) <> 0 And vscrollbar13_temp >= 120 Or (InStr(VocalInstrumentSelectBox.Text, "Khanjira")) <> 0 And vscrollbar13_temp >= 120 Or (InStr(VocalInstrumentSelectBox.Text, "Mridangam")) <> 0 And vscrollbar13_temp >= 120 Or (InStr(VocalInstrumentSelectBox.Text, "Ghatam")) <> 0 And vscrollbar13_temp >= 120 Or (InStr(VocalInstrumentSelectBox.Text, "Percussion")) <> 0 And vscrollbar13_temp >= 120 Then
                vscrollbar13_temp = 120
                player.SetTempo(vscrollbar13_temp)
            ElseIf vscrollbar13_temp >= 220 Then
                vscrollbar13_temp = 215
                player.SetTempo(vscrollbar13_temp)
            End If
        End If

        ' This runs even when player is Nothing, using the last stored vscrollbar13_temp. The
        ' result grows linearly with the tempo. For example, tempo_cycle_ms 6000, beat_per_cycle
        ' 16 and tempo 100 give 6000 ms, then 6 s, then 0.375 s per beat, which is 160 BPM; a
        ' tempo of 200 gives 320.
        tempovalue2 = (60 / (((100 * tempo_cycle_ms) / vscrollbar13_temp) / 1000 / beat_per_cycle))
        Select Case True
            ' For taals tagged _30BPM or _15BPM in slow mode, the displayed figure is divided by 2
            ' or 4.
            Case (InStr(TaalSelectBox.Text, "_30BPM")) <> 0 And SlowButton8.Checked = True
                Tempo.Text = CStr(tempovalue2 / 2)
            Case (InStr(TaalSelectBox.Text, "_15BPM")) <> 0 And SlowButton8.Checked = True
                Tempo.Text = CStr(tempovalue2 / 4)
            Case Else
                Tempo.Text = CStr(tempovalue2)
        End Select

    End Sub

    Private Sub VocalInstrumentSelectBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VocalInstrumentSelectBox.SelectedIndexChanged
        Dim i As Integer
        Dim TempArray(-1) As String
        Dim TempArray2(-1) As String
        Dim TempArray3(-1) As String
        ' teststring2 gets the same size as teststring, so it can hold every row if all of them
        ' match.
        ReDim teststring2(teststring.GetUpperBound(0))

        ' Resets the tempo and speed controls to disabled and unchecked, and enables the scale
        ' buttons. The user has to choose a taal again before playback can be set up.
        TaalSelectBox.Items.Clear()
        RaagSelectBox.Items.Clear()
        CheckBox2.Checked = False
        CheckBox2.Enabled = False
        GroupBox2.Enabled = True
        SlowButton8.Enabled = False
        MedButton9.Enabled = False
        FastButton7.Enabled = False
        FasterButton6.Enabled = False
        VScrollBar13.Enabled = False
        SlowButton8.Checked = False
        MedButton9.Checked = False
        FastButton7.Checked = False
        FasterButton6.Checked = False
        CSharpScaleButton.Enabled = True
        CScaleButton.Enabled = True
        DScaleButton.Enabled = True
        DSharpScaleButton.Enabled = True
        EScaleButton.Enabled = True
        FScaleButton.Enabled = True
        FSharpScaleButton.Enabled = True
        GScaleButton.Enabled = True
        GSharpScaleButton.Enabled = True
        AScaleButton.Enabled = True
        ASharpScaleButton.Enabled = True
        BScaleButton.Enabled = True
        BLowScaleButton.Enabled = True
        ASharpLowScaleButton.Enabled = True
        ALowScaleButton.Enabled = True
        CHighScaleButton.Enabled = True
        CSharpHighScaleButton.Enabled = True
        VScrollBar12.Enabled = True

        ' Compacts the rows whose field 1 equals the selection into teststring3. If nothing
        ' matches, i is 0 and ReDim(-1) leaves teststring3 empty.
        For a As Integer = 0 To teststring.GetUpperBound(0)
            If teststring(a)(1) = VocalInstrumentSelectBox.Text Then
                teststring2(i) = teststring(a)
                i += 1
            End If
        Next
        ReDim teststring3(i - 1)
        For a As Integer = 0 To i - 1
            teststring3(a) = teststring2(a)
        Next

        ReDim TempArray(teststring3.GetUpperBound(0))
        ReDim TempArray2(teststring3.GetUpperBound(0))

        Button6.Enabled = False
        If Button7.Text = "Open Documents" Then
            player.StopPlayback()
            VScrollBar13.Enabled = False
        End If
        ' Copies field 2 of each filtered row. The next loop drops empty entries so that
        ' TempArray3 holds only non-empty names, in their original order.
        For a As Integer = 0 To teststring3.GetUpperBound(0)
            If teststring3(a)(1) = VocalInstrumentSelectBox.Text Then
                TempArray(a) = teststring3(a)(2)
            End If
        Next
        i = 0
        For a As Integer = 0 To TempArray.GetUpperBound(0)
            If StrComp(TempArray(a), "") <> 0 Then
                TempArray2(i) = TempArray(a)
                i += 1
            End If
        Next
        ReDim TempArray3(i - 1)
        For a As Integer = 0 To i - 1
            TempArray3(a) = TempArray2(a)
        Next

        Try
            ' If there are no matching rows, teststring3(0) throws. The empty Catch then skips
            ' both the PDF view and the taal list.
            If (InStr(teststring3(0)(2), ".pdf")) <> 0 Then
                If File.Exists(Path.Combine(data_directory, ("-Article-" & VocalInstrumentSelectBox.Text & "-.pdf"))) Then
                    pdfBrowser.Navigate(Path.Combine(data_directory, ("-Article-" & VocalInstrumentSelectBox.Text & "-.pdf")))
                    Label26.SendToBack()
                End If
            Else
                For Each name As String In TempArray3
                    If Not TaalSelectBox.Items.Contains(name) Then
                        TaalSelectBox.Items.Add(name)
                    End If
                Next
            End If
        Catch ex As Exception
        End Try

        ' The caption of Button7 chooses the mode. When it reads "Open Documents", the taal list
        ' is filled, which repeats harmlessly because of the Contains check. In any other mode,
        ' the article PDF is shown if the file exists.
        If Button7.Text = "Open Documents" Then
            For Each name As String In TempArray3
                If Not TaalSelectBox.Items.Contains(name) Then
                    TaalSelectBox.Items.Add(name)
                End If
            Next
        Else
            Try
                If File.Exists(Path.Combine(data_directory, "-Article-" & VocalInstrumentSelectBox.Text & "-.pdf")) Then
                    pdfBrowser.Navigate(Path.Combine(data_directory, "-Article-" & VocalInstrumentSelectBox.Text & "-.pdf"))
                    Label26.SendToBack()

                End If
            Catch ex2 As Exception
                MsgBox("Document file not found!")
            End Try
        End If

        ' The caption of Button15 picks the "-L" or the "-C" image for the selection. When the
        ' image is missing or CheckBox4 is checked, the default picture is loaded instead, and
        ' load failures are ignored. These paths are built by plain concatenation, so
        ' data_directory must end with a path separator.
        If Button15.Text = "Compositions" Then
            If File.Exists(data_directory & "-L" & VocalInstrumentSelectBox.Text & ".jpg") And CheckBox4.Checked = False Then
                PictureBox1.Load(data_directory & "-L" & VocalInstrumentSelectBox.Text & ".jpg")
            Else
                Try
                    PictureBox1.Load(data_directory & "galraro.jpg")
                Catch ex3 As Exception
                End Try
            End If
        ElseIf File.Exists(data_directory & "-C" & VocalInstrumentSelectBox.Text & ".jpg") And CheckBox4.Checked = False Then
            PictureBox1.Load(data_directory & "-C" & VocalInstrumentSelectBox.Text & ".jpg")
        Else
            Try
                PictureBox1.Load(data_directory & "galraro.jpg")
            Catch ex4 As Exception
            End Try
        End If
    End Sub

End Class
