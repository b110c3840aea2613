' Stand-in for the DnDns library (no package serves it): DNS queries over UDP, handed on to the
' client of the NuGet package DNS. With no server given, the query goes to the machine's resolver,
' the first nameserver of /etc/resolv.conf; with one, to that server on port 53. An SRV answer is
' returned as a DnDns.Records.SrvRecord; any other answer as the package's own record.
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports DNS.Client.RequestResolver
Imports DNS.Protocol
Imports DNS.Protocol.ResourceRecords

Namespace DnDns.Enums

    Public Enum NsType
        A = 1
        SRV = 33
    End Enum

    Public Enum NsClass
        INET = 1
    End Enum
End Namespace

Namespace DnDns.Records

    Public Class SrvRecord
        Public Property HostName As String
        Public Property Port As Integer
    End Class
End Namespace

Namespace DnDns.Query

    Public Class DnsQueryResponse
        Public Property Answers As Object()
    End Class

    Public Class DnsQueryRequest

        Public Function Resolve(ByVal Name As String, ByVal Type As DnDns.Enums.NsType, ByVal [Class] As DnDns.Enums.NsClass, ByVal Protocol As ProtocolType) As DnsQueryResponse
            Dim Nameserver As String = File.ReadAllLines("/etc/resolv.conf").Select(Function(Line) Line.Trim().Split(" "c, ControlChars.Tab)).Where(Function(Fields) Fields(0) = "nameserver" AndAlso Fields.Length > 1).Select(Function(Fields) Fields(Fields.Length - 1)).FirstOrDefault()
            If Nameserver Is Nothing Then Throw New SocketException(CInt(SocketError.HostNotFound))
            Return Resolve(Nameserver, Name, Type, [Class], Protocol, Nothing)
        End Function

        Public Function Resolve(ByVal Server As String, ByVal Name As String, ByVal Type As DnDns.Enums.NsType, ByVal [Class] As DnDns.Enums.NsClass, ByVal Protocol As ProtocolType, ByVal Security As Object) As DnsQueryResponse
            Dim Request As New Request With {.RecursionDesired = True}
            Request.Questions.Add(New Question(Domain.FromString(Name), CType(Type, RecordType), CType([Class], RecordClass)))
            Dim Resolver As New UdpRequestResolver(New IPEndPoint(IPAddress.Parse(Server), 53), 5000)
            Dim Answer As IResponse
            Try
                Answer = Resolver.Resolve(Request, CancellationToken.None).GetAwaiter().GetResult()
            Catch ex As OperationCanceledException
                Throw New SocketException(CInt(SocketError.TimedOut))
            End Try
            Return New DnsQueryResponse With {.Answers = Answer.AnswerRecords.Select(AddressOf ToAnswer).ToArray()}
        End Function

        Private Shared Function ToAnswer(ByVal Record As IResourceRecord) As Object
            Dim Service As ServiceResourceRecord = TryCast(Record, ServiceResourceRecord)
            If Service Is Nothing Then Return Record
            Return New DnDns.Records.SrvRecord With {.HostName = Service.Target.ToString() & ".", .Port = Service.Port}
        End Function
    End Class
End Namespace
