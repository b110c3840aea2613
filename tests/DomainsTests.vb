''' <summary>
''' Tests the Domains tab: the SRV record lookup for each mail domain against a DNS server started
''' for the tests, choosing that server, and writing one domain's record by hand. It also tests the
''' automatic setup, which changes Sites.xml and the AutoDiscover settings as well. ShowDomains
''' writes three domains and the given sites, keeps any record file already written, opens the tab
''' and returns after the first scan. Rows compares a whole list at once as |-joined columns:
''' domain, host with (SRV), and SSL.
''' </summary>
Public Class DomainsTests
    Inherits TestSupport

    ''' <summary>
    ''' An https site on port 443 with a certificate subject, the kind the automatic setup looks
    ''' for.
    ''' </summary>
    Private Const SslSite As String = "<Site Name=""Mail"" CertificateSubject=""CN=mail.example.test""><Binding Protocol=""https"" Host=""mail.example.test"" Port=""443"" /></Site>"

    Private Function ShowDomains(Optional ByVal Sites As String = "") As DnsConfiguration
        StartDnsServer()
        WriteDirectory()
        WriteConfig("Domains.txt", "example.test", "other.test", "third.test")
        WriteConfig("Sites.xml", "<Sites>" & Sites & "</Sites>")
        ' A record file written by the test beforehand is kept, so a test can list its own
        ' records.
        If Not File.Exists(ConfigPath("SrvRecords.txt")) Then
            WriteConfig("SrvRecords.txt", "_autodiscover._tcp.example.test" & vbTab & "mail.example.test" & vbTab & "443")
        End If
        ShowMainForm("DomainsTab")
        WaitForScan(Form.DnsConfiguration)
        Return Form.DnsConfiguration
    End Function

    Private Shared Sub WaitForScan(ByVal Domains As DnsConfiguration)
        ' The scan counts as finished when Refresh is enabled and all three rows have their host
        ' and SSL columns.
        Pump(Function() Domains.RefreshDomainsButton.Enabled AndAlso Domains.DomainsList.Items.Count = 3 AndAlso Domains.DomainsList.Items.Cast(Of ListViewItem)().All(Function(Item) Item.SubItems.Count = 3))
    End Sub

    Private Shared Sub SelectDomain(ByVal Domains As DnsConfiguration, ByVal Name As String)
        Domains.DomainsList.Items.Cast(Of ListViewItem)().First(Function(Item) Item.Text = Name).Selected = True
        Pump()
    End Sub

    <Fact>
    Public Sub ListsEachDomainWithItsSrvRecordAsTheDnsServerAnswers()
        WriteConfig("SrvRecords.txt", "_autodiscover._tcp.example.test" & vbTab & "mail.example.test" & vbTab & "443", "_autodiscover._tcp.other.test" & vbTab & "web.other.test" & vbTab & "80")
        Dim Domains As DnsConfiguration = ShowDomains()
        ' The host loses the root dot the answer carries; only port 443 counts as SSL.
        Assert.Equal({"example.test|mail.example.test (SRV)|Yes", "other.test|web.other.test (SRV)|No", "third.test||"}, Rows(Domains.DomainsList))
        Assert.Equal("Using 127.0.0.1 for DNS Resolution (double click to change).", Domains.DNSServerText.Text)
    End Sub

    <Fact>
    Public Sub ALookupErrorShowsInTheHostColumn()
        ' Nothing serves DNS on 127.0.0.2.
        SetRegistryValue("AutoDiscover DNS Server Detection Mode", 2)
        SetRegistryValue("AutoDiscover DNS Server", "127.0.0.2")
        Dim Domains As DnsConfiguration = ShowDomains()
        Dim Host As String = Domains.DomainsList.Items(0).SubItems(1).Text
        ' A failed lookup still ends in (SRV), but the text before it is not the record's host.
        Assert.EndsWith(" (SRV)", Host)
        Assert.NotEqual("mail.example.test (SRV)", Host)
    End Sub

    <Fact>
    Public Sub TheChosenDnsServerIsStoredAndUsed()
        Dim Domains As DnsConfiguration = ShowDomains()
        Dim Seen = WithDialogs(Sub() DoubleClick(Domains.DNSServerText),
                               Sub(Dialog)
                                   ' The prompt's first text box takes the address; setting
                                   ' DialogResult to OK closes it as accepted.
                                   Dialog.Controls.OfType(Of TextBox)().First().Text = "127.0.0.2"
                                   Dialog.DialogResult = DialogResult.OK
                               End Sub)
        Assert.Equal("127.0.0.2", RegistryValue("AutoDiscover DNS Server"))
        Assert.Equal(2, RegistryValue("AutoDiscover DNS Server Detection Mode"))
        Pump()
        Assert.Equal("Using 127.0.0.2 for DNS Resolution (double click to change).", Domains.DNSServerText.Text)

        Domains.RefreshDomainsButton.PerformClick()
        WaitForScan(Domains)
        Assert.NotEqual("mail.example.test (SRV)", Domains.DomainsList.Items(0).SubItems(1).Text)

        ' The prompt opens with the server in use, which OK keeps.
        Dim Shown As String = Nothing
        WithDialogs(Sub() DoubleClick(Domains.DNSServerText),
                    Sub(Dialog)
                        Shown = Dialog.Controls.OfType(Of TextBox)().First().Text
                        Dialog.DialogResult = DialogResult.OK
                    End Sub)
        Assert.Equal("127.0.0.2", Shown)
        Assert.Equal("127.0.0.2", RegistryValue("AutoDiscover DNS Server"))
        Assert.Equal(2, RegistryValue("AutoDiscover DNS Server Detection Mode"))

        ' Left blank, the prompt stores detection mode 0.
        WithDialogs(Sub() DoubleClick(Domains.DNSServerText),
                    Sub(Dialog)
                        Dialog.Controls.OfType(Of TextBox)().First().Text = ""
                        Dialog.DialogResult = DialogResult.OK
                    End Sub)
        Assert.Equal(0, RegistryValue("AutoDiscover DNS Server Detection Mode"))
    End Sub

    <Fact>
    Public Sub ConfigureDnsWritesTheSelectedDomainsRecord()
        Dim Domains As DnsConfiguration = ShowDomains()
        SelectDomain(Domains, "other.test")
        Assert.True(Domains.ConfigureSelectedDomainsButton.Enabled)
        Dim Shown As String = Nothing
        WithDialogs(Sub() Domains.ConfigureSelectedDomainsButton.PerformClick(),
                    Sub(Dialog)
                        Dim Window = DirectCast(Dialog, ConfigureAutoDiscoverDomainResolutionWindow)
                        ' The window lists only the domain selected in the list.
                        Shown = Window.ConfigureAutoDiscoverDomainResolution.MailDomainsDisplay.Text
                        Window.AutoDiscoverHost = "mail.example.test"
                        ' UsesSsl False gives port 80 in the written record and No in the SSL
                        ' column after the rescan.
                        Window.UsesSsl = False
                        Window.OKButton.PerformClick()
                    End Sub)
        Assert.Equal("other.test", Shown)
        Assert.Contains("_autodiscover._tcp.other.test" & vbTab & "mail.example.test" & vbTab & "80", File.ReadAllLines(ConfigPath("SrvRecords.txt")))
        WaitForScan(Domains)
        Assert.Equal("other.test|mail.example.test (SRV)|No", Rows(Domains.DomainsList)(1))
    End Sub

    <Fact>
    Public Sub AutoConfigureSetsUpTheSslSiteAndTheRecord()
        Dim Domains As DnsConfiguration = ShowDomains(SslSite & "<Site Name=""Plain""><Binding Protocol=""http"" Host=""plain.test"" Port=""80"" /></Site>")
        SelectDomain(Domains, "third.test")
        ' Showing the AutoDiscover tab loads its settings, which the change refreshes.
        Form.MainTabControl.SelectedTab = Form.AutoDiscoverTab
        Pump()
        Dim AutoDiscover = Find(Of AutoDiscoverConfiguration)(Form.AutoDiscoverConfigurationHost, "AutoDiscoverConfiguration")
        Assert.False(AutoDiscover.AutoDiscoverEnabledCheckbox.Checked)
        Form.MainTabControl.SelectedTab = Form.DomainsTab
        Pump()
        Dim Seen = WithDialogs(Sub() Domains.AutoConfigureMailDomainButton.PerformClick(), Answer(DialogResult.OK))
        Assert.StartsWith("Automatic ActiveSync Configuration completed successfully.", Seen(0))
        Pump(Function() Domains.DomainsList.Items(2).SubItems(1).Text <> "")
        Assert.Equal("third.test|mail.example.test (SRV)|Yes", Rows(Domains.DomainsList)(2))
        Dim Sites = XDocument.Load(ConfigPath("Sites.xml")).Root
        ' The SSL site, first in the file, gets both applications, with paths
        ' /Microsoft-Server-ActiveSync and /autodiscover; the plain http site gets none.
        Assert.Equal({"/Microsoft-Server-ActiveSync", "/autodiscover"}, Sites.<Site>.First().<Application>.Select(Function(A) A.@Path).ToArray())
        Assert.Empty(Sites.<Site>.ElementAt(1).<Application>)
        ' A site named CylaTia Protocols is added, with a single binding for autodiscover. plus
        ' the domain.
        Assert.Equal("autodiscover.third.test", Sites.<Site>.First(Function(S) S.@Name = "CylaTia Protocols").<Binding>.Single().@Host)
        Assert.Equal(1, RegistryValue("ActiveSync"))
        Assert.Equal(1, RegistryValue("AutoDiscover"))
        ' The AutoDiscover tab follows the change.
        Assert.True(AutoDiscover.AutoDiscoverEnabledCheckbox.Checked)
    End Sub

    <Fact>
    Public Sub AutoConfigureWithoutAnSslSiteSaysSoAndChangesNothing()
        ' Only a plain http site on port 80 is offered.
        Dim Domains As DnsConfiguration = ShowDomains("<Site Name=""Plain""><Binding Protocol=""http"" Host=""plain.test"" Port=""80"" /></Site>")
        Dim SitesBefore As String = File.ReadAllText(ConfigPath("Sites.xml"))
        SelectDomain(Domains, "third.test")
        Dim Seen = WithDialogs(Sub() Domains.AutoConfigureMailDomainButton.PerformClick(), Answer(DialogResult.OK))
        Assert.StartsWith("No IIS site with an SSL binding", Seen(0))
        Assert.Equal(SitesBefore, File.ReadAllText(ConfigPath("Sites.xml")))
        ' The record file still holds only the single line ShowDomains wrote.
        Assert.Single(File.ReadAllLines(ConfigPath("SrvRecords.txt")))
        Assert.Null(RegistryValue("ActiveSync"))
    End Sub
End Class
