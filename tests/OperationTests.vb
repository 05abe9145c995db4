Imports System.Net.Sockets
Imports System.Reflection
Imports System.Threading.Tasks
Imports System.Web.Services.Protocols
Imports Xunit

''' <summary>Starts the stand-in service once, at the address that the setting names.</summary>
Public Class StandInFixture
    Implements IDisposable

    Private ReadOnly service As New StandIn.Service("http://localhost:8080/")

    Public Sub New()
        ' Start returns once the listener is open and its background accept loop is running, and
        ' each request is then answered on a thread-pool thread.
        service.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Closing the listener makes the pending GetContext throw, and the accept loop returns on
        ' that exception.
        service.Stop()
    End Sub
End Class

''' <summary>
''' IClassFixture makes xUnit build one StandInFixture for all tests in this class and dispose it
''' after the last one, so the port is bound only once.
''' </summary>
Public Class OperationTests
    Implements IClassFixture(Of StandInFixture)

    ''' <summary>
    ''' xUnit creates a new test class instance for each test, so the Url change in the cancel test
    ''' and the Completed handlers added by each test do not carry over to other tests.
    ''' </summary>
    Private ReadOnly client As New wsbook()

    ''' <summary>
    ''' Completed is raised on another thread. The handler completes the TaskCompletionSource, and
    ''' this waits for it for up to 30 seconds, so a missing event fails the test rather than
    ''' hanging it.
    ''' </summary>
    Private Shared Function Wait(Of T)(ByVal done As TaskCompletionSource(Of T)) As T
        Assert.True(done.Task.Wait(30000), "no Completed event")
        Return done.Task.Result
    End Function

    <Fact>
    Public Sub GD0ReturnsTheBookOfMarketN()
        Dim book As MarketBook = client.GD0(1, "1.101")
        Assert.Equal("1.101", book.MarketId)
        Assert.Equal({"Harbour Town", "Mill Lane", "The Draw"}, book.Runners.Select(Function(r) r.RunnerName))
        Dim first As Runner = book.Runners(0)
        Assert.Equal(47972L, first.SelectionId)
        Assert.Equal(2.1, first.ExchangePrices.AvailableToBack(0).Price)
        Assert.Equal(2.14, first.ExchangePrices.AvailableToLay(1).Price)
        Assert.Equal(2.08, first.StartingPrices.NearPrice)
        Assert.Equal(15230.5, first.TotalMatched)
        Assert.Equal(Side.Back, first.Orders(0).Side)
        Assert.Equal(Side.Lay, first.Matches(0).Side)
        Assert.Equal("M-1", first.Matches(0).matchId)
        Dim removed As Runner = book.Runners(2)
        Assert.Equal(RunnerStatus.Removed, removed.Status)
        ' Comparing in UTC keeps this check true whatever time zone the machine runs in.
        Assert.Equal(New Date(2026, 12, 14, 12, 0, 0, DateTimeKind.Utc), removed.RemovalDate.Value.ToUniversalTime())
        Assert.Null(removed.Handicap)
        Assert.Equal(0.0, removed.TotalMatched)
        Assert.Null(removed.Orders)

        ' The handler is added before the Async call so that a fast reply cannot raise the event
        ' before anyone listens.
        Dim done As New TaskCompletionSource(Of GD0CompletedEventArgs)()
        AddHandler client.GD0Completed, Sub(s, e) done.SetResult(e)
        client.GD0Async(1, "1.102")
        Assert.Equal(-1.5, Wait(done).Result.Runners(0).Handicap)
    End Sub

    <Fact>
    Public Sub GDNew3ReturnsTheBookOfScd()
        ' Only Scd, the first argument, picks the book, so the five string arguments that follow
        ' can hold anything here.
        Assert.Equal(2, client.GDNew3("1.102", "a", "b", "c", "d", "e").Runners.Length)

        Dim done As New TaskCompletionSource(Of GDNew3CompletedEventArgs)()
        AddHandler client.GDNew3Completed, Sub(s, e) done.SetResult(e)
        client.GDNew3Async("1.101", "a", "b", "c", "d", "e")
        Assert.Equal("1.101", Wait(done).Result.MarketId)
    End Sub

    <Fact>
    Public Sub GD4ReturnsTheBookOfC()
        ' GD4 picks its book by c, the second argument.
        Assert.Equal("1.102", client.GD4(7, "1.102", "x").MarketId)

        Dim done As New TaskCompletionSource(Of GD4CompletedEventArgs)()
        AddHandler client.GD4Completed, Sub(s, e) done.SetResult(e)
        client.GD4Async(7, "1.101", "x")
        Assert.Equal("Mill Lane", Wait(done).Result.Runners(1).RunnerName)
    End Sub

    <Fact>
    Public Sub GDNew2ReturnsOneBookForEachIdInOrder()
        Dim books() As MarketBook = client.GDNew2("s", {"1.102", "1.101"}, 1, "v", "a", "b", "c")
        Assert.Equal({"1.102", "1.101"}, books.Select(Function(b) b.MarketId))

        Dim done As New TaskCompletionSource(Of GDNew2CompletedEventArgs)()
        AddHandler client.GDNew2Completed, Sub(s, e) done.SetResult(e)
        client.GDNew2Async("s", {"1.101", "1.102", "1.101"}, 1, "v", "a", "b", "c")
        Assert.Equal({"1.101", "1.102", "1.101"}, Wait(done).Result.Select(Function(b) b.MarketId))
    End Sub

    <Fact>
    Public Sub GDNew5ReturnsOneSessionRowForEachRunner()
        ' Each row is built from the runner's first back and first lay offer, with the numbers
        ' written in the invariant culture. For runner 47972, AvailableToBack(0) is 2.1 and
        ' AvailableToLay(0) is 2.12, so the row reads "2.12", "180", "2.1", "250". Status is
        ' written by its enum name.
        Dim rows() As clsSessionData = client.GDNew5("1.101", "1", "2", "3", "4", "5", "6", "7")
        Assert.Equal(3, rows.Length)
        Assert.Equal("47972", rows(0).SelectionId)
        Assert.Equal({"2.12", "180", "2.1", "250", "Active"}, {rows(0).LayPrice1, rows(0).LaySize1, rows(0).BackPrice1, rows(0).BackSize1, rows(0).GameStatus})
        Assert.Equal("Removed", rows(2).GameStatus)

        Dim done As New TaskCompletionSource(Of GDNew5CompletedEventArgs)()
        AddHandler client.GDNew5Completed, Sub(s, e) done.SetResult(e)
        client.GDNew5Async("1.102", "1", "2", "3", "4", "5", "6", "7")
        Assert.Equal("South Wind", Wait(done).Result(1).RunnerName)
    End Sub

    <Fact>
    Public Sub GDNFListReturnsTheLineMarketPairs()
        ' The argument is ignored, and every line-market pair comes back in the order the markets
        ' file lists them.
        Dim pairs() As clsLineMarketsData = client.GDNFList("s")
        Assert.Equal({"1.101=9.501,9.502", "1.102=9.601"}, pairs.Select(Function(p) p.sBFMarketId & "=" & p.sLineMarketIds))

        Dim done As New TaskCompletionSource(Of GDNFListCompletedEventArgs)()
        AddHandler client.GDNFListCompleted, Sub(s, e) done.SetResult(e)
        client.GDNFListAsync("s")
        Assert.Equal(2, Wait(done).Result.Length)
    End Sub

    <Fact>
    Public Sub GetTheMarketCatelogeReturnsTheEntryOfStrData()
        ' Only strData, the first argument, selects the entry, and the integer is not used.
        Dim entry As clsVisitedEvents = client.GetTheMarketCateloge("1.101", 1)
        Assert.Equal("Harbour Town v Mill Lane - Match Odds", entry.marketDsc)
        Assert.Equal(5000, entry.dblAllowedWin)
        Assert.True(entry.discountAllowed)
        Assert.Equal(New Date(2026, 12, 20, 15, 0, 0, DateTimeKind.Utc), entry.EventTime.ToUniversalTime())

        Dim done As New TaskCompletionSource(Of GetTheMarketCatelogeCompletedEventArgs)()
        AddHandler client.GetTheMarketCatelogeCompleted, Sub(s, e) done.SetResult(e)
        client.GetTheMarketCatelogeAsync("1.102", 2)
        Assert.Equal(1.5, Wait(done).Result.handicap)
    End Sub

    <Fact>
    Public Sub GDNew4ReturnsItsParameters()
        Assert.Equal("S|1|2|3|4|5|6|7", client.GDNew4("S", "1", "2", "3", "4", "5", "6", "7"))

        Dim done As New TaskCompletionSource(Of GDNew4CompletedEventArgs)()
        AddHandler client.GDNew4Completed, Sub(s, e) done.SetResult(e)
        client.GDNew4Async("T", "1", "2", "3", "4", "5", "6", "7")
        Assert.Equal("T|1|2|3|4|5|6|7", Wait(done).Result)
    End Sub

    <Fact>
    Public Sub GDNew6ReturnsItsParameters()
        ' The integer argument travels as its text, so 3 appears as "3" in the second slot.
        Assert.Equal("C|3|1|2|3|4|5|6|7|8|9|10", client.GDNew6("C", 3, "1", "2", "3", "4", "5", "6", "7", "8", "9", "10"))

        Dim done As New TaskCompletionSource(Of GDNew6CompletedEventArgs)()
        AddHandler client.GDNew6Completed, Sub(s, e) done.SetResult(e)
        client.GDNew6Async("D", 4, "1", "2", "3", "4", "5", "6", "7", "8", "9", "10")
        Assert.Equal("D|4|1|2|3|4|5|6|7|8|9|10", Wait(done).Result)
    End Sub

    <Fact>
    Public Sub GDNFReturnsItsParameters()
        ' Only "|" separates values, so the comma inside the line-market ids passes through
        ' unchanged.
        Assert.Equal("S|1.101|9.501,9.502|L", client.GDNF("S", "1.101", "9.501,9.502", "L"))

        Dim done As New TaskCompletionSource(Of GDNFCompletedEventArgs)()
        AddHandler client.GDNFCompleted, Sub(s, e) done.SetResult(e)
        client.GDNFAsync("S", "1.102", "9.601", "B")
        Assert.Equal("S|1.102|9.601|B", Wait(done).Result)
    End Sub

    <Fact>
    Public Sub clsGetTheMCReturnsItsParameters()
        Assert.Equal("1.101|1", client.clsGetTheMC("1.101", 1))

        Dim done As New TaskCompletionSource(Of clsGetTheMCCompletedEventArgs)()
        AddHandler client.clsGetTheMCCompleted, Sub(s, e) done.SetResult(e)
        client.clsGetTheMCAsync("1.102", 2)
        Assert.Equal("1.102|2", Wait(done).Result)
    End Sub

    <Fact>
    Public Sub gtd1ReturnsItsParameter()
        ' With a single parameter there is no separator, so the value comes back as it was sent.
        Assert.Equal("token", client.gtd1("token"))

        Dim done As New TaskCompletionSource(Of gtd1CompletedEventArgs)()
        AddHandler client.gtd1Completed, Sub(s, e) done.SetResult(e)
        client.gtd1Async("other")
        Assert.Equal("other", Wait(done).Result)
    End Sub

    <Fact>
    Public Sub CancelAsyncEndsTheCallWithCancelled()
        ' Port 0 lets the system pick a free port. This listener accepts the connection but never
        ' replies, so the request stays pending until it is cancelled.
        Dim silent As New TcpListener(Net.IPAddress.Loopback, 0)
        silent.Start()
        Try
            client.Url = "http://localhost:" & CType(silent.LocalEndpoint, Net.IPEndPoint).Port & "/wsbook.asmx"
            Dim done As New TaskCompletionSource(Of gtd1CompletedEventArgs)()
            AddHandler client.gtd1Completed, Sub(s, e) done.SetResult(e)
            Dim state As New Object()
            client.gtd1Async("waiting", state)
            ' AcceptTcpClient blocks until the client has connected. CancelAsync therefore runs
            ' while the request is in flight, not before it starts.
            Using waiting As TcpClient = silent.AcceptTcpClient()
                ' The cancel uses the same userState object that was passed to gtd1Async, and the
                ' completion reports that object back along with Cancelled.
                client.CancelAsync(state)
                Dim e As gtd1CompletedEventArgs = Wait(done)
                Assert.True(e.Cancelled)
                Assert.Same(state, e.UserState)
            End Using
        Finally
            ' Stopping in Finally frees the port even when an assertion above fails.
            silent.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub UnknownMarketIsAFault()
        Dim fault As SoapException = Assert.Throws(Of SoapException)(Function() client.GD0(1, "9.999"))
        Assert.Contains("9.999", fault.Message)

        Dim done As New TaskCompletionSource(Of GDNew2CompletedEventArgs)()
        AddHandler client.GDNew2Completed, Sub(s, e) done.SetResult(e)
        ' The empty id matches no book, so the whole call faults even though 1.101 exists.
        client.GDNew2Async("s", {"1.101", ""}, 1, "v", "a", "b", "c")
        Dim args As GDNew2CompletedEventArgs = Wait(done)
        Assert.IsType(Of SoapException)(args.Error)
        ' Reading Result on completed arguments that carry an Error throws a
        ' TargetInvocationException, with the SoapException as its inner exception.
        Assert.Throws(Of TargetInvocationException)(Function() args.Result)
    End Sub
End Class
