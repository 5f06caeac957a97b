' Stand-in for Blogger's server: starts the local server on the port and data file given on the command line.

''' <summary>
''' Runs the server until the process is ended. Arguments: port dataFile.
''' </summary>
Module Program

    Sub Main(ByVal args As String())
        Dim blogger As New Server(Integer.Parse(args(0)), args(1))
        blogger.Start()
        Console.WriteLine("Listening on http://127.0.0.1:" & blogger.Port.ToString & "/")
        Thread.Sleep(Timeout.Infinite)
    End Sub

End Module
