' Reads text from the file at filename, or takes a given string, and returns what bal's
' ExtractEmailAddressesFromString gives for it.
Imports Mibera.Bal
Imports System.IO

Public Class Facade
    ''' <summary>
    ''' One Bal instance serves both methods.
    ''' </summary>
    Dim bal As New Mibera.Bal.Bal
    Dim forfilename As String
    Property filename As String
        Get
            Return forfilename
        End Get
        Set(value As String)
            forfilename = value
        End Set
    End Property
    Function extractfromtextfile() As String
        ' filename must be set first, because OpenText throws on a null or missing path.
        Dim textfile As System.IO.StreamReader = System.IO.File.OpenText(filename)
        Dim filetext As String = textfile.ReadToEnd
        textfile.Close()
        textfile.Dispose()
        Return bal.ExtractEmailAddressesFromString(filetext)
    End Function
    Function balextractfromstring(ByVal stringtext As String) As String
        Return bal.ExtractEmailAddressesFromString(stringtext)
    End Function
End Class
