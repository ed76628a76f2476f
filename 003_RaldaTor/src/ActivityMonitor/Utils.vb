Namespace ActivityMonitor
Module Utils
    Public Function TimespanToString(ByVal ts As TimeSpan) As String
        Dim retVal As String = ""
        ' Days are dropped, since Hours only runs 0 to 23.
        If ts.Hours >= 1 Then
            retVal += CStr(ts.Hours) + " hr, "
        End If
        If ts.Minutes >= 1 Then
            retVal += ts.Minutes & IIf(ts.Minutes > 1, " minutos, ", " minuto, ")
        End If
        ' Zero prints "0 segundo"; whole minutes or hours omit seconds, e.g. one hour gives "1
        ' hr".
        If ts.TotalSeconds < 60 OrElse ts.Seconds <> 0 Then
            retVal += ts.Seconds & IIf(ts.Seconds > 1, " segundos", " segundo")
        End If
        retVal = retVal.Trim(" "c, ","c)
        Return retVal
    End Function
End Module
End Namespace
