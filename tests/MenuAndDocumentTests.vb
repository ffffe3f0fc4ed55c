Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' Each test builds its own Harness, shows a fresh Form1 and drives it through PerformClick. It
''' then checks the selected tab, button captions, list contents, the message-box texts the harness
''' recorded and the mp3 files left in the data folder. The assembly-wide attribute keeps tests from
''' running in parallel, since they share the registry folder and the console.
''' </summary>
Public Class MenuAndDocumentTests

    ''' <summary>
    ''' Only the opening of the notice shown on a plain window close is kept, because tests match it
    ''' with StartsWith.
    ''' </summary>
    Private Const TrialMessage As String = "We hope you are enjoying the GalraRo Trial!" & vbCrLf & vbCrLf & "Please visit"

    ''' <summary>
    ''' dup and dup2 from the C library copy and replace descriptor 1, so a process started while
    ''' descriptor 1 points at a file inherits that file as its standard output.
    ''' </summary>
    <DllImport("libc")>
    Private Shared Function dup(ByVal fd As Integer) As Integer
    End Function

    <DllImport("libc")>
    Private Shared Function dup2(ByVal fd As Integer, ByVal fd2 As Integer) As Integer
    End Function

    ''' <summary>
    ''' In WinForms the last child index is the back of the z-order, so this is true when Label26
    ''' sits behind every other control on the PDFs tab.
    ''' </summary>
    Private Shared Function LabelAtBack(ByVal form As GalraRo.libwmp3x_player.Form1) As Boolean
        Return form.PDFs.Controls.GetChildIndex(form.Label26) = form.PDFs.Controls.Count - 1
    End Function

    <Fact>
    Public Sub DocumentsListTheArticlesAndHandTheChosenPdfToTheBrowser()
        Using harness As New Harness()
            Dim form = harness.Show()
            ' The first click selects the PDFs tab, relabels the button and puts the user guide at
            ' the head of the instrument list; the second click undoes all three.
            form.Button7.PerformClick()

            Assert.Same(form.PDFs, form.TabControl1.SelectedTab)
            Assert.Equal("Close Documents", form.Button7.Text)
            Assert.Equal({"GalraRoUserGuide", "Tabla", "VocalMale"}, form.VocalInstrumentSelectBox.Items.Cast(Of String)())
            Assert.False(LabelAtBack(form))
            harness.Choose("VocalMale")
            Assert.True(LabelAtBack(form))

            ' The label is brought forward again so that the next choice shows it is pushed back
            ' on every choice, not only the first.
            form.Label26.BringToFront()
            harness.Choose("Tabla", "Tintaal")
            Assert.True(LabelAtBack(form))

            form.Button7.PerformClick()
            Assert.Equal("Open Documents", form.Button7.Text)
            Assert.Equal({"Tabla", "VocalMale"}, form.VocalInstrumentSelectBox.Items.Cast(Of String)())
        End Using
    End Sub

    <Fact>
    Public Sub UserGuideShowsTheDocsTab()
        Using harness As New Harness()
            Dim form = harness.Show()
            form.Help.PerformClick()

            Assert.Same(form.PDFs, form.TabControl1.SelectedTab)
            Assert.True(LabelAtBack(form))
        End Using
    End Sub

    <Fact>
    Public Sub AboutShowsTheShortMessageWithoutProductKey()
        Using harness As New Harness()
            Dim form = harness.Show()
            form.AboutToolStripMenuItem1.PerformClick()

            ' Messages.Last is the most recent box the harness answered, and this text carries no
            ' product key.
            Assert.Equal("GalraRo Trial is a Product of" & vbCrLf & vbCrLf & "                           DrariRa, LLC", harness.Messages.Last())
        End Using
    End Sub

    <Fact>
    Public Sub WebsiteReachesTheExplorerStandIn()
        Using harness As New Harness()
            Dim form = harness.Show()
            Dim said As String = Path.Combine(harness.InstallFolder, "explorer.txt")
            ' The stand-in writes to the standard output it inherits, here a file.
            Using output As New FileStream(said, FileMode.Create)
                ' The copy of the real descriptor 1 lets it be restored straight after the click,
                ' so later writes to it leave the file alone.
                Dim standardOutput As Integer = dup(1)
                ' On Unix a FileStream's OS handle is its file descriptor, so this points
                ' descriptor 1 at the file.
                dup2(CInt(output.SafeFileHandle.DangerousGetHandle()), 1)
                form.SathSangeetWebsiteToolStripMenuItem.PerformClick()
                dup2(standardOutput, 1)
            End Using

            ' The started process runs on its own, so messages are pumped until a full line ending
            ' in LF is written, for at most ten seconds.
            Assert.True(Harness.WaitFor(Function() File.ReadAllText(said).Contains(vbLf)))
            Assert.Equal("explorer.exe: asked to open http://www.music-product.example" & vbLf, File.ReadAllText(said))
        End Using
    End Sub

    <Fact>
    Public Sub ExitAsksAndYesClosesWithoutTheTrialMessage()
        Using harness As New Harness()
            Dim form = harness.Show()
            harness.Choose("Tabla", "Tintaal")
            ' Checking a speed decrypts a recording into the data folder, so an mp3 exists for the
            ' exit to delete.
            form.SlowButton8.Checked = True
            Assert.NotEmpty(Directory.GetFiles(harness.DataFolder, "*.mp3"))

            ' Answering No must keep the form open. Yes then closes it and deletes the mp3s
            ' without showing the trial notice.
            harness.Answer = Function(text) DialogResult.No
            form.ExitToolStripMenuItem1.PerformClick()
            Assert.EndsWith("Are you sure you want to exit?", harness.Messages.Last())
            Assert.False(form.IsDisposed)

            harness.Answer = Function(text) DialogResult.Yes
            form.ExitToolStripMenuItem1.PerformClick()
            Assert.True(form.IsDisposed)
            Assert.Empty(Directory.GetFiles(harness.DataFolder, "*.mp3"))
            Assert.DoesNotContain(harness.Messages, Function(m) m.StartsWith(TrialMessage))
        End Using
    End Sub

    <Fact>
    Public Sub ClosingTheWindowDeletesTheMp3sAndShowsTheTrialMessage()
        Using harness As New Harness()
            Dim form = harness.Show()
            harness.Choose("VocalMale", "Tintaal", "Yaman")
            Assert.NotEmpty(Directory.GetFiles(harness.DataFolder, "*.mp3"))

            ' No licence refusal was counted, so the harness lets this close through.
            form.Close()
            Assert.True(form.IsDisposed)
            Assert.Empty(Directory.GetFiles(harness.DataFolder, "*.mp3"))
            Assert.StartsWith(TrialMessage, harness.Messages.Last())
        End Using
    End Sub

End Class
