' Starts the form, shuts it down and handles its main playback controls for a ZPlay audio player.
' On load, the code creates the two players once and reads the install path from the registry. It
' then loads the skin, fills the instrument lists from file names in the data folder and
' subscribes a callback to four player messages. A timer tick polls the player's position and loop
' status and walks a chain of per-preset flags: it opens each preset's intro file, switches to its
' loop near the end, and then moves on, so presets run in the order 1, 2, 3. The callback runs on
' the player's thread and only sets shared fields that the volume slider handlers read. Closing
' the form closes both players and tries to delete each mp3 in the data folder.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic
Imports System.IO
Imports GalraRo.libZPlay
Imports Microsoft.Win32

Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim masterleft As Integer
        Dim masterright As Integer


        ' Option Strict Off lets these integer assignments become the text "1".
        TextBox6.Text = 1
        TextBox7.Text = 1
        TextBox9.Text = 1

        ' The players are created only while load_player_once is 1, and the flag is then cleared,
        ' so a later run of this handler keeps the existing players and their state.
        If load_player_once = 1 Then
            player = New ZPlay()
            playerTanpura = New ZPlay()

            load_player_once = 0
        End If


        Dim n As Integer

        Dim substring1 As String = ""
        Dim substring2 As String = ""

        ' Empties every listing array to zero length, so no entries from an earlier load survive;
        ' teststring and teststring_preset are resized again once the file listings are known.
        ReDim teststring(-1)
        ReDim teststring2(-1)
        ReDim teststring3(-1)
        ReDim teststring_preset(-1)
        ReDim teststring2_preset(-1)
        ReDim teststring3_preset(-1)
        ReDim teststring3_preset_tmp(-1)

        Dim regkey As RegistryKey
        ' A missing key here shows an error and asks the form to close.
        regkey = Registry.ClassesRoot.OpenSubKey("SEYGddne\Cs99f25\", False)
        If regkey Is Nothing Then
            MessageBox.Show("This copy of GalraRo Trial is not licensed copy. Please install a authorized copy of the software.", "GalraRo Trial", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
        End If


        Dim mysubkey As RegistryKey
        ' The install root comes from the InstallPath value. If the key is absent, the handler
        ' returns right after the close request, so nothing below runs with data_directory unset.
        mysubkey = Registry.LocalMachine.OpenSubKey("Software" & "\" & "DRARIRA" & "\" & "INSTALLATION", False)
        If Not mysubkey Is Nothing Then

            ' Read value of path name from registry
            data_directory = CType(mysubkey.GetValue("InstallPath", Nothing), String)
        Else
            MessageBox.Show("This copy of GalraRo Trial is not licensesed copy. Please install authorized copy of the software.", "GalraRo Trial", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Return
        End If


        ' The skin is read from the install root, so this has to run before data_directory is
        ' switched to the data subfolder below.
        SkinOb.LoadSkinFromFile(data_directory + "\" & "Primus_Pilus.skf")

        ' program_directory keeps the install root. data_directory and tanpura_directory both
        ' become the data subfolder, ending with the system's separator so that pictures load too.
        program_directory = data_directory
        SkinOb.ApplySkin()
        ' Path.Combine appends the subfolder with a trailing separator, e.g. "C:\App" becomes
        ' "C:\App\data\".
        tanpura_directory = Path.Combine(data_directory, "data" & Path.DirectorySeparatorChar)

        data_directory = Path.Combine(data_directory, "data" & Path.DirectorySeparatorChar)
        ' The slider is inverted against volume: a channel volume of 80 gives a slider value of
        ' 20. The second assignment wins, so the slider ends up showing the right channel. Setting
        ' Value can raise mastervolume_ValueChanged, which writes the volume back to both
        ' channels.
        player.GetMasterVolume(masterleft, masterright)

        mastervolume.Value = 100 - masterleft
        mastervolume.Value = 100 - masterright

        ' The delegate is kept in a field so it stays reachable for as long as the player may call
        ' it.
        CallbackFunc = New TCallbackFunc(AddressOf PlayerCallbackFunc)
        ' Subscribes only the four asynchronous messages that PlayerCallbackFunc handles, with
        ' user data 0.
        player.SetCallbackFunc(CallbackFunc, TCallbackMessage.MsgEnterVolumeSlideAsync Or TCallbackMessage.MsgExitVolumeSlideAsync Or TCallbackMessage.MsgStreamBufferDoneAsync Or TCallbackMessage.MsgNextSongAsync, 0)



        'Changes to remove hindustani and carnatic loopbox from the form

        GroupBox11.Visible = True
        ' Variation stays disabled until one of the four tempo buttons is checked.
        If SlowButton8.Checked = False And MedButton9.Checked = False And FastButton7.Checked = False And FasterButton6.Checked = False Then
            SimpleVariationOnButton.Enabled = False
        End If


        ' End of changes to remove hindustani and carnatic loopbox from the form
        Buttonplay.Enabled = False


        ' Random.Next excludes its upper bound, so this yields 1 to 5.
        randomNum1 = RandomNumber(1, 6)
        GroupBox14.Enabled = True
        filename = ""
        filename1 = ""

        VocalInstrumentSelectBox.Items.Clear()
        TaalSelectBox.Items.Clear()
        RaagSelectBox.Items.Clear()
        ' A preset's three boxes are cleared only when its enable control is disabled. The
        ' instrument boxes are filled again from the loop listing further down.
        If (EnablePreset1.Enabled = False) Then
            ComboBox6.Items.Clear()
            ComboBox7.Items.Clear()
            ComboBox8.Items.Clear()
        End If
        If (EnablePreset2.Enabled = False) Then
            ComboBox9.Items.Clear()
            ComboBox10.Items.Clear()
            ComboBox11.Items.Clear()
        End If
        If (EnablePreset3.Enabled = False) Then
            ComboBox12.Items.Clear()
            ComboBox13.Items.Clear()
            ComboBox14.Items.Clear()
        End If

        ' File names are read as "-<kind>-<instrument>-<rest>". After the kind is removed,
        ' splitting on "-" leaves the instrument at index 1, e.g.
        ' "C:\d\data\-Loops-Sitar-Yaman.mp3" becomes "C:\d\data\-Sitar-Yaman.mp3", which splits
        ' into "C:\d\data\", "Sitar" and "Yaman.mp3".
        Dim fileEntries As String() = Directory.GetFiles(data_directory, "-Loops*.*")

        ' The listing mode is chosen from button captions. "Close Documents" on Button7 lists
        ' articles. Otherwise Button15's caption names the other mode: "Compositions" lists loops
        ' and "Loops" lists compositions. With any other caption the loop listing stays and
        ' Loop_Composition_State is left as it was.
        If (Button7.Text = "Close Documents") Then
            fileEntries = Directory.GetFiles(data_directory, "-Article*.*")
            GroupBox14.Enabled = False
            Loop_Composition_State = "Article*.*"
        ElseIf (Button15.Text = "Compositions") Then
            fileEntries = Directory.GetFiles(data_directory, "-Loops*.*")
            Loop_Composition_State = "Loops"
            GroupBox14.Enabled = True
            player.StopPlayback()
        ElseIf (Button15.Text = "Loops") Then
            fileEntries = Directory.GetFiles(data_directory, "-Compositions*.*")
            GroupBox14.Enabled = False
            Loop_Composition_State = "Compositions"
            player.StopPlayback()
        End If
        ' This listing is always of loops, whatever the mode; it feeds the preset instrument
        ' boxes.
        Dim fileEntries2 As String() = Directory.GetFiles(data_directory, "-Loops*.*")
        ' Sorted so that each instrument's files come back next to each other on every file system.
        Array.Sort(fileEntries)
        Array.Sort(fileEntries2)
        ' An empty listing gives an upper bound of -1, so the loops below do not run and the
        ' arrays stay empty.
        Dim upperbound1 As Integer = fileEntries.GetUpperBound(0)
        Dim upperbound2 As Integer = fileEntries2.GetUpperBound(0)

        ReDim teststring(upperbound1)
        ReDim teststring_preset(upperbound2)

        Dim i As Integer
        For i = 0 To upperbound1


            ' Strips the mode marker so that the instrument lands at index 1 after the split.
            If (Button15.Text = "Compositions") Then
                fileEntries(i) = fileEntries(i).Replace("-Loops-", "-")

            ElseIf (Button15.Text = "Loops") Then
                fileEntries(i) = fileEntries(i).Replace("-Compositions-", "-")
            End If

            If (Button7.Text = "Close Documents") Then

                fileEntries(i) = fileEntries(i).Replace("-Article-", "-")
            End If


        Next i
        For i = 0 To upperbound1
            ' Each entry becomes its own array of parts. Because every matched name contains the
            ' leading "-" of the search pattern, index 1 always exists.
            teststring(i) = fileEntries(i).Split("-")
        Next i

        For i = 0 To upperbound2

            fileEntries2(i) = fileEntries2(i).Replace("-Loops-", "-")
        Next i
        For i = 0 To upperbound2
            teststring_preset(i) = fileEntries2(i).Split("-")
        Next i

        ' Each name is compared only with the previous one, which removes duplicates because the
        ' list is sorted, e.g. Flute, Flute, Sitar adds Flute and Sitar.
        For n = 0 To teststring.GetUpperBound(0)

            If (substring1 <> teststring(n)(1)) Then
                VocalInstrumentSelectBox.Items.Add(teststring(n)(1))
            End If
            substring1 = teststring(n)(1)

        Next

        ' Each distinct loop instrument goes into all three presets' instrument boxes.
        For n = 0 To teststring_preset.GetUpperBound(0)
            If (substring2 <> teststring_preset(n)(1)) Then
                ComboBox6.Items.Add(teststring_preset(n)(1))
                ComboBox9.Items.Add(teststring_preset(n)(1))
                ComboBox12.Items.Add(teststring_preset(n)(1))
            End If
            substring2 = teststring_preset(n)(1)

        Next

        ' A missing or unreadable picture is ignored, and the box stays empty.
        Try
            PictureBox1.Load(Path.Combine(data_directory, "galraro.jpg"))

        Catch ex As Exception

        End Try

        If GroupBox11.Visible = True Then
            PictureBox1.SendToBack()
        Else
            PictureBox1.BringToFront()

        End If


        ' Marks the intro as pending; Timer1_Tick's intro branch acts while play_intro_once is 1.
        If CheckBox2.Checked = True Then
            play_intro_once = 1

        End If

        If load_default_settings = 1 Then
            DefaultSettingsLoad()

        End If

        ' A file passed on the command line is opened and played right away. This comes last, so
        ' that the StopPlayback of the listing above does not stop it.
        If My.Application.CommandLineArgs.Count <> 0 Then

            ' A file given on the command line is opened only when LoadMode is 0. If opening
            ' fails, the error is shown but showinfo and StartPlayback still run.
            player.Close()
            If LoadMode = 0 Then
                If Not player.OpenFile(My.Application.CommandLineArgs(0), TStreamFormat.sfAutodetect) Then
                    MessageBox.Show(player.GetError(), String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If

            End If


            showinfo()

            player.StartPlayback()

        End If

    End Sub

    ''' <summary>
    ''' Receives the four messages subscribed in Form1_Load. The player calls it on its own thread,
    ''' so it only sets fields. A volume slide blocks the slider handlers until it ends.
    ''' </summary>
    Private Function PlayerCallbackFunc(ByVal user_data As Integer, ByVal msg As TCallbackMessage, ByVal param1 As UInteger, ByVal param2 As UInteger) As Integer
        ' Returns 0 for every message. Enter and exit of a volume slide set and clear both block
        ' flags together.
        Select Case msg
            Case TCallbackMessage.MsgEnterVolumeSlideAsync
                BlockSlideLeft = True
                BlockSlideRight = True
            Case TCallbackMessage.MsgExitVolumeSlideAsync
                BlockSlideLeft = False
                BlockSlideRight = False
            Case TCallbackMessage.MsgStreamBufferDoneAsync
                ' Counts finished stream buffers; nothing here resets it.
                BufferCounter = BufferCounter + 1
            Case TCallbackMessage.MsgNextSongAsync
                NextSong = True
        End Select
        Return 0
    End Function

    Private Function RandomNumber(ByVal min As Integer, ByVal max As Integer) As Integer

        Dim random As System.Random

        ' A new generator is made on every call, seeded from the clock.
        random = New System.Random()
        ' Min and max values.
        Return random.Next(min, max)
    End Function


    Private Sub Form1_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Both players are closed first, so they let go of any mp3 they hold before the deletion
        ' below.
        player.Close()
        playerTanpura.Close()

        If Not (data_directory Is Nothing) Then

            ' Each mp3 in the data folder is deleted separately. A file that cannot be deleted
            ' shows a message, and the loop moves on to the next file.
            Dim fileentries As String() = Directory.GetFiles(data_directory, "*.mp3")
            If (Not (fileentries.GetUpperBound(0) = -1)) Then

                Dim i As Integer
                For i = 0 To fileentries.GetUpperBound(0)


                    Dim fifile As New FileInfo(fileentries(i))
                    Try
                        fifile.Delete()

                    Catch ex As Exception
                        MsgBox("File is being used and cannot be closed.  Close all instances of GalraRo Trial application")

                    End Try

                Next
            End If
        End If

        ' The goodbye message is skipped only when menu_exit_button_pressed is 1.
        If (Not (menu_exit_button_pressed = 1)) Then

            MessageBox.Show("We hope you are enjoying the GalraRo Trial!" + ControlChars.CrLf + ControlChars.CrLf + "Please visit www.music-store.example to purchase a full version of GalraRo")


        End If

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' OpenFileDialog1_FileOk opens and plays the chosen song.
        OpenFileDialog1.ShowDialog()

    End Sub

    ''' <summary>
    ''' With LoadMode 0, a failed open shows the error and returns before playback, and the Play
    ''' button is enabled only after a successful open. With any other LoadMode, playback starts on
    ''' whatever the player already holds.
    ''' </summary>
    Private Sub OpenFileDialog1_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialog1.FileOk
        If LoadMode = 0 Then
            player.Close()

            If Not player.OpenFile(OpenFileDialog1.FileName, TStreamFormat.sfAutodetect) Then
                MessageBox.Show(player.GetError(), String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End If
            Buttonplay.Enabled = True

        End If

        showinfo()

        player.StartPlayback()


    End Sub


    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        player.PausePlayback()


    End Sub


    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        player.ResumePlayback()

    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        player.StopPlayback()
    End Sub

    ''' <summary>
    ''' Runs on each timer tick. It updates the progress bar and loop counters, then runs at most
    ''' one branch of the intro/preset/tempo logic below, in priority order: a stop request, then
    ''' the pending intro, then the preset chain, then the end of the intro.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick


        Dim Position As New TStreamTime
        Dim PresetStartTime As New TStreamTime
        Dim PresetEndTime As New TStreamTime
        Dim PresetBackupStartTime As New TStreamTime

        Dim streamInfo As New TStreamInfo
        Dim streampreviewInfo As New TStreamLoadInfo

        player.GetPosition(Position)
        player.GetStreamInfo(streamInfo)

        ' Value is set only while the whole seconds stay below Maximum, which keeps it inside the
        ' bar's range. Fix truncates, e.g. 12.9 s gives 12.
        If ProgressBar1.Maximum > CInt(Fix(Position.sec)) Then

            ProgressBar1.Value = Fix(Position.sec)

        End If

        Dim Status As New TStreamStatus

        ' Detect_F1 is a one-shot flag. It makes this tick treat the position as the end of the
        ' stream with loop count 0, without asking the player, and is then cleared.
        If Detect_F1 = 1 Then
            Position.ms = Math.Abs(streamInfo.Length.ms)
            Status.nLoop = 0
            Detect_F1 = 0
        Else
            player.GetStatus(Status)

        End If
        ' The current loop count is shown in the box of the preset that is looping (1 to 3); index
        ' 0 zeroes all three boxes.
        If (preset_loopbox_index = 1) Then

            TextBox14.Text = Status.nLoop


        ElseIf (preset_loopbox_index = 2) Then

            TextBox15.Text = Status.nLoop

        ElseIf (preset_loopbox_index = 3) Then

            TextBox16.Text = Status.nLoop

        ElseIf (preset_loopbox_index = 0) Then
            TextBox14.Text = 0
            TextBox15.Text = 0
            TextBox16.Text = 0

        End If

        ' Button2 is usable only with an instrument in ComboBox6, a non-empty Button7 caption and
        ' preset 1 checked.
        If (ComboBox6.Text <> "" And Button7.Text <> "" And EnablePreset1.Checked = True) Then

            Button2.Enabled = True
        Else

            Button2.Enabled = False

        End If

        ' After a stop, the p*_temp markers return to 0, so each preset's intro is reopened on its
        ' next run.
        If preset_stop_pressed = 1 Then

            p1_temp = 0
            p2_temp = 0
            p3_temp = 0
            p4_temp = 0

        ElseIf (CheckBox2.Checked = True And play_intro_once = 1) Then
            showinfo()

            player.Close()
            If Not player.OpenFile(filename1, TStreamFormat.sfAutodetect) Then
                MessageBox.Show(player.GetError(), String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            Else


                GroupBox2.Enabled = False

                player.GetPosition(Position)
                player.GetStreamInfo(streamInfo)
                showinfo()
                PresetEndTime.ms = streamInfo.Length.ms
                preset_loopbox_index = 0

            End If


        ElseIf (preset_start_time_expired2 = 1 And (p1_intro_enable <> 0 Or p1_loop_enable <> 0 Or p2_intro_enable <> 0 Or p2_loop_enable <> 0 Or p3_intro_enable <> 0 Or p3_loop_enable <> 0 Or p4_intro_enable <> 0 Or p4_loop_enable <> 0)) Then

            ' First stage of preset 1: opens the intro and plays it at tempo 100. Setting p1_temp
            ' to 1 keeps the intro from being reopened on later ticks.
            If (p1_intro_enable = 1 And p1_loop_enable = 1 And p1_temp = 0) Then

                player.Close()
                If Not player.OpenFile(preset1_filename_intro, TStreamFormat.sfAutodetect) Then
                    MessageBox.Show(player.GetError(), String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return
                Else

                    player.GetPosition(Position)
                    player.GetStreamInfo(streamInfo)
                    showinfo()
                    PresetEndTime.ms = streamInfo.Length.ms
                    PresetChangeScale(ComboBox1.Text, preset1_recorded_scale)
                    player.SetTempo(100)
                    player.StartPlayback()
                    preset_loopbox_index = 0
                    p1_temp = 1

                End If

            ElseIf (p1_intro_enable = 1 And p1_loop_enable = 1 And Position.ms >= Math.Abs(streamInfo.Length.ms - 1000) And p1_temp = 1) Then

                ' Once the intro is near its end, the loop is started through preset1_playMusic
                ' with start-position index 2. Both flags are then cleared, so no preset 1 branch
                ' matches again.
                p1_intro_enable = 0

                If EnablePreset1.Checked Then
                    CalculateStartpos_index = 2

                    PresetChangeScale(ComboBox1.Text, preset1_recorded_scale)
                    preset1_playMusic(vscrollbar1_temp)

                End If
                p1_loop_enable = 0
                preset_loopbox_index = 1

            ElseIf (p1_intro_enable = 0 And p1_loop_enable = 1 And p1_temp = 0 And preset_stop_pressed = 0) Then

                ' Preset 1 without an intro goes straight to its loop, but only when an entry is
                ' selected in ComboBox7.
                If (EnablePreset1.Checked And ComboBox7.Text <> "") Then
                    CalculateStartpos_index = 2
                    preset1_playMusic(vscrollbar1_temp)
                    PresetChangeScale(ComboBox1.Text, preset1_recorded_scale)

                End If

                If LockOn.Checked = True Then
                    TanpuraAutoTune()
                End If

                p1_loop_enable = 0
                preset_loopbox_index = 1
            ElseIf (p1_intro_enable = 0 And p1_loop_enable = 0 And Status.nLoop = 0 And (p2_intro_enable = 1 And p2_loop_enable = 1) And p2_temp = 0 And EnablePreset2.Checked) Then
                player.Close()

                If Not player.OpenFile(preset2_filename_intro, TStreamFormat.sfAutodetect) Then
                    MessageBox.Show(player.GetError(), String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return
                Else

                    player.GetPosition(Position)
                    player.GetStreamInfo(streamInfo)
                    showinfo()
                    PresetEndTime.ms = streamInfo.Length.ms
                    player.SetTempo(100)
                    player.StartPlayback()
                    PresetChangeScale(ComboBox2.Text, preset2_recorded_scale)
                    If LockOn.Checked = True Then
                        TanpuraAutoTune()
                    End If

                    p2_temp = 1
                    preset_loopbox_index = 0
                End If
            ElseIf (p2_intro_enable = 1 And p2_loop_enable = 1 And Position.ms >= Math.Abs(streamInfo.Length.ms - 1000) And p2_temp = 1 And EnablePreset2.Checked) Then

                ' Preset 2 uses start-position index 3 and preset 3 uses index 4, matching the 2
                ' that preset 1 uses.
                CalculateStartpos_index = 3


                preset2_playMusic(vscrollbar2_temp)

                PresetChangeScale(ComboBox2.Text, preset2_recorded_scale)

                If LockOn.Checked = True Then
                    TanpuraAutoTune()
                End If
                p2_intro_enable = 0
                p2_loop_enable = 0

                preset_loopbox_index = 2

            ElseIf (p1_intro_enable = 0 And p1_loop_enable = 0 And p2_intro_enable = 0 And p2_loop_enable = 1 And (p2_temp = 0) And Status.nLoop = 0 And preset_stop_pressed = 0 And EnablePreset2.Checked) Then
                CalculateStartpos_index = 3

                PresetChangeScale(ComboBox2.Text, preset2_recorded_scale)

                preset2_playMusic(vscrollbar2_temp)

                If LockOn.Checked = True Then
                    TanpuraAutoTune()
                End If
                p2_loop_enable = 0

                preset_loopbox_index = 2
            ElseIf (p2_intro_enable = 0 And p2_loop_enable = 0 And Status.nLoop = 0 And (p3_intro_enable = 1 And p3_loop_enable = 1) And (p3_temp = 0) And EnablePreset3.Checked) Then

                player.Close()
                If Not player.OpenFile(preset3_filename_intro, TStreamFormat.sfAutodetect) Then
                    MessageBox.Show(player.GetError(), String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return
                Else

                    player.GetPosition(Position)
                    player.GetStreamInfo(streamInfo)
                    showinfo()
                    PresetEndTime.ms = streamInfo.Length.ms
                    PresetChangeScale(ComboBox3.Text, preset3_recorded_scale)
                    player.SetTempo(100)

                    player.StartPlayback()
                    If LockOn.Checked = True Then
                        TanpuraAutoTune()
                    End If


                    p3_temp = 1
                    preset_loopbox_index = 0
                End If
            ElseIf (p3_intro_enable = 1 And p3_loop_enable = 1 And Position.ms >= Math.Abs(streamInfo.Length.ms - 1000) And p3_temp = 1 And EnablePreset3.Checked) Then

                CalculateStartpos_index = 4

                PresetChangeScale(ComboBox3.Text, preset3_recorded_scale)
                preset3_playMusic(vscrollbar3_temp)
                ' With PresetTanpuraSelect checked, the lock and tanpura are switched on before
                ' the check below, so the tanpura is retuned for preset 3.
                If PresetTanpuraSelect.Checked Then
                    LockOn.Checked = True
                    TanpuraOn.Checked = True

                End If
                If LockOn.Checked = True Then
                    TanpuraAutoTune()
                End If
                p3_intro_enable = 0
                p3_loop_enable = 0
                preset_loopbox_index = 3

            ElseIf (p1_intro_enable = 0 And p1_loop_enable = 0 And p2_intro_enable = 0 And p2_loop_enable = 0 And p3_intro_enable = 0 And p3_loop_enable = 1 And (p3_temp = 0) And Status.nLoop = 0 And preset_stop_pressed = 0 And EnablePreset3.Checked) Then

                ' Preset 3 without an intro. After preset3_playMusic, this branch also sets tempo
                ' from vscrollbar3_temp, starts playback and marks p4_temp, so TanpuraAutoTune can
                ' run twice on this tick.
                CalculateStartpos_index = 4
                PresetChangeScale(ComboBox3.Text, preset3_recorded_scale)

                preset3_playMusic(vscrollbar3_temp)
                If LockOn.Checked = True Then
                    TanpuraAutoTune()
                End If
                p3_loop_enable = 0
                preset_loopbox_index = 3

                player.GetPosition(Position)
                player.GetStreamInfo(streamInfo)
                showinfo()
                PresetEndTime.ms = streamInfo.Length.ms
                player.SetTempo(vscrollbar3_temp)

                player.StartPlayback()
                If LockOn.Checked = True Then
                    TanpuraAutoTune()
                End If
                p4_temp = 1
                preset_loopbox_index = 3
            End If

        ElseIf (Position.ms >= Math.Abs(streamInfo.Length.ms - 1000) And play_intro_once = 0 And (Not (RaagSelectBox.Text = ""))) Then
            preset_loopbox_index = 0
            player.SetTempo(vscrollbar13_temp)
            CheckBox2.Checked = False
            play_intro_once = 2
            If SlowButton8.Checked = True Then
                SlowButton8_CheckedChanged(sender, e)

            ElseIf (MedButton9.Checked = True) Then
                MedButton9_CheckedChanged(sender, e)

            ElseIf (FastButton7.Checked = True) Then
                FastButton7_Checked(sender, e)

            ElseIf (FasterButton6.Checked = True) Then
                FasterButton6_CheckedChanged(sender, e)

            ElseIf ((SlowButton8.Enabled = True)) Then

                SlowButton8.Checked = True
                SimpleOnButton.Checked = True

            ElseIf (MedButton9.Enabled = True) Then

                MedButton9.Checked = True
                SimpleOnButton.Checked = True
            ElseIf (FastButton7.Enabled = True) Then

                FastButton7.Checked = True
                SimpleOnButton.Checked = True

            ElseIf (FasterButton6.Enabled = True) Then

                FasterButton6.Checked = True
                SimpleOnButton.Checked = True

            End If


            If LockOn.Checked = True Then
                TanpuraAutoTune()
            End If

        End If


    End Sub



    Private Sub ProgressBar1_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ProgressBar1.MouseClick

        '                   e.x - where on the progress bar clicked
        '                   sender.size.width  -  length of progress bar

        Dim ms As New TStreamTime
        Dim streamInfo As New TStreamInfo
        player.GetStreamInfo(streamInfo)
        ' Maps the click to seconds in proportion: on a bar 200 px wide, a click at X 50 in a 240
        ' s stream seeks to 60 s. CUInt rounds to a whole second.
        ms.sec = CUInt(e.X * streamInfo.Length.sec / CType(sender, ProgressBar).Size.Width)
        player.Seek(TTimeFormat.tfSecond, ms, TSeekMethod.smFromBeginning)
    End Sub

    Private Sub mastervolume_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles mastervolume.ValueChanged

        Dim channel1 As Integer
        Dim channel2 As Integer

        player.GetMasterVolume(channel1, channel2)
        ' Both channels get the inverted slider value. The preamp gain falls by 1000 for each
        ' slider step: 0 gives 20000, 20 gives 0 and 100 gives -80000.
        player.SetMasterVolume(100 - CType(sender, VScrollBar).Value, 100 - CType(sender, VScrollBar).Value)
        player.SetEqualizerPreampGain(20000 - (CType(sender, VScrollBar).Value * 1000))

    End Sub

    Private Sub leftplayervolume_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles leftplayervolume.ValueChanged
        Dim channel1 As Integer
        Dim channel2 As Integer

        ' Only the left channel changes, and the right channel's current volume is written back
        ' with it. Mute forces the left channel to 0 whatever the slider shows.
        If Not BlockSlideLeft Then
            If Not leftvolume_mute Then
                player.GetPlayerVolume(channel1, channel2)
                player.SetPlayerVolume(100 - CType(sender, VScrollBar).Value, channel2)

            Else
                player.GetPlayerVolume(channel1, channel2)
                player.SetPlayerVolume(0, channel2)

            End If
        End If
        ' The block flag is cleared after every call, so one slider change is skipped each time
        ' the callback sets it.
        BlockSlideLeft = False

    End Sub


    Private Sub rightplayervolume_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles rightplayervolume.ValueChanged

        Dim channel1 As Integer
        Dim channel2 As Integer

        If Not BlockSlideRight Then
            player.GetPlayerVolume(channel1, channel2)
            player.SetPlayerVolume(channel1, 100 - CType(sender, VScrollBar).Value)

        End If

        BlockSlideRight = False

    End Sub


    Private Sub VScrollBar12_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VScrollBar12.ValueChanged
        ' And is evaluated before Or, so pitch is set when a player exists with a filename, or
        ' whenever the dialog holds a file name. The value is inverted: with Maximum 200, a slider
        ' value of 50 gives pitch 150.
        If Not (player Is Nothing) And filename <> "" Or OpenFileDialog1.FileName <> "" Then player.SetPitch(VScrollBar12.Maximum - CType(sender, VScrollBar).Value)

    End Sub


End Class
