Public Module functions

    ''' <summary>
    ''' Retourne un string permettant d'obtenir le lien vers le bureau de l'utilisateur courant.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function GetSpecialFolder() As String
        Dim SpecialFolder As String
        SpecialFolder = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
        ' Ensures the path ends with a backslash so callers can append a file name directly.
        If SpecialFolder.Substring(SpecialFolder.Length - 1, 1) <> "\" Then
            SpecialFolder = SpecialFolder & "\"
        End If
        GetSpecialFolder = SpecialFolder

    End Function
    ''' <summary>
    ''' Cette methode est utile pour converture un string en String valide
    ''' </summary>
    ''' <param name="text"></param>
    ''' <param name="ValidChars"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FilterString(ByRef text As String, ByRef ValidChars As String) As String
        FilterString = text

        Try
            'Valid characters
            Dim filtered As String, index As Integer

            filtered = ""

            For index = 0 To text.Length - 1
                ' Keeps a character only if it appears somewhere in ValidChars, in its original
                ' order. For example, "a-b!" with ValidChars "ab" gives "ab".
                If ValidChars.IndexOf(text.Chars(index)) >= 0 Then
                    filtered = filtered & text.Substring(index, 1)
                End If
            Next

            'Save it
            FilterString = filtered
        Catch exp As Exception
            ' On any exception, for instance when text or ValidChars is Nothing, the input is
            ' returned unfiltered.
            FilterString = text
        End Try

    End Function
    ''' <summary>
    ''' Vérifie si le dossier existe
    ''' </summary>
    ''' <param name="Fname"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FileExists(ByRef Fname As String) As Boolean
        ' An empty name returns False before the file system is queried.
        If Fname = "" Then
            FileExists = False
            Return False
        End If

        ' This checks for a directory, so an existing plain file still gives False.
        FileExists = IO.Directory.Exists(Fname)

    End Function
    ''' <summary>
    ''' retourne le statut du téléchargement en lettre  à partir d'un integer
    ''' sequence des statuts.
    ''' http://curl.haxx.se/libcurl/c/libcurl-errors.html
    ''' </summary>
    ''' <param name="status"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function getStatusDownload(status As Integer) As String
        ' The numbers follow libcurl's error codes.
        Select Case status
            Case 0
                getStatusDownload = "SUCCESS"
            Case 1
                getStatusDownload = "UNSUPPORTED PROTOCOL"
            Case 2
                getStatusDownload = "INIT FAILED"
            Case 3
                getStatusDownload = "URL MALFORMAT"
            Case 4
                getStatusDownload = "UNSUPPORTED"
            Case 5
                getStatusDownload = "COULDNT RESOLVE PROXY"
            Case 6
                getStatusDownload = "COULDNT RESOLVE HOST"
            Case 7
                getStatusDownload = "COULDNT CONNECT"
            Case 9
                getStatusDownload = "REMOTE ACCESS DENIED"
            Case 18
                getStatusDownload = "PARTIAL FILE ERROR"
            Case 21
                getStatusDownload = "QUOTE ERROR"
            Case 22
                getStatusDownload = "HTTP RETURNED ERROR"
            Case 23
                getStatusDownload = "WRITE ERROR"
            Case 26
                getStatusDownload = "READ ERROR"
            Case 27
                getStatusDownload = "OUT OF MEMORY"
            Case 28
                getStatusDownload = "OPERATION TIMEDOUT"
            Case 33
                getStatusDownload = "RANGE ERROR"
            Case 34
                getStatusDownload = "HTTP POST ERROR"
            Case 36
                getStatusDownload = "BAD DOWNLOAD RESUME"
            Case 37
                getStatusDownload = "FILE COULDNT READ FILE"
            Case 42
                getStatusDownload = "ABORTED"
            Case 47
                getStatusDownload = "TOO MANY REDIRECTS"
            Case 48
                getStatusDownload = "UNKNOWN OPTION"
            Case 52
                getStatusDownload = "GOT NOTHING"
            Case 56
                getStatusDownload = "RECV ERROR"
            Case 61
                getStatusDownload = "BAD CONTENT ENCODING"
            Case 63
                getStatusDownload = "FILESIZE EXCEEDED"
            Case 78
                getStatusDownload = "REMOTE FILE NOT FOUND"
            ' Any code not listed above, such as 8, falls through to this text.
            Case Else
                getStatusDownload = "UNKNOWN STATUS"
        End Select
    End Function

    ''' <summary>
    ''' retourne un string formaté du temps hh:mm:ss à partir du nombre de secondes passé en parametre
    ''' </summary>
    ''' <param name="val"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function timeToString(val As Long) As String
        Dim ts As TimeSpan
        Dim hr, mn, sc As Integer

        ' A negative count is shown as zero time rather than as a negative duration.
        If val < 0 Then
            Return "00:00:00"
        End If

        ' The hours count whole days too: 3725 gives "01:02:05" and 90061 gives "25:01:01".
        ts = TimeSpan.FromSeconds(val)
        hr = ts.Days * 24 + ts.Hours
        mn = ts.Minutes
        sc = ts.Seconds

        timeToString = String.Format("{0:00}:{1:00}:{2:00}", hr, mn, sc)

    End Function

End Module
