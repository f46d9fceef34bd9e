' Imports data into the main form's list or exports that list, depending on which radio button is
' checked and which format is picked in the matching combo box. Import reads a text, CSV or Excel
' file, or pulls email addresses out of any text file, through methods on Form1. It then records
' the path with addtomrf and recalculates the total. Export is gated by a settings flag and by the
' SaveOption dialog, which reports back through Form1.saveoptionvalue and four check boxes.
' GroupBox2 starts hidden and is shown after a run completes, and closing the wizard makes Form1
' visible again.
Imports System.IO
Imports System.Windows.Forms
''' <summary>
''' The form keeps no fields of its own; all its state lives in its controls and in Form1's default
''' instance, which every branch below reads and changes directly.
''' </summary>
Public Class wizard
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    Public Declare Function LockWindowUpdate Lib "user32" (ByVal hwndLock As Long) As Long

    ''' <summary>
    ''' Closing here raises FormClosing, so the main form is made visible again on this path too.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Dispatches first on the radio buttons, then on the exact combo box text; if neither radio
    ''' button is checked, or the text matches no Case label, the click does nothing.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click


        If RadioButton1.Checked = True Then
            Select Case ComboBox1.Text
                Case "Text File"

                    ' Clearing FileName first is how cancellation is detected: a cancelled dialog
                    ' leaves the property as it was, so it is still "" and the If below skips the
                    ' import.
                    OpenFileDialog1.FileName = ""
                    OpenFileDialog1.Filter = "Text File (.txt)| *.txt"
                    OpenFileDialog1.ShowDialog()

                    If OpenFileDialog1.FileName <> "" Then
                        ' The list's sort style is reset to the default and the list re-sorted
                        ' before new rows arrive; every import branch does the same.
                        Form1.ListView1.SortStyle = SortableListViewLib.SortableListView.SortStyles.SortDefault
                        Form1.ListView1.Sort()

                        ' Unlike the other import branches, this one leaves the list visible while
                        ' it loads.
                        Form1.openfromtextfile(OpenFileDialog1.FileName)

                        ' The path is passed to addtomrf only after the load call returns, and
                        ' calculatetotal runs last so the total counts the rows just added.
                        Form1.addtomrf(OpenFileDialog1.FileName)

                        Form1.calculatetotal()
                        ' GroupBox2 was hidden on load, so seeing it means at least one operation
                        ' in this session reached its end.
                        GroupBox2.Visible = True
                    End If


                Case "Extract email addresses from .txt file"

                    OpenFileDialog1.FileName = ""
                    ' The filter accepts any extension because extraction scans the file's text
                    ' rather than expecting a particular layout.
                    OpenFileDialog1.Filter = "Any Text File (*.*)| *.*"
                    OpenFileDialog1.ShowDialog()

                    If OpenFileDialog1.FileName <> "" Then

                        GroupBox2.Visible = True
                        Form1.ListView1.SortStyle = SortableListViewLib.SortableListView.SortStyles.SortDefault
                        Form1.ListView1.Sort()

                        ' The list is hidden while extraction runs and shown again afterwards, so
                        ' rows are not drawn one by one as they are added.
                        Form1.ListView1.Hide()
                        Form1.extractfromtextfile(OpenFileDialog1.FileName)
                        Form1.ListView1.Show()
                        Form1.addtomrf(OpenFileDialog1.FileName)

                        Form1.calculatetotal()
                        GroupBox2.Visible = True
                    End If

                Case "CSV File"
                    OpenFileDialog1.FileName = ""
                    OpenFileDialog1.Filter = "Comma Separated Values (.csv)| *.csv"
                    OpenFileDialog1.ShowDialog()

                    If OpenFileDialog1.FileName <> "" Then
                        Form1.ListView1.SortStyle = SortableListViewLib.SortableListView.SortStyles.SortDefault
                        Form1.ListView1.Sort()

                        Form1.ListView1.Hide()
                        ' The CSV branch uses the same hide, load, show, record and total sequence
                        ' as the extraction branch.
                        Form1.importcsvfile(OpenFileDialog1.FileName)
                        Form1.ListView1.Show()
                        Form1.addtomrf(OpenFileDialog1.FileName)

                        Form1.calculatetotal()
                        GroupBox2.Visible = True
                    End If

                Case "Excel"

                    OpenFileDialog1.FileName = ""
                    OpenFileDialog1.Filter = "Excel Files (.xls)| *.xls"
                    OpenFileDialog1.ShowDialog()

                    If OpenFileDialog1.FileName <> "" Then
                        Form1.ListView1.SortStyle = SortableListViewLib.SortableListView.SortStyles.SortDefault
                        Form1.ListView1.Sort()

                        Form1.ListView1.Hide()
                        ' The Excel branch follows the same sequence, with a filter limited to
                        ' .xls files.
                        Form1.importexcel(OpenFileDialog1.FileName)
                        Form1.ListView1.Show()
                        Form1.addtomrf(OpenFileDialog1.FileName)

                        Form1.calculatetotal()
                        GroupBox2.Visible = True
                    End If

            End Select

        ElseIf RadioButton2.Checked = True Then

            ' Export depends on a boolean in My.Settings; when it is False the user only gets a
            ' Yes/No prompt, and Yes opens a web page in the default browser.
            If My.Settings.Fullversion = False Then
                Dim res1 As MsgBoxResult
                res1 = MsgBox("This feature is not available on the trial version. Do you want to purchase the software?", vbYesNo)
                If res1 = vbYes Then
                    System.Diagnostics.Process.Start("http://www.shop.example/purchase")
                End If

            Else
                Select Case ComboBox2.Text
                    Case "Text File"

                        ' With an empty list no dialog is shown, and nothing happens.
                        If (Form1.ListView1.Items.Count > 0) Then

                            SaveFileDialog1.Title = "Select file to export to..."
                            SaveFileDialog1.FileName = ""
                            SaveFileDialog1.Filter = "Text File (.txt)| *.txt"
                            SaveFileDialog1.ShowDialog()

                            ' An empty FileName means the save dialog was cancelled, because it
                            ' was cleared just before the dialog was shown.
                            If Me.SaveFileDialog1.FileName <> "" Then
                                ' An existing file is deleted once the user confirms, and only
                                ' when the save options dialog goes on to export.
                                If File.Exists(SaveFileDialog1.FileName) = True Then
                                    Dim res As MsgBoxResult
                                    ' Answering No leaves the whole handler at once, so neither
                                    ' the options dialog nor the delete is reached.
                                    res = MsgBox("This file already exists. Do you wish to overwrite?", vbYesNo)
                                    If res <> vbYes Then
                                        Exit Sub
                                    End If
                                End If
                                ' SaveOption is shown modally with this form as owner, so
                                ' execution waits here; its outcome is read afterwards from
                                ' Form1.saveoptionvalue and its four check boxes.
                                SaveOption.ShowDialog(Me)
                                ' Only the value 1 goes on to delete and write; any other value
                                ' leaves an existing file in place, even after the user agreed to
                                ' overwrite it.
                                If Form1.saveoptionvalue = 1 Then
                                    File.Delete(SaveFileDialog1.FileName)
                                    ' The four check box states are passed positionally in the
                                    ' same order to every export method, so adding an option means
                                    ' changing all five export calls together.
                                    Form1.ListView1.savevalidastext(Me.SaveFileDialog1.FileName, SaveOption.CheckBox1.Checked, SaveOption.CheckBox2.Checked, SaveOption.CheckBox3.Checked, SaveOption.CheckBox4.Checked)

                                    GroupBox2.Visible = True
                                End If

                            End If
                        End If

                    Case "CSV File"
                        If (Form1.ListView1.Items.Count > 0) Then

                            SaveFileDialog1.Title = "Select file to export to..."
                            SaveFileDialog1.FileName = ""
                            SaveFileDialog1.Filter = "Comma Separated Values (.csv)| *.csv"
                            SaveFileDialog1.ShowDialog()

                            If Me.SaveFileDialog1.FileName <> "" Then
                                ' The CSV export repeats the text export flow step for step:
                                ' confirm overwrite, ask for options, delete, then write through
                                ' savevalidascsv.
                                If File.Exists(SaveFileDialog1.FileName) = True Then
                                    Dim res As MsgBoxResult
                                    res = MsgBox("This file already exists. Do you wish to overwrite?", vbYesNo)
                                    If res <> vbYes Then
                                        Exit Sub
                                    End If
                                End If
                                SaveOption.ShowDialog(Me)
                                If Form1.saveoptionvalue = 1 Then
                                    File.Delete(SaveFileDialog1.FileName)
                                    Form1.ListView1.savevalidascsv(Me.SaveFileDialog1.FileName, SaveOption.CheckBox1.Checked, SaveOption.CheckBox2.Checked, SaveOption.CheckBox3.Checked, SaveOption.CheckBox4.Checked)

                                    GroupBox2.Visible = True
                                End If
                            End If
                        End If

                    ' The Excel export has the same flow, writing through savevalidasexcel to an
                    ' .xls path.
                    Case "Excel"
                        If (Form1.ListView1.Items.Count > 0) Then

                            SaveFileDialog1.Title = "Select file to export to..."
                            SaveFileDialog1.FileName = ""
                            SaveFileDialog1.Filter = "Excel Files (.xls)| *.xls"
                            SaveFileDialog1.ShowDialog()

                            If Me.SaveFileDialog1.FileName <> "" Then
                                If File.Exists(SaveFileDialog1.FileName) = True Then
                                    Dim res As MsgBoxResult
                                    res = MsgBox("This file already exists. Do you wish to overwrite?", vbYesNo)
                                    If res <> vbYes Then
                                        Exit Sub
                                    End If
                                End If
                                SaveOption.ShowDialog(Me)
                                If Form1.saveoptionvalue = 1 Then
                                    File.Delete(SaveFileDialog1.FileName)
                                    Form1.ListView1.savevalidasexcel(Me.SaveFileDialog1.FileName, SaveOption.CheckBox1.Checked, SaveOption.CheckBox2.Checked, SaveOption.CheckBox3.Checked, SaveOption.CheckBox4.Checked)

                                    GroupBox2.Visible = True
                                End If
                            End If
                        End If

                    ' The Rich Text export has the same flow, writing through savevalidasrtf.
                    Case "Rich Text Format"
                        If (Form1.ListView1.Items.Count > 0) Then
                            SaveFileDialog1.Title = "Select file to export to..."
                            SaveFileDialog1.FileName = ""
                            SaveFileDialog1.Filter = "Rich Text Files (.rtf)| *.rtf"
                            SaveFileDialog1.ShowDialog()

                            If Me.SaveFileDialog1.FileName <> "" Then
                                If File.Exists(SaveFileDialog1.FileName) = True Then
                                    Dim res As MsgBoxResult
                                    res = MsgBox("This file already exists. Do you wish to overwrite?", vbYesNo)
                                    If res <> vbYes Then
                                        Exit Sub
                                    End If
                                End If
                                SaveOption.ShowDialog(Me)
                                If Form1.saveoptionvalue = 1 Then
                                    File.Delete(SaveFileDialog1.FileName)
                                    Form1.ListView1.savevalidasrtf(Me.SaveFileDialog1.FileName, SaveOption.CheckBox1.Checked, SaveOption.CheckBox2.Checked, SaveOption.CheckBox3.Checked, SaveOption.CheckBox4.Checked)

                                    GroupBox2.Visible = True
                                End If
                            End If
                        End If

                    ' The HTML export has the same flow, writing through savevalidashtml to a
                    ' .html path.
                    Case "HTML"
                        If (Form1.ListView1.Items.Count > 0) Then
                            SaveFileDialog1.Title = "Select file to export to..."
                            SaveFileDialog1.FileName = ""
                            SaveFileDialog1.Filter = "HTML Files (.html)| *.html"
                            SaveFileDialog1.ShowDialog()

                            If Me.SaveFileDialog1.FileName <> "" Then
                                If File.Exists(SaveFileDialog1.FileName) = True Then
                                    Dim res As MsgBoxResult
                                    res = MsgBox("This file already exists. Do you wish to overwrite?", vbYesNo)
                                    If res <> vbYes Then
                                        Exit Sub
                                    End If
                                End If
                                SaveOption.ShowDialog(Me)
                                If Form1.saveoptionvalue = 1 Then
                                    File.Delete(SaveFileDialog1.FileName)

                                    Form1.ListView1.savevalidashtml(Me.SaveFileDialog1.FileName, SaveOption.CheckBox1.Checked, SaveOption.CheckBox2.Checked, SaveOption.CheckBox3.Checked, SaveOption.CheckBox4.Checked)

                                    GroupBox2.Visible = True
                                End If
                            End If
                        End If
                End Select
            End If

        End If
    End Sub

    ''' <summary>
    ''' FormClosing fires however the wizard is closed, whether through Button2, Button3 or the
    ''' window's own close box, so the main form always becomes visible again.
    ''' </summary>
    Private Sub wizard_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Form1.Visible = True
    End Sub

    Private Sub wizard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' GroupBox2 is hidden at load, so it shows only once an import or export has run in this
        ' session.
        GroupBox2.Visible = False
    End Sub

    ''' <summary>
    ''' Button3 closes the wizard just as Button2 does, and the main form is made visible again
    ''' through FormClosing.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()

    End Sub
End Class
