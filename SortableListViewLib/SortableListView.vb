' The SortableListView control extends the ListView control. Its SortStyle
' property selects how the items are sorted: not at all, on all columns in
' their displayed order, on the column whose header the user clicks (a
' second click on the same header reverses the order), or on a fixed column.

' When sorting on all columns, the control keeps an array of integers
' called m_SortSubitems. Its entries give the subitem indexes in the
' order in which the columns are displayed, so the first displayed
' column is compared most significantly. When the user reorders the
' columns, the array is rebuilt and the list is sorted again.

' The control also has methods that fill in the results of email checks
' and save the listed items to files.

#Region "SortableListView"
<System.Drawing.ToolboxBitmap(GetType(SortableListView), "tbxSortableListView")> _
Partial Public Class SortableListView
    ' The current sort column.
    Private m_SelectedColumn As Integer = -1

    ' Array giving the subitem numbers in the order you want
    ' to sort them. I.e., the first entry denotes the number
    ' of the subitem to compare most significantly.
    Private m_SortSubitems As Integer() = Nothing

#Region "Public Types"

    Public Enum SortStyles
        SortDefault
        SortAllColumns
        SortSelectedColumn
        sortselectedcolumn2
        sortselectedcolumn3
        sortselectedcolumn4
    End Enum
#End Region ' Public Types

#Region "Public Properties"

    ' Store the subitem index of each column at the column's display position.
    Private Sub SetSortSubitems()
        ' One slot is made per column. Each slot index is a display position and the value stored
        ' in it is a subitem index. For three columns whose DisplayIndex values are 2, 0 and 1,
        ' the loop stores slot 2 = 0, slot 0 = 1 and slot 1 = 2, giving {1, 2, 0}. Column 1 is
        ' shown first, so it is compared first.
        m_SortSubitems = New Integer(Me.Columns.Count - 1) {}

        For i As Integer = 0 To Me.Columns.Count - 1
            ' Each column has its own display position, so each slot receives one subitem index.
            m_SortSubitems(Me.Columns.Item(i).DisplayIndex) = i
        Next i
    End Sub

    ' The column sort style.
    Private m_SortStyle As SortStyles = SortStyles.SortDefault
    ''' <summary>
    ''' Setting the style replaces ListViewItemSorter with a new comparer chosen by the Select Case
    ''' below. Header clicks are handled separately in OnColumnClick, which acts only under
    ''' SortSelectedColumn.
    ''' </summary>
    Public Property SortStyle() As SortStyles
        Get
            Return m_SortStyle
        End Get
        Set(ByVal value As SortStyles)
            ' This test runs before m_SortStyle changes, so it checks the old style. Only the
            ' clicked-column style shows an arrow image on a header. The arrow on the current sort
            ' column is cleared and the selection is reset to -1, so the next header click under
            ' that style starts a fresh selection.
            If m_SortStyle = SortStyles.SortSelectedColumn AndAlso m_SelectedColumn >= 0 Then
                Columns(m_SelectedColumn).ImageKey = Nothing
                m_SelectedColumn = -1
            End If

            m_SortStyle = value

            Select Case m_SortStyle
                Case SortStyles.SortDefault
                    ' Take no action.
                    Me.ListViewItemSorter = Nothing
                Case SortStyles.SortAllColumns
                    ' AllColumnSorter reads m_SortSubitems and builds it on first use if it is
                    ' still Nothing.
                    Me.ListViewItemSorter = New AllColumnSorter()
                Case SortStyles.SortSelectedColumn
                    ' SelectedColumnSorter reads m_SelectedColumn on every comparison. Until a
                    ' header is clicked that field is -1, and every pair then compares equal.
                    Me.ListViewItemSorter = New SelectedColumnSorter()
                Case SortStyles.sortselectedcolumn2
                    ' The fixed-index comparers ignore header clicks, because OnColumnClick does
                    ' nothing under these styles. Their direction comes only from the Sorting
                    ' property.
                    Me.ListViewItemSorter = New SelectedColumnSorter2()
                Case SortStyles.sortselectedcolumn3
                    Me.ListViewItemSorter = New SelectedColumnSorter3()
                Case SortStyles.sortselectedcolumn4
                    Me.ListViewItemSorter = New SelectedColumnSorter4()
            End Select
        End Set
    End Property
#End Region ' Public Properties

#Region "Public Methods"
    ' Keep the sort order in step with the new column order.
    Protected Overrides Sub OnColumnReordered(ByVal e As ColumnReorderedEventArgs)
        ' The base call raises the ColumnReordered event first, so a handler can set e.Cancel
        ' before the sort order is touched.
        MyBase.OnColumnReordered(e)

        ' A cancelled drag leaves the columns where they were, so the sort array and the item
        ' order are left unchanged.
        If e.Cancel Then
            Return
        End If

        ' SetSortSubitems reads the DisplayIndex values as they stand when the event is raised.
        ' MoveArrayItem then shifts the dragged column's entry from OldDisplayIndex to
        ' NewDisplayIndex, so the array follows the order after the drag.
        SetSortSubitems()
        MoveArrayItem(m_SortSubitems, e.OldDisplayIndex, e.NewDisplayIndex)

        ' This re-sorts with whatever comparer is installed. Under SortAllColumns, the column now
        ' displayed first decides the order before any other.
        Sort()
    End Sub
    ''' <summary>
    ''' Writes one address per line, chosen by status and colour. The status is subitem 3, which
    ''' exists only after one of the marking methods has run; items with three or fewer subitems
    ''' count as untested. Each flag is an independent test, so an item can be written twice: one
    ''' marked Invalid in blue by addtestunsuccessful1 is written by both savebad and
    ''' savelooksvalid. CreateText replaces any existing file.
    ''' </summary>
    Public Sub savevalidastext(ByVal filename As String, ByVal savevalid As Boolean, ByVal savebad As Boolean, ByVal savelooksvalid As Boolean, ByVal savetestunsuccessful As Boolean)
        Dim i As Integer
        Dim Sw As IO.StreamWriter

        'open or create file stream
        Sw = IO.File.CreateText(filename)
        For i = 0 To Me.Items.Count - 1
            ' More than three subitems means subitem 3, the status, exists.
            If Me.Items(i).SubItems.Count > 3 Then
                'if valid is checked
                If savevalid AndAlso Items(i).SubItems(3).Text = "Valid" AndAlso Items(i).ForeColor = Color.DarkGreen Then
                    ' A Valid status alone is not enough: the item must also be DarkGreen.
                    ' markvalid, addvalidmx and addvalidmxemail set that colour, while
                    ' addtestunsuccessful marks items Valid in blue, which keeps them out of this
                    ' branch.
                    Sw.WriteLine(Items(i).Text)
                End If

                'if bad is checked
                If savebad AndAlso Items(i).SubItems(3).Text = "Invalid" Then
                    ' Invalid items are taken whatever their colour, so both red and blue Invalid
                    ' items qualify.
                    Sw.WriteLine(Items(i).Text)
                End If

                'if looks valid is checked
                If savelooksvalid Then
                    'only if looks same
                    If Items(i).ForeColor = Color.Blue Then
                        ' Blue is set only by addtestunsuccessful and addtestunsuccessful1, so
                        ' this branch picks items whose status came from those two, whether Valid
                        ' or Invalid.
                        Sw.WriteLine(Items(i).Text)
                    End If
                End If

            ElseIf savetestunsuccessful Then
                ' Reached only for items that have no status subitem yet.
                Sw.WriteLine(Items(i).Text)
            End If
        Next

        ' Close flushes the buffered writer. Without it the last lines may never reach the file.
        Sw.Close()
        Sw = Nothing

    End Sub

    ''' <summary>
    ''' Writes an RTF document with a bold, centred heading and a four-column table. The table has a
    ''' header row, then one row per selected item holding the address, subitems 1 and 2, and the
    ''' status, chosen by the same rules as savevalidastext. Each row is written as a row
    ''' definition, a group of four cells, then a second row definition followed by \row. Untested
    ''' items get "Not Tested" in the last cell and must already hold subitems 1 and 2.
    ''' </summary>
    Public Sub savevalidasrtf(ByVal filename As String, ByVal savevalid As Boolean, ByVal savebad As Boolean, ByVal savelooksvalid As Boolean, ByVal savetestunsuccessful As Boolean)
        Dim i, j, k As Integer
        Dim Sw As IO.StreamWriter
        Dim cols, rows As Integer
        'open or create file stream
        Sw = IO.File.CreateText(filename)
        ' cols drives every \cellx loop and matches the four \cell entries written per row.
        cols = 4
        rows = Me.Items.Count
        Sw.WriteLine("{\rtf1")
        Sw.WriteLine("\qc")
        Sw.WriteLine("\b Valid Email List \b0")
        Sw.WriteLine("\par")
        Sw.WriteLine("\par")
        Sw.WriteLine("\trowd\trautofit1\intbl")
        j = 1
        ' j runs from 1 to 4, giving \cellx1 to \cellx4, the right edges of the four cells in
        ' twips. \trautofit1 turns on AutoFit for the row.
        For i = 1 To cols
            Sw.WriteLine("\cellx" & j)
            j = j + 1
        Next
        Sw.WriteLine("{")
        Sw.WriteLine("Email Address\cell ")
        Sw.WriteLine("Domain Name\cell ")
        Sw.WriteLine("Probable Names\cell ")
        Sw.WriteLine("Status\cell ")
        Sw.WriteLine("}")
        Sw.WriteLine("{")
        Sw.WriteLine("\trowd\trautofit1\intbl")
        j = 1
        For i = 1 To cols
            Sw.WriteLine("\cellx" & j)
            j = j + 1
        Next
        Sw.WriteLine("\row }")
        For k = 1 To rows
            ' The selection rules are the same as in the text export. k is 1-based, so every item
            ' index is k - 1.
            If Me.Items(k - 1).SubItems.Count > 3 Then
                'if valid is checked
                If savevalid AndAlso Items(k - 1).SubItems(3).Text = "Valid" AndAlso Items(k - 1).ForeColor = Color.DarkGreen Then
                    Sw.WriteLine("\trowd\trautofit1\intbl")
                    j = 1
                    For i = 1 To cols
                        Sw.WriteLine("\cellx" & j)
                        j = j + 1
                    Next
                    Sw.WriteLine("{")
                    Sw.WriteLine(Items(k - 1).Text & "\cell ")
                    Sw.WriteLine(Items(k - 1).SubItems(1).Text & "\cell ")
                    Sw.WriteLine(Items(k - 1).SubItems(2).Text & "\cell ")
                    Sw.WriteLine(Items(k - 1).SubItems(3).Text & "\cell ")
                    Sw.WriteLine("}")
                    Sw.WriteLine("{")
                    Sw.WriteLine("\trowd\trautofit1\intbl")
                    j = 1
                    For i = 1 To cols
                        Sw.WriteLine("\cellx" & j)
                        j = j + 1
                    Next
                    Sw.WriteLine("\row }")
                End If

                'if bad is checked
                If savebad AndAlso Items(k - 1).SubItems(3).Text = "Invalid" Then
                    Sw.WriteLine("\trowd\trautofit1\intbl")
                    j = 1
                    For i = 1 To cols
                        Sw.WriteLine("\cellx" & j)
                        j = j + 1
                    Next
                    Sw.WriteLine("{")
                    Sw.WriteLine(Items(k - 1).Text & "\cell ")
                    Sw.WriteLine(Items(k - 1).SubItems(1).Text & "\cell ")
                    Sw.WriteLine(Items(k - 1).SubItems(2).Text & "\cell ")
                    Sw.WriteLine(Items(k - 1).SubItems(3).Text & "\cell ")
                    Sw.WriteLine("}")
                    Sw.WriteLine("{")
                    Sw.WriteLine("\trowd\trautofit1\intbl")
                    j = 1
                    For i = 1 To cols
                        Sw.WriteLine("\cellx" & j)
                        j = j + 1
                    Next
                    Sw.WriteLine("\row }")
                End If

                'if looks valid is checked
                If savelooksvalid Then
                    'only if looks same
                    If Items(k - 1).ForeColor = Color.Blue Then
                        Sw.WriteLine("\trowd\trautofit1\intbl")
                        j = 1
                        For i = 1 To cols
                            Sw.WriteLine("\cellx" & j)
                            j = j + 1
                        Next
                        Sw.WriteLine("{")
                        Sw.WriteLine(Items(k - 1).Text & "\cell ")
                        Sw.WriteLine(Items(k - 1).SubItems(1).Text & "\cell ")
                        Sw.WriteLine(Items(k - 1).SubItems(2).Text & "\cell ")
                        Sw.WriteLine(Items(k - 1).SubItems(3).Text & "\cell ")
                        Sw.WriteLine("}")
                        Sw.WriteLine("{")
                        Sw.WriteLine("\trowd\trautofit1\intbl")
                        j = 1
                        For i = 1 To cols
                            Sw.WriteLine("\cellx" & j)
                            j = j + 1
                        Next
                        Sw.WriteLine("\row }")
                    End If
                End If
            ElseIf savetestunsuccessful Then
                ' An item without a status still reads subitems 1 and 2, which addall always
                ' creates.
                Sw.WriteLine("\trowd\trautofit1\intbl")
                j = 1
                For i = 1 To cols
                    Sw.WriteLine("\cellx" & j)
                    j = j + 1
                Next
                Sw.WriteLine("{")
                Sw.WriteLine(Items(k - 1).Text & "\cell ")
                Sw.WriteLine(Items(k - 1).SubItems(1).Text & "\cell ")
                Sw.WriteLine(Items(k - 1).SubItems(2).Text & "\cell ")
                Sw.WriteLine("Not Tested\cell ")
                Sw.WriteLine("}")
                Sw.WriteLine("{")
                Sw.WriteLine("\trowd\trautofit1\intbl")
                j = 1
                For i = 1 To cols
                    Sw.WriteLine("\cellx" & j)
                    j = j + 1
                Next
                Sw.WriteLine("\row }")
            End If
        Next
        ' Closes the \rtf1 group opened at the start of the document.
        Sw.WriteLine("}")
        Sw.Close()
        Sw.Dispose()

    End Sub
    ''' <summary>
    ''' Produces exactly the same output as savevalidastext: one plain address per line, with no
    ''' header and no separators, whatever extension the file name has.
    ''' </summary>
    Public Sub savevalidasexcel(ByVal filename As String, ByVal savevalid As Boolean, ByVal savebad As Boolean, ByVal savelooksvalid As Boolean, ByVal savetestunsuccessful As Boolean)
        Dim i As Integer
        Dim Sw As IO.StreamWriter

        'open or create file stream
        Sw = IO.File.CreateText(filename)
        For i = 0 To Me.Items.Count - 1
            If Me.Items(i).SubItems.Count > 3 Then
                'if valid is checked
                If savevalid AndAlso Items(i).SubItems(3).Text = "Valid" AndAlso Items(i).ForeColor = Color.DarkGreen Then
                    Sw.WriteLine(Items(i).Text)
                End If

                'if bad is checked
                If savebad AndAlso Items(i).SubItems(3).Text = "Invalid" Then
                    Sw.WriteLine(Items(i).Text)
                End If

                'if looks valid is checked
                If savelooksvalid Then
                    'only if looks same
                    If Items(i).ForeColor = Color.Blue Then
                        Sw.WriteLine(Items(i).Text)
                    End If
                End If
            ElseIf savetestunsuccessful Then
                Sw.WriteLine(Items(i).Text)
            End If
        Next

        Sw.Close()
        Sw = Nothing
    End Sub
    ''' <summary>
    ''' Writes the text of every item, whatever its status, one per line. The folder is everything
    ''' before the last backslash, so the name must contain one. Without it, LastIndexOf returns -1
    ''' and Substring throws before anything is written.
    ''' </summary>
    Public Sub savetofile(ByVal savefilename As String)
        Dim basepath As String = savefilename
        basepath = basepath.Substring(0, basepath.LastIndexOf("\"))
        Dim savefilehandle As IO.StreamWriter
        Dim i As Integer
        ' The Then branch is empty, so the folder is created only when Dir returns an empty
        ' string. CreateDirectory also makes any missing parent folders and does nothing for a
        ' folder that already exists.
        If Dir(basepath) <> "" Then
        Else
            System.IO.Directory.CreateDirectory(basepath)
        End If

        'open or create file stream
        savefilehandle = IO.File.CreateText(savefilename)
        For i = 0 To Items.Count - 1
            savefilehandle.WriteLine(Items(i).Text)
        Next

        'Close the file
        savefilehandle.Close()
        savefilehandle = Nothing
    End Sub
    ''' <summary>
    ''' AppendText opens the file for appending and creates it if it is missing, so repeated calls
    ''' build up a list of one value per line. createsavetofilevalue empties the file beforehand.
    ''' </summary>
    Public Sub insertvalue(ByVal valuefilename As String, ByVal insertparam As String)
        Dim savefilehandle As IO.StreamWriter

        savefilehandle = IO.File.AppendText(valuefilename)
        savefilehandle.WriteLine(insertparam)

        'Close the file
        savefilehandle.Close()
        savefilehandle = Nothing
    End Sub
    ''' <summary>
    ''' Prepares an empty file for insertvalue. It creates the folder the same way savetofile does,
    ''' and CreateText truncates any existing file, so earlier values are lost. The same rule
    ''' applies: the name must contain a backslash.
    ''' </summary>
    Public Sub createsavetofilevalue(ByVal savefilename As String)
        Dim basepath As String = savefilename
        Dim savefilehandle As IO.StreamWriter
        basepath = basepath.Substring(0, basepath.LastIndexOf("\"))
        If Dir(basepath) <> "" Then
        Else
            System.IO.Directory.CreateDirectory(basepath)
        End If

        'open or create file stream
        savefilehandle = IO.File.CreateText(savefilename)

        'Close the file, so that it stays empty until a value is inserted
        savefilehandle.Close()
        savefilehandle = Nothing

    End Sub
    ''' <summary>
    ''' Writes a CSV file with a header, then one line per selected item: the address, subitem 2 and
    ''' a fixed label. The label comes from the branch that matched, not from the subitem. A blue
    ''' Valid item written through savelooksvalid therefore reads "Looks valid", and fields are
    ''' joined with bare commas.
    ''' </summary>
    Public Sub savevalidascsv(ByVal filename As String, ByVal savevalid As Boolean, ByVal savebad As Boolean, ByVal savelooksvalid As Boolean, ByVal savetestunsuccessful As Boolean)
        Dim Sw As IO.StreamWriter
        Dim stringvalue As String = ""

        'open or create file stream
        Sw = IO.File.CreateText(filename)

        'Write the header
        Sw.WriteLine("Email Address" & "," & "Probable Name" & "," & "Result")


        For i As Integer = 0 To Me.Items.Count - 1
            ' Same selection rules as the other exports. An item may produce more than one line
            ' when it matches several flags.
            If Me.Items(i).SubItems.Count > 3 Then
                'if valid is checked
                If savevalid AndAlso Items(i).SubItems(3).Text = "Valid" AndAlso Items(i).ForeColor = Color.DarkGreen Then
                    stringvalue = Items(i).Text
                    stringvalue = stringvalue & "," & Items(i).SubItems(2).Text & "," & "Valid"
                    Sw.WriteLine(stringvalue)
                End If

                'if bad is checked
                If savebad AndAlso Items(i).SubItems(3).Text = "Invalid" Then
                    stringvalue = Items(i).Text
                    stringvalue = stringvalue & "," & Items(i).SubItems(2).Text & "," & "Invalid"
                    Sw.WriteLine(stringvalue)
                End If

                'if looks valid is checked
                If savelooksvalid Then
                    'only if looks same
                    If Items(i).ForeColor = Color.Blue Then
                        stringvalue = Items(i).Text
                        stringvalue = stringvalue & "," & Items(i).SubItems(2).Text & "," & "Looks valid"
                        Sw.WriteLine(stringvalue)
                    End If
                End If
            Else
                ' Untested items still read subitem 2, so they need the three subitems addall
                ' creates; an item with fewer subitems throws and stops the export.
                If savetestunsuccessful Then
                    stringvalue = Items(i).Text
                    stringvalue = stringvalue & "," & Items(i).SubItems(2).Text & "," & "Not Tested"
                    Sw.WriteLine(stringvalue)
                End If
            End If
        Next

        'Close the file
        Sw.Close()
        Sw = Nothing
    End Sub
    ''' <summary>
    ''' Writes an HTML page with a three-column table of address, subitem 2 and a status label taken
    ''' from the branch that matched. Selection follows the same rules as the other exports.
    ''' </summary>
    Public Sub savevalidashtml(ByVal filename As String, ByVal savevalid As Boolean, _
    ByVal savebad As Boolean, ByVal savelooksvalid As Boolean, ByVal savetestunsuccessful As Boolean)

        Dim i As Integer

        Dim Sw As IO.StreamWriter

        'open or create file stream
        Sw = IO.File.CreateText(filename)

        'Write the header
        Sw.WriteLine("<HTML>" & "<HEAD>" & "<TITLE>EMAIL VERIFIER SAVED LIST</TITLE>" & "</HEAD>" & "<BODY>" & "<H2>VALID EMAIL LIST</H2>" & "<TABLE WIDTH='100%'>" & "<TR><TD>Email Address</TD>" & "<TD>Probable Name</TD><TD>Status</TD></TR>")
        ' Each row is spread over four WriteLine calls; HTML treats the line breaks inside a cell
        ' as ordinary white space.
        For i = 0 To Items.Count - 1
            If Me.Items(i).SubItems.Count > 3 Then
                'if valid is checked
                If savevalid AndAlso Items(i).SubItems(3).Text = "Valid" AndAlso Items(i).ForeColor = Color.DarkGreen Then
                    Sw.WriteLine("<TR>" & "<TD>")
                    Sw.WriteLine(Items(i).Text)
                    Sw.WriteLine("</TD>" & "<TD>")
                    Sw.WriteLine(Items(i).SubItems(2).Text & "</TD>" & "<TD>Valid</TD>" & "</TR>")
                End If

                'if bad is checked
                If savebad AndAlso Items(i).SubItems(3).Text = "Invalid" Then
                    Sw.WriteLine("<TR>" & "<TD>")
                    Sw.WriteLine(Items(i).Text)
                    Sw.WriteLine("</TD>" & "<TD>")
                    Sw.WriteLine(Items(i).SubItems(2).Text & "</TD>" & "<TD>Invalid</TD>" & "</TR>")
                End If

                'if looks valid is checked
                If savelooksvalid Then
                    'only if looks same
                    If Items(i).ForeColor = Color.Blue Then
                        Sw.WriteLine("<TR>" & "<TD>")
                        Sw.WriteLine(Items(i).Text)
                        Sw.WriteLine("</TD>" & "<TD>")
                        Sw.WriteLine(Items(i).SubItems(2).Text & "</TD>" & "<TD>Looks Valid</TD>" & "</TR>")
                    End If
                End If
            ElseIf savetestunsuccessful Then
                Sw.WriteLine("<TR>" & "<TD>")
                Sw.WriteLine(Items(i).Text)
                Sw.WriteLine("</TD>" & "<TD>")
                Sw.WriteLine(Items(i).SubItems(2).Text & "</TD>" & "<TD>Not Tested</TD>" & "</TR>")
            End If
        Next

        'Write the footer
        Sw.WriteLine("</TABLE>" & "</BODY>" & "</HTML>")

        'Close the file
        Sw.Close()
        Sw = Nothing
    End Sub
    Public Sub addall(ByVal extractedemail As String)
        '
        ' Adds all the comma separated addresses to the list
        '

        Dim number As Integer
        Dim extractweb As String
        Dim extractuser As String
        Dim arrSplit() As String
        Dim sChars() As Char = ",".ToCharArray
        Dim strValue As String

        ' the string to be split
        arrSplit = extractedemail.Split(sChars)
        ' Clearing the parameter changes only this method's copy, since it is passed ByVal.
        extractedemail = ""

        ' Go through the parts
        For Each strValue In arrSplit

            strValue = Trim(strValue)
            ' add item to the list
            Me.Items.Add(strValue)

            If strValue.Contains("@") Then
                ' InStr is 1-based while Substring is 0-based, so the InStr result is already the
                ' index just past the @. With more than one @, the split happens at the first.
                extractweb = strValue.Substring(InStr(strValue, "@"))
                extractuser = strValue.Substring(0, InStr(strValue, "@") - 1)
            Else
                extractweb = "Can't retrieve"
                extractuser = "Can't retrieve"
            End If

            ' retrieve entry
            number = Me.Items.Count
            'add details in columns
            Items(number - 1).SubItems.Add(extractweb)
            ' These become subitems 1 and 2, leaving index 3 for the status that the marking
            ' methods write.
            Items(number - 1).SubItems.Add(extractuser)
        Next
        arrSplit = Nothing
    End Sub
    ''' <summary>
    ''' Marks item id as Valid in dark green with the step label "Verify Syntax". The Try writes
    ''' subitem 3 when it exists; if the item has only the three subitems addall gives it, the index
    ''' throws and the Catch appends the status, which lands at index 3. The checks below then pad
    ''' index 4 with an empty string and set index 5, so a fresh item goes from 3 to 6 subitems.
    ''' </summary>
    Public Sub markvalid(ByVal id As Integer)
        Try
            Items(id).SubItems(3).Text = "Valid"
            Items(id).ForeColor = Color.DarkGreen
        Catch
            Items(id).SubItems.Add("Valid")
            Items(id).ForeColor = Color.DarkGreen
        End Try
        ' Index 4 holds the server name in the MX methods. Here it stays empty but must exist, so
        ' that the step label lands at index 5.
        If Items(id).SubItems.Count <= 4 Then
            Items(id).SubItems.Add("")
        End If
        ' A count of 5 or less means index 5 is missing and Add creates it; otherwise the existing
        ' label is overwritten.
        If Items(id).SubItems.Count <= 5 Then
            Items(id).SubItems.Add("Verify Syntax")
        Else
            Items(id).SubItems(5).Text = "Verify Syntax"
        End If
    End Sub
    ''' <summary>
    ''' Same steps as markvalid, but the status is Invalid and the colour red, so savebad picks the
    ''' item.
    ''' </summary>
    Public Sub markinvalid(ByVal id As Integer)
        Try
            Items(id).SubItems(3).Text = "Invalid"
            Items(id).ForeColor = Color.Red
        Catch
            Items(id).SubItems.Add("Invalid")
            Items(id).ForeColor = Color.Red
        End Try
        If Items(id).SubItems.Count <= 4 Then
            Items(id).SubItems.Add("")
        End If
        If Items(id).SubItems.Count <= 5 Then
            Items(id).SubItems.Add("Verify Syntax")
        Else
            Items(id).SubItems(5).Text = "Verify Syntax"
        End If
    End Sub
    ''' <summary>
    ''' Records a domain result: status Valid in dark green, the given name in subitem 4 and "Verify
    ''' Domain" in subitem 5. Each Try overwrites an existing subitem and each Catch appends one, so
    ''' the writes must go in index order 3, 4, 5 for appended values to land in the right slots.
    ''' </summary>
    Public Sub addvalidmx(ByVal id As Integer, ByVal mxname As String)
        Try
            Items(id).SubItems(3).Text = "Valid"
            Items(id).ForeColor = Color.DarkGreen
        Catch
            Items(id).SubItems.Add("Valid")
            Items(id).ForeColor = Color.DarkGreen
        End Try
        Try
            Items(id).SubItems(4).Text = mxname
        Catch
            Items(id).SubItems.Add(mxname)
        End Try
        Try
            Items(id).SubItems(5).Text = "Verify Domain"
        Catch
            Items(id).SubItems.Add("Verify Domain")
        End Try
    End Sub
    ''' <summary>
    ''' Same as addvalidmx, but the step label is "Verify Email".
    ''' </summary>
    Public Sub addvalidmxemail(ByVal id As Integer, ByVal mxname As String)
        Try
            Items(id).SubItems(3).Text = "Valid"
            Items(id).ForeColor = Color.DarkGreen
        Catch
            Items(id).SubItems.Add("Valid")
            Items(id).ForeColor = Color.DarkGreen
        End Try
        Try
            Items(id).SubItems(4).Text = mxname
        Catch
            Items(id).SubItems.Add(mxname)
        End Try
        Try
            Items(id).SubItems(5).Text = "Verify Email"
        Catch
            Items(id).SubItems.Add("Verify Email")
        End Try

    End Sub
    ''' <summary>
    ''' Marks the item Valid in blue. Blue is the colour the exports use for "looks valid" items,
    ''' and it keeps the item out of the DarkGreen Valid exports, although returnselected still
    ''' includes it.
    ''' </summary>
    Public Sub addtestunsuccessful(ByVal id As Integer, ByVal mxname As String)
        Try
            Items(id).SubItems(3).Text = "Valid"
            Items(id).ForeColor = Color.Blue
        Catch
            Items(id).SubItems.Add("Valid")
            Items(id).ForeColor = Color.Blue
        End Try
        Try
            Items(id).SubItems(4).Text = mxname
        Catch
            Items(id).SubItems.Add(mxname)
        End Try
        Try
            Items(id).SubItems(5).Text = "Verify Email"
        Catch
            Items(id).SubItems.Add("Verify Email")
        End Try
    End Sub
    ''' <summary>
    ''' Same as addtestunsuccessful, but the status is Invalid. The item stays blue, so both
    ''' savelooksvalid and savebad pick it.
    ''' </summary>
    Public Sub addtestunsuccessful1(ByVal id As Integer, ByVal mxname As String)
        Try
            Items(id).SubItems(3).Text = "Invalid"
            Items(id).ForeColor = Color.Blue
        Catch
            Items(id).SubItems.Add("Invalid")
            Items(id).ForeColor = Color.Blue
        End Try
        Try
            Items(id).SubItems(4).Text = mxname
        Catch
            Items(id).SubItems.Add(mxname)
        End Try
        Try
            Items(id).SubItems(5).Text = "Verify Email"
        Catch
            Items(id).SubItems.Add("Verify Email")
        End Try
    End Sub
    ''' <summary>
    ''' Status Invalid in red, the given name in subitem 4 and "Verify Email" in subitem 5, filled
    ''' in index order as in addvalidmx.
    ''' </summary>
    Public Sub addinvalidverification(ByVal id As Integer, ByVal mxname As String)
        Try
            Items(id).SubItems(3).Text = "Invalid"
            Items(id).ForeColor = Color.Red
        Catch
            Items(id).SubItems.Add("Invalid")
            Items(id).ForeColor = Color.Red
        End Try
        Try
            Items(id).SubItems(4).Text = mxname
        Catch
            Items(id).SubItems.Add(mxname)
        End Try
        Try
            Items(id).SubItems(5).Text = "Verify Email"
        Catch
            Items(id).SubItems.Add("Verify Email")
        End Try
    End Sub
    ''' <summary>
    ''' Status Invalid in red, with "Can't Retrieve" in subitem 4 in place of a server name and
    ''' "Verify Domain" as the step.
    ''' </summary>
    Public Sub addinvalidmx(ByVal id As Integer)
        Try
            Items(id).SubItems(3).Text = "Invalid"
            Items(id).ForeColor = Color.Red
        Catch
            Items(id).SubItems.Add("Invalid")
            Items(id).ForeColor = Color.Red
        End Try
        Try
            Items(id).SubItems(4).Text = "Can't Retrieve"
        Catch
            Items(id).SubItems.Add("Can't Retrieve")
        End Try
        Try
            Items(id).SubItems(5).Text = "Verify Domain"
        Catch
            Items(id).SubItems.Add("Verify Domain")
        End Try
    End Sub
    ''' <summary>
    ''' Same as addinvalidmx, but the step label is "Verify Email".
    ''' </summary>
    Public Sub addinvalidmxemail(ByVal id As Integer)
        Try
            Items(id).SubItems(3).Text = "Invalid"
            Items(id).ForeColor = Color.Red
        Catch
            Items(id).SubItems.Add("Invalid")
            Items(id).ForeColor = Color.Red
        End Try
        Try
            Items(id).SubItems(4).Text = "Can't Retrieve"
        Catch
            Items(id).SubItems.Add("Can't Retrieve")
        End Try
        Try
            Items(id).SubItems(5).Text = "Verify Email"
        Catch
            Items(id).SubItems.Add("Verify Email")
        End Try
    End Sub
    Public Sub deleteselected()
        'remove each item in the list if selected
        Dim number As Integer
        number = 0
        If Me.Items.Count > 0 Then
            ' The list is hidden and repainted while items are removed, then shown again, so the
            ' removals are not drawn one by one.
            Me.Visible = False
            Me.Refresh()

            ' The count is taken once, and each removal shrinks SelectedItems, so removing entry 0
            ' each time clears them all. With three items selected, the loop runs three times.
            For number = 0 To Me.SelectedItems.Count - 1
                Me.SelectedItems(0).Remove()
            Next
            Me.Visible = True
            Me.Refresh()
        End If
    End Sub
    ''' <summary>
    ''' Returns the addresses whose status text is "Valid", each preceded by a newline, so the
    ''' result starts with a line break; with no match it is empty. Colour is not checked, so blue
    ''' Valid items are included.
    ''' </summary>
    Public Function returnselected() As String
        Dim value As String = String.Empty
        For number As Integer = 0 To Me.Items.Count - 1
            If Me.Items(number).SubItems.Count > 3 AndAlso Items(number).SubItems(3).Text = "Valid" Then
                'add to the result
                value = value & ControlChars.NewLine & Items(number).Text
            End If
        Next

        Return value
    End Function
#End Region ' Public Methods


#Region "Sort Helpers"
    ' Move the item at index idx_fr to idx_to.
    Private Sub MoveArrayItem(ByVal values As Integer(), ByVal idx_fr As Integer, ByVal idx_to As Integer)
        ' Get the value of the item to move.
        Dim value As Integer = values(idx_fr)
        ' num is the number of entries shifted. On {0,1,2,3}, moving index 3 to 1 keeps value 3,
        ' num is 2, and Array.Copy moves indexes 1..2 to 2..3, giving {0,1,1,2}; storing 3 at
        ' index 1 yields {0,3,1,2}. Moving 0 to 2 instead gives {1,2,2,3}, then {1,2,0,3}.
        ' Array.Copy handles overlapping ranges correctly.
        Dim num As Integer = Math.Abs(idx_fr - idx_to)

        ' Shift the intervening values up or down one place.
        If idx_to < idx_fr Then
            ' Moving to a lower index. Shift the ones in between up.
            Array.Copy(values, idx_to, values, idx_to + 1, num)
        Else
            ' Moving to a higher index. Shift the ones in between down.
            Array.Copy(values, idx_fr + 1, values, idx_fr, num)
        End If

        ' Store the value in the new position.
        values(idx_to) = value
    End Sub

    ' Sort. Get the new sort column and sort.
    Protected Overrides Sub OnColumnClick(ByVal e As ColumnClickEventArgs)
        ' The base call raises ColumnClick for outside handlers first.
        MyBase.OnColumnClick(e)

        ' Clicks under every other style change nothing here.
        If SortStyle = SortStyles.SortSelectedColumn Then
            ' See if we are resorting by the current sort column.
            If e.Column = m_SelectedColumn Then
                ' This is the current sort column. Reverse the sort.
                If Me.Sorting = SortOrder.Ascending Then
                    ' Only a second click on the same column flips the direction. Clicking a
                    ' different column keeps the current direction.
                    Me.Sorting = SortOrder.Descending
                Else
                    Me.Sorting = SortOrder.Ascending
                End If
            End If

            ' Remove the current sort column's image.
            If m_SelectedColumn >= 0 Then
                ' The arrow is cleared from the previous column before the new column gets one.
                Columns(m_SelectedColumn).ImageKey = Nothing
            End If

            ' On the first click Sorting may still be None. It is set to Ascending so that the
            ' arrow and the comparers agree, since the comparers treat any value other than
            ' Ascending as descending.
            If Me.Sorting = SortOrder.None Then
                Me.Sorting = SortOrder.Ascending
            End If
            ' SelectedColumnSorter reads this field on every comparison, so it must be set before
            ' Sort runs.
            m_SelectedColumn = e.Column
            If Me.Sorting = SortOrder.Descending Then
                Columns(m_SelectedColumn).ImageKey = "sortDescending.bmp"
            Else
                Columns(m_SelectedColumn).ImageKey = "sortAscending.bmp"
            End If

            ' Process the new sort column.
            Sort()
        End If
    End Sub
#End Region ' Sort Helpers

#Region "IComparers"
    ' The main sort comparer class.
    Private Class AllColumnSorter
        Implements IComparer

        ''' <summary>
        ''' Compares the items' combined column strings, ordinal and ignoring case, and negates the
        ''' result unless the list's Sorting is Ascending.
        ''' </summary>
        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
            Dim item_x As ListViewItem = DirectCast(x, ListViewItem)
            Dim item_y As ListViewItem = DirectCast(y, ListViewItem)

            ' Compare the two items. A culture comparison may ignore the null characters that
            ' separate the columns, so the comparison is ordinal (ignoring case).
            If item_x.ListView.Sorting = SortOrder.Ascending Then
                Return String.Compare(ItemString(item_x), ItemString(item_y), StringComparison.OrdinalIgnoreCase)
            Else
                Return -String.Compare(ItemString(item_x), ItemString(item_y), StringComparison.OrdinalIgnoreCase)
            End If
        End Function


        ' Make a string with the relevant items in order separated
        ' by null characters. Note that this won't work
        ' correctly if the strings contain null characters.
        Private Function ItemString(ByVal listview_item As ListViewItem) As String
            ' Builds one string per item from its columns in m_SortSubitems order. Because the
            ' null character sorts below every other character, a column that is a prefix of
            ' another ends the comparison at that column: "ab" NUL "z" is below "abc" NUL "a",
            ' since NUL is below "c".
            Dim num_cols As Integer
            Dim i As Integer
            Dim sub_i As Integer
            Dim txt As String
            Dim the_list As SortableListView

            ' Initialize the sort subitems array if necessary.
            the_list = DirectCast(listview_item.ListView, SortableListView)
            If the_list.m_SortSubitems Is Nothing Then
                the_list.SetSortSubitems()
            End If

            num_cols = the_list.Columns.Count
            ' results has one entry per display position, filled in the order m_SortSubitems
            ' gives.
            Dim results As String() = New String(num_cols - 1) {}

            For i = 0 To the_list.m_SortSubitems.Length - 1
                sub_i = the_list.m_SortSubitems(i)
                txt = ""

                ' A missing subitem counts as an empty string, so rows without text in that column
                ' compare lower.
                If sub_i < listview_item.SubItems.Count Then
                    txt = listview_item.SubItems(sub_i).Text
                End If

                ' Right-aligned columns are padded to 20 characters so shorter values compare
                ' lower. "9" gets 19 leading spaces and "10" gets 18; a space is below "1", so 9
                ' comes before 10. Values of 20 characters or more are left unchanged.
                If the_list.Columns(sub_i).TextAlign = HorizontalAlignment.Right Then
                    results(i) = txt.PadLeft(20)
                Else
                    results(i) = txt
                End If
            Next i

            ' Concatenate the results.
            Return [String].Join(ControlChars.NullChar, results)
        End Function
    End Class


    ' Sort based on the selected column.
    Private Class SelectedColumnSorter
        Implements IComparer

        ''' <summary>
        ''' Compares only the selected column, using the culture-sensitive default String.Compare
        ''' rather than the ordinal comparison AllColumnSorter uses.
        ''' </summary>
        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
            Dim item_x As ListViewItem = DirectCast(x, ListViewItem)
            Dim item_y As ListViewItem = DirectCast(y, ListViewItem)
            Dim idx As Integer

            idx = DirectCast(item_x.ListView, SortableListView).m_SelectedColumn
            ' Before any header click m_SelectedColumn is -1, and returning 0 makes every pair
            ' compare equal.
            If idx < 0 Then Return 0

            ' Compare the two items.
            If item_x.ListView.Sorting = SortOrder.Ascending Then
                Return String.Compare(ItemString(item_x, idx), ItemString(item_y, idx))
            Else
                Return -String.Compare(ItemString(item_x, idx), ItemString(item_y, idx))
            End If
        End Function


        ' Return the listview item's text.
        Private Function ItemString(ByVal listview_item As ListViewItem, ByVal idx As Integer) As String
            Dim the_list As SortableListView
            Dim txt As String
            the_list = DirectCast(listview_item.ListView, SortableListView)

            txt = ""
            ' A missing subitem gives an empty string. The same 20-character padding rule for
            ' right-aligned columns applies as in AllColumnSorter.
            If idx <= listview_item.SubItems.Count - 1 Then
                txt = listview_item.SubItems(idx).Text
            End If
            If the_list.Columns(idx).TextAlign = HorizontalAlignment.Right Then
                Return txt.PadLeft(20)
            Else
                Return txt
            End If
        End Function
    End Class

    ' Sort based on the selected column but column number is preset. 
    Private Class SelectedColumnSorter2
        Implements IComparer

        ''' <summary>
        ''' Always compares subitem 0, the item text, whatever header is clicked.
        ''' </summary>
        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
            Dim item_x As ListViewItem = DirectCast(x, ListViewItem)
            Dim item_y As ListViewItem = DirectCast(y, ListViewItem)
            Dim idx As Integer

            idx = 0 'set value of idx to 0
            If idx < 0 Then Return 0

            ' Compare the two items.
            If item_x.ListView.Sorting = SortOrder.Ascending Then
                Return String.Compare(ItemString(item_x, idx), ItemString(item_y, idx))
            Else
                Return -String.Compare(ItemString(item_x, idx), ItemString(item_y, idx))
            End If
        End Function


        ' Return the listview item's text.
        Private Function ItemString(ByVal listview_item As ListViewItem, ByVal idx As Integer) As String
            Dim the_list As SortableListView
            Dim txt As String
            the_list = DirectCast(listview_item.ListView, SortableListView)

            txt = ""
            If idx <= listview_item.SubItems.Count - 1 Then
                txt = listview_item.SubItems(idx).Text
            End If
            ' Columns(idx) is read even when the item lacks the subitem, so the list needs at
            ' least idx + 1 columns.
            If the_list.Columns(idx).TextAlign = HorizontalAlignment.Right Then
                Return txt.PadLeft(20)
            Else
                Return txt
            End If
        End Function
    End Class

    ' Sort based on the selected column but column number is preset. 
    Private Class SelectedColumnSorter3
        Implements IComparer

        ''' <summary>
        ''' Always compares subitem 1, the text after the @ that addall stores.
        ''' </summary>
        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
            Dim item_x As ListViewItem = DirectCast(x, ListViewItem)
            Dim item_y As ListViewItem = DirectCast(y, ListViewItem)
            Dim idx As Integer

            idx = 1 'set value of idx to 1
            If idx < 0 Then Return 0

            ' Compare the two items.
            If item_x.ListView.Sorting = SortOrder.Ascending Then
                Return String.Compare(ItemString(item_x, idx), ItemString(item_y, idx))
            Else
                Return -String.Compare(ItemString(item_x, idx), ItemString(item_y, idx))
            End If
        End Function


        ' Return the listview item's text.
        Private Function ItemString(ByVal listview_item As ListViewItem, ByVal idx As Integer) As String
            Dim the_list As SortableListView
            Dim txt As String
            the_list = DirectCast(listview_item.ListView, SortableListView)

            txt = ""
            If idx <= listview_item.SubItems.Count - 1 Then
                txt = listview_item.SubItems(idx).Text
            End If
            If the_list.Columns(idx).TextAlign = HorizontalAlignment.Right Then
                Return txt.PadLeft(20)
            Else
                Return txt
            End If
        End Function
    End Class

    ' Sort based on the selected column but column number is preset. 
    Private Class SelectedColumnSorter4
        Implements IComparer

        ''' <summary>
        ''' Always compares subitem 3, the status text. In ascending order, items without a status,
        ''' which give an empty string, come first.
        ''' </summary>
        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
            Dim item_x As ListViewItem = DirectCast(x, ListViewItem)
            Dim item_y As ListViewItem = DirectCast(y, ListViewItem)
            Dim idx As Integer

            idx = 3 'set value of idx to 3
            If idx < 0 Then Return 0

            ' Compare the two items.
            If item_x.ListView.Sorting = SortOrder.Ascending Then
                Return String.Compare(ItemString(item_x, idx), ItemString(item_y, idx))
            Else
                Return -String.Compare(ItemString(item_x, idx), ItemString(item_y, idx))
            End If
        End Function


        ' Return the listview item's text.
        Private Function ItemString(ByVal listview_item As ListViewItem, ByVal idx As Integer) As String
            Dim the_list As SortableListView
            Dim txt As String
            the_list = DirectCast(listview_item.ListView, SortableListView)

            txt = ""
            If idx <= listview_item.SubItems.Count - 1 Then
                txt = listview_item.SubItems(idx).Text
            End If
            ' Column 3 must exist here, so this style needs a list with at least four columns.
            If the_list.Columns(idx).TextAlign = HorizontalAlignment.Right Then
                Return txt.PadLeft(20)
            Else
                Return txt
            End If
        End Function
    End Class
#End Region ' IComparers

End Class
#End Region ' SortableListView
