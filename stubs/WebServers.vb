' Stand-in for IIS and its management (CylaTia.Administration.Web.Servers, CylaTia.Installation).
' The web server's sites are kept in Sites.xml in the configuration folder; IIS counts as installed
' when that file exists. Its form:
'   <Sites>
'     <Site Name="Default Web Site" CertificateSubject="CN=mail.example.test">
'       <Binding Protocol="https" Host="mail.example.test" Port="443" />
'       <Application Path="/Microsoft-Server-ActiveSync" />
'     </Site>
'   </Sites>
' A site supports SSL when it has an https binding, and is secure when it has a certificate too.
' The AutoDiscover settings are registry values under SOFTWARE\CylaTia\CylaTia.
Imports CylaTia.Administration.Registry

Namespace CylaTia.Administration.Web.Servers

    Public Class WebServerManagement

        Public Enum WebServerType
            IIS
        End Enum

        Friend Shared ReadOnly Property SitesFile() As String
            Get
                Return Path.Combine(CylaTia.Administration.modConfig.GetMailConfigDirectory(""), "Sites.xml")
            End Get
        End Property

        ''' <summary>
        ''' Each installed web server with the sites file that describes it.
        ''' </summary>
        Public Shared Function GetInstalledServerTypes() As Dictionary(Of WebServerType, Object)
            Dim Installed As New Dictionary(Of WebServerType, Object)
            If File.Exists(SitesFile) Then Installed.Add(WebServerType.IIS, SitesFile)
            Return Installed
        End Function
    End Class
End Namespace

Namespace CylaTia.Installation

    Public Class WebSiteDetails

        Public Enum ComponentConfigurationRequest
            Install
            Uninstall
        End Enum

        Private Site As XElement

        Friend Sub New(ByVal Site As XElement)
            Me.Site = Site
        End Sub

        Public ReadOnly Property Name() As String
            Get
                Return CStr(Site.@Name)
            End Get
        End Property

        Public ReadOnly Property SecureHost() As String
            Get
                Dim Binding As XElement = Site.<Binding>.FirstOrDefault(Function(B) B.@Protocol = "https")
                Return If(Binding Is Nothing, String.Empty, CStr(Binding.@Host))
            End Get
        End Property

        Public ReadOnly Property SupportsSSL() As Boolean
            Get
                Return Site.<Binding>.Any(Function(B) B.@Protocol = "https")
            End Get
        End Property

        Public ReadOnly Property SSLCertificateSubject() As String
            Get
                Return If(Site.@CertificateSubject, String.Empty)
            End Get
        End Property

        Public ReadOnly Property ActiveSyncIsInstalled() As Boolean
            Get
                Return HasApplication("/Microsoft-Server-ActiveSync")
            End Get
        End Property

        Public ReadOnly Property AutoDiscoverIsInstalled() As Boolean
            Get
                Return HasApplication("/autodiscover")
            End Get
        End Property

        Private Function HasApplication(ByVal VirtualPath As String) As Boolean
            Return Site.<Application>.Any(Function(A) String.Equals(A.@Path, VirtualPath, StringComparison.OrdinalIgnoreCase))
        End Function

        ''' <summary>
        ''' Adds or removes the application at VirtualPath in the sites file that Factory names, and
        ''' saves it.
        ''' </summary>
        Public Sub ConfigureComponent(ByVal Factory As String, ByVal VirtualPath As String, ByVal Request As ComponentConfigurationRequest)
            Dim Sites As XDocument = XDocument.Load(Factory)
            Site = Sites.Root.<Site>.First(Function(S) S.@Name = Name)
            Site.<Application>.Where(Function(A) String.Equals(A.@Path, VirtualPath, StringComparison.OrdinalIgnoreCase)).Remove()
            If Request = ComponentConfigurationRequest.Install Then Site.Add(<Application Path=<%= VirtualPath %>/>)
            Sites.Save(Factory)
        End Sub
    End Class

    Public Class ActiveSyncSiteManager

        Public Enum EligibilityRequirement
            None
            SupportsSSL
            IsSecure
        End Enum

        Private Const SettingsKey As String = "SOFTWARE\CylaTia\CylaTia"
        Private Const HKEY_LOCAL_MACHINE As Integer = &H80000002
        Private Const ProtocolsSiteName As String = "CylaTia Protocols"

        Public Shared Property AutoDiscoveryStatus() As Integer
            Get
                Return CInt(RegistryAccess.GetRegistryLong(SettingsKey, "AutoDiscover", 0L, ""))
            End Get
            Set(ByVal value As Integer)
                RegistryAccess.SetRegistryLong(SettingsKey, "AutoDiscover", value, HKEY_LOCAL_MACHINE)
            End Set
        End Property

        Public Shared Property AutoDiscoveryReportsSSL() As Boolean
            Get
                Return RegistryAccess.GetRegistryLong(SettingsKey, "AutoDiscover Reports SSL", 0L, "") = 1
            End Get
            Set(ByVal value As Boolean)
                RegistryAccess.SetRegistryLong(SettingsKey, "AutoDiscover Reports SSL", If(value, 1L, 0L), HKEY_LOCAL_MACHINE)
            End Set
        End Property

        Public Shared Property AutoDiscoveryDomainMode() As Integer
            Get
                Return CInt(RegistryAccess.GetRegistryLong(SettingsKey, "AutoDiscover Domain Mode", 0L, ""))
            End Get
            Set(ByVal value As Integer)
                RegistryAccess.SetRegistryLong(SettingsKey, "AutoDiscover Domain Mode", value, HKEY_LOCAL_MACHINE)
            End Set
        End Property

        Public Shared Property AutoDiscoveryDomainValue() As String
            Get
                Return RegistryAccess.GetRegistryString(SettingsKey, "AutoDiscover Domain Value", "", "")
            End Get
            Set(ByVal value As String)
                RegistryAccess.SetRegistryString(SettingsKey, "AutoDiscover Domain Value", value, HKEY_LOCAL_MACHINE)
            End Set
        End Property

        ''' <summary>
        ''' Tells the service to reload its settings.
        ''' </summary>
        Public Shared Sub AdvertiseConfigurationChanges()
            RegistryAccess.SetRegistryLong(SettingsKey, "ActiveSync Reload", 1L, HKEY_LOCAL_MACHINE)
        End Sub

        ''' <summary>
        ''' The sites file, which WebSiteDetails.ConfigureComponent opens to make a change.
        ''' </summary>
        Public ReadOnly Property ManagerFactory() As String
            Get
                Return CylaTia.Administration.Web.Servers.WebServerManagement.SitesFile
            End Get
        End Property

        Public Function DetectEASCandidates(ByVal Requirement As EligibilityRequirement) As List(Of WebSiteDetails)
            Dim Sites As IEnumerable(Of WebSiteDetails) = XDocument.Load(ManagerFactory).Root.<Site>.Select(Function(S) New WebSiteDetails(S))
            Return Sites.Where(Function(Site) Requirement = EligibilityRequirement.None _
                                   OrElse (Site.SupportsSSL AndAlso (Requirement = EligibilityRequirement.SupportsSSL OrElse Site.SSLCertificateSubject.Length > 0))).ToList()
        End Function

        Public Function GetFirstElegableEASSite(ByVal Requirement As EligibilityRequirement) As WebSiteDetails
            Return DetectEASCandidates(Requirement).FirstOrDefault()
        End Function

        ''' <summary>
        ''' Enables AutoDiscovery and ActiveSync, installs both on the first secure site, writes each
        ''' domain's SRV record to that site's host and adds an autodiscover binding for each domain
        ''' to the CylaTia Protocols site (made when missing). Returns an error text, empty on
        ''' success; nothing is changed when no secure site or DNS server is found.
        ''' </summary>
        Public Function AutoConfigureDefaultAutoDiscoverConfiguration(ByVal DNSManager As CylaTia.Platform.DNSManagement, ByVal DomainNames As List(Of String)) As String
            Dim Site As WebSiteDetails = GetFirstElegableEASSite(EligibilityRequirement.IsSecure)
            If Site Is Nothing Then Return "No IIS site with an SSL binding and certificate was found. Add an SSL binding to a site and try again."
            If Not DNSManager.IsConnected Then Return "Microsoft DNS is not installed on this machine."

            Try
                RegistryAccess.SetRegistryLong(SettingsKey, "ActiveSync", 1L, HKEY_LOCAL_MACHINE)
                AutoDiscoveryStatus = 1
                AdvertiseConfigurationChanges()

                Site.ConfigureComponent(ManagerFactory, "/Microsoft-Server-ActiveSync", WebSiteDetails.ComponentConfigurationRequest.Install)
                Site.ConfigureComponent(ManagerFactory, "/autodiscover", WebSiteDetails.ComponentConfigurationRequest.Install)

                For Each DomainName As String In DomainNames
                    DNSManager.ConfigureSRVRecord(DomainName, CylaTia.Platform.DNSManagement.GetAutoDiscoverLookupForDomain(DomainName), Site.SecureHost, 443)
                Next

                Dim Sites As XDocument = XDocument.Load(ManagerFactory)
                Dim ProtocolsSite As XElement = Sites.Root.<Site>.FirstOrDefault(Function(S) S.@Name = ProtocolsSiteName)
                If ProtocolsSite Is Nothing Then
                    ProtocolsSite = <Site Name=<%= ProtocolsSiteName %>/>
                    Sites.Root.Add(ProtocolsSite)
                End If
                For Each DomainName As String In DomainNames
                    Dim BindingHost As String = "autodiscover." & DomainName
                    If Not ProtocolsSite.<Binding>.Any(Function(B) B.@Host = BindingHost) Then ProtocolsSite.Add(<Binding Protocol="http" Host=<%= BindingHost %> Port="80"/>)
                Next
                Sites.Save(ManagerFactory)
            Catch ex As Exception
                Return ex.Message
            End Try

            Return String.Empty
        End Function
    End Class
End Namespace
