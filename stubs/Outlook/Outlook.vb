' Stand-in for Microsoft Outlook and its interop assembly (Microsoft.Office.Interop.Outlook), a host
' program that is not here. Only the members that Form1.BackgroundWorker6 (the contacts import)
' calls. The contacts folder is read from a contacts file: the file that the environment variable
' OUTLOOK_CONTACTS names, else contacts.txt beside the program; one contact a line,
' "address,first name". Without that file, creating the Application fails with the COMException
' that .NET gives where Outlook is not installed.
Imports System.IO
Imports System.Runtime.InteropServices

Namespace Microsoft.Office.Interop.Outlook

    Public Enum OlDefaultFolders
        olFolderContacts = 10
    End Enum

    Public Class _Application
        Public Property Session As _NameSpace
    End Class

    Public Class Application
        Inherits _Application

        Public Sub New()
            Dim path As String = Environment.GetEnvironmentVariable("OUTLOOK_CONTACTS")
            If String.IsNullOrEmpty(path) Then path = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "contacts.txt")
            If Not File.Exists(path) Then Throw New COMException("Class not registered (no Outlook contacts file " & path & ")", &H80040154)
            Dim contacts As New MAPIFolder
            For Each line As String In File.ReadAllLines(path)
                If line.Trim() = String.Empty Then Continue For
                Dim fields As String() = line.Split(New Char() {","c}, 2)
                contacts.Items.Add(New ContactItem With {.Email1Address = fields(0).Trim(), .FirstName = If(fields.Length > 1, fields(1).Trim(), String.Empty)})
            Next
            Session = New _NameSpace(contacts)
        End Sub
    End Class

    Public Class _NameSpace
        Private ReadOnly contacts As MAPIFolder

        Public Sub New(ByVal contacts As MAPIFolder)
            Me.contacts = contacts
        End Sub

        ''' <summary>Only the contacts folder exists.</summary>
        Public Function GetDefaultFolder(ByVal folderType As OlDefaultFolders) As MAPIFolder
            Return contacts
        End Function
    End Class

    Public Class MAPIFolder
        Public ReadOnly Property Items As New Items
    End Class

    ''' <summary>Outlook's collections count from 1.</summary>
    Public Class Items
        Private ReadOnly list As New List(Of Object)

        Public ReadOnly Property Count As Integer
            Get
                Return list.Count
            End Get
        End Property

        Public Function Item(ByVal index As Object) As Object
            Return list(CInt(index) - 1)
        End Function

        Friend Sub Add(ByVal contact As ContactItem)
            list.Add(contact)
        End Sub
    End Class

    Public Class ContactItem
        Public Property Email1Address As String
        Public Property FirstName As String
    End Class

End Namespace
