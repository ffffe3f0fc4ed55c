Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list, so the timers stop with the form.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Button1 = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.mastervolume = New System.Windows.Forms.VScrollBar()
        Me.rightplayervolume = New System.Windows.Forms.VScrollBar()
        Me.leftplayervolume = New System.Windows.Forms.VScrollBar()
        Me.leftvu = New System.Windows.Forms.ProgressBar()
        Me.rightvu = New System.Windows.Forms.ProgressBar()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.CHighScaleButton = New System.Windows.Forms.RadioButton()
        Me.CSharpHighScaleButton = New System.Windows.Forms.RadioButton()
        Me.BLowScaleButton = New System.Windows.Forms.RadioButton()
        Me.ASharpLowScaleButton = New System.Windows.Forms.RadioButton()
        Me.ALowScaleButton = New System.Windows.Forms.RadioButton()
        Me.ASharpScaleButton = New System.Windows.Forms.RadioButton()
        Me.AScaleButton = New System.Windows.Forms.RadioButton()
        Me.FSharpScaleButton = New System.Windows.Forms.RadioButton()
        Me.GSharpScaleButton = New System.Windows.Forms.RadioButton()
        Me.FScaleButton = New System.Windows.Forms.RadioButton()
        Me.EScaleButton = New System.Windows.Forms.RadioButton()
        Me.DSharpScaleButton = New System.Windows.Forms.RadioButton()
        Me.GScaleButton = New System.Windows.Forms.RadioButton()
        Me.DScaleButton = New System.Windows.Forms.RadioButton()
        Me.CSharpScaleButton = New System.Windows.Forms.RadioButton()
        Me.BScaleButton = New System.Windows.Forms.RadioButton()
        Me.CScaleButton = New System.Windows.Forms.RadioButton()
        Me.VScrollBar12 = New System.Windows.Forms.VScrollBar()
        Me.MedButton9 = New System.Windows.Forms.RadioButton()
        Me.SlowButton8 = New System.Windows.Forms.RadioButton()
        Me.FastButton7 = New System.Windows.Forms.RadioButton()
        Me.VScrollBar13 = New System.Windows.Forms.VScrollBar()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.RaagSelectBox = New System.Windows.Forms.ListBox()
        Me.TaalSelectBox = New System.Windows.Forms.ListBox()
        Me.VocalInstrumentSelectBox = New System.Windows.Forms.ListBox()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.Help = New System.Windows.Forms.ToolStripMenuItem()
        Me.SathSangeetWebsiteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaangatOptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AccompanyWithVocalOrInstrumentsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AccompanyWithTablaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.Buttonplay = New System.Windows.Forms.Button()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.SimpleVariationOnButton = New System.Windows.Forms.RadioButton()
        Me.SimpleOnButton = New System.Windows.Forms.RadioButton()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.FasterButton6 = New System.Windows.Forms.RadioButton()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.GroupBox18 = New System.Windows.Forms.GroupBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TextBox14 = New System.Windows.Forms.TextBox()
        Me.GroupBox39 = New System.Windows.Forms.GroupBox()
        Me.RadioButton13 = New System.Windows.Forms.RadioButton()
        Me.RadioButton14 = New System.Windows.Forms.RadioButton()
        Me.GroupBox32 = New System.Windows.Forms.GroupBox()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.GroupBox31 = New System.Windows.Forms.GroupBox()
        Me.RadioButton26 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.VScrollBar1 = New System.Windows.Forms.VScrollBar()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.CheckBox5 = New System.Windows.Forms.CheckBox()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.ComboBox8 = New System.Windows.Forms.ComboBox()
        Me.GroupBox17 = New System.Windows.Forms.GroupBox()
        Me.ComboBox6 = New System.Windows.Forms.ComboBox()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.ComboBox7 = New System.Windows.Forms.ComboBox()
        Me.PresetTanpuraSelect = New System.Windows.Forms.CheckBox()
        Me.GroupBox19 = New System.Windows.Forms.GroupBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TextBox15 = New System.Windows.Forms.TextBox()
        Me.GroupBox20 = New System.Windows.Forms.GroupBox()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.RadioButton5 = New System.Windows.Forms.RadioButton()
        Me.GroupBox21 = New System.Windows.Forms.GroupBox()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.GroupBox22 = New System.Windows.Forms.GroupBox()
        Me.RadioButton27 = New System.Windows.Forms.RadioButton()
        Me.RadioButton6 = New System.Windows.Forms.RadioButton()
        Me.RadioButton7 = New System.Windows.Forms.RadioButton()
        Me.VScrollBar2 = New System.Windows.Forms.VScrollBar()
        Me.RadioButton8 = New System.Windows.Forms.RadioButton()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.GroupBox23 = New System.Windows.Forms.GroupBox()
        Me.ComboBox11 = New System.Windows.Forms.ComboBox()
        Me.GroupBox24 = New System.Windows.Forms.GroupBox()
        Me.ComboBox9 = New System.Windows.Forms.ComboBox()
        Me.GroupBox25 = New System.Windows.Forms.GroupBox()
        Me.ComboBox10 = New System.Windows.Forms.ComboBox()
        Me.GroupBox26 = New System.Windows.Forms.GroupBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TextBox16 = New System.Windows.Forms.TextBox()
        Me.GroupBox27 = New System.Windows.Forms.GroupBox()
        Me.RadioButton9 = New System.Windows.Forms.RadioButton()
        Me.RadioButton10 = New System.Windows.Forms.RadioButton()
        Me.GroupBox28 = New System.Windows.Forms.GroupBox()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.TextBox9 = New System.Windows.Forms.TextBox()
        Me.GroupBox29 = New System.Windows.Forms.GroupBox()
        Me.RadioButton28 = New System.Windows.Forms.RadioButton()
        Me.RadioButton11 = New System.Windows.Forms.RadioButton()
        Me.RadioButton12 = New System.Windows.Forms.RadioButton()
        Me.VScrollBar3 = New System.Windows.Forms.VScrollBar()
        Me.RadioButton15 = New System.Windows.Forms.RadioButton()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TextBox10 = New System.Windows.Forms.TextBox()
        Me.GroupBox30 = New System.Windows.Forms.GroupBox()
        Me.ComboBox14 = New System.Windows.Forms.ComboBox()
        Me.GroupBox33 = New System.Windows.Forms.GroupBox()
        Me.ComboBox12 = New System.Windows.Forms.ComboBox()
        Me.GroupBox34 = New System.Windows.Forms.GroupBox()
        Me.ComboBox13 = New System.Windows.Forms.ComboBox()
        Me.EnablePreset1 = New System.Windows.Forms.CheckBox()
        Me.EnablePreset2 = New System.Windows.Forms.CheckBox()
        Me.EnablePreset3 = New System.Windows.Forms.CheckBox()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.TextBox13 = New System.Windows.Forms.TextBox()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Tempo = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.ComboBox4 = New System.Windows.Forms.ComboBox()
        Me.TanpuraBLow = New System.Windows.Forms.RadioButton()
        Me.TanpuraASLow = New System.Windows.Forms.RadioButton()
        Me.TanpuraALow = New System.Windows.Forms.RadioButton()
        Me.TanpuraCSHigh = New System.Windows.Forms.RadioButton()
        Me.TanpuraCHigh = New System.Windows.Forms.RadioButton()
        Me.LockOn = New System.Windows.Forms.CheckBox()
        Me.TanpuraOn = New System.Windows.Forms.CheckBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TanpuraVolScroll = New System.Windows.Forms.VScrollBar()
        Me.TanpuraAS = New System.Windows.Forms.RadioButton()
        Me.TanpuraA = New System.Windows.Forms.RadioButton()
        Me.TanpuraFS = New System.Windows.Forms.RadioButton()
        Me.TanpuraGS = New System.Windows.Forms.RadioButton()
        Me.TanpuraF = New System.Windows.Forms.RadioButton()
        Me.TanpuraE = New System.Windows.Forms.RadioButton()
        Me.TanpuraDS = New System.Windows.Forms.RadioButton()
        Me.TanpuraG = New System.Windows.Forms.RadioButton()
        Me.TanpuraD = New System.Windows.Forms.RadioButton()
        Me.TanpuraCS = New System.Windows.Forms.RadioButton()
        Me.TanpuraB = New System.Windows.Forms.RadioButton()
        Me.TanpuraC = New System.Windows.Forms.RadioButton()
        Me.TanpuraPitchScroll = New System.Windows.Forms.VScrollBar()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.OpenFileDialog2 = New System.Windows.Forms.OpenFileDialog()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.FWD = New System.Windows.Forms.Button()
        Me.Back = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.Artistbio = New System.Windows.Forms.TabPage()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Presets = New System.Windows.Forms.TabPage()
        Me.PDFs = New System.Windows.Forms.TabPage()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.pdfBrowser = New System.Windows.Forms.WebBrowser()
        Me.OpenFileDialog3 = New System.Windows.Forms.OpenFileDialog()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.SkinCrafter1 = New DMSoft.SkinCrafter()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
        Me.GroupBox39.SuspendLayout()
        Me.GroupBox32.SuspendLayout()
        Me.GroupBox31.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        Me.GroupBox20.SuspendLayout()
        Me.GroupBox21.SuspendLayout()
        Me.GroupBox22.SuspendLayout()
        Me.GroupBox23.SuspendLayout()
        Me.GroupBox24.SuspendLayout()
        Me.GroupBox25.SuspendLayout()
        Me.GroupBox26.SuspendLayout()
        Me.GroupBox27.SuspendLayout()
        Me.GroupBox28.SuspendLayout()
        Me.GroupBox29.SuspendLayout()
        Me.GroupBox30.SuspendLayout()
        Me.GroupBox33.SuspendLayout()
        Me.GroupBox34.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.Artistbio.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Presets.SuspendLayout()
        Me.PDFs.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Enabled = False
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(6, 21)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(83, 23)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Open"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "All Supported Files|*.mp3;*.mp2;*.mp1;*.ogg;*.oga;*.flac;*.wav;*.ac3;*.aac|Mp3 Fi" & _
            "les|*.mp3|Mp2 Files|*.mp2|Mp1 Files|*.mp1|Ogg Files|*.ogg|FLAC files|*.flac|Wav f" & _
            "iles|*.wav|AC-3|*.ac3|AAC|*.aac"
        Me.OpenFileDialog1.Title = "Open song"
        '
        'Button3
        '
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Location = New System.Drawing.Point(183, 20)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 23)
        Me.Button3.TabIndex = 2
        Me.Button3.Text = "Pause"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Location = New System.Drawing.Point(181, 48)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(75, 25)
        Me.Button4.TabIndex = 3
        Me.Button4.Text = "Resume"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.Location = New System.Drawing.Point(95, 48)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(80, 25)
        Me.Button5.TabIndex = 4
        Me.Button5.Text = "Stop"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Enabled = False
        Me.ProgressBar1.Location = New System.Drawing.Point(161, 297)
        Me.ProgressBar1.Maximum = 5000
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(92, 24)
        Me.ProgressBar1.Step = 1
        Me.ProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ProgressBar1.TabIndex = 9
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 200
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.mastervolume)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(5, 99)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(41, 153)
        Me.GroupBox3.TabIndex = 15
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Vol"
        '
        'mastervolume
        '
        Me.mastervolume.LargeChange = 1
        Me.mastervolume.Location = New System.Drawing.Point(9, 21)
        Me.mastervolume.Name = "mastervolume"
        Me.mastervolume.Size = New System.Drawing.Size(22, 126)
        Me.mastervolume.TabIndex = 0
        '
        'rightplayervolume
        '
        Me.rightplayervolume.LargeChange = 1
        Me.rightplayervolume.Location = New System.Drawing.Point(45, 22)
        Me.rightplayervolume.Name = "rightplayervolume"
        Me.rightplayervolume.Size = New System.Drawing.Size(27, 125)
        Me.rightplayervolume.TabIndex = 1
        '
        'leftplayervolume
        '
        Me.leftplayervolume.LargeChange = 1
        Me.leftplayervolume.Location = New System.Drawing.Point(10, 22)
        Me.leftplayervolume.Name = "leftplayervolume"
        Me.leftplayervolume.Size = New System.Drawing.Size(27, 125)
        Me.leftplayervolume.TabIndex = 0
        '
        'leftvu
        '
        Me.leftvu.Enabled = False
        Me.leftvu.Location = New System.Drawing.Point(161, 297)
        Me.leftvu.Name = "leftvu"
        Me.leftvu.Size = New System.Drawing.Size(51, 24)
        Me.leftvu.Step = 1
        Me.leftvu.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.leftvu.TabIndex = 18
        '
        'rightvu
        '
        Me.rightvu.Enabled = False
        Me.rightvu.Location = New System.Drawing.Point(212, 297)
        Me.rightvu.Name = "rightvu"
        Me.rightvu.Size = New System.Drawing.Size(49, 24)
        Me.rightvu.Step = 1
        Me.rightvu.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.rightvu.TabIndex = 19
        '
        'Timer2
        '
        Me.Timer2.Enabled = True
        Me.Timer2.Interval = 50
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.CHighScaleButton)
        Me.GroupBox7.Controls.Add(Me.CSharpHighScaleButton)
        Me.GroupBox7.Controls.Add(Me.BLowScaleButton)
        Me.GroupBox7.Controls.Add(Me.ASharpLowScaleButton)
        Me.GroupBox7.Controls.Add(Me.ALowScaleButton)
        Me.GroupBox7.Controls.Add(Me.ASharpScaleButton)
        Me.GroupBox7.Controls.Add(Me.AScaleButton)
        Me.GroupBox7.Controls.Add(Me.FSharpScaleButton)
        Me.GroupBox7.Controls.Add(Me.GSharpScaleButton)
        Me.GroupBox7.Controls.Add(Me.FScaleButton)
        Me.GroupBox7.Controls.Add(Me.EScaleButton)
        Me.GroupBox7.Controls.Add(Me.DSharpScaleButton)
        Me.GroupBox7.Controls.Add(Me.GScaleButton)
        Me.GroupBox7.Controls.Add(Me.DScaleButton)
        Me.GroupBox7.Controls.Add(Me.CSharpScaleButton)
        Me.GroupBox7.Controls.Add(Me.BScaleButton)
        Me.GroupBox7.Controls.Add(Me.CScaleButton)
        Me.GroupBox7.Controls.Add(Me.VScrollBar12)
        Me.GroupBox7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox7.Location = New System.Drawing.Point(273, 308)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(135, 409)
        Me.GroupBox7.TabIndex = 24
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Playback Pitch"
        '
        'CHighScaleButton
        '
        Me.CHighScaleButton.AutoSize = True
        Me.CHighScaleButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CHighScaleButton.Location = New System.Drawing.Point(6, 41)
        Me.CHighScaleButton.Name = "CHighScaleButton"
        Me.CHighScaleButton.Size = New System.Drawing.Size(33, 17)
        Me.CHighScaleButton.TabIndex = 18
        Me.CHighScaleButton.Text = "C"
        Me.CHighScaleButton.UseVisualStyleBackColor = True
        '
        'CSharpHighScaleButton
        '
        Me.CSharpHighScaleButton.AutoSize = True
        Me.CSharpHighScaleButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CSharpHighScaleButton.Location = New System.Drawing.Point(6, 18)
        Me.CSharpHighScaleButton.Name = "CSharpHighScaleButton"
        Me.CSharpHighScaleButton.Size = New System.Drawing.Size(41, 17)
        Me.CSharpHighScaleButton.TabIndex = 17
        Me.CSharpHighScaleButton.Text = "C#"
        Me.CSharpHighScaleButton.UseVisualStyleBackColor = True
        '
        'BLowScaleButton
        '
        Me.BLowScaleButton.AutoSize = True
        Me.BLowScaleButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BLowScaleButton.Location = New System.Drawing.Point(6, 342)
        Me.BLowScaleButton.Name = "BLowScaleButton"
        Me.BLowScaleButton.Size = New System.Drawing.Size(33, 17)
        Me.BLowScaleButton.TabIndex = 16
        Me.BLowScaleButton.Text = "B"
        Me.BLowScaleButton.UseVisualStyleBackColor = True
        '
        'ASharpLowScaleButton
        '
        Me.ASharpLowScaleButton.AutoSize = True
        Me.ASharpLowScaleButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ASharpLowScaleButton.Location = New System.Drawing.Point(6, 365)
        Me.ASharpLowScaleButton.Name = "ASharpLowScaleButton"
        Me.ASharpLowScaleButton.Size = New System.Drawing.Size(41, 17)
        Me.ASharpLowScaleButton.TabIndex = 15
        Me.ASharpLowScaleButton.Text = "A#"
        Me.ASharpLowScaleButton.UseVisualStyleBackColor = True
        '
        'ALowScaleButton
        '
        Me.ALowScaleButton.AutoSize = True
        Me.ALowScaleButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ALowScaleButton.Location = New System.Drawing.Point(6, 388)
        Me.ALowScaleButton.Name = "ALowScaleButton"
        Me.ALowScaleButton.Size = New System.Drawing.Size(33, 17)
        Me.ALowScaleButton.TabIndex = 14
        Me.ALowScaleButton.Text = "A"
        Me.ALowScaleButton.UseVisualStyleBackColor = True
        '
        'ASharpScaleButton
        '
        Me.ASharpScaleButton.AutoSize = True
        Me.ASharpScaleButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ASharpScaleButton.Location = New System.Drawing.Point(6, 87)
        Me.ASharpScaleButton.Name = "ASharpScaleButton"
        Me.ASharpScaleButton.Size = New System.Drawing.Size(41, 17)
        Me.ASharpScaleButton.TabIndex = 13
        Me.ASharpScaleButton.Text = "A#"
        Me.ASharpScaleButton.UseVisualStyleBackColor = True
        '
        'AScaleButton
        '
        Me.AScaleButton.AutoSize = True
        Me.AScaleButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AScaleButton.Location = New System.Drawing.Point(6, 112)
        Me.AScaleButton.Name = "AScaleButton"
        Me.AScaleButton.Size = New System.Drawing.Size(33, 17)
        Me.AScaleButton.TabIndex = 12
        Me.AScaleButton.Text = "A"
        Me.AScaleButton.UseVisualStyleBackColor = True
        '
        'FSharpScaleButton
        '
        Me.FSharpScaleButton.AutoSize = True
        Me.FSharpScaleButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FSharpScaleButton.Location = New System.Drawing.Point(6, 181)
        Me.FSharpScaleButton.Name = "FSharpScaleButton"
        Me.FSharpScaleButton.Size = New System.Drawing.Size(40, 17)
        Me.FSharpScaleButton.TabIndex = 11
        Me.FSharpScaleButton.Text = "F#"
        Me.FSharpScaleButton.UseVisualStyleBackColor = True
        '
        'GSharpScaleButton
        '
        Me.GSharpScaleButton.AutoSize = True
        Me.GSharpScaleButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GSharpScaleButton.Location = New System.Drawing.Point(6, 135)
        Me.GSharpScaleButton.Name = "GSharpScaleButton"
        Me.GSharpScaleButton.Size = New System.Drawing.Size(42, 17)
        Me.GSharpScaleButton.TabIndex = 10
        Me.GSharpScaleButton.Text = "G#"
        Me.GSharpScaleButton.UseVisualStyleBackColor = True
        '
        'FScaleButton
        '
        Me.FScaleButton.AutoSize = True
        Me.FScaleButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FScaleButton.Location = New System.Drawing.Point(6, 204)
        Me.FScaleButton.Name = "FScaleButton"
        Me.FScaleButton.Size = New System.Drawing.Size(32, 17)
        Me.FScaleButton.TabIndex = 9
        Me.FScaleButton.Text = "F"
        Me.FScaleButton.UseVisualStyleBackColor = True
        '
        'EScaleButton
        '
        Me.EScaleButton.AutoSize = True
        Me.EScaleButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EScaleButton.Location = New System.Drawing.Point(7, 227)
        Me.EScaleButton.Name = "EScaleButton"
        Me.EScaleButton.Size = New System.Drawing.Size(33, 17)
        Me.EScaleButton.TabIndex = 8
        Me.EScaleButton.Text = "E"
        Me.EScaleButton.UseVisualStyleBackColor = True
        '
        'DSharpScaleButton
        '
        Me.DSharpScaleButton.AutoSize = True
        Me.DSharpScaleButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DSharpScaleButton.Location = New System.Drawing.Point(7, 249)
        Me.DSharpScaleButton.Name = "DSharpScaleButton"
        Me.DSharpScaleButton.Size = New System.Drawing.Size(42, 17)
        Me.DSharpScaleButton.TabIndex = 7
        Me.DSharpScaleButton.Text = "D#"
        Me.DSharpScaleButton.UseVisualStyleBackColor = True
        '
        'GScaleButton
        '
        Me.GScaleButton.AutoSize = True
        Me.GScaleButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GScaleButton.Location = New System.Drawing.Point(6, 158)
        Me.GScaleButton.Name = "GScaleButton"
        Me.GScaleButton.Size = New System.Drawing.Size(34, 17)
        Me.GScaleButton.TabIndex = 6
        Me.GScaleButton.Text = "G"
        Me.GScaleButton.UseVisualStyleBackColor = True
        '
        'DScaleButton
        '
        Me.DScaleButton.AutoSize = True
        Me.DScaleButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DScaleButton.Location = New System.Drawing.Point(6, 274)
        Me.DScaleButton.Name = "DScaleButton"
        Me.DScaleButton.Size = New System.Drawing.Size(34, 17)
        Me.DScaleButton.TabIndex = 5
        Me.DScaleButton.Text = "D"
        Me.DScaleButton.UseVisualStyleBackColor = True
        '
        'CSharpScaleButton
        '
        Me.CSharpScaleButton.AutoSize = True
        Me.CSharpScaleButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CSharpScaleButton.Location = New System.Drawing.Point(6, 296)
        Me.CSharpScaleButton.Name = "CSharpScaleButton"
        Me.CSharpScaleButton.Size = New System.Drawing.Size(41, 17)
        Me.CSharpScaleButton.TabIndex = 4
        Me.CSharpScaleButton.Text = "C#"
        Me.CSharpScaleButton.UseVisualStyleBackColor = True
        '
        'BScaleButton
        '
        Me.BScaleButton.AutoSize = True
        Me.BScaleButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BScaleButton.Location = New System.Drawing.Point(6, 64)
        Me.BScaleButton.Name = "BScaleButton"
        Me.BScaleButton.Size = New System.Drawing.Size(33, 17)
        Me.BScaleButton.TabIndex = 3
        Me.BScaleButton.Text = "B"
        Me.BScaleButton.UseVisualStyleBackColor = True
        '
        'CScaleButton
        '
        Me.CScaleButton.AutoSize = True
        Me.CScaleButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CScaleButton.Location = New System.Drawing.Point(6, 319)
        Me.CScaleButton.Name = "CScaleButton"
        Me.CScaleButton.Size = New System.Drawing.Size(33, 17)
        Me.CScaleButton.TabIndex = 2
        Me.CScaleButton.Text = "C"
        Me.CScaleButton.UseVisualStyleBackColor = True
        '
        'VScrollBar12
        '
        Me.VScrollBar12.LargeChange = 1
        Me.VScrollBar12.Location = New System.Drawing.Point(84, 19)
        Me.VScrollBar12.Maximum = 200
        Me.VScrollBar12.Name = "VScrollBar12"
        Me.VScrollBar12.Size = New System.Drawing.Size(40, 382)
        Me.VScrollBar12.TabIndex = 0
        Me.VScrollBar12.Value = 100
        '
        'MedButton9
        '
        Me.MedButton9.AutoSize = True
        Me.MedButton9.Enabled = False
        Me.MedButton9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MedButton9.Location = New System.Drawing.Point(13, 86)
        Me.MedButton9.Name = "MedButton9"
        Me.MedButton9.Size = New System.Drawing.Size(49, 17)
        Me.MedButton9.TabIndex = 9
        Me.MedButton9.Text = "Med"
        Me.MedButton9.UseVisualStyleBackColor = True
        '
        'SlowButton8
        '
        Me.SlowButton8.AutoSize = True
        Me.SlowButton8.Enabled = False
        Me.SlowButton8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SlowButton8.Location = New System.Drawing.Point(13, 118)
        Me.SlowButton8.Name = "SlowButton8"
        Me.SlowButton8.Size = New System.Drawing.Size(52, 17)
        Me.SlowButton8.TabIndex = 8
        Me.SlowButton8.Text = "Slow"
        Me.SlowButton8.UseVisualStyleBackColor = True
        '
        'FastButton7
        '
        Me.FastButton7.AutoSize = True
        Me.FastButton7.Enabled = False
        Me.FastButton7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FastButton7.Location = New System.Drawing.Point(13, 56)
        Me.FastButton7.Name = "FastButton7"
        Me.FastButton7.Size = New System.Drawing.Size(49, 17)
        Me.FastButton7.TabIndex = 7
        Me.FastButton7.Text = "Fast"
        Me.FastButton7.UseVisualStyleBackColor = True
        '
        'VScrollBar13
        '
        Me.VScrollBar13.Enabled = False
        Me.VScrollBar13.LargeChange = 1
        Me.VScrollBar13.Location = New System.Drawing.Point(76, 20)
        Me.VScrollBar13.Maximum = 240
        Me.VScrollBar13.Name = "VScrollBar13"
        Me.VScrollBar13.Size = New System.Drawing.Size(29, 115)
        Me.VScrollBar13.TabIndex = 1
        Me.VScrollBar13.Value = 200
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.Filter = "Wave File|*.wav"
        Me.SaveFileDialog1.Title = "Save to wave file"
        '
        'RaagSelectBox
        '
        Me.RaagSelectBox.BackColor = System.Drawing.Color.Gray
        Me.RaagSelectBox.Font = New System.Drawing.Font("DilleniaUPC", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RaagSelectBox.ForeColor = System.Drawing.Color.Gold
        Me.RaagSelectBox.FormattingEnabled = True
        Me.RaagSelectBox.ItemHeight = 27
        Me.RaagSelectBox.Location = New System.Drawing.Point(5, 21)
        Me.RaagSelectBox.Name = "RaagSelectBox"
        Me.RaagSelectBox.Size = New System.Drawing.Size(171, 193)
        Me.RaagSelectBox.TabIndex = 46
        '
        'TaalSelectBox
        '
        Me.TaalSelectBox.BackColor = System.Drawing.Color.Gray
        Me.TaalSelectBox.Font = New System.Drawing.Font("DilleniaUPC", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TaalSelectBox.ForeColor = System.Drawing.Color.Gold
        Me.TaalSelectBox.FormattingEnabled = True
        Me.TaalSelectBox.ItemHeight = 27
        Me.TaalSelectBox.Location = New System.Drawing.Point(7, 21)
        Me.TaalSelectBox.Name = "TaalSelectBox"
        Me.TaalSelectBox.Size = New System.Drawing.Size(156, 193)
        Me.TaalSelectBox.TabIndex = 45
        '
        'VocalInstrumentSelectBox
        '
        Me.VocalInstrumentSelectBox.BackColor = System.Drawing.Color.Gray
        Me.VocalInstrumentSelectBox.Font = New System.Drawing.Font("DilleniaUPC", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VocalInstrumentSelectBox.ForeColor = System.Drawing.Color.Gold
        Me.VocalInstrumentSelectBox.FormattingEnabled = True
        Me.VocalInstrumentSelectBox.ItemHeight = 27
        Me.VocalInstrumentSelectBox.Location = New System.Drawing.Point(6, 22)
        Me.VocalInstrumentSelectBox.Name = "VocalInstrumentSelectBox"
        Me.VocalInstrumentSelectBox.Size = New System.Drawing.Size(169, 193)
        Me.VocalInstrumentSelectBox.TabIndex = 44
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Help, Me.SathSangeetWebsiteToolStripMenuItem, Me.AboutToolStripMenuItem1, Me.ExitToolStripMenuItem1})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1245, 24)
        Me.MenuStrip1.TabIndex = 50
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'Help
        '
        Me.Help.Name = "Help"
        Me.Help.Size = New System.Drawing.Size(84, 20)
        Me.Help.Text = "User's Guide"
        '
        'SathSangeetWebsiteToolStripMenuItem
        '
        Me.SathSangeetWebsiteToolStripMenuItem.Name = "SathSangeetWebsiteToolStripMenuItem"
        Me.SathSangeetWebsiteToolStripMenuItem.Size = New System.Drawing.Size(138, 20)
        Me.SathSangeetWebsiteToolStripMenuItem.Text = "GalraRo Website"
        '
        'AboutToolStripMenuItem1
        '
        Me.AboutToolStripMenuItem1.Name = "AboutToolStripMenuItem1"
        Me.AboutToolStripMenuItem1.Size = New System.Drawing.Size(52, 20)
        Me.AboutToolStripMenuItem1.Text = "About"
        '
        'ExitToolStripMenuItem1
        '
        Me.ExitToolStripMenuItem1.Name = "ExitToolStripMenuItem1"
        Me.ExitToolStripMenuItem1.Size = New System.Drawing.Size(37, 20)
        Me.ExitToolStripMenuItem1.Text = "Exit"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(52, 20)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'SaangatOptionsToolStripMenuItem
        '
        Me.SaangatOptionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AccompanyWithVocalOrInstrumentsToolStripMenuItem, Me.AccompanyWithTablaToolStripMenuItem})
        Me.SaangatOptionsToolStripMenuItem.Name = "SaangatOptionsToolStripMenuItem"
        Me.SaangatOptionsToolStripMenuItem.Size = New System.Drawing.Size(96, 20)
        Me.SaangatOptionsToolStripMenuItem.Text = "SaangatOptions"
        '
        'AccompanyWithVocalOrInstrumentsToolStripMenuItem
        '
        Me.AccompanyWithVocalOrInstrumentsToolStripMenuItem.Name = "AccompanyWithVocalOrInstrumentsToolStripMenuItem"
        Me.AccompanyWithVocalOrInstrumentsToolStripMenuItem.Size = New System.Drawing.Size(276, 22)
        Me.AccompanyWithVocalOrInstrumentsToolStripMenuItem.Text = "Accompany with Vocal or Instruments"
        '
        'AccompanyWithTablaToolStripMenuItem
        '
        Me.AccompanyWithTablaToolStripMenuItem.Name = "AccompanyWithTablaToolStripMenuItem"
        Me.AccompanyWithTablaToolStripMenuItem.Size = New System.Drawing.Size(276, 22)
        Me.AccompanyWithTablaToolStripMenuItem.Text = "Accompany with Tabla"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Gold
        Me.Label25.Location = New System.Drawing.Point(123, 23)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(45, 13)
        Me.Label25.TabIndex = 60
        Me.Label25.Text = "BPM  :"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.VocalInstrumentSelectBox)
        Me.GroupBox8.Location = New System.Drawing.Point(5, 32)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(181, 225)
        Me.GroupBox8.TabIndex = 61
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Vocal or Instrumnet or Title"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.TaalSelectBox)
        Me.GroupBox10.Location = New System.Drawing.Point(188, 32)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(168, 225)
        Me.GroupBox10.TabIndex = 62
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Select Taal or Beats"
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.RaagSelectBox)
        Me.GroupBox12.Location = New System.Drawing.Point(357, 32)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(183, 225)
        Me.GroupBox12.TabIndex = 63
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Select Raag or Composition"
        '
        'Buttonplay
        '
        Me.Buttonplay.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Buttonplay.Location = New System.Drawing.Point(5, 48)
        Me.Buttonplay.Name = "Buttonplay"
        Me.Buttonplay.Size = New System.Drawing.Size(84, 25)
        Me.Buttonplay.TabIndex = 65
        Me.Buttonplay.Text = "Play"
        Me.Buttonplay.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Enabled = False
        Me.CheckBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox2.Location = New System.Drawing.Point(105, 64)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(154, 17)
        Me.CheckBox2.TabIndex = 67
        Me.CheckBox2.Text = "Play Alaap before loop"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.SimpleVariationOnButton)
        Me.GroupBox14.Controls.Add(Me.SimpleOnButton)
        Me.GroupBox14.Enabled = False
        Me.GroupBox14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox14.Location = New System.Drawing.Point(8, 21)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(91, 64)
        Me.GroupBox14.TabIndex = 71
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "Complexity"
        '
        'SimpleVariationOnButton
        '
        Me.SimpleVariationOnButton.AutoSize = True
        Me.SimpleVariationOnButton.Enabled = False
        Me.SimpleVariationOnButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SimpleVariationOnButton.Location = New System.Drawing.Point(6, 45)
        Me.SimpleVariationOnButton.Name = "SimpleVariationOnButton"
        Me.SimpleVariationOnButton.Size = New System.Drawing.Size(81, 17)
        Me.SimpleVariationOnButton.TabIndex = 1
        Me.SimpleVariationOnButton.TabStop = True
        Me.SimpleVariationOnButton.Text = "Variations"
        Me.SimpleVariationOnButton.UseVisualStyleBackColor = True
        '
        'SimpleOnButton
        '
        Me.SimpleOnButton.AutoSize = True
        Me.SimpleOnButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SimpleOnButton.Location = New System.Drawing.Point(7, 22)
        Me.SimpleOnButton.Name = "SimpleOnButton"
        Me.SimpleOnButton.Size = New System.Drawing.Size(62, 17)
        Me.SimpleOnButton.TabIndex = 0
        Me.SimpleOnButton.TabStop = True
        Me.SimpleOnButton.Text = "Simple"
        Me.SimpleOnButton.UseVisualStyleBackColor = True
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.FasterButton6)
        Me.GroupBox15.Controls.Add(Me.MedButton9)
        Me.GroupBox15.Controls.Add(Me.FastButton7)
        Me.GroupBox15.Controls.Add(Me.VScrollBar13)
        Me.GroupBox15.Controls.Add(Me.SlowButton8)
        Me.GroupBox15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox15.Location = New System.Drawing.Point(145, 99)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(111, 153)
        Me.GroupBox15.TabIndex = 74
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "Speed"
        '
        'FasterButton6
        '
        Me.FasterButton6.AutoSize = True
        Me.FasterButton6.Enabled = False
        Me.FasterButton6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FasterButton6.Location = New System.Drawing.Point(13, 24)
        Me.FasterButton6.Name = "FasterButton6"
        Me.FasterButton6.Size = New System.Drawing.Size(60, 17)
        Me.FasterButton6.TabIndex = 10
        Me.FasterButton6.Text = "Faster"
        Me.FasterButton6.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.leftplayervolume)
        Me.GroupBox6.Controls.Add(Me.rightplayervolume)
        Me.GroupBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox6.Location = New System.Drawing.Point(52, 99)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(87, 153)
        Me.GroupBox6.TabIndex = 75
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Vol Left/Right"
        '
        'GroupBox18
        '
        Me.GroupBox18.Controls.Add(Me.Label22)
        Me.GroupBox18.Controls.Add(Me.Label16)
        Me.GroupBox18.Controls.Add(Me.TextBox14)
        Me.GroupBox18.Controls.Add(Me.GroupBox39)
        Me.GroupBox18.Controls.Add(Me.GroupBox32)
        Me.GroupBox18.Controls.Add(Me.Label2)
        Me.GroupBox18.Controls.Add(Me.Label1)
        Me.GroupBox18.Controls.Add(Me.Label8)
        Me.GroupBox18.Controls.Add(Me.TextBox6)
        Me.GroupBox18.Controls.Add(Me.GroupBox31)
        Me.GroupBox18.Controls.Add(Me.Label7)
        Me.GroupBox18.Controls.Add(Me.TextBox1)
        Me.GroupBox18.Controls.Add(Me.CheckBox5)
        Me.GroupBox18.Controls.Add(Me.GroupBox13)
        Me.GroupBox18.Controls.Add(Me.GroupBox17)
        Me.GroupBox18.Controls.Add(Me.GroupBox16)
        Me.GroupBox18.Enabled = False
        Me.GroupBox18.Location = New System.Drawing.Point(15, 29)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(640, 180)
        Me.GroupBox18.TabIndex = 72
        Me.GroupBox18.TabStop = False
        Me.GroupBox18.Text = "Preset Sequence 1"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(458, 72)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(44, 13)
        Me.Label22.TabIndex = 82
        Me.Label22.Text = "Minutes"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(505, 131)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(31, 13)
        Me.Label16.TabIndex = 81
        Me.Label16.Text = "Loop"
        '
        'TextBox14
        '
        Me.TextBox14.Enabled = False
        Me.TextBox14.Location = New System.Drawing.Point(545, 129)
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.Size = New System.Drawing.Size(60, 20)
        Me.TextBox14.TabIndex = 80
        '
        'GroupBox39
        '
        Me.GroupBox39.Controls.Add(Me.RadioButton13)
        Me.GroupBox39.Controls.Add(Me.RadioButton14)
        Me.GroupBox39.Location = New System.Drawing.Point(508, 25)
        Me.GroupBox39.Name = "GroupBox39"
        Me.GroupBox39.Size = New System.Drawing.Size(108, 83)
        Me.GroupBox39.TabIndex = 78
        Me.GroupBox39.TabStop = False
        Me.GroupBox39.Text = "Variation Controls"
        '
        'RadioButton13
        '
        Me.RadioButton13.AutoSize = True
        Me.RadioButton13.Location = New System.Drawing.Point(6, 45)
        Me.RadioButton13.Name = "RadioButton13"
        Me.RadioButton13.Size = New System.Drawing.Size(71, 17)
        Me.RadioButton13.TabIndex = 1
        Me.RadioButton13.Text = "Variations"
        Me.RadioButton13.UseVisualStyleBackColor = True
        '
        'RadioButton14
        '
        Me.RadioButton14.AutoSize = True
        Me.RadioButton14.Checked = True
        Me.RadioButton14.Location = New System.Drawing.Point(7, 22)
        Me.RadioButton14.Name = "RadioButton14"
        Me.RadioButton14.Size = New System.Drawing.Size(56, 17)
        Me.RadioButton14.TabIndex = 0
        Me.RadioButton14.TabStop = True
        Me.RadioButton14.Text = "Simple"
        Me.RadioButton14.UseVisualStyleBackColor = True
        '
        'GroupBox32
        '
        Me.GroupBox32.Controls.Add(Me.ComboBox1)
        Me.GroupBox32.Location = New System.Drawing.Point(387, 131)
        Me.GroupBox32.Name = "GroupBox32"
        Me.GroupBox32.Size = New System.Drawing.Size(77, 46)
        Me.GroupBox32.TabIndex = 71
        Me.GroupBox32.TabStop = False
        Me.GroupBox32.Text = "Scale"
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"ALow", "ASharpLow", "BLow", "C", "CSharp", "D", "DSharp", "E", "F", "FSharp", "G", "GSharp", "A", "ASharp", "B", "CHigh", "CSharpHigh"})
        Me.ComboBox1.Location = New System.Drawing.Point(9, 21)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(62, 21)
        Me.ComboBox1.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(398, 115)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 13)
        Me.Label2.TabIndex = 77
        Me.Label2.Text = "next sequence"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(384, 98)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(91, 13)
        Me.Label1.TabIndex = 77
        Me.Label1.Text = "Or press F1 to go "
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(389, 52)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(101, 13)
        Me.Label8.TabIndex = 77
        Me.Label8.Text = "Enter Time Duration"
        '
        'TextBox6
        '
        Me.TextBox6.Location = New System.Drawing.Point(392, 68)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(60, 20)
        Me.TextBox6.TabIndex = 76
        Me.TextBox6.Text = "5.5"
        '
        'GroupBox31
        '
        Me.GroupBox31.Controls.Add(Me.RadioButton26)
        Me.GroupBox31.Controls.Add(Me.RadioButton1)
        Me.GroupBox31.Controls.Add(Me.RadioButton2)
        Me.GroupBox31.Controls.Add(Me.VScrollBar1)
        Me.GroupBox31.Controls.Add(Me.RadioButton3)
        Me.GroupBox31.Location = New System.Drawing.Point(252, 37)
        Me.GroupBox31.Name = "GroupBox31"
        Me.GroupBox31.Size = New System.Drawing.Size(89, 140)
        Me.GroupBox31.TabIndex = 75
        Me.GroupBox31.TabStop = False
        Me.GroupBox31.Text = "Speed"
        '
        'RadioButton26
        '
        Me.RadioButton26.AutoSize = True
        Me.RadioButton26.Location = New System.Drawing.Point(6, 23)
        Me.RadioButton26.Name = "RadioButton26"
        Me.RadioButton26.Size = New System.Drawing.Size(54, 17)
        Me.RadioButton26.TabIndex = 10
        Me.RadioButton26.TabStop = True
        Me.RadioButton26.Text = "Faster"
        Me.RadioButton26.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(5, 87)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(46, 17)
        Me.RadioButton1.TabIndex = 9
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Med"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(6, 56)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(45, 17)
        Me.RadioButton2.TabIndex = 7
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "Fast"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'VScrollBar1
        '
        Me.VScrollBar1.LargeChange = 1
        Me.VScrollBar1.Location = New System.Drawing.Point(66, 12)
        Me.VScrollBar1.Maximum = 240
        Me.VScrollBar1.Name = "VScrollBar1"
        Me.VScrollBar1.Size = New System.Drawing.Size(14, 120)
        Me.VScrollBar1.TabIndex = 1
        Me.VScrollBar1.Value = 200
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(6, 119)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(48, 17)
        Me.RadioButton3.TabIndex = 8
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "Slow"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(363, 25)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(30, 13)
        Me.Label7.TabIndex = 73
        Me.Label7.Text = "BPM"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(396, 25)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(60, 20)
        Me.TextBox1.TabIndex = 72
        '
        'CheckBox5
        '
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.Enabled = False
        Me.CheckBox5.Location = New System.Drawing.Point(114, 15)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(85, 17)
        Me.CheckBox5.TabIndex = 71
        Me.CheckBox5.Text = "Include Intro"
        Me.CheckBox5.UseVisualStyleBackColor = True
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.ComboBox8)
        Me.GroupBox13.Location = New System.Drawing.Point(10, 126)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(189, 46)
        Me.GroupBox13.TabIndex = 70
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Select Raag or Composition"
        '
        'ComboBox8
        '
        Me.ComboBox8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox8.FormattingEnabled = True
        Me.ComboBox8.Location = New System.Drawing.Point(9, 16)
        Me.ComboBox8.Name = "ComboBox8"
        Me.ComboBox8.Size = New System.Drawing.Size(174, 21)
        Me.ComboBox8.TabIndex = 7
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.ComboBox6)
        Me.GroupBox17.Location = New System.Drawing.Point(10, 32)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(189, 43)
        Me.GroupBox17.TabIndex = 68
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "Vocal or Instrumnet"
        '
        'ComboBox6
        '
        Me.ComboBox6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox6.FormattingEnabled = True
        Me.ComboBox6.Location = New System.Drawing.Point(9, 17)
        Me.ComboBox6.Name = "ComboBox6"
        Me.ComboBox6.Size = New System.Drawing.Size(174, 21)
        Me.ComboBox6.TabIndex = 5
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.ComboBox7)
        Me.GroupBox16.Location = New System.Drawing.Point(10, 79)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(189, 43)
        Me.GroupBox16.TabIndex = 69
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "Select Taal"
        '
        'ComboBox7
        '
        Me.ComboBox7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox7.FormattingEnabled = True
        Me.ComboBox7.Location = New System.Drawing.Point(9, 18)
        Me.ComboBox7.Name = "ComboBox7"
        Me.ComboBox7.Size = New System.Drawing.Size(174, 21)
        Me.ComboBox7.TabIndex = 6
        '
        'PresetTanpuraSelect
        '
        Me.PresetTanpuraSelect.AutoSize = True
        Me.PresetTanpuraSelect.Location = New System.Drawing.Point(146, 13)
        Me.PresetTanpuraSelect.Name = "PresetTanpuraSelect"
        Me.PresetTanpuraSelect.Size = New System.Drawing.Size(83, 17)
        Me.PresetTanpuraSelect.TabIndex = 79
        Me.PresetTanpuraSelect.Text = "Tanpura On"
        Me.PresetTanpuraSelect.UseVisualStyleBackColor = True
        '
        'GroupBox19
        '
        Me.GroupBox19.Controls.Add(Me.Label24)
        Me.GroupBox19.Controls.Add(Me.Label9)
        Me.GroupBox19.Controls.Add(Me.Label3)
        Me.GroupBox19.Controls.Add(Me.Label4)
        Me.GroupBox19.Controls.Add(Me.CheckBox1)
        Me.GroupBox19.Controls.Add(Me.Label17)
        Me.GroupBox19.Controls.Add(Me.TextBox15)
        Me.GroupBox19.Controls.Add(Me.GroupBox20)
        Me.GroupBox19.Controls.Add(Me.GroupBox21)
        Me.GroupBox19.Controls.Add(Me.TextBox7)
        Me.GroupBox19.Controls.Add(Me.GroupBox22)
        Me.GroupBox19.Controls.Add(Me.Label10)
        Me.GroupBox19.Controls.Add(Me.TextBox8)
        Me.GroupBox19.Controls.Add(Me.GroupBox23)
        Me.GroupBox19.Controls.Add(Me.GroupBox24)
        Me.GroupBox19.Controls.Add(Me.GroupBox25)
        Me.GroupBox19.Enabled = False
        Me.GroupBox19.Location = New System.Drawing.Point(15, 220)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(640, 187)
        Me.GroupBox19.TabIndex = 79
        Me.GroupBox19.TabStop = False
        Me.GroupBox19.Text = "Preset Sequence 2"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(458, 70)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(44, 13)
        Me.Label24.TabIndex = 82
        Me.Label24.Text = "Minutes"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(389, 52)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(101, 13)
        Me.Label9.TabIndex = 86
        Me.Label9.Text = "Enter Time Duration"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(398, 117)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(77, 13)
        Me.Label3.TabIndex = 85
        Me.Label3.Text = "next sequence"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(384, 100)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(91, 13)
        Me.Label4.TabIndex = 84
        Me.Label4.Text = "Or press F1 to go "
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(114, 15)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(85, 17)
        Me.CheckBox1.TabIndex = 82
        Me.CheckBox1.Text = "Include Intro"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(505, 137)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(31, 13)
        Me.Label17.TabIndex = 83
        Me.Label17.Text = "Loop"
        '
        'TextBox15
        '
        Me.TextBox15.Enabled = False
        Me.TextBox15.Location = New System.Drawing.Point(545, 135)
        Me.TextBox15.Name = "TextBox15"
        Me.TextBox15.Size = New System.Drawing.Size(60, 20)
        Me.TextBox15.TabIndex = 82
        '
        'GroupBox20
        '
        Me.GroupBox20.Controls.Add(Me.RadioButton4)
        Me.GroupBox20.Controls.Add(Me.RadioButton5)
        Me.GroupBox20.Location = New System.Drawing.Point(508, 25)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(108, 78)
        Me.GroupBox20.TabIndex = 78
        Me.GroupBox20.TabStop = False
        Me.GroupBox20.Text = "Variation Controls"
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Location = New System.Drawing.Point(6, 45)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(71, 17)
        Me.RadioButton4.TabIndex = 1
        Me.RadioButton4.Text = "Variations"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'RadioButton5
        '
        Me.RadioButton5.AutoSize = True
        Me.RadioButton5.Checked = True
        Me.RadioButton5.Location = New System.Drawing.Point(7, 22)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(56, 17)
        Me.RadioButton5.TabIndex = 0
        Me.RadioButton5.TabStop = True
        Me.RadioButton5.Text = "Simple"
        Me.RadioButton5.UseVisualStyleBackColor = True
        '
        'GroupBox21
        '
        Me.GroupBox21.Controls.Add(Me.ComboBox2)
        Me.GroupBox21.Location = New System.Drawing.Point(392, 135)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Size = New System.Drawing.Size(77, 46)
        Me.GroupBox21.TabIndex = 71
        Me.GroupBox21.TabStop = False
        Me.GroupBox21.Text = "Scale"
        '
        'ComboBox2
        '
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Items.AddRange(New Object() {"ALow", "ASharpLow", "BLow", "C", "CSharp", "D", "DSharp", "E", "F", "FSharp", "G", "GSharp", "A", "ASharp", "B", "CHigh", "CSharpHigh"})
        Me.ComboBox2.Location = New System.Drawing.Point(9, 21)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(62, 21)
        Me.ComboBox2.TabIndex = 6
        '
        'TextBox7
        '
        Me.TextBox7.Location = New System.Drawing.Point(392, 68)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(60, 20)
        Me.TextBox7.TabIndex = 76
        Me.TextBox7.Text = "4.5"
        '
        'GroupBox22
        '
        Me.GroupBox22.Controls.Add(Me.RadioButton27)
        Me.GroupBox22.Controls.Add(Me.RadioButton6)
        Me.GroupBox22.Controls.Add(Me.RadioButton7)
        Me.GroupBox22.Controls.Add(Me.VScrollBar2)
        Me.GroupBox22.Controls.Add(Me.RadioButton8)
        Me.GroupBox22.Location = New System.Drawing.Point(253, 19)
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.Size = New System.Drawing.Size(89, 164)
        Me.GroupBox22.TabIndex = 75
        Me.GroupBox22.TabStop = False
        Me.GroupBox22.Text = "Speed"
        '
        'RadioButton27
        '
        Me.RadioButton27.AutoSize = True
        Me.RadioButton27.Location = New System.Drawing.Point(5, 20)
        Me.RadioButton27.Name = "RadioButton27"
        Me.RadioButton27.Size = New System.Drawing.Size(54, 17)
        Me.RadioButton27.TabIndex = 10
        Me.RadioButton27.Text = "Faster"
        Me.RadioButton27.UseVisualStyleBackColor = True
        '
        'RadioButton6
        '
        Me.RadioButton6.AutoSize = True
        Me.RadioButton6.Location = New System.Drawing.Point(4, 100)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(46, 17)
        Me.RadioButton6.TabIndex = 9
        Me.RadioButton6.Text = "Med"
        Me.RadioButton6.UseVisualStyleBackColor = True
        '
        'RadioButton7
        '
        Me.RadioButton7.AutoSize = True
        Me.RadioButton7.Location = New System.Drawing.Point(5, 62)
        Me.RadioButton7.Name = "RadioButton7"
        Me.RadioButton7.Size = New System.Drawing.Size(45, 17)
        Me.RadioButton7.TabIndex = 7
        Me.RadioButton7.Text = "Fast"
        Me.RadioButton7.UseVisualStyleBackColor = True
        '
        'VScrollBar2
        '
        Me.VScrollBar2.LargeChange = 1
        Me.VScrollBar2.Location = New System.Drawing.Point(65, 18)
        Me.VScrollBar2.Maximum = 240
        Me.VScrollBar2.Name = "VScrollBar2"
        Me.VScrollBar2.Size = New System.Drawing.Size(14, 137)
        Me.VScrollBar2.TabIndex = 1
        Me.VScrollBar2.Value = 200
        '
        'RadioButton8
        '
        Me.RadioButton8.AutoSize = True
        Me.RadioButton8.Location = New System.Drawing.Point(5, 138)
        Me.RadioButton8.Name = "RadioButton8"
        Me.RadioButton8.Size = New System.Drawing.Size(48, 17)
        Me.RadioButton8.TabIndex = 8
        Me.RadioButton8.Text = "Slow"
        Me.RadioButton8.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(356, 28)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(30, 13)
        Me.Label10.TabIndex = 73
        Me.Label10.Text = "BPM"
        '
        'TextBox8
        '
        Me.TextBox8.Location = New System.Drawing.Point(392, 25)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.ReadOnly = True
        Me.TextBox8.Size = New System.Drawing.Size(60, 20)
        Me.TextBox8.TabIndex = 72
        '
        'GroupBox23
        '
        Me.GroupBox23.Controls.Add(Me.ComboBox11)
        Me.GroupBox23.Location = New System.Drawing.Point(10, 126)
        Me.GroupBox23.Name = "GroupBox23"
        Me.GroupBox23.Size = New System.Drawing.Size(189, 46)
        Me.GroupBox23.TabIndex = 70
        Me.GroupBox23.TabStop = False
        Me.GroupBox23.Text = "Select Raag or Composition"
        '
        'ComboBox11
        '
        Me.ComboBox11.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox11.FormattingEnabled = True
        Me.ComboBox11.Location = New System.Drawing.Point(9, 21)
        Me.ComboBox11.Name = "ComboBox11"
        Me.ComboBox11.Size = New System.Drawing.Size(174, 21)
        Me.ComboBox11.TabIndex = 10
        '
        'GroupBox24
        '
        Me.GroupBox24.Controls.Add(Me.ComboBox9)
        Me.GroupBox24.Location = New System.Drawing.Point(10, 32)
        Me.GroupBox24.Name = "GroupBox24"
        Me.GroupBox24.Size = New System.Drawing.Size(189, 43)
        Me.GroupBox24.TabIndex = 68
        Me.GroupBox24.TabStop = False
        Me.GroupBox24.Text = "Vocal or Instrumnet"
        '
        'ComboBox9
        '
        Me.ComboBox9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox9.FormattingEnabled = True
        Me.ComboBox9.Location = New System.Drawing.Point(9, 18)
        Me.ComboBox9.Name = "ComboBox9"
        Me.ComboBox9.Size = New System.Drawing.Size(174, 21)
        Me.ComboBox9.TabIndex = 8
        '
        'GroupBox25
        '
        Me.GroupBox25.Controls.Add(Me.ComboBox10)
        Me.GroupBox25.Location = New System.Drawing.Point(10, 79)
        Me.GroupBox25.Name = "GroupBox25"
        Me.GroupBox25.Size = New System.Drawing.Size(189, 43)
        Me.GroupBox25.TabIndex = 69
        Me.GroupBox25.TabStop = False
        Me.GroupBox25.Text = "Select Taal"
        '
        'ComboBox10
        '
        Me.ComboBox10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox10.FormattingEnabled = True
        Me.ComboBox10.Location = New System.Drawing.Point(9, 18)
        Me.ComboBox10.Name = "ComboBox10"
        Me.ComboBox10.Size = New System.Drawing.Size(174, 21)
        Me.ComboBox10.TabIndex = 9
        '
        'GroupBox26
        '
        Me.GroupBox26.Controls.Add(Me.Label27)
        Me.GroupBox26.Controls.Add(Me.Label11)
        Me.GroupBox26.Controls.Add(Me.Label5)
        Me.GroupBox26.Controls.Add(Me.Label6)
        Me.GroupBox26.Controls.Add(Me.CheckBox3)
        Me.GroupBox26.Controls.Add(Me.Label18)
        Me.GroupBox26.Controls.Add(Me.TextBox16)
        Me.GroupBox26.Controls.Add(Me.GroupBox27)
        Me.GroupBox26.Controls.Add(Me.GroupBox28)
        Me.GroupBox26.Controls.Add(Me.TextBox9)
        Me.GroupBox26.Controls.Add(Me.GroupBox29)
        Me.GroupBox26.Controls.Add(Me.Label12)
        Me.GroupBox26.Controls.Add(Me.TextBox10)
        Me.GroupBox26.Controls.Add(Me.GroupBox30)
        Me.GroupBox26.Controls.Add(Me.GroupBox33)
        Me.GroupBox26.Controls.Add(Me.GroupBox34)
        Me.GroupBox26.Enabled = False
        Me.GroupBox26.Location = New System.Drawing.Point(15, 419)
        Me.GroupBox26.Name = "GroupBox26"
        Me.GroupBox26.Size = New System.Drawing.Size(640, 187)
        Me.GroupBox26.TabIndex = 80
        Me.GroupBox26.TabStop = False
        Me.GroupBox26.Text = "Preset Sequence 3"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(458, 78)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(44, 13)
        Me.Label27.TabIndex = 82
        Me.Label27.Text = "Minutes"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(394, 59)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(101, 13)
        Me.Label11.TabIndex = 88
        Me.Label11.Text = "Enter Time Duration"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(398, 121)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(77, 13)
        Me.Label5.TabIndex = 87
        Me.Label5.Text = "next sequence"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(384, 104)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(91, 13)
        Me.Label6.TabIndex = 86
        Me.Label6.Text = "Or press F1 to go "
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Location = New System.Drawing.Point(114, 19)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(85, 17)
        Me.CheckBox3.TabIndex = 84
        Me.CheckBox3.Text = "Include Intro"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(505, 142)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(31, 13)
        Me.Label18.TabIndex = 85
        Me.Label18.Text = "Loop"
        '
        'TextBox16
        '
        Me.TextBox16.Enabled = False
        Me.TextBox16.Location = New System.Drawing.Point(545, 140)
        Me.TextBox16.Name = "TextBox16"
        Me.TextBox16.Size = New System.Drawing.Size(60, 20)
        Me.TextBox16.TabIndex = 84
        '
        'GroupBox27
        '
        Me.GroupBox27.Controls.Add(Me.RadioButton9)
        Me.GroupBox27.Controls.Add(Me.RadioButton10)
        Me.GroupBox27.Location = New System.Drawing.Point(508, 25)
        Me.GroupBox27.Name = "GroupBox27"
        Me.GroupBox27.Size = New System.Drawing.Size(108, 77)
        Me.GroupBox27.TabIndex = 78
        Me.GroupBox27.TabStop = False
        Me.GroupBox27.Text = "Variation Controls"
        '
        'RadioButton9
        '
        Me.RadioButton9.AutoSize = True
        Me.RadioButton9.Location = New System.Drawing.Point(6, 45)
        Me.RadioButton9.Name = "RadioButton9"
        Me.RadioButton9.Size = New System.Drawing.Size(71, 17)
        Me.RadioButton9.TabIndex = 1
        Me.RadioButton9.Text = "Variations"
        Me.RadioButton9.UseVisualStyleBackColor = True
        '
        'RadioButton10
        '
        Me.RadioButton10.AutoSize = True
        Me.RadioButton10.Checked = True
        Me.RadioButton10.Location = New System.Drawing.Point(7, 22)
        Me.RadioButton10.Name = "RadioButton10"
        Me.RadioButton10.Size = New System.Drawing.Size(56, 17)
        Me.RadioButton10.TabIndex = 0
        Me.RadioButton10.TabStop = True
        Me.RadioButton10.Text = "Simple"
        Me.RadioButton10.UseVisualStyleBackColor = True
        '
        'GroupBox28
        '
        Me.GroupBox28.Controls.Add(Me.ComboBox3)
        Me.GroupBox28.Location = New System.Drawing.Point(396, 137)
        Me.GroupBox28.Name = "GroupBox28"
        Me.GroupBox28.Size = New System.Drawing.Size(77, 46)
        Me.GroupBox28.TabIndex = 71
        Me.GroupBox28.TabStop = False
        Me.GroupBox28.Text = "Scale"
        '
        'ComboBox3
        '
        Me.ComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Items.AddRange(New Object() {"ALow", "ASharpLow", "BLow", "C", "CSharp", "D", "DSharp", "E", "F", "FSharp", "G", "GSharp", "A", "ASharp", "B", "CHigh", "CSharpHigh"})
        Me.ComboBox3.Location = New System.Drawing.Point(9, 20)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(62, 21)
        Me.ComboBox3.TabIndex = 7
        '
        'TextBox9
        '
        Me.TextBox9.Location = New System.Drawing.Point(396, 75)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New System.Drawing.Size(60, 20)
        Me.TextBox9.TabIndex = 76
        Me.TextBox9.Text = "4.5"
        '
        'GroupBox29
        '
        Me.GroupBox29.Controls.Add(Me.RadioButton28)
        Me.GroupBox29.Controls.Add(Me.RadioButton11)
        Me.GroupBox29.Controls.Add(Me.RadioButton12)
        Me.GroupBox29.Controls.Add(Me.VScrollBar3)
        Me.GroupBox29.Controls.Add(Me.RadioButton15)
        Me.GroupBox29.Location = New System.Drawing.Point(253, 19)
        Me.GroupBox29.Name = "GroupBox29"
        Me.GroupBox29.Size = New System.Drawing.Size(89, 164)
        Me.GroupBox29.TabIndex = 75
        Me.GroupBox29.TabStop = False
        Me.GroupBox29.Text = "Speed"
        '
        'RadioButton28
        '
        Me.RadioButton28.AutoSize = True
        Me.RadioButton28.Location = New System.Drawing.Point(6, 21)
        Me.RadioButton28.Name = "RadioButton28"
        Me.RadioButton28.Size = New System.Drawing.Size(54, 17)
        Me.RadioButton28.TabIndex = 10
        Me.RadioButton28.Text = "Faster"
        Me.RadioButton28.UseVisualStyleBackColor = True
        '
        'RadioButton11
        '
        Me.RadioButton11.AutoSize = True
        Me.RadioButton11.Location = New System.Drawing.Point(6, 105)
        Me.RadioButton11.Name = "RadioButton11"
        Me.RadioButton11.Size = New System.Drawing.Size(46, 17)
        Me.RadioButton11.TabIndex = 9
        Me.RadioButton11.Text = "Med"
        Me.RadioButton11.UseVisualStyleBackColor = True
        '
        'RadioButton12
        '
        Me.RadioButton12.AutoSize = True
        Me.RadioButton12.Location = New System.Drawing.Point(6, 62)
        Me.RadioButton12.Name = "RadioButton12"
        Me.RadioButton12.Size = New System.Drawing.Size(45, 17)
        Me.RadioButton12.TabIndex = 7
        Me.RadioButton12.Text = "Fast"
        Me.RadioButton12.UseVisualStyleBackColor = True
        '
        'VScrollBar3
        '
        Me.VScrollBar3.LargeChange = 1
        Me.VScrollBar3.Location = New System.Drawing.Point(65, 13)
        Me.VScrollBar3.Maximum = 240
        Me.VScrollBar3.Name = "VScrollBar3"
        Me.VScrollBar3.Size = New System.Drawing.Size(14, 145)
        Me.VScrollBar3.TabIndex = 1
        Me.VScrollBar3.Value = 200
        '
        'RadioButton15
        '
        Me.RadioButton15.AutoSize = True
        Me.RadioButton15.Location = New System.Drawing.Point(6, 143)
        Me.RadioButton15.Name = "RadioButton15"
        Me.RadioButton15.Size = New System.Drawing.Size(48, 17)
        Me.RadioButton15.TabIndex = 8
        Me.RadioButton15.Text = "Slow"
        Me.RadioButton15.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(363, 28)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(30, 13)
        Me.Label12.TabIndex = 73
        Me.Label12.Text = "BPM"
        '
        'TextBox10
        '
        Me.TextBox10.Location = New System.Drawing.Point(396, 25)
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.ReadOnly = True
        Me.TextBox10.Size = New System.Drawing.Size(60, 20)
        Me.TextBox10.TabIndex = 72
        '
        'GroupBox30
        '
        Me.GroupBox30.Controls.Add(Me.ComboBox14)
        Me.GroupBox30.Location = New System.Drawing.Point(10, 126)
        Me.GroupBox30.Name = "GroupBox30"
        Me.GroupBox30.Size = New System.Drawing.Size(189, 46)
        Me.GroupBox30.TabIndex = 70
        Me.GroupBox30.TabStop = False
        Me.GroupBox30.Text = "Select Raag or Compositon"
        '
        'ComboBox14
        '
        Me.ComboBox14.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox14.FormattingEnabled = True
        Me.ComboBox14.Location = New System.Drawing.Point(9, 19)
        Me.ComboBox14.Name = "ComboBox14"
        Me.ComboBox14.Size = New System.Drawing.Size(174, 21)
        Me.ComboBox14.TabIndex = 13
        '
        'GroupBox33
        '
        Me.GroupBox33.Controls.Add(Me.ComboBox12)
        Me.GroupBox33.Location = New System.Drawing.Point(10, 32)
        Me.GroupBox33.Name = "GroupBox33"
        Me.GroupBox33.Size = New System.Drawing.Size(189, 43)
        Me.GroupBox33.TabIndex = 68
        Me.GroupBox33.TabStop = False
        Me.GroupBox33.Text = "Vocal or Instrumnet"
        '
        'ComboBox12
        '
        Me.ComboBox12.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox12.FormattingEnabled = True
        Me.ComboBox12.Location = New System.Drawing.Point(9, 18)
        Me.ComboBox12.Name = "ComboBox12"
        Me.ComboBox12.Size = New System.Drawing.Size(174, 21)
        Me.ComboBox12.TabIndex = 11
        '
        'GroupBox34
        '
        Me.GroupBox34.Controls.Add(Me.ComboBox13)
        Me.GroupBox34.Location = New System.Drawing.Point(10, 79)
        Me.GroupBox34.Name = "GroupBox34"
        Me.GroupBox34.Size = New System.Drawing.Size(189, 43)
        Me.GroupBox34.TabIndex = 69
        Me.GroupBox34.TabStop = False
        Me.GroupBox34.Text = "Select Taal"
        '
        'ComboBox13
        '
        Me.ComboBox13.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox13.FormattingEnabled = True
        Me.ComboBox13.Location = New System.Drawing.Point(9, 15)
        Me.ComboBox13.Name = "ComboBox13"
        Me.ComboBox13.Size = New System.Drawing.Size(174, 21)
        Me.ComboBox13.TabIndex = 12
        '
        'EnablePreset1
        '
        Me.EnablePreset1.AutoSize = True
        Me.EnablePreset1.Location = New System.Drawing.Point(256, 13)
        Me.EnablePreset1.Name = "EnablePreset1"
        Me.EnablePreset1.Size = New System.Drawing.Size(101, 17)
        Me.EnablePreset1.TabIndex = 80
        Me.EnablePreset1.Text = "Enable Preset 1"
        Me.EnablePreset1.UseVisualStyleBackColor = True
        '
        'EnablePreset2
        '
        Me.EnablePreset2.AutoSize = True
        Me.EnablePreset2.Location = New System.Drawing.Point(402, 13)
        Me.EnablePreset2.Name = "EnablePreset2"
        Me.EnablePreset2.Size = New System.Drawing.Size(101, 17)
        Me.EnablePreset2.TabIndex = 81
        Me.EnablePreset2.Text = "Enable Preset 2"
        Me.EnablePreset2.UseVisualStyleBackColor = True
        '
        'EnablePreset3
        '
        Me.EnablePreset3.AutoSize = True
        Me.EnablePreset3.Location = New System.Drawing.Point(548, 13)
        Me.EnablePreset3.Name = "EnablePreset3"
        Me.EnablePreset3.Size = New System.Drawing.Size(101, 17)
        Me.EnablePreset3.TabIndex = 82
        Me.EnablePreset3.Text = "Enable Preset 3"
        Me.EnablePreset3.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.Enabled = False
        Me.Button11.Location = New System.Drawing.Point(275, 614)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(63, 23)
        Me.Button11.TabIndex = 84
        Me.Button11.Text = "Pause"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.Enabled = False
        Me.Button10.Location = New System.Drawing.Point(341, 614)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(64, 23)
        Me.Button10.TabIndex = 85
        Me.Button10.Text = "Resume"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'TextBox13
        '
        Me.TextBox13.Location = New System.Drawing.Point(130, 618)
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.Size = New System.Drawing.Size(56, 20)
        Me.TextBox13.TabIndex = 80
        Me.TextBox13.Text = "0"
        '
        'Button9
        '
        Me.Button9.Enabled = False
        Me.Button9.Location = New System.Drawing.Point(407, 614)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(63, 23)
        Me.Button9.TabIndex = 86
        Me.Button9.Text = "Stop"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(210, 614)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(63, 23)
        Me.Button2.TabIndex = 87
        Me.Button2.Text = "Play"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Me.Button12.Enabled = False
        Me.Button12.Location = New System.Drawing.Point(530, 614)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(58, 23)
        Me.Button12.TabIndex = 88
        Me.Button12.Text = "Save As"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Button13
        '
        Me.Button13.Enabled = False
        Me.Button13.Location = New System.Drawing.Point(589, 614)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(66, 23)
        Me.Button13.TabIndex = 89
        Me.Button13.Text = "Load"
        Me.Button13.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(20, 623)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(106, 13)
        Me.Label15.TabIndex = 81
        Me.Label15.Text = "Start Time in Minutes"
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.Button14)
        Me.GroupBox11.Controls.Add(Me.GroupBox19)
        Me.GroupBox11.Controls.Add(Me.GroupBox18)
        Me.GroupBox11.Controls.Add(Me.PresetTanpuraSelect)
        Me.GroupBox11.Controls.Add(Me.Label15)
        Me.GroupBox11.Controls.Add(Me.Button13)
        Me.GroupBox11.Controls.Add(Me.Button12)
        Me.GroupBox11.Controls.Add(Me.Button2)
        Me.GroupBox11.Controls.Add(Me.Button9)
        Me.GroupBox11.Controls.Add(Me.TextBox13)
        Me.GroupBox11.Controls.Add(Me.Button10)
        Me.GroupBox11.Controls.Add(Me.Button11)
        Me.GroupBox11.Controls.Add(Me.EnablePreset3)
        Me.GroupBox11.Controls.Add(Me.EnablePreset2)
        Me.GroupBox11.Controls.Add(Me.EnablePreset1)
        Me.GroupBox11.Controls.Add(Me.GroupBox26)
        Me.GroupBox11.Location = New System.Drawing.Point(10, 2)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(663, 652)
        Me.GroupBox11.TabIndex = 77
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Preset Sequences"
        Me.GroupBox11.Visible = False
        '
        'Button14
        '
        Me.Button14.Enabled = False
        Me.Button14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button14.Location = New System.Drawing.Point(472, 614)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(59, 23)
        Me.Button14.TabIndex = 90
        Me.Button14.Text = "Save"
        Me.Button14.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Enabled = False
        Me.Button6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.Location = New System.Drawing.Point(5, 263)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(139, 24)
        Me.Button6.TabIndex = 81
        Me.Button6.Text = "Play"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Tempo)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.GroupBox15)
        Me.GroupBox1.Controls.Add(Me.CheckBox4)
        Me.GroupBox1.Controls.Add(Me.GroupBox14)
        Me.GroupBox1.Controls.Add(Me.Label25)
        Me.GroupBox1.Controls.Add(Me.CheckBox2)
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.GroupBox6)
        Me.GroupBox1.Location = New System.Drawing.Point(5, 323)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(262, 258)
        Me.GroupBox1.TabIndex = 82
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Controls"
        '
        'Tempo
        '
        Me.Tempo.AutoSize = True
        Me.Tempo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tempo.Location = New System.Drawing.Point(166, 21)
        Me.Tempo.Name = "Tempo"
        Me.Tempo.Size = New System.Drawing.Size(0, 16)
        Me.Tempo.TabIndex = 109
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Gold
        Me.Label13.Location = New System.Drawing.Point(123, 43)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(113, 13)
        Me.Label13.TabIndex = 76
        Me.Label13.Text = "Artist Info ON/OFF"
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox4.Location = New System.Drawing.Point(105, 42)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox4.TabIndex = 108
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.ComboBox4)
        Me.GroupBox5.Controls.Add(Me.TanpuraBLow)
        Me.GroupBox5.Controls.Add(Me.TanpuraASLow)
        Me.GroupBox5.Controls.Add(Me.TanpuraALow)
        Me.GroupBox5.Controls.Add(Me.TanpuraCSHigh)
        Me.GroupBox5.Controls.Add(Me.TanpuraCHigh)
        Me.GroupBox5.Controls.Add(Me.LockOn)
        Me.GroupBox5.Controls.Add(Me.TanpuraOn)
        Me.GroupBox5.Controls.Add(Me.Label21)
        Me.GroupBox5.Controls.Add(Me.Label20)
        Me.GroupBox5.Controls.Add(Me.TanpuraVolScroll)
        Me.GroupBox5.Controls.Add(Me.TanpuraAS)
        Me.GroupBox5.Controls.Add(Me.TanpuraA)
        Me.GroupBox5.Controls.Add(Me.TanpuraFS)
        Me.GroupBox5.Controls.Add(Me.TanpuraGS)
        Me.GroupBox5.Controls.Add(Me.TanpuraF)
        Me.GroupBox5.Controls.Add(Me.TanpuraE)
        Me.GroupBox5.Controls.Add(Me.TanpuraDS)
        Me.GroupBox5.Controls.Add(Me.TanpuraG)
        Me.GroupBox5.Controls.Add(Me.TanpuraD)
        Me.GroupBox5.Controls.Add(Me.TanpuraCS)
        Me.GroupBox5.Controls.Add(Me.TanpuraB)
        Me.GroupBox5.Controls.Add(Me.TanpuraC)
        Me.GroupBox5.Controls.Add(Me.TanpuraPitchScroll)
        Me.GroupBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.Location = New System.Drawing.Point(414, 267)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(130, 450)
        Me.GroupBox5.TabIndex = 25
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Tanpura"
        '
        'ComboBox4
        '
        Me.ComboBox4.Enabled = False
        Me.ComboBox4.FormattingEnabled = True
        Me.ComboBox4.Items.AddRange(New Object() {"MaHigh", "GaHigh", "GaKomalH", "ReHigh", "ReKomalH", "Sa", "Ni", "NiKomal", "Dha", "DhaKomal", "Pa", "MaTeevra", "Ma", "Ga", "GaKomal", "Re", "ReKomal", "Kharaj"})
        Me.ComboBox4.Location = New System.Drawing.Point(5, 39)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(105, 21)
        Me.ComboBox4.TabIndex = 107
        '
        'TanpuraBLow
        '
        Me.TanpuraBLow.AutoSize = True
        Me.TanpuraBLow.Enabled = False
        Me.TanpuraBLow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TanpuraBLow.Location = New System.Drawing.Point(5, 380)
        Me.TanpuraBLow.Name = "TanpuraBLow"
        Me.TanpuraBLow.Size = New System.Drawing.Size(33, 17)
        Me.TanpuraBLow.TabIndex = 88
        Me.TanpuraBLow.Text = "B"
        Me.TanpuraBLow.UseVisualStyleBackColor = True
        '
        'TanpuraASLow
        '
        Me.TanpuraASLow.AutoSize = True
        Me.TanpuraASLow.Enabled = False
        Me.TanpuraASLow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TanpuraASLow.Location = New System.Drawing.Point(5, 403)
        Me.TanpuraASLow.Name = "TanpuraASLow"
        Me.TanpuraASLow.Size = New System.Drawing.Size(41, 17)
        Me.TanpuraASLow.TabIndex = 87
        Me.TanpuraASLow.Text = "A#"
        Me.TanpuraASLow.UseVisualStyleBackColor = True
        '
        'TanpuraALow
        '
        Me.TanpuraALow.AutoSize = True
        Me.TanpuraALow.Enabled = False
        Me.TanpuraALow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TanpuraALow.Location = New System.Drawing.Point(5, 426)
        Me.TanpuraALow.Name = "TanpuraALow"
        Me.TanpuraALow.Size = New System.Drawing.Size(33, 17)
        Me.TanpuraALow.TabIndex = 86
        Me.TanpuraALow.Text = "A"
        Me.TanpuraALow.UseVisualStyleBackColor = True
        '
        'TanpuraCSHigh
        '
        Me.TanpuraCSHigh.AutoSize = True
        Me.TanpuraCSHigh.Enabled = False
        Me.TanpuraCSHigh.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TanpuraCSHigh.Location = New System.Drawing.Point(5, 61)
        Me.TanpuraCSHigh.Name = "TanpuraCSHigh"
        Me.TanpuraCSHigh.Size = New System.Drawing.Size(41, 17)
        Me.TanpuraCSHigh.TabIndex = 83
        Me.TanpuraCSHigh.Text = "C#"
        Me.TanpuraCSHigh.UseVisualStyleBackColor = True
        '
        'TanpuraCHigh
        '
        Me.TanpuraCHigh.AutoSize = True
        Me.TanpuraCHigh.Enabled = False
        Me.TanpuraCHigh.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TanpuraCHigh.Location = New System.Drawing.Point(5, 84)
        Me.TanpuraCHigh.Name = "TanpuraCHigh"
        Me.TanpuraCHigh.Size = New System.Drawing.Size(33, 17)
        Me.TanpuraCHigh.TabIndex = 82
        Me.TanpuraCHigh.Text = "C"
        Me.TanpuraCHigh.UseVisualStyleBackColor = True
        '
        'LockOn
        '
        Me.LockOn.AutoSize = True
        Me.LockOn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LockOn.Location = New System.Drawing.Point(63, 19)
        Me.LockOn.Name = "LockOn"
        Me.LockOn.Size = New System.Drawing.Size(54, 17)
        Me.LockOn.TabIndex = 80
        Me.LockOn.Text = "Lock"
        Me.LockOn.UseVisualStyleBackColor = True
        '
        'TanpuraOn
        '
        Me.TanpuraOn.AutoSize = True
        Me.TanpuraOn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TanpuraOn.Location = New System.Drawing.Point(6, 19)
        Me.TanpuraOn.Name = "TanpuraOn"
        Me.TanpuraOn.Size = New System.Drawing.Size(44, 17)
        Me.TanpuraOn.TabIndex = 78
        Me.TanpuraOn.Text = "ON"
        Me.TanpuraOn.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(73, 66)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(44, 13)
        Me.Label21.TabIndex = 79
        Me.Label21.Text = "PITCH"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(79, 249)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(31, 13)
        Me.Label20.TabIndex = 78
        Me.Label20.Text = "VOL"
        '
        'TanpuraVolScroll
        '
        Me.TanpuraVolScroll.Enabled = False
        Me.TanpuraVolScroll.LargeChange = 1
        Me.TanpuraVolScroll.Location = New System.Drawing.Point(76, 270)
        Me.TanpuraVolScroll.Name = "TanpuraVolScroll"
        Me.TanpuraVolScroll.Size = New System.Drawing.Size(37, 173)
        Me.TanpuraVolScroll.TabIndex = 14
        '
        'TanpuraAS
        '
        Me.TanpuraAS.AutoSize = True
        Me.TanpuraAS.Enabled = False
        Me.TanpuraAS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TanpuraAS.Location = New System.Drawing.Point(5, 127)
        Me.TanpuraAS.Name = "TanpuraAS"
        Me.TanpuraAS.Size = New System.Drawing.Size(41, 17)
        Me.TanpuraAS.TabIndex = 13
        Me.TanpuraAS.Text = "A#"
        Me.TanpuraAS.UseVisualStyleBackColor = True
        '
        'TanpuraA
        '
        Me.TanpuraA.AutoSize = True
        Me.TanpuraA.Enabled = False
        Me.TanpuraA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TanpuraA.Location = New System.Drawing.Point(5, 150)
        Me.TanpuraA.Name = "TanpuraA"
        Me.TanpuraA.Size = New System.Drawing.Size(33, 17)
        Me.TanpuraA.TabIndex = 12
        Me.TanpuraA.Text = "A"
        Me.TanpuraA.UseVisualStyleBackColor = True
        '
        'TanpuraFS
        '
        Me.TanpuraFS.AutoSize = True
        Me.TanpuraFS.Enabled = False
        Me.TanpuraFS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TanpuraFS.Location = New System.Drawing.Point(5, 219)
        Me.TanpuraFS.Name = "TanpuraFS"
        Me.TanpuraFS.Size = New System.Drawing.Size(40, 17)
        Me.TanpuraFS.TabIndex = 11
        Me.TanpuraFS.Text = "F#"
        Me.TanpuraFS.UseVisualStyleBackColor = True
        '
        'TanpuraGS
        '
        Me.TanpuraGS.AutoSize = True
        Me.TanpuraGS.Enabled = False
        Me.TanpuraGS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TanpuraGS.Location = New System.Drawing.Point(5, 173)
        Me.TanpuraGS.Name = "TanpuraGS"
        Me.TanpuraGS.Size = New System.Drawing.Size(42, 17)
        Me.TanpuraGS.TabIndex = 10
        Me.TanpuraGS.Text = "G#"
        Me.TanpuraGS.UseVisualStyleBackColor = True
        '
        'TanpuraF
        '
        Me.TanpuraF.AutoSize = True
        Me.TanpuraF.Enabled = False
        Me.TanpuraF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TanpuraF.Location = New System.Drawing.Point(5, 242)
        Me.TanpuraF.Name = "TanpuraF"
        Me.TanpuraF.Size = New System.Drawing.Size(32, 17)
        Me.TanpuraF.TabIndex = 9
        Me.TanpuraF.Text = "F"
        Me.TanpuraF.UseVisualStyleBackColor = True
        '
        'TanpuraE
        '
        Me.TanpuraE.AutoSize = True
        Me.TanpuraE.Enabled = False
        Me.TanpuraE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TanpuraE.Location = New System.Drawing.Point(5, 265)
        Me.TanpuraE.Name = "TanpuraE"
        Me.TanpuraE.Size = New System.Drawing.Size(33, 17)
        Me.TanpuraE.TabIndex = 8
        Me.TanpuraE.Text = "E"
        Me.TanpuraE.UseVisualStyleBackColor = True
        '
        'TanpuraDS
        '
        Me.TanpuraDS.AutoSize = True
        Me.TanpuraDS.Enabled = False
        Me.TanpuraDS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TanpuraDS.Location = New System.Drawing.Point(5, 288)
        Me.TanpuraDS.Name = "TanpuraDS"
        Me.TanpuraDS.Size = New System.Drawing.Size(42, 17)
        Me.TanpuraDS.TabIndex = 7
        Me.TanpuraDS.Text = "D#"
        Me.TanpuraDS.UseVisualStyleBackColor = True
        '
        'TanpuraG
        '
        Me.TanpuraG.AutoSize = True
        Me.TanpuraG.Enabled = False
        Me.TanpuraG.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TanpuraG.Location = New System.Drawing.Point(5, 196)
        Me.TanpuraG.Name = "TanpuraG"
        Me.TanpuraG.Size = New System.Drawing.Size(34, 17)
        Me.TanpuraG.TabIndex = 6
        Me.TanpuraG.Text = "G"
        Me.TanpuraG.UseVisualStyleBackColor = True
        '
        'TanpuraD
        '
        Me.TanpuraD.AutoSize = True
        Me.TanpuraD.Enabled = False
        Me.TanpuraD.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TanpuraD.Location = New System.Drawing.Point(5, 311)
        Me.TanpuraD.Name = "TanpuraD"
        Me.TanpuraD.Size = New System.Drawing.Size(34, 17)
        Me.TanpuraD.TabIndex = 5
        Me.TanpuraD.Text = "D"
        Me.TanpuraD.UseVisualStyleBackColor = True
        '
        'TanpuraCS
        '
        Me.TanpuraCS.AutoSize = True
        Me.TanpuraCS.Enabled = False
        Me.TanpuraCS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TanpuraCS.Location = New System.Drawing.Point(5, 334)
        Me.TanpuraCS.Name = "TanpuraCS"
        Me.TanpuraCS.Size = New System.Drawing.Size(41, 17)
        Me.TanpuraCS.TabIndex = 4
        Me.TanpuraCS.Text = "C#"
        Me.TanpuraCS.UseVisualStyleBackColor = True
        '
        'TanpuraB
        '
        Me.TanpuraB.AutoSize = True
        Me.TanpuraB.Enabled = False
        Me.TanpuraB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TanpuraB.Location = New System.Drawing.Point(5, 106)
        Me.TanpuraB.Name = "TanpuraB"
        Me.TanpuraB.Size = New System.Drawing.Size(33, 17)
        Me.TanpuraB.TabIndex = 3
        Me.TanpuraB.Text = "B"
        Me.TanpuraB.UseVisualStyleBackColor = True
        '
        'TanpuraC
        '
        Me.TanpuraC.AutoSize = True
        Me.TanpuraC.Enabled = False
        Me.TanpuraC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TanpuraC.Location = New System.Drawing.Point(5, 357)
        Me.TanpuraC.Name = "TanpuraC"
        Me.TanpuraC.Size = New System.Drawing.Size(33, 17)
        Me.TanpuraC.TabIndex = 2
        Me.TanpuraC.Text = "C"
        Me.TanpuraC.UseVisualStyleBackColor = True
        '
        'TanpuraPitchScroll
        '
        Me.TanpuraPitchScroll.Enabled = False
        Me.TanpuraPitchScroll.LargeChange = 1
        Me.TanpuraPitchScroll.Location = New System.Drawing.Point(76, 84)
        Me.TanpuraPitchScroll.Maximum = 200
        Me.TanpuraPitchScroll.Name = "TanpuraPitchScroll"
        Me.TanpuraPitchScroll.Size = New System.Drawing.Size(37, 155)
        Me.TanpuraPitchScroll.TabIndex = 0
        Me.TanpuraPitchScroll.Value = 100
        '
        'Button7
        '
        Me.Button7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.Location = New System.Drawing.Point(273, 263)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(135, 25)
        Me.Button7.TabIndex = 83
        Me.Button7.Text = "Open Documents"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'OpenFileDialog2
        '
        Me.OpenFileDialog2.Filter = "All Supported Files|*.mp3;*.mp2;*.mp1;*.ogg;*.oga;*.flac;*.wav;*.ac3;*.aac|Mp3 Fi" & _
            "les|*.mp3|Mp2 Files|*.mp2|Mp1 Files|*.mp1|Ogg Files|*.ogg|FLAC files|*.flac|Wav f" & _
            "iles|*.wav|AC-3|*.ac3|AAC|*.aac"
        Me.OpenFileDialog2.Title = "Open song"
        '
        'Button8
        '
        Me.Button8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button8.Location = New System.Drawing.Point(4, 293)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(140, 24)
        Me.Button8.TabIndex = 85
        Me.Button8.Text = "Stop"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button15
        '
        Me.Button15.Enabled = False
        Me.Button15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button15.Location = New System.Drawing.Point(161, 263)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(100, 25)
        Me.Button15.TabIndex = 86
        Me.Button15.Text = "Compositions"
        Me.Button15.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.FWD)
        Me.GroupBox2.Controls.Add(Me.Back)
        Me.GroupBox2.Controls.Add(Me.Button1)
        Me.GroupBox2.Controls.Add(Me.Buttonplay)
        Me.GroupBox2.Controls.Add(Me.Button3)
        Me.GroupBox2.Controls.Add(Me.Button5)
        Me.GroupBox2.Controls.Add(Me.Button4)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(5, 581)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(262, 81)
        Me.GroupBox2.TabIndex = 76
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Music Player"
        '
        'FWD
        '
        Me.FWD.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FWD.Location = New System.Drawing.Point(143, 20)
        Me.FWD.Name = "FWD"
        Me.FWD.Size = New System.Drawing.Size(37, 23)
        Me.FWD.TabIndex = 69
        Me.FWD.Text = ">>"
        Me.FWD.UseVisualStyleBackColor = True
        '
        'Back
        '
        Me.Back.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Back.Location = New System.Drawing.Point(95, 20)
        Me.Back.Name = "Back"
        Me.Back.Size = New System.Drawing.Size(42, 23)
        Me.Back.TabIndex = 68
        Me.Back.Text = "<<"
        Me.Back.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.Artistbio)
        Me.TabControl1.Controls.Add(Me.Presets)
        Me.TabControl1.Controls.Add(Me.PDFs)
        Me.TabControl1.Location = New System.Drawing.Point(545, 32)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(2)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(699, 685)
        Me.TabControl1.TabIndex = 88
        '
        'Artistbio
        '
        Me.Artistbio.Controls.Add(Me.PictureBox1)
        Me.Artistbio.Location = New System.Drawing.Point(4, 22)
        Me.Artistbio.Margin = New System.Windows.Forms.Padding(2)
        Me.Artistbio.Name = "Artistbio"
        Me.Artistbio.Padding = New System.Windows.Forms.Padding(2)
        Me.Artistbio.Size = New System.Drawing.Size(691, 659)
        Me.Artistbio.TabIndex = 1
        Me.Artistbio.Text = "Artist Info"
        Me.Artistbio.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(5, 8)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(682, 650)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 88
        Me.PictureBox1.TabStop = False
        '
        'Presets
        '
        Me.Presets.Controls.Add(Me.GroupBox11)
        Me.Presets.Location = New System.Drawing.Point(4, 22)
        Me.Presets.Margin = New System.Windows.Forms.Padding(2)
        Me.Presets.Name = "Presets"
        Me.Presets.Padding = New System.Windows.Forms.Padding(2)
        Me.Presets.Size = New System.Drawing.Size(691, 659)
        Me.Presets.TabIndex = 0
        Me.Presets.Text = "Presets"
        Me.Presets.UseVisualStyleBackColor = True
        '
        'PDFs
        '
        Me.PDFs.Controls.Add(Me.Label26)
        Me.PDFs.Controls.Add(Me.pdfBrowser)
        Me.PDFs.Location = New System.Drawing.Point(4, 22)
        Me.PDFs.Margin = New System.Windows.Forms.Padding(2)
        Me.PDFs.Name = "PDFs"
        Me.PDFs.Padding = New System.Windows.Forms.Padding(2)
        Me.PDFs.Size = New System.Drawing.Size(691, 659)
        Me.PDFs.TabIndex = 2
        Me.PDFs.Text = "Docs"
        Me.PDFs.UseVisualStyleBackColor = True
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.White
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.SystemColors.Control
        Me.Label26.Location = New System.Drawing.Point(24, 34)
        Me.Label26.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(503, 25)
        Me.Label26.TabIndex = 85
        Me.Label26.Text = "Press Open Documents Button to open a document"
        '
        'pdfBrowser
        '
        Me.pdfBrowser.Location = New System.Drawing.Point(2, 2)
        Me.pdfBrowser.MinimumSize = New System.Drawing.Size(20, 20)
        Me.pdfBrowser.Name = "pdfBrowser"
        Me.pdfBrowser.Size = New System.Drawing.Size(686, 742)
        Me.pdfBrowser.TabIndex = 86
        '
        'OpenFileDialog3
        '
        Me.OpenFileDialog3.FileName = "OpenFileDialog3"
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(4, 668)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(262, 49)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox3.TabIndex = 108
        Me.PictureBox3.TabStop = False
        '
        'Timer3
        '
        Me.Timer3.Enabled = True
        Me.Timer3.Interval = 1
        '
        'SkinCrafter1
        '
        Me.SkinCrafter1.Company = Nothing
        Me.SkinCrafter1.Email = Nothing
        Me.SkinCrafter1.InitializeDecoration = True
        Me.SkinCrafter1.LicenKey = Nothing
        Me.SkinCrafter1.RegName = Nothing
        Me.SkinCrafter1.SkinFile = "C:\Users\vallanex\Dropbox\ProjectFileTabla\GalraRoV46\GalraRoV43\bin\Rele" & _
            "ase\Primus_Pilus.skf"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1245, 718)
        Me.Controls.Add(Me.leftvu)
        Me.Controls.Add(Me.rightvu)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.GroupBox12)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Button15)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.GroupBox10)
        Me.Controls.Add(Me.GroupBox8)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ProgressBar1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "GalraRo Trial"
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox18.PerformLayout()
        Me.GroupBox39.ResumeLayout(False)
        Me.GroupBox39.PerformLayout()
        Me.GroupBox32.ResumeLayout(False)
        Me.GroupBox31.ResumeLayout(False)
        Me.GroupBox31.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox19.PerformLayout()
        Me.GroupBox20.ResumeLayout(False)
        Me.GroupBox20.PerformLayout()
        Me.GroupBox21.ResumeLayout(False)
        Me.GroupBox22.ResumeLayout(False)
        Me.GroupBox22.PerformLayout()
        Me.GroupBox23.ResumeLayout(False)
        Me.GroupBox24.ResumeLayout(False)
        Me.GroupBox25.ResumeLayout(False)
        Me.GroupBox26.ResumeLayout(False)
        Me.GroupBox26.PerformLayout()
        Me.GroupBox27.ResumeLayout(False)
        Me.GroupBox27.PerformLayout()
        Me.GroupBox28.ResumeLayout(False)
        Me.GroupBox29.ResumeLayout(False)
        Me.GroupBox29.PerformLayout()
        Me.GroupBox30.ResumeLayout(False)
        Me.GroupBox33.ResumeLayout(False)
        Me.GroupBox34.ResumeLayout(False)
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.Artistbio.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Presets.ResumeLayout(False)
        Me.PDFs.ResumeLayout(False)
        Me.PDFs.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
