' Rebuilds the form's speed, scale and raag controls whenever a different taal is chosen. Rows of
' the shared table teststring3 whose third field matches the taal supply the raag names.
' Percussion instruments get a preset scale from the first recording file found on disk instead of
' a raag list. Every path that does not exit early ends with four file checks that decide which
' speed buttons stay enabled. recorded_scale is a form-level field that those checks read, so its
' value can carry over from an earlier selection when this call does not set it.
Imports System.IO
Imports System.Security.Cryptography
Imports libwmp3x_player_functions


Partial Public Class Form1
    Inherits Form


    ''' <summary>
    ''' Runs on every taal change. It clears and resets the dependent controls before anything else,
    ''' so a stale raag list or speed choice never survives a new taal, even when the method leaves
    ''' early.
    ''' </summary>
    Private Sub TaalSelectBox_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles TaalSelectBox.SelectedIndexChanged

        ' Emptied first, so an early Exit Sub below still leaves no raags from the previous taal
        ' in the list.
        RaagSelectBox.Items.Clear()
        Dim m As Integer
        Dim i As Integer
        ' The three arrays start with zero elements (upper bound -1). If the filtering block below
        ' is skipped, the raag list stays empty, so the Length test and the For Each further down
        ' do nothing.
        Dim tempstring3taalrenamed_raagarrayfull(-1) As String
        Dim tempstring3taalrenamed_raagarray(-1) As String
        Dim tempstring3taalrenamed_raagarrayforraaglist(-1) As String

        ' Sized to match teststring3 row for row, so index i in the full array mirrors row i.
        ' Slots for rows whose taal does not match are left as Nothing.
        ReDim tempstring3taalrenamed_raagarrayfull(teststring3.GetUpperBound(0))
        ReDim tempstring3taalrenamed_raagarray(teststring3.GetUpperBound(0))


        ' Button6 stays disabled unless the percussion branch finishes its scale lookup.
        Button6.Enabled = False

        ' All speed choices are cleared and three of the speed buttons are provisionally enabled.
        ' The file checks at the end of the method then set each speed button's enabled state
        ' again.
        GroupBox2.Enabled = True
        SlowButton8.Enabled = True
        MedButton9.Enabled = True
        FastButton7.Enabled = True

        SlowButton8.Checked = False
        MedButton9.Checked = False
        FastButton7.Checked = False
        FasterButton6.Checked = False
        CheckBox2.Checked = False
        CheckBox2.Enabled = False

        ' Playback is stopped only in the mode where Button7 reads "Open Documents". That is also
        ' the only mode in which the percussion branch looks for recordings.
        If Button7.Text = "Open Documents" Then
            player.StopPlayback()
        End If

        ' Only row 0 is tested. If its taal field contains ".pdf", the whole table is treated as
        ' document entries and no raag list is built.
        If InStr(teststring3(0)(2), ".pdf") = 0 Then

            ' Collects field 3 of each row whose field 2 equals the selected taal text exactly.
            ' The comparison is an ordinary string equality.
            For i = 0 To teststring3.GetUpperBound(0)
                If teststring3(i)(2) = TaalSelectBox.Text Then
                    tempstring3taalrenamed_raagarrayfull(i) = teststring3(i)(3)
                End If
            Next i

            ' Compacts the matches to the front of a second array, keeping their original order. m
            ' counts the non-empty entries. For example, matches at rows 1 and 4 of a 6-row table
            ' end up in slots 0 and 1, with m = 2.
            m = 0
            For i = 0 To tempstring3taalrenamed_raagarrayfull.GetUpperBound(0)
                ' StrComp treats Nothing as an empty string, so the unfilled slots and any rows
                ' with an empty field 3 are both skipped here.
                If StrComp(tempstring3taalrenamed_raagarrayfull(i), "") <> 0 Then
                    tempstring3taalrenamed_raagarray(m) = tempstring3taalrenamed_raagarrayfull(i)
                    m = m + 1
                End If
            Next i

            ' With no raags for this taal the handler stops here. The controls are already reset,
            ' but the final speed-button file checks do not run.
            If m = 0 Then
                Exit Sub
            End If

            ' Trimmed copy holding exactly m names (indices 0 to m-1). This is the array the rest
            ' of the method reads.
            ReDim tempstring3taalrenamed_raagarrayforraaglist(m - 1)
            For i = 0 To m - 1
                tempstring3taalrenamed_raagarrayforraaglist(i) = tempstring3taalrenamed_raagarray(i)
            Next i
        End If

        ' Any instrument whose name contains one of these five substrings takes the percussion
        ' path. The match is a substring test, so a longer name such as "Tabla Solo" also matches.
        If InStr(VocalInstrumentSelectBox.Text, "Tabla") <> 0 Or InStr(VocalInstrumentSelectBox.Text, "Khanjira") <> 0 Or _
        InStr(VocalInstrumentSelectBox.Text, "Mridangam") <> 0 Or InStr(VocalInstrumentSelectBox.Text, "Ghatam") <> 0 Or _
        InStr(VocalInstrumentSelectBox.Text, "Percussion") <> 0 Then


            ' In this mode, percussion has no raag choice. The raag box is blanked and disabled,
            ' and the scale is taken from whichever recording file exists.
            If Button7.Text = "Open Documents" Then
                FasterButton6.Enabled = True
                SimpleOnButton.Checked = True
                RaagSelectBox.Text = ""
                RaagSelectBox.Enabled = False
                CheckBox2.Checked = False
                CheckBox2.Enabled = False
                ' Probes 48 names in a fixed order: every scale from C up to B at Slow, then the
                ' same at Med, Fast and Faster. The first file found wins. The name is built by
                ' plain concatenation onto data_directory with no path separator, so it looks like
                ' <dir>-<state>-Tabla-<taal>-Slow-C-.encrypt. If both the Slow-D and Med-C files
                ' exist, the Slow pass is searched first, so "D" is chosen.
                If File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & "Slow-C-" & ".encrypt") Then
                    recorded_scale = "C"
                ElseIf File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & "Slow-CSharp-" & ".encrypt") Then
                    recorded_scale = "CSharp"
                ElseIf File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & "Slow-D-" & ".encrypt") Then
                    recorded_scale = "D"
                ElseIf File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & "Slow-DSharp-" & ".encrypt") Then
                    recorded_scale = "DSharp"
                ElseIf File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & "Slow-E-" & ".encrypt") Then
                    recorded_scale = "E"
                ElseIf File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & "Slow-F-" & ".encrypt") Then
                    recorded_scale = "F"
                ElseIf File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & "Slow-FSharp-" & ".encrypt") Then
                    recorded_scale = "FSharp"
                ElseIf File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & "Slow-G-" & ".encrypt") Then
                    recorded_scale = "G"
                ElseIf File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & "Slow-GSharp-" & ".encrypt") Then
                    recorded_scale = "GSharp"
                ElseIf File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & "Slow-A-" & ".encrypt") Then
                    recorded_scale = "A"
                ElseIf File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & "Slow-ASharp-" & ".encrypt") Then
                    recorded_scale = "ASharp"
                ElseIf File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & "Slow-B-" & ".encrypt") Then
                    recorded_scale = "B"
                ElseIf File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & "Med-C-" & ".encrypt") Then
                    recorded_scale = "C"
                ElseIf File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & "Med-CSharp-" & ".encrypt") Then
                    recorded_scale = "CSharp"
                ElseIf File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & "Med-D-" & ".encrypt") Then
                    recorded_scale = "D"
                ElseIf File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & "Med-DSharp-" & ".encrypt") Then
                    recorded_scale = "DSharp"
                ElseIf File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & "Med-E-" & ".encrypt") Then
                    recorded_scale = "E"
                ElseIf File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & "Med-F-" & ".encrypt") Then
                    recorded_scale = "F"
                ElseIf File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & "Med-FSharp-" & ".encrypt") Then
                    recorded_scale = "FSharp"
                ElseIf File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & "Med-G-" & ".encrypt") Then
                    recorded_scale = "G"
                ElseIf File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & "Med-GSharp-" & ".encrypt") Then
                    recorded_scale = "GSharp"
                ElseIf File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & "Med-A-" & ".encrypt") Then
                    recorded_scale = "A"
                ElseIf File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & "Med-ASharp-" & ".encrypt") Then
                    recorded_scale = "ASharp"
                ElseIf File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & "Med-B-" & ".encrypt") Then
                    recorded_scale = "B"
                ElseIf File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & "Fast-C-" & ".encrypt") Then
                    recorded_scale = "C"
                ElseIf File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & "Fast-CSharp-" & ".encrypt") Then
                    recorded_scale = "CSharp"
                ElseIf File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & "Fast-D-" & ".encrypt") Then
                    recorded_scale = "D"
                ElseIf File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & "Fast-DSharp-" & ".encrypt") Then
                    recorded_scale = "DSharp"
                ElseIf File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & "Fast-E-" & ".encrypt") Then
                    recorded_scale = "E"
                ElseIf File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & "Fast-F-" & ".encrypt") Then
                    recorded_scale = "F"
                ElseIf File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & "Fast-FSharp-" & ".encrypt") Then
                    recorded_scale = "FSharp"
                ElseIf File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & "Fast-G-" & ".encrypt") Then
                    recorded_scale = "G"
                ElseIf File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & "Fast-GSharp-" & ".encrypt") Then
                    recorded_scale = "GSharp"
                ElseIf File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & "Fast-A-" & ".encrypt") Then
                    recorded_scale = "A"
                ElseIf File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & "Fast-ASharp-" & ".encrypt") Then
                    recorded_scale = "ASharp"
                ElseIf File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & "Fast-B-" & ".encrypt") Then
                    recorded_scale = "B"
                ElseIf File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & "Faster-C-" & ".encrypt") Then
                    recorded_scale = "C"
                ElseIf File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & "Faster-CSharp-" & ".encrypt") Then
                    recorded_scale = "CSharp"
                ElseIf File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & "Faster-D-" & ".encrypt") Then
                    recorded_scale = "D"
                ElseIf File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & "Faster-DSharp-" & ".encrypt") Then
                    recorded_scale = "DSharp"
                ElseIf File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & "Faster-E-" & ".encrypt") Then
                    recorded_scale = "E"
                ElseIf File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & "Faster-F-" & ".encrypt") Then
                    recorded_scale = "F"
                ElseIf File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & "Faster-FSharp-" & ".encrypt") Then
                    recorded_scale = "FSharp"
                ElseIf File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & "Faster-G-" & ".encrypt") Then
                    recorded_scale = "G"
                ElseIf File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & "Faster-GSharp-" & ".encrypt") Then
                    recorded_scale = "GSharp"
                ElseIf File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & "Faster-A-" & ".encrypt") Then
                    recorded_scale = "A"
                ElseIf File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & "Faster-ASharp-" & ".encrypt") Then
                    recorded_scale = "ASharp"
                ElseIf File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & "Faster-B-" & ".encrypt") Then
                    recorded_scale = "B"
                Else
                    ' When no file matches, only a message is shown. recorded_scale keeps its
                    ' earlier value, and that value drives the radio button below and the final
                    ' speed checks.
                    MsgBox("File does not exist.")
                End If

                ' Checks the radio button that matches the scale found. If recorded_scale holds
                ' none of the twelve names, no scale button is changed.
                If recorded_scale = "C" Then
                    CScaleButton.Checked = True
                ElseIf recorded_scale = "CSharp" Then
                    CSharpScaleButton.Checked = True
                ElseIf recorded_scale = "D" Then
                    DScaleButton.Checked = True
                ElseIf recorded_scale = "DSharp" Then
                    DSharpScaleButton.Checked = True
                ElseIf recorded_scale = "E" Then
                    EScaleButton.Checked = True
                ElseIf recorded_scale = "F" Then
                    FScaleButton.Checked = True
                ElseIf recorded_scale = "FSharp" Then
                    FSharpScaleButton.Checked = True
                ElseIf recorded_scale = "G" Then
                    GScaleButton.Checked = True
                ElseIf recorded_scale = "GSharp" Then
                    GSharpScaleButton.Checked = True
                ElseIf recorded_scale = "A" Then
                    AScaleButton.Checked = True
                ElseIf recorded_scale = "ASharp" Then
                    ASharpScaleButton.Checked = True
                ElseIf recorded_scale = "B" Then
                    BScaleButton.Checked = True
                End If

                ' Needs at least two raag entries because it reads indices 0 and 1.
                If tempstring3taalrenamed_raagarrayforraaglist.Length > 1 Then
                    ' VB gives And higher precedence than Or. Each condition is therefore "entry 0
                    ' contains the speed word, or (entry 1 contains it and the button is
                    ' enabled)". The first matching branch wins, in the order Med, Slow, Fast.
                    If InStr(tempstring3taalrenamed_raagarrayforraaglist(0), "Med") <> 0 Or InStr(tempstring3taalrenamed_raagarrayforraaglist(1), "Med") <> 0 And MedButton9.Enabled = True Then
                        MedButton9.Enabled = True
                    ElseIf InStr(tempstring3taalrenamed_raagarrayforraaglist(0), "Slow") <> 0 Or InStr(tempstring3taalrenamed_raagarrayforraaglist(1), "Slow") <> 0 And SlowButton8.Enabled = True Then
                        SlowButton8.Enabled = True
                    ElseIf InStr(tempstring3taalrenamed_raagarrayforraaglist(0), "Fast") <> 0 Or InStr(tempstring3taalrenamed_raagarrayforraaglist(1), "Fast") <> 0 And FastButton7.Enabled = True Then
                        FastButton7.Enabled = True
                    End If
                End If


                ' Button6 becomes usable only on this percussion path, after a scale has been
                ' looked up.
                Button6.Enabled = True



            Else
                ' Outside "Open Documents" mode, the percussion path shows an article PDF instead.
                ' Its name is built with Path.Combine, unlike the recording names, so it sits
                ' inside data_directory as "-Article-<instrument>-<taal>-.pdf". If that file is
                ' absent, nothing is shown and the label is left in front.
                If File.Exists(Path.Combine(data_directory, "-Article-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & ".pdf")) Then
                    pdfBrowser.Navigate(Path.Combine(data_directory, "-Article-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & ".pdf"))
                    ' Pushes the label behind the other controls, which lets the PDF browser show
                    ' through.
                    Label26.SendToBack()
                End If
            End If


        Else
            ' Non-percussion instruments never offer the Faster speed here. It is also disabled
            ' again by the final check unless a Faster file exists for recorded_scale.
            FasterButton6.Enabled = False
            FasterButton6.Checked = False
            RaagSelectBox.Enabled = True
            Dim s As String
            ' Fills the raag box from the trimmed list. Names that appear in more than one
            ' matching row are added once, in the order they were first found.
            For Each s In tempstring3taalrenamed_raagarrayforraaglist
                If Not RaagSelectBox.Items.Contains(s) Then
                    RaagSelectBox.Items.Add(s)
                End If
            Next s
        End If

        ' These four checks run on every path that reaches this point and replace any earlier
        ' Enabled settings. A speed is offered only if its file exists for the current
        ' recorded_scale. For a non-percussion instrument that scale is the one left over from an
        ' earlier selection. For example, with recorded_scale "G", only the speeds that have a
        ' matching -<speed>-G-.encrypt file stay enabled.
        If File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & "Med-" & recorded_scale & "-" & ".encrypt") Then
            MedButton9.Enabled = True
        Else
            MedButton9.Enabled = False
        End If

        ' Same rule for Fast, using the same name pattern with "Fast-" in place of the speed part.
        If File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & "Fast-" & recorded_scale & "-" & ".encrypt") Then
            FastButton7.Enabled = True
        Else
            FastButton7.Enabled = False
        End If
        ' Same rule for Slow. The early enabling of SlowButton8 at the top of the method does not
        ' survive if this file is missing.
        If File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & "Slow-" & recorded_scale & "-" & ".encrypt") Then
            SlowButton8.Enabled = True
        Else
            SlowButton8.Enabled = False
        End If
        ' Same rule for Faster. A matching file re-enables FasterButton6 even for the
        ' non-percussion path that disabled it above.
        If File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & "Faster-" & recorded_scale & "-" & ".encrypt") Then
            FasterButton6.Enabled = True
        Else
            FasterButton6.Enabled = False
        End If
    End Sub


End Class
