' Validates and extracts email addresses with regular expressions, checks host names, and reads
' the machine's DNS servers through WMI. IsValidEmailAddress delegates to isregexvalid, which
' applies emailregex1 to the whole input, while ExtractEmailAddressesFromString scans free text
' with the same pattern. IsValidIPHost accepts a dotted IPv4 quad through IsDottedQuad, or a name
' whose last label appears in TOP_DOMAINS. getmanagedns stands apart and returns DNS servers as
' one comma-separated string.
Imports System.IO.Path
Imports System.Security.Cryptography
Imports System.Text.RegularExpressions
Imports System.Text
Imports System.Net.Mail
Imports System.Net
Imports System.Management

Public Class Bal


    Dim emailregex As String = "[a-z0-9!#$%&'*+/=?^_`{|}~-]+(?:\.[a-z0-9!#$%&'*+/=?^_`{|}~-]+)*@(?:[a-z0-9](?:[a-z0-9-]*[a-z0-9])?\.)+(?:[A-Z]{2}|com|org|net|gov|mil|biz|info|mobi|name|aero|jobs|museum|ca)\b"
    Dim emailregex1 As String = "([a-zA-Z0-9_\-\.]+)@([a-zA-Z0-9_\-\.]+)\.([a-zA-Z]{2,5})"

    Private Const TOP_DOMAINS As String = "AERO BIZ COM COOP EDU GOV INFO INT MIL MUSEUM NAME NET " & _
        "ORG PRO AC AD AE AF AG AI AL AM AN AO AQ AR AS AT AU AW AZ BA BB BD BE " & _
        "BF BG BH BI BJ BM BN BO BR BS BT BV BW BY BZ CA CC CD CF CG CH CI CK CL " & _
        "CM CN CO CR CU CV CX CY CZ DE DJ DK DM DO DZ EC EE EG EH ER ES ET FI FJ " & _
        "FK FM FO FR GA GD GE GF GG GH GI GL GM GN GP GQ GR GS GT GU GW GY HK HM " & _
        "HN HR HT HU ID IE IL IM IN IO IQ IR IS IT JE JM JO JP KE KG KH KI KM KN " & _
        "KP KR KW KY KZ LA LB LC LI LK LR LS LT LU LV LY MA MC MD MG MH MK ML MM " & _
        "MN MO MP MQ MR MS MT MU MV MW MX MY MZ NA NC NE NF NG NI NL NO NP NR NU " & _
        "NZ OM PA PE PF PG PH PK PL PM PN PR PS PT PW PY QA RE RO RU RW SA SB SC " & _
        "SD SE SG SH SI SJ SK SL SM SN SO SR ST SV SY SZ TC TD TF TG TH TJ TK TM " & _
        "TN TO TP TR TT TV TW TZ UA UG UK UM US UY UZ VA VC VE VG VI VN VU WF WS " & _
        "YE YT YU ZA ZM ZW"
    
    Public Function isregexvalid(ByVal emailid As String) As Boolean

        If System.Text.RegularExpressions.Regex.IsMatch(emailid, "^" & emailregex1 & "$") Then
            Return True
        Else
            Return False
        End If


    End Function

    Public Function ExtractEmailAddressesFromString(ByVal source As String)
        Dim i As Int32

        Dim strEmails As String = "" '// placeholder for all our email addresses
        Dim matches As MatchCollection = Regex.Matches(source, "([a-zA-Z0-9_\-\.]+)@([a-zA-Z0-9_\-\.]+)\.([a-zA-Z]{2,5})")

        '// Create new array to hold all of the found email addresses
        Dim foundEmails As String() = New String(matches.Count - 1) {}

        For i = 0 To foundEmails.Length - 1
            If (strEmails.Length > 0) Then
                strEmails &= ", "
            End If

            '// Add the email address from the match instance
            strEmails &= matches(i).Value
        Next

        strEmails = strEmails.Remove(strEmails.LastIndexOf(",") + 1, 0)

        '// return the emails found
        Return strEmails

    End Function
    '//  Make sure that the DNS hostname if specified is in the correct format.
    Private Function IsDottedQuad(ByVal HostString As String) As Boolean
        Dim NumberString() As String
        Dim i As Integer

        '  Look for a dotted quad in the hostname.
        NumberString = Split(HostString, ".")
        If UBound(NumberString) <> 3 Then   '//  It is not an IP address
            GoTo lExitIsDottedQuad
        End If

        '  Make sure each number in the IP address is valid.
        For i = 0 To 3
            If Not IsNumeric(NumberString(i)) Then
                GoTo lExitIsDottedQuad
            End If

            If i = 0 Then
                If Val(NumberString(i)) > 239 Then   '//  IP number is invalid.
                    GoTo lExitIsDottedQuad
                End If

            ElseIf Val(NumberString(i)) > 255 Then  '//Invalid IP Number
                GoTo lExitIsDottedQuad
            End If
        Next i

        IsDottedQuad = True

lExitIsDottedQuad:              '  Return the result of this test.
      
    End Function
    Public Function IsValidEmailAddress(ByVal AddressString As String) As Boolean


        If AddressString.Contains("gmail.com") Then
            If AddressString.Contains("_") Then
                Return False

            End If
            If isregexvalid(AddressString) Then
                Return True


            Else
                Return False
            End If
        Else
            If isregexvalid(AddressString) Then
                Return True

            Else
                Return False
            End If
        End If


    End Function
    Private Function IsValidIPHost(ByVal HostString As String) As Boolean
        Dim StringArray() As String
        Dim CheckString As String

        ' Upper-casing lets the last label match the uppercase TOP_DOMAINS list. An empty host
        ' leaves the result False.
        CheckString = UCase(Trim(HostString))
        If Len(CheckString) = 0 Then GoTo lExitIsValidIPHost

        If Me.IsDottedQuad(CheckString) Then
            IsValidIPHost = True
            GoTo lExitIsValidIPHost
        End If

        StringArray = Split(CheckString, ".")
        ' A name that is not an IP needs at least one dot, so "localhost" fails and
        ' "mail.example.com" passes because "COM" is found.
        If (UBound(StringArray) > 0) And (InStr(TOP_DOMAINS, StringArray(UBound(StringArray))) > 0) Then
            IsValidIPHost = True    '  A valid extension exists.
        End If

lExitIsValidIPHost:
       
    End Function
    Public Function getmanagedns() As String
        Try
            Dim objMOC As ManagementObjectCollection
            Dim objMO As ManagementObject
            Dim objMOS As ManagementObjectSearcher
            Dim arrIP As String()
            Dim ip As String
            Dim strDNS As String
            objMOS = New ManagementObjectSearcher("SELECT * FROM WIN32_NetworkAdapterConfiguration WHERE IPEnabled = 'TRUE'")
            objMOC = objMOS.Get()
            strDNS = String.Empty

            For Each objMO In objMOC
                ' DNSServerSearchOrder is Nothing on adapters with no DNS servers set, and the
                ' check below skips them.
                arrIP = DirectCast(objMO("DNSServerSearchOrder"), String())
                If arrIP IsNot Nothing Then
                    For Each ip In arrIP

                        If strDNS = String.Empty Then
                            strDNS = ip
                        Else
                            strDNS = strDNS & "," & ip
                        End If

                    Next
                End If
                objMO.Dispose()
            Next
            objMOC.Dispose()
            objMOS.Dispose()

            Return strDNS
        Catch ex As Exception
            ' A failure comes back as this literal text rather than an exception, so callers must
            ' compare against it.
            Return "Error Occured"
        End Try
    End Function


   

End Class
