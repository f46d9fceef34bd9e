Imports System.Reflection

''' <summary>
''' Working on the list: add one address, delete / select all, remove duplicates, reset results,
''' sort, copy valid addresses, search.
''' </summary>
Public Class ListTests
    Implements IDisposable

    Private ReadOnly f As RalraNia.Form1 = Ui.Main()

    Public Sub Dispose() Implements IDisposable.Dispose
        ' xUnit calls Dispose after each test. Resetting the sort style keeps a sort chosen in one
        ' test from reordering rows added in the next.
        Ui.Run(Sub() f.ListView1.SortStyle = SortableListViewLib.SortableListView.SortStyles.SortDefault)
    End Sub

    ''' <summary>
    ''' Clearing and adding happen in one UI call. The addresses are passed as one comma-separated
    ''' string.
    ''' </summary>
    Private Sub Fill(ByVal addresses As String)
        Ui.Run(Sub()
                   f.newdeleteall()
                   f.ListView1.addall(addresses)
               End Sub)
    End Sub

    ''' <summary>Each row as "address|domain|name" and any further columns.</summary>
    Private Function Rows() As String()
        Return Ui.Read(Function() f.ListView1.Items.Cast(Of ListViewItem).Select(Function(r) String.Join("|", r.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(c) c.Text))).ToArray())
    End Function

    Private Sub Key(ByVal code As Keys)
        ' OnKeyDown is protected, so it is raised through reflection as if the key were pressed on
        ' the list.
        Ui.Run(Sub() GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.ListView1, {New KeyEventArgs(code)}))
    End Sub

    <Fact>
    Public Sub AddOneRefusesAnEmptyFieldAndAddsTheAddress()
        Ui.Run(Sub() f.newdeleteall())
        Ui.Click(f.ButtonItem2)
        Dim dialog As RalraNia.addone = Ui.Dialog(Of RalraNia.addone)()
        ' Text of spaces only counts as empty.
        Ui.Run(Sub() dialog.TextBoxX1.Text = "  ")
        ' Posted because the refusal opens a modal message that Ui.Answer closes.
        Ui.Post(Sub() dialog.ButtonX1.PerformClick())
        Assert.Equal("Please type an e-mail address", Ui.Answer())
        Ui.Run(Sub()
                   dialog.TextBoxX1.Text = "anna@one.test"
                   dialog.ButtonX1.PerformClick()
               End Sub)
        Assert.True(Ui.WaitFor(Function() Not dialog.Visible AndAlso f.labeltotal.Text = "Total: 1"))
        Assert.Equal({"anna@one.test|one.test|anna"}, Rows())
    End Sub

    ' Delete removes the selected rows; the A key selects every row, the Delete key removes them.
    <Fact>
    Public Sub DeleteSelectedSelectAllAndDeleteAll()
        Fill("a@del.test,b@del.test,c@del.test,d@del.test")
        Ui.Run(Sub()
                   ' Rows 0 and 2 are selected, so a and c go and b and d remain.
                   f.ListView1.Items(0).Selected = True
                   f.ListView1.Items(2).Selected = True
                   f.ToolStripSplitButton2.PerformClick()
               End Sub)
        Assert.Equal({"b@del.test|del.test|b", "d@del.test|del.test|d"}, Rows())
        Assert.Equal("Total: 2", Ui.Read(Function() f.labeltotal.Text))
        Key(Keys.A)
        Assert.Equal(2, Ui.Read(Function() f.ListView1.SelectedItems.Count))
        Key(Keys.Delete)
        ' Count and label are read in one call, so both reflect the same moment.
        Assert.Equal("0 Total: 0", Ui.Read(Function() f.ListView1.Items.Count & " " & f.labeltotal.Text))
        Fill("a@del.test,b@del.test")
        Ui.Click(f.ToolStripMenuItem11)
        Assert.Equal("All items in the list view are now cleared. A new database is created", Ui.Answer())
        Assert.Equal(0, Ui.Read(Function() f.ListView1.Items.Count))
    End Sub

    <Fact>
    Public Sub RemoveDuplicatesKeepsTheFirstOfEach()
        Fill("a@dup.test,b@dup.test,a@dup.test,c@dup.test,b@dup.test")
        Ui.Run(Sub()
                   ' The second "a" row's name is changed to "later", so a result showing "a"
                   ' proves the first of each address is kept.
                   f.ListView1.Items(2).SubItems(2).Text = "later"
                   f.ToolStripProgressBar1.Value = 0
               End Sub)
        Ui.Click(f.ButtonItem15)
        Assert.True(Ui.WaitFor(Function() f.labeltotal.Text = "Total : 3" AndAlso f.RibbonTabItem1.Visible))
        Assert.Equal({"a@dup.test|dup.test|a", "b@dup.test|dup.test|b", "c@dup.test|dup.test|c"}, Rows())
        Assert.Equal(100, Ui.Read(Function() f.ToolStripProgressBar1.Value))
    End Sub

    <Fact>
    Public Sub ResetRemovesTheStatusColumns()
        Fill("a@reset.test,b@reset.test")
        Ui.Run(Sub()
                   ' addvalidmx and addinvalidmx add status columns to rows 0 and 1. Reset must
                   ' strip each row back to address, domain and name.
                   f.ListView1.addvalidmx(0, "mx.reset.test")
                   f.ListView1.addinvalidmx(1)
               End Sub)
        Ui.Click(f.ButtonItem57)
        Assert.Equal("Reset Successfully Completed", Ui.Answer())
        Assert.Equal({"a@reset.test|reset.test|a", "b@reset.test|reset.test|b"}, Rows())
        Assert.True(Ui.Read(Function() f.RibbonTabItem1.Visible))
    End Sub

    ' Sort by status is the full version's: the trial offers the purchase and, declined, leaves the order.
    <Fact>
    Public Sub SortByAddressAndDomainStatusOnlyInTheFullVersion()
        ' The addresses are entered in an order that neither sort keeps. By address it is anna,
        ' bert, carl; by domain it is a, b, c.
        Fill("carl@b.test,anna@c.test,bert@a.test")
        Ui.Run(Sub() f.ButtonItem24.PerformClick())
        Dim byAddress As String() = Rows()
        Ui.Run(Sub() f.ButtonItem25.PerformClick())
        Dim byDomain As String() = Rows()
        Ui.Click(f.ButtonItem29)
        Assert.Equal("This feature is available in the full version only. Do you want to buy the full version now?", Ui.Answer("No"))
        ' Declining the purchase leaves the domain order as it was.
        Assert.Equal(byDomain, Rows())
        ' The direction is read from ListView.Sorting, and the expected rows are reversed when it
        ' is not ascending.
        Dim descending As Boolean = Ui.Read(Function() f.ListView1.Sorting <> SortOrder.Ascending)
        Dim order As Func(Of String(), String()) = Function(rows) If(descending, rows.Reverse().ToArray(), rows)
        Assert.Equal(order({"anna@c.test|c.test|anna", "bert@a.test|a.test|bert", "carl@b.test|b.test|carl"}), byAddress)
        Assert.Equal(order({"bert@a.test|a.test|bert", "carl@b.test|b.test|carl", "anna@c.test|c.test|anna"}), byDomain)
    End Sub

    <Fact>
    Public Sub CopyValidOffersTheRegistrationInTheTrial()
        Fill("a@copy.test")
        Ui.Run(Sub()
                   f.ListView1.addvalidmx(0, "mx.copy.test")
                   Clipboard.SetText("ListTests clipboard")
               End Sub)
        Ui.Click(f.ButtonItem16)
        Assert.Equal("Do you want to Register the Product to Start the Full Verfications and Get the Web Page revealing addresses", Ui.Answer("No"))
        Assert.Equal("ListTests clipboard", Ui.Read(Function() Clipboard.GetText()))
    End Sub

    <Fact>
    Public Sub SearchSelectsTheFirstMatchOrSaysNone()
        Fill("anna@find.test,bert@find.test,bert@other.test")
        Ui.Click(f.ButtonItem55)
        Dim dialog As RalraNia.search = Ui.Dialog(Of RalraNia.search)()
        Try
            Ui.Run(Sub()
                       ' "bert@" matches rows 1 and 2, but only the first match, index 1, is
                       ' selected.
                       dialog.TextBoxX1.Text = "bert@"
                       dialog.ButtonX1.PerformClick()
                   End Sub)
            Assert.Equal({1}, Ui.Read(Function() f.ListView1.SelectedIndices.Cast(Of Integer).ToArray()))
            Ui.Run(Sub() dialog.TextBoxX1.Text = "zed@")
            ' Posted because the no-match message is modal and is closed by Ui.Answer.
            Ui.Post(Sub() dialog.ButtonX1.PerformClick())
            Assert.Equal("No address in the list contains ""zed@""", Ui.Answer())
        Finally
            ' The search dialog is closed in Finally, so a failure does not leave it open.
            Ui.Run(Sub() dialog.Close())
        End Try
    End Sub
End Class
