' A user control that lists the mail domains found through the Domain search and, for each one,
' looks up its autodiscover SRV record with DnDns to show the target host and whether it uses port
' 443. Scanning runs on a background thread: RefreshDomainsList stops any running scan through the
' AbortPopulation flag and Join, clears the list and starts PopulateDomainsList. That method first
' settles which DNS server to use, then enumerates domains and posts each row and its later update
' to the UI thread with BeginInvoke. Buttons write SRV records through DNSManagement for the
' selected domains, run the automatic configuration, or open the wizard for one domain. The chosen
' DNS server is kept in the registry and is changed by double-clicking the server label.
Imports System.Threading
Imports CylaTia.Platform
Imports DnDns.Query
Imports DnDns.Records
Imports CylaTia.Administration.Web.Servers
Imports CylaTia.Administration.ActiveSync.ConfigurationWizard

Public Class DnsConfiguration

    ''' <summary>
    ''' Raised only at the end of the Auto Configure handler, whether the configuration succeeded or
    ''' reported an error.
    ''' </summary>
    Public Event AutoDiscoverConfigurationChange()

    ''' <summary>
    ''' Empty means queries use the network adapter settings; otherwise it is the server address
    ''' passed to Resolve. It is written both by the worker thread during detection and by the UI
    ''' prompt.
    ''' </summary>
    Public DNSServer As String = ""
    Public ServerDetectionMode As Integer = 0

    Private PopulateDomainsListThread As Thread = Nothing
    ''' <summary>
    ''' Set on the UI thread and polled by the worker in both of its loops. It is reset before each
    ''' new thread starts.
    ''' </summary>
    Private AbortPopulation As Boolean = False
    Private DNSManager As DNSManagement
    Private EASSiteManager As CylaTia.Installation.ActiveSyncSiteManager

    ''' <summary>
    ''' The delegates below let the worker thread marshal list and button updates to the UI thread
    ''' through BeginInvoke.
    ''' </summary>
    Private Delegate Sub SetButtonsStatusDelegate(ByVal RefreshEnabled As Boolean)
    Private Delegate Function AddDomainToDomainsListDelegate(ByVal Domain As DomainDetails) As ListViewItem
    Private Delegate Sub UpdateDomainInDomainsListDelegate(ByVal Domain As DomainDetails)
    Private Delegate Sub ParameterlessAction()

    Private Sub GenerateAutoDiscoverConfigurationChange()
        RaiseEvent AutoDiscoverConfigurationChange()
    End Sub

    Private Sub RefreshDomainsList()
        ' This causes the list to be populated (in a background thread), and it first forces the abortion of the thread
        ' if it is already running, then re-scans the domains.

        AbortDomainsListPopulation()

        DomainsList.Items.Clear()
        SetButtonsStatus(False)

        PopulateDomainsListThread = New Thread(AddressOf PopulateDomainsList)
        AbortPopulation = False ' Reset the abort flag before starting the background thread.
        PopulateDomainsListThread.Start()
    End Sub

    Private Sub AbortDomainsListPopulation()
        If Not (PopulateDomainsListThread Is Nothing) Then
            If PopulateDomainsListThread.IsAlive Then
                ' Joining on the UI thread does not hang, because the worker only uses
                ' BeginInvoke, which queues the call and returns without waiting for the UI
                ' thread.
                AbortPopulation = True
                ' Join blocks until the thread notices the flag. Rows it has already posted with
                ' BeginInvoke are then run, before the list is cleared.
                PopulateDomainsListThread.Join() ' Wait for it to terminate.
                Application.DoEvents()
            End If
        End If
    End Sub

    Private Sub PromptForDNSServer()
        ' InputBox returns an empty string on Cancel, so cancelling also switches back to adapter
        ' resolution and stores mode 0.
        DNSServer = InputBox("Please enter the TCP/IP address of your DNS Server (IPv4 Eg: 127.0.0.1)." & vbCrLf & vbCrLf &
                             "You can leave it blank to use default settings.", , DNSServer)

        ' The entry is stored as typed, without validation. Mode 2 makes later detection read this
        ' stored address back.
        If DNSServer.Length > 0 Then
            RegistryAccess.SetRegistryString("SOFTWARE\CylaTia\CylaTia", _
                                             "AutoDiscover DNS Server", _
                                             DNSServer, _
                                             &H80000002)
            RegistryAccess.SetRegistryLong("SOFTWARE\CylaTia\CylaTia", _
                                           "AutoDiscover DNS Server Detection Mode", _
                                           2L, _
                                           &H80000002)
        Else
            RegistryAccess.SetRegistryLong("SOFTWARE\CylaTia\CylaTia", _
                                           "AutoDiscover DNS Server Detection Mode", _
                                           0L, _
                                           &H80000002)
        End If

        UpdateServerDetails()
    End Sub

    Private Sub ConfigureDNSResolutionSettings()
        ' Detection only runs while no server is set in this session, so an address entered
        ' through the prompt persists across refreshes.
        If DNSServer.Length = 0 Then
            ServerDetectionMode = RegistryAccess.GetRegistryLong("SOFTWARE\CylaTia\CylaTia", _
                                                                "AutoDiscover DNS Server Detection Mode", _
                                                                0L, _
                                                                "")

            ' This connection sets IsConnected, which mode 0 checks here and which later gates the
            ' Configure buttons and ConfigureSelectedDomains.
            DNSManager.Connect("")

            If ServerDetectionMode = 0 Then
                If DNSManager.IsConnected Then
                    DNSServer = "127.0.0.1"
                End If
            ElseIf ServerDetectionMode = 1 Then
                DNSServer = ""
            Else
                DNSServer = RegistryAccess.GetRegistryString("SOFTWARE\CylaTia\CylaTia", "AutoDiscover DNS Server", "", "")
            End If

            ' If no server has been chosen yet, a test query checks that the adapter settings can
            ' resolve at all. Only a SocketException leads to the prompt; other errors are
            ' ignored.
            If DNSServer.Length = 0 Then
                ' Look for it from networks as a last effort..
                Dim Query As New DnsQueryRequest

                Try
                    Query.Resolve("resolver-check.example", DnDns.Enums.NsType.A, _
                                DnDns.Enums.NsClass.INET, System.Net.Sockets.ProtocolType.Udp)
                Catch ex As System.Net.Sockets.SocketException
                    Dim Message As String = "The DNS Settings for the Network Adapters do not appear to be resolving correctly." & vbCrLf
                    Message &= "This utility need an IPV4 DNS host in order to determine if SRV records have been created properly." & vbCrLf & vbCrLf & "Would you like to continue and enter the details of a suitable DNS server?"

                    If MessageBox.Show(Message, _
                                    "Resolution Problem", _
                                    MessageBoxButtons.YesNo, _
                                    MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then
                        ' The worker waits here, so any address entered is set in DNSServer before
                        ' the domain lookups start.
                        PromptForDNSServer()
                    End If
                Catch ex As Exception
                End Try
            End If
        End If

        UpdateServerDetails()
    End Sub

    Private Sub UpdateServerDetails()
        ' Both the worker and the UI thread call this method; a call from the worker re-posts
        ' itself to the UI thread.
        If InvokeRequired Then
            BeginInvoke(New ParameterlessAction(AddressOf UpdateServerDetails))
            Return
        End If

        DNSServerText.Text = IIf(DNSServer.Length = 0, "Using Network Adapter DNS Resolution Settings", "Using " + DNSServer + " for DNS Resolution") & " (double click to change)."
    End Sub

    Private Sub PopulateDomainsList()
        If Me.DesignMode Then Return

        Dim DomainsListContent As New List(Of DomainDetails)

        ' This must run before any lookup, because UpdateDomain reads DNSServer to choose between
        ' the explicit server and the adapter settings.
        ConfigureDNSResolutionSettings()

        ' Populate the domains list.
        Dim Domain As New Domain()

        ' Every field is reset to empty or -1 before the first search, and again before each
        ' FindNextDomain call, so each search starts from the same field values.
        Domain.Host = ""
        Domain.SetHost()

        Domain.AccountName = ""
        Domain.DomainName = ""
        Domain.Status = -1
        Domain.DomainRedirectionStatus = -1
        Domain.DomainRedirectionHosts = ""
        Domain.RetainMode = -1
        Domain.PollForMessages = -1
        Domain.UpStreamHost = ""
        Domain.PollInterval = -1
        Domain.AliasMode = -1
        Domain.AliasName = ""

        ' A return of 1 means a domain was found. Because Or does not short-circuit,
        ' FindNextDomain is still called once after AbortPopulation is set, before the loop ends.
        If Domain.FindFirstDomain() = 1 Then
            ' Add a domain.
            Dim NewDomain As DomainDetails
            Do
                NewDomain = New DomainDetails
                NewDomain.Name = Domain.DomainName
                ' The row is posted before the lookup begins. AddDomainToDomainsList sets
                ' ListItem, which the later update post needs. Posts run in order, so the add
                ' always comes before the update for the same domain.
                Me.BeginInvoke(New AddDomainToDomainsListDelegate(AddressOf AddDomainToDomainsList), NewDomain)
                DomainsListContent.Add(NewDomain)

                Domain.AccountName = ""
                Domain.DomainName = ""
                Domain.Status = -1
                Domain.DomainRedirectionStatus = -1
                Domain.DomainRedirectionHosts = ""
                Domain.RetainMode = -1
                Domain.PollForMessages = -1
                Domain.UpStreamHost = ""
                Domain.PollInterval = -1
                Domain.AliasMode = -1
                Domain.AliasName = ""
            Loop Until AbortPopulation Or Domain.FindNextDomain() <> 1
        End If

        ' Now scan for the Auto Discovery stuff.
        For Each NewDomain In DomainsListContent
            ' Checked once per domain, so an abort waits at most for the lookup that is in
            ' progress.
            If AbortPopulation Then
                Exit For
            End If

            UpdateDomain(NewDomain)
        Next

        ' And update button status.
        SetButtonsStatus(True)
    End Sub

    Private Sub UpdateDomain(ByVal Domain As DomainDetails)
        If Me.DesignMode Then Return

        Try
            Dim Query As DnsQueryRequest = New DnsQueryRequest()
            ' The SRV record name to query comes from DNSManagement for the domain.
            Dim DomainRecord = CylaTia.Platform.DNSManagement.GetAutoDiscoverLookupForDomain(Domain.Name)

            Dim Response As DnsQueryResponse
            If DNSServer = "" Then
                Response = Query.Resolve(DomainRecord, DnDns.Enums.NsType.SRV, DnDns.Enums.NsClass.INET, System.Net.Sockets.ProtocolType.Udp)
            Else
                Response = Query.Resolve(DNSServer, DomainRecord, DnDns.Enums.NsType.SRV, DnDns.Enums.NsClass.INET, System.Net.Sockets.ProtocolType.Udp, Nothing)
            End If

            ' Only the first answer is used, and only when it is an SrvRecord. Otherwise HostName
            ' keeps its earlier value: Nothing for a new row, or the previous result when
            ' re-checking.
            If Response.Answers.Length > 0 Then
                If Response.Answers(0).GetType() Is GetType(SrvRecord) Then
                    Dim Record As SrvRecord = Response.Answers(0)
                    Domain.HostName = Record.HostName

                    ' A fully qualified answer such as "mail.example.com." is shown as
                    ' "mail.example.com".
                    If Domain.HostName.EndsWith(".") Then
                        Domain.HostName = Domain.HostName.Substring(0, Domain.HostName.Length - 1)
                    End If

                    ' Port 443 gives True; any other port, 80 included, gives False.
                    Domain.SSL = Record.Port = 443 ' Only supports https (443) not http (80).
                End If
            End If
        Catch ex As System.Net.Sockets.SocketException
            Domain.HostName = ex.Message
        Catch ex As Exception
            ' Any failure message is stored as HostName, so the row shows the error text followed
            ' by " (SRV)".
            Domain.HostName = ex.Message
        End Try

        ' Inform the thread to update the form.
        BeginInvoke(New UpdateDomainInDomainsListDelegate(AddressOf UpdateDomainInDomainsList), Domain)
    End Sub

    Private Function AddDomainToDomainsList(ByVal Domain As DomainDetails) As ListViewItem
        ' Tag and ListItem link the row and its details both ways. The Auto Configure handler
        ' reads Tag to get the DomainDetails back.
        Dim Item = DomainsList.Items.Add(Domain.Name)

        Item.ImageIndex = 0
        Item.Tag = Domain
        Domain.ListItem = Item

        Return Item
    End Function

    Private Sub UpdateDomainInDomainsList(ByVal Domain As DomainDetails)
        ' The columns are rebuilt from scratch, so a re-check replaces the host and SSL columns
        ' instead of appending more.
        Domain.ListItem.SubItems.Clear()

        Domain.ListItem.Text = Domain.Name
        Dim HostText As String = String.Empty
        Dim SSLText As String = String.Empty

        ' With no host, both columns stay blank; SSL is shown only alongside a host.
        If Not String.IsNullOrEmpty(Domain.HostName) Then
            HostText = Domain.HostName & " (SRV)"
            SSLText = IIf(Domain.SSL, "Yes", "No")
        End If

        Domain.ListItem.SubItems.Add(HostText)
        Domain.ListItem.SubItems.Add(SSLText)
    End Sub

    Private Sub SetButtonsStatus(ByVal RefreshEnabled As Boolean)
        If Me.DesignMode Then Return

        ' The worker calls this at the start and end of a scan, so those calls are posted to the
        ' UI thread.
        If Me.InvokeRequired Then
            Me.BeginInvoke(New SetButtonsStatusDelegate(AddressOf SetButtonsStatus), RefreshEnabled)
            Return
        End If

        RefreshDomainsButton.Enabled = RefreshEnabled

        ' Configuring needs the DNS management connection and at least one selected row. Auto
        ' Configure follows the same rule.
        ConfigureSelectedDomainsButton.Enabled = _
            DNSManager.IsConnected() And DomainsList.SelectedItems.Count > 0

        ' The wizard works on exactly one domain.
        LaunchWizardButton.Enabled = DomainsList.SelectedItems.Count = 1
        AutoConfigureMailDomainButton.Enabled = ConfigureSelectedDomainsButton.Enabled
    End Sub

    ''' <summary>
    ''' The defaults only apply to other callers; the Configure button always passes both values.
    ''' </summary>
    Private Sub ConfigureSelectedDomains(Optional ByVal DefaultHostName As String = "", Optional ByVal SupportsSSL As Boolean = True)
        If Me.DesignMode Then Return

        Dim FailureMessage As String = String.Empty

        If DNSManager.IsConnected Then
            Dim ConfigureOptions As New ConfigureAutoDiscoverDomainResolutionWindow
            ConfigureOptions.AutoDiscoverHost = DefaultHostName
            ConfigureOptions.UsesSsl = SupportsSSL

            ' The dialog is prefilled with every selected domain name.
            For Each Item As ListViewItem In DomainsList.SelectedItems
                ConfigureOptions.AddMailDomain(Item.Text)
            Next Item

            If ConfigureOptions.ShowDialog(Me.ParentForm) = DialogResult.OK Then
                Dim AutodiscoverHost As String = ConfigureOptions.AutoDiscoverHost
                Dim UsesSSL As Boolean = ConfigureOptions.UsesSsl

                Try
                    ' The loop stops at the first failure. Domains configured before it keep their
                    ' new records.
                    For Each Item As ListViewItem In DomainsList.SelectedItems
                        Dim DomainName = Item.Text()
                        ' SSL maps to port 443, otherwise 80; UpdateDomain reads the same mapping
                        ' back.
                        DNSManager.ConfigureSRVRecord(DomainName, DNSManagement.GetAutoDiscoverLookupForDomain(DomainName), AutodiscoverHost, IIf(UsesSSL, 443, 80))
                    Next Item
                Catch ex As Exception
                    ' An exception message starting with "Invalid namespace" is taken to mean that
                    ' the DNS server service is not present.
                    If ex.Message.StartsWith("Invalid namespace") Then
                        FailureMessage = "Microsoft DNS is not installed on this machine; automatic configuration can only be achieve for machines which have Microsoft DNS installed."
                    Else
                        FailureMessage = String.Format("Configuration attempt failed: {0}.", ex.Message)
                    End If
                End Try

                ' A rescan runs after success or failure, so the list shows the records as they
                ' now stand.
                RefreshDomainsList()
            End If
        Else
            FailureMessage = "Microsoft DNS is not installed on this machine; automatic configuration can only be achieve for machines which have Microsoft DNS installed."
        End If

        If Not String.IsNullOrEmpty(FailureMessage) Then
            MessageBox.Show(FailureMessage, "Domain Could Not Be Configured", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)

        If Me.DesignMode Then Return

        ' No connection is made here; Connect is first called by the worker in
        ' ConfigureDNSResolutionSettings.
        DNSManager = New DNSManagement

        ' Without an installed web server no scan starts and EASSiteManager stays Nothing. The
        ' Configure and Auto Configure handlers then do nothing.
        If WebServerManagement.GetInstalledServerTypes.Count > 0 Then
            EASSiteManager = New CylaTia.Installation.ActiveSyncSiteManager
            DomainsList.SmallImageList = New ImageList

            DomainsList.SmallImageList.Images.Add(Icons.LoadIcon("Images_Small_Domain.png"))

            SetButtonsStatus(False)

            'Start scanning for the domains.
            RefreshDomainsList()
        End If
    End Sub

    Protected Overrides Sub OnHandleDestroyed(ByVal e As System.EventArgs)
        MyBase.OnHandleDestroyed(e)
        ' Stops the worker so it no longer posts updates to a control whose handle is gone.
        AbortDomainsListPopulation()
    End Sub

    Private Sub ConfigureSelectedDomainsButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConfigureSelectedDomainsButton.Click
        If EASSiteManager IsNot Nothing Then
            ' The first secure eligible site prefills the dialog. With no such site the host is
            ' empty and SSL is off.
            Dim Site As CylaTia.Installation.WebSiteDetails = EASSiteManager.GetFirstElegableEASSite(CylaTia.Installation.ActiveSyncSiteManager.EligibilityRequirement.IsSecure)
            Dim HostName As String = ""
            Dim SupportsSSL As Boolean = False

            If Site IsNot Nothing Then
                SupportsSSL = Site.SupportsSSL
                HostName = Site.SecureHost
            End If

            ConfigureSelectedDomains(HostName, SupportsSSL)
        End If
    End Sub

    Private Sub DomainsList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DomainsList.SelectedIndexChanged
        ' Button states are recomputed on every selection change. Passing True enables Refresh.
        SetButtonsStatus(True)
    End Sub

    Private Sub RefreshDomainsButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshDomainsButton.Click
        RefreshDomainsList()
    End Sub

    ''' <summary>
    ''' Shared between threads: the worker writes HostName and SSL, and the UI thread reads them
    ''' when it redraws the row.
    ''' </summary>
    Private Class DomainDetails
        Public Property Name As String

        Public Property HostName As String

        Public Property SSL As Boolean

        Public Property ListItem As ListViewItem
    End Class

    Private Sub DNSServerText_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DNSServerText.MouseDoubleClick
        PromptForDNSServer()
    End Sub

    Private Sub AutoConfigureMailDomainButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoConfigureMailDomainButton.Click
        If EASSiteManager IsNot Nothing Then
            Dim DomainNames As New Generic.List(Of String)
            For Each Item As ListViewItem In DomainsList.SelectedItems
                DomainNames.Add(Item.Text)
            Next

            ' An empty or null string means success; any other string is the error text to show.
            Dim AutoConfigurationError As String = EASSiteManager.AutoConfigureDefaultAutoDiscoverConfiguration(DNSManager, DomainNames)

            If Not String.IsNullOrEmpty(AutoConfigurationError) Then
                MessageBox.Show(AutoConfigurationError, "Could Not AutoConfigure", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                ' A failure triggers a full rescan. A success re-resolves only the selected rows.
                RefreshDomainsList()
            Else
                For Each Item As ListViewItem In DomainsList.SelectedItems
                    Dim Domain = CType(Item.Tag, DomainDetails)
                    ' Here UpdateDomain runs on the UI thread, so the lookup blocks it; the row
                    ' redraw is still queued through BeginInvoke.
                    UpdateDomain(Domain)
                Next

                Dim Message As String = "Automatic ActiveSync Configuration completed successfully." & vbCrLf & vbCrLf
                Message &= "The following steps occurred: " & vbCrLf
                Message &= " - The server was enabled for AutoDiscovery and ActiveSync." & vbCrLf
                Message &= " - An SSL enabled IIS Site was found and configured for ActiveSync and Autodiscovery." & vbCrLf
                Message &= " - DNS SRV records and autodiscovery records were configured." & vbCrLf
                Message &= " - bindings for autodiscovery were added to the CylaTia Protocols site." & vbCrLf

                MessageBox.Show(Message, "Automatic Configuration Completed", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            GenerateAutoDiscoverConfigurationChange()
        End If
    End Sub

    Private Sub LaunchWizardButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LaunchWizardButton.Click
        ' The same check as the button's enable rule, repeated in case the handler runs with a
        ' different selection.
        If DomainsList.SelectedItems.Count = 1 Then
            Dim MailDomain As String = DomainsList.SelectedItems(0).Text
            Dim Wizard As New ActiveSyncConfigurationWizard(MailDomain)
            Wizard.ShowDialog()
            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
            ' explicitly.
            Wizard.Dispose()
        End If
    End Sub
End Class
