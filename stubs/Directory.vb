' Stand-in for the mail server's directory API (postoffices, mailboxes and mail domains). Records are
' read from plain text files in the configuration folder (modConfig.GetMailConfigDirectory):
'   Postoffices.txt  one postoffice name a line
'   Mailboxes.txt    one mailbox a line: postoffice name, a tab, mailbox name
'   Domains.txt      one mail domain name a line
' A find returns 1 and fills the record's fields while a record matches the search fields, else 0.
' "" and -1 in a search field mean any value; only Name (postoffice) and Postoffice (mailbox) filter.
Namespace CylaTia.Administration

    ''' <summary>
    ''' Steps through the records of one directory file whose first field equals a filter ("" any).
    ''' </summary>
    Public MustInherit Class DirectorySearch
        Public Host As String

        Private Records As List(Of String())
        Private Position As Integer

        Public Sub SetHost()
        End Sub

        Protected Function FindFirst(ByVal FileName As String, ByVal Filter As String) As String()
            Records = New List(Of String())
            Dim FilePath As String = Path.Combine(modConfig.GetMailConfigDirectory(""), FileName)
            If File.Exists(FilePath) Then
                For Each Line As String In File.ReadAllLines(FilePath)
                    If Line.Trim().Length > 0 Then Records.Add(Line.Trim().Split(ControlChars.Tab))
                Next
            End If
            Position = -1
            Return FindNext(Filter)
        End Function

        ' The next matching record, or Nothing when none is left.
        Protected Function FindNext(ByVal Filter As String) As String()
            For Position = Position + 1 To Records.Count - 1
                If String.IsNullOrEmpty(Filter) OrElse String.Equals(Records(Position)(0), Filter, StringComparison.OrdinalIgnoreCase) Then Return Records(Position)
            Next
            Return Nothing
        End Function
    End Class

    Public Class Postoffice
        Inherits DirectorySearch

        Public Account As String
        Public Name As String
        Public Status As Integer

        Public Function FindFirstPostoffice() As Integer
            Return Fill(FindFirst("Postoffices.txt", Name))
        End Function

        Public Function FindNextPostoffice() As Integer
            Return Fill(FindNext(Name))
        End Function

        Private Function Fill(ByVal Record As String()) As Integer
            If Record Is Nothing Then Return 0
            Name = Record(0)
            Return 1
        End Function
    End Class

    Public Class Mailbox
        Inherits DirectorySearch

        Public Postoffice As String
        Public MailboxName As String
        Public RedirectAddress As String
        Public RedirectStatus As Integer
        Public Limit As Integer
        Public Size As Integer
        Public Status As Integer

        Public Function FindFirstMailbox() As Integer
            Return Fill(FindFirst("Mailboxes.txt", Postoffice))
        End Function

        Public Function FindNextMailbox() As Integer
            Return Fill(FindNext(Postoffice))
        End Function

        Private Function Fill(ByVal Record As String()) As Integer
            If Record Is Nothing Then Return 0
            Postoffice = Record(0)
            MailboxName = Record(1)
            Return 1
        End Function
    End Class

    Public Class Domain
        Inherits DirectorySearch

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

        Public Function FindFirstDomain() As Integer
            Return Fill(FindFirst("Domains.txt", ""))
        End Function

        Public Function FindNextDomain() As Integer
            Return Fill(FindNext(""))
        End Function

        Private Function Fill(ByVal Record As String()) As Integer
            If Record Is Nothing Then Return 0
            DomainName = Record(0)
            Return 1
        End Function
    End Class
End Namespace
