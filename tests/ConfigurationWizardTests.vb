Imports CylaTia.Administration.ActiveSync.ConfigurationWizard

Public Class ConfigurationWizardTests
    Inherits TestSupport

    ''' <summary>
    ''' Two domains, an empty SRV record file and one site with an https binding on port 443 and a
    ''' certificate subject; the wizard takes the host and the SSL flag from that site.
    ''' </summary>
    Private Sub WriteSitesAndDomains()
        WriteDirectory()
        WriteConfig("Domains.txt", "example.test", "other.test")
        WriteConfig("SrvRecords.txt", "")
        WriteConfig("Sites.xml", "<Sites><Site Name=""Mail"" CertificateSubject=""CN=mail.example.test""><Binding Protocol=""https"" Host=""mail.example.test"" Port=""443"" /></Site></Sites>")
    End Sub

    <Fact>
    Public Sub TheWizardInstallsOnASiteAndWritesTheSelectedDomainsRecord()
        WriteSitesAndDomains()
        StartDnsServer()
        ShowMainForm("DomainsTab")
        Dim Domains As DnsConfiguration = Form.DnsConfiguration
        ' The scan is done once Refresh is enabled again and both domains are listed.
        Pump(Function() Domains.RefreshDomainsButton.Enabled AndAlso Domains.DomainsList.Items.Count = 2)
        ' Only other.test is selected, so the wizard's domain page lists just that one.
        Domains.DomainsList.Items(1).Selected = True
        Pump()
        Dim NextStates As New List(Of Boolean)
        Dim DnsPageValues As String = Nothing
        WithDialogs(Sub() Domains.LaunchWizardButton.PerformClick(),
                    Sub(Wizard)
                        Pump()
                        Dim SitePage = Find(Of WebSiteSelectionPage)(Wizard, "WebSiteSelectionPage")
                        Dim NextButton = Find(Of Button)(Wizard, "NextButton")
                        ' Next is recorded before and after a site is picked; it stays disabled
                        ' until one is chosen.
                        NextStates.Add(NextButton.Enabled)
                        SitePage.IisIntegration.WebSitesList.Items(0).Selected = True
                        Pump()
                        NextStates.Add(NextButton.Enabled)
                        SitePage.IisIntegration.InstallActiveSyncButton.PerformClick()
                        SitePage.IisIntegration.InstallAutoDiscoverButton.PerformClick()
                        NextButton.PerformClick()
                        Pump()
                        Dim DnsPage = Find(Of DomainResolutionPage)(Wizard, "DomainResolutionPage")
                        ' The values are joined with | so one assert checks the domains shown, the
                        ' host taken from the site binding and the SSL flag.
                        DnsPageValues = String.Join("|", DnsPage.DomainResolution.MailDomainsDisplay.Text, DnsPage.DomainResolution.AutoDiscoverHost, DnsPage.DomainResolution.UsesSsl)
                        Find(Of Button)(Wizard, "FinishButton").PerformClick()
                    End Sub)
            Assert.Equal({False, True}, NextStates)
            Assert.Equal("other.test|mail.example.test|True", DnsPageValues)
            ' There is one Application element per install button pressed: ActiveSync and
            ' AutoDiscover.
            Assert.Equal(2, XDocument.Load(ConfigPath("Sites.xml")).Root.<Site>.<Application>.Count())
            Assert.Equal(1, RegistryValue("ActiveSync"))
            Assert.Equal(1, RegistryValue("AutoDiscover"))
            ' Each record line is the service name, host and port separated by tabs; 443 follows
            ' from the https site.
            Assert.Contains("_autodiscover._tcp.other.test" & vbTab & "mail.example.test" & vbTab & "443", File.ReadAllLines(ConfigPath("SrvRecords.txt")))

            Domains.RefreshDomainsButton.PerformClick()
            ' Waiting for three subitems on the second row makes sure the rescan has filled its
            ' host column before it is read.
            Pump(Function() Domains.RefreshDomainsButton.Enabled AndAlso Domains.DomainsList.Items.Count = 2 AndAlso Domains.DomainsList.Items(1).SubItems.Count = 3)
            Assert.Equal("mail.example.test (SRV)", Domains.DomainsList.Items(1).SubItems(1).Text)
    End Sub

    <Fact>
    Public Sub CancellingTheWizardFromTheAutoDiscoverTabChangesNothing()
        WriteSitesAndDomains()
        ' No DNS server is started, and the wizard is launched from the AutoDiscover tab with no
        ' domain selected.
        ShowMainForm("AutoDiscoverTab")
        Dim AutoDiscover = Find(Of AutoDiscoverConfiguration)(Form.AutoDiscoverConfigurationHost, "AutoDiscoverConfiguration")
        Dim Listed As String = Nothing
        WithDialogs(Sub() AutoDiscover.LaunchWizardButton.PerformClick(),
                    Sub(Wizard)
                        Pump()
                        Find(Of WebSiteSelectionPage)(Wizard, "WebSiteSelectionPage").IisIntegration.WebSitesList.Items(0).Selected = True
                        Pump()
                        Find(Of Button)(Wizard, "NextButton").PerformClick()
                        Listed = Find(Of DomainResolutionPage)(Wizard, "DomainResolutionPage").DomainResolution.MailDomainsDisplay.Text
                        Find(Of Button)(Wizard, "CancelWizardButton").PerformClick()
                    End Sub)
        ' With no domain selected the domain page shows nothing, and Cancel leaves both registry
        ' values unset and the record file blank.
        Assert.Equal("", Listed)
        Assert.Null(RegistryValue("ActiveSync"))
        Assert.Null(RegistryValue("AutoDiscover"))
        Assert.Equal("", File.ReadAllText(ConfigPath("SrvRecords.txt")).Trim())
    End Sub
End Class
