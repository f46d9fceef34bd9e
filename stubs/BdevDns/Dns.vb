' Stand-in for the Bdev.Net.Dns library (not on NuGet). Only the members that Form1.getmxrecord and
' getmxrecord1 call: an MX lookup sent to the given DNS server on port 53, handed to DnsClient.
' DomainName is the exchange host name without its trailing dot, so a "null MX" (exchange ".",
' a domain that takes no mail) gives an empty DomainName.
Imports System.Net
Imports DnsClient

Namespace Bdev.Net.Dns

    Public Class Resolver
        ''' <summary>The MX records of domain, in the order the server answered them.</summary>
        Public Shared Function MXLookup(ByVal domain As String, ByVal server As IPAddress) As MXRecord()
            Dim client As New LookupClient(server, 53)
            Return client.Query(domain, QueryType.MX).Answers.MxRecords().Select(
                Function(record) New MXRecord(record.Preference, record.Exchange.Value.TrimEnd("."c))).ToArray()
        End Function
    End Class

    Public Class MXRecord
        Public ReadOnly Preference As Integer
        Public ReadOnly DomainName As String

        Public Sub New(ByVal preference As Integer, ByVal domainName As String)
            Me.Preference = preference
            Me.DomainName = domainName
        End Sub
    End Class

End Namespace
