Imports System.IO
Imports System.Data.OleDb


Public Class Fal

#Region " Decleration "
    Dim csvorexcelfilename As String
    Private Declare Function WinHelp Lib "user32" Alias "WinHelpA" (ByVal hwnd As Long, ByVal lpHelpFile As String, ByVal wCommand As Long, ByVal dwData As Long) As Long
    Private Const HELP_CONTEXT As Integer = &H1
    Private Const HELP_QUIT As Integer = &H2
    Private Const HELP_INDEX As Integer = &H3
    Private Const HELP_CONTENTS As Long = &H3
    Private Const HELP_HELPONHELP As Integer = &H4
    Private Const HELP_SETINDEX As Integer = &H5
    Private Const HELP_SETCONTENTS As Long = &H5
    Private Const HELP_CONTEXTPOPUP As Long = &H8
    Private Const HELP_FORCEFILE As Long = &H9
    Private Const HELP_KEY As Integer = &H101
    Private Const HELP_COMMAND As Long = &H102
    Private Const HELP_PARTIALKEY As Long = &H105
    Private Const HELP_MULTIKEY As Long = &H201
    Private Const HELP_SETWINPOS As Long = &H203

    Public conditionarray As New ArrayList
    Public valuearray As New ArrayList
    Public markarray As New ArrayList

#End Region


#Region " Properties "

    ''' <summary>
    ''' This property has been added to get/set filename
    ''' </summary>
    ''' <value>String</value>
    ''' <returns>String</returns>
    ''' <remarks></remarks>
    Public Property filename() As String
        Get
            Return csvorexcelfilename
        End Get
        Set(ByVal Value As String)
            csvorexcelfilename = Value
        End Set
    End Property

#End Region

#Region " Function "

    ''' <summary>
    ''' This function used to read CSV file
    ''' </summary>
    ''' <returns>String</returns>
    ''' <remarks></remarks>
    Public Function importcsvfile() As String
        Dim returnstr As String = ""

        Dim filenumber As Integer
        filenumber = FreeFile()
        FileOpen(filenumber, filename, OpenMode.Input, OpenAccess.Read)
        Do While Not EOF(filenumber)
            ' Lines are joined with a leading space, so a non-empty result starts with " ". An
            ' empty file returns "".
            returnstr = returnstr & " " & LineInput(filenumber)
        Loop
        FileClose(filenumber)
        Return returnstr
    End Function

    ''' <summary>
    ''' This function used to read the first column of the first sheet of the given Excel file
    ''' </summary>
    ''' <returns>Datatable</returns>
    ''' <remarks></remarks>
    Public Function importfromexcelfile() As DataTable

        Dim Hdr As Boolean = False
        Dim Imex As Integer = 1
        Dim connectionString As String

        ' HDR=No makes Jet name the columns F1, F2 and so on, which the query depends on. IMEX=1
        ' reads mixed-type columns as text.
        connectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source='" & filename & _
              "';Extended Properties='Excel 8.0;HDR=" & IIf(Hdr, "Yes", "No") & _
              ";IMEX=" & Imex & "'"

        Dim FileSelectQuery As String = "SELECT [F1] FROM [Sheet1$]"
        Dim FileTable As DataTable
        FileTable = New DataTable
        Using XLConnection As New OleDbConnection(connectionString)
            Dim dataadapter As New OleDbDataAdapter(FileSelectQuery, XLConnection)
            dataadapter.Fill(FileTable)
        End Using
        Return FileTable
    End Function

    ''' <summary>
    ''' This function created to create rules array from rules csv file. 
    ''' </summary>
    ''' <remarks>At the end, Rules are being stored in arraylist.</remarks>
    Public Sub createrulesarray(ByVal rulesfilename As String)
        conditionarray.Clear()
        valuearray.Clear()
        markarray.Clear()
        Dim str As String
        Dim rules As String()
        Dim ruleparts As String()
        ' rulesfilename is a folder path; "C:\data" and "C:\data\" both become
        ' "C:\data\rules.txt". An empty string makes Substring throw.
        If rulesfilename.Substring(rulesfilename.Length - 1) = "\" Then
            rulesfilename &= "rules.txt"
        Else
            rulesfilename &= "\rules.txt"
        End If

        ' When there is no rules file, the lists stay empty and every address returns "Not
        ' checked,Valid".
        If File.Exists(rulesfilename) Then
            rules = System.IO.File.ReadAllLines(rulesfilename)
            For Each str In rules
                If str = String.Empty Then
                Else
                    ' A rule line must hold at least three comma-separated parts, as
                    ' "Contains,test,Invalid". With fewer parts, the index reads below throw.
                    ruleparts = str.Split(","c)
                    ' checkrules reads all three lists by one shared index, so an empty value or
                    ' mark is kept too.
                    conditionarray.Add(ruleparts(0))
                    valuearray.Add(ruleparts(1))
                    markarray.Add(ruleparts(2))
                End If
            Next str
        End If

    End Sub

    ''' <summary>
    ''' This function checks whether the given email adress fits the rules in the rules array. 
    ''' </summary>
    ''' <returns>str which have mark information</returns>
    ''' <remarks>It returns first mark found after a condition is checked valid.</remarks>
    Public Function checkrules(ByVal emailadress As String) As String
        ' Results take the form "status,mark". This value is returned only when no rule matches.
        Dim returnstr As String = "Not checked,Valid"
        Dim i As Integer
        Dim parts As String()
        Dim parts2 As String()

        'for every rule:
        For i = 0 To conditionarray.Count - 1
            'check if email valid:
            Dim condition As Object = conditionarray(i)
            ' Condition names must match exactly. A rule with any other name is skipped.
            If condition = "Contains" Then
                ' Contains is case-sensitive here, unlike the equality rules, which lowercase both
                ' sides.
                If emailadress.Contains(valuearray.Item(i)) = True Then
                    returnstr = markarray(i)
                    Return "checked," & returnstr
                End If
            ElseIf condition = "Does Not contain" Then
                If emailadress.Contains(valuearray.Item(i)) = False Then
                    returnstr = markarray(i)
                    Return "checked," & returnstr
                End If
            ElseIf condition = "Is equal to" Then
                If LCase(emailadress) = LCase(valuearray.Item(i)) Then
                    returnstr = markarray(i)
                    Return "checked," & returnstr
                End If
            ElseIf condition = "Is not equal to" Then
                If LCase(emailadress) <> LCase(valuearray.Item(i)) Then
                    returnstr = markarray(i)
                    Return "checked," & returnstr
                End If
            ElseIf condition = "Starts with" Then
                parts = emailadress.Split("@"c)
                If LCase(parts(0)).StartsWith(valuearray.Item(i)) Then
                    returnstr = markarray(i)
                    Return "checked," & returnstr
                End If
            ElseIf condition = "Ends with" Then
                parts2 = emailadress.Split("@"c)
                ' This takes the text after the last "@"; an address without "@" is taken whole.
                If LCase(parts2(parts2.Length - 1)).EndsWith(valuearray.Item(i)) Then
                    returnstr = markarray(i)
                    Return "checked," & returnstr
                End If
            End If
        Next i

        'return "Not checked,Valid" if not found any rules valid
        Return returnstr

    End Function

#End Region

End Class
