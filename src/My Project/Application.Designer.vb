Namespace My

    ' The start: Form1 is the main form. Its constructor is Friend, so it is created here rather
    ' than through a default instance.
    Partial Friend Class MyApplication

        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.IsSingleInstance = False
            Me.EnableVisualStyles = True
            Me.ShutdownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
        End Sub

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = New Global.GalraRo.libwmp3x_player.Form1()
        End Sub

    End Class

End Namespace
