' Handles selection changes in three preset combo boxes (ComboBox6, ComboBox9, ComboBox12), and
' all three follow the same steps against the shared form-level array teststring_preset. Each
' handler clears the dependent lists, resets a group of radio buttons, and copies the rows whose
' element 1 equals the selected text into teststring2_preset. It then compacts those rows into
' teststring3_preset and fills the next combo box with the distinct non-empty element 2 values.
' teststring3_preset keeps the filtered rows after the handler ends, so the combo box that changed
' last decides its contents.
Imports Microsoft.Win32
Imports System.Security.Permissions
Imports System.IO.File

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills ComboBox7 from the preset rows that match ComboBox6. ComboBox8 and the taal and raag
    ''' boxes are emptied because they depend on the earlier choice.
    ''' </summary>
    Private Sub ComboBox6_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox6.SelectedIndexChanged

        Dim teststring(-1) As String
        Dim teststring2(-1) As String
        Dim teststring3(-1) As String
        Dim k As Integer

        TaalSelectBox.Items.Clear()
        RaagSelectBox.Items.Clear()
        ComboBox7.Items.Clear()
        ComboBox8.Items.Clear()

        RadioButton14.Checked = True

        ' Sized to the whole source because at most every row can match, so the index k can never
        ' overrun it.
        ReDim teststring2_preset(teststring_preset.GetUpperBound(0))
        RadioButton1.Enabled = False
        RadioButton2.Enabled = False
        RadioButton3.Enabled = False
        RadioButton26.Enabled = False
        RadioButton1.Checked = False
        RadioButton2.Checked = False
        RadioButton3.Checked = False
        RadioButton26.Checked = False


        ' k counts the matches. For example, if rows 0, 3 and 4 match, they land in slots 0 to 2
        ' and k ends at 3.
        For i As Integer = 0 To teststring_preset.GetUpperBound(0)
            If teststring_preset(i)(1) = ComboBox6.Text Then
                teststring2_preset(k) = teststring_preset(i)
                k = k + 1
            End If
        Next

        ' ReDim with k - 1 gives exactly k slots. With no match it gives ReDim(-1), an empty
        ' array, and every later loop then runs zero times.
        ReDim teststring3_preset(k - 1)
        ReDim teststring3_preset_tmp(k - 1)
        For i As Integer = 0 To k - 1
            teststring3_preset(i) = teststring2_preset(i)
        Next
        ' Array assignment copies the reference, so the array from the previous ReDim is dropped
        ' and both fields now name the same array.
        teststring3_preset_tmp = teststring3_preset

        ReDim teststring(teststring3_preset.GetUpperBound(0))
        ReDim teststring2(teststring3_preset.GetUpperBound(0))

        ' Every row in teststring3_preset already matched in the first pass, so this test holds
        ' for each one and teststring gets one element 2 value per row.
        For i As Integer = 0 To teststring3_preset.GetUpperBound(0)
            If teststring3_preset(i)(1) = ComboBox6.Text Then
                teststring(i) = teststring3_preset(i)(2)
            End If
        Next

        ' Second compaction, which drops empty element 2 values. For example, "A", "", "B" becomes
        ' "A", "B" with k = 2.
        k = 0
        For i As Integer = 0 To teststring.GetUpperBound(0)
            If StrComp(teststring(i), "") <> 0 Then
                teststring2(k) = teststring(i)
                k = k + 1
            End If
        Next

        ReDim teststring3(k - 1)
        For i As Integer = 0 To k - 1
            teststring3(i) = teststring2(i)
        Next

        ' Items.Contains removes duplicates and keeps the order of first appearance. For example,
        ' "A", "A", "B" adds only A and B.
        For Each strValue As String In teststring3
            If ComboBox7.Items.Contains(strValue) = False Then
                ComboBox7.Items.Add(strValue)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Same steps as the ComboBox6 handler, but keyed on ComboBox9 and filling ComboBox10. Unlike
    ''' that handler, it leaves teststring3_preset_tmp unchanged.
    ''' </summary>
    Private Sub ListBox6_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox9.SelectedIndexChanged

        Dim teststring(-1) As String
        Dim teststring2(-1) As String
        Dim teststring3(-1) As String
        Dim k As Integer

        ' Sized to the full source for the same reason: no more rows than exist can match.
        ReDim teststring2_preset(teststring_preset.GetUpperBound(0))

        RadioButton6.Enabled = False
        RadioButton7.Enabled = False
        RadioButton8.Enabled = False
        RadioButton27.Enabled = False
        RadioButton6.Checked = False
        RadioButton7.Checked = False
        RadioButton8.Checked = False
        RadioButton27.Checked = False

        TaalSelectBox.Items.Clear()
        RaagSelectBox.Items.Clear()

        ComboBox10.Items.Clear()
        ComboBox11.Items.Clear()

        RadioButton5.Checked = True

        For i As Integer = 0 To teststring_preset.GetUpperBound(0)
            If teststring_preset(i)(1) = ComboBox9.Text Then
                teststring2_preset(k) = teststring_preset(i)
                k = k + 1
            End If
        Next

        ReDim teststring3_preset(k - 1)
        For i As Integer = 0 To k - 1
            teststring3_preset(i) = teststring2_preset(i)
        Next

        ReDim teststring(teststring3_preset.GetUpperBound(0))
        ReDim teststring2(teststring3_preset.GetUpperBound(0))

        For i As Integer = 0 To teststring3_preset.GetUpperBound(0)
            If teststring3_preset(i)(1) = ComboBox9.Text Then
                teststring(i) = teststring3_preset(i)(2)
            End If
        Next

        k = 0
        For i As Integer = 0 To teststring.GetUpperBound(0)
            If StrComp(teststring(i), "") <> 0 Then
                teststring2(k) = teststring(i)
                k = k + 1
            End If
        Next

        ReDim teststring3(k - 1)
        For i As Integer = 0 To k - 1
            teststring3(i) = teststring2(i)
        Next

        For Each strValue As String In teststring3
            If ComboBox10.Items.Contains(strValue) = False Then
                ComboBox10.Items.Add(strValue)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Same steps again for ComboBox12, filling ComboBox13 and resetting ComboBox14, with radio
    ''' buttons 11, 12, 15 and 28 disabled and unchecked.
    ''' </summary>
    Private Sub ListBox10_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox12.SelectedIndexChanged

        Dim teststring(-1) As String
        Dim teststring2(-1) As String
        Dim teststring3(-1) As String
        Dim k As Integer

        TaalSelectBox.Items.Clear()
        RaagSelectBox.Items.Clear()
        ComboBox13.Items.Clear()
        ComboBox14.Items.Clear()

        RadioButton10.Checked = True

        ReDim teststring2_preset(teststring_preset.GetUpperBound(0))
        RadioButton11.Enabled = False
        RadioButton12.Enabled = False
        RadioButton15.Enabled = False
        RadioButton28.Enabled = False
        RadioButton11.Checked = False
        RadioButton12.Checked = False
        RadioButton15.Checked = False
        RadioButton28.Checked = False

        For i As Integer = 0 To teststring_preset.GetUpperBound(0)
            If teststring_preset(i)(1) = ComboBox12.Text Then
                teststring2_preset(k) = teststring_preset(i)
                k = k + 1
            End If
        Next

        ReDim teststring3_preset(k - 1)
        For i As Integer = 0 To k - 1
            teststring3_preset(i) = teststring2_preset(i)
        Next


        ReDim teststring(teststring3_preset.GetUpperBound(0))
        ReDim teststring2(teststring3_preset.GetUpperBound(0))

        For i As Integer = 0 To teststring3_preset.GetUpperBound(0)
            If teststring3_preset(i)(1) = ComboBox12.Text Then
                teststring(i) = teststring3_preset(i)(2)
            End If
        Next

        k = 0
        For i As Integer = 0 To teststring.GetUpperBound(0)
            If StrComp(teststring(i), "") <> 0 Then
                teststring2(k) = teststring(i)
                k = k + 1
            End If
        Next

        ' If every element 2 value was empty, k is 0 and ComboBox13 stays empty after the clear
        ' above.
        ReDim teststring3(k - 1)
        For i As Integer = 0 To k - 1
            teststring3(i) = teststring2(i)
        Next

        For Each strValue As String In teststring3
            If ComboBox13.Items.Contains(strValue) = False Then
                ComboBox13.Items.Add(strValue)
            End If
        Next

    End Sub

End Class
