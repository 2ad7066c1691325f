Module Funktionen


    ''' <summary>
    ''' Only direct children are searched, not nested controls. The result is an index into
    ''' CurrentControl.Controls.
    ''' </summary>
    Public Function FindControl(ByVal ControlName As String, ByVal CurrentControl As Control) As Integer
        For Each e As Control In CurrentControl.Controls
            With CType(e, Control)
                If .Name = ControlName Then
                    Return CurrentControl.Controls.IndexOf(e)
                End If
            End With
        Next
    End Function
End Module
