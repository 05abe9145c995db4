' Stand-in for the outside wsbook SOAP service, which can't be had here. It is not the real
' service: it answers the library's own calls from the markets in markets.xml beside it.
' Usage: wsbook.exe [prefix], by default http://localhost:8080/ (the setting's default address).
Module Program

    Sub Main(ByVal args() As String)
        Dim prefix As String = If(args.Length > 0, args(0), "http://localhost:8080/")
        Dim service As New Service(prefix)
        service.Start()
        Console.WriteLine("wsbook stand-in listening on " & prefix & "wsbook.asmx")
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub
End Module
