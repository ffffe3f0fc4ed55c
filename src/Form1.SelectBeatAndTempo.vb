Imports System.Media
Imports System.Runtime.InteropServices
Imports System.Windows.Forms

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets beat_per_cycle and tempo_cycle_ms from a rhythm cycle name and a speed label. Every
    ''' branch sets both fields, so afterwards beat_per_cycle is always between 1 and 16 and
    ''' tempo_cycle_ms between 1 and 16000. A cycle's length is its beat count times a fixed
    ''' per-beat time for the speed: Slow 1000 ms, Med 500 ms, Fast 250 ms, Faster 125 ms (60, 120,
    ''' 240 and 480 beats per minute). Each step up halves the cycle. For example, Tintaal has 16
    ''' beats and runs 16000, 8000, 4000 and 2000 ms, and Dadra has 6 beats and runs 6000, 3000,
    ''' 1500 and 750 ms. Any new entry should keep tempo_cycle_ms equal to beats times that per-beat
    ''' time, or its speed will not line up with the other cycles at the same setting.
    ''' </summary>
    Private Sub SelectBeatAndTempo(ByVal Taal As String, ByVal Speed As String)

        ' Branches are tried top to bottom and the first match wins, so put a more specific name
        ' or groove above any shorter one it contains. The rhythm cycle is matched by InStr, so
        ' Taal only has to contain the name ("Grooves7" or a longer label holding "Rupak" both
        ' count). Speed is compared with =, so it must equal "Slow", "Med", "Fast" or "Faster"
        ' exactly; "Faster" never matches a "Fast" branch, and a label like "Medium" matches
        ' nothing. Each cycle is named by itself or by its "GroovesN" twin, where N is the beat
        ' count. Several cycles share a count (Chautaal and Ektaal at 12, four cycles at 14,
        ' Adhataal and Tintaal at 16), so a groove string reaches only the first branch that names
        ' it. That is harmless while the twin branches carry identical numbers. A Taal of Nothing
        ' makes InStr return 0, and a Speed of Nothing equals none of the four labels, so either
        ' case falls through to the Else.
        If (InStr(Taal, "Dadra") <> 0 And Speed = "Med") Or (InStr(Taal, "Grooves6") <> 0 And Speed = "Med") Then
            'beat in cycle
            beat_per_cycle = 6

            'Tempo in Millisecs (Guide)
            tempo_cycle_ms = 3000 ' med

        ElseIf (InStr(Taal, "Rupak") <> 0 And Speed = "Med") Or (InStr(Taal, "Grooves7") <> 0 And Speed = "Med") Then
            'beat in cycle
            beat_per_cycle = 7

            'Tempo in Millisecs (Guide)
            tempo_cycle_ms = 3500 ' med

        ElseIf (InStr(Taal, "Keherwa") <> 0 And Speed = "Med") Or (InStr(Taal, "Grooves8") <> 0 And Speed = "Med") Then
            'beat in cycle
            beat_per_cycle = 8

            'Tempo in Millisecs (Guide)
            tempo_cycle_ms = 4000 ' med

        ElseIf (InStr(Taal, "Bhajan") <> 0 And Speed = "Med") Or (InStr(Taal, "Grooves8") <> 0 And Speed = "Med") Then
            'beat in cycle
            beat_per_cycle = 8

            'Tempo in Millisecs (Guide)
            tempo_cycle_ms = 4000 ' med

        ElseIf (InStr(Taal, "Matta") <> 0 And Speed = "Med") Or (InStr(Taal, "Grooves9") <> 0 And Speed = "Med") Then
            'beat in cycle
            beat_per_cycle = 9

            'Tempo in Millisecs (Guide)
            tempo_cycle_ms = 4500 ' med

        ElseIf (InStr(Taal, "Jhaaptaal") <> 0 And Speed = "Med") Or (InStr(Taal, "Grooves10") <> 0 And Speed = "Med") Then
            'beat in cycle
            beat_per_cycle = 10

            'Tempo in Millisecs (Guide)
            tempo_cycle_ms = 5000 ' med

        ElseIf (InStr(Taal, "Chartaalsawari") <> 0 And Speed = "Med") Or (InStr(Taal, "Grooves11") <> 0 And Speed = "Med") Then
            'beat in cycle
            beat_per_cycle = 11

            'Tempo in Millisecs (Guide)
            tempo_cycle_ms = 5500 ' med

        ElseIf (InStr(Taal, "Chautaal") <> 0 And Speed = "Med") Or (InStr(Taal, "Grooves12") <> 0 And Speed = "Med") Then
            'beat in cycle
            beat_per_cycle = 12

            'Tempo in Millisecs (Guide)
            tempo_cycle_ms = 6000 ' med

        ElseIf (InStr(Taal, "Ektaal") <> 0 And Speed = "Med") Or (InStr(Taal, "Grooves12") <> 0 And Speed = "Med") Then
            'beat in cycle
            beat_per_cycle = 12

            'Tempo in Millisecs (Guide)
            tempo_cycle_ms = 6000 ' med

        ElseIf (InStr(Taal, "Adachautaal") <> 0 And Speed = "Med") Or (InStr(Taal, "Grooves14") <> 0 And Speed = "Med") Then
            'beat in cycle
            beat_per_cycle = 14

            'Tempo in Millisecs (Guide)
            tempo_cycle_ms = 7000 ' med

        ElseIf (InStr(Taal, "Deepchandi") <> 0 And Speed = "Med") Or (InStr(Taal, "Grooves14") <> 0 And Speed = "Med") Then
            'beat in cycle
            beat_per_cycle = 14

            'Tempo in Millisecs (Guide)
            tempo_cycle_ms = 7000 ' med

        ElseIf (InStr(Taal, "Jhoomra") <> 0 And Speed = "Med") Or (InStr(Taal, "Grooves14") <> 0 And Speed = "Med") Then
            'beat in cycle
            beat_per_cycle = 14

            'Tempo in Millisecs (Guide)
            tempo_cycle_ms = 7000 ' med

        ElseIf (InStr(Taal, "Dhamar") <> 0 And Speed = "Med") Or (InStr(Taal, "Grooves14") <> 0 And Speed = "Med") Then
            'beat in cycle
            beat_per_cycle = 14

            'Tempo in Millisecs (Guide)
            tempo_cycle_ms = 7000 ' med

        ElseIf (InStr(Taal, "Panchamsawari") <> 0 And Speed = "Med") Or (InStr(Taal, "Grooves15") <> 0 And Speed = "Med") Then
            'beat in cycle
            beat_per_cycle = 15

            'Tempo in Millisecs (Guide)
            tempo_cycle_ms = 7500 ' med

        ElseIf (InStr(Taal, "Tintaal") <> 0 And Speed = "Med") Or (InStr(Taal, "Grooves16") <> 0 And Speed = "Med") Then
            'beat in cycle
            beat_per_cycle = 16

            'Tempo in Millisecs (Guide)
            tempo_cycle_ms = 8000 ' med

        ElseIf (InStr(Taal, "Adhataal") <> 0 And Speed = "Med") Or (InStr(Taal, "Grooves16") <> 0 And Speed = "Med") Then
            'beat in cycle
            beat_per_cycle = 16

            'Tempo in Millisecs (Guide)
            tempo_cycle_ms = 8000 ' med

            '############## Slow Speed ######################
        ElseIf (InStr(Taal, "Dadra") <> 0 And Speed = "Slow") Or (InStr(Taal, "Grooves6") <> 0 And Speed = "Slow") Then
            'beat in cycle
            beat_per_cycle = 6

            'Tempo in Millisecs (Guide)
            tempo_cycle_ms = 6000 ' slow

        ElseIf (InStr(Taal, "Rupak") <> 0 And Speed = "Slow") Or (InStr(Taal, "Grooves7") <> 0 And Speed = "Slow") Then
            'beat in cycle
            beat_per_cycle = 7

            'Tempo in Millisecs (Guide)
            tempo_cycle_ms = 7000 ' slow

        ElseIf (InStr(Taal, "Keherwa") <> 0 And Speed = "Slow") Or (InStr(Taal, "Grooves8") <> 0 And Speed = "Slow") Then
            'beat in cycle
            beat_per_cycle = 8

            'Tempo in Millisecs (Guide)
            tempo_cycle_ms = 8000 ' slow

        ElseIf (InStr(Taal, "Bhajan") <> 0 And Speed = "Slow") Or (InStr(Taal, "Grooves8") <> 0 And Speed = "Slow") Then
            'beat in cycle
            beat_per_cycle = 8

            'Tempo in Millisecs (Guide)
            tempo_cycle_ms = 8000 ' slow

        ElseIf (InStr(Taal, "Matta") <> 0 And Speed = "Slow") Or (InStr(Taal, "Grooves9") <> 0 And Speed = "Slow") Then
            'beat in cycle
            beat_per_cycle = 9

            'Tempo in Millisecs (Guide)
            tempo_cycle_ms = 9000 ' slow

        ElseIf (InStr(Taal, "Jhaaptaal") <> 0 And Speed = "Slow") Or (InStr(Taal, "Grooves10") <> 0 And Speed = "Slow") Then
            'beat in cycle
            beat_per_cycle = 10

            'Tempo in Millisecs (Guide)
            tempo_cycle_ms = 10000 ' slow

        ElseIf (InStr(Taal, "Chartaalsawari") <> 0 And Speed = "Slow") Or (InStr(Taal, "Grooves11") <> 0 And Speed = "Slow") Then
            'beat in cycle
            beat_per_cycle = 11

            'Tempo in Millisecs (Guide)
            tempo_cycle_ms = 11000 ' slow

        ElseIf (InStr(Taal, "Chautaal") <> 0 And Speed = "Slow") Or (InStr(Taal, "Grooves12") <> 0 And Speed = "Slow") Then
            'beat in cycle
            beat_per_cycle = 12

            'Tempo in Millisecs (Guide)
            tempo_cycle_ms = 12000 ' slow

        ElseIf (InStr(Taal, "Ektaal") <> 0 And Speed = "Slow") Or (InStr(Taal, "Grooves12") <> 0 And Speed = "Slow") Then
            'beat in cycle
            beat_per_cycle = 12

            'Tempo in Millisecs (Guide)
            tempo_cycle_ms = 12000 ' slow

        ElseIf (InStr(Taal, "Adachautaal") <> 0 And Speed = "Slow") Or (InStr(Taal, "Grooves14") <> 0 And Speed = "Slow") Then
            'beat in cycle
            beat_per_cycle = 14

            'Tempo in Millisecs (Guide)
            tempo_cycle_ms = 14000 ' slow

        ElseIf (InStr(Taal, "Deepchandi") <> 0 And Speed = "Slow") Or (InStr(Taal, "Grooves14") <> 0 And Speed = "Slow") Then
            'beat in cycle
            beat_per_cycle = 14

            'Tempo in Millisecs (Guide)
            tempo_cycle_ms = 14000 ' slow

        ElseIf (InStr(Taal, "Jhoomra") <> 0 And Speed = "Slow") Or (InStr(Taal, "Grooves14") <> 0 And Speed = "Slow") Then
            'beat in cycle
            beat_per_cycle = 14

            'Tempo in Millisecs (Guide)
            tempo_cycle_ms = 14000 ' slow

        ElseIf (InStr(Taal, "Dhamar") <> 0 And Speed = "Slow") Or (InStr(Taal, "Grooves14") <> 0 And Speed = "Slow") Then
            'beat in cycle
            beat_per_cycle = 14

            'Tempo in Millisecs (Guide)
            tempo_cycle_ms = 14000 ' slow

        ElseIf (InStr(Taal, "Panchamsawari") <> 0 And Speed = "Slow") Or (InStr(Taal, "Grooves15") <> 0 And Speed = "Slow") Then
            'beat in cycle
            beat_per_cycle = 15

            'Tempo in Millisecs (Guide)
            tempo_cycle_ms = 15000 ' slow

        ElseIf (InStr(Taal, "Adhataal") <> 0 And Speed = "Slow") Or (InStr(Taal, "Grooves16") <> 0 And Speed = "Slow") Then
            'beat in cycle
            beat_per_cycle = 16

            'Tempo in Millisecs (Guide)
            tempo_cycle_ms = 16000 ' slow

        ElseIf (InStr(Taal, "Tintaal") <> 0 And Speed = "Slow") Or (InStr(Taal, "Grooves16") <> 0 And Speed = "Slow") Then
            'beat in cycle
            beat_per_cycle = 16

            'Tempo in Millisecs (Guide)
            tempo_cycle_ms = 16000 ' slow

            '############## Fast Speed ######################
        ElseIf (InStr(Taal, "Dadra") <> 0 And Speed = "Fast") Or (InStr(Taal, "Grooves6") <> 0 And Speed = "Fast") Then
            'beat in cycle
            beat_per_cycle = 6

            'Tempo in Millisecs (Guide)
            tempo_cycle_ms = 1500 ' fast

        ElseIf (InStr(Taal, "Rupak") <> 0 And Speed = "Fast") Or (InStr(Taal, "Grooves7") <> 0 And Speed = "Fast") Then
            'beat in cycle
            beat_per_cycle = 7

            'Tempo in Millisecs (Guide)
            tempo_cycle_ms = 1750 ' fast

        ElseIf (InStr(Taal, "Keherwa") <> 0 And Speed = "Fast") Or (InStr(Taal, "Grooves8") <> 0 And Speed = "Fast") Then
            'beat in cycle
            beat_per_cycle = 8

            'Tempo in Millisecs (Guide)
            tempo_cycle_ms = 2000 ' fast

        ElseIf (InStr(Taal, "Bhajan") <> 0 And Speed = "Fast") Or (InStr(Taal, "Grooves8") <> 0 And Speed = "Fast") Then
            'beat in cycle
            beat_per_cycle = 8

            'Tempo in Millisecs (Guide)
            tempo_cycle_ms = 2000 ' fast

        ElseIf (InStr(Taal, "Matta") <> 0 And Speed = "Fast") Or (InStr(Taal, "Grooves9") <> 0 And Speed = "Fast") Then
            'beat in cycle
            beat_per_cycle = 9

            'Tempo in Millisecs (Guide)
            tempo_cycle_ms = 2250 ' fast

        ElseIf (InStr(Taal, "Jhaaptaal") <> 0 And Speed = "Fast") Or (InStr(Taal, "Grooves10") <> 0 And Speed = "Fast") Then
            'beat in cycle
            beat_per_cycle = 10

            'Tempo in Millisecs (Guide)
            tempo_cycle_ms = 2500 ' fast

        ElseIf (InStr(Taal, "Chartaalsawari") <> 0 And Speed = "Fast") Or (InStr(Taal, "Grooves11") <> 0 And Speed = "Fast") Then
            'beat in cycle
            beat_per_cycle = 11

            'Tempo in Millisecs (Guide)
            tempo_cycle_ms = 2750 ' fast

        ElseIf (InStr(Taal, "Chautaal") <> 0 And Speed = "Fast") Or (InStr(Taal, "Grooves11") <> 0 And Speed = "Fast") Then
            'beat in cycle
            beat_per_cycle = 12

            'Tempo in Millisecs (Guide)
            tempo_cycle_ms = 3000 ' fast

        ElseIf (InStr(Taal, "Ektaal") <> 0 And Speed = "Fast") Or (InStr(Taal, "Grooves12") <> 0 And Speed = "Fast") Then
            'beat in cycle
            beat_per_cycle = 12

            'Tempo in Millisecs (Guide)
            tempo_cycle_ms = 3000 ' fast

        ElseIf (InStr(Taal, "Adachautaal") <> 0 And Speed = "Fast") Or (InStr(Taal, "Grooves14") <> 0 And Speed = "Fast") Then
            'beat in cycle
            beat_per_cycle = 14

            'Tempo in Millisecs (Guide)
            tempo_cycle_ms = 3500 ' fast

        ElseIf (InStr(Taal, "Deepchandi") <> 0 And Speed = "Fast") Or (InStr(Taal, "Grooves14") <> 0 And Speed = "Fast") Then
            'beat in cycle
            beat_per_cycle = 14

            'Tempo in Millisecs (Guide)
            tempo_cycle_ms = 3500 ' fast

        ElseIf (InStr(Taal, "Jhoomra") <> 0 And Speed = "Fast") Or (InStr(Taal, "Grooves14") <> 0 And Speed = "Fast") Then
            'beat in cycle
            beat_per_cycle = 14

            'Tempo in Millisecs (Guide)
            tempo_cycle_ms = 3500 ' fast

        ElseIf (InStr(Taal, "Dhamar") <> 0 And Speed = "Fast") Or (InStr(Taal, "Grooves14") <> 0 And Speed = "Fast") Then
            'beat in cycle
            beat_per_cycle = 14

            'Tempo in Millisecs (Guide)
            tempo_cycle_ms = 3500 ' fast

        ElseIf (InStr(Taal, "Panchamsawari") <> 0 And Speed = "Fast") Or (InStr(Taal, "Grooves15") <> 0 And Speed = "Fast") Then
            'beat in cycle
            beat_per_cycle = 15

            'Tempo in Millisecs (Guide)
            tempo_cycle_ms = 3750 ' fast
        ElseIf (InStr(Taal, "Adhataal") <> 0 And Speed = "Fast") Or (InStr(Taal, "Grooves16") <> 0 And Speed = "Fast") Then
            'beat in cycle
            beat_per_cycle = 16

            'Tempo in Millisecs (Guide)
            tempo_cycle_ms = 4000 ' fast

        ElseIf (InStr(Taal, "Tintaal") <> 0 And Speed = "Fast") Or (InStr(Taal, "Grooves16") <> 0 And Speed = "Fast") Then
            'beat in cycle
            beat_per_cycle = 16

            'Tempo in Millisecs (Guide)
            tempo_cycle_ms = 4000 ' fast
            '############## Faster Speed ######################
        ElseIf (InStr(Taal, "Dadra") <> 0 And Speed = "Faster") Or (InStr(Taal, "Grooves6") <> 0 And Speed = "Faster") Then
            'beat in cycle
            beat_per_cycle = 6

            'Tempo in Millisecs (Guide)
            tempo_cycle_ms = 750 ' Faster

        ElseIf (InStr(Taal, "Rupak") <> 0 And Speed = "Faster") Or (InStr(Taal, "Grooves7") <> 0 And Speed = "Faster") Then
            'beat in cycle
            beat_per_cycle = 7

            'Tempo in Millisecs (Guide)
            tempo_cycle_ms = 875 ' Faster

        ElseIf (InStr(Taal, "Keherwa") <> 0 And Speed = "Faster") Or (InStr(Taal, "Grooves8") <> 0 And Speed = "Faster") Then
            'beat in cycle
            beat_per_cycle = 8

            'Tempo in Millisecs (Guide)
            tempo_cycle_ms = 1000 ' Faster

        ElseIf (InStr(Taal, "Bhajan") <> 0 And Speed = "Faster") Or (InStr(Taal, "Grooves8") <> 0 And Speed = "Faster") Then
            'beat in cycle
            beat_per_cycle = 8

            'Tempo in Millisecs (Guide)
            tempo_cycle_ms = 1000 ' Faster

        ElseIf (InStr(Taal, "Matta") <> 0 And Speed = "Faster") Or (InStr(Taal, "Grooves9") <> 0 And Speed = "Faster") Then
            'beat in cycle
            beat_per_cycle = 9

            'Tempo in Millisecs (Guide)
            tempo_cycle_ms = 1125 ' Faster

        ElseIf (InStr(Taal, "Jhaaptaal") <> 0 And Speed = "Faster") Or (InStr(Taal, "Grooves10") <> 0 And Speed = "Faster") Then
            'beat in cycle
            beat_per_cycle = 10

            'Tempo in Millisecs (Guide)
            tempo_cycle_ms = 1250 ' Faster

        ElseIf (InStr(Taal, "Chartaalsawari") <> 0 And Speed = "Faster") Or (InStr(Taal, "Grooves11") <> 0 And Speed = "Faster") Then
            'beat in cycle
            beat_per_cycle = 11

            'Tempo in Millisecs (Guide)
            tempo_cycle_ms = 1375 ' Faster

        ElseIf (InStr(Taal, "Chautaal") <> 0 And Speed = "Faster") Or (InStr(Taal, "Grooves12") <> 0 And Speed = "Faster") Then
            'beat in cycle
            beat_per_cycle = 12

            'Tempo in Millisecs (Guide)
            tempo_cycle_ms = 1500 ' Faster

        ElseIf (InStr(Taal, "Ektaal") <> 0 And Speed = "Faster") Or (InStr(Taal, "Grooves12") <> 0 And Speed = "Faster") Then
            'beat in cycle
            beat_per_cycle = 12

            'Tempo in Millisecs (Guide)
            tempo_cycle_ms = 1500 ' Faster

        ElseIf (InStr(Taal, "Adachautaal") <> 0 And Speed = "Faster") Or (InStr(Taal, "Grooves14") <> 0 And Speed = "Faster") Then
            'beat in cycle
            beat_per_cycle = 14

            'Tempo in Millisecs (Guide)
            tempo_cycle_ms = 1750 ' Faster

        ElseIf (InStr(Taal, "Deepchandi") <> 0 And Speed = "Faster") Or (InStr(Taal, "Grooves14") <> 0 And Speed = "Faster") Then
            'beat in cycle
            beat_per_cycle = 14

            'Tempo in Millisecs (Guide)
            tempo_cycle_ms = 1750 ' Faster

        ElseIf (InStr(Taal, "Jhoomra") <> 0 And Speed = "Faster") Or (InStr(Taal, "Grooves14") <> 0 And Speed = "Faster") Then
            'beat in cycle
            beat_per_cycle = 14

            'Tempo in Millisecs (Guide)
            tempo_cycle_ms = 1750 ' Faster

        ElseIf (InStr(Taal, "Dhamar") <> 0 And Speed = "Faster") Or (InStr(Taal, "Grooves14") <> 0 And Speed = "Faster") Then
            'beat in cycle
            beat_per_cycle = 14

            'Tempo in Millisecs (Guide)
            tempo_cycle_ms = 1750 ' Faster

        ElseIf (InStr(Taal, "Panchamsawari") <> 0 And Speed = "Faster") Or (InStr(Taal, "Grooves15") <> 0 And Speed = "Faster") Then
            'beat in cycle
            beat_per_cycle = 15

            'Tempo in Millisecs (Guide)
            tempo_cycle_ms = 1875 ' Faster

        ElseIf (InStr(Taal, "Adhataal") <> 0 And Speed = "Faster") Or (InStr(Taal, "Grooves16") <> 0 And Speed = "Faster") Then
            'beat in cycle
            beat_per_cycle = 16

            'Tempo in Millisecs (Guide)
            tempo_cycle_ms = 2000 ' Faster

        ElseIf (InStr(Taal, "Tintaal") <> 0 And Speed = "Faster") Or (InStr(Taal, "Grooves16") <> 0 And Speed = "Faster") Then
            'beat in cycle
            beat_per_cycle = 16

            'Tempo in Millisecs (Guide)
            tempo_cycle_ms = 2000 ' Faster

        Else
            'safe value so as to halt execution
            tempo_cycle_ms = 1
            ' Both fields are overwritten even when nothing matched, so the values from an earlier
            ' valid choice do not carry over. A 1-beat cycle of 1 ms gives a per-beat time of 1 /
            ' 1 = 1 ms. beat_per_cycle is kept at 1 rather than 0, so it is never zero after this
            ' method returns.
            beat_per_cycle = 1
            ' MsgBox is modal and only appears after the fallback values are already set. Any code
            ' that runs once this method returns therefore sees 1 and 1, not the values from the
            ' earlier valid choice.
            MsgBox("Select a valid Taal")
        End If

    End Sub
End Class
