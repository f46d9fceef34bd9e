Imports System.IO
Imports DevComponents.DotNetBar

''' <summary>
''' Saving the results (job 20): the file dialog, then SaveOption, whose four boxes choose the rows
''' (Valid, Invalid, Looks valid = blue, Not tested = no status).
''' </summary>
Public Class SaveTests
    Private ReadOnly f As RalraNia.Form1 = Ui.Main()
    Private ReadOnly folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "SaveTests_" & Path.GetRandomFileName())).FullName

    ''' <summary>One row of each kind: valid, invalid, looks valid (a test that could not be made,
    ''' marked Valid in blue) and not tested.</summary>
    Private Sub MarkedRows()
        Ui.Run(Sub()
                   f.newdeleteall()
                   f.ListView1.addall("good@a.test,bad@b.test,blue@c.test,new@d.test")
                   f.ListView1.markvalid(0)
                   f.ListView1.markinvalid(1)
                   f.ListView1.addtestunsuccessful(2, "mx.c.test")
               End Sub)
    End Sub

    ''' <summary>Presses the button and answers the file dialog; on an existing file the dialog asks
    ''' to replace it (OK) and then the program asks (overwrite; No gives the file as it stays). Then
    ''' ticks the boxes in SaveOption and presses OK (gives the file's text) or Cancel (whether a file
    ''' exists).</summary>
    Private Function Save(ByVal button As BaseItem, ByVal name As String, ByVal boxes As String, Optional ByVal ok As Boolean = True, Optional ByVal overwrite As String = Nothing) As String
        Dim file As String = Path.Combine(folder, name)
        Ui.Click(button)
        Ui.ChooseFile(file)
        If overwrite IsNot Nothing Then
            Assert.EndsWith("already exists. Do you want to overwrite it?", Ui.Answer())
            Assert.Equal("Do you want to overwrite this file?", Ui.Answer(overwrite))
        End If
        If overwrite <> "No" Then
            Dim options As RalraNia.SaveOption = Ui.Dialog(Of RalraNia.SaveOption)()
            Ui.Run(Sub()
                       For Each box As CheckBox In {options.CheckBox1, options.CheckBox2, options.CheckBox3, options.CheckBox4}
                           box.Checked = boxes.Contains(box.Text)
                       Next
                       If ok Then options.ButtonX1.PerformClick() Else options.ButtonX2.PerformClick()
                   End Sub)
            If Not ok Then Return Ui.Read(Function() IO.File.Exists(file).ToString())
            Assert.Equal("Successfully saved into file " & file, Ui.Answer())
        End If
        Return IO.File.ReadAllText(file).Replace(vbCrLf, vbLf)
    End Function

    <Fact>
    Public Sub EachFormatHoldsTheRowsTheBoxesChoose()
        MarkedRows()
        Assert.Equal("good@a.test" & vbLf & "new@d.test" & vbLf, Save(f.ButtonItem18, "list.txt", "Valid Not tested"))
        Assert.Equal("Email Address,Probable Name,Result" & vbLf & "bad@b.test,bad,Invalid" & vbLf & "blue@c.test,blue,Looks valid" & vbLf,
                     Save(f.ButtonItem43, "list.csv", "Invalid Looks valid"))
        Assert.Equal("good@a.test" & vbLf & "blue@c.test" & vbLf, Save(f.ButtonItem44, "list.xls", "Valid Looks valid"))
        Dim rtf As String = Save(f.ButtonItem45, "list.rtf", "Invalid")
        Assert.StartsWith("{\rtf1", rtf)
        Assert.Contains("bad@b.test\cell " & vbLf & "b.test\cell " & vbLf & "bad\cell " & vbLf & "Invalid\cell ", rtf)
        Assert.DoesNotContain("good@a.test", rtf)
        Dim html As String = Save(f.ButtonItem46, "list.htm", "Not tested")
        Assert.Contains("new@d.test" & vbLf & "</TD><TD>" & vbLf & "new</TD><TD>Not Tested</TD></TR>", html)
        Assert.DoesNotContain("good@a.test", html)
        Assert.EndsWith("</TABLE></BODY></HTML>" & vbLf, html)
    End Sub

    ' Cancel in SaveOption writes nothing; an existing file is kept on No, and on Yes is replaced
    ' only when SaveOption goes on to save.
    <Fact>
    Public Sub CancelWritesNothingAndAnExistingFileIsOverwrittenOnlyOnYes()
        MarkedRows()
        Assert.Equal("False", Save(f.SaveAsTextFileToolStripMenuItem, "cancel.txt", "Valid", False))
        File.WriteAllText(Path.Combine(folder, "old.csv"), "old")
        Assert.Equal("old", Save(f.SaveAsCSVFileToolStripMenuItem, "old.csv", "Valid", overwrite:="No"))
        Assert.Equal("True", Save(f.SaveAsCSVFileToolStripMenuItem, "old.csv", "Valid", False, "Yes"))
        Assert.Equal("Email Address,Probable Name,Result" & vbLf & "good@a.test,good,Valid" & vbLf, Save(f.ButtonItem43, "old.csv", "Valid", overwrite:="Yes"))
    End Sub
End Class
