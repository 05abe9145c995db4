Imports Xunit

Public Class ClientTests

    <Fact>
    Public Sub NewClientTakesSettingAndLocalCredentials()
        Dim client As New wsbook()
        Assert.Equal("http://localhost:8080/wsbook.asmx", client.Url)
        Assert.True(client.UseDefaultCredentials)
        ' Moving Url to a host other than localhost clears UseDefaultCredentials when the caller
        ' never set it.
        client.Url = "http://odds.example/wsbook.asmx"
        Assert.False(client.UseDefaultCredentials)

        Dim chosen As New wsbook()
        ' Once the caller sets UseDefaultCredentials itself, a later Url change leaves that choice
        ' as it is.
        chosen.UseDefaultCredentials = True
        chosen.Url = "http://odds.example/wsbook.asmx"
        Assert.True(chosen.UseDefaultCredentials)
    End Sub

    <Fact>
    Public Sub OnlyLocalhostFromPort1024IsLocal()
        Dim client As New wsbook()
        ' The host matches without regard to case, and 1024 is the lowest port still treated as
        ' local, as the 1023 case below shows.
        client.Url = "http://LOCALHOST:1024/wsbook.asmx"
        Assert.True(client.UseDefaultCredentials)
        client.Url = "http://localhost:1023/wsbook.asmx"
        Assert.False(client.UseDefaultCredentials)
    End Sub
End Class
