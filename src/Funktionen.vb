Module Funktionen


    ''' <summary>
    ''' Only direct children are searched, not nested controls. The result is an index into
    ''' CurrentControl.Controls, or -1 when no child has that name.
    ''' </summary>
    Public Function FindControl(ByVal ControlName As String, ByVal CurrentControl As Control) As Integer
        For Each e As Control In CurrentControl.Controls
            With e
                If .Name = ControlName Then
                    Return CurrentControl.Controls.IndexOf(e)
                End If
            End With
        Next
        Return -1
    End Function

    ''' <summary>
    ''' The time since the job started, as hours:minutes:seconds.
    ''' </summary>
    Public Function laufzeit(ByVal job As Job) As String
        Dim dauer As TimeSpan = Now - job.start_time
        Return Int(dauer.TotalHours) & ":" & Format(dauer.Minutes, "00") & ":" & Format(dauer.Seconds, "00")
    End Function
End Module
