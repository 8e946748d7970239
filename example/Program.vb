' Example: calls the function that the first argument names on the other arguments.
Module Program

    Sub Main(args As String())
        Select Case args(0)
            Case "desktop"
                Console.WriteLine(GetSpecialFolder())
            Case "filter"
                Console.WriteLine(FilterString(args(1), args(2)))
            Case "exists"
                Console.WriteLine(FileExists(args(1)))
            Case "status"
                Console.WriteLine(getStatusDownload(args(1)))
            Case "time"
                Console.WriteLine(timeToString(args(1)))
        End Select
    End Sub

End Module
