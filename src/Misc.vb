''' <summary>
''' Helpers that pick the larger or smaller of two late-bound values, and that cut a path string
''' down to its directory part.
''' </summary>
Module Misc

    Function Maximum(ByVal a, ByVal b)
        ' Ties fall to the Else branch, so b is returned when the values are equal.
        If a > b Then
            Maximum = a
        Else
            Maximum = b
        End If
    End Function

    Function Minimum(ByVal a, ByVal b)
        If a < b Then
            Minimum = a
        Else
            Minimum = b
        End If
    End Function

    Function GetPath(ByVal s As String)
        Dim temp = ""
        ' For "logs\app.txt" with a backslash separator, p is 4 and the result is "logs".
        Dim p = s.LastIndexOf(System.IO.Path.DirectorySeparatorChar)
        ' No separator, or one only at index 0, gives an empty string.
        If p > 0 Then
            temp = s.Substring(0, p)
        End If
        GetPath = temp
    End Function

End Module
