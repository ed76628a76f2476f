' Formats a TimeSpan as hours, minutes and seconds text, skipping zero units, though seconds
' always appear for spans under a minute.
Namespace ActivityMonitor
Module Utils
    Public Function TimespanToString(ByVal ts As TimeSpan) As String
        Dim retVal As String = ""
        ' Days are folded into hours, since Hours only runs 0 to 23.
        Dim totalHours As Long = CLng(ts.Days) * 24 + ts.Hours
        If totalHours >= 1 Then
            retVal += CStr(totalHours) + " hr, "
        End If
        If ts.Minutes >= 1 Then
            retVal += ts.Minutes & IIf(ts.Minutes > 1, " minutos, ", " minuto, ")
        End If
        If ts.TotalSeconds < 60 OrElse ts.Seconds <> 0 Then
            retVal += ts.Seconds & IIf(ts.Seconds > 1, " segundos", " segundo")
        End If
        ' Strips the trailing separator left when seconds are skipped, so 2h 5m 0s gives "2 hr, 5
        ' minutos".
        retVal = retVal.Trim(" "c, ","c)
        Return retVal
    End Function
End Module
End Namespace
