Imports System.IO
Imports System.Text.RegularExpressions
Imports SortableListViewLib

''' <summary>
''' Each test builds its own list with NewList and calls its members directly on the test thread.
''' Only the program field touches the shared window.
''' </summary>
Public Class SortableListViewTests
    ' The program's window comes first: the process's first control makes, on its thread, the control
    ' that carries every BackgroundWorker's completion (WindowsFormsSynchronizationContext under Mono).
    Private ReadOnly program As RalraNia.Form1 = Ui.Main()

    ' Raises the column events that a click on a header or a drag of a column raises.
    Private Class ClickableList
        Inherits SortableListView

        ''' <summary>
        ''' OnColumnClick is protected, so this subclass calls it with the column index, the same
        ''' way a header click would. That runs the list's own column-click sorting.
        ''' </summary>
        Public Sub ClickColumn(ByVal column As Integer)
            OnColumnClick(New ColumnClickEventArgs(column))
        End Sub

        ''' <summary>
        ''' Columns(fromIndex) is passed as the header being moved. The event args carry its old and
        ''' new display index, which SortAllColumns later uses to order its comparisons.
        ''' </summary>
        Public Sub DragColumn(ByVal fromIndex As Integer, ByVal toIndex As Integer)
            OnColumnReordered(New ColumnReorderedEventArgs(fromIndex, toIndex, Columns(fromIndex)))
        End Sub
    End Class

    ' The program's six columns; Mono sorts and selects only once the handle exists.
    Private Shared Function NewList(ByVal addresses As String) As ClickableList
        Dim list As New ClickableList With {.View = View.Details}
        For Each title As String In {"Email Address", "Domain", "Name", "Status", "Mail Server", "Check Type"}
            list.Columns.Add(title)
        Next
        ' Reading Handle creates the native window before any rows are added, which sorting and
        ' selecting need under Mono.
        Dim handle As IntPtr = list.Handle
        list.addall(addresses)
        Return list
    End Function

    Private Shared Function Order(ByVal list As ListView) As String
        Return String.Join(" ", list.Items.Cast(Of ListViewItem).Select(Function(item) item.Text))
    End Function

    ' The columns from the status on, and the row colour.
    Private Shared Function Result(ByVal item As ListViewItem) As String
        ' Skip(3) drops address, domain and name. A marked row then reads like "Valid|mx1|Verify
        ' Domain DarkGreen".
        Return String.Join("|", item.SubItems.Cast(Of ListViewItem.ListViewSubItem).Skip(3).Select(Function(s) s.Text)) & " " & item.ForeColor.Name
    End Function

    <Fact>
    Public Sub SortAllColumnsComparesTheColumnsInDisplayOrder()
        Dim list As ClickableList = NewList("b@x.com,a@y.com,c@x.com")
        list.Sorting = SortOrder.Ascending
        list.SortStyle = SortableListView.SortStyles.SortAllColumns
        list.Sort()
        Assert.Equal("a@y.com b@x.com c@x.com", Order(list))
        list.DragColumn(1, 0)
        Assert.Equal("b@x.com c@x.com a@y.com", Order(list))
    End Sub

    <Fact>
    Public Sub ClickedColumnSortsAscendingAndASecondClickReverses()
        Dim list As ClickableList = NewList("b@x.com,a@z.com,c@y.com")
        list.SortStyle = SortableListView.SortStyles.SortSelectedColumn
        ' The clicked Domain column sorts ascending: x.com, y.com, z.com gives b, c, a. It also
        ' gets the ascending arrow image.
        list.ClickColumn(1)
        Assert.Equal("b@x.com c@y.com a@z.com", Order(list))
        Assert.Equal("sortAscending.bmp", list.Columns(1).ImageKey)
        list.ClickColumn(1)
        Assert.Equal("a@z.com c@y.com b@x.com", Order(list))
        Assert.Equal("sortDescending.bmp", list.Columns(1).ImageKey)
        ' After a click on the address column the order is c, b, a, descending by address. The
        ' direction from the previous click carries over, and column 1 loses its arrow.
        list.ClickColumn(0)
        Assert.Equal("c@y.com b@x.com a@z.com", Order(list))
        Assert.True(String.IsNullOrEmpty(list.Columns(1).ImageKey))
        list.SortStyle = SortableListView.SortStyles.SortDefault
        Assert.True(String.IsNullOrEmpty(list.Columns(0).ImageKey))
    End Sub

    <Fact>
    Public Sub FixedStylesSortByAddressDomainAndStatus()
        Dim list As ClickableList = NewList("b@y.com,c@x.com,a@z.com")
        list.markvalid(0)
        list.markinvalid(1)
        list.Sorting = SortOrder.Ascending
        ' Each fixed style sorts by one column no matter which header was clicked: address for
        ' style 2, domain for style 3, status for style 4.
        list.SortStyle = SortableListView.SortStyles.sortselectedcolumn2
        list.Sort()
        Assert.Equal("a@z.com b@y.com c@x.com", Order(list))
        list.SortStyle = SortableListView.SortStyles.sortselectedcolumn3
        list.Sort()
        Assert.Equal("c@x.com b@y.com a@z.com", Order(list))
        list.SortStyle = SortableListView.SortStyles.sortselectedcolumn4
        list.Sort()
        Assert.Equal("a@z.com c@x.com b@y.com", Order(list))
    End Sub

    <Fact>
    Public Sub AddallGivesEachAddressItsDomainAndName()
        ' The spaces around each comma-separated entry are trimmed. An entry with no "@" gets
        ' "Can't retrieve" for both domain and name.
        Dim list As ClickableList = NewList(" ann.lee@mail.example.com,nobody , b@y.org")
        Dim rows = list.Items.Cast(Of ListViewItem).Select(Function(item) String.Join("|", item.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text)))
        Assert.Equal({"ann.lee@mail.example.com|mail.example.com|ann.lee", "nobody|Can't retrieve|Can't retrieve", "b@y.org|y.org|b"}, rows)
    End Sub

    ' Each method on a fresh row, then again on a row that holds another result.
    <Fact>
    Public Sub MarkAndAddMethodsFillStatusServerCheckTypeAndColour()
        Dim list As ClickableList = NewList("a@x.com,b@x.com,c@x.com,d@x.com,e@x.com,f@x.com,g@x.com,h@x.com,i@x.com")
        Dim mx As String = "mx1"
        Dim marks As Action(Of Integer)() = {Sub(i) list.markvalid(i), Sub(i) list.markinvalid(i), Sub(i) list.addvalidmx(i, mx),
            Sub(i) list.addvalidmxemail(i, mx), Sub(i) list.addtestunsuccessful(i, mx), Sub(i) list.addtestunsuccessful1(i, mx),
            Sub(i) list.addinvalidverification(i, mx), Sub(i) list.addinvalidmx(i), Sub(i) list.addinvalidmxemail(i)}
        For i As Integer = 0 To 8
            ' Row i gets method i.
            marks(i)(i)
        Next
        Assert.Equal({"Valid||Verify Syntax DarkGreen", "Invalid||Verify Syntax Red", "Valid|mx1|Verify Domain DarkGreen",
            "Valid|mx1|Verify Email DarkGreen", "Valid|mx1|Verify Email Blue", "Invalid|mx1|Verify Email Blue",
            "Invalid|mx1|Verify Email Red", "Invalid|Can't Retrieve|Verify Domain Red", "Invalid|Can't Retrieve|Verify Email Red"},
            list.Items.Cast(Of ListViewItem).Select(AddressOf Result))
        mx = "mx2"
        For i As Integer = 0 To 8
            ' The second pass applies method i to row 8 - i, so every row already holds another
            ' result. markvalid and markinvalid leave the mail-server column as it was. For
            ' example, row 8 keeps "Can't Retrieve" from addinvalidmxemail but becomes
            ' "Valid|Can't Retrieve|Verify Syntax DarkGreen".
            marks(i)(8 - i)
        Next
        Assert.Equal({"Invalid|Can't Retrieve|Verify Email Red", "Invalid|Can't Retrieve|Verify Domain Red", "Invalid|mx2|Verify Email Red",
            "Invalid|mx2|Verify Email Blue", "Valid|mx2|Verify Email Blue", "Valid|mx2|Verify Email DarkGreen",
            "Valid|mx2|Verify Domain DarkGreen", "Invalid|Can't Retrieve|Verify Syntax Red", "Valid|Can't Retrieve|Verify Syntax DarkGreen"},
            list.Items.Cast(Of ListViewItem).Select(AddressOf Result))
    End Sub

    ' Options: valid (Valid and DarkGreen), invalid (Invalid), looks valid (Blue), not tested (no status).
    <Fact>
    Public Sub EverySaveWritesTheRowsEachOptionChooses()
        ' Rows are v addvalidmx (Valid, green), i markinvalid, l addtestunsuccessful (Valid,
        ' blue), n untouched, and u addtestunsuccessful1 (Invalid, blue).
        Dim list As ClickableList = NewList("v@a.com,i@a.com,l@a.com,n@a.com,u@a.com")
        list.addvalidmx(0, "mx")
        list.markinvalid(1)
        list.addtestunsuccessful(2, "mx")
        list.addtestunsuccessful1(4, "mx")
        Dim saves As Action(Of String, Boolean, Boolean, Boolean, Boolean)() = {AddressOf list.savevalidastext,
            AddressOf list.savevalidascsv, AddressOf list.savevalidasexcel, AddressOf list.savevalidasrtf, AddressOf list.savevalidashtml}
        Dim target As String = Path.GetTempFileName()
        Dim written As New List(Of String)
        Dim csv As New List(Of String)
        For Each save In saves
            For k As Integer = 0 To 3
                ' For each k exactly one option is True, in the order valid, invalid, looks valid,
                ' not tested. Each save overwrites target.
                save(target, k = 0, k = 1, k = 2, k = 3)
                Dim text As String = File.ReadAllText(target)
                ' The letter before each "@a.com" is kept, so a save holding i and u gives "iu".
                ' Domains alone, such as "a.com", don't match.
                written.Add(String.Concat(Regex.Matches(text, "(\w)@a\.com").Cast(Of Match).Select(Function(m) m.Groups(1).Value)))
                If save.Method.Name = "savevalidascsv" Then csv.Add(String.Join("|", File.ReadAllLines(target)))
            Next
        Next
        ' The 20 results are grouped four per format. Every format must give "v,iu,lu,n": u counts
        ' as invalid by status and as looks valid by colour.
        Assert.Equal(String.Join(" ", Enumerable.Repeat("v,iu,lu,n", 5)),
            String.Join(" ", Enumerable.Range(0, 5).Select(Function(f) String.Join(",", written.Skip(4 * f).Take(4)))))
        ' The CSV writes a blue row as "Looks valid" whatever its status, so u shows there
        ' although it is Invalid.
        Assert.Equal("Email Address,Probable Name,Result|l@a.com,l,Looks valid|u@a.com,u,Looks valid", csv(2))
        Assert.Equal("Email Address,Probable Name,Result|n@a.com,n,Not Tested", csv(3))
        File.Delete(target)
    End Sub

    <Fact>
    Public Sub DeleteselectedRemovesOnlyTheSelectedRows()
        Dim list As ClickableList = NewList("a@x.com,b@x.com,c@x.com,d@x.com")
        list.Items(0).Selected = True
        list.Items(2).Selected = True
        ' Rows 0 and 2 are removed. The unselected rows keep their order.
        list.deleteselected()
        Assert.Equal("b@x.com d@x.com", Order(list))
    End Sub

    <Fact>
    Public Sub ReturnselectedListsTheRowsMarkedValid()
        Dim list As ClickableList = NewList("v@a.com,i@a.com,l@a.com,n@a.com")
        ' With no valid rows the result is empty.
        Assert.Equal("", list.returnselected())
        list.markvalid(0)
        list.markinvalid(1)
        list.addtestunsuccessful(2, "mx")
        ' Each row with status Valid, including the blue l, is prefixed with vbCrLf. The Invalid
        ' and unmarked rows are left out.
        Assert.Equal(vbCrLf & "v@a.com" & vbCrLf & "l@a.com", list.returnselected())
    End Sub

    ' The program names these files with backslashes; MONO_IOMAP=all maps them here.
    <Fact>
    Public Sub SavetofileWritesTheAddressesAndTheValueFileTakesInsertedValues()
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Dim list As ClickableList = NewList("a@x.com,b@y.org")
        ' The folder was never created, so savetofile builds the missing "Saved" directory itself
        ' and writes one address per line.
        list.savetofile(folder & "\Saved\list.hsh")
        Assert.Equal({"a@x.com", "b@y.org"}, File.ReadAllLines(Path.Combine(folder, "Saved", "list.hsh")))
        Dim values As String = folder & "\Values\list.hsv"
        list.createsavetofilevalue(values)
        ' createsavetofilevalue leaves an empty file, and each insertvalue call after it adds one
        ' line in call order.
        Assert.Equal(0, File.ReadAllText(values).Length)
        list.insertvalue(values, "Valid")
        list.insertvalue(values, "Invalid")
        Assert.Equal({"Valid", "Invalid"}, File.ReadAllLines(Path.Combine(folder, "Values", "list.hsv")))
        Directory.Delete(folder, True)
    End Sub
End Class
