Imports System.IO
Imports Mibera.Bal

Public Class BalTests
    ''' <summary>
    ''' xUnit builds a new BalTests for each Fact, so every test gets its own Bal.
    ''' </summary>
    Private ReadOnly bal As New Bal

    <Fact>
    Public Sub GmailAddressWithUnderscoreIsRefused()
        Assert.True(bal.IsValidEmailAddress("john.doe@gmail.com"))
        Assert.False(bal.IsValidEmailAddress("john_doe@gmail.com"))
        Assert.True(bal.IsValidEmailAddress("john_doe@example.org"))
        Assert.False(bal.IsValidEmailAddress("john.doe@example"))
    End Sub

    <Fact>
    Public Sub ExtractionJoinsEveryAddressWithCommaAndSpace()
        ' Semicolons, line breaks, angle brackets and commas all separate addresses, and hyphens
        ' stay inside the domain. "not@this" has no dotted domain and is left out.
        Assert.Equal("a@x.com, b.c@y-z.org", bal.ExtractEmailAddressesFromString("To: a@x.com;" & vbLf & "cc <b.c@y-z.org>, not@this"))
        ' With no match the result is an empty string, not Nothing.
        Assert.Equal("", bal.ExtractEmailAddressesFromString("no address here"))
    End Sub

    ' RESOLV_CONF is read by the WMI stand-in in place of /etc/resolv.conf.
    <Fact>
    Public Sub GetmanagednsReturnsTheResolverNameservers()
        Dim conf As String = Path.GetTempFileName()
        File.WriteAllLines(conf, {"search example.test", "nameserver 10.1.2.3", "nameserver 10.1.2.4"})
        ' The old value is kept so that the Finally block can put it back.
        Dim old As String = Environment.GetEnvironmentVariable("RESOLV_CONF")
        Environment.SetEnvironmentVariable("RESOLV_CONF", conf)
        Try
            ' Each network adapter adds the same list again.
            Assert.StartsWith("10.1.2.3,10.1.2.4", bal.getmanagedns())
        Finally
            ' If the variable was unset before, old is Nothing, and setting Nothing removes the
            ' variable again.
            Environment.SetEnvironmentVariable("RESOLV_CONF", old)
            File.Delete(conf)
        End Try
    End Sub
End Class
