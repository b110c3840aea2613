' Stand-in for the CylaTia licensing client (CylaTia.Licensing) and the licensing server. The server
' can't be had here, so its stand-in refuses everything it decides: activation throws, validation
' fails with an error text, a licence request is refused; expiry and allowance, which only the
' server gives, stay Date.MinValue and 0. Nothing here writes a licence record.
' The record of a product is read from <config>/Licensing/<product>/ProductLicenses.xml:
'   <ProductLicenses><License Id="..." Evaluation="false" /></ProductLicenses>
' beside a folder named after the licence id. Postoffice allocations and the enabled flag are kept
' in PostofficeAllocation.xml in the same folder.
Namespace CylaTia.Licensing

    Public Class PostofficeAllocation
        Public ReadOnly PostofficeName As String
        Public ReadOnly Consumption As Integer
        Public ReadOnly Allocation As Integer

        Public Sub New(ByVal PostofficeName As String, ByVal Consumption As Integer, ByVal Allocation As Integer)
            Me.PostofficeName = PostofficeName
            Me.Consumption = Consumption
            Me.Allocation = Allocation
        End Sub
    End Class

    Public Class LicenseActivationContext
        Public AccountName As String
        Public Password As String
        Public SelectedLicenseKey As String
        Public ResponseDocument As New XmlDocument
        Public LicenseCount As Integer

        ''' <summary>
        ''' Asks the licensing server for the account's licences; its stand-in always refuses.
        ''' </summary>
        Public Function RequestLicenses() As Boolean
            Return False
        End Function
    End Class

    Public Class License

        Private ReadOnly Product As String
        Private LoadedLicenseId As String = String.Empty
        Private Allocations As New Dictionary(Of String, Integer)(StringComparer.OrdinalIgnoreCase)

        Public Property QuotaConsumption As Integer
        Public Property PostofficeAllocationEnabled As Boolean

        Public Sub New(ByVal Product As String)
            Me.Product = Product
            UpdatePostofficeAllocationSettings()
            UpdateQuotaConsumption()
        End Sub

        Private ReadOnly Property ProductDirectory() As String
            Get
                Return Path.Combine(CylaTia.Administration.modConfig.GetMailConfigDirectory(""), "Licensing", Product)
            End Get
        End Property

        ' The License element of the record, or Nothing with no readable record. The id of the last
        ' record found is kept, so a removed record's folder can still be named.
        Private Function LoadRecord() As XElement
            Dim Record As XElement = Nothing
            Try
                Record = XDocument.Load(Path.Combine(ProductDirectory, "ProductLicenses.xml")).Root.<License>.FirstOrDefault()
            Catch ex As Exception
            End Try
            If Record IsNot Nothing Then LoadedLicenseId = Record.@Id
            Return Record
        End Function

        Public ReadOnly Property IsActivated() As Boolean
            Get
                Return LoadRecord() IsNot Nothing
            End Get
        End Property

        Public ReadOnly Property IsEvaluation() As Boolean
            Get
                Dim Record As XElement = LoadRecord()
                Return Record IsNot Nothing AndAlso Record.@Evaluation = "true"
            End Get
        End Property

        Public ReadOnly Property LicenseId() As String
            Get
                LoadRecord()
                Return LoadedLicenseId
            End Get
        End Property

        Public ReadOnly Property LoadResultMessage() As String
            Get
                If IsActivated Then Return String.Format("License {0} loaded.", LicenseId)
                Return String.Format("No license has been activated for {0} on this server.", Product)
            End Get
        End Property

        Public ReadOnly Property Expiry() As Date
            Get
                Return Date.MinValue
            End Get
        End Property

        Public ReadOnly Property QuotaAllowance() As Integer
            Get
                Return 0
            End Get
        End Property

        Public Function Validate(ByVal Level As Integer, ByVal UpdateFromServer As Boolean, ByRef ErrorString As String) As Boolean
            ErrorString = "The licensing server refused to validate the license."
            Return False
        End Function

        Public Sub Activate(ByVal Key As String, ByVal Account As String, ByVal Password As String)
            Throw New Exception("The licensing server refused the activation.")
        End Sub

        ''' <summary>
        ''' A mailbox consumes a license when it has a device folder under ActiveSync.
        ''' </summary>
        Public Sub UpdateQuotaConsumption()
            QuotaConsumption = CountConsumption("*")
        End Sub

        Private Function CountConsumption(ByVal Postoffice As String) As Integer
            Dim SyncRoot As String = Path.Combine(CylaTia.Administration.modConfig.GetMailConfigDirectory(""), "ActiveSync")
            If Not Directory.Exists(SyncRoot) Then Return 0
            Return Directory.GetDirectories(SyncRoot, Postoffice).SelectMany(Function(PostofficeDir) Directory.GetDirectories(PostofficeDir)).Count(Function(MailboxDir) Directory.GetDirectories(MailboxDir).Length > 0)
        End Function

        Public Function GetPostofficeAllocationSettings(ByVal Postoffice As String) As PostofficeAllocation
            Dim Allocation As Integer = 0
            Allocations.TryGetValue(Postoffice, Allocation)
            Return New PostofficeAllocation(Postoffice, CountConsumption(Postoffice), Allocation)
        End Function

        Public Sub SetPostofficeAllocationSettings(ByVal Allocation As PostofficeAllocation)
            Allocations(Allocation.PostofficeName) = Allocation.Allocation
        End Sub

        Public Sub SavePostofficeAllocation()
            Directory.CreateDirectory(ProductDirectory)
            Dim Document As XElement = <PostofficeAllocation Enabled=<%= If(PostofficeAllocationEnabled, "true", "false") %>/>
            For Each Entry As KeyValuePair(Of String, Integer) In Allocations
                Document.Add(<Postoffice Name=<%= Entry.Key %> Allocation=<%= Entry.Value %>/>)
            Next
            Document.Save(Path.Combine(ProductDirectory, "PostofficeAllocation.xml"))
        End Sub

        ''' <summary>
        ''' Reads the allocations and the enabled flag back from the file.
        ''' </summary>
        Public Sub UpdatePostofficeAllocationSettings()
            Allocations.Clear()
            PostofficeAllocationEnabled = False
            Dim FilePath As String = Path.Combine(ProductDirectory, "PostofficeAllocation.xml")
            If File.Exists(FilePath) Then
                Dim Document As XElement = XElement.Load(FilePath)
                PostofficeAllocationEnabled = Document.@Enabled = "true"
                For Each Entry As XElement In Document.<Postoffice>
                    Allocations(Entry.@Name) = CInt(Entry.@Allocation)
                Next
            End If
        End Sub
    End Class
End Namespace
