' Example: what a caller of the library does. It asks the wsbook service for the market books of
' the ids given on the command line, prints them, then prints the first id's catalogue entry.
Module Program

    Sub Main(ByVal args() As String)
        If args.Length = 0 Then
            Console.WriteLine("Usage: Example.exe <market id> [<market id> ...]")
            Return
        End If
        Dim client As New wsbook()
        Try
            For Each book As MarketBook In client.GDNew2("", args, 0, "", "", "", "")
                Console.WriteLine("Market " & book.MarketId)
                For Each runner As Runner In book.Runners
                    Console.WriteLine("  {0}  {1}  back {2}  lay {3}", runner.RunnerName, runner.Status,
                                      FirstPrice(runner.ExchangePrices?.AvailableToBack), FirstPrice(runner.ExchangePrices?.AvailableToLay))
                Next
            Next
            Console.WriteLine(client.GetTheMarketCateloge(args(0), 0).marketDsc)
        Catch ex As Web.Services.Protocols.SoapException
            Console.WriteLine(ex.Message)
        End Try
    End Sub

    Private Function FirstPrice(ByVal ladder() As PriceSize) As String
        If ladder Is Nothing OrElse ladder.Length = 0 Then Return "-"
        Return ladder(0).Price.ToString(Globalization.CultureInfo.InvariantCulture)
    End Function
End Module
