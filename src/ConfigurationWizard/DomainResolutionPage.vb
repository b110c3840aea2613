Imports Wizard.UI

Namespace ConfigurationWizard

    ''' <summary>
    ''' The DNS page: the mail domain with the host and SSL setting of the site chosen on the web
    ''' site page, which the user may change before Finish.
    ''' </summary>
    Public Class DomainResolutionPage
        Inherits ExternalWizardPage

        Private SitePage As WebSiteSelectionPage

        Public Sub New(ByVal SitePage As WebSiteSelectionPage, ByVal MailDomain As String)
            ' This call is required by the Windows Form Designer.
            InitializeComponent()

            Me.SitePage = SitePage
            If Not String.IsNullOrEmpty(MailDomain) Then
                DomainResolution.AddMailDomain(MailDomain)
            End If
        End Sub

        Private Sub HandleSetActive(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.SetActive
            ' Next on the site page needs a selected site, so it is set here.
            DomainResolution.AutoDiscoverHost = SitePage.SelectedSite.SecureHost
            DomainResolution.UsesSsl = SitePage.SelectedSite.SupportsSSL

            SetWizardButtons(WizardButtons.Back Or WizardButtons.Finish)
        End Sub
    End Class
End Namespace
