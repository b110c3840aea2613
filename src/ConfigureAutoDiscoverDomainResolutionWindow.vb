''' <summary>
''' Windows Forms dialog that exposes the mail-domain list, autodiscover host and SSL flag by
''' forwarding every read, write and add/remove call to ConfigureAutoDiscoverDomainResolution,
''' keeping no state of its own. Callers set or read these values around showing the window and
''' check DialogResult, which the OK and Cancel buttons set before closing.
''' </summary>
Public Class ConfigureAutoDiscoverDomainResolutionWindow

    Public ReadOnly Property MailDomains() As System.Collections.Generic.List(Of String)
        Get
            Return ConfigureAutoDiscoverDomainResolution.MailDomains
        End Get
    End Property

    Public Sub AddMailDomain(ByVal MailDomain As String)
        ConfigureAutoDiscoverDomainResolution.AddMailDomain(MailDomain)
    End Sub

    Public Sub RemoveMailDomain(ByVal MailDomain As String)
        ConfigureAutoDiscoverDomainResolution.RemoveMailDomain(MailDomain)
    End Sub

    Public Property AutoDiscoverHost() As String
        Get
            Return ConfigureAutoDiscoverDomainResolution.AutoDiscoverHost
        End Get
        Set(ByVal value As String)
            ConfigureAutoDiscoverDomainResolution.AutoDiscoverHost = value
        End Set
    End Property

    Public Property UsesSsl() As Boolean
        Get
            Return ConfigureAutoDiscoverDomainResolution.UsesSsl
        End Get
        Set(ByVal value As Boolean)
            ConfigureAutoDiscoverDomainResolution.UsesSsl = value
        End Set
    End Property

    Private Sub CancelChangesButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelChangesButton.Click
        ' Setting DialogResult before Close lets a ShowDialog caller tell Cancel from OK; values
        ' already forwarded are not reverted here.
        DialogResult = Windows.Forms.DialogResult.Cancel
        Close()
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        ' OK only reports acceptance, since every change was written through as the setters and
        ' add/remove calls ran.
        DialogResult = Windows.Forms.DialogResult.OK
        Close()
    End Sub
End Class
