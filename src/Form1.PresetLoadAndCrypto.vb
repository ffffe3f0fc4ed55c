Imports System.IO
Imports System.Security.Cryptography

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs when the user confirms OpenFileDialog2. Controls are set in file order, so when a load
    ''' stops early, every entry after that point is never read and those controls keep their
    ''' current values.
    ''' </summary>
    Private Sub OpenFileDialog2_FileOk(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialog2.FileOk

        Dim fullfilename As String = OpenFileDialog2.FileName
        ' Declared as String, so the Double result of the tempo formula is turned into text when
        ' it is assigned.
        Dim tempo_string As String
        Dim counter As Integer
        Dim line As String
        ' Starts at Slow and is never reset between presets, so a preset with none of its Med,
        ' Slow or Fast buttons checked reuses the speed chosen for the preset before it.
        Dim file_item As String = "Slow"

        ' Read the file and display it line by line.
        Dim reader As System.IO.StreamReader = File.OpenText(fullfilename)

        ' Peek returns -1 at the end of the file, so a short file just leaves the remaining
        ' controls unchanged.
        While reader.Peek() <> -1

            ' counter is 1 for the first line read, and its value alone picks which block below
            ' handles the line.
            counter = counter + 1
            line = reader.ReadLine()

            If counter = 1 Then
                ' Any other text in the first entry leaves the checkbox as it is.
                If line = "PresetTanpuraUnchecked" Then
                    PresetTanpuraSelect.Checked = False
                ElseIf line = "PresetTanpuraChecked" Then
                    PresetTanpuraSelect.Checked = True
                End If
            End If

            If counter = 2 Then
                If line = "Preset1IntroUnchecked" Then
                    CheckBox5.Checked = False
                ElseIf line = "Preset1IntroChecked" Then
                    CheckBox5.Checked = True
                End If
            End If

            If counter = 3 Then
                ComboBox6.Text = line

                ' An empty first combo for Preset 1 unchecks that preset and drops the rest of the
                ' file. Presets 2 and 3 then keep what the form already showed, and the Preset 3
                ' check after the loop is skipped.
                If ComboBox6.Text = "" Then
                    EnablePreset1.Checked = False
                    reader.Close()
                    Exit Sub
                Else
                    EnablePreset1.Checked = True
                End If

            End If

            If counter = 4 Then
                ComboBox7.Text = line
            End If

            If counter = 5 Then
                ComboBox8.Text = line
            End If

            If counter = 6 Then
                ' The file holds one speed entry per preset, so only the button it names is
                ' changed; any other text changes none.
                If line = "Preset1FastButtonUnchecked" Then
                    RadioButton2.Checked = False
                ElseIf line = "Preset1FastButtonChecked" Then
                    RadioButton2.Checked = True
                ElseIf line = "Preset1MedButtonUnchecked" Then
                    RadioButton1.Checked = False
                ElseIf line = "Preset1MedButtonChecked" Then
                    RadioButton1.Checked = True
                ElseIf line = "Preset1SlowButtonUnchecked" Then
                    RadioButton3.Checked = False
                ElseIf line = "Preset1SlowButtonChecked" Then
                    RadioButton3.Checked = True
                End If
            End If

            If counter = 7 Then
                ComboBox1.Text = line
            End If

            If counter = 8 Then
                ' Only these two values have any effect: Preset1SimpleUnchecked clears
                ' RadioButton14 and Preset1VariationChecked sets RadioButton13. Any other text
                ' leaves both buttons as they were.
                If line = "Preset1SimpleUnchecked" Then
                    RadioButton14.Checked = False
                ElseIf line = "Preset1VariationChecked" Then
                    RadioButton13.Checked = True
                End If
            End If

            If counter = 9 Then

                ' Med is checked before Slow and Slow before Fast, so if more than one button is
                ' checked, the first in that order wins.
                If RadioButton1.Checked = True Then
                    file_item = "Med"
                ElseIf RadioButton3.Checked = True Then
                    file_item = "Slow"
                ElseIf RadioButton2.Checked = True Then
                    file_item = "Fast"
                End If

                ' Runs before the arithmetic below, which reads tempo_cycle_ms and beat_per_cycle.
                SelectBeatAndTempo(ComboBox7.Text, file_item)

                Try
                    ' The stored line is a string that the arithmetic converts to a number; text
                    ' that is not a number raises an error, which the Catch reports. Example: with
                    ' tempo_cycle_ms 4000, beat_per_cycle 8 and a stored 120, this gives
                    ' 4000*120/8/600 = 100.
                    vscrollbar1_temp = tempo_cycle_ms * line / beat_per_cycle / 600
                    ' Works back from the scroll value: 100*4000/100/1000/8 = 0.5, and 60/0.5 =
                    ' 120. The text box therefore gets the stored tempo back whenever the scroll
                    ' value keeps its fraction.
                    tempo_string = 60 / (100 * tempo_cycle_ms / vscrollbar1_temp / 1000 / beat_per_cycle)
                    TextBox1.Text = tempo_string
                Catch ex As Exception
                    MsgBox("Divide problems")
                End Try

            End If

            If counter = 10 Then
                ' The last of a preset's nine entries goes straight into a text box with no
                ' checks.
                TextBox6.Text = line
            End If

            If counter = 11 Then
                If line = "Preset2IntroUnchecked" Then
                    CheckBox1.Checked = False
                ElseIf line = "Preset2IntroChecked" Then
                    CheckBox1.Checked = True
                End If
            End If

            If counter = 12 Then
                ComboBox9.Text = line

                ' Unlike Presets 1 and 3, an empty Preset 2 combo only unchecks the preset, and
                ' reading goes on.
                If ComboBox9.Text = "" Then
                    EnablePreset2.Checked = False
                Else
                    EnablePreset2.Checked = True
                End If

            End If

            If counter = 13 Then
                ComboBox10.Text = line
            End If

            If counter = 14 Then
                ComboBox11.Text = line
            End If


            If counter = 15 Then
                If line = "Preset2FastButtonUnchecked" Then
                    RadioButton7.Checked = False
                ElseIf line = "Preset2FastButtonChecked" Then
                    RadioButton7.Checked = True
                ElseIf line = "Preset2MedButtonUnchecked" Then
                    RadioButton6.Checked = False
                ElseIf line = "Preset2MedButtonChecked" Then
                    RadioButton6.Checked = True
                ElseIf line = "Preset2SlowButtonUnchecked" Then
                    RadioButton8.Checked = False
                ElseIf line = "Preset2SlowButtonChecked" Then
                    RadioButton8.Checked = True
                End If
            End If

            If counter = 16 Then
                ComboBox2.Text = line
            End If

            If counter = 17 Then
                If line = "Preset2SimpleUnchecked" Then
                    RadioButton5.Checked = False
                ElseIf line = "Preset2VariationChecked" Then
                    RadioButton4.Checked = True
                End If
            End If

            If counter = 18 Then

                If RadioButton6.Checked = True Then
                    file_item = "Med"
                ElseIf RadioButton8.Checked = True Then
                    file_item = "Slow"
                ElseIf RadioButton7.Checked = True Then
                    file_item = "Fast"
                End If


                ' The same conversion as Preset 1, using Preset 2's beat combo and speed buttons.
                SelectBeatAndTempo(ComboBox10.Text, file_item)

                Try
                    ' Same formula as Preset 1, stored in vscrollbar2_temp and shown in TextBox8.
                    vscrollbar2_temp = tempo_cycle_ms * line / beat_per_cycle / 600
                    tempo_string = 60 / (100 * tempo_cycle_ms / vscrollbar2_temp / 1000 / beat_per_cycle)
                    TextBox8.Text = tempo_string
                Catch ex As Exception
                    MsgBox("Divide problems")
                End Try

            End If

            If counter = 19 Then
                TextBox7.Text = line
            End If

            If counter = 20 Then
                If line = "Preset3IntroUnchecked" Then
                    CheckBox3.Checked = False
                ElseIf line = "Preset3IntroChecked" Then
                    CheckBox3.Checked = True
                End If
            End If

            If counter = 21 Then
                ComboBox12.Text = line

                ' An empty Preset 3 combo unchecks the preset and stops reading, so the rest of
                ' Preset 3's entries are ignored.
                If ComboBox12.Text = "" Then
                    EnablePreset3.Checked = False
                    reader.Close()
                    Exit Sub
                Else
                    EnablePreset3.Checked = True
                End If

            End If

            If counter = 22 Then
                ComboBox13.Text = line
            End If

            If counter = 23 Then
                ComboBox14.Text = line
            End If

            If counter = 24 Then
                If line = "Preset3FastButtonUnchecked" Then
                    RadioButton12.Checked = False
                ElseIf line = "Preset3FastButtonChecked" Then
                    RadioButton12.Checked = True
                ElseIf line = "Preset3MedButtonUnchecked" Then
                    RadioButton11.Checked = False
                ElseIf line = "Preset3MedButtonChecked" Then
                    RadioButton11.Checked = True
                ElseIf line = "Preset3SlowButtonUnchecked" Then
                    RadioButton15.Checked = False
                ElseIf line = "Preset3SlowButtonChecked" Then
                    RadioButton15.Checked = True
                End If
            End If

            If counter = 25 Then
                ComboBox3.Text = line
            End If

            If counter = 26 Then
                If line = "Preset3SimpleUnchecked" Then
                    RadioButton10.Checked = False
                ElseIf line = "Preset3VariationChecked" Then
                    RadioButton9.Checked = True
                End If
            End If

            If counter = 27 Then

                If RadioButton11.Checked = True Then
                    file_item = "Med"
                ElseIf RadioButton15.Checked = True Then
                    file_item = "Slow"
                ElseIf RadioButton12.Checked = True Then
                    file_item = "Fast"
                End If


                SelectBeatAndTempo(ComboBox13.Text, file_item)

                Try
                    ' Same formula again, stored in vscrollbar3_temp and shown in TextBox10.
                    vscrollbar3_temp = tempo_cycle_ms * line / beat_per_cycle / 600
                    tempo_string = 60 / (100 * tempo_cycle_ms / vscrollbar3_temp / 1000 / beat_per_cycle)
                    TextBox10.Text = tempo_string
                Catch ex As Exception
                    MsgBox("Divide problems")
                End Try

            End If

            If counter = 28 Then
                TextBox9.Text = line
            End If

        End While

        ' A file that ends right after Preset 2's last entry has read exactly 19 lines, so Preset
        ' 3 is switched off because it has no data. A file of any other short length leaves
        ' EnablePreset3 as it was.
        If counter = 19 Then
            EnablePreset3.Checked = False
        End If

        reader.Close()

    End Sub

    ''' <summary>
    ''' Follows the same line layout as the dialog loader, but stops under different rules. Empty
    ''' preset combos only uncheck their preset, while an empty beat combo (ComboBox7, ComboBox10 or
    ''' ComboBox13) stops reading before SelectBeatAndTempo runs for that preset. There is no
    ''' end-of-file rule that disables Preset 3.
    ''' </summary>
    Private Sub DefaultSettingsLoad()

        Dim fullfilename As String
        Dim tempo_string As String
        Dim counter As Integer
        Dim line As String
        Dim file_item As String = "Slow"

        ' Read the file and display it line by line.
        fullfilename = data_directory & "loaddefaultsettings.txt"

        ' The file name is joined straight onto data_directory, so data_directory must already end
        ' with a path separator. A missing file sets load_default_settings to 0; a file that
        ' exists leaves that flag untouched here.
        If File.Exists(fullfilename) = False Then 'if you want to see if the file is actually present or not and you don;t care to go create it
            load_default_settings = 0 'No Default load
        Else

            Dim reader As System.IO.StreamReader = File.OpenText(fullfilename)

            While reader.Peek() <> -1

                counter = counter + 1
                line = reader.ReadLine()

                If counter = 1 Then
                    If line = "PresetTanpuraUnchecked" Then
                        PresetTanpuraSelect.Checked = False
                    ElseIf line = "PresetTanpuraChecked" Then
                        PresetTanpuraSelect.Checked = True
                    End If
                End If

                If counter = 2 Then
                    If line = "Preset1IntroUnchecked" Then
                        CheckBox5.Checked = False
                    ElseIf line = "Preset1IntroChecked" Then
                        CheckBox5.Checked = True
                    End If
                End If

                If counter = 3 Then
                    ComboBox6.Text = line

                    If ComboBox6.Text = "" Then
                        EnablePreset1.Checked = False
                    Else
                        EnablePreset1.Checked = True
                    End If

                End If

                If counter = 4 Then
                    ComboBox7.Text = line
                End If

                If counter = 5 Then
                    ComboBox8.Text = line
                End If

                If counter = 6 Then
                    If line = "Preset1FastButtonUnchecked" Then
                        RadioButton2.Checked = False
                    ElseIf line = "Preset1FastButtonChecked" Then
                        RadioButton2.Checked = True
                    ElseIf line = "Preset1MedButtonUnchecked" Then
                        RadioButton1.Checked = False
                    ElseIf line = "Preset1MedButtonChecked" Then
                        RadioButton1.Checked = True
                    ElseIf line = "Preset1SlowButtonUnchecked" Then
                        RadioButton3.Checked = False
                    ElseIf line = "Preset1SlowButtonChecked" Then
                        RadioButton3.Checked = True
                    End If
                End If

                If counter = 7 Then
                    ComboBox1.Text = line
                End If

                If counter = 8 Then
                    If line = "Preset1SimpleUnchecked" Then
                        RadioButton14.Checked = False
                    ElseIf line = "Preset1VariationChecked" Then
                        RadioButton13.Checked = True
                    End If
                End If

                If counter = 9 Then

                    If RadioButton1.Checked = True Then
                        file_item = "Med"
                    ElseIf RadioButton3.Checked = True Then
                        file_item = "Slow"
                    ElseIf RadioButton2.Checked = True Then
                        file_item = "Fast"
                    End If


                    ' With no beat selection for Preset 1, the whole load ends here, so Presets 2
                    ' and 3 are not read at all.
                    If ComboBox7.Text = "" Then
                        reader.Close()
                        Exit Sub
                    End If

                    SelectBeatAndTempo(ComboBox7.Text, file_item)

                    Try
                        vscrollbar1_temp = tempo_cycle_ms * line / beat_per_cycle / 600
                        tempo_string = 60 / (100 * tempo_cycle_ms / vscrollbar1_temp / 1000 / beat_per_cycle)
                        TextBox1.Text = tempo_string
                    Catch ex As Exception
                        MsgBox("Divide problems")
                    End Try

                End If

                If counter = 10 Then
                    TextBox6.Text = line
                End If

                If counter = 11 Then
                    If line = "Preset2IntroUnchecked" Then
                        CheckBox1.Checked = False
                    ElseIf line = "Preset2IntroChecked" Then
                        CheckBox1.Checked = True
                    End If
                End If

                If counter = 12 Then
                    ComboBox9.Text = line

                    If ComboBox9.Text = "" Then
                        EnablePreset2.Checked = False
                    Else
                        EnablePreset2.Checked = True
                    End If

                End If

                If counter = 13 Then
                    ComboBox10.Text = line
                End If

                If counter = 14 Then
                    ComboBox11.Text = line
                End If


                If counter = 15 Then
                    If line = "Preset2FastButtonUnchecked" Then
                        RadioButton7.Checked = False
                    ElseIf line = "Preset2FastButtonChecked" Then
                        RadioButton7.Checked = True
                    ElseIf line = "Preset2MedButtonUnchecked" Then
                        RadioButton6.Checked = False
                    ElseIf line = "Preset2MedButtonChecked" Then
                        RadioButton6.Checked = True
                    ElseIf line = "Preset2SlowButtonUnchecked" Then
                        RadioButton8.Checked = False
                    ElseIf line = "Preset2SlowButtonChecked" Then
                        RadioButton8.Checked = True
                    End If
                End If

                If counter = 16 Then
                    ComboBox2.Text = line
                End If

                If counter = 17 Then
                    If line = "Preset2SimpleUnchecked" Then
                        RadioButton5.Checked = False
                    ElseIf line = "Preset2VariationChecked" Then
                        RadioButton4.Checked = True
                    End If
                End If

                If counter = 18 Then

                    If RadioButton6.Checked = True Then
                        file_item = "Med"
                    ElseIf RadioButton8.Checked = True Then
                        file_item = "Slow"
                    ElseIf RadioButton7.Checked = True Then
                        file_item = "Fast"
                    End If

                    ' An empty Preset 2 beat combo ends the load, and Preset 3 is never read.
                    If ComboBox10.Text = "" Then
                        reader.Close()
                        Exit Sub
                    End If

                    SelectBeatAndTempo(ComboBox10.Text, file_item)

                    Try
                        vscrollbar2_temp = tempo_cycle_ms * line / beat_per_cycle / 600
                        tempo_string = 60 / (100 * tempo_cycle_ms / vscrollbar2_temp / 1000 / beat_per_cycle)
                        TextBox8.Text = tempo_string
                    Catch ex As Exception
                        MsgBox("Divide problems")
                    End Try

                End If


                If counter = 19 Then
                    TextBox7.Text = line
                End If

                If counter = 20 Then
                    If line = "Preset3IntroUnchecked" Then
                        CheckBox3.Checked = False
                    ElseIf line = "Preset3IntroChecked" Then
                        CheckBox3.Checked = True
                    End If
                End If

                If counter = 21 Then
                    ComboBox12.Text = line

                    If ComboBox12.Text = "" Then
                        EnablePreset3.Checked = False
                    Else
                        EnablePreset3.Checked = True
                    End If

                End If

                If counter = 22 Then
                    ComboBox13.Text = line
                End If

                If counter = 23 Then
                    ComboBox14.Text = line
                End If

                If counter = 24 Then
                    If line = "Preset3FastButtonUnchecked" Then
                        RadioButton12.Checked = False
                    ElseIf line = "Preset3FastButtonChecked" Then
                        RadioButton12.Checked = True
                    ElseIf line = "Preset3MedButtonUnchecked" Then
                        RadioButton11.Checked = False
                    ElseIf line = "Preset3MedButtonChecked" Then
                        RadioButton11.Checked = True
                    ElseIf line = "Preset3SlowButtonUnchecked" Then
                        RadioButton15.Checked = False
                    ElseIf line = "Preset3SlowButtonChecked" Then
                        RadioButton15.Checked = True
                    End If
                End If

                If counter = 25 Then
                    ComboBox3.Text = line
                End If

                If counter = 26 Then
                    If line = "Preset3SimpleUnchecked" Then
                        RadioButton10.Checked = False
                    ElseIf line = "Preset3VariationChecked" Then
                        RadioButton9.Checked = True
                    End If
                End If

                If counter = 27 Then
                    If RadioButton11.Checked = True Then
                        file_item = "Med"
                    ElseIf RadioButton15.Checked = True Then
                        file_item = "Slow"
                    ElseIf RadioButton12.Checked = True Then
                        file_item = "Fast"
                    End If

                    ' An empty Preset 3 beat combo ends the load before its tempo and final text
                    ' entry are applied.
                    If ComboBox13.Text = "" Then
                        reader.Close()
                        Exit Sub
                    End If

                    SelectBeatAndTempo(ComboBox13.Text, file_item)

                    Try
                        vscrollbar3_temp = tempo_cycle_ms * line / beat_per_cycle / 600
                        tempo_string = 60 / (100 * tempo_cycle_ms / vscrollbar3_temp / 1000 / beat_per_cycle)
                        TextBox10.Text = tempo_string
                    Catch ex As Exception
                        MsgBox("Divide problems")
                    End Try

                End If

                If counter = 28 Then
                    TextBox9.Text = line
                End If

            End While

            reader.Close()

        End If


    End Sub

    ''' <summary>
    ''' Reads the file whose name is strFileToDecrypt with its last four characters replaced by
    ''' .encrypt, and writes the decrypted bytes to strFileToDecrypt itself. Example: for song.txt
    ''' the input is song.encrypt.
    ''' </summary>
    Private Sub DeCryptFile(ByVal strFileToDecrypt As String)

        Dim bytKey() As Byte
        Dim bytIV() As Byte
        Dim strOutputFile As String

        ' CreateKey hashes the given password text into 32 bytes, and CreateIV supplies the IV;
        ' both must match what was used to encrypt, or the output bytes will be wrong.
        bytKey = CreateKey("")
        bytIV = CreateIV("")

        'String for the filename for the dencrypted file

        strOutputFile = strFileToDecrypt.Substring(0, strFileToDecrypt.Length - 4)
        ' The Substring above needs a name of at least four characters; a shorter name throws
        ' before the Try is reached.
        strOutputFile = strOutputFile & ".encrypt"

        Try
            ' With this argument order, the .encrypt file is the input and the caller's file is
            ' the output. If that output file already exists, EncryptOrDecryptFile returns without
            ' doing anything.
            EncryptOrDecryptFile(strOutputFile, _
                    strFileToDecrypt, bytKey, bytIV, CryptoAction.ActionDecrypt)

        Catch excError As Exception
            ' Most failures are handled inside EncryptOrDecryptFile; for any that get out, this
            ' shows the full exception text and then a fixed message.
            Dim strError As String = excError.ToString
            MsgBox(strError)

            MsgBox("EncryptOrDecryptFile Function Fail")

        End Try

    End Sub

#Region "EncryptAndDecrypt"
    '============================================================
    ' Supporting file encryption and decryption routines follow.
    '============================================================

    '--------------------------------------------------
    ' Input an inputfile, an outputfile, a key, an IV and
    ' an instruction to encrypt or decrypt that file.
    '--------------------------------------------------

    Private Sub EncryptOrDecryptFile(ByVal strInputFile As String, _
        ByVal strOutputFile As String, ByVal bytKey() As Byte, ByVal bytIV() As Byte, ByVal Direction As CryptoAction)

        ' Created below in write mode around fsOutput, so every output byte passes through the
        ' encrypt or decrypt transform.
        Dim csCryptoStream As CryptoStream
        ' RijndaelManaged defaults to a 128-bit block with CBC mode and PKCS7 padding. The 32-byte
        ' key from CreateKey makes it a 256-bit key, and the IV must be 16 bytes.
        Dim objAES As RijndaelManaged
        Dim intReadBytes As Integer
        Dim lngTotalBytes As Long
        Dim lngFileSize As Long
        ' Declares 4097 bytes, but each read asks for at most 4096.
        Dim bytBuffer(4096) As Byte
        Dim strResultsText As String
        Dim strNewLine As String = vbCrLf

        Try

            ' An existing output file is never overwritten: the method returns before opening
            ' either stream and shows no message.
            If File.Exists(strOutputFile) Then

                Exit Sub

            End If

            ' fsInput and fsOutput are not declared in this method, so they are shared form state;
            ' they are set back to Nothing after a normal run.
            fsInput = New FileStream(strInputFile, FileMode.Open, FileAccess.Read)
            fsOutput = New FileStream(strOutputFile, _
                FileMode.OpenOrCreate, FileAccess.Write)

            ' Cuts the file to zero length so no old bytes remain after the new output.
            fsOutput.SetLength(0)

            lngTotalBytes = 0
            ' lngTotalBytes counts input bytes used, so the loop ends once it reaches the input
            ' length.
            lngFileSize = fsInput.Length
            csCryptoStream = Nothing
            objAES = New RijndaelManaged

            Select Case Direction

                Case CryptoAction.ActionEncrypt
                    'Create the stream for encryption.
                    csCryptoStream = New CryptoStream(fsOutput, _
                        objAES.CreateEncryptor(bytKey, bytIV), _
                        CryptoStreamMode.Write)

                ' Both directions wrap the output stream in Write mode; only the transform
                ' differs.
                Case CryptoAction.ActionDecrypt
                    'Create the stream for decryption.
                    csCryptoStream = New CryptoStream(fsOutput, _
                        objAES.CreateDecryptor(bytKey, bytIV), _
                        CryptoStreamMode.Write)

            End Select

            'Read from the input file, then encrypt or
            'decrypt to the output file.
            If Not (csCryptoStream Is Nothing) Then

                ' Example: a 10000-byte input takes reads of 4096, 4096 and 1808 bytes, leaving
                ' lngTotalBytes at 10000.
                Do Until lngTotalBytes >= lngFileSize

                    intReadBytes = fsInput.Read(bytBuffer, 0, 4096)
                    ' Passes on only the bytes just read, so the unused end of the buffer is never
                    ' written.
                    csCryptoStream.Write(bytBuffer, 0, intReadBytes)
                    lngTotalBytes = lngTotalBytes + intReadBytes

                Loop

                'Close the output file.
                csCryptoStream.Close()
            End If

            'Close the input file.
            If Not (fsInput Is Nothing) Then
                ' Closing the CryptoStream above writes or checks the final padded block, so a
                ' decryption with the wrong key usually fails there and drops into the general
                ' Catch.
                fsInput.Close()
                fsInput = Nothing
            End If

            ' The CryptoStream close already closed fsOutput, which it wraps; closing it again has
            ' no further effect.
            If Not (fsOutput Is Nothing) Then
                fsOutput.Close()
                fsOutput = Nothing
            End If

            ' The count is input bytes read, not bytes written.
            strResultsText = _
                "Encryption Complete" & strNewLine & strNewLine & _
                "Total bytes processed = " & _
                lngTotalBytes.ToString

            ' Only encryption shows the result message; decryption finishes without one.
            If Direction = CryptoAction.ActionEncrypt Then

                MsgBox(strResultsText, MsgBoxStyle.Information, "Done")



            Else

            End If

        Catch When Err.Number = 53 'if file not found
            ' VB error 53 is File not found, which is raised when the input path does not exist.
            MsgBox("Please check to make sure the path and filename" & _
            "are correct and if the file exists.", _
            MsgBoxStyle.Exclamation, "Invalid Path or Filename")

        Catch excError As Exception

            ' Closes whichever streams were opened before the failure; the fields are not cleared
            ' here.
            If Not (fsInput Is Nothing) Then fsInput.Close()
            If Not (fsOutput Is Nothing) Then fsOutput.Close()

            ' Every other failure during decryption is reported as a wrong password, and any
            ' partly written output file stays on disk.
            If Direction = CryptoAction.ActionDecrypt Then

                MsgBox("Please check to make sure that you entered" & _
                    " the correct password.", _
                    MsgBoxStyle.Exclamation, "Invalid Password")

            Else
                ' On a failed encryption the partial output is deleted, so no incomplete file is
                ' left behind.
                Dim TempFile As New IO.FileInfo(strOutputFile)
                TempFile.Delete()
                MsgBox("This file cannot be encrypted.", _
                    MsgBoxStyle.Exclamation, "Invalid File")

            End If

        End Try

    End Sub

    '--------------------------------------------------
    ' Create a 256 bit key based on SHA512 hash.
    '--------------------------------------------------

    Private Function CreateKey(ByVal strPassword As String) As Byte()

        'Convert strPassword to an array and store in chars.
        Dim chars() As Char = strPassword.ToCharArray
        ' GetUpperBound gives the length minus one, so bytes(intLength) is exactly as long as the
        ' password. Example: a 5-character password gives an upper bound of 4 and a 5-element
        ' array.
        Dim intLength As Integer = chars.GetUpperBound(0)

        Dim bytes(intLength) As Byte

        For i As Integer = 0 To chars.GetUpperBound(0)
            ' Asc gives the character's code in the system ANSI code page; a code outside 0–255
            ' cannot become a Byte and throws.
            bytes(i) = CType(Asc(chars(i)), Byte)
        Next

        ' SHA-512 always returns 64 bytes, whatever the password length.
        Dim objSHA512 As SHA512Managed = New SHA512Managed()

        'Hash the key
        Dim hash() As Byte = objSHA512.ComputeHash(bytes)

        'Create the output developed password.
        Dim psw(31) As Byte

        ' Keeps the first 32 of the 64 hash bytes, which gives a 256-bit key; the last 32 are
        ' dropped.
        For i As Integer = 0 To 31
            psw(i) = hash(i)
        Next

        Return psw

    End Function

#End Region

End Class
