' Handles the main form's menu and a few controls. The About handler builds its message from the
' last line of a product-key file in program_directory. The Exit handler closes both players and
' asks for confirmation. It records the answer in the shared menu_exit_button_pressed field before
' closing the form. A tanpura preset checkbox is forced back off, and a crypto-direction enum and
' a text-setting delegate type are declared.
Imports GalraRo.libZPlay
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Security.Cryptography
Imports Microsoft.Win32
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub AboutToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem1.Click
        ' Stays empty when the file has no lines, so product_key(0) then throws and the empty
        ' Catch suppresses the whole dialog.
        Dim product_key As String = ""
        Try
            If File.Exists(Path.Combine(program_directory, "SSProductKey.txt")) Then
                Dim objDataFile As System.IO.StreamReader = System.IO.File.OpenText(program_directory & "SSProductKey.txt")
                'This reads the entirety of the SSProductKey.txt file
                While objDataFile.Peek <> -1
                    ' Each read overwrites the previous one, so only the file's last line is kept
                    ' as the key.
                    product_key = objDataFile.ReadLine
                End While
                ' The version is the key's first character followed by ".0". For example, key
                ' "3XYZ" shows "Version: 3.0".
                MessageBox.Show("                 GalraRo Trial is a Product of " & vbCrLf & vbCrLf & "                          DrariRa, LLC" & vbCrLf _
                                & vbCrLf & "                                 Version: " _
                                & product_key(0) & ".0" _
                                & vbCrLf & vbCrLf & "  Product Code:  " & product_key & vbCrLf & vbCrLf & "Features disabled in GalraRo Trial version: " _
                                & vbCrLf & vbCrLf & "Variation modes are disabled" & vbCrLf & "Composition mode is disabled" _
                                & vbCrLf & "Preset modes are disabled" & vbCrLf & "Music Player is disabled" _
                                & vbCrLf & "Music provided is only a sample" & vbCrLf & vbCrLf & "         To purchase a full version of GalraRo" _
                                & vbCrLf & vbCrLf & "             Please visit www.music-product.example")
                objDataFile.Close()
            Else
                ' Without the key file, only the short attribution is shown.
                MessageBox.Show("GalraRo Trial is a Product of" & vbCrLf & vbCrLf & "                           DrariRa, LLC")
            End If
        Catch err As Exception
        End Try
    End Sub

    Private Sub ExitToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem1.Click
        ' Both players are closed before the prompt, so they are already closed whether the user
        ' answers Yes or No.
        player.Close()
        playerTanpura.Close()
        'Disable these variables to prevent entire application from crashing.
        Dim result As DialogResult
        result = MessageBox.Show("We hope you are enjoying the GalraRo Trial!" & vbCrLf _
                                 & vbCrLf & "Visit www.music-product.example to purchase a full version of GalraRo" & vbCrLf _
                                 & vbCrLf & "Are you sure you want to exit?", _
                          "Message", _
                          MessageBoxButtons.YesNo, _
                          MessageBoxIcon.Warning, _
                          MessageBoxDefaultButton.Button1)

        If result = Windows.Forms.DialogResult.Yes Then
            ' Set before Me.Close, so the flag already holds 1 while the form is closing; No
            ' resets it to 0.
            menu_exit_button_pressed = 1
            Me.Close()
        Else
            menu_exit_button_pressed = 0
        End If
    End Sub
    Private Sub SathSangeetWebsiteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SathSangeetWebsiteToolStripMenuItem.Click
        ' The URL is passed as an argument to explorer.exe.
        Process.Start("explorer.exe", "http://www.music-product.example")
    End Sub

    'For preset playing tanpura
    Private Sub PresetTanpuraSelect_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PresetTanpuraSelect.CheckedChanged
        ' Any change unchecks the box. Setting False when it is already False raises no further
        ' event, so this does not recurse endlessly.
        PresetTanpuraSelect.Checked = False
    End Sub


    Private Enum CryptoAction As Integer
        'Define the CryptoAction type
        ActionEncrypt = 1
        ''' <summary>
        ''' Explicit values 1 and 2 leave 0 unused.
        ''' </summary>
        ActionDecrypt = 2
    End Enum

    'This delegate enables asynchronous calls for setting
    'the text property on a TextBox control.
    Public Delegate Sub SetTextCallback(ByVal text As String)

End Class
