' Stand-in for WMI (System.Management), which Mono does not implement. Only the members that
' Bal.getmanagedns calls: a searcher whose Get returns this machine's network adapters, each
' with "DNSServerSearchOrder" read from the resolver configuration. That file is /etc/resolv.conf,
' or the file that the environment variable RESOLV_CONF names.
Imports System.IO
Imports System.Net.NetworkInformation

Namespace System.Management

    Public Class ManagementObjectSearcher
        Implements IDisposable
        Private ReadOnly queryText As String

        Public Sub New(ByVal queryString As String)
            queryText = queryString
        End Sub

        ''' <summary>Every adapter that is up and is not the loopback.</summary>
        Public Function [Get]() As ManagementObjectCollection
            Dim adapters As New ManagementObjectCollection
            For Each adapter As NetworkInterface In NetworkInterface.GetAllNetworkInterfaces()
                If adapter.OperationalStatus = OperationalStatus.Up AndAlso adapter.NetworkInterfaceType <> NetworkInterfaceType.Loopback Then
                    Dim adapterObject As New ManagementObject
                    adapterObject("DNSServerSearchOrder") = ResolverServers()
                    adapters.Add(adapterObject)
                End If
            Next
            Return adapters
        End Function

        ''' <summary>The nameserver lines of the resolver configuration; Nothing when there are none.</summary>
        Private Shared Function ResolverServers() As String()
            Dim path As String = Environment.GetEnvironmentVariable("RESOLV_CONF")
            If String.IsNullOrEmpty(path) Then path = "/etc/resolv.conf"
            If Not File.Exists(path) Then Return Nothing
            Dim servers As New List(Of String)
            For Each line As String In File.ReadAllLines(path)
                Dim parts As String() = line.Trim().Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
                If parts.Length > 1 AndAlso parts(0) = "nameserver" Then servers.Add(parts(1))
            Next
            If servers.Count = 0 Then Return Nothing
            Return servers.ToArray()
        End Function

        ''' <summary>Nothing is held here; WMI's objects release their native handles.</summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class ManagementObjectCollection
        Inherits List(Of ManagementObject)
        Implements IDisposable

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class ManagementObject
        Implements IDisposable
        Private ReadOnly properties As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

        Default Public Property Item(ByVal propertyName As String) As Object
            Get
                Dim value As Object = Nothing
                properties.TryGetValue(propertyName, value)
                Return value
            End Get
            Set(ByVal value As Object)
                properties(propertyName) = value
            End Set
        End Property

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace
