' Updates the form when the raag choice changes: it looks up what content exists for the chosen
' instrument, taal and raag, then sets the playback controls to match. Rows of teststring3 whose
' taal and raag columns match are gathered into a compact list. If no row matches, the handler
' stops after resetting the tempo buttons. When Button7 reads "Open Documents", recordings are
' looked up on disk by file name to set recorded_scale, and the intro, scale and tempo controls
' follow from it. Otherwise an article PDF, if one exists, is shown in pdfBrowser. In both cases
' the final Slow, Med and Fast enabled state comes last, from recorded_scale.
Imports System.IO

Partial Public Class Form1
   Inherits System.Windows.Forms.Form

   Private Sub RaagSelectBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RaagSelectBox.SelectedIndexChanged

      ' CSharpcounter counts the matching non-empty entries and is also the next free slot in
      ' CSharpScaleArray; it starts at 0.
      Dim CSharpcounter As Integer
      Dim CScaleArray As String() = New String(-1) {}
      Dim CSharpScaleArray As String() = New String(-1) {}
      Dim TScaleArray As String() = New String(-1) {}

      ' Both arrays get the same bounds as teststring3, so slot i of CScaleArray lines up with row
      ' i; slots for rows that do not match stay Nothing.
      ReDim CScaleArray(0 To teststring3.GetUpperBound(0))
      ReDim CSharpScaleArray(0 To teststring3.GetUpperBound(0))
      ' The tempo buttons are enabled and unchecked up front; FasterButton6 is only unchecked, its
      ' Enabled state is not touched here. Their final enabled state is decided by the file checks
      ' at the end, once at least one row matches.
      SlowButton8.Enabled = True
      MedButton9.Enabled = True
      FastButton7.Enabled = True
      SlowButton8.Checked = False
      MedButton9.Checked = False
      FastButton7.Checked = False
      FasterButton6.Checked = False

      ' The value chosen here can be overridden with 0 further down when no intro .mp3 is found.
      If CheckBox2.Checked = True Then
         play_intro_once = 1
      Else
         play_intro_once = 3
      End If

      ' The Then branch is empty, so playback stops only when Button7 reads "Open Documents", the
      ' same test that later picks the recording branch over the PDF branch.
      If Not Button7.Text = "Open Documents" Then

      Else
         player.StopPlayback()
      End If

      ' Each row must hold at least five entries. Column 2 is compared to the taal text and column
      ' 3 to the raag text, both as exact string matches, and column 4 is copied.
      For i As Integer = 0 To teststring3.GetUpperBound(0)
         If ((teststring3(i)(3) = RaagSelectBox.Text) And (teststring3(i)(2) = TaalSelectBox.Text)) Then
            CScaleArray(i) = teststring3(i)(4)
         End If
      Next

      For i As Integer = 0 To CScaleArray.GetUpperBound(0)
         ' StrComp treats Nothing as an empty string, so unfilled slots are skipped, as are
         ' matched rows whose column 4 is "". Example: four rows where rows 1 and 3 match with "a"
         ' and "b" give CScaleArray {Nothing, "a", Nothing, "b"}, then CSharpScaleArray {"a", "b",
         ' Nothing, Nothing} and a count of 2.
         If StrComp(CScaleArray(i), "", vbBinaryCompare) <> 0 Then
            CSharpScaleArray(CSharpcounter) = CScaleArray(i)
            CSharpcounter += 1
         End If

      Next

      ' With no matching row nothing else happens: recorded_scale, the scale buttons and
      ' pdfBrowser keep their old state, and the tempo buttons stay enabled as set above.
      If CSharpcounter = 0 Then
      Else
         ' TScaleArray is cut to exactly the matched entries, so its Length equals CSharpcounter.
         ReDim TScaleArray(0 To CSharpcounter - 1)
         For i As Integer = 0 To CSharpcounter - 1
            TScaleArray(i) = CSharpScaleArray(i)
         Next

         If Button7.Text = "Open Documents" Then
            ' Names are data_directory, state, instrument, taal, raag, tempo and scale joined by
            ' "-" and ending "-.encrypt", e.g. with state L, instrument V, taal T and raag R the
            ' first name tried ends "-L-V-T-R-Slow-C-.encrypt". All Slow names are tried before
            ' any Med name and all Med names before any Fast name, each from C up to B; the first
            ' file found wins. So if only Med-D and Fast-C exist, recorded_scale becomes "D".
            If File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & RaagSelectBox.Text & "-Slow-C-.encrypt") Then
               recorded_scale = "C"
            ElseIf File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & RaagSelectBox.Text & "-Slow-CSharp-.encrypt") Then
               recorded_scale = "CSharp"
            ElseIf File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & RaagSelectBox.Text & "-Slow-D-.encrypt") Then
               recorded_scale = "D"
            ElseIf File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & RaagSelectBox.Text & "-Slow-DSharp-.encrypt") Then
               recorded_scale = "DSharp"
            ElseIf File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & RaagSelectBox.Text & "-Slow-E-.encrypt") Then
               recorded_scale = "E"
            ElseIf File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & RaagSelectBox.Text & "-Slow-F-.encrypt") Then
               recorded_scale = "F"
            ElseIf File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & RaagSelectBox.Text & "-Slow-FSharp-.encrypt") Then
               recorded_scale = "FSharp"
            ElseIf File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & RaagSelectBox.Text & "-Slow-G-.encrypt") Then
               recorded_scale = "G"
            ElseIf File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & RaagSelectBox.Text & "-Slow-GSharp-.encrypt") Then
               recorded_scale = "GSharp"
            ElseIf File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & RaagSelectBox.Text & "-Slow-A-.encrypt") Then
               recorded_scale = "A"
            ElseIf File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & RaagSelectBox.Text & "-Slow-ASharp-.encrypt") Then
               recorded_scale = "ASharp"
            ElseIf File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & RaagSelectBox.Text & "-Slow-B-.encrypt") Then
               recorded_scale = "B"
               ''''CHECK IF MEDIUM
            ElseIf File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & RaagSelectBox.Text & "-Med-C-.encrypt") Then
               recorded_scale = "C"
            ElseIf File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & RaagSelectBox.Text & "-Med-CSharp-.encrypt") Then
               recorded_scale = "CSharp"
            ElseIf File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & RaagSelectBox.Text & "-Med-D-.encrypt") Then
               recorded_scale = "D"
            ElseIf File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & RaagSelectBox.Text & "-Med-DSharp-.encrypt") Then
               recorded_scale = "DSharp"
            ElseIf File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & RaagSelectBox.Text & "-Med-E-.encrypt") Then
               recorded_scale = "E"
            ElseIf File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & RaagSelectBox.Text & "-Med-F-.encrypt") Then
               recorded_scale = "F"
            ElseIf File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & RaagSelectBox.Text & "-Med-FSharp-.encrypt") Then
               recorded_scale = "FSharp"
            ElseIf File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & RaagSelectBox.Text & "-Med-G-.encrypt") Then
               recorded_scale = "G"
            ElseIf File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & RaagSelectBox.Text & "-Med-GSharp-.encrypt") Then
               recorded_scale = "GSharp"
            ElseIf File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & RaagSelectBox.Text & "-Med-A-.encrypt") Then
               recorded_scale = "A"
            ElseIf File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & RaagSelectBox.Text & "-Med-ASharp-.encrypt") Then
               recorded_scale = "ASharp"
            ElseIf File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & RaagSelectBox.Text & "-Med-B-.encrypt") Then
               recorded_scale = "B"
               ''''''''''''''''CHECK IF FAST
            ElseIf File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & RaagSelectBox.Text & "-Fast-C-.encrypt") Then
               recorded_scale = "C"
            ElseIf File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & RaagSelectBox.Text & "-Fast-CSharp-.encrypt") Then
               recorded_scale = "CSharp"
            ElseIf File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & RaagSelectBox.Text & "-Fast-D-.encrypt") Then
               recorded_scale = "D"
            ElseIf File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & RaagSelectBox.Text & "-Fast-DSharp-.encrypt") Then
               recorded_scale = "DSharp"
            ElseIf File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & RaagSelectBox.Text & "-Fast-E-.encrypt") Then
               recorded_scale = "E"
            ElseIf File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & RaagSelectBox.Text & "-Fast-F-.encrypt") Then
               recorded_scale = "F"
            ElseIf File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & RaagSelectBox.Text & "-Fast-FSharp-.encrypt") Then
               recorded_scale = "FSharp"
            ElseIf File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & RaagSelectBox.Text & "-Fast-G-.encrypt") Then
               recorded_scale = "G"
            ElseIf File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & RaagSelectBox.Text & "-Fast-GSharp-.encrypt") Then
               recorded_scale = "GSharp"
            ElseIf File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & RaagSelectBox.Text & "-Fast-A-.encrypt") Then
               recorded_scale = "A"
            ElseIf File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & RaagSelectBox.Text & "-Fast-ASharp-.encrypt") Then
               recorded_scale = "ASharp"
            ElseIf File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & RaagSelectBox.Text & "-Fast-B-.encrypt") Then
               recorded_scale = "B"
            Else

               ' When no recording is found, recorded_scale is cleared, so no intro, scale button
               ' or tempo button is offered below.
               recorded_scale = ""
               ' The handler carries on after the message box closes, with recorded_scale empty.
               MsgBox("File does not exist.")
            End If

            ' The intro name uses the same prefix with "-intro-" and the chosen scale, e.g.
            ' "...-R-intro-D-.mp3" for recorded_scale "D".
            filename1 = data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & RaagSelectBox.Text & "-intro-" & recorded_scale & "-.mp3"

            ' DeCryptFile is passed the .mp3 name, and only when the matching intro .encrypt file
            ' exists.
            If File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & RaagSelectBox.Text & "-intro-" & recorded_scale & "-.encrypt") = True Then DeCryptFile(filename1)

            SimpleOnButton.Checked = True
            Button6.Enabled = True

            ' This check runs after the DeCryptFile call, so CheckBox2 is enabled only if the .mp3
            ' exists at this point.
            If System.IO.File.Exists(filename1) = True Then
               CheckBox2.Enabled = True

            Else
               CheckBox2.Enabled = False
               CheckBox2.Checked = False
               ' Setting 0 here replaces the 1 or 3 chosen from CheckBox2 at the top.
               play_intro_once = 0

            End If

            ' InStr returns 0 when the text is absent, and Nothing converts to 0 for an Integer,
            ' so this is true whenever "Vocal" appears anywhere in the instrument text. All
            ' seventeen scale buttons and VScrollBar12 are disabled, so only the button for
            ' recorded_scale is switched back on below.
            If InStr(VocalInstrumentSelectBox.Text, "Vocal") <> Nothing Then 'FOR VOCAL
               DScaleButton.Enabled = False
               CScaleButton.Enabled = False
               DSharpScaleButton.Enabled = False
               EScaleButton.Enabled = False
               FScaleButton.Enabled = False
               FSharpScaleButton.Enabled = False
               GScaleButton.Enabled = False
               GSharpScaleButton.Enabled = False
               AScaleButton.Enabled = False
               ASharpScaleButton.Enabled = False
               BScaleButton.Enabled = False
               BLowScaleButton.Enabled = False
               ASharpLowScaleButton.Enabled = False
               ALowScaleButton.Enabled = False
               CHighScaleButton.Enabled = False
               CSharpHighScaleButton.Enabled = False
               CSharpScaleButton.Enabled = False

               VScrollBar12.Enabled = False
            End If

            ' recorded_scale only ever takes these twelve values or none, so the low and high
            ' scale buttons are never enabled here. For instruments, the other buttons keep whatever
            ' state they had before.
            If recorded_scale = "C" Then
               CScaleButton.Enabled = True
               CScaleButton.Checked = True
            ElseIf recorded_scale = "CSharp" Then
               CSharpScaleButton.Enabled = True
               CSharpScaleButton.Checked = True
            ElseIf recorded_scale = "D" Then
               DScaleButton.Enabled = True
               DScaleButton.Checked = True
            ElseIf recorded_scale = "DSharp" Then
               DSharpScaleButton.Enabled = True
               DSharpScaleButton.Checked = True
            ElseIf recorded_scale = "E" Then
               EScaleButton.Enabled = True
               EScaleButton.Checked = True
            ElseIf recorded_scale = "F" Then
               FScaleButton.Enabled = True
               FScaleButton.Checked = True
            ElseIf recorded_scale = "FSharp" Then
               FSharpScaleButton.Enabled = True
               FSharpScaleButton.Checked = True
            ElseIf recorded_scale = "G" Then
               GScaleButton.Enabled = True
               GScaleButton.Checked = True
            ElseIf recorded_scale = "GSharp" Then
               GSharpScaleButton.Enabled = True
               GSharpScaleButton.Checked = True
            ElseIf recorded_scale = "A" Then
               AScaleButton.Enabled = True
               AScaleButton.Checked = True
            ElseIf recorded_scale = "ASharp" Then
               ASharpScaleButton.Enabled = True
               ASharpScaleButton.Checked = True
            ElseIf recorded_scale = "B" Then
               BScaleButton.Enabled = True
               BScaleButton.Checked = True
            End If
            ' At least two entries are needed because index 1 is read. And binds tighter than Or,
            ' so each test is true when entry 0 contains the word, or when entry 1 does and that
            ' button is enabled. These branches only set Enabled to True, which the buttons
            ' already were from the top. The file checks after this block set their final state.
            If TScaleArray.Length > 1 Then

               If (InStr(TScaleArray(0), "Med") <> Nothing) Or (InStr(TScaleArray(1), "Med") <> Nothing) And MedButton9.Enabled = True Then ' for medium intro

                  MedButton9.Enabled = True

               ElseIf (InStr(TScaleArray(0), "Slow") <> Nothing) Or (InStr(TScaleArray(1), "Slow") <> Nothing) And SlowButton8.Enabled = True Then

                  SlowButton8.Enabled = True

               ElseIf (InStr(TScaleArray(0), "Fast") <> Nothing) Or (InStr(TScaleArray(1), "Fast") <> Nothing) And FastButton7.Enabled = True Then

                  FastButton7.Enabled = True

               End If

            End If

         Else
            ' The article name is data_directory followed by "-Article-", instrument, taal and
            ' raag, ending "-.pdf"; Loop_Composition_State is not part of it.
            If File.Exists(data_directory & "-Article-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & RaagSelectBox.Text & "-.pdf") = True Then

               ' Path.Combine with a single element returns that path as it is, so the browser is
               ' sent to the same name that was just checked.
               pdfBrowser.Navigate(System.IO.Path.Combine(New String() {data_directory & "-Article-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & RaagSelectBox.Text & "-.pdf"}))
               ' Label26 is moved to the back of the z-order only when a PDF was loaded.
               Label26.SendToBack()

            End If
         End If

         ' These three checks run for both branches once a row matched. Each tempo button is
         ' enabled only if the recording for that tempo in recorded_scale exists, so with
         ' recorded_scale "D", an existing Fast-C file still leaves FastButton7 disabled. In the
         ' PDF branch this handler does not assign recorded_scale, so the checks use whatever
         ' value it already held.
         If File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & RaagSelectBox.Text & "-Med-" & recorded_scale & "-.encrypt") = True Then
            MedButton9.Enabled = True
         Else
            MedButton9.Enabled = False
         End If

         ' Same test for the Fast recording in recorded_scale. An empty recorded_scale makes the
         ' name end in "-Fast--.encrypt".
         If File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & RaagSelectBox.Text & "-Fast-" & recorded_scale & "-.encrypt") = True Then
            FastButton7.Enabled = True
         Else
            FastButton7.Enabled = False
         End If

         ' Same test for the Slow recording in recorded_scale, and the last step of the handler.
         If File.Exists(data_directory & "-" & Loop_Composition_State & "-" & VocalInstrumentSelectBox.Text & "-" & TaalSelectBox.Text & "-" & RaagSelectBox.Text & "-Slow-" & recorded_scale & "-.encrypt") = True Then
            SlowButton8.Enabled = True
         Else
            SlowButton8.Enabled = False
         End If

      End If

   End Sub


End Class
