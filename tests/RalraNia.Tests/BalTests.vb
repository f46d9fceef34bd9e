Imports Mibera.Bal

Public Class BalTests
    Private ReadOnly bal As New Bal

    <Fact>
    Public Sub GmailAddressWithUnderscoreIsRefused()
        Assert.True(bal.IsValidEmailAddress("john.doe@gmail.com"))
        Assert.False(bal.IsValidEmailAddress("john_doe@gmail.com"))
        Assert.True(bal.IsValidEmailAddress("john_doe@example.org"))
        Assert.False(bal.IsValidEmailAddress("john.doe@example"))
    End Sub
End Class
