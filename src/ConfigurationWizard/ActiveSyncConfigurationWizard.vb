Imports CylaTia.Installation
Imports CylaTia.Platform

Namespace ConfigurationWizard

    ''' <summary>
    ''' Walks through putting ActiveSync on a web site, then pointing the mail domain's AutoDiscover
    ''' SRV record at that site. Finish enables ActiveSync and AutoDiscovery and writes the records;
    ''' Cancel changes nothing.
    ''' </summary>
    Public Class ActiveSyncConfigurationWizard

        Private SitePage As WebSiteSelectionPage
        Private DnsPage As DomainResolutionPage

        ''' <summary>
        ''' MailDomain is listed on the DNS page; an empty name lists no domain.
        ''' </summary>
        Public Sub New(ByVal MailDomain As String)
            MyBase.New()

            'This call is required by the Windows Form Designer.
            InitializeComponent()

            Me.Text = "CylaTia ActiveSync Configuration Wizard"

            ' The same icon as the main window, as the license wizard shows.
            Dim resources As New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
            Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)

            SitePage = New WebSiteSelectionPage
            DnsPage = New DomainResolutionPage(SitePage, MailDomain)
            Pages.Add(SitePage)
            Pages.Add(DnsPage)
        End Sub

        Private Sub HandleFormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
            If DialogResult <> DialogResult.OK Then Return

            RegistryAccess.SetRegistryLong("SOFTWARE\CylaTia\CylaTia", "ActiveSync", 1L, &H80000002)
            ActiveSyncSiteManager.AutoDiscoveryStatus = 1
            ActiveSyncSiteManager.AdvertiseConfigurationChanges()

            Dim DNSManager As New DNSManagement
            DNSManager.Connect("")
            Try
                For Each DomainName As String In DnsPage.DomainResolution.MailDomains
                    ' The port is 443 when SSL is chosen, otherwise 80.
                    DNSManager.ConfigureSRVRecord(DomainName, DNSManagement.GetAutoDiscoverLookupForDomain(DomainName), DnsPage.DomainResolution.AutoDiscoverHost, IIf(DnsPage.DomainResolution.UsesSsl, 443, 80))
                Next
            Catch ex As Exception
                MessageBox.Show(String.Format("Configuration attempt failed: {0}.", ex.Message), "Domain Could Not Be Configured", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub
    End Class
End Namespace
