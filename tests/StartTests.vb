Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

Public Class StartTests

    <Fact>
    Public Sub StartWithoutLicenceShowsTheLicenceMessageAndCloses()
        Using harness As New Harness()
            ' The program's own start: Main runs My.Application, whose main form is Form1. Nothing
            ' cancels the close here.
            Dim main As MethodInfo = GetType(GalraRo.libwmp3x_player.Form1).Assembly.EntryPoint
            ' Invoke takes the entry point's argument array as its single parameter, so the empty
            ' String() is wrapped in an Object array, and the receiver is Nothing because a VB
            ' entry point is Shared.
            main.Invoke(Nothing, New Object() {New String() {}})
            ' Takes up the quit message that the end of the start leaves for the next dialog.
            Harness.Pump(100)

            ' Messages(0) must be the refusal, so it has to be the first message box raised during
            ' the whole start.
            Assert.StartsWith(Harness.LicenceRefusal, harness.Messages(0))
            ' Every Form1 still listed must already be disposed; if none is listed, the check
            ' passes with nothing to test.
            Assert.All(Application.OpenForms.OfType(Of GalraRo.libwmp3x_player.Form1)(), Sub(f) Assert.True(f.IsDisposed))
        End Using
    End Sub

    <Fact>
    Public Sub StartBehindTheCheckListsTheInstrumentsOfTheLoopFiles()
        Using harness As New Harness()
            Dim form = harness.Show()

            Assert.True(form.Visible)
            ' The comparison is item by item in order, so the box must hold exactly these two
            ' names in this sequence and nothing more.
            Assert.Equal({"Tabla", "VocalMale"}, form.VocalInstrumentSelectBox.Items.Cast(Of String)())
            For Each box As ComboBox In {form.ComboBox6, form.ComboBox9, form.ComboBox12}
                Assert.Equal({"Tabla", "VocalMale"}, box.Items.Cast(Of String)())
            Next
            Assert.Equal(4, form.PictureBox1.Image.Width)
        End Using
    End Sub

    <Fact>
    Public Sub StartWithoutInstallPathShowsTheSecondLicenceMessageAndStops()
        Using harness As New Harness(withInstallPath:=False)
            Dim form = harness.Show()

            Assert.Contains(harness.Messages, Function(m) m.StartsWith("This copy of GalraRo Trial is not licensesed copy"))
            ' An empty instrument list shows the start stopped before any loop files were listed.
            Assert.Empty(form.VocalInstrumentSelectBox.Items)
        End Using
    End Sub

End Class
