''' <summary>
''' Starts a new process from the given URL string via Process.Start.
''' </summary>
Module MyHttp
    Public Sub InterviewHttp(URL As String)
        System.Diagnostics.Process.Start(URL)
    End Sub
End Module
