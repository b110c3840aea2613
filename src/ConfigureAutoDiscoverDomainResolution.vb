' A control keeps a list of mail domains, along with an autodiscover host and an SSL flag that
' read and write its text box and checkbox directly. Adding or removing a domain rebuilds a short
' summary that shows at most two domains plus a count of the rest. The summary is also built on
' load.
Imports System.Text

Public Class ConfigureAutoDiscoverDomainResolution

    Private _MailDomains As New List(Of String)
    Public ReadOnly Property MailDomains() As List(Of String)
        Get
            ' Callers get a copy, so editing it leaves the stored domains unchanged; they must use
            ' AddMailDomain or RemoveMailDomain instead.
            Return New List(Of String)(_MailDomains)
        End Get
    End Property

    Public Sub AddMailDomain(ByVal MailDomain As String)
        _MailDomains.Add(MailDomain)
        SetMailDomainDisplay()
    End Sub

    Public Sub RemoveMailDomain(ByVal MailDomain As String)
        ' Only the first matching entry is removed, since duplicates are allowed, and a domain
        ' that is not present is ignored.
        _MailDomains.Remove(MailDomain)
        SetMailDomainDisplay()
    End Sub

    Private Sub SetMailDomainDisplay()
        Dim DISPLAY_DOMAIN_COUNT As Integer = 2
        Dim MailDomainsText As New StringBuilder
        Dim NumberOfDomainsAdded As Integer = 0
        For Each MailDomain As String In _MailDomains
            If NumberOfDomainsAdded > 0 Then MailDomainsText.Append(", ")
            MailDomainsText.Append(MailDomain)
            NumberOfDomainsAdded += 1
            If NumberOfDomainsAdded >= DISPLAY_DOMAIN_COUNT Then Exit For
        Next
        ' With domains a, b, c and d the text is "a, b, and 2 more". With no domains it stays
        ' empty, because NumberOfDomainsAdded is 0.
        If _MailDomains.Count > NumberOfDomainsAdded And NumberOfDomainsAdded > 0 Then
            MailDomainsText.Append(String.Format(", and {0} more", _MailDomains.Count - NumberOfDomainsAdded))
        End If

        MailDomainsDisplay.Text = MailDomainsText.ToString
    End Sub

    Public Property AutoDiscoverHost() As String
        Get
            Return AutoDiscoverHostTextBox.Text
        End Get
        Set(ByVal value As String)
            AutoDiscoverHostTextBox.Text = value
        End Set
    End Property

    Public Property UsesSsl() As Boolean
        Get
            Return AutoDiscoverHostUsesSSLCheckbox.Checked
        End Get
        Set(ByVal value As Boolean)
            AutoDiscoverHostUsesSSLCheckbox.Checked = value
        End Set
    End Property

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)
        ' Rebuilding here shows any domains added before the control loaded.
        SetMailDomainDisplay()
    End Sub

End Class
