' Starts the stand-in of the fair's reception web service on a loopback prefix
' (default http://127.0.0.1:18080/) until the process is stopped.
Module Program
    Sub Main(args As String())
        Dim strPrefix = If(args.Length > 0, args(0), "http://127.0.0.1:18080/")
        Dim objService As New ReceptionService(strPrefix)
        objService.Start()
        Console.WriteLine("Reception stand-in listening on " & strPrefix)
        Thread.Sleep(Timeout.Infinite)
    End Sub
End Module
