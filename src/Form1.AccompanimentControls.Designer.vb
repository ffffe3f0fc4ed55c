Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents mastervolume As System.Windows.Forms.VScrollBar
    Friend WithEvents rightplayervolume As System.Windows.Forms.VScrollBar
    Friend WithEvents leftplayervolume As System.Windows.Forms.VScrollBar
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents VScrollBar13 As System.Windows.Forms.VScrollBar
    Friend WithEvents VScrollBar12 As System.Windows.Forms.VScrollBar
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents RaagSelectBox As System.Windows.Forms.ListBox
    Friend WithEvents TaalSelectBox As System.Windows.Forms.ListBox
    Friend WithEvents VocalInstrumentSelectBox As System.Windows.Forms.ListBox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents SaangatOptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents Buttonplay As System.Windows.Forms.Button
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CScaleButton As System.Windows.Forms.RadioButton
    Friend WithEvents DScaleButton As System.Windows.Forms.RadioButton
    Friend WithEvents CSharpScaleButton As System.Windows.Forms.RadioButton
    Friend WithEvents BScaleButton As System.Windows.Forms.RadioButton
    Friend WithEvents GScaleButton As System.Windows.Forms.RadioButton
    Friend WithEvents AccompanyWithVocalOrInstrumentsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AccompanyWithTablaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents SimpleVariationOnButton As System.Windows.Forms.RadioButton
    Friend WithEvents SimpleOnButton As System.Windows.Forms.RadioButton
    Friend WithEvents MedButton9 As System.Windows.Forms.RadioButton
    Friend WithEvents SlowButton8 As System.Windows.Forms.RadioButton
    Friend WithEvents FastButton7 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents DSharpScaleButton As System.Windows.Forms.RadioButton
    Friend WithEvents FScaleButton As System.Windows.Forms.RadioButton
    Friend WithEvents EScaleButton As System.Windows.Forms.RadioButton
    Friend WithEvents ASharpScaleButton As System.Windows.Forms.RadioButton
    Friend WithEvents AScaleButton As System.Windows.Forms.RadioButton
    Friend WithEvents FSharpScaleButton As System.Windows.Forms.RadioButton
    Friend WithEvents GSharpScaleButton As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox18 As System.Windows.Forms.GroupBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TextBox14 As System.Windows.Forms.TextBox
    Friend WithEvents PresetTanpuraSelect As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox39 As System.Windows.Forms.GroupBox

End Class
