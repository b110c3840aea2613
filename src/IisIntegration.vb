' Lists the sites of the local web server that can host ActiveSync and lets the user install or
' uninstall the ActiveSync and AutoDiscover virtual paths on the one selected site. On load, if
' any web server type is detected, it creates the site manager, sets up the row icon and fills the
' list view. Each row keeps its WebSiteDetails in Tag, which SelectedSite, UpdateSite and
' ForEachSelectedSite read back. The four buttons all route through
' ConfigureComponentOnSelectedSite, which may ask for consent on sites without SSL and then
' refreshes the row and the buttons. The checkbox rebuilds the list with a looser or stricter
' eligibility filter.
Imports CylaTia.Administration.Web.Servers
Imports CylaTia.Installation
Imports System.Windows.Forms

Public Class IisIntegration

    ''' <summary>
    ''' Stays Nothing when no web server type is detected; listing and configuring both check it, so
    ''' the form then shows an empty list and the buttons do nothing.
    ''' </summary>
    Private EASSiteManager As ActiveSyncSiteManager

    ''' <summary>
    ''' Yields a site only when exactly one row is selected; with zero or several rows selected it
    ''' is Nothing, which disables the install buttons and makes ConfigureComponentOnSelectedSite do
    ''' nothing.
    ''' </summary>
    ReadOnly Property SelectedSite As WebSiteDetails
        Get
            Dim SiteToReturn As WebSiteDetails = Nothing

            If WebSitesList.SelectedItems.Count() = 1 Then
                SiteToReturn = CType(WebSitesList.SelectedItems(0).Tag, WebSiteDetails)
            End If

            Return SiteToReturn
        End Get
    End Property

    Private Sub ListSites()
        Try
            ' Cleared first so that toggling the checkbox rebuilds the list instead of appending
            ' duplicate rows.
            WebSitesList.Items.Clear()

            If EASSiteManager IsNot Nothing Then
                ' A checked box passes None, so sites without an SSL binding are listed too; an
                ' unchecked box keeps only sites that support SSL.
                Dim SitesForConfiguration As List(Of WebSiteDetails) = EASSiteManager.DetectEASCandidates(IIf(ShowNonSSLSitesCheckbox.Checked, ActiveSyncSiteManager.EligibilityRequirement.None, ActiveSyncSiteManager.EligibilityRequirement.SupportsSSL))
                For Each ConfSite In SitesForConfiguration
                    Dim NewListItem As ListViewItem = WebSitesList.Items.Add(ConfSite.Name)
                    ' The details object rides on the row so later handlers can recover the site
                    ' from the selection.
                    NewListItem.Tag = ConfSite
                    UpdateSite(NewListItem)
                Next
            End If

        Catch ex As Exception
            ' A failure partway through the loop leaves the rows added so far in place, and the
            ' message ends with the exception text.
            MsgBox("Unable to list the Web Sites of this server." & vbCrLf & vbCrLf & _
                   "Please ensure that you are running this application as an Administrator (right click the icon and select Run as Administrator)." & vbCrLf & vbCrLf & _
                   "Exception: " & ex.Message, MsgBoxStyle.Critical, "IIS Integration")

        End Try
    End Sub

    Private Sub ConfigureComponentOnSelectedSite(VirtualPath As String, Request As WebSiteDetails.ComponentConfigurationRequest)

        If SelectedSite IsNot Nothing AndAlso EASSiteManager IsNot Nothing Then

            ' Defaults to True, so uninstalls and installs on SSL sites go ahead without a prompt.
            ' For example, installing "/autodiscover" on a site whose SupportsSSL is False shows a
            ' Yes/No warning and proceeds only on Yes.
            Dim LockdownConsent As Boolean = True
            If Request = WebSiteDetails.ComponentConfigurationRequest.Install AndAlso SelectedSite.SupportsSSL = False Then

                ' We should require consent to ignore no-SSL blocks for certain resources (ActiveSync & AutoDiscover)

                Dim EnableConsentDialog As Boolean = True
                Dim ConsentString As New System.Text.StringBuilder()
                ConsentString.AppendLine("The selected site does not have a binding for SSL.")

                Select Case VirtualPath
                    Case "/Microsoft-Server-ActiveSync"
                        ConsentString.AppendLine("ActiveSync works best over SSL.")

                    Case "/autodiscover"
                        ConsentString.AppendLine("AutoDiscover will not work correctly without SSL.")

                    Case Else
                        ' Any other path skips the dialog and installs without asking, even on a
                        ' site without SSL.
                        EnableConsentDialog = False

                End Select

                If EnableConsentDialog Then
                    ConsentString.AppendLine("Are you sure you wish to install to this site?")
                    LockdownConsent = MessageBox.Show(ConsentString.ToString(),  _
                                                      "Site Does Not Support SSL",  _
                                                      MessageBoxButtons.YesNo,  _
                                                      MessageBoxIcon.Warning) _
                                           = Windows.Forms.DialogResult.Yes
                End If

            End If

            If LockdownConsent Then
                SelectedSite.ConfigureComponent(EASSiteManager.ManagerFactory, VirtualPath, Request)
                ' SelectedItems(0) is valid here because SelectedSite was non-Nothing, which means
                ' exactly one row is selected; the row is redrawn from the same details object
                ' after the change.
                UpdateSite(WebSitesList.SelectedItems(0))
                SetButtonsEnabledStatus()
            End If

        End If
    End Sub

    Private Sub InstallActiveSyncOnSelectedSite()
        ConfigureComponentOnSelectedSite("/Microsoft-Server-ActiveSync", WebSiteDetails.ComponentConfigurationRequest.Install)
    End Sub

    Private Sub UninstallActiveSyncOnSelectedSite()
        ConfigureComponentOnSelectedSite("/Microsoft-Server-ActiveSync", WebSiteDetails.ComponentConfigurationRequest.Uninstall)
    End Sub

    Private Sub InstallAutoDiscoverOnSelectedSite()
        ConfigureComponentOnSelectedSite("/autodiscover", WebSiteDetails.ComponentConfigurationRequest.Install)
    End Sub

    Private Sub UninstallAutoDiscoverOnSelectedSite()
        ConfigureComponentOnSelectedSite("/autodiscover", WebSiteDetails.ComponentConfigurationRequest.Uninstall)
    End Sub

    ''' <summary>
    ''' Rebuilds the row's columns in order: name, secure host, then "Installed" or blank for
    ''' ActiveSync and for AutoDiscover. Clearing the subitems also drops the name column, which is
    ''' why Text is set again afterwards.
    ''' </summary>
    Private Sub UpdateSite(SiteListItem As ListViewItem)
        Dim SiteObj As WebSiteDetails = CType(SiteListItem.Tag, WebSiteDetails)

        SiteListItem.SubItems.Clear()
        ' Index 0 is the only image that OnLoad adds to the list's image list.
        SiteListItem.ImageIndex = 0
        SiteListItem.Text = SiteObj.Name
        SiteListItem.SubItems.Add(SiteObj.SecureHost)

        SiteListItem.SubItems.Add(IIf(SiteObj.ActiveSyncIsInstalled, "Installed", String.Empty))
        SiteListItem.SubItems.Add(IIf(SiteObj.AutoDiscoverIsInstalled, "Installed", String.Empty))
    End Sub

    ''' <summary>
    ''' With one site selected, each feature shows either its Install or its Uninstall button
    ''' according to the current state. With none or several selected, the Install buttons are shown
    ''' but disabled and the Uninstall buttons are hidden.
    ''' </summary>
    Private Sub SetButtonsEnabledStatus()

        If SelectedSite IsNot Nothing Then
            InstallActiveSyncButton.Enabled = True
            InstallActiveSyncButton.Visible = Not SelectedSite.ActiveSyncIsInstalled
            UninstallActiveSyncButton.Visible = SelectedSite.ActiveSyncIsInstalled

            InstallAutoDiscoverButton.Enabled = True
            InstallAutoDiscoverButton.Visible = Not SelectedSite.AutoDiscoverIsInstalled
            UninstallAutoDiscoverButton.Visible = SelectedSite.AutoDiscoverIsInstalled

        Else
            InstallActiveSyncButton.Enabled = False
            InstallActiveSyncButton.Visible = True
            UninstallActiveSyncButton.Visible = False

            InstallAutoDiscoverButton.Enabled = False
            InstallAutoDiscoverButton.Visible = True
            UninstallAutoDiscoverButton.Visible = False
            
        End If

    End Sub

    Protected Overrides Sub OnLoad(e As System.EventArgs)
        MyBase.OnLoad(e)

        ' Only the count is used, as a gate on whether any web server is present.
        Dim InstalledServers As System.Collections.Generic.Dictionary(Of WebServerManagement.WebServerType, Object) = WebServerManagement.GetInstalledServerTypes()

        If InstalledServers.Count > 0 Then
            EASSiteManager = New ActiveSyncSiteManager()

            ' The image list is built before ListSites so that the ImageIndex of 0 set in
            ' UpdateSite resolves to an image.
            WebSitesList.SmallImageList = New ImageList()
            WebSitesList.SmallImageList.Images.Add(Icons.LoadIcon("Images_Small_WebSite.png"))

            ListSites()
        End If

    End Sub

    Private Sub WebSitesList_SelectedIndexChanged( sender As Object,  _
                                                   e As System.EventArgs) _
                                                 Handles WebSitesList.SelectedIndexChanged

        SetButtonsEnabledStatus()

    End Sub

    Private Sub InstallActiveSyncButton_Click( sender As System.Object,  _
                                               e As System.EventArgs)  _
                                                Handles InstallActiveSyncButton.Click

        InstallActiveSyncOnSelectedSite()

    End Sub

    Private Sub UninstallActiveSyncButton_Click(sender As System.Object,  _
                                                e As System.EventArgs)  _
                                                 Handles UninstallActiveSyncButton.Click

        UninstallActiveSyncOnSelectedSite()

    End Sub

    Private Sub InstallAutoDiscoverButton_Click(sender As System.Object,  _
                                                e As System.EventArgs)  _
                                                 Handles InstallAutoDiscoverButton.Click

        InstallAutoDiscoverOnSelectedSite()

    End Sub


    Private Sub UninstallAutoDiscoverButton_Click(sender As System.Object,  _
                                                   e As System.EventArgs)  _
                                                    Handles UninstallAutoDiscoverButton.Click

        UninstallAutoDiscoverOnSelectedSite()

    End Sub


    Private Delegate Sub ForEachSelectionSiteActionDelegate(SelectedSite As WebSiteDetails,  _
                                                           ListItem As ListViewItem)

    ''' <summary>
    ''' Runs the action for every selected row, unlike SelectedSite, which needs exactly one. A
    ''' double-click with several rows selected therefore shows one message box per site.
    ''' </summary>
    Private Sub ForEachSelectedSite(Action As ForEachSelectionSiteActionDelegate)

        For Each SiteListItem As ListViewItem In WebSitesList.SelectedItems()
            Dim SiteObj As WebSiteDetails = CType(SiteListItem.Tag, WebSiteDetails)
            Action.Invoke(SiteObj, SiteListItem)
        Next

    End Sub

    Private Sub ShowCertificate(SelectedSite As WebSiteDetails,  _
                                SiteListItem As ListViewItem)

        MessageBox.Show("Certificate Details: " & SelectedSite.SSLCertificateSubject, "SSL Certificate", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    Private Sub WebSitesList_MouseDoubleClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) _
                                                        Handles WebSitesList.MouseDoubleClick

        ForEachSelectedSite(AddressOf ShowCertificate)

    End Sub

    Private Sub ShowNonSSLSitesCheckbox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
                                                           Handles ShowNonSSLSitesCheckbox.CheckedChanged

        ' Re-queries the manager with the filter that matches the new checkbox state.
        ListSites()

    End Sub
End Class
