Imports System.IO
Imports Xunit

''' <summary>
''' Jobs the trial locks for the user. The locks stay in force; each test begins behind its lock,
''' enabling the disabled control as the full version would have it.
''' </summary>
Public Class TrialLockedTests

    ' Preset 1 of the settings file: intro, instrument, taal, raag, speed, scale, simple, BPM, loops.
    Private Shared ReadOnly Settings As String() = {"PresetTanpuraUnchecked", "Preset1IntroUnchecked", "Tabla", "Tintaal", "", "Preset1SlowButtonChecked", "D", "Preset1SimpleChecked", "60", "2"}

    ' Presets 2 and 3 of a full settings file, preset 3 with a speed cleared.
    Private Shared ReadOnly Presets2And3 As String() = {"Preset2IntroUnchecked", "Tabla", "Tintaal", "", "Preset2SlowButtonChecked", "D", "Preset2SimpleChecked", "60", "1", "Preset3IntroUnchecked", "Tabla", "Tintaal", "", "Preset3MedButtonUnchecked", "D", "Preset3SimpleChecked", "60", "1"}

    ''' <summary>Opening the file on its own fails while the program still holds it.</summary>
    Private Shared Sub AssertReleased(ByVal fileName As String)
        ' FileShare.None asks for sole access, so Open throws while any other handle on the file
        ' is still open, and Close drops the test's own handle at once.
        File.Open(fileName, FileMode.Open, FileAccess.ReadWrite, FileShare.None).Close()
    End Sub

    ''' <summary>
    ''' Checks the controls filled from Settings, matched in order with the instrument, taal, speed,
    ''' scale, BPM and loop lines, with the preset's enable box still cleared.
    ''' </summary>
    Private Shared Sub AssertPreset1Read(ByVal form As GalraRo.libwmp3x_player.Form1)
        Assert.Equal("Tabla", form.ComboBox6.Text)
        Assert.Equal("Tintaal", form.ComboBox7.Text)
        Assert.True(form.RadioButton3.Checked)
        Assert.Equal("D", form.ComboBox1.Text)
        Assert.Equal("60", form.TextBox1.Text)
        Assert.Equal("2", form.TextBox6.Text)
        Assert.False(form.EnablePreset1.Checked)
    End Sub

    <Fact>
    Public Sub OpenShowsTheDialogAndPlaysTheChosenSong()
        Using harness As New Harness()
            Dim form = harness.Show()
            ' PerformClick does nothing on a disabled button, so the test enables it first to
            ' reach the handler.
            Assert.False(form.Button1.Enabled)
            form.Button1.Enabled = True
            harness.ChooseFile = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "song.mp3")
            form.Button1.PerformClick()

            Assert.Equal({"Open song"}, harness.Dialogs)
            ' Allows 100 either side of 12000 for the measured length of the chosen song.
            Assert.InRange(Harness.Length(harness.Player), 11900UI, 12100UI)
            Assert.True(form.Buttonplay.Enabled)
            form.Button5.PerformClick()
            form.Buttonplay.PerformClick()
            Harness.Pump(200)
            ' A position of 1 to 1000 shows playback began from the start and has not run far past
            ' the pumped time.
            Assert.InRange(Harness.Position(harness.Player), 1UI, 1000UI)
        End Using
    End Sub

    <Fact>
    Public Sub PresetsAreSavedAndReadBackBehindTheirLocks()
        Using harness As New Harness()
            File.WriteAllLines(harness.DataFolder & "loaddefaultsettings.txt", Settings)
            Dim form = harness.Show()
            AssertPreset1Read(form)

            form.TabControl1.SelectedTab = form.Presets
            form.EnablePreset1.Checked = True
            ' Checking the box is undone straight away, so the preset stays locked off even when
            ' set from code.
            Assert.False(form.EnablePreset1.Checked)
            form.Button14.Enabled = True
            form.Button14.PerformClick()
            ' With every preset disabled, the save writes only the tanpura line, so the ten-line
            ' file shrinks to one.
            Assert.Equal({"PresetTanpuraUnchecked"}, File.ReadAllLines(harness.DataFolder & "loaddefaultsettings.txt"))
            ' The path is built by plain concatenation, so DataFolder must end in a separator for
            ' these files to land inside it.
            Assert.Equal("Presets saved to " & harness.DataFolder & "loaddefaultsettings.txt. It will be loaded by default next time when GalraRo Trial is opened.", harness.Messages.Last())

            form.Button12.Enabled = True
            harness.ChooseFile = harness.DataFolder & "saved.txt"
            form.Button12.PerformClick()
            ' Save-as writes the same single line, this time to the file chosen in its dialog.
            Assert.Equal({"PresetTanpuraUnchecked"}, File.ReadAllLines(harness.DataFolder & "saved.txt"))

            File.WriteAllLines(harness.DataFolder & "presets.txt", Settings)
            ' Clearing the taal and loop fields first proves the load writes them back rather than
            ' leaving earlier values.
            form.ComboBox7.Text = ""
            form.TextBox6.Text = ""
            form.Button13.Enabled = True
            harness.ChooseFile = harness.DataFolder & "presets.txt"
            form.Button13.PerformClick()
            ' Two dialogs so far, save-as and this load; the default save raised none.
            Assert.Equal(2, harness.Dialogs.Count)
            AssertPreset1Read(form)

            ' A speed token that clears a button leaves it cleared.
            File.WriteAllLines(harness.DataFolder & "presets.txt", Settings.Concat(Presets2And3))
            form.Button13.PerformClick()
            Assert.False(form.RadioButton11.Checked)
        End Using
    End Sub

    <Fact>
    Public Sub SettingsFilesStoppedAtAnEmptyLineAreReleased()
        Using harness As New Harness()
            Dim defaults As String = harness.DataFolder & "loaddefaultsettings.txt"
            ' No instrument and no taal: the default load stops at the tempo line, the dialog's load
            ' at the instrument line.
            File.WriteAllLines(defaults, Settings.Take(2).Concat({"", ""}).Concat(Settings.Skip(4)))
            Dim form = harness.Show()
            ' Show must have closed its reader on the early stop, or the sole-access open throws.
            AssertReleased(defaults)

            Dim presets As String = harness.DataFolder & "presets.txt"
            ' Three lines: tanpura, intro, then a blank where the instrument belongs.
            File.WriteAllLines(presets, Settings.Take(2).Concat({""}))
            form.TabControl1.SelectedTab = form.Presets
            form.Button13.Enabled = True
            harness.ChooseFile = presets
            form.Button13.PerformClick()
            AssertReleased(presets)
        End Using
    End Sub

    <Fact>
    Public Sub PresetButtonsPauseResumeAndStopBehindTheirLocks()
        Using harness As New Harness()
            Dim form = harness.Show()
            harness.Choose("Tabla", "Tintaal")
            form.SlowButton8.Checked = True
            form.TanpuraOn.Checked = True
            form.TabControl1.SelectedTab = form.Presets
            For Each button In {form.Button2, form.Button9, form.Button10, form.Button11}
                ' Each preset button starts disabled under the trial and is enabled here before
                ' use.
                Assert.False(button.Enabled)
                button.Enabled = True
            Next

            form.Button11.PerformClick()
            Dim paused As UInteger = Harness.Position(harness.Player)
            Harness.Pump(200)
            ' After Button11 the position must not move across 200 ms of pumping; Button10 must
            ' then make it advance again.
            Assert.Equal(paused, Harness.Position(harness.Player))
            form.Button10.PerformClick()
            Harness.Pump(200)
            Assert.True(Harness.Position(harness.Player) > paused)

            form.Button9.PerformClick()
            ' Button9 leaves both the main and tanpura players with zero loops and unchecks the
            ' tanpura box.
            Assert.Equal(0UI, Harness.Loops(harness.Player))
            Assert.Equal(0UI, Harness.Loops(harness.PlayerTanpura))
            Assert.False(form.TanpuraOn.Checked)

            ' With every preset locked off, the sequence has nothing to play; a start time that is
            ' not a number counts as none.
            form.SlowButton8.Checked = True
            form.TextBox13.Text = "two"
            form.Button2.PerformClick()
            Harness.Pump(300)
            Assert.Equal(0UI, Harness.Loops(harness.Player))
            Assert.False(form.SlowButton8.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub ListingSwitchesBetweenLoopsAndCompositions()
        Using harness As New Harness()
            ' The file is empty, so the compositions listing can only come from its name.
            File.WriteAllText(harness.DataFolder & "-Compositions-Sitar-Tintaal-Yaman-Slow-C-.encrypt", "")
            Dim form = harness.Show()
            Assert.False(form.Button15.Enabled)
            form.Button15.Enabled = True

            form.Button15.PerformClick()
            ' The button's text names the listing a further click switches to, so it reads Loops
            ' while compositions are shown.
            Assert.Equal("Loops", form.Button15.Text)
            Assert.Equal({"Sitar"}, form.VocalInstrumentSelectBox.Items.Cast(Of String)())
            form.Button15.PerformClick()
            Assert.Equal("Compositions", form.Button15.Text)
            Assert.Equal({"Tabla", "VocalMale"}, form.VocalInstrumentSelectBox.Items.Cast(Of String)())
        End Using
    End Sub

    <Fact>
    Public Sub VariationLoopStartsWhereCalculateStartposSays()
        Using harness As New Harness()
            Dim form = harness.Show()
            harness.Choose("Tabla", "Dadra")
            form.FasterButton6.Checked = True
            Assert.False(form.SimpleVariationOnButton.Enabled)
            ' Called once beforehand to take up what was heard so far, so the later call covers
            ' only what the variation switch caused.
            harness.HeardNow()

            ' Dadra Faster for percussion: 750 ms a cycle, 20 cycles from 750 x 20.
            form.SimpleVariationOnButton.Checked = True
            Harness.Pump(200)
            ' The 15000 ms start plus a span of 15000 ms ends the loop at 30000.
            Assert.Contains("libZPlay: loop 15000-30000 ms, 10000 cycles", harness.HeardNow())
            ' The position should sit within the first second after the 15000 ms loop start, given
            ' the 200 ms pump.
            Assert.InRange(Harness.Position(harness.Player), 15000UI, 16000UI)
        End Using
    End Sub

End Class
