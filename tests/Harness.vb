Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms
Imports Microsoft.Win32
Imports GalraRo.libwmp3x_player
Imports GalraRo.libZPlay

<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs Form1 behind the licence check: the process has its own registry folder that holds only
''' InstallPath, pointing at a new install folder with a copy of the fixtures in data. Each message
''' box is answered and its text recorded; the close that the licence refusal asks for is
''' cancelled.
''' </summary>
Public Class Harness
    Implements IDisposable

    Public Const LicenceRefusal As String = "This copy of GalraRo Trial is not licensed copy"
    Private Shared ReadOnly registryFolder As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "registry")

    Public ReadOnly InstallFolder As String
    Public ReadOnly DataFolder As String
    Public ReadOnly Messages As New List(Of String)
    ''' <summary>How a message box is answered, from its text.</summary>
    Public Answer As Func(Of String, DialogResult) = Function(text) DialogResult.OK
    ''' <summary>The file typed into the next file dialog before its Open or Save button is clicked.</summary>
    Public ChooseFile As String
    ''' <summary>The titles of the file dialogs shown.</summary>
    Public ReadOnly Dialogs As New List(Of String)
    Private shownDialog As Form
    Private clickPending As Boolean
    Public Form As Form1
    ''' <summary>What the player stand-ins say would be heard, one line each.</summary>
    Public ReadOnly Heard As New StringWriter
    Private ReadOnly standardOutput As TextWriter = Console.Out
    Private ReadOnly answerer As New System.Windows.Forms.Timer
    Private refusals As Integer

    Shared Sub New()
        ' Read by Mono at the first registry access, so it is set before any.
        Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", registryFolder)
    End Sub

    Public Sub New(Optional ByVal withInstallPath As Boolean = True)
        InstallFolder = Path.Combine(Path.GetTempPath(), "galraro" & Guid.NewGuid().ToString("N")) & Path.DirectorySeparatorChar
        DataFolder = Path.Combine(InstallFolder, "data") & Path.DirectorySeparatorChar
        Directory.CreateDirectory(DataFolder)
        For Each fixture As String In Directory.GetFiles(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data"))
            File.Copy(fixture, Path.Combine(DataFolder, Path.GetFileName(fixture)))
        Next
        Registry.LocalMachine.DeleteSubKeyTree("Software\DRARIRA", False)
        If withInstallPath Then
            Registry.LocalMachine.CreateSubKey("Software\DRARIRA\INSTALLATION").SetValue("InstallPath", InstallFolder)
        End If
        SetCommandLine()
        Console.SetOut(TextWriter.Synchronized(Heard))
        AddHandler answerer.Tick, AddressOf AnswerMessageBoxes
        answerer.Interval = 10
        answerer.Start()
    End Sub

    ''' <summary>The arguments that My.Application.CommandLineArgs gives, as the start hands them on.</summary>
    Public Shared Sub SetCommandLine(ByVal ParamArray args As String())
        Dim myProject As Type = GetType(Form1).Assembly.GetType("GalraRo.libwmp3x_player.My.MyProject")
        Dim application As Object = myProject.GetProperty("Application", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
        application.GetType().GetProperty("InternalCommandLine", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(application, Array.AsReadOnly(args))
    End Sub

    ''' <summary>Shows a new Form1, cancelling the close that a licence refusal asks for.</summary>
    Public Function Show() As Form1
        Form = CType(Activator.CreateInstance(GetType(Form1), True), Form1)
        AddHandler Form.FormClosing, AddressOf CancelRefusalClose
        Form.Show()
        Pump(300)
        Return Form
    End Function

    Private Sub CancelRefusalClose(ByVal sender As Object, ByVal e As FormClosingEventArgs)
        If refusals > 0 Then
            refusals -= 1
            e.Cancel = True
        End If
    End Sub

    Private Sub AnswerMessageBoxes(ByVal sender As Object, ByVal e As EventArgs)
        For Each open As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If open.GetType().Name = "MessageBoxForm" AndAlso open.Visible Then
                Dim text As String = CStr(open.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(open))
                Messages.Add(text)
                If text.StartsWith(LicenceRefusal) Then refusals += 1
                open.DialogResult = Answer(text)
            ElseIf open.GetType().Name = "DialogForm" AndAlso open.Visible AndAlso Not clickPending Then
                If open IsNot shownDialog Then
                    shownDialog = open
                    Dialogs.Add(open.Text)
                End If
                ' Typed and clicked after this tick, again on later ticks until the dialog closes,
                ' so that a dialog still setting itself up and the message boxes it raises are
                ' answered too.
                Dim dialog As Object = open.GetType().GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(open)
                Dim fileName As ComboBox = CType(GetType(FileDialog).GetField("fileNameComboBox", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dialog), ComboBox)
                Dim fileView As ListView = CType(GetType(FileDialog).GetField("mwfFileView", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dialog), ListView)
                Dim click As MethodInfo = GetType(FileDialog).GetMethod("OnClickOpenSaveButton", BindingFlags.NonPublic Or BindingFlags.Instance)
                clickPending = True
                open.BeginInvoke(New Action(Sub()
                                                ' As a user would: go to the file's folder, then type its name.
                                                fileView.GetType().GetMethod("ChangeDirectory", {GetType(Object), GetType(String)}).Invoke(fileView, {Nothing, Path.GetDirectoryName(ChooseFile)})
                                                fileView.SelectedItems.Clear()
                                                fileName.Text = Path.GetFileName(ChooseFile)
                                                click.Invoke(dialog, {Nothing, EventArgs.Empty})
                                                clickPending = False
                                            End Sub))
            End If
        Next
    End Sub

    ''' <summary>Lets the form and its timers run for the given time.</summary>
    Public Shared Sub Pump(ByVal milliseconds As Integer)
        Dim clock As Stopwatch = Stopwatch.StartNew()
        While clock.ElapsedMilliseconds < milliseconds
            Application.DoEvents()
            Thread.Sleep(5)
        End While
    End Sub

    ''' <summary>Pumps messages until the condition holds, at most ten seconds.</summary>
    Public Shared Function WaitFor(ByVal condition As Func(Of Boolean)) As Boolean
        Dim clock As Stopwatch = Stopwatch.StartNew()
        While Not condition()
            If clock.ElapsedMilliseconds > 10000 Then Return False
            Application.DoEvents()
            Thread.Sleep(5)
        End While
        Return True
    End Function

    ''' <summary>A private field of the form, such as the players.</summary>
    Public Function Field(Of T)(ByVal name As String) As T
        Return CType(GetType(Form1).GetField(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(Form), T)
    End Function

    Public ReadOnly Property Player As ZPlay
        Get
            Return Field(Of ZPlay)("player")
        End Get
    End Property

    Public ReadOnly Property PlayerTanpura As ZPlay
        Get
            Return Field(Of ZPlay)("playerTanpura")
        End Get
    End Property

    ''' <summary>Picks an instrument, then its first taal and raag where they are given.</summary>
    Public Sub Choose(ByVal instrument As String, Optional ByVal taal As String = Nothing, Optional ByVal raag As String = Nothing)
        Form.VocalInstrumentSelectBox.SelectedItem = instrument
        If taal IsNot Nothing Then Form.TaalSelectBox.SelectedItem = taal
        If raag IsNot Nothing Then Form.RaagSelectBox.SelectedItem = raag
        Pump(100)
    End Sub

    ''' <summary>The lines heard since the last call.</summary>
    Public Function HeardNow() As String()
        Dim lines As String() = Heard.ToString().Split({Environment.NewLine}, StringSplitOptions.RemoveEmptyEntries)
        Heard.GetStringBuilder().Clear()
        Return lines
    End Function

    Public Shared Function Length(ByVal zplay As ZPlay) As UInteger
        Dim info As New TStreamInfo
        zplay.GetStreamInfo(info)
        Return info.Length.ms
    End Function

    Public Shared Function Position(ByVal zplay As ZPlay) As UInteger
        Dim time As New TStreamTime
        zplay.GetPosition(time)
        Return time.ms
    End Function

    ''' <summary>Cycles of the running loop still to play.</summary>
    Public Shared Function Loops(ByVal zplay As ZPlay) As UInteger
        Dim status As New TStreamStatus
        zplay.GetStatus(status)
        Return status.nLoop
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If Form IsNot Nothing AndAlso Not Form.IsDisposed Then
            refusals = 0
            Form.Close()
            Pump(50)
        End If
        answerer.Dispose()
        Console.SetOut(standardOutput)
        Directory.Delete(InstallFolder, True)
    End Sub

End Class
