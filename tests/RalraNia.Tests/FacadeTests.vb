Imports System.IO
Imports ClassLibrary1

Public Class FacadeTests
    <Fact>
    Public Sub ExtractionListsTheAddressesOfAFileAndOfAString()
        Dim textfile As String = Path.GetTempFileName()
        ' The header line has no address. The addresses come back in file order, joined by ", ".
        File.WriteAllText(textfile, "Name;Mail" & vbCrLf & "Zoe;zoe@example.com" & vbCrLf & "Bob;bob@example.org" & vbCrLf)
        Dim facade As New Facade With {.filename = textfile}
        Assert.Equal("zoe@example.com, bob@example.org", facade.extractfromtextfile())
        ' Addresses separated only by a space are found in a plain string too.
        Assert.Equal("a@x.com, b@y.net", facade.balextractfromstring("a@x.com b@y.net"))
        File.Delete(textfile)
    End Sub
End Class
