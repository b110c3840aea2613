''' <summary>
''' Tests the web sites tab against a Sites.xml holding two sites. Mail has an https binding and a
''' certificate subject, while Plain has http only. List rows are read through Rows as
''' name|host|ActiveSync|AutoDiscover, and the file on disk is checked after each install or
''' uninstall. Each selection change is followed by Pump so the buttons can update before they are
''' clicked.
''' </summary>
Public Class WebSitesTests
    Inherits TestSupport

    Private Function ShowSites() As IisIntegration
        WriteDirectory()
        WriteConfig("Sites.xml", "<Sites>",
                    "<Site Name=""Mail"" CertificateSubject=""CN=mail.example.test""><Binding Protocol=""http"" Host=""www.example.test"" Port=""80"" /><Binding Protocol=""https"" Host=""mail.example.test"" Port=""443"" /></Site>",
                    "<Site Name=""Plain""><Binding Protocol=""http"" Host=""plain.test"" Port=""80"" /></Site>",
                    "</Sites>")
        ShowMainForm("IisIntegrationTab")
        Return Form.IisIntegration
    End Function

    Private Function Applications(ByVal Site As String) As String()
        ' Reads the Application paths of the named site straight from the file, so the tests check
        ' what was written rather than only the list. First throws if no site has that name.
        Return XDocument.Load(ConfigPath("Sites.xml")).Root.<Site>.First(Function(S) S.@Name = Site).<Application>.Select(Function(A) A.@Path).ToArray()
    End Function

    <Fact>
    Public Sub ListsTheSslSitesAndTheCheckboxWidensTheList()
        ' Only Mail is listed at first, showing its https host rather than the www http host.
        ' Plain, once shown, has an empty host column.
        Dim Sites As IisIntegration = ShowSites()
        Assert.Equal({"Mail|mail.example.test||"}, Rows(Sites.WebSitesList))
        Sites.ShowNonSSLSitesCheckbox.Checked = True
        Assert.Equal({"Mail|mail.example.test||", "Plain|||"}, Rows(Sites.WebSitesList))
        Assert.False(Sites.InstallActiveSyncButton.Enabled)
    End Sub

    <Fact>
    Public Sub InstallAndUninstallChangeTheSitesFileAndTheRow()
        Dim Sites As IisIntegration = ShowSites()
        Sites.WebSitesList.Items(0).Selected = True
        Pump()
        Sites.InstallActiveSyncButton.PerformClick()
        Assert.Equal({"/Microsoft-Server-ActiveSync"}, Applications("Mail"))
        Assert.Equal("Mail|mail.example.test|Installed|", Rows(Sites.WebSitesList)(0))
        Pump()
        ' After the install and a Pump, the ActiveSync install button is hidden. Uninstalling
        ' ActiveSync later removes only its application and leaves /autodiscover and its column in
        ' place.
        Assert.False(Sites.InstallActiveSyncButton.Visible)

        Sites.InstallAutoDiscoverButton.PerformClick()
        Assert.Equal("Mail|mail.example.test|Installed|Installed", Rows(Sites.WebSitesList)(0))
        Pump()
        Sites.UninstallActiveSyncButton.PerformClick()
        Assert.Equal({"/autodiscover"}, Applications("Mail"))
        Assert.Equal("Mail|mail.example.test||Installed", Rows(Sites.WebSitesList)(0))
    End Sub

    <Fact>
    Public Sub InstallingOnASiteWithoutSslAsksFirst()
        Dim Sites As IisIntegration = ShowSites()
        Sites.ShowNonSSLSitesCheckbox.Checked = True
        Sites.WebSitesList.Items(1).Selected = True
        Pump()
        ' Plain has no https binding, so installing AutoDiscover asks first. Answering No must
        ' write nothing, while Yes installs.
        Dim Seen = WithDialogs(Sub() Sites.InstallAutoDiscoverButton.PerformClick(), Answer(DialogResult.No))
        Assert.Contains("AutoDiscover will not work correctly without SSL.", Seen(0))
        Assert.Empty(Applications("Plain"))

        WithDialogs(Sub() Sites.InstallAutoDiscoverButton.PerformClick(), Answer(DialogResult.Yes))
        Assert.Equal({"/autodiscover"}, Applications("Plain"))
        Assert.Equal("Plain|||Installed", Rows(Sites.WebSitesList)(1))
    End Sub

    <Fact>
    Public Sub DoubleClickShowsTheCertificateSubject()
        Dim Sites As IisIntegration = ShowSites()
        Sites.WebSitesList.Items(0).Selected = True
        ' DoubleClick raises the protected OnMouseDoubleClick through reflection. WithDialogs
        ' reads the message box text from its msgbox_text field.
        Dim Seen = WithDialogs(Sub() DoubleClick(Sites.WebSitesList), Answer(DialogResult.OK))
        Assert.Equal("Certificate Details: CN=mail.example.test", Seen(0))
    End Sub
End Class
