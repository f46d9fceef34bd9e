Imports System.IO
Imports Mibera.Fal

Public Class FalTests
    ''' <summary>
    ''' xUnit builds a new FalTests for each Fact, so each test starts with its own Fal and rules.
    ''' </summary>
    Private ReadOnly fal As New Fal

    <Fact>
    Public Sub ImportcsvfileJoinsTheLinesWithALeadingSpace()
        fal.filename = Path.GetTempFileName()
        File.WriteAllLines(fal.filename, {"a@x.com,Ann", "b@y.org"})
        ' Every line is prefixed by a space and the lines are joined, so the result starts with a
        ' space and the comma inside a line is kept.
        Assert.Equal(" a@x.com,Ann b@y.org", fal.importcsvfile())
        File.Delete(fal.filename)
    End Sub

    ' The program passes its folder, with or without the closing backslash; each call replaces the rules.
    <Fact>
    Public Sub CreaterulesarrayReadsRulesTxtInTheGivenFolder()
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        Dim rules As String = Path.Combine(folder, "rules.txt")
        File.WriteAllText(rules, "Contains,x,First" & vbCrLf)
        fal.createrulesarray(folder & "\")
        Assert.Equal("checked,First", fal.checkrules("a@x.com"))
        File.WriteAllText(rules, "Contains,x,Second" & vbCrLf)
        fal.createrulesarray(folder)
        Assert.Equal("checked,Second", fal.checkrules("a@x.com"))
        File.Delete(rules)
        fal.createrulesarray(folder)
        ' With rules.txt deleted, no rule matches and the result is "Not checked,Valid".
        Assert.Equal("Not checked,Valid", fal.checkrules("a@x.com"))
        Directory.Delete(folder)
    End Sub

    <Fact>
    Public Sub CheckrulesReturnsTheMarkOfTheFirstMatchingRule()
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        ' Each line is condition, value and mark. The empty line sits between rules and does not
        ' stop the later ones from being read.
        File.WriteAllLines(Path.Combine(folder, "rules.txt"), {"Is equal to,Boss@Corp.com,equal", "Contains,spam,contains", "",
            "Starts with,noreply,starts", "Does Not contain,.,lacks", "Ends with,example.org,ends", "Is not equal to,keep@ok.com,unequal"})
        fal.createrulesarray(folder)
        Assert.Equal("checked,equal", fal.checkrules("boss@corp.COM"))
        ' The address also ends with example.org, but the earlier "Contains" rule wins.
        Assert.Equal("checked,contains", fal.checkrules("spam@example.org"))
        Assert.Equal("checked,starts", fal.checkrules("noreply@x.com"))
        ' Only an address with no "." reaches this rule, since every address above contains one.
        Assert.Equal("checked,lacks", fal.checkrules("root@localhost"))
        Assert.Equal("checked,ends", fal.checkrules("ann@example.org"))
        ' A prefix and a suffix, not a part within: these fall through to the last rule.
        Assert.Equal("checked,unequal", fal.checkrules("ann.noreply@x.com"))
        Assert.Equal("checked,unequal", fal.checkrules("ann@example.org.uk"))
        Assert.Equal("checked,ends", fal.checkrules("www.example.org"))
        Assert.Equal("checked,unequal", fal.checkrules("ann@b.com"))
        Assert.Equal("Not checked,Valid", fal.checkrules("keep@ok.com"))
        Directory.Delete(folder, True)
    End Sub
End Class
