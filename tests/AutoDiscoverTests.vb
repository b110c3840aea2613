''' <summary>
''' Tests the AutoDiscover settings control: what Apply stores, how Cancel reloads the stored
''' values, and how the example URL is built from the SSL box, the domain reporting mode and the
''' domain text. Each test opens a new main form on the AutoDiscover tab through ShowAutoDiscover.
''' </summary>
Public Class AutoDiscoverTests
    Inherits TestSupport

    Private Function ShowAutoDiscover() As AutoDiscoverConfiguration
        WriteDirectory()
        ShowMainForm("AutoDiscoverTab")
        Return Find(Of AutoDiscoverConfiguration)(Form.AutoDiscoverConfigurationHost, "AutoDiscoverConfiguration")
    End Function

    <Fact>
    Public Sub ApplyStoresTheSettingsAndUndoReloadsThem()
        Dim AutoDiscover As AutoDiscoverConfiguration = ShowAutoDiscover()
        ' The mode list stays disabled until AutoDiscover is enabled.
        Assert.False(AutoDiscover.DomainReportingMode.Enabled)
        AutoDiscover.AutoDiscoverEnabledCheckbox.Checked = True
        AutoDiscover.ReportSSL.Checked = True
        AutoDiscover.DomainReportingMode.SelectedIndex = 1
        AutoDiscover.DomainValue.Text = "mail"
        ' Mode 1 puts the typed text before example.com ("mail" + ".example.com"), with https
        ' because SSL is reported.
        Assert.Equal("https://mail.example.com/Microsoft-Server-ActiveSync", AutoDiscover.ExampleUrl.Text)
        Form.AutoDiscoverConfigurationHost.ApplyButton.PerformClick()
        Assert.Equal(1, RegistryValue("AutoDiscover"))
        Assert.Equal(1, RegistryValue("AutoDiscover Reports SSL"))
        Assert.Equal(1, RegistryValue("AutoDiscover Domain Mode"))
        Assert.Equal("mail", RegistryValue("AutoDiscover Domain Value"))
        Assert.Equal(1, RegistryValue("ActiveSync Reload"))

        AutoDiscover.ReportSSL.Checked = False
        AutoDiscover.DomainReportingMode.SelectedIndex = 0
        ' Cancel brings back the applied values, and the URL is rebuilt from them.
        Form.AutoDiscoverConfigurationHost.CancelButton.PerformClick()
        Assert.True(AutoDiscover.ReportSSL.Checked)
        Assert.Equal(1, AutoDiscover.DomainReportingMode.SelectedIndex)
        Assert.Equal("https://mail.example.com/Microsoft-Server-ActiveSync", AutoDiscover.ExampleUrl.Text)
    End Sub

    <Fact>
    Public Sub TheExampleUrlFollowsEachDomainReportingMode()
        Dim AutoDiscover As AutoDiscoverConfiguration = ShowAutoDiscover()
        AutoDiscover.DomainValue.Text = "mail.example.net"
        ' In mode 0 the typed text is hidden and left out of the URL, which uses example.com
        ' alone.
        Assert.Equal("http://example.com/Microsoft-Server-ActiveSync", AutoDiscover.ExampleUrl.Text)
        Assert.False(AutoDiscover.DomainValue.Visible)
        AutoDiscover.DomainReportingMode.SelectedIndex = 2
        ' Mode 2 uses the typed text as the whole host.
        Assert.Equal("http://mail.example.net/Microsoft-Server-ActiveSync", AutoDiscover.ExampleUrl.Text)
        AutoDiscover.ReportSSL.Checked = True
        Assert.Equal("https://mail.example.net/Microsoft-Server-ActiveSync", AutoDiscover.ExampleUrl.Text)
        AutoDiscover.DomainReportingMode.SelectedIndex = 1
        ' Back in mode 1, even a full name still gets .example.com appended, giving
        ' mail.example.net.example.com.
        Assert.Equal("https://mail.example.net.example.com/Microsoft-Server-ActiveSync", AutoDiscover.ExampleUrl.Text)
    End Sub

    <Fact>
    Public Sub AStoredModePastTheListFallsBackToTheFirst()
        SetRegistryValue("AutoDiscover Domain Mode", 7)
        Dim AutoDiscover As AutoDiscoverConfiguration = ShowAutoDiscover()
        Assert.Equal(0, AutoDiscover.DomainReportingMode.SelectedIndex)
    End Sub
End Class
