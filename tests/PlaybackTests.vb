Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' Tests work the two ZPlay players through the form's controls and read their state back through
''' Harness. The library's console lines are captured in Heard. Ranges leave room for decoding and
''' timer slack.
''' </summary>
Public Class PlaybackTests

    ''' <summary>
    ''' About twelve seconds long, going by the length checks below.
    ''' </summary>
    Private Shared ReadOnly Song As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "song.mp3")

    ''' <summary>
    ''' Setting Value raises ValueChanged but not Scroll, so OnScroll is also invoked with a
    ''' ThumbPosition event, as the end of a thumb drag would raise.
    ''' </summary>
    Private Shared Sub Scroll(ByVal bar As ScrollBar, ByVal value As Integer)
        bar.Value = value
        GetType(ScrollBar).GetMethod("OnScroll", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(bar, {New ScrollEventArgs(ScrollEventType.ThumbPosition, value)})
    End Sub

    <Fact>
    Public Sub SongOnTheCommandLineIsOpenedAndPlayed()
        Using harness As New Harness()
            ' The harness constructor cleared the arguments, so the song is set before Show, when
            ' the form reads them.
            Harness.SetCommandLine(Song)
            harness.Show()

            ' A 12 s song reads as 11900–12100 ms. A position of 1–2000 ms shows it started within
            ' the 300 ms that Show pumps.
            Assert.InRange(Harness.Length(harness.Player), 11900UI, 12100UI)
            Assert.InRange(Harness.Position(harness.Player), 1UI, 2000UI)
        End Using
    End Sub

    <Fact>
    Public Sub UnreadableSongShowsThePlayersError()
        Using harness As New Harness()
            Dim bad As String = Path.Combine(harness.InstallFolder, "bad.mp3")
            ' Plain text cannot be decoded, so opening fails. The player's own error follows the
            ' colon, so only the prefix is matched.
            File.WriteAllText(bad, "not a song")
            Harness.SetCommandLine(bad)
            harness.Show()

            Assert.Contains(harness.Messages, Function(m) m.StartsWith("Can't open " & bad & ": "))
            Assert.Equal(0UI, Harness.Length(harness.Player))
        End Using
    End Sub

    <Fact>
    Public Sub ChoosingAnInstrumentListsItsTaalsAndShowsItsPicture()
        Using harness As New Harness()
            Dim form = harness.Show()
            harness.Choose("VocalMale")

            Assert.Equal({"Tintaal"}, form.TaalSelectBox.Items.Cast(Of String)())
            ' The fixture pictures are told apart only by width: 8 px and 4 px.
            Assert.Equal(8, form.PictureBox1.Image.Width)
            form.CheckBox4.Checked = True
            Assert.Equal(4, form.PictureBox1.Image.Width)
            form.CheckBox4.Checked = False
            Assert.Equal(8, form.PictureBox1.Image.Width)
            harness.Choose("Tabla")
            Assert.Equal(4, form.PictureBox1.Image.Width)
        End Using
    End Sub

    <Fact>
    Public Sub ChoosingATaalListsRaagsOrFindsThePercussionScale()
        Using harness As New Harness()
            Dim form = harness.Show()
            harness.Choose("VocalMale", "Tintaal")
            Assert.Equal({"Yaman"}, form.RaagSelectBox.Items.Cast(Of String)())
            ' For the voice, play stays disabled until a raag is chosen. For Tabla, a taal alone
            ' enables it.
            Assert.False(form.Button6.Enabled)

            harness.Choose("Tabla", "Tintaal")
            ' Only the speeds that have a recording for this taal are enabled: Slow and Faster
            ' here.
            Assert.True(form.DScaleButton.Checked)
            Assert.True(form.SlowButton8.Enabled)
            Assert.True(form.FasterButton6.Enabled)
            Assert.False(form.MedButton9.Enabled)
            Assert.False(form.FastButton7.Enabled)
            Assert.True(form.Button6.Enabled)
            Assert.False(form.RaagSelectBox.Enabled)
            Assert.DoesNotContain("File does not exist.", harness.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub PercussionTaalWithoutRecordingSaysFileDoesNotExist()
        Using harness As New Harness()
            ' Keherwa has only this empty mp3 in the data folder, so choosing it reports a missing
            ' file and leaves Slow disabled.
            File.WriteAllText(Path.Combine(harness.DataFolder, "-Loops-Tabla-Keherwa-Slow-D-.mp3"), "")
            Dim form = harness.Show()
            harness.Choose("Tabla", "Keherwa")

            Assert.Contains("File does not exist.", harness.Messages)
            Assert.False(form.SlowButton8.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub ChoosingARaagFindsTheRecordedScaleAndOffersTheIntro()
        Using harness As New Harness()
            Dim form = harness.Show()
            harness.Choose("VocalMale", "Tintaal", "Yaman")

            Assert.True(form.CScaleButton.Checked)
            Assert.True(form.SlowButton8.Enabled)
            Assert.True(form.MedButton9.Enabled)
            Assert.False(form.FastButton7.Enabled)
            Assert.True(form.CheckBox2.Enabled)
            Assert.True(form.SimpleOnButton.Checked)
            Assert.True(form.Button6.Enabled)
            ' Choosing the raag already decrypts the intro, so its mp3 is on disk before play.
            Assert.True(File.Exists(harness.DataFolder & "-Loops-VocalMale-Tintaal-Yaman-intro-C-.mp3"))
        End Using
    End Sub

    <Fact>
    Public Sub RaagWithoutIntroDoesNotOfferIt()
        Using harness As New Harness()
            ' Without the encrypted intro the scale is still found, but CheckBox2 stays disabled.
            File.Delete(harness.DataFolder & "-Loops-VocalMale-Tintaal-Yaman-intro-C-.encrypt")
            Dim form = harness.Show()
            harness.Choose("VocalMale", "Tintaal", "Yaman")

            Assert.True(form.CScaleButton.Checked)
            Assert.False(form.CheckBox2.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub EachSpeedDecryptsAndLoopsItsRecording()
        Using harness As New Harness()
            ' A Faster file named like percussion offers Faster to the voice, which has none.
            File.WriteAllText(harness.DataFolder & "-Loops-VocalMale-Tintaal-Faster-C-.encrypt", "")
            Dim form = harness.Show()
            harness.Choose("VocalMale", "Tintaal", "Yaman")

            form.SlowButton8.Checked = True
            Harness.Pump(300)
            Assert.True(File.Exists(harness.DataFolder & "-Loops-VocalMale-Tintaal-Yaman-Slow-C-.mp3"))
            Assert.InRange(Harness.Length(harness.Player), 5900UI, 6100UI)
            Assert.Equal(10000UI, Harness.Loops(harness.Player))
            ' The loop runs from 25 ms to the stream's end. For example, a length of 6000 gives
            ' the line "loop 25-6000 ms, 10000 cycles".
            Assert.Contains("libZPlay: loop 25-" & Harness.Length(harness.Player) & " ms, 10000 cycles", harness.HeardNow())
            ' The voice shows 60 bpm at Slow and 120 at Med. ProgressBar1.Maximum tracks the
            ' length in seconds: about 6000 ms gives 6, about 5000 ms gives 5.
            Assert.Equal("60", form.Tempo.Text)
            Assert.Equal(6, form.ProgressBar1.Maximum)

            form.MedButton9.Checked = True
            Harness.Pump(300)
            Assert.InRange(Harness.Length(harness.Player), 4900UI, 5100UI)
            Assert.Equal("120", form.Tempo.Text)
            Assert.Equal(5, form.ProgressBar1.Maximum)

            ' No voice recording exists behind the Faster file, so the player is left empty and
            ' the button unchecks itself.
            form.FasterButton6.Checked = True
            Assert.Equal(0UI, Harness.Length(harness.Player))
            Assert.False(form.FasterButton6.Checked)

            harness.Choose("Tabla", "Tintaal")
            form.FasterButton6.Checked = True
            Harness.Pump(300)
            Assert.True(File.Exists(harness.DataFolder & "-Loops-Tabla-Tintaal-Faster-D-.mp3"))
            Assert.InRange(Harness.Length(harness.Player), 3900UI, 4100UI)
            Assert.Equal("480", form.Tempo.Text)
        End Using
    End Sub

    <Fact>
    Public Sub PlayPlaysTheSelectionAndStopStops()
        Using harness As New Harness()
            Dim form = harness.Show()
            harness.Choose("Tabla", "Tintaal")
            ' With a speed not yet chosen, play only asks for one.
            form.Button6.PerformClick()
            Assert.Contains("Please select speed", harness.Messages)
            Assert.Equal(0UI, Harness.Length(harness.Player))

            form.SlowButton8.Checked = True
            ' Stop before anything has played leaves the loop count at zero.
            form.Button8.PerformClick()
            Assert.Equal(0UI, Harness.Loops(harness.Player))
            form.Button6.PerformClick()
            Harness.Pump(300)
            Assert.InRange(Harness.Length(harness.Player), 6900UI, 7100UI)
            Assert.Equal(10000UI, Harness.Loops(harness.Player))
            Assert.InRange(Harness.Position(harness.Player), 1UI, 1000UI)

            form.Button8.PerformClick()
            Harness.Pump(100)
            ' Stop both ends the loop and rewinds to zero.
            Assert.Equal(0UI, Harness.Loops(harness.Player))
            Assert.Equal(0UI, Harness.Position(harness.Player))
        End Using
    End Sub

    <Fact>
    Public Sub IntroPlaysThenTheLoopAtItsEndOrAtOnceAfterF1()
        Using harness As New Harness()
            Dim form = harness.Show()
            harness.Choose("VocalMale", "Tintaal", "Yaman")
            ' The intro, about 2 s, plays first. The Slow loop, about 6 s, replaces it when it
            ' ends, with Slow checked.
            form.CheckBox2.Checked = True
            form.Button6.PerformClick()
            Assert.InRange(Harness.Length(harness.Player), 2000UI, 2100UI)
            Assert.True(Harness.WaitFor(Function() Harness.Length(harness.Player) > 5000UI))
            Assert.True(form.SlowButton8.Checked)
            Assert.Equal(10000UI, Harness.Loops(harness.Player))

            ' F1 must jump to the loop well before the 2 s intro ends, so the change is allowed
            ' 600 ms.
            form.CheckBox2.Checked = True
            form.Button6.PerformClick()
            Assert.InRange(Harness.Length(harness.Player), 2000UI, 2100UI)
            Dim clock As Stopwatch = Stopwatch.StartNew()
            GetType(Form).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, {New KeyEventArgs(Keys.F1)})
            Assert.True(Harness.WaitFor(Function() Harness.Length(harness.Player) > 5000UI))
            Assert.InRange(clock.ElapsedMilliseconds, 0L, 600L)
        End Using
    End Sub

    <Fact>
    Public Sub TempoIsSetWithinTheClampsAndShownInBpm()
        Using harness As New Harness()
            Dim form = harness.Show()
            harness.Choose("Tabla", "Tintaal")
            form.FasterButton6.Checked = True
            ' Clearing Heard here makes Last return the line from the scroll that follows.
            harness.HeardNow()

            ' Shown bpm is the speed's base times tempo over 100. For Tabla Faster, 480 × 120 /
            ' 100 = 576 and 480 × 85 / 100 = 408. For voice Med, 120 × 100 / 100 stays 120.
            form.VScrollBar13.Value = 50
            Assert.Equal("libZPlay: tempo 120", harness.HeardNow().Last())
            Assert.Equal("576", form.Tempo.Text)
            form.VScrollBar13.Value = 230
            Assert.Equal("libZPlay: tempo 85", harness.HeardNow().Last())
            Assert.Equal("408", form.Tempo.Text)

            harness.Choose("VocalMale", "Tintaal", "Yaman")
            form.MedButton9.Checked = True
            harness.HeardNow()
            form.VScrollBar13.Value = 60
            Assert.Equal("libZPlay: tempo 120", harness.HeardNow().Last())
            form.VScrollBar13.Value = 200
            Assert.Equal("libZPlay: tempo 100", harness.HeardNow().Last())
            Assert.Equal("120", form.Tempo.Text)
        End Using
    End Sub

    <Fact>
    Public Sub KeyButtonsAndPitchSliderSetThePitch()
        Using harness As New Harness()
            Dim form = harness.Show()
            harness.Choose("Tabla", "Tintaal")
            form.SlowButton8.Checked = True
            harness.HeardNow()

            form.EScaleButton.Checked = True
            ' The pitch slider shows the pitch inverted as 200 minus it, so pitch 112 shows as 88.
            ' Setting the slider to 90 gives pitch 200 − 90 = 110.
            Assert.Equal(200 - 112, form.VScrollBar12.Value)
            Assert.Equal({"libZPlay: pitch 112"}, harness.HeardNow())
            form.DScaleButton.Checked = True
            Assert.Equal({"libZPlay: pitch 100"}, harness.HeardNow())
            form.VScrollBar12.Value = 90
            Assert.Equal({"libZPlay: pitch 110"}, harness.HeardNow())

            harness.Choose("VocalMale", "Tintaal", "Yaman")
            ' For the voice, only the key it was recorded in stays enabled, and so does no pitch
            ' slider.
            Assert.True(form.CScaleButton.Enabled)
            Assert.False(form.DScaleButton.Enabled)
            Assert.False(form.CHighScaleButton.Enabled)
            Assert.False(form.VScrollBar12.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub VolumesReachThePlayerEachSideKeepingTheOther()
        Using harness As New Harness()
            Dim form = harness.Show()
            Dim left, right As Integer

            ' Volume sliders are inverted as 100 minus the value: master 30 gives 70 on both
            ' sides. Each side slider sets only its own channel, so left 40, right 60 gives (60,
            ' 40), and left 10 then gives (90, 40).
            form.mastervolume.Value = 30
            harness.Player.GetMasterVolume(left, right)
            Assert.Equal({70, 70}, {left, right})
            form.leftplayervolume.Value = 40
            form.rightplayervolume.Value = 60
            harness.Player.GetPlayerVolume(left, right)
            Assert.Equal({60, 40}, {left, right})
            form.leftplayervolume.Value = 10
            harness.Player.GetPlayerVolume(left, right)
            Assert.Equal({90, 40}, {left, right})
        End Using
    End Sub

    <Fact>
    Public Sub MetersAndProgressFollowTheSound()
        Using harness As New Harness()
            Dim form = harness.Show()
            harness.Choose("Tabla", "Tintaal")
            form.SlowButton8.Checked = True
            ' Right volume 50 halves the right channel, so the right meter reads about half the
            ' left one.
            form.rightplayervolume.Value = 50
            Harness.Pump(1300)

            Assert.InRange(form.leftvu.Value, 60, 90)
            Assert.InRange(form.rightvu.Value, 30, 45)
            Assert.True(form.ProgressBar1.Value >= 1)

            form.Button8.PerformClick()
            Harness.Pump(200)
            ' Once stopped, both meters fall to zero.
            Assert.Equal(0, form.leftvu.Value)
            Assert.Equal(0, form.rightvu.Value)
        End Using
    End Sub

    <Fact>
    Public Sub MusicPlayerControlsActOnThePlayer()
        Using harness As New Harness()
            Harness.SetCommandLine(Song)
            Dim form = harness.Show()

            ' Button3 pauses, so the position holds over 200 ms. Button4 resumes, so the position
            ' moves on.
            form.Button3.PerformClick()
            Dim paused As UInteger = Harness.Position(harness.Player)
            Harness.Pump(200)
            Assert.Equal(paused, Harness.Position(harness.Player))
            form.Button4.PerformClick()
            Harness.Pump(200)
            Assert.True(Harness.Position(harness.Player) > paused)

            form.Button3.PerformClick()
            paused = Harness.Position(harness.Player)
            form.FWD.PerformClick()
            ' While paused, FWD adds exactly 5000 ms and Back takes the same away.
            Assert.Equal(paused + 5000UI, Harness.Position(harness.Player))
            form.Back.PerformClick()
            Assert.Equal(paused, Harness.Position(harness.Player))

            ' Button5 stops and rewinds, and the position stays at zero while time passes.
            form.Button5.PerformClick()
            Assert.Equal(0UI, Harness.Position(harness.Player))
            Harness.Pump(200)
            Assert.Equal(0UI, Harness.Position(harness.Player))
        End Using
    End Sub

    <Fact>
    Public Sub TanpuraLoopsOnItsOwnPlayerTunedAndLocked()
        Using harness As New Harness()
            Dim form = harness.Show()
            harness.Choose("Tabla", "Tintaal")
            form.EScaleButton.Checked = True

            form.TanpuraOn.Checked = True
            Harness.Pump(200)
            ' The tanpura decrypts its own track and loops it on its own player, about 3 s and
            ' 10000 cycles. The main player stays empty. Lock, TanpuraE and Kharaj follow the E
            ' key chosen earlier.
            Assert.True(File.Exists(harness.DataFolder & "Track0CSKharaj.mp3"))
            Assert.InRange(Harness.Length(harness.PlayerTanpura), 2900UI, 3100UI)
            Assert.Equal(10000UI, Harness.Loops(harness.PlayerTanpura))
            Assert.Equal(0UI, Harness.Length(harness.Player))
            Assert.True(form.LockOn.Checked)
            Assert.True(form.TanpuraE.Checked)
            Assert.Equal("Kharaj", form.ComboBox4.Text)
            harness.HeardNow()

            form.TanpuraG.Checked = True
            Assert.Equal({"libZPlay: pitch 141"}, harness.HeardNow())
            ' Both tanpura scrolls go through OnScroll. Pitch 100 reaches the player as is, and
            ' volume 30 becomes 70 on both sides.
            Scroll(form.TanpuraPitchScroll, 100)
            Assert.Equal({"libZPlay: pitch 100"}, harness.HeardNow())
            Scroll(form.TanpuraVolScroll, 30)
            Dim left, right As Integer
            harness.PlayerTanpura.GetPlayerVolume(left, right)
            Assert.Equal({70, 70}, {left, right})

            ' Another string choice loads another track, about 4 s long.
            form.ComboBox4.SelectedItem = "Pa"
            Assert.InRange(Harness.Length(harness.PlayerTanpura), 3900UI, 4100UI)

            ' Turning the tanpura off stops and rewinds its player and releases the lock.
            form.TanpuraOn.Checked = False
            Assert.Equal(0UI, Harness.Loops(harness.PlayerTanpura))
            Assert.Equal(0UI, Harness.Position(harness.PlayerTanpura))
            Assert.False(form.LockOn.Checked)
        End Using
    End Sub

End Class
