''' <summary>
''' Stand-in for the system's web browser, a host. Mono's Process.Start runs a web address as a program
''' path ("http:" then the host), which stubs/browser links here; this shows the address it was started
''' for on standard output, and appends it to the file named by SP37_BROWSER_LOG when that is set.
''' </summary>
Module BrowserStandIn
    Sub Main(ByVal args() As String)
        Dim address As String = args(0).Substring(args(0).IndexOf("http:"))
        Console.WriteLine("browser stand-in: " & address)
        Dim log As String = Environment.GetEnvironmentVariable("SP37_BROWSER_LOG")
        If log <> "" Then IO.File.AppendAllText(log, address & vbLf)
    End Sub
End Module
