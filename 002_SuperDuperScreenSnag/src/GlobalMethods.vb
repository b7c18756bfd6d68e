''' <summary>
''' Returns the text between the first "[" and the last "]" of a Color's string form; for example,
''' "Color [Red]" gives "Red". If either bracket is missing, the whole string is returned.
''' </summary>
Module GlobalMethods

    Friend Function GetColorName(ByVal Color As System.Drawing.Color) As String
        Dim S As String
        S = Color.ToString

        Dim Start As Integer
        Start = S.IndexOf("["c)

        Dim Finish As Integer
        Finish = S.LastIndexOf("]"c)

        If Not (Start = -1) And Not (Finish = -1) Then
            Start += 1
            Return S.Substring(Start, Finish - Start)
        Else
            Return S
        End If
    End Function

End Module
