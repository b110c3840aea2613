' Stand-in for the mail server's directory API (postoffices, mailboxes and mail domains). Records are
' read from plain text files in the configuration folder (modConfig.GetMailConfigDirectory):
'   Postoffices.txt  one postoffice name a line
'   Mailboxes.txt    one mailbox a line: postoffice name, a tab, mailbox name
'   Domains.txt      one mail domain name a line
' A find returns 1 and fills the record's fields while a record matches the search fields, else 0.
' "" and -1 in a search field mean any value; only Name (postoffice) and Postoffice (mailbox) filter.
Namespace CylaTia.Administration

    Friend Module DirectoryFiles

        ' The records of one file, each split at tabs; a missing file holds none.
        Public Function ReadRecords(ByVal FileName As String) As List(Of String())
            Dim Records As New List(Of String())
            Dim FilePath As String = Path.Combine(modConfig.GetMailConfigDirectory(""), FileName)
            If File.Exists(FilePath) Then
                For Each Line As String In File.ReadAllLines(FilePath)
                    If Line.Trim().Length > 0 Then Records.Add(Line.Trim().Split(ControlChars.Tab))
                Next
            End If
            Return Records
        End Function

        ' The index of the first record from Start whose field equals Filter, or -1; an empty Filter
        ' matches any record.
        Public Function FindRecord(ByVal Records As List(Of String()), ByVal Start As Integer, ByVal Field As Integer, ByVal Filter As String) As Integer
            For Index As Integer = Start To Records.Count - 1
                If String.IsNullOrEmpty(Filter) OrElse String.Equals(Records(Index)(Field), Filter, StringComparison.OrdinalIgnoreCase) Then Return Index
            Next
            Return -1
        End Function
    End Module

    Public Class Postoffice
        Public Host As String
        Public Account As String
        Public Name As String
        Public Status As Integer

        Private Records As List(Of String())
        Private Position As Integer

        Public Sub SetHost()
        End Sub

        Public Function FindFirstPostoffice() As Integer
            Records = ReadRecords("Postoffices.txt")
            Position = -1
            Return FindNextPostoffice()
        End Function

        Public Function FindNextPostoffice() As Integer
            Position = FindRecord(Records, Position + 1, 0, Name)
            If Position < 0 Then Return 0
            Name = Records(Position)(0)
            Return 1
        End Function
    End Class

    Public Class Mailbox
        Public Host As String
        Public Postoffice As String
        Public MailboxName As String
        Public RedirectAddress As String
        Public RedirectStatus As Integer
        Public Limit As Integer
        Public Size As Integer
        Public Status As Integer

        Private Records As List(Of String())
        Private Position As Integer

        Public Sub SetHost()
        End Sub

        Public Function FindFirstMailbox() As Integer
            Records = ReadRecords("Mailboxes.txt")
            Position = -1
            Return FindNextMailbox()
        End Function

        Public Function FindNextMailbox() As Integer
            Position = FindRecord(Records, Position + 1, 0, Postoffice)
            If Position < 0 Then Return 0
            Postoffice = Records(Position)(0)
            MailboxName = Records(Position)(1)
            Return 1
        End Function
    End Class

    Public Class Domain
        Public Host As String
        Public AccountName As String
        Public DomainName As String
        Public Status As Integer
        Public DomainRedirectionStatus As Integer
        Public DomainRedirectionHosts As String
        Public RetainMode As Integer
        Public PollForMessages As Integer
        Public UpStreamHost As String
        Public PollInterval As Integer
        Public AliasMode As Integer
        Public AliasName As String

        Private Records As List(Of String())
        Private Position As Integer

        Public Sub SetHost()
        End Sub

        Public Function FindFirstDomain() As Integer
            Records = ReadRecords("Domains.txt")
            Position = -1
            Return FindNextDomain()
        End Function

        Public Function FindNextDomain() As Integer
            Position = FindRecord(Records, Position + 1, 0, "")
            If Position < 0 Then Return 0
            DomainName = Records(Position)(0)
            Return 1
        End Function
    End Class
End Namespace
