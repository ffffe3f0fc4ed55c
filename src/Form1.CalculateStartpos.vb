Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the start position for one selection slot. CalculateStartpos_index chooses which
    ''' controls are read. Slot 1 uses TaalSelectBox, SimpleVariationOnButton and
    ''' SlowButton8/MedButton9/FastButton7/FasterButton6. Slots 2, 3 and 4 use ComboBox7, ComboBox10
    ''' and ComboBox13, with the radio buttons that sit in the same places in each test. Slot 5
    ''' always gets startpos_offset. For a family base B and n = number_of_variations, the results
    ''' are: Slow B × n, Med B/2 × n, Fast B/2 × (randomNum1 + 1), and Faster B/4 × (randomNum1 +
    ''' 1). With a percussion instrument, Fast gives B/4 × n and Faster gives B/8 × n. Example for B
    ''' = 16000 and n = 3: Slow 48000, Med 24000, percussion Fast 12000, percussion Faster 6000.
    ''' </summary>
    Private Function CalculateStartpos(ByVal CalculateStartpos_index As Integer) As Integer
        ' This plain-mode test comes before every table, and the first matching branch wins. A
        ' checked SimpleOnButton, or RadioButton14, RadioButton5 or RadioButton10 for slots 2 to
        ' 4, returns startpos_offset whatever taal and tempo are selected. Slot 5 matches here
        ' unconditionally and never reaches the tables. And and Or do not short-circuit, so every
        ' control in a condition is read even once the outcome is settled.
        If (CalculateStartpos_index = 1 And SimpleOnButton.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton14.Checked = True) Or (CalculateStartpos_index = 3 And RadioButton5.Checked = True) Or (CalculateStartpos_index = 4 And RadioButton10.Checked = True) Or (CalculateStartpos_index = 5) Then
            ' Start at startpos_offset unchanged; neither the tempo nor the variation count shifts
            ' it.
            CalculateStartpos = startpos_offset
        ElseIf (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Tintaal") = 0) And SlowButton8.Checked = True) Or (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Grooves16") = 0) And SlowButton8.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True And Not (InStr(ComboBox7.Text, "Grooves16") = 0) And RadioButton3.Checked = True) Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True And Not (InStr(ComboBox10.Text, "Grooves16") = 0) And RadioButton8.Checked = True) Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True And Not (InStr(ComboBox13.Text, "Grooves16") = 0) And RadioButton15.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True And Not (InStr(ComboBox7.Text, "Tintaal") = 0) And RadioButton3.Checked = True) Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True And Not (InStr(ComboBox10.Text, "Tintaal") = 0) And RadioButton8.Checked = True) Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True And Not (InStr(ComboBox13.Text, "Tintaal") = 0) And RadioButton15.Checked = True) Then
            ' Slow tempo in variation mode for Tintaal or Grooves16 moves 16000 per variation. For
            ' example, n = 3 gives 48000, and n = 0 gives 0. Not (InStr(...) = 0) accepts the name
            ' anywhere in the box text. Each family's base is 1000 times the number in its paired
            ' GroovesN name.
            CalculateStartpos = (16000 * number_of_variations)
            ' Percussion test: InStr returns the 1-based position of each name, so text such as
            ' "Tabla solo" gives 1 and counts. All five InStr calls run, because Or does not
            ' short-circuit.
            If (InStr(VocalInstrumentSelectBox.Text, "Tabla") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Khanjira") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Mridangam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Ghatam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Percussion") <> 0) Then
                ' The percussion branch assigns the same product as the line above, so in Slow a
                ' percussion choice gives the same start as any other instrument. With n = 2, both
                ' paths give 32000.
                CalculateStartpos = (16000 * number_of_variations)
            End If
        ElseIf (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Tintaal") = 0) And MedButton9.Checked = True) Or (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Grooves16") = 0) And MedButton9.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True And Not (InStr(ComboBox7.Text, "Grooves16") = 0) And RadioButton1.Checked = True) Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True And Not (InStr(ComboBox10.Text, "Grooves16") = 0) And RadioButton6.Checked = True) Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True And Not (InStr(ComboBox13.Text, "Grooves16") = 0) And RadioButton11.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True And Not (InStr(ComboBox7.Text, "Tintaal") = 0) And RadioButton1.Checked = True) Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True And Not (InStr(ComboBox10.Text, "Tintaal") = 0) And RadioButton6.Checked = True) Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True And Not (InStr(ComboBox13.Text, "Tintaal") = 0) And RadioButton11.Checked = True) Then
            ' Medium tempo halves the per-variation step to 8000 × n. For example, n = 3 gives
            ' 24000.
            CalculateStartpos = (8000 * number_of_variations)
            ' Same five-name test as in Slow. Text holding none of the names, or empty text, makes
            ' every InStr return 0, so the branch is skipped.
            If (InStr(VocalInstrumentSelectBox.Text, "Tabla") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Khanjira") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Mridangam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Ghatam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Percussion") <> 0) Then
                ' Again the same 8000 × n as the line above, so Med does not depend on the
                ' instrument: n = 4 gives 32000 either way. The Integer return value tops out at
                ' 2147483647, so an n above 268435 gives a product that cannot fit.
                CalculateStartpos = (8000 * number_of_variations)
            End If
        ElseIf (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Tintaal") = 0) And FastButton7.Checked = True) Or (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Grooves16") = 0) And FastButton7.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True And Not (InStr(ComboBox7.Text, "Grooves16") = 0) And RadioButton2.Checked = True) Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True And Not (InStr(ComboBox10.Text, "Grooves16") = 0) And RadioButton7.Checked = True) Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True And Not (InStr(ComboBox13.Text, "Grooves16") = 0) And RadioButton12.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True And Not (InStr(ComboBox7.Text, "Tintaal") = 0) And RadioButton2.Checked = True) Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True And Not (InStr(ComboBox10.Text, "Tintaal") = 0) And RadioButton7.Checked = True) Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True And Not (InStr(ComboBox13.Text, "Tintaal") = 0) And RadioButton12.Checked = True) Then
            ' Fast tempo does not use number_of_variations. It picks one of five fixed positions
            ' from randomNum1: 16000 + 8000 × (randomNum1 − 1), so 1 gives 16000 and 5 gives
            ' 48000. If randomNum1 is outside 1 to 5, nothing is assigned here. The result then
            ' keeps the Integer default 0 unless the percussion test below replaces it.
            If randomNum1 = 1 Then
                ' First of five fixed slots. randomNum1 = 1 starts at one whole 16000 base, the
                ' same value Slow gives for n = 1.
                CalculateStartpos = 16000
            ElseIf randomNum1 = 2 Then
                ' randomNum1 = 2 adds one 8000 step, 16000 + 8000 = 24000, which equals the Med
                ' result for n = 3.
                CalculateStartpos = 24000
            ElseIf randomNum1 = 3 Then
                ' randomNum1 = 3 gives 16000 + 2 × 8000 = 32000, exactly two bases, the same as
                ' Slow with n = 2.
                CalculateStartpos = 32000
            ElseIf randomNum1 = 4 Then
                ' randomNum1 = 4 gives 16000 + 3 × 8000 = 40000. Each slot sits 8000, half a base,
                ' after the previous one.
                CalculateStartpos = 40000
            ElseIf randomNum1 = 5 Then
                ' randomNum1 = 5 gives the top value 48000, three bases. The Fast table for this
                ' family reaches no higher value.
                CalculateStartpos = 48000
            End If
            ' InStr returns 0 when the name is absent, so any of these five names found anywhere
            ' in VocalInstrumentSelectBox.Text counts as percussion.
            If (InStr(VocalInstrumentSelectBox.Text, "Tabla") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Khanjira") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Mridangam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Ghatam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Percussion") <> 0) Then
                ' For percussion the random pick is thrown away and replaced by a quarter of the
                ' Slow step per variation, 4000 × n. For example, n = 3 gives 12000. This also
                ' overrides the 0 left by a randomNum1 outside 1 to 5.
                CalculateStartpos = (4000 * number_of_variations)
            End If
        ElseIf (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Tintaal") = 0) And FasterButton6.Checked = True) Or (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Grooves16") = 0) And FasterButton6.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True And Not (InStr(ComboBox7.Text, "Grooves16") = 0) And RadioButton26.Checked = True) Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True And Not (InStr(ComboBox10.Text, "Grooves16") = 0) And RadioButton27.Checked = True) Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True And Not (InStr(ComboBox13.Text, "Grooves16") = 0) And RadioButton28.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True And Not (InStr(ComboBox7.Text, "Tintaal") = 0) And RadioButton26.Checked = True) Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True And Not (InStr(ComboBox10.Text, "Tintaal") = 0) And RadioButton27.Checked = True) Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True And Not (InStr(ComboBox13.Text, "Tintaal") = 0) And RadioButton28.Checked = True) Then
            ' Faster tempo halves the Fast table: 8000 + 4000 × (randomNum1 − 1), so 1 gives 8000
            ' and 5 gives 24000. As with Fast, a randomNum1 outside 1 to 5 leaves 0 unless the
            ' percussion test applies.
            If randomNum1 = 1 Then
                ' Each Faster slot is half the Fast slot for the same randomNum1: 16000 / 2 =
                ' 8000, so randomNum1 = 1 starts at half a base.
                CalculateStartpos = 8000
            ElseIf randomNum1 = 2 Then
                ' randomNum1 = 2 gives 8000 + 4000 = 12000, half of the Fast value 24000 for the
                ' same pick.
                CalculateStartpos = 12000
            ElseIf randomNum1 = 3 Then
                ' randomNum1 = 3 lands on exactly one base, 16000, the middle of the five slots.
                CalculateStartpos = 16000
            ElseIf randomNum1 = 4 Then
                ' randomNum1 = 4 gives 8000 + 3 × 4000 = 20000. The steps here are 4000, a quarter
                ' of the base.
                CalculateStartpos = 20000
            ElseIf randomNum1 = 5 Then
                ' randomNum1 = 5 gives 24000, a base and a half. That is the largest Faster pick
                ' and equals the Fast pick for randomNum1 = 2.
                CalculateStartpos = 24000
            End If
            ' The percussion test runs after the table so that its value overwrites whichever slot
            ' was chosen. If it were moved above the table, the table would overwrite it in turn.
            If (InStr(VocalInstrumentSelectBox.Text, "Tabla") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Khanjira") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Mridangam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Ghatam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Percussion") <> 0) Then
                ' An eighth of the Slow step per variation, 2000 × n. For example, n = 3 gives
                ' 6000.
                CalculateStartpos = (2000 * number_of_variations)
            End If
        ElseIf (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Adhataal") = 0) And SlowButton8.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True And Not (InStr(ComboBox7.Text, "Adhataal") = 0) And RadioButton3.Checked = True) Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True And Not (InStr(ComboBox10.Text, "Adhataal") = 0) And RadioButton8.Checked = True) Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True And Not (InStr(ComboBox13.Text, "Adhataal") = 0) And RadioButton15.Checked = True) Then
            ' Adhataal has no Grooves partner and uses the same 16000 base as Tintaal. Slow gives
            ' 16000 × n. For example, n = 2 gives 32000.
            CalculateStartpos = (16000 * number_of_variations)
            ' The instrument is always read from VocalInstrumentSelectBox.Text, whichever slot is
            ' asked for, so slots 2 to 4 share the instrument chosen for slot 1.
            If (InStr(VocalInstrumentSelectBox.Text, "Tabla") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Khanjira") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Mridangam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Ghatam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Percussion") <> 0) Then
                ' Adhataal Slow keeps 16000 × n for percussion too. With n = 0 both paths give 0,
                ' not startpos_offset.
                CalculateStartpos = (16000 * number_of_variations)
            End If
        ElseIf (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Adhataal") = 0) And MedButton9.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True And Not (InStr(ComboBox7.Text, "Adhataal") = 0) And RadioButton1.Checked = True) Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True And Not (InStr(ComboBox10.Text, "Adhataal") = 0) And RadioButton6.Checked = True) Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True And Not (InStr(ComboBox13.Text, "Adhataal") = 0) And RadioButton11.Checked = True) Then
            ' Medium for Adhataal gives 8000 × n. For example, n = 2 gives 16000.
            CalculateStartpos = (8000 * number_of_variations)
            ' Adhataal reaches these branches only when no Tintaal or Grooves16 branch matched
            ' first, so text naming both Tintaal and Adhataal takes the Tintaal branches.
            If (InStr(VocalInstrumentSelectBox.Text, "Tabla") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Khanjira") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Mridangam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Ghatam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Percussion") <> 0) Then
                ' Percussion keeps 8000 × n. No lower bound is applied, so a negative n would give
                ' a negative start.
                CalculateStartpos = (8000 * number_of_variations)
            End If
        ElseIf (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Adhataal") = 0) And FastButton7.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True And Not (InStr(ComboBox7.Text, "Adhataal") = 0) And RadioButton2.Checked = True) Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True And Not (InStr(ComboBox10.Text, "Adhataal") = 0) And RadioButton7.Checked = True) Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True And Not (InStr(ComboBox13.Text, "Adhataal") = 0) And RadioButton12.Checked = True) Then
            ' Fast for Adhataal uses the same table as Tintaal: 16000 + 8000 × (randomNum1 − 1),
            ' from 16000 up to 48000.
            If randomNum1 = 1 Then
                ' Adhataal's Fast slot 1 is one 16000 base, matching the Tintaal table value for
                ' value.
                CalculateStartpos = 16000
            ElseIf randomNum1 = 2 Then
                ' randomNum1 = 2 gives 24000, the same as Adhataal Med with n = 3.
                CalculateStartpos = 24000
            ElseIf randomNum1 = 3 Then
                ' randomNum1 = 3 gives 32000, the same as Adhataal Slow with n = 2.
                CalculateStartpos = 32000
            ElseIf randomNum1 = 4 Then
                ' randomNum1 = 4 gives 40000, which is 8000 × (4 + 1).
                CalculateStartpos = 40000
            ElseIf randomNum1 = 5 Then
                ' randomNum1 = 5 gives 48000, which is 8000 × (5 + 1), the top of the table.
                CalculateStartpos = 48000
            End If
            ' This check follows the table, so for a percussion instrument the random slot never
            ' survives. The random pick matters only for other instruments.
            If (InStr(VocalInstrumentSelectBox.Text, "Tabla") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Khanjira") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Mridangam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Ghatam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Percussion") <> 0) Then
                ' Percussion replaces the pick with 4000 × n. For example, n = 2 gives 8000.
                CalculateStartpos = (4000 * number_of_variations)
            End If
        ElseIf (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Adhataal") = 0) And FasterButton6.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True And Not (InStr(ComboBox7.Text, "Adhataal") = 0) And RadioButton26.Checked = True) Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True And Not (InStr(ComboBox10.Text, "Adhataal") = 0) And RadioButton27.Checked = True) Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True And Not (InStr(ComboBox13.Text, "Adhataal") = 0) And RadioButton28.Checked = True) Then
            ' Faster for Adhataal gives 8000 + 4000 × (randomNum1 − 1), from 8000 up to 24000.
            If randomNum1 = 1 Then
                ' Faster slot 1 is half of Fast slot 1: 16000 / 2 = 8000.
                CalculateStartpos = 8000
            ElseIf randomNum1 = 2 Then
                ' randomNum1 = 2 gives 12000, which is 4000 × (2 + 1).
                CalculateStartpos = 12000
            ElseIf randomNum1 = 3 Then
                ' randomNum1 = 3 gives 16000, one Adhataal base.
                CalculateStartpos = 16000
            ElseIf randomNum1 = 4 Then
                ' randomNum1 = 4 gives 20000, which is 4000 × 5.
                CalculateStartpos = 20000
            ElseIf randomNum1 = 5 Then
                ' randomNum1 = 5 gives 24000, which is 4000 × 6.
                CalculateStartpos = 24000
            End If
            ' Runs after the table so the percussion value wins. With randomNum1 = 5 and n = 1,
            ' the result drops from 24000 to 2000.
            If (InStr(VocalInstrumentSelectBox.Text, "Tabla") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Khanjira") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Mridangam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Ghatam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Percussion") <> 0) Then
                ' Percussion replaces the pick with 2000 × n. For example, n = 2 gives 4000.
                CalculateStartpos = (2000 * number_of_variations)
            End If
        ElseIf (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Panchamsawari") = 0) And SlowButton8.Checked = True) Or (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Grooves15") = 0) And SlowButton8.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True And Not (InStr(ComboBox7.Text, "Grooves15") = 0) And RadioButton3.Checked = True) Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True And Not (InStr(ComboBox10.Text, "Grooves15") = 0) And RadioButton8.Checked = True) Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True And Not (InStr(ComboBox13.Text, "Grooves15") = 0) And RadioButton15.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True And Not (InStr(ComboBox7.Text, "Panchamsawari") = 0) And RadioButton3.Checked = True) Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True And Not (InStr(ComboBox10.Text, "Panchamsawari") = 0) And RadioButton8.Checked = True) Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True And Not (InStr(ComboBox13.Text, "Panchamsawari") = 0) And RadioButton15.Checked = True) Then
            ' Slow for Panchamsawari or Grooves15 uses a 15000 base. For example, n = 3 gives
            ' 45000.
            CalculateStartpos = (15000 * number_of_variations)
            ' Same percussion test. Any of the eight clauses above, naming Panchamsawari or
            ' Grooves15, leads here.
            If (InStr(VocalInstrumentSelectBox.Text, "Tabla") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Khanjira") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Mridangam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Ghatam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Percussion") <> 0) Then
                ' Percussion keeps 15000 × n. With n = 1 both paths give 15000, which is 1000
                ' below the Tintaal family.
                CalculateStartpos = (15000 * number_of_variations)
            End If
        ElseIf (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Panchamsawari") = 0) And MedButton9.Checked = True) Or (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Grooves15") = 0) And MedButton9.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True And Not (InStr(ComboBox7.Text, "Grooves15") = 0) And RadioButton1.Checked = True) Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True And Not (InStr(ComboBox10.Text, "Grooves15") = 0) And RadioButton6.Checked = True) Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True And Not (InStr(ComboBox13.Text, "Grooves15") = 0) And RadioButton11.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True) And Not (InStr(ComboBox7.Text, "Panchamsawari") = 0) And RadioButton1.Checked = True Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True) And Not (InStr(ComboBox10.Text, "Panchamsawari") = 0) And RadioButton6.Checked = True Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True) And Not (InStr(ComboBox13.Text, "Panchamsawari") = 0) And RadioButton11.Checked = True Then
            ' From this family on, some clauses only bracket the first two tests. And binds
            ' tighter than Or in Visual Basic, so each clause still needs the slot, the mode
            ' button, the taal name and the tempo button together. Med for the 15 family is 7500 ×
            ' n. For example, n = 3 gives 22500.
            CalculateStartpos = (7500 * number_of_variations)
            ' The five InStr scans run on every call that reaches this branch, even when the
            ' instrument is not percussion.
            If (InStr(VocalInstrumentSelectBox.Text, "Tabla") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Khanjira") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Mridangam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Ghatam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Percussion") <> 0) Then
                ' Percussion keeps 7500 × n, half of the Slow 15000 × n, so n = 2 gives 15000
                ' either way.
                CalculateStartpos = (7500 * number_of_variations)
            End If
        ElseIf (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Panchamsawari") = 0) And FastButton7.Checked = True) Or (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Grooves15") = 0) And FastButton7.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True And Not (InStr(ComboBox7.Text, "Grooves15") = 0) And RadioButton2.Checked = True) Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True And Not (InStr(ComboBox10.Text, "Grooves15") = 0) And RadioButton7.Checked = True) Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True And Not (InStr(ComboBox13.Text, "Grooves15") = 0) And RadioButton12.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True) And Not (InStr(ComboBox7.Text, "Panchamsawari") = 0) And RadioButton2.Checked = True Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True) And Not (InStr(ComboBox10.Text, "Panchamsawari") = 0) And RadioButton7.Checked = True Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True) And Not (InStr(ComboBox13.Text, "Panchamsawari") = 0) And RadioButton12.Checked = True Then
            ' Fast for the 15 family gives 15000 + 7500 × (randomNum1 − 1): 15000, 22500, 30000,
            ' 37500, 45000.
            If randomNum1 = 1 Then
                ' Fast slot 1 for the 15 family is one base, (15000 / 2) × 2.
                CalculateStartpos = 15000
            ElseIf randomNum1 = 2 Then
                ' randomNum1 = 2 gives 22500, which is 7500 × 3. The half-base 7500 divides
                ' evenly, so the table needs no rounding.
                CalculateStartpos = 22500
            ElseIf randomNum1 = 3 Then
                ' randomNum1 = 3 gives 30000, two bases, equal to Slow with n = 2.
                CalculateStartpos = 30000
            ElseIf randomNum1 = 4 Then
                ' randomNum1 = 4 gives 37500, which is 7500 × 5.
                CalculateStartpos = 37500
            ElseIf randomNum1 = 5 Then
                ' randomNum1 = 5 gives 45000, which is 7500 × 6, equal to Slow with n = 3.
                CalculateStartpos = 45000
            End If
            ' The percussion test follows the table, so the pick is replaced. With n = 4 the
            ' result becomes 15000 whatever randomNum1 was.
            If (InStr(VocalInstrumentSelectBox.Text, "Tabla") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Khanjira") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Mridangam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Ghatam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Percussion") <> 0) Then
                ' Percussion replaces the pick with 3750 × n. For example, n = 3 gives 11250.
                CalculateStartpos = (3750 * number_of_variations)
            End If
        ElseIf (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Panchamsawari") = 0) And FasterButton6.Checked = True) Or (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Grooves15") = 0) And FasterButton6.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True And Not (InStr(ComboBox7.Text, "Grooves15") = 0) And RadioButton26.Checked = True) Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True And Not (InStr(ComboBox10.Text, "Grooves15") = 0) And RadioButton27.Checked = True) Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True And Not (InStr(ComboBox13.Text, "Grooves15") = 0) And RadioButton28.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True) And Not (InStr(ComboBox7.Text, "Panchamsawari") = 0) And RadioButton26.Checked = True Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True) And Not (InStr(ComboBox10.Text, "Panchamsawari") = 0) And RadioButton27.Checked = True Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True) And Not (InStr(ComboBox13.Text, "Panchamsawari") = 0) And RadioButton28.Checked = True Then
            ' Faster for the 15 family gives 7500 + 3750 × (randomNum1 − 1), from 7500 up to
            ' 22500.
            If randomNum1 = 1 Then
                ' Faster slot 1 is a quarter base times two, 3750 × 2.
                CalculateStartpos = 7500
            ElseIf randomNum1 = 2 Then
                ' randomNum1 = 2 gives 11250, which is 3750 × 3, also the Fast percussion value
                ' for n = 3.
                CalculateStartpos = 11250
            ElseIf randomNum1 = 3 Then
                ' randomNum1 = 3 gives 15000, one base.
                CalculateStartpos = 15000
            ElseIf randomNum1 = 4 Then
                ' randomNum1 = 4 gives 18750, which is 3750 × 5.
                CalculateStartpos = 18750
            ElseIf randomNum1 = 5 Then
                ' randomNum1 = 5 gives 22500, which is 3750 × 6, half of the Fast top 45000.
                CalculateStartpos = 22500
            End If
            ' After the table, the percussion product replaces the slot. 1875, an eighth of 15000,
            ' is still a whole number, so the Integer result stays exact.
            If (InStr(VocalInstrumentSelectBox.Text, "Tabla") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Khanjira") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Mridangam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Ghatam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Percussion") <> 0) Then
                ' Percussion replaces the pick with 1875 × n. For example, n = 3 gives 5625.
                CalculateStartpos = (1875 * number_of_variations)
            End If
        ElseIf (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Dhamar") = 0) And SlowButton8.Checked = True) Or (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Grooves14") = 0) And SlowButton8.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True And Not (InStr(ComboBox7.Text, "Grooves14") = 0) And RadioButton3.Checked = True) Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True And Not (InStr(ComboBox10.Text, "Grooves14") = 0) And RadioButton8.Checked = True) Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True And Not (InStr(ComboBox13.Text, "Grooves14") = 0) And RadioButton15.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True) And Not (InStr(ComboBox7.Text, "Dhamar") = 0) And RadioButton3.Checked = True Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True) And Not (InStr(ComboBox10.Text, "Dhamar") = 0) And RadioButton8.Checked = True Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True) And Not (InStr(ComboBox13.Text, "Dhamar") = 0) And RadioButton15.Checked = True Then
            ' Slow for Dhamar or Grooves14 uses a 14000 base. For example, n = 3 gives 42000.
            CalculateStartpos = (14000 * number_of_variations)
            ' Dhamar and Grooves14 share this test. The instrument list is the same five names
            ' used for every family.
            If (InStr(VocalInstrumentSelectBox.Text, "Tabla") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Khanjira") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Mridangam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Ghatam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Percussion") <> 0) Then
                ' Percussion keeps 14000 × n, so n = 5 gives 70000 either way.
                CalculateStartpos = (14000 * number_of_variations)
            End If
        ElseIf (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Dhamar") = 0) And MedButton9.Checked = True) Or (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Grooves14") = 0) And MedButton9.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True And Not (InStr(ComboBox7.Text, "Grooves14") = 0) And RadioButton1.Checked = True) Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True And Not (InStr(ComboBox10.Text, "Grooves14") = 0) And RadioButton6.Checked = True) Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True And Not (InStr(ComboBox13.Text, "Grooves14") = 0) And RadioButton11.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True) And Not (InStr(ComboBox7.Text, "Dhamar") = 0) And RadioButton1.Checked = True Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True) And Not (InStr(ComboBox10.Text, "Dhamar") = 0) And RadioButton6.Checked = True Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True) And Not (InStr(ComboBox13.Text, "Dhamar") = 0) And RadioButton11.Checked = True Then
            ' Medium for the 14 family gives 7000 × n. For example, n = 3 gives 21000.
            CalculateStartpos = (7000 * number_of_variations)
            ' A percussion name counts even inside a longer word, because InStr searches for a
            ' substring and not for the whole text.
            If (InStr(VocalInstrumentSelectBox.Text, "Tabla") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Khanjira") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Mridangam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Ghatam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Percussion") <> 0) Then
                ' Percussion keeps 7000 × n, so n = 5 gives 35000 either way.
                CalculateStartpos = (7000 * number_of_variations)
            End If
        ElseIf (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Dhamar") = 0) And FastButton7.Checked = True) Or (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Grooves14") = 0) And FastButton7.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True And Not (InStr(ComboBox7.Text, "Grooves14") = 0) And RadioButton2.Checked = True) Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True And Not (InStr(ComboBox10.Text, "Grooves14") = 0) And RadioButton7.Checked = True) Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True And Not (InStr(ComboBox13.Text, "Grooves14") = 0) And RadioButton12.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True) And Not (InStr(ComboBox7.Text, "Dhamar") = 0) And RadioButton2.Checked = True Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True) And Not (InStr(ComboBox10.Text, "Dhamar") = 0) And RadioButton7.Checked = True Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True) And Not (InStr(ComboBox13.Text, "Dhamar") = 0) And RadioButton12.Checked = True Then
            ' Fast for the 14 family gives 14000 + 7000 × (randomNum1 − 1): 14000, 21000, 28000,
            ' 35000, 42000.
            If randomNum1 = 1 Then
                ' Dhamar Fast slot 1 is one 14000 base, which is 7000 × 2.
                CalculateStartpos = 14000
            ElseIf randomNum1 = 2 Then
                ' randomNum1 = 2 gives 21000, equal to Dhamar Med with n = 3.
                CalculateStartpos = 21000
            ElseIf randomNum1 = 3 Then
                ' randomNum1 = 3 gives 28000, equal to Slow with n = 2.
                CalculateStartpos = 28000
            ElseIf randomNum1 = 4 Then
                ' randomNum1 = 4 gives 35000, which is 7000 × 5.
                CalculateStartpos = 35000
            ElseIf randomNum1 = 5 Then
                ' randomNum1 = 5 gives 42000, which is 7000 × 6, equal to Slow with n = 3.
                CalculateStartpos = 42000
            End If
            ' The percussion value comes after the table. With n = 6 it gives 21000, by chance
            ' equal to the randomNum1 = 2 slot.
            If (InStr(VocalInstrumentSelectBox.Text, "Tabla") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Khanjira") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Mridangam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Ghatam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Percussion") <> 0) Then
                ' Percussion replaces the pick with 3500 × n. For example, n = 3 gives 10500.
                CalculateStartpos = (3500 * number_of_variations)
            End If
        ElseIf (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Dhamar") = 0) And FasterButton6.Checked = True) Or (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Grooves14") = 0) And FasterButton6.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True And Not (InStr(ComboBox7.Text, "Grooves14") = 0) And RadioButton26.Checked = True) Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True And Not (InStr(ComboBox10.Text, "Grooves14") = 0) And RadioButton27.Checked = True) Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True And Not (InStr(ComboBox13.Text, "Grooves14") = 0) And RadioButton28.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True) And Not (InStr(ComboBox7.Text, "Dhamar") = 0) And RadioButton26.Checked = True Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True) And Not (InStr(ComboBox10.Text, "Dhamar") = 0) And RadioButton27.Checked = True Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True) And Not (InStr(ComboBox13.Text, "Dhamar") = 0) And RadioButton28.Checked = True Then
            ' Faster for the 14 family gives 7000 + 3500 × (randomNum1 − 1), from 7000 up to
            ' 21000.
            If randomNum1 = 1 Then
                ' Faster slot 1 for the 14 family is 3500 × 2, half of Fast slot 1.
                CalculateStartpos = 7000
            ElseIf randomNum1 = 2 Then
                ' randomNum1 = 2 gives 10500, which is 3500 × 3.
                CalculateStartpos = 10500
            ElseIf randomNum1 = 3 Then
                ' randomNum1 = 3 gives 14000, exactly one base.
                CalculateStartpos = 14000
            ElseIf randomNum1 = 4 Then
                ' randomNum1 = 4 gives 17500, which is 3500 × 5.
                CalculateStartpos = 17500
            ElseIf randomNum1 = 5 Then
                ' randomNum1 = 5 gives 21000, which is 3500 × 6.
                CalculateStartpos = 21000
            End If
            ' The percussion product overrides the slot, so for percussion the choice of
            ' randomNum1 has no effect on the result.
            If (InStr(VocalInstrumentSelectBox.Text, "Tabla") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Khanjira") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Mridangam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Ghatam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Percussion") <> 0) Then
                ' Percussion replaces the pick with 1750 × n. For example, n = 3 gives 5250.
                CalculateStartpos = (1750 * number_of_variations)
            End If
        ElseIf (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Jhoomra") = 0) And SlowButton8.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True) And Not (InStr(ComboBox7.Text, "Jhoomra") = 0) And RadioButton3.Checked = True Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True) And Not (InStr(ComboBox10.Text, "Jhoomra") = 0) And RadioButton8.Checked = True Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True) And Not (InStr(ComboBox13.Text, "Jhoomra") = 0) And RadioButton15.Checked = True Then
            ' Jhoomra has no Grooves partner and repeats the Dhamar numbers. Slow gives 14000 × n.
            ' For example, n = 2 gives 28000.
            CalculateStartpos = (14000 * number_of_variations)
            ' Jhoomra is reached only after the Tintaal, Adhataal, 15 and 14 family branches have
            ' all failed. Names are tested in this fixed order.
            If (InStr(VocalInstrumentSelectBox.Text, "Tabla") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Khanjira") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Mridangam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Ghatam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Percussion") <> 0) Then
                ' Jhoomra percussion Slow keeps 14000 × n, as Dhamar does, so n = 3 gives 42000.
                CalculateStartpos = (14000 * number_of_variations)
            End If
        ElseIf (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Jhoomra") = 0) And MedButton9.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True) And Not (InStr(ComboBox7.Text, "Jhoomra") = 0) And RadioButton1.Checked = True Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True) And Not (InStr(ComboBox10.Text, "Jhoomra") = 0) And RadioButton6.Checked = True Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True) And Not (InStr(ComboBox13.Text, "Jhoomra") = 0) And RadioButton11.Checked = True Then
            ' Medium for Jhoomra gives 7000 × n. For example, n = 2 gives 14000.
            CalculateStartpos = (7000 * number_of_variations)
            ' For slot 3 this branch needs RadioButton4 and RadioButton6, and for slot 4
            ' RadioButton9 and RadioButton11. The instrument test here is shared by both.
            If (InStr(VocalInstrumentSelectBox.Text, "Tabla") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Khanjira") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Mridangam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Ghatam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Percussion") <> 0) Then
                ' Percussion keeps 7000 × n, so n = 3 gives 21000.
                CalculateStartpos = (7000 * number_of_variations)
            End If
        ElseIf (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Jhoomra") = 0) And FastButton7.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True) And Not (InStr(ComboBox7.Text, "Jhoomra") = 0) And RadioButton2.Checked = True Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True) And Not (InStr(ComboBox10.Text, "Jhoomra") = 0) And RadioButton7.Checked = True Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True) And Not (InStr(ComboBox13.Text, "Jhoomra") = 0) And RadioButton12.Checked = True Then
            ' Fast for Jhoomra uses the 14000 to 42000 table in steps of 7000.
            If randomNum1 = 1 Then
                ' Jhoomra Fast slot 1 is one 14000 base, the same as Dhamar.
                CalculateStartpos = 14000
            ElseIf randomNum1 = 2 Then
                ' randomNum1 = 2 gives 21000, which is 7000 × 3.
                CalculateStartpos = 21000
            ElseIf randomNum1 = 3 Then
                ' randomNum1 = 3 gives 28000, two bases.
                CalculateStartpos = 28000
            ElseIf randomNum1 = 4 Then
                ' randomNum1 = 4 gives 35000, which is 7000 × 5.
                CalculateStartpos = 35000
            ElseIf randomNum1 = 5 Then
                ' randomNum1 = 5 gives 42000, the top slot.
                CalculateStartpos = 42000
            End If
            ' The check follows the table, so a percussion instrument swaps the random slot for
            ' 3500 × n.
            If (InStr(VocalInstrumentSelectBox.Text, "Tabla") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Khanjira") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Mridangam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Ghatam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Percussion") <> 0) Then
                ' Percussion replaces the pick with 3500 × n. For example, n = 2 gives 7000.
                CalculateStartpos = (3500 * number_of_variations)
            End If
        ElseIf (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Jhoomra") = 0) And FasterButton6.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True) And Not (InStr(ComboBox7.Text, "Jhoomra") = 0) And RadioButton26.Checked = True Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True) And Not (InStr(ComboBox10.Text, "Jhoomra") = 0) And RadioButton27.Checked = True Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True) And Not (InStr(ComboBox13.Text, "Jhoomra") = 0) And RadioButton28.Checked = True Then
            ' Faster for Jhoomra uses the 7000 to 21000 table in steps of 3500.
            If randomNum1 = 1 Then
                ' Faster slot 1 for Jhoomra is half a base, 3500 × 2.
                CalculateStartpos = 7000
            ElseIf randomNum1 = 2 Then
                ' randomNum1 = 2 gives 10500, half of the Fast value 21000.
                CalculateStartpos = 10500
            ElseIf randomNum1 = 3 Then
                ' randomNum1 = 3 gives 14000, one base.
                CalculateStartpos = 14000
            ElseIf randomNum1 = 4 Then
                ' randomNum1 = 4 gives 17500, half of 35000.
                CalculateStartpos = 17500
            ElseIf randomNum1 = 5 Then
                ' randomNum1 = 5 gives 21000, half of the Fast top 42000.
                CalculateStartpos = 21000
            End If
            ' Runs last in the branch so 1750 × n wins. With n = 0 a percussion result is 0.
            If (InStr(VocalInstrumentSelectBox.Text, "Tabla") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Khanjira") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Mridangam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Ghatam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Percussion") <> 0) Then
                ' Percussion replaces the pick with 1750 × n. For example, n = 2 gives 3500.
                CalculateStartpos = (1750 * number_of_variations)
            End If
        ElseIf (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Deepchandi") = 0) And SlowButton8.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True) And Not (InStr(ComboBox7.Text, "Deepchandi") = 0) And RadioButton3.Checked = True Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True) And Not (InStr(ComboBox10.Text, "Deepchandi") = 0) And RadioButton8.Checked = True Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True) And Not (InStr(ComboBox13.Text, "Deepchandi") = 0) And RadioButton15.Checked = True Then
            ' Deepchandi also uses the 14000 base. Slow gives 14000 × n. For example, n = 4 gives
            ' 56000.
            CalculateStartpos = (14000 * number_of_variations)
            ' Deepchandi is tested after Jhoomra, so text containing both names takes the Jhoomra
            ' branches, whose numbers are the same.
            If (InStr(VocalInstrumentSelectBox.Text, "Tabla") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Khanjira") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Mridangam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Ghatam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Percussion") <> 0) Then
                ' Percussion keeps 14000 × n, so n = 1 gives 14000 either way.
                CalculateStartpos = (14000 * number_of_variations)
            End If
        ElseIf (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Deepchandi") = 0) And MedButton9.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True) And Not (InStr(ComboBox7.Text, "Deepchandi") = 0) And RadioButton1.Checked = True Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True) And Not (InStr(ComboBox10.Text, "Deepchandi") = 0) And RadioButton6.Checked = True Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True) And Not (InStr(ComboBox13.Text, "Deepchandi") = 0) And RadioButton11.Checked = True Then
            ' Medium for Deepchandi gives 7000 × n. For example, n = 4 gives 28000.
            CalculateStartpos = (7000 * number_of_variations)
            ' For slot 2 this needs RadioButton13 together with RadioButton1, the Med button that
            ' sits in that slot.
            If (InStr(VocalInstrumentSelectBox.Text, "Tabla") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Khanjira") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Mridangam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Ghatam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Percussion") <> 0) Then
                ' Percussion keeps 7000 × n, so n = 5 gives 35000 either way.
                CalculateStartpos = (7000 * number_of_variations)
            End If
        ElseIf (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Deepchandi") = 0) And FastButton7.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True) And Not (InStr(ComboBox7.Text, "Deepchandi") = 0) And RadioButton2.Checked = True Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True) And Not (InStr(ComboBox10.Text, "Deepchandi") = 0) And RadioButton7.Checked = True Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True) And Not (InStr(ComboBox13.Text, "Deepchandi") = 0) And RadioButton12.Checked = True Then
            ' Fast for Deepchandi uses the 14000 to 42000 table in steps of 7000.
            If randomNum1 = 1 Then
                ' Deepchandi Fast slot 1 is one 14000 base.
                CalculateStartpos = 14000
            ElseIf randomNum1 = 2 Then
                ' randomNum1 = 2 gives 21000, which is 7000 × 3.
                CalculateStartpos = 21000
            ElseIf randomNum1 = 3 Then
                ' randomNum1 = 3 gives 28000, equal to Slow with n = 2.
                CalculateStartpos = 28000
            ElseIf randomNum1 = 4 Then
                ' randomNum1 = 4 gives 35000, which is 7000 × 5.
                CalculateStartpos = 35000
            ElseIf randomNum1 = 5 Then
                ' randomNum1 = 5 gives 42000, three bases.
                CalculateStartpos = 42000
            End If
            ' Percussion overrides the table pick with 3500 × n. The order is kept so that the
            ' override applies.
            If (InStr(VocalInstrumentSelectBox.Text, "Tabla") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Khanjira") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Mridangam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Ghatam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Percussion") <> 0) Then
                ' Percussion replaces the pick with 3500 × n. For example, n = 4 gives 14000.
                CalculateStartpos = (3500 * number_of_variations)
            End If
        ElseIf (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Deepchandi") = 0) And FasterButton6.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True) And Not (InStr(ComboBox7.Text, "Deepchandi") = 0) And RadioButton26.Checked = True Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True) And Not (InStr(ComboBox10.Text, "Deepchandi") = 0) And RadioButton27.Checked = True Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True) And Not (InStr(ComboBox13.Text, "Deepchandi") = 0) And RadioButton28.Checked = True Then
            ' Faster for Deepchandi uses the 7000 to 21000 table in steps of 3500.
            If randomNum1 = 1 Then
                ' Faster slot 1 for Deepchandi is 7000, a quarter base times two.
                CalculateStartpos = 7000
            ElseIf randomNum1 = 2 Then
                ' randomNum1 = 2 gives 10500, which is 3500 × 3.
                CalculateStartpos = 10500
            ElseIf randomNum1 = 3 Then
                ' randomNum1 = 3 gives 14000, one base.
                CalculateStartpos = 14000
            ElseIf randomNum1 = 4 Then
                ' randomNum1 = 4 gives 17500, which is 3500 × 5.
                CalculateStartpos = 17500
            ElseIf randomNum1 = 5 Then
                ' randomNum1 = 5 gives 21000, which is 3500 × 6.
                CalculateStartpos = 21000
            End If
            ' After the table, 1750 × n replaces the slot for any of the five percussion names.
            If (InStr(VocalInstrumentSelectBox.Text, "Tabla") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Khanjira") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Mridangam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Ghatam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Percussion") <> 0) Then
                ' Percussion replaces the pick with 1750 × n. For example, n = 4 gives 7000.
                CalculateStartpos = (1750 * number_of_variations)
            End If
        ElseIf (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Adachautaal") = 0) And SlowButton8.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True) And Not (InStr(ComboBox7.Text, "Adachautaal") = 0) And RadioButton3.Checked = True Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True) And Not (InStr(ComboBox10.Text, "Adachautaal") = 0) And RadioButton8.Checked = True Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True) And Not (InStr(ComboBox13.Text, "Adachautaal") = 0) And RadioButton15.Checked = True Then
            ' Adachautaal is tested before Chautaal. Keep that order: the two give different bases
            ' (14000 here, 12000 later), and a case-insensitive InStr for Chautaal would also find
            ' it inside Adachautaal. Slow gives 14000 × n. For example, n = 2 gives 28000.
            CalculateStartpos = (14000 * number_of_variations)
            ' The instrument test is the same as for every other family. Only the multiplier in
            ' its body differs.
            If (InStr(VocalInstrumentSelectBox.Text, "Tabla") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Khanjira") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Mridangam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Ghatam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Percussion") <> 0) Then
                ' Percussion keeps 14000 × n, so n = 1 gives 14000 either way.
                CalculateStartpos = (14000 * number_of_variations)
            End If
        ElseIf (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Adachautaal") = 0) And MedButton9.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True) And Not (InStr(ComboBox7.Text, "Adachautaal") = 0) And RadioButton1.Checked = True Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True) And Not (InStr(ComboBox10.Text, "Adachautaal") = 0) And RadioButton6.Checked = True Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True) And Not (InStr(ComboBox13.Text, "Adachautaal") = 0) And RadioButton11.Checked = True Then
            ' Medium for Adachautaal gives 7000 × n. For example, n = 2 gives 14000.
            CalculateStartpos = (7000 * number_of_variations)
            ' The slot 4 clause here pairs RadioButton9 with RadioButton11. Both must be checked
            ' together with the Adachautaal text.
            If (InStr(VocalInstrumentSelectBox.Text, "Tabla") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Khanjira") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Mridangam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Ghatam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Percussion") <> 0) Then
                ' Percussion keeps 7000 × n, so n = 3 gives 21000 either way.
                CalculateStartpos = (7000 * number_of_variations)
            End If
        ElseIf (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Adachautaal") = 0) And FastButton7.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True) And Not (InStr(ComboBox7.Text, "Adachautaal") = 0) And RadioButton2.Checked = True Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True) And Not (InStr(ComboBox10.Text, "Adachautaal") = 0) And RadioButton7.Checked = True Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True) And Not (InStr(ComboBox13.Text, "Adachautaal") = 0) And RadioButton12.Checked = True Then
            ' Fast for Adachautaal uses the 14000 to 42000 table in steps of 7000.
            If randomNum1 = 1 Then
                ' Adachautaal Fast slot 1 is one 14000 base, the same as the other 14000 families.
                CalculateStartpos = 14000
            ElseIf randomNum1 = 2 Then
                ' randomNum1 = 2 gives 21000, which is 7000 × 3.
                CalculateStartpos = 21000
            ElseIf randomNum1 = 3 Then
                ' randomNum1 = 3 gives 28000, which is 7000 × 4.
                CalculateStartpos = 28000
            ElseIf randomNum1 = 4 Then
                ' randomNum1 = 4 gives 35000, which is 7000 × 5.
                CalculateStartpos = 35000
            ElseIf randomNum1 = 5 Then
                ' randomNum1 = 5 gives 42000, which is 7000 × 6.
                CalculateStartpos = 42000
            End If
            ' The percussion value 3500 × n replaces the pick; it comes after the table for that
            ' reason.
            If (InStr(VocalInstrumentSelectBox.Text, "Tabla") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Khanjira") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Mridangam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Ghatam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Percussion") <> 0) Then
                ' Percussion replaces the pick with 3500 × n. For example, n = 2 gives 7000.
                CalculateStartpos = (3500 * number_of_variations)
            End If
        ElseIf (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Adachautaal") = 0) And FasterButton6.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True) And Not (InStr(ComboBox7.Text, "Adachautaal") = 0) And RadioButton26.Checked = True Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True) And Not (InStr(ComboBox10.Text, "Adachautaal") = 0) And RadioButton27.Checked = True Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True) And Not (InStr(ComboBox13.Text, "Adachautaal") = 0) And RadioButton28.Checked = True Then
            ' Faster for Adachautaal uses the 7000 to 21000 table in steps of 3500.
            If randomNum1 = 1 Then
                ' Faster slot 1 for Adachautaal is 7000, half of Fast slot 1.
                CalculateStartpos = 7000
            ElseIf randomNum1 = 2 Then
                ' randomNum1 = 2 gives 10500, which is 3500 × 3.
                CalculateStartpos = 10500
            ElseIf randomNum1 = 3 Then
                ' randomNum1 = 3 gives 14000, one base.
                CalculateStartpos = 14000
            ElseIf randomNum1 = 4 Then
                ' randomNum1 = 4 gives 17500, which is 3500 × 5.
                CalculateStartpos = 17500
            ElseIf randomNum1 = 5 Then
                ' randomNum1 = 5 gives 21000, which is 3500 × 6.
                CalculateStartpos = 21000
            End If
            ' Percussion replaces the slot. With n = 4, 1750 × 4 gives 7000, equal to the
            ' randomNum1 = 1 slot above.
            If (InStr(VocalInstrumentSelectBox.Text, "Tabla") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Khanjira") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Mridangam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Ghatam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Percussion") <> 0) Then
                ' Percussion replaces the pick with 1750 × n. For example, n = 2 gives 3500.
                CalculateStartpos = (1750 * number_of_variations)
            End If
        ElseIf (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Ektaal") = 0) And SlowButton8.Checked = True) Or (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Grooves12") = 0) And SlowButton8.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True And Not (InStr(ComboBox7.Text, "Grooves12") = 0) And RadioButton3.Checked = True) Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True And Not (InStr(ComboBox10.Text, "Grooves12") = 0) And RadioButton8.Checked = True) Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True And Not (InStr(ComboBox13.Text, "Grooves12") = 0) And RadioButton15.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True) And Not (InStr(ComboBox7.Text, "Ektaal") = 0) And RadioButton3.Checked = True Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True) And Not (InStr(ComboBox10.Text, "Ektaal") = 0) And RadioButton8.Checked = True Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True) And Not (InStr(ComboBox13.Text, "Ektaal") = 0) And RadioButton15.Checked = True Then
            ' Slow for Ektaal or Grooves12 uses a 12000 base. For example, n = 3 gives 36000.
            CalculateStartpos = (12000 * number_of_variations)
            ' Ektaal and Grooves12 share this test. The Ektaal family is checked before Chautaal,
            ' which uses the same 12000 base.
            If (InStr(VocalInstrumentSelectBox.Text, "Tabla") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Khanjira") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Mridangam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Ghatam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Percussion") <> 0) Then
                ' Percussion keeps 12000 × n, so n = 2 gives 24000 either way.
                CalculateStartpos = (12000 * number_of_variations)
            End If
        ElseIf (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Ektaal") = 0) And MedButton9.Checked = True) Or (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Grooves12") = 0) And MedButton9.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True And Not (InStr(ComboBox7.Text, "Grooves12") = 0) And RadioButton1.Checked = True) Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True And Not (InStr(ComboBox10.Text, "Grooves12") = 0) And RadioButton6.Checked = True) Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True And Not (InStr(ComboBox13.Text, "Grooves12") = 0) And RadioButton11.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True) And Not (InStr(ComboBox7.Text, "Ektaal") = 0) And RadioButton1.Checked = True Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True) And Not (InStr(ComboBox10.Text, "Ektaal") = 0) And RadioButton6.Checked = True Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True) And Not (InStr(ComboBox13.Text, "Ektaal") = 0) And RadioButton11.Checked = True Then
            ' Medium for the 12 family gives 6000 × n. For example, n = 3 gives 18000.
            CalculateStartpos = (6000 * number_of_variations)
            ' Same five InStr scans. Their result only decides whether the line below runs, and it
            ' assigns the value already set.
            If (InStr(VocalInstrumentSelectBox.Text, "Tabla") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Khanjira") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Mridangam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Ghatam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Percussion") <> 0) Then
                ' Percussion keeps 6000 × n, so n = 2 gives 12000 either way.
                CalculateStartpos = (6000 * number_of_variations)
            End If
        ElseIf (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Ektaal") = 0) And FastButton7.Checked = True) Or (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Grooves12") = 0) And FastButton7.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True And Not (InStr(ComboBox7.Text, "Grooves12") = 0) And RadioButton2.Checked = True) Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True And Not (InStr(ComboBox10.Text, "Grooves12") = 0) And RadioButton7.Checked = True) Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True And Not (InStr(ComboBox13.Text, "Grooves12") = 0) And RadioButton12.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True) And Not (InStr(ComboBox7.Text, "Ektaal") = 0) And RadioButton2.Checked = True Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True) And Not (InStr(ComboBox10.Text, "Ektaal") = 0) And RadioButton7.Checked = True Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True) And Not (InStr(ComboBox13.Text, "Ektaal") = 0) And RadioButton12.Checked = True Then
            ' Fast for the 12 family gives 12000 + 6000 × (randomNum1 − 1): 12000, 18000, 24000,
            ' 30000, 36000.
            If randomNum1 = 1 Then
                ' Fast slot 1 for the 12 family is one 12000 base, which is 6000 × 2.
                CalculateStartpos = 12000
            ElseIf randomNum1 = 2 Then
                ' randomNum1 = 2 gives 18000, equal to Med with n = 3.
                CalculateStartpos = 18000
            ElseIf randomNum1 = 3 Then
                ' randomNum1 = 3 gives 24000, equal to Slow with n = 2.
                CalculateStartpos = 24000
            ElseIf randomNum1 = 4 Then
                ' randomNum1 = 4 gives 30000, which is 6000 × 5.
                CalculateStartpos = 30000
            ElseIf randomNum1 = 5 Then
                ' randomNum1 = 5 gives 36000, equal to Slow with n = 3.
                CalculateStartpos = 36000
            End If
            ' The check follows the table, so for percussion the result is 3000 × n and randomNum1
            ' is ignored.
            If (InStr(VocalInstrumentSelectBox.Text, "Tabla") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Khanjira") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Mridangam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Ghatam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Percussion") <> 0) Then
                ' Percussion replaces the pick with 3000 × n. For example, n = 3 gives 9000.
                CalculateStartpos = (3000 * number_of_variations)
            End If
        ElseIf (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Ektaal") = 0) And FasterButton6.Checked = True) Or (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Grooves12") = 0) And FasterButton6.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True And Not (InStr(ComboBox7.Text, "Grooves12") = 0) And RadioButton26.Checked = True) Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True And Not (InStr(ComboBox10.Text, "Grooves12") = 0) And RadioButton27.Checked = True) Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True And Not (InStr(ComboBox13.Text, "Grooves12") = 0) And RadioButton28.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True) And Not (InStr(ComboBox7.Text, "Ektaal") = 0) And RadioButton26.Checked = True Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True) And Not (InStr(ComboBox10.Text, "Ektaal") = 0) And RadioButton27.Checked = True Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True) And Not (InStr(ComboBox13.Text, "Ektaal") = 0) And RadioButton28.Checked = True Then
            ' Faster for the 12 family gives 6000 + 3000 × (randomNum1 − 1), from 6000 up to
            ' 18000.
            If randomNum1 = 1 Then
                ' Faster slot 1 for the 12 family is 6000, half of Fast slot 1.
                CalculateStartpos = 6000
            ElseIf randomNum1 = 2 Then
                ' randomNum1 = 2 gives 9000, which is 3000 × 3.
                CalculateStartpos = 9000
            ElseIf randomNum1 = 3 Then
                ' randomNum1 = 3 gives 12000, one base.
                CalculateStartpos = 12000
            ElseIf randomNum1 = 4 Then
                ' randomNum1 = 4 gives 15000, which is 3000 × 5.
                CalculateStartpos = 15000
            ElseIf randomNum1 = 5 Then
                ' randomNum1 = 5 gives 18000, which is 3000 × 6.
                CalculateStartpos = 18000
            End If
            ' Percussion replaces the slot with 1500 × n, an eighth of 12000 per variation.
            If (InStr(VocalInstrumentSelectBox.Text, "Tabla") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Khanjira") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Mridangam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Ghatam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Percussion") <> 0) Then
                ' Percussion replaces the pick with 1500 × n. For example, n = 3 gives 4500.
                CalculateStartpos = (1500 * number_of_variations)
            End If
        ElseIf (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Chautaal") = 0) And SlowButton8.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True) And Not (InStr(ComboBox7.Text, "Chautaal") = 0) And RadioButton3.Checked = True Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True) And Not (InStr(ComboBox10.Text, "Chautaal") = 0) And RadioButton8.Checked = True Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True) And Not (InStr(ComboBox13.Text, "Chautaal") = 0) And RadioButton15.Checked = True Then
            ' Chautaal is reached only after all four Adachautaal branches have failed. It shares
            ' the 12000 base with Ektaal but has no Grooves partner. Slow gives 12000 × n. For
            ' example, n = 3 gives 36000.
            CalculateStartpos = (12000 * number_of_variations)
            ' Chautaal has no Grooves clauses. Only its own name, in TaalSelectBox or the slot's
            ' ComboBox, brings a call here.
            If (InStr(VocalInstrumentSelectBox.Text, "Tabla") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Khanjira") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Mridangam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Ghatam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Percussion") <> 0) Then
                ' Percussion keeps 12000 × n, so n = 1 gives 12000 either way.
                CalculateStartpos = (12000 * number_of_variations)
            End If
        ElseIf (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Chautaal") = 0) And MedButton9.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True) And Not (InStr(ComboBox7.Text, "Chautaal") = 0) And RadioButton1.Checked = True Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True) And Not (InStr(ComboBox10.Text, "Chautaal") = 0) And RadioButton6.Checked = True Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True) And Not (InStr(ComboBox13.Text, "Chautaal") = 0) And RadioButton11.Checked = True Then
            ' Medium for Chautaal gives 6000 × n. For example, n = 3 gives 18000.
            CalculateStartpos = (6000 * number_of_variations)
            ' Chautaal Med for slot 3 needs RadioButton4 and RadioButton6 with the Chautaal text
            ' in ComboBox10.
            If (InStr(VocalInstrumentSelectBox.Text, "Tabla") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Khanjira") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Mridangam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Ghatam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Percussion") <> 0) Then
                ' Percussion keeps 6000 × n, so n = 4 gives 24000 either way.
                CalculateStartpos = (6000 * number_of_variations)
            End If
        ElseIf (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Chautaal") = 0) And FastButton7.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True) And Not (InStr(ComboBox7.Text, "Chautaal") = 0) And RadioButton2.Checked = True Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True) And Not (InStr(ComboBox10.Text, "Chautaal") = 0) And RadioButton7.Checked = True Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True) And Not (InStr(ComboBox13.Text, "Chautaal") = 0) And RadioButton12.Checked = True Then
            ' Fast for Chautaal uses the 12000 to 36000 table in steps of 6000.
            If randomNum1 = 1 Then
                ' Chautaal Fast slot 1 is one 12000 base, the same as Ektaal.
                CalculateStartpos = 12000
            ElseIf randomNum1 = 2 Then
                ' randomNum1 = 2 gives 18000, which is 6000 × 3.
                CalculateStartpos = 18000
            ElseIf randomNum1 = 3 Then
                ' randomNum1 = 3 gives 24000, which is 6000 × 4.
                CalculateStartpos = 24000
            ElseIf randomNum1 = 4 Then
                ' randomNum1 = 4 gives 30000, which is 6000 × 5.
                CalculateStartpos = 30000
            ElseIf randomNum1 = 5 Then
                ' randomNum1 = 5 gives 36000, which is 6000 × 6.
                CalculateStartpos = 36000
            End If
            ' Runs after the table so percussion gets 3000 × n, for example 6000 for n = 2.
            If (InStr(VocalInstrumentSelectBox.Text, "Tabla") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Khanjira") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Mridangam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Ghatam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Percussion") <> 0) Then
                ' Percussion replaces the pick with 3000 × n. For example, n = 3 gives 9000.
                CalculateStartpos = (3000 * number_of_variations)
            End If
        ElseIf (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Chautaal") = 0) And FasterButton6.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True) And Not (InStr(ComboBox7.Text, "Chautaal") = 0) And RadioButton26.Checked = True Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True) And Not (InStr(ComboBox10.Text, "Chautaal") = 0) And RadioButton27.Checked = True Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True) And Not (InStr(ComboBox13.Text, "Chautaal") = 0) And RadioButton28.Checked = True Then
            ' Faster for Chautaal uses the 6000 to 18000 table in steps of 3000.
            If randomNum1 = 1 Then
                ' Faster slot 1 for Chautaal is 6000, half a base.
                CalculateStartpos = 6000
            ElseIf randomNum1 = 2 Then
                ' randomNum1 = 2 gives 9000, half of the Fast value 18000.
                CalculateStartpos = 9000
            ElseIf randomNum1 = 3 Then
                ' randomNum1 = 3 gives 12000, one base.
                CalculateStartpos = 12000
            ElseIf randomNum1 = 4 Then
                ' randomNum1 = 4 gives 15000, half of 30000.
                CalculateStartpos = 15000
            ElseIf randomNum1 = 5 Then
                ' randomNum1 = 5 gives 18000, half of the Fast top 36000.
                CalculateStartpos = 18000
            End If
            ' Percussion overrides the slot with 1500 × n. With n = 2 the result is 3000.
            If (InStr(VocalInstrumentSelectBox.Text, "Tabla") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Khanjira") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Mridangam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Ghatam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Percussion") <> 0) Then
                ' Percussion replaces the pick with 1500 × n. For example, n = 3 gives 4500.
                CalculateStartpos = (1500 * number_of_variations)
            End If
        ElseIf (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Chartaalsawari") = 0) And SlowButton8.Checked = True) Or (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Grooves11") = 0) And SlowButton8.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True And Not (InStr(ComboBox7.Text, "Grooves11") = 0) And RadioButton3.Checked = True) Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True And Not (InStr(ComboBox10.Text, "Grooves11") = 0) And RadioButton8.Checked = True) Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True And Not (InStr(ComboBox13.Text, "Grooves11") = 0) And RadioButton15.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True) And Not (InStr(ComboBox7.Text, "Chartaalsawari") = 0) And RadioButton3.Checked = True Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True) And Not (InStr(ComboBox10.Text, "Chartaalsawari") = 0) And RadioButton8.Checked = True Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True) And Not (InStr(ComboBox13.Text, "Chartaalsawari") = 0) And RadioButton15.Checked = True Then
            ' Slow for Chartaalsawari or Grooves11 uses an 11000 base. For example, n = 3 gives
            ' 33000.
            CalculateStartpos = (11000 * number_of_variations)
            ' Chartaalsawari and Grooves11 share this test. The 11000 base is the first odd
            ' multiple of 1000 whose halves still divide evenly down to 1375.
            If (InStr(VocalInstrumentSelectBox.Text, "Tabla") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Khanjira") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Mridangam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Ghatam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Percussion") <> 0) Then
                ' Percussion keeps 11000 × n, so n = 2 gives 22000 either way.
                CalculateStartpos = (11000 * number_of_variations)
            End If
        ElseIf (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Chartaalsawari") = 0) And MedButton9.Checked = True) Or (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Grooves11") = 0) And MedButton9.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True And Not (InStr(ComboBox7.Text, "Grooves11") = 0) And RadioButton1.Checked = True) Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True And Not (InStr(ComboBox10.Text, "Grooves11") = 0) And RadioButton6.Checked = True) Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True And Not (InStr(ComboBox13.Text, "Grooves11") = 0) And RadioButton11.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True) And Not (InStr(ComboBox7.Text, "Chartaalsawari") = 0) And RadioButton1.Checked = True Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True) And Not (InStr(ComboBox10.Text, "Chartaalsawari") = 0) And RadioButton6.Checked = True Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True) And Not (InStr(ComboBox13.Text, "Chartaalsawari") = 0) And RadioButton11.Checked = True Then
            ' Medium for the 11 family gives 5500 × n. For example, n = 3 gives 16500.
            CalculateStartpos = (5500 * number_of_variations)
            ' The instrument test is repeated inside every Slow and Med branch. Here it runs after
            ' 5500 × n has been set.
            If (InStr(VocalInstrumentSelectBox.Text, "Tabla") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Khanjira") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Mridangam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Ghatam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Percussion") <> 0) Then
                ' Percussion keeps 5500 × n, so n = 2 gives 11000 either way.
                CalculateStartpos = (5500 * number_of_variations)
            End If
        ElseIf (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Chartaalsawari") = 0) And FastButton7.Checked = True) Or (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Grooves11") = 0) And FastButton7.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True And Not (InStr(ComboBox7.Text, "Grooves11") = 0) And RadioButton2.Checked = True) Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True And Not (InStr(ComboBox10.Text, "Grooves11") = 0) And RadioButton7.Checked = True) Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True And Not (InStr(ComboBox13.Text, "Grooves11") = 0) And RadioButton12.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True) And Not (InStr(ComboBox7.Text, "Chartaalsawari") = 0) And RadioButton2.Checked = True Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True) And Not (InStr(ComboBox10.Text, "Chartaalsawari") = 0) And RadioButton7.Checked = True Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True) And Not (InStr(ComboBox13.Text, "Chartaalsawari") = 0) And RadioButton12.Checked = True Then
            ' Fast for the 11 family gives 11000 + 5500 × (randomNum1 − 1): 11000, 16500, 22000,
            ' 27500, 33000.
            If randomNum1 = 1 Then
                ' Fast slot 1 for the 11 family is one 11000 base, which is 5500 × 2.
                CalculateStartpos = 11000
            ElseIf randomNum1 = 2 Then
                ' randomNum1 = 2 gives 16500, equal to Med with n = 3.
                CalculateStartpos = 16500
            ElseIf randomNum1 = 3 Then
                ' randomNum1 = 3 gives 22000, equal to Slow with n = 2.
                CalculateStartpos = 22000
            ElseIf randomNum1 = 4 Then
                ' randomNum1 = 4 gives 27500, which is 5500 × 5.
                CalculateStartpos = 27500
            ElseIf randomNum1 = 5 Then
                ' randomNum1 = 5 gives 33000, equal to Slow with n = 3.
                CalculateStartpos = 33000
            End If
            ' After the table, percussion gives 2750 × n, a quarter base per variation; n = 4
            ' gives 11000.
            If (InStr(VocalInstrumentSelectBox.Text, "Tabla") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Khanjira") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Mridangam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Ghatam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Percussion") <> 0) Then
                ' Percussion replaces the pick with 2750 × n. For example, n = 3 gives 8250.
                CalculateStartpos = (2750 * number_of_variations)
            End If
        ElseIf (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Chartaalsawari") = 0) And FasterButton6.Checked = True) Or (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Grooves11") = 0) And FasterButton6.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True And Not (InStr(ComboBox7.Text, "Grooves11") = 0) And RadioButton26.Checked = True) Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True And Not (InStr(ComboBox10.Text, "Grooves11") = 0) And RadioButton27.Checked = True) Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True And Not (InStr(ComboBox13.Text, "Grooves11") = 0) And RadioButton28.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True) And Not (InStr(ComboBox7.Text, "Chartaalsawari") = 0) And RadioButton26.Checked = True Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True) And Not (InStr(ComboBox10.Text, "Chartaalsawari") = 0) And RadioButton27.Checked = True Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True) And Not (InStr(ComboBox13.Text, "Chartaalsawari") = 0) And RadioButton28.Checked = True Then
            ' Faster for the 11 family gives 5500 + 2750 × (randomNum1 − 1), from 5500 up to
            ' 16500.
            If randomNum1 = 1 Then
                ' Faster slot 1 for the 11 family is 5500, which is 2750 × 2.
                CalculateStartpos = 5500
            ElseIf randomNum1 = 2 Then
                ' randomNum1 = 2 gives 8250, which is 2750 × 3.
                CalculateStartpos = 8250
            ElseIf randomNum1 = 3 Then
                ' randomNum1 = 3 gives 11000, one base.
                CalculateStartpos = 11000
            ElseIf randomNum1 = 4 Then
                ' randomNum1 = 4 gives 13750, which is 2750 × 5.
                CalculateStartpos = 13750
            ElseIf randomNum1 = 5 Then
                ' randomNum1 = 5 gives 16500, which is 2750 × 6.
                CalculateStartpos = 16500
            End If
            ' Percussion replaces the slot with 1375 × n. With n = 8 that gives 11000, one base.
            If (InStr(VocalInstrumentSelectBox.Text, "Tabla") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Khanjira") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Mridangam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Ghatam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Percussion") <> 0) Then
                ' Percussion replaces the pick with 1375 × n. For example, n = 3 gives 4125.
                CalculateStartpos = (1375 * number_of_variations)
            End If
        ElseIf (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Jhaaptaal") = 0) And SlowButton8.Checked = True) Or (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Grooves10") = 0) And SlowButton8.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True And Not (InStr(ComboBox7.Text, "Grooves10") = 0) And RadioButton3.Checked = True) Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True And Not (InStr(ComboBox10.Text, "Grooves10") = 0) And RadioButton8.Checked = True) Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True And Not (InStr(ComboBox13.Text, "Grooves10") = 0) And RadioButton15.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True) And Not (InStr(ComboBox7.Text, "Jhaaptaal") = 0) And RadioButton3.Checked = True Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True) And Not (InStr(ComboBox10.Text, "Jhaaptaal") = 0) And RadioButton8.Checked = True Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True) And Not (InStr(ComboBox13.Text, "Jhaaptaal") = 0) And RadioButton15.Checked = True Then
            ' Slow for Jhaaptaal or Grooves10 uses a 10000 base. For example, n = 3 gives 30000.
            CalculateStartpos = (10000 * number_of_variations)
            ' Jhaaptaal and Grooves10 share this test. Only the slot's own ComboBox text, or
            ' TaalSelectBox for slot 1, is searched.
            If (InStr(VocalInstrumentSelectBox.Text, "Tabla") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Khanjira") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Mridangam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Ghatam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Percussion") <> 0) Then
                ' Percussion keeps 10000 × n, so n = 2 gives 20000 either way.
                CalculateStartpos = (10000 * number_of_variations)
            End If
        ElseIf (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Jhaaptaal") = 0) And MedButton9.Checked = True) Or (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Grooves10") = 0) And MedButton9.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True And Not (InStr(ComboBox7.Text, "Grooves10") = 0) And RadioButton1.Checked = True) Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True And Not (InStr(ComboBox10.Text, "Grooves10") = 0) And RadioButton6.Checked = True) Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True And Not (InStr(ComboBox13.Text, "Grooves10") = 0) And RadioButton11.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True) And Not (InStr(ComboBox7.Text, "Jhaaptaal") = 0) And RadioButton1.Checked = True Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True) And Not (InStr(ComboBox10.Text, "Jhaaptaal") = 0) And RadioButton6.Checked = True Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True) And Not (InStr(ComboBox13.Text, "Jhaaptaal") = 0) And RadioButton11.Checked = True Then
            ' Medium for the 10 family gives 5000 × n. For example, n = 3 gives 15000.
            CalculateStartpos = (5000 * number_of_variations)
            ' The five InStr tests here match any text that contains a percussion name, whatever
            ' else the text holds.
            If (InStr(VocalInstrumentSelectBox.Text, "Tabla") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Khanjira") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Mridangam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Ghatam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Percussion") <> 0) Then
                ' Percussion keeps 5000 × n, so n = 2 gives 10000 either way.
                CalculateStartpos = (5000 * number_of_variations)
            End If
        ElseIf (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Jhaaptaal") = 0) And FastButton7.Checked = True) Or (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Grooves10") = 0) And FastButton7.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True And Not (InStr(ComboBox7.Text, "Grooves10") = 0) And RadioButton2.Checked = True) Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True And Not (InStr(ComboBox10.Text, "Grooves10") = 0) And RadioButton7.Checked = True) Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True And Not (InStr(ComboBox13.Text, "Grooves10") = 0) And RadioButton12.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True) And Not (InStr(ComboBox7.Text, "Jhaaptaal") = 0) And RadioButton2.Checked = True Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True) And Not (InStr(ComboBox10.Text, "Jhaaptaal") = 0) And RadioButton7.Checked = True Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True) And Not (InStr(ComboBox13.Text, "Jhaaptaal") = 0) And RadioButton12.Checked = True Then
            ' Fast for the 10 family gives 10000 + 5000 × (randomNum1 − 1): 10000, 15000, 20000,
            ' 25000, 30000.
            If randomNum1 = 1 Then
                ' Fast slot 1 for the 10 family is one 10000 base, which is 5000 × 2.
                CalculateStartpos = 10000
            ElseIf randomNum1 = 2 Then
                ' randomNum1 = 2 gives 15000, equal to Med with n = 3.
                CalculateStartpos = 15000
            ElseIf randomNum1 = 3 Then
                ' randomNum1 = 3 gives 20000, equal to Slow with n = 2.
                CalculateStartpos = 20000
            ElseIf randomNum1 = 4 Then
                ' randomNum1 = 4 gives 25000, which is 5000 × 5.
                CalculateStartpos = 25000
            ElseIf randomNum1 = 5 Then
                ' randomNum1 = 5 gives 30000, equal to Slow with n = 3.
                CalculateStartpos = 30000
            End If
            ' The check follows the table, so percussion yields 2500 × n whichever slot was
            ' picked.
            If (InStr(VocalInstrumentSelectBox.Text, "Tabla") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Khanjira") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Mridangam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Ghatam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Percussion") <> 0) Then
                ' Percussion replaces the pick with 2500 × n. For example, n = 3 gives 7500.
                CalculateStartpos = (2500 * number_of_variations)
            End If
        ElseIf (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Jhaaptaal") = 0) And FasterButton6.Checked = True) Or (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Grooves10") = 0) And FasterButton6.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True And Not (InStr(ComboBox7.Text, "Grooves10") = 0) And RadioButton26.Checked = True) Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True And Not (InStr(ComboBox10.Text, "Grooves10") = 0) And RadioButton27.Checked = True) Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True And Not (InStr(ComboBox13.Text, "Grooves10") = 0) And RadioButton28.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True) And Not (InStr(ComboBox7.Text, "Jhaaptaal") = 0) And RadioButton26.Checked = True Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True) And Not (InStr(ComboBox10.Text, "Jhaaptaal") = 0) And RadioButton27.Checked = True Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True) And Not (InStr(ComboBox13.Text, "Jhaaptaal") = 0) And RadioButton28.Checked = True Then
            ' Faster for the 10 family gives 5000 + 2500 × (randomNum1 − 1), from 5000 up to
            ' 15000.
            If randomNum1 = 1 Then
                ' Faster slot 1 for the 10 family is 5000, half a base.
                CalculateStartpos = 5000
            ElseIf randomNum1 = 2 Then
                ' randomNum1 = 2 gives 7500, which is 2500 × 3.
                CalculateStartpos = 7500
            ElseIf randomNum1 = 3 Then
                ' randomNum1 = 3 gives 10000, one base.
                CalculateStartpos = 10000
            ElseIf randomNum1 = 4 Then
                ' randomNum1 = 4 gives 12500, which is 2500 × 5.
                CalculateStartpos = 12500
            ElseIf randomNum1 = 5 Then
                ' randomNum1 = 5 gives 15000, which is 2500 × 6.
                CalculateStartpos = 15000
            End If
            ' Percussion replaces the slot with 1250 × n. With n = 4 that gives 5000, equal to
            ' slot 1 above.
            If (InStr(VocalInstrumentSelectBox.Text, "Tabla") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Khanjira") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Mridangam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Ghatam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Percussion") <> 0) Then
                ' Percussion replaces the pick with 1250 × n. For example, n = 3 gives 3750.
                CalculateStartpos = (1250 * number_of_variations)
            End If
        ElseIf (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Matta") = 0) And SlowButton8.Checked = True) Or (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Grooves9") = 0) And SlowButton8.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True And Not (InStr(ComboBox7.Text, "Grooves9") = 0) And RadioButton3.Checked = True) Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True And Not (InStr(ComboBox10.Text, "Grooves9") = 0) And RadioButton8.Checked = True) Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True And Not (InStr(ComboBox13.Text, "Grooves9") = 0) And RadioButton15.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True) And Not (InStr(ComboBox7.Text, "Matta") = 0) And RadioButton3.Checked = True Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True) And Not (InStr(ComboBox10.Text, "Matta") = 0) And RadioButton8.Checked = True Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True) And Not (InStr(ComboBox13.Text, "Matta") = 0) And RadioButton15.Checked = True Then
            ' Slow for Matta or Grooves9 uses a 9000 base. For example, n = 3 gives 27000.
            CalculateStartpos = (9000 * number_of_variations)
            ' Matta and Grooves9 share this test. Names are matched as substrings, so any box text
            ' containing "Matta" counts.
            If (InStr(VocalInstrumentSelectBox.Text, "Tabla") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Khanjira") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Mridangam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Ghatam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Percussion") <> 0) Then
                ' Percussion keeps 9000 × n, so n = 2 gives 18000 either way.
                CalculateStartpos = (9000 * number_of_variations)
            End If
        ElseIf (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Matta") = 0) And MedButton9.Checked = True) Or (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Grooves9") = 0) And MedButton9.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True And Not (InStr(ComboBox7.Text, "Grooves9") = 0) And RadioButton1.Checked = True) Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True And Not (InStr(ComboBox10.Text, "Grooves9") = 0) And RadioButton6.Checked = True) Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True And Not (InStr(ComboBox13.Text, "Grooves9") = 0) And RadioButton11.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True) And Not (InStr(ComboBox7.Text, "Matta") = 0) And RadioButton1.Checked = True Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True) And Not (InStr(ComboBox10.Text, "Matta") = 0) And RadioButton6.Checked = True Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True) And Not (InStr(ComboBox13.Text, "Matta") = 0) And RadioButton11.Checked = True Then
            ' Medium for the 9 family gives 4500 × n. For example, n = 3 gives 13500.
            CalculateStartpos = (4500 * number_of_variations)
            ' Same instrument test. It is reached only when the Matta or Grooves9 text and a Med
            ' button are both set for the slot.
            If (InStr(VocalInstrumentSelectBox.Text, "Tabla") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Khanjira") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Mridangam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Ghatam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Percussion") <> 0) Then
                ' Percussion keeps 4500 × n, so n = 2 gives 9000 either way.
                CalculateStartpos = (4500 * number_of_variations)
            End If
        ElseIf (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Matta") = 0) And FastButton7.Checked = True) Or (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Grooves9") = 0) And FastButton7.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True And Not (InStr(ComboBox7.Text, "Grooves9") = 0) And RadioButton2.Checked = True) Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True And Not (InStr(ComboBox10.Text, "Grooves9") = 0) And RadioButton7.Checked = True) Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True And Not (InStr(ComboBox13.Text, "Grooves9") = 0) And RadioButton12.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True) And Not (InStr(ComboBox7.Text, "Matta") = 0) And RadioButton2.Checked = True Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True) And Not (InStr(ComboBox10.Text, "Matta") = 0) And RadioButton7.Checked = True Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True) And Not (InStr(ComboBox13.Text, "Matta") = 0) And RadioButton12.Checked = True Then
            ' Fast for the 9 family gives 9000 + 4500 × (randomNum1 − 1): 9000, 13500, 18000,
            ' 22500, 27000.
            If randomNum1 = 1 Then
                ' Fast slot 1 for the 9 family is one 9000 base, which is 4500 × 2.
                CalculateStartpos = 9000
            ElseIf randomNum1 = 2 Then
                ' randomNum1 = 2 gives 13500, equal to Med with n = 3.
                CalculateStartpos = 13500
            ElseIf randomNum1 = 3 Then
                ' randomNum1 = 3 gives 18000, equal to Slow with n = 2.
                CalculateStartpos = 18000
            ElseIf randomNum1 = 4 Then
                ' randomNum1 = 4 gives 22500, which is 4500 × 5.
                CalculateStartpos = 22500
            ElseIf randomNum1 = 5 Then
                ' randomNum1 = 5 gives 27000, equal to Slow with n = 3.
                CalculateStartpos = 27000
            End If
            ' After the table, percussion gives 2250 × n, a quarter of 9000 per variation.
            If (InStr(VocalInstrumentSelectBox.Text, "Tabla") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Khanjira") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Mridangam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Ghatam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Percussion") <> 0) Then
                ' Percussion replaces the pick with 2250 × n. For example, n = 3 gives 6750.
                CalculateStartpos = (2250 * number_of_variations)
            End If
        ElseIf (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Matta") = 0) And FasterButton6.Checked = True) Or (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Grooves9") = 0) And FasterButton6.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True And Not (InStr(ComboBox7.Text, "Grooves9") = 0) And RadioButton26.Checked = True) Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True And Not (InStr(ComboBox10.Text, "Grooves9") = 0) And RadioButton27.Checked = True) Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True And Not (InStr(ComboBox13.Text, "Grooves9") = 0) And RadioButton28.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True) And Not (InStr(ComboBox7.Text, "Matta") = 0) And RadioButton26.Checked = True Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True) And Not (InStr(ComboBox10.Text, "Matta") = 0) And RadioButton27.Checked = True Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True) And Not (InStr(ComboBox13.Text, "Matta") = 0) And RadioButton28.Checked = True Then
            ' Faster for the 9 family gives 4500 + 2250 × (randomNum1 − 1), from 4500 up to 13500.
            If randomNum1 = 1 Then
                ' Faster slot 1 for the 9 family is 4500, which is 2250 × 2.
                CalculateStartpos = 4500
            ElseIf randomNum1 = 2 Then
                ' randomNum1 = 2 gives 6750, which is 2250 × 3.
                CalculateStartpos = 6750
            ElseIf randomNum1 = 3 Then
                ' randomNum1 = 3 gives 9000, one base.
                CalculateStartpos = 9000
            ElseIf randomNum1 = 4 Then
                ' randomNum1 = 4 gives 11250, which is 2250 × 5.
                CalculateStartpos = 11250
            ElseIf randomNum1 = 5 Then
                ' randomNum1 = 5 gives 13500, which is 2250 × 6.
                CalculateStartpos = 13500
            End If
            ' Percussion replaces the slot with 1125 × n. 9000 / 8 = 1125 is whole, so the result
            ' stays exact.
            If (InStr(VocalInstrumentSelectBox.Text, "Tabla") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Khanjira") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Mridangam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Ghatam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Percussion") <> 0) Then
                ' Percussion replaces the pick with 1125 × n. For example, n = 3 gives 3375.
                CalculateStartpos = (1125 * number_of_variations)
            End If
        ElseIf CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Keherwa") = 0) And SlowButton8.Checked = True Or CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Grooves8") = 0) And SlowButton8.Checked = True Or CalculateStartpos_index = 2 And RadioButton13.Checked = True And Not (InStr(ComboBox7.Text, "Grooves8") = 0) And RadioButton3.Checked = True Or CalculateStartpos_index = 3 And RadioButton4.Checked = True And Not (InStr(ComboBox10.Text, "Grooves8") = 0) And RadioButton8.Checked = True Or CalculateStartpos_index = 4 And RadioButton9.Checked = True And Not (InStr(ComboBox13.Text, "Grooves8") = 0) And RadioButton15.Checked = True Or CalculateStartpos_index = 2 And RadioButton13.Checked = True And Not (InStr(ComboBox7.Text, "Keherwa") = 0) And RadioButton3.Checked = True Or CalculateStartpos_index = 3 And RadioButton4.Checked = True And Not (InStr(ComboBox10.Text, "Keherwa") = 0) And RadioButton8.Checked = True Or CalculateStartpos_index = 4 And RadioButton9.Checked = True And Not (InStr(ComboBox13.Text, "Keherwa") = 0) And RadioButton15.Checked = True Then
            ' These Keherwa conditions have no brackets at all. Because And binds tighter than Or,
            ' each And chain between two Or keywords still forms one complete clause. Slow for the
            ' 8 family gives 8000 × n. For example, n = 3 gives 24000.
            CalculateStartpos = (8000 * number_of_variations)
            ' Keherwa and Grooves8 share this test. Their Slow value per variation equals the
            ' Tintaal Med value, 8000.
            If (InStr(VocalInstrumentSelectBox.Text, "Tabla") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Khanjira") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Mridangam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Ghatam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Percussion") <> 0) Then
                ' Percussion keeps 8000 × n, so n = 2 gives 16000 either way.
                CalculateStartpos = (8000 * number_of_variations)
            End If
        ElseIf CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Keherwa") = 0) And MedButton9.Checked = True Or CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Grooves8") = 0) And MedButton9.Checked = True Or CalculateStartpos_index = 2 And RadioButton13.Checked = True And Not (InStr(ComboBox7.Text, "Grooves8") = 0) And RadioButton1.Checked = True Or CalculateStartpos_index = 3 And RadioButton4.Checked = True And Not (InStr(ComboBox10.Text, "Grooves8") = 0) And RadioButton6.Checked = True Or CalculateStartpos_index = 4 And RadioButton9.Checked = True And Not (InStr(ComboBox13.Text, "Grooves8") = 0) And RadioButton11.Checked = True Or CalculateStartpos_index = 2 And RadioButton13.Checked = True And Not (InStr(ComboBox7.Text, "Keherwa") = 0) And RadioButton1.Checked = True Or CalculateStartpos_index = 3 And RadioButton4.Checked = True And Not (InStr(ComboBox10.Text, "Keherwa") = 0) And RadioButton6.Checked = True Or CalculateStartpos_index = 4 And RadioButton9.Checked = True And Not (InStr(ComboBox13.Text, "Keherwa") = 0) And RadioButton11.Checked = True Then
            ' Medium for the 8 family gives 4000 × n. For example, n = 3 gives 12000.
            CalculateStartpos = (4000 * number_of_variations)
            ' The instrument is tested after the product is set. A match only reassigns that same
            ' product.
            If (InStr(VocalInstrumentSelectBox.Text, "Tabla") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Khanjira") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Mridangam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Ghatam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Percussion") <> 0) Then
                ' Percussion keeps 4000 × n, so n = 2 gives 8000 either way.
                CalculateStartpos = (4000 * number_of_variations)
            End If
        ElseIf CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Keherwa") = 0) And FastButton7.Checked = True Or CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Grooves8") = 0) And FastButton7.Checked = True Or CalculateStartpos_index = 2 And RadioButton13.Checked = True And Not (InStr(ComboBox7.Text, "Grooves8") = 0) And RadioButton2.Checked = True Or CalculateStartpos_index = 3 And RadioButton4.Checked = True And Not (InStr(ComboBox10.Text, "Grooves8") = 0) And RadioButton7.Checked = True Or CalculateStartpos_index = 4 And RadioButton9.Checked = True And Not (InStr(ComboBox13.Text, "Grooves8") = 0) And RadioButton12.Checked = True Or CalculateStartpos_index = 2 And RadioButton13.Checked = True And Not (InStr(ComboBox7.Text, "Keherwa") = 0) And RadioButton2.Checked = True Or CalculateStartpos_index = 3 And RadioButton4.Checked = True And Not (InStr(ComboBox10.Text, "Keherwa") = 0) And RadioButton7.Checked = True Or CalculateStartpos_index = 4 And RadioButton9.Checked = True And Not (InStr(ComboBox13.Text, "Keherwa") = 0) And RadioButton12.Checked = True Then
            ' Fast for the 8 family gives 8000 + 4000 × (randomNum1 − 1): 8000, 12000, 16000,
            ' 20000, 24000.
            If randomNum1 = 1 Then
                ' Fast slot 1 for the 8 family is one 8000 base, which is 4000 × 2.
                CalculateStartpos = 8000
            ElseIf randomNum1 = 2 Then
                ' randomNum1 = 2 gives 12000, equal to Med with n = 3.
                CalculateStartpos = 12000
            ElseIf randomNum1 = 3 Then
                ' randomNum1 = 3 gives 16000, equal to Slow with n = 2.
                CalculateStartpos = 16000
            ElseIf randomNum1 = 4 Then
                ' randomNum1 = 4 gives 20000, which is 4000 × 5.
                CalculateStartpos = 20000
            ElseIf randomNum1 = 5 Then
                ' randomNum1 = 5 gives 24000, equal to Slow with n = 3.
                CalculateStartpos = 24000
            End If
            ' The percussion test follows the table, so a percussion instrument gets 2000 × n
            ' instead of the slot.
            If (InStr(VocalInstrumentSelectBox.Text, "Tabla") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Khanjira") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Mridangam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Ghatam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Percussion") <> 0) Then
                ' Percussion replaces the pick with 2000 × n. For example, n = 3 gives 6000.
                CalculateStartpos = (2000 * number_of_variations)
            End If
        ElseIf CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Keherwa") = 0) And FasterButton6.Checked = True Or CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Grooves8") = 0) And FasterButton6.Checked = True Or CalculateStartpos_index = 2 And RadioButton13.Checked = True And Not (InStr(ComboBox7.Text, "Grooves8") = 0) And RadioButton26.Checked = True Or CalculateStartpos_index = 3 And RadioButton4.Checked = True And Not (InStr(ComboBox10.Text, "Grooves8") = 0) And RadioButton27.Checked = True Or CalculateStartpos_index = 4 And RadioButton9.Checked = True And Not (InStr(ComboBox13.Text, "Grooves8") = 0) And RadioButton28.Checked = True Or CalculateStartpos_index = 2 And RadioButton13.Checked = True And Not (InStr(ComboBox7.Text, "Keherwa") = 0) And RadioButton26.Checked = True Or CalculateStartpos_index = 3 And RadioButton4.Checked = True And Not (InStr(ComboBox10.Text, "Keherwa") = 0) And RadioButton27.Checked = True Or CalculateStartpos_index = 4 And RadioButton9.Checked = True And Not (InStr(ComboBox13.Text, "Keherwa") = 0) And RadioButton28.Checked = True Then
            ' Faster for the 8 family gives 4000 + 2000 × (randomNum1 − 1), from 4000 up to 12000.
            If randomNum1 = 1 Then
                ' Faster slot 1 for the 8 family is 4000, half a base.
                CalculateStartpos = 4000
            ElseIf randomNum1 = 2 Then
                ' randomNum1 = 2 gives 6000, which is 2000 × 3.
                CalculateStartpos = 6000
            ElseIf randomNum1 = 3 Then
                ' randomNum1 = 3 gives 8000, one base.
                CalculateStartpos = 8000
            ElseIf randomNum1 = 4 Then
                ' randomNum1 = 4 gives 10000, which is 2000 × 5.
                CalculateStartpos = 10000
            ElseIf randomNum1 = 5 Then
                ' randomNum1 = 5 gives 12000, which is 2000 × 6.
                CalculateStartpos = 12000
            End If
            ' Percussion replaces the slot with 1000 × n. With n = 4 that gives 4000, equal to
            ' slot 1.
            If (InStr(VocalInstrumentSelectBox.Text, "Tabla") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Khanjira") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Mridangam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Ghatam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Percussion") <> 0) Then
                ' Percussion replaces the pick with 1000 × n. For example, n = 3 gives 3000.
                CalculateStartpos = (1000 * number_of_variations)
            End If
        ElseIf CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Bhajan") = 0) And SlowButton8.Checked = True Or CalculateStartpos_index = 2 And RadioButton13.Checked = True And Not (InStr(ComboBox7.Text, "Bhajan") = 0) And RadioButton3.Checked = True Or CalculateStartpos_index = 3 And RadioButton4.Checked = True And Not (InStr(ComboBox10.Text, "Bhajan") = 0) And RadioButton8.Checked = True Or CalculateStartpos_index = 4 And RadioButton9.Checked = True And Not (InStr(ComboBox13.Text, "Bhajan") = 0) And RadioButton15.Checked = True Then
            ' Bhajan has no Grooves partner and repeats the Keherwa numbers. Slow gives 8000 × n.
            ' For example, n = 2 gives 16000.
            CalculateStartpos = (8000 * number_of_variations)
            ' Bhajan is tested after the Keherwa branches, so text containing both names takes
            ' Keherwa, with identical numbers.
            If (InStr(VocalInstrumentSelectBox.Text, "Tabla") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Khanjira") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Mridangam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Ghatam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Percussion") <> 0) Then
                ' Percussion keeps 8000 × n, so n = 1 gives 8000 either way.
                CalculateStartpos = (8000 * number_of_variations)
            End If
        ElseIf CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Bhajan") = 0) And MedButton9.Checked = True Or CalculateStartpos_index = 2 And RadioButton13.Checked = True And Not (InStr(ComboBox7.Text, "Bhajan") = 0) And RadioButton1.Checked = True Or CalculateStartpos_index = 3 And RadioButton4.Checked = True And Not (InStr(ComboBox10.Text, "Bhajan") = 0) And RadioButton6.Checked = True Or CalculateStartpos_index = 4 And RadioButton9.Checked = True And Not (InStr(ComboBox13.Text, "Bhajan") = 0) And RadioButton11.Checked = True Then
            ' Medium for Bhajan gives 4000 × n. For example, n = 2 gives 8000.
            CalculateStartpos = (4000 * number_of_variations)
            ' For slot 4 this branch needs RadioButton9 and RadioButton11 with the Bhajan text in
            ' ComboBox13.
            If (InStr(VocalInstrumentSelectBox.Text, "Tabla") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Khanjira") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Mridangam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Ghatam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Percussion") <> 0) Then
                ' Percussion keeps 4000 × n, so n = 5 gives 20000 either way.
                CalculateStartpos = (4000 * number_of_variations)
            End If
        ElseIf CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Bhajan") = 0) And FastButton7.Checked = True Or CalculateStartpos_index = 2 And RadioButton13.Checked = True And Not (InStr(ComboBox7.Text, "Bhajan") = 0) And RadioButton2.Checked = True Or CalculateStartpos_index = 3 And RadioButton4.Checked = True And Not (InStr(ComboBox10.Text, "Bhajan") = 0) And RadioButton7.Checked = True Or CalculateStartpos_index = 4 And RadioButton9.Checked = True And Not (InStr(ComboBox13.Text, "Bhajan") = 0) And RadioButton12.Checked = True Then
            ' Fast for Bhajan uses the 8000 to 24000 table in steps of 4000.
            If randomNum1 = 1 Then
                ' Bhajan Fast slot 1 is one 8000 base.
                CalculateStartpos = 8000
            ElseIf randomNum1 = 2 Then
                ' randomNum1 = 2 gives 12000, which is 4000 × 3.
                CalculateStartpos = 12000
            ElseIf randomNum1 = 3 Then
                ' randomNum1 = 3 gives 16000, two bases.
                CalculateStartpos = 16000
            ElseIf randomNum1 = 4 Then
                ' randomNum1 = 4 gives 20000, which is 4000 × 5.
                CalculateStartpos = 20000
            ElseIf randomNum1 = 5 Then
                ' randomNum1 = 5 gives 24000, three bases.
                CalculateStartpos = 24000
            End If
            ' Runs after the table so the percussion product 2000 × n replaces the pick.
            If (InStr(VocalInstrumentSelectBox.Text, "Tabla") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Khanjira") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Mridangam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Ghatam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Percussion") <> 0) Then
                ' Percussion replaces the pick with 2000 × n. For example, n = 2 gives 4000.
                CalculateStartpos = (2000 * number_of_variations)
            End If
        ElseIf CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Bhajan") = 0) And FasterButton6.Checked = True Or CalculateStartpos_index = 2 And RadioButton13.Checked = True And Not (InStr(ComboBox7.Text, "Bhajan") = 0) And RadioButton26.Checked = True Or CalculateStartpos_index = 3 And RadioButton4.Checked = True And Not (InStr(ComboBox10.Text, "Bhajan") = 0) And RadioButton27.Checked = True Or CalculateStartpos_index = 4 And RadioButton9.Checked = True And Not (InStr(ComboBox13.Text, "Bhajan") = 0) And RadioButton28.Checked = True Then
            ' Faster for Bhajan uses the 4000 to 12000 table in steps of 2000.
            If randomNum1 = 1 Then
                ' Faster slot 1 for Bhajan is 4000, half of Fast slot 1.
                CalculateStartpos = 4000
            ElseIf randomNum1 = 2 Then
                ' randomNum1 = 2 gives 6000, half of 12000.
                CalculateStartpos = 6000
            ElseIf randomNum1 = 3 Then
                ' randomNum1 = 3 gives 8000, one base.
                CalculateStartpos = 8000
            ElseIf randomNum1 = 4 Then
                ' randomNum1 = 4 gives 10000, half of 20000.
                CalculateStartpos = 10000
            ElseIf randomNum1 = 5 Then
                ' randomNum1 = 5 gives 12000, half of the Fast top 24000.
                CalculateStartpos = 12000
            End If
            ' Percussion replaces the slot with 1000 × n, so n = 0 gives 0.
            If (InStr(VocalInstrumentSelectBox.Text, "Tabla") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Khanjira") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Mridangam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Ghatam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Percussion") <> 0) Then
                ' Percussion replaces the pick with 1000 × n. For example, n = 2 gives 2000.
                CalculateStartpos = (1000 * number_of_variations)
            End If
        ElseIf (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Rupak") = 0) And SlowButton8.Checked = True) Or (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Grooves7") = 0) And SlowButton8.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True And Not (InStr(ComboBox7.Text, "Grooves7") = 0) And RadioButton3.Checked = True) Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True And Not (InStr(ComboBox10.Text, "Grooves7") = 0) And RadioButton8.Checked = True) Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True And Not (InStr(ComboBox13.Text, "Grooves7") = 0) And RadioButton15.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True) And Not (InStr(ComboBox7.Text, "Rupak") = 0) And RadioButton3.Checked = True Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True) And Not (InStr(ComboBox10.Text, "Rupak") = 0) And RadioButton8.Checked = True Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True) And Not (InStr(ComboBox13.Text, "Rupak") = 0) And RadioButton15.Checked = True Then
            ' Slow for Rupak or Grooves7 uses a 7000 base. For example, n = 3 gives 21000.
            CalculateStartpos = (7000 * number_of_variations)
            ' Rupak and Grooves7 share this test, with the same percussion names as every other
            ' family.
            If (InStr(VocalInstrumentSelectBox.Text, "Tabla") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Khanjira") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Mridangam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Ghatam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Percussion") <> 0) Then
                ' Percussion keeps 7000 × n, so n = 2 gives 14000 either way.
                CalculateStartpos = (7000 * number_of_variations)
            End If
        ElseIf (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Rupak") = 0) And MedButton9.Checked = True) Or (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Grooves7") = 0) And MedButton9.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True And Not (InStr(ComboBox7.Text, "Grooves7") = 0) And RadioButton1.Checked = True) Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True And Not (InStr(ComboBox10.Text, "Grooves7") = 0) And RadioButton6.Checked = True) Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True And Not (InStr(ComboBox13.Text, "Grooves7") = 0) And RadioButton11.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True) And Not (InStr(ComboBox7.Text, "Rupak") = 0) And RadioButton1.Checked = True Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True) And Not (InStr(ComboBox10.Text, "Rupak") = 0) And RadioButton6.Checked = True Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True) And Not (InStr(ComboBox13.Text, "Rupak") = 0) And RadioButton11.Checked = True Then
            ' Medium for the 7 family gives 3500 × n. For example, n = 3 gives 10500.
            CalculateStartpos = (3500 * number_of_variations)
            ' The instrument test runs once the Med clause for Rupak or Grooves7 has matched; the
            ' slot number has no effect on it.
            If (InStr(VocalInstrumentSelectBox.Text, "Tabla") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Khanjira") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Mridangam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Ghatam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Percussion") <> 0) Then
                ' Percussion keeps 3500 × n, so n = 2 gives 7000 either way.
                CalculateStartpos = (3500 * number_of_variations)
            End If
        ElseIf (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Rupak") = 0) And FastButton7.Checked = True) Or (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Grooves7") = 0) And FastButton7.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True And Not (InStr(ComboBox7.Text, "Grooves7") = 0) And RadioButton2.Checked = True) Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True And Not (InStr(ComboBox10.Text, "Grooves7") = 0) And RadioButton7.Checked = True) Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True And Not (InStr(ComboBox13.Text, "Grooves7") = 0) And RadioButton12.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True) And Not (InStr(ComboBox7.Text, "Rupak") = 0) And RadioButton2.Checked = True Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True) And Not (InStr(ComboBox10.Text, "Rupak") = 0) And RadioButton7.Checked = True Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True) And Not (InStr(ComboBox13.Text, "Rupak") = 0) And RadioButton12.Checked = True Then
            ' Fast for the 7 family gives 7000 + 3500 × (randomNum1 − 1): 7000, 10500, 14000,
            ' 17500, 21000.
            If randomNum1 = 1 Then
                ' Fast slot 1 for the 7 family is one 7000 base, which is 3500 × 2.
                CalculateStartpos = 7000
            ElseIf randomNum1 = 2 Then
                ' randomNum1 = 2 gives 10500, equal to Med with n = 3.
                CalculateStartpos = 10500
            ElseIf randomNum1 = 3 Then
                ' randomNum1 = 3 gives 14000, equal to Slow with n = 2.
                CalculateStartpos = 14000
            ElseIf randomNum1 = 4 Then
                ' randomNum1 = 4 gives 17500, which is 3500 × 5.
                CalculateStartpos = 17500
            ElseIf randomNum1 = 5 Then
                ' randomNum1 = 5 gives 21000, equal to Slow with n = 3.
                CalculateStartpos = 21000
            End If
            ' After the table, percussion gives 1750 × n, a quarter of 7000 per variation.
            If (InStr(VocalInstrumentSelectBox.Text, "Tabla") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Khanjira") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Mridangam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Ghatam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Percussion") <> 0) Then
                ' Percussion replaces the pick with 1750 × n. For example, n = 3 gives 5250.
                CalculateStartpos = (1750 * number_of_variations)
            End If
        ElseIf (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Rupak") = 0) And FasterButton6.Checked = True) Or (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Grooves7") = 0) And FasterButton6.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True And Not (InStr(ComboBox7.Text, "Grooves7") = 0) And RadioButton26.Checked = True) Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True And Not (InStr(ComboBox10.Text, "Grooves7") = 0) And RadioButton27.Checked = True) Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True And Not (InStr(ComboBox13.Text, "Grooves7") = 0) And RadioButton28.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True) And Not (InStr(ComboBox7.Text, "Rupak") = 0) And RadioButton26.Checked = True Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True) And Not (InStr(ComboBox10.Text, "Rupak") = 0) And RadioButton27.Checked = True Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True) And Not (InStr(ComboBox13.Text, "Rupak") = 0) And RadioButton28.Checked = True Then
            ' Faster for the 7 family gives 3500 + 1750 × (randomNum1 − 1), from 3500 up to 10500.
            If randomNum1 = 1 Then
                ' Faster slot 1 for the 7 family is 3500, which is 1750 × 2.
                CalculateStartpos = 3500
            ElseIf randomNum1 = 2 Then
                ' randomNum1 = 2 gives 5250, which is 1750 × 3.
                CalculateStartpos = 5250
            ElseIf randomNum1 = 3 Then
                ' randomNum1 = 3 gives 7000, one base.
                CalculateStartpos = 7000
            ElseIf randomNum1 = 4 Then
                ' randomNum1 = 4 gives 8750, which is 1750 × 5.
                CalculateStartpos = 8750
            ElseIf randomNum1 = 5 Then
                ' randomNum1 = 5 gives 10500, which is 1750 × 6.
                CalculateStartpos = 10500
            End If
            ' Percussion replaces the slot with 875 × n, an eighth of 7000. With n = 4 that gives
            ' 3500, equal to slot 1.
            If (InStr(VocalInstrumentSelectBox.Text, "Tabla") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Khanjira") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Mridangam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Ghatam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Percussion") <> 0) Then
                ' Percussion replaces the pick with 875 × n. For example, n = 3 gives 2625.
                CalculateStartpos = (875 * number_of_variations)
            End If
        ElseIf (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Dadra") = 0) And SlowButton8.Checked = True) Or (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Grooves6") = 0) And SlowButton8.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True And Not (InStr(ComboBox7.Text, "Grooves6") = 0) And RadioButton3.Checked = True) Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True And Not (InStr(ComboBox10.Text, "Grooves6") = 0) And RadioButton8.Checked = True) Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True And Not (InStr(ComboBox13.Text, "Grooves6") = 0) And RadioButton15.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True) And Not (InStr(ComboBox7.Text, "Dadra") = 0) And RadioButton3.Checked = True Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True) And Not (InStr(ComboBox10.Text, "Dadra") = 0) And RadioButton8.Checked = True Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True) And Not (InStr(ComboBox13.Text, "Dadra") = 0) And RadioButton15.Checked = True Then
            ' Slow for Dadra or Grooves6 uses a 6000 base, the smallest of all the families. For
            ' example, n = 3 gives 18000.
            CalculateStartpos = (6000 * number_of_variations)
            ' Dadra and Grooves6 share this test. These are the last branches before Else, so a
            ' text they do not match gets startpos_offset.
            If (InStr(VocalInstrumentSelectBox.Text, "Tabla") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Khanjira") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Mridangam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Ghatam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Percussion") <> 0) Then
                ' Percussion keeps 6000 × n, so n = 2 gives 12000 either way.
                CalculateStartpos = (6000 * number_of_variations)
            End If
        ElseIf (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Dadra") = 0) And MedButton9.Checked = True) Or (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Grooves6") = 0) And MedButton9.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True And Not (InStr(ComboBox7.Text, "Grooves6") = 0) And RadioButton1.Checked = True) Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True And Not (InStr(ComboBox10.Text, "Grooves6") = 0) And RadioButton6.Checked = True) Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True And Not (InStr(ComboBox13.Text, "Grooves6") = 0) And RadioButton11.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True) And Not (InStr(ComboBox7.Text, "Dadra") = 0) And RadioButton1.Checked = True Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True) And Not (InStr(ComboBox10.Text, "Dadra") = 0) And RadioButton6.Checked = True Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True) And Not (InStr(ComboBox13.Text, "Dadra") = 0) And RadioButton11.Checked = True Then
            ' Medium for the 6 family gives 3000 × n. For example, n = 3 gives 9000.
            CalculateStartpos = (3000 * number_of_variations)
            ' Same instrument test. Dadra Med for slot 2 needs RadioButton13 and RadioButton1 with
            ' the name in ComboBox7.
            If (InStr(VocalInstrumentSelectBox.Text, "Tabla") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Khanjira") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Mridangam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Ghatam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Percussion") <> 0) Then
                ' Percussion keeps 3000 × n, so n = 2 gives 6000 either way.
                CalculateStartpos = (3000 * number_of_variations)
            End If
        ElseIf (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Dadra") = 0) And FastButton7.Checked = True) Or (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Grooves6") = 0) And FastButton7.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True And Not (InStr(ComboBox7.Text, "Grooves6") = 0) And RadioButton2.Checked = True) Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True And Not (InStr(ComboBox10.Text, "Grooves6") = 0) And RadioButton7.Checked = True) Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True And Not (InStr(ComboBox13.Text, "Grooves6") = 0) And RadioButton12.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True) And Not (InStr(ComboBox7.Text, "Dadra") = 0) And RadioButton2.Checked = True Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True) And Not (InStr(ComboBox10.Text, "Dadra") = 0) And RadioButton7.Checked = True Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True) And Not (InStr(ComboBox13.Text, "Dadra") = 0) And RadioButton12.Checked = True Then
            ' Fast for the 6 family gives 6000 + 3000 × (randomNum1 − 1): 6000, 9000, 12000,
            ' 15000, 18000.
            If randomNum1 = 1 Then
                ' Fast slot 1 for the 6 family is one 6000 base, which is 3000 × 2.
                CalculateStartpos = 6000
            ElseIf randomNum1 = 2 Then
                ' randomNum1 = 2 gives 9000, equal to Med with n = 3.
                CalculateStartpos = 9000
            ElseIf randomNum1 = 3 Then
                ' randomNum1 = 3 gives 12000, equal to Slow with n = 2.
                CalculateStartpos = 12000
            ElseIf randomNum1 = 4 Then
                ' randomNum1 = 4 gives 15000, which is 3000 × 5.
                CalculateStartpos = 15000
            ElseIf randomNum1 = 5 Then
                ' randomNum1 = 5 gives 18000, equal to Slow with n = 3.
                CalculateStartpos = 18000
            End If
            ' The check follows the table, so percussion yields 1500 × n and randomNum1 plays no
            ' part.
            If (InStr(VocalInstrumentSelectBox.Text, "Tabla") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Khanjira") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Mridangam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Ghatam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Percussion") <> 0) Then
                ' Percussion replaces the pick with 1500 × n. For example, n = 3 gives 4500.
                CalculateStartpos = (1500 * number_of_variations)
            End If
        ElseIf (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Dadra") = 0) And FasterButton6.Checked = True) Or (CalculateStartpos_index = 1 And SimpleVariationOnButton.Checked = True And Not (InStr(TaalSelectBox.Text, "Grooves6") = 0) And FasterButton6.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True And Not (InStr(ComboBox7.Text, "Grooves6") = 0) And RadioButton26.Checked = True) Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True And Not (InStr(ComboBox10.Text, "Grooves6") = 0) And RadioButton27.Checked = True) Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True And Not (InStr(ComboBox13.Text, "Grooves6") = 0) And RadioButton28.Checked = True) Or (CalculateStartpos_index = 2 And RadioButton13.Checked = True) And Not (InStr(ComboBox7.Text, "Dadra") = 0) And RadioButton26.Checked = True Or (CalculateStartpos_index = 3 And RadioButton4.Checked = True) And Not (InStr(ComboBox10.Text, "Dadra") = 0) And RadioButton27.Checked = True Or (CalculateStartpos_index = 4 And RadioButton9.Checked = True) And Not (InStr(ComboBox13.Text, "Dadra") = 0) And RadioButton28.Checked = True Then
            ' Faster for the 6 family gives 3000 + 1500 × (randomNum1 − 1), from 3000 up to 9000.
            If randomNum1 = 1 Then
                ' Faster slot 1 for the 6 family is 3000, half a base.
                CalculateStartpos = 3000
            ElseIf randomNum1 = 2 Then
                ' randomNum1 = 2 gives 4500, which is 1500 × 3.
                CalculateStartpos = 4500
            ElseIf randomNum1 = 3 Then
                ' randomNum1 = 3 gives 6000, one base.
                CalculateStartpos = 6000
            ElseIf randomNum1 = 4 Then
                ' randomNum1 = 4 gives 7500, which is 1500 × 5.
                CalculateStartpos = 7500
            ElseIf randomNum1 = 5 Then
                ' randomNum1 = 5 gives 9000, which is 1500 × 6, the top Faster value for this
                ' family.
                CalculateStartpos = 9000
            End If
            ' Percussion replaces the slot with 750 × n, an eighth of 6000. With n = 4 that gives
            ' 3000, equal to slot 1.
            If (InStr(VocalInstrumentSelectBox.Text, "Tabla") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Khanjira") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Mridangam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Ghatam") <> 0) Or (InStr(VocalInstrumentSelectBox.Text, "Percussion") <> 0) Then
                ' Percussion replaces the pick with 750 × n. For example, n = 3 gives 2250.
                CalculateStartpos = (750 * number_of_variations)
            End If
        Else
            ' Reached by any selection no branch above accepts. That includes taal text containing
            ' none of the listed names, empty text (InStr finds nothing in it), variation mode off
            ' with plain mode also off, no tempo button checked, or an index outside 1 to 5. All
            ' of these start at startpos_offset.
            CalculateStartpos = startpos_offset
        End If
    End Function

End Class
