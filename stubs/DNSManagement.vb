' Stand-in for managing the Microsoft DNS server (CylaTia.Platform.DNSManagement). Records are kept
' in SrvRecords.txt in the configuration folder, one SRV record a line: lookup name, target host and
' port, separated by tabs. The DNS server stand-in (DnsServerStandIn) answers from the same file.
' The Microsoft DNS server counts as present, and Connect succeeds, when that file exists.
Imports System.Net
Imports System.Threading
Imports System.Threading.Tasks
Imports DNS.Client.RequestResolver
Imports DNS.Protocol
Imports DNS.Protocol.ResourceRecords

Namespace CylaTia.Platform

    Public Class DNSManagement

        Private Connected As Boolean = False

        Friend Shared ReadOnly Property RecordsFile() As String
            Get
                Return Path.Combine(CylaTia.Administration.modConfig.GetMailConfigDirectory(""), "SrvRecords.txt")
            End Get
        End Property

        ''' <summary>
        ''' The records of the file, each as lookup name, target host and port; none without it.
        ''' </summary>
        Friend Shared Function ReadRecords() As List(Of String())
            If Not File.Exists(RecordsFile) Then Return New List(Of String())
            Return File.ReadAllLines(RecordsFile).Select(Function(Line) Line.Split(ControlChars.Tab)).Where(Function(Fields) Fields.Length = 3).ToList()
        End Function

        Public Shared Function GetAutoDiscoverLookupForDomain(ByVal Domain As String) As String
            Return "_autodiscover._tcp." & Domain
        End Function

        Public Sub Connect(ByVal Host As String)
            Connected = File.Exists(RecordsFile)
        End Sub

        Public Function IsConnected() As Boolean
            Return Connected
        End Function

        ''' <summary>
        ''' Writes the SRV record for LookupName, replacing the one it had.
        ''' </summary>
        Public Sub ConfigureSRVRecord(ByVal DomainName As String, ByVal LookupName As String, ByVal TargetHost As String, ByVal Port As Integer)
            If Not File.Exists(RecordsFile) Then Throw New Exception("Invalid namespace: the DNS server was not found.")
            Dim Records As List(Of String()) = ReadRecords().Where(Function(Record) Not String.Equals(Record(0), LookupName, StringComparison.OrdinalIgnoreCase)).ToList()
            Records.Add({LookupName, TargetHost, CStr(Port)})
            File.WriteAllLines(RecordsFile, Records.Select(Function(Record) String.Join(ControlChars.Tab, Record)))
        End Sub
    End Class

    ''' <summary>
    ''' Stand-in for the Microsoft DNS server: answers SRV questions from the records file, read
    ''' afresh for each query; a name with no record gets an answer with no records.
    ''' </summary>
    Public Class DnsServerStandIn
        Implements IRequestResolver

        Public Shared Function Start(ByVal Address As IPAddress, ByVal Port As Integer) As DNS.Server.DnsServer
            Dim Server As New DNS.Server.DnsServer(New DnsServerStandIn())
            Dim Started As New ManualResetEventSlim()
            AddHandler Server.Listening, Sub(sender, e) Started.Set()
            Dim Listening As Task = Server.Listen(Port, Address)
            WaitHandle.WaitAny(New WaitHandle() {Started.WaitHandle, CType(Listening, IAsyncResult).AsyncWaitHandle})
            If Listening.IsFaulted Then Throw Listening.Exception.InnerException
            Return Server
        End Function

        Public Function Resolve(ByVal Request As IRequest, Optional ByVal CancellationToken As CancellationToken = Nothing) As Task(Of IResponse) Implements IRequestResolver.Resolve
            Dim Answer As Response = Response.FromRequest(Request)
            Dim Records As List(Of String()) = DNSManagement.ReadRecords()
            For Each Question As Question In Request.Questions
                If Question.Type = RecordType.SRV Then
                    For Each Fields As String() In Records.Where(Function(Record) String.Equals(Record(0), Question.Name.ToString(), StringComparison.OrdinalIgnoreCase))
                        Answer.AnswerRecords.Add(New ServiceResourceRecord(Question.Name, 0, 0, CUShort(Fields(2)), Domain.FromString(Fields(1)), TimeSpan.FromMinutes(5)))
                    Next
                End If
            Next
            Return Task.FromResult(Of IResponse)(Answer)
        End Function
    End Class
End Namespace
