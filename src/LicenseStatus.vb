' Shows the state of a License object through labels and buttons, and lets the user activate,
' evaluate, refresh or remove it. Assigning License calls GetLicenseStatus, which resets the
' labels and validates the license, optionally against the server. It then fills in expiry and
' quota figures or an error message, and SetActivateButtonStatus picks the visible buttons.
' Activation, the evaluation request and removal all finish by calling GetLicenseStatus again,
' through ActivateLicense or UpdateLicense, so the display follows each change. The evaluation
' path posts an XML description of this machine over HTTPS and acts on the numeric Status in the
' reply.
Imports CylaTia.Licensing
Imports CylaTia.Forms
Imports System.Environment
Imports System.IO
Imports System.Security.Authentication
Imports System.Xml
Imports System.Net


Public Class LicenseStatus
    ''' <summary>
    ''' -1 marks "not read yet", so the registry value is fetched on the first DebugMode access and
    ''' reused afterwards.
    ''' </summary>
    Private _DebugMode As Long = -1
    Private _License As License

    Public ReadOnly Property DebugMode() As Boolean
        Get
            ' Determine the debug mode for this admin interface
            If _DebugMode = -1 Then
                _DebugMode = RegistryAccess.GetRegistryLong("Software\CylaTia\CylaTia", "EASMGR Debug", 0, "")
            End If

            ' Only a stored value of exactly 1 turns debug mode on; the default 0 used when the
            ' value is missing, or any other number, leaves it off.
            Return (_DebugMode = 1)
        End Get
    End Property

    ''' <summary>
    ''' Protocol flags made by casting raw values to SslProtocols; ActivateEvaluationLicense ORs
    ''' them with SslProtocols.Default before setting ServicePointManager.SecurityProtocol.
    ''' </summary>
    Public Class SslProtocolsExtensions
        Public Const Tls12 As SslProtocols = CType(&HC00, SslProtocols)
        Public Const Tls11 As SslProtocols = CType(&H300, SslProtocols)
    End Class

    Public Property License() As License
        Get
            Return _License
        End Get
        Set(ByVal Value As License)
            ' Assigning redraws the status at once without contacting the server (False);
            ' assigning Nothing hides the detail labels and every action button.
            _License = Value
            GetLicenseStatus(False)
        End Set
    End Property

    Public Event LicenseActivated()
    Private Sub RaiseLicenseActivated()
        RaiseEvent LicenseActivated()
    End Sub

    Public Event DisplayRefreshed()
    Private Sub RaiseDisplayRefreshed()
        RaiseEvent DisplayRefreshed()
    End Sub

    ''' <summary>
    ''' Recomputes consumption on the license and updates only that label. License must be set
    ''' first, or the call fails with a null reference.
    ''' </summary>
    Public Sub RefreshLicensesConsumedDisplay()
        License.UpdateQuotaConsumption()
        QuotaConsumptionDisplay.Text = License.QuotaConsumption
    End Sub

    Public Sub GetLicenseStatus(ByVal UpdateLicenseDetailsFromServer As Boolean)
        ' The display is reset first so that red bold error text or stale figures from an earlier
        ' call do not carry over into this one.
        ExpiryDisplay.Visible = False
        QuotaAllowanceDisplay.Visible = False
        QuotaConsumptionDisplay.Visible = False
        StatusDisplay.ForeColor = System.Drawing.Color.Black
        StatusDisplay.Font = New Font(StatusDisplay.Font, FontStyle.Regular)

        If Not License Is Nothing Then
            If License.IsActivated Then
                Dim ErrorString As String = String.Empty

                ' ErrorString is read afterwards to word the failure; True for
                ' UpdateLicenseDetailsFromServer lets validation refresh details from the server.
                If License.Validate(1, UpdateLicenseDetailsFromServer, ErrorString) Then
                    ' The span goes back to one row because the failure branch below can widen it
                    ' to four.
                    TopLevelTableLayout.SetRowSpan(StatusDisplay, 1)
                    StatusDisplay.Text = IIf(License.IsEvaluation, "Evaluating", "Valid")

                    Dim Interval As TimeSpan = License.Expiry - DateTime.Now
                    ' Floor rounds toward the earlier day: expiry 10.6 days ahead gives 10, and an
                    ' expiry 0.2 days past gives -1.
                    Dim Days As Integer = CInt(Math.Floor(Interval.TotalDays))

                    ExpiryDisplay.Text = License.Expiry.ToString("d")
                    If Days <= 30 Then
                        ' Only argument {1}, the day count, is used; with Days = 10 the label
                        ' reads like "5/20/2030 (10 days)".
                        ExpiryDisplay.Text += String.Format(" ({1} days)", License.Expiry.ToString("d"), Days)
                    End If

                    QuotaAllowanceDisplay.Text = License.QuotaAllowance
                    QuotaConsumptionDisplay.Text = License.QuotaConsumption

                    ExpiryDisplay.Visible = True
                    QuotaAllowanceDisplay.Visible = True
                    QuotaConsumptionDisplay.Visible = True
                Else
                    ' A failure without a message gets the generic "Invalid".
                    If String.IsNullOrEmpty(ErrorString) Then
                        StatusDisplay.Text = "Invalid"
                    Else
                        StatusDisplay.Text = ErrorString
                        ' These exact-text matches add the license id or renewal instructions to
                        ' two known messages; any other message is shown as is.
                        If ErrorString = "The license id is invalid." Then
                            StatusDisplay.Text += String.Format(" ({0})", License.LicenseId)
                        ElseIf ErrorString = "The license has expired." Then
                            StatusDisplay.Text += " Click the ""Purchase..."" button to renew your license using Online Services. Contact sales@cylatia.com if you have problems."
                        End If

                        ' Four rows give the longer error text room to wrap.
                        TopLevelTableLayout.SetRowSpan(StatusDisplay, 4)
                    End If

                    StatusDisplay.ForeColor = System.Drawing.Color.Red
                    StatusDisplay.Font = New Font(StatusDisplay.Font, FontStyle.Bold)
                End If
            Else
                ' An unactivated license is not validated; the message from loading it is shown in
                ' dark blue instead.
                StatusDisplay.Text = License.LoadResultMessage
                StatusDisplay.ForeColor = System.Drawing.Color.DarkBlue
            End If
        End If
        ' Button visibility is updated on every path, including when License is Nothing.
        SetActivateButtonStatus()
    End Sub

    ''' <summary>
    ''' Returns True only when Activate and the server-backed refresh both finish without an
    ''' exception; any exception is shown to the user and gives False.
    ''' </summary>
    Private Function ActivateLicense(ByVal LicenseKey As String, ByVal AccountName As String, ByVal Password As String) As Boolean

        Dim Success As Boolean = False
        Try
            License.Activate(LicenseKey, AccountName, Password)
            GetLicenseStatus(True)
            Success = True
        Catch ex As Exception
            MessageBox.Show(String.Format("Error activating license: {0}", ex.Message), "Activation Failure", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Return Success
    End Function

    ''' <summary>
    ''' The wizard writes the chosen key and credentials into the shared context; if the wizard is
    ''' cancelled, nothing is activated.
    ''' </summary>
    Private Sub ActivateLicense()
        Dim Context As New LicenseActivationContext()
        Dim Wizard As New ActivateLicenseWizard(Context)

        If Wizard.ShowDialog() = DialogResult.OK Then
            ActivateLicense(Context.SelectedLicenseKey, Context.AccountName, Context.Password)
        End If
    End Sub

    ''' <summary>
    ''' Creates the Licensing folder under the mail configuration directory if it is absent. Returns
    ''' False only when creation throws, after telling the user how to fix permissions.
    ''' </summary>
    Private Function EnsureLicensingDirectoryExists() As Boolean
        Dim EnsuredExists As Boolean = False
        Dim LicensingDirectory As New DirectoryInfo(Path.Combine(modConfig.GetMailConfigDirectory(""), "Licensing"))
        If Not LicensingDirectory.Exists() Then
            Try
                LicensingDirectory.Create()
                EnsuredExists = True
            Catch ex As Exception
                MessageBox.Show(String.Format("Failure creating licensing directory ({0})" & vbNewLine & "Error: {1}" & vbNewLine & "Check the permissions on the CylaTia configuration directory, or try closing this application and launching it as Administrator (right-click the application icon, and select ""Run as administrator"").", LicensingDirectory.FullName, ex.Message), "Write Failure", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Else
            EnsuredExists = True
        End If

        Return EnsuredExists
    End Function

    Private Sub ActivateEvaluationLicense()
        ' Nothing is requested if the licensing folder cannot be made.
        If Not EnsureLicensingDirectoryExists() Then
            Return
        End If

        Dim Email As String = Nothing
        Dim Confirmed As Boolean = True
        ' Only when this registry flag is 1 is an email address prompted for; otherwise Confirmed
        ' stays True and Email stays Nothing, so no EmailAddress element is sent.
        If (RegistryAccess.GetRegistryLong("Software\CylaTia\CylaTia", "ActiveSync Evaluation Requires Email", 0, "") = 1) Then
            Confirmed = InputForm.Prompt("Claim ActiveSync Evaluation License", "Enter your email address to claim your ActiveSync evaluation license", Email, "")
        End If

        If Confirmed Then
            Try
                ' The request has the shape Request/OriginIdentification/Machine/{Name, CpuCount},
                ' plus an optional Request/EmailAddress.
                Dim Request As XmlDocument = New XmlDocument
                Dim Body As XmlNode = Request.AppendChild(Request.CreateElement("Request"))

                Dim OriginIdentification As XmlNode = Body.AppendChild(Request.CreateElement("OriginIdentification"))
                Dim Machine As XmlNode = OriginIdentification.AppendChild(Request.CreateElement("Machine"))
                Dim MachineName As XmlNode = Machine.AppendChild(Request.CreateElement("Name"))
                MachineName.InnerText = System.Environment.MachineName

                Dim CpuCount As XmlNode = Machine.AppendChild(Request.CreateElement("CpuCount"))
                CpuCount.InnerText = modConfig.GetProcessorCount(True)

                If Not String.IsNullOrEmpty(Email) Then
                    Dim EmailNode As XmlNode = Body.AppendChild(Request.CreateElement("EmailAddress"))
                    EmailNode.InnerText = Email
                End If

                ' The initial Default is overwritten on the next line by the combined flags.
                Dim currentProtocols As SslProtocols = SslProtocols.Default
                currentProtocols = SslProtocolsExtensions.Tls11 Or SslProtocolsExtensions.Tls12 Or SslProtocols.Default
                ' SecurityProtocol is process-wide, so this choice also applies to later
                ' connections made through ServicePointManager in this process.
                ServicePointManager.SecurityProtocol = CType(currentProtocols, SecurityProtocolType)

                Dim requestXml As String = Request.OuterXml
                Dim registrationUrl As String = "https://www.cylatia.com/licensing/register.aspx"
                Dim RequestHttp As WebRequest = WebRequest.Create(registrationUrl)

                RequestHttp.Method = "POST"
                RequestHttp.ContentLength = requestXml.Length
                RequestHttp.ContentType = "text/xml"

                ' Closing the writer flushes the XML body into the request stream before
                ' GetResponse sends it.
                Dim requestStream As New StreamWriter(RequestHttp.GetRequestStream)
                requestStream.Write(requestXml)
                requestStream.Close()

                Dim responseStream As WebResponse = RequestHttp.GetResponse()
                Dim responseReader As StreamReader = New StreamReader(responseStream.GetResponseStream)
                Dim responseText As String = responseReader.ReadToEnd
                responseStream.Close()

                Dim ResponseXml As New XmlDocument
                ResponseXml.LoadXml(responseText)

                ' Status must be present and parse as an integer, or the exception reaches the
                ' catch below; Message is optional and defaults to empty.
                Dim statusValue As Integer = Integer.Parse(ResponseXml.SelectSingleNode("//Response/Status").InnerText)
                Dim statusMessage As XmlNode = ResponseXml.SelectSingleNode("//Response/Message")
                Dim message As String = ""
                If statusMessage IsNot Nothing Then message = statusMessage.InnerText

                ' 0 means refused, 1 carries a key that is activated with empty account and
                ' password, and 2 opens a browser page. Any other status is silently ignored.
                Select Case statusValue
                    Case 0
                        MessageBox.Show(message, "Evaluation Denied", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Case 1
                        Dim licenseKey As String = ResponseXml.SelectSingleNode("//Response/LicenseKey").InnerText
                        ActivateLicense(licenseKey, "", "")
                    Case 2
                        MessageBox.Show(message, "Evaluation License Redirection", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Dim url As String = ResponseXml.SelectSingleNode("//Response/Redirection").InnerText
                        ' The page receives the request XML as ASCII bytes encoded in Base64,
                        ' passed in the x query parameter.
                        Process.Start(String.Format("{0}?x={1}", url, System.Convert.ToBase64String(System.Text.Encoding.ASCII.GetBytes(requestXml))))
                End Select

            Catch ex As Exception
                MessageBox.Show(String.Format("Error contacting CylaTia to request evaluation license: {0}", ex.Message), "Evaluation Request Failure", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Revalidates against the server, then notifies listeners that the display changed.
    ''' </summary>
    Private Sub UpdateLicense()
        GetLicenseStatus(True)
        RaiseDisplayRefreshed()
    End Sub
    Private Sub SetActivateButtonStatus()
        If Not License Is Nothing Then
            ' Activate is offered for evaluation or unactivated licenses. Update and Remove appear
            ' only once activated, and Evaluate and the verification message only before.
            ActivateButton.Visible = License.IsEvaluation = True Or License.IsActivated = False
            UpdateButton.Visible = License.IsActivated
            EvaluateButton.Visible = Not License.IsActivated
            VerifyBeforeEvaluatingMessageContainer.Visible = Not License.IsActivated
            btnRemoveLicense.Visible = License.IsActivated
        Else
            ActivateButton.Visible = False
            UpdateButton.Visible = False
            EvaluateButton.Visible = False
            VerifyBeforeEvaluatingMessageContainer.Visible = False
            btnRemoveLicense.Visible = False
        End If
    End Sub

    Private Sub UpdateButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateButton.Click
        UpdateLicense()
    End Sub

    Private Sub PurchaseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PurchaseButton.Click
        Process.Start("https://www.cylatia.com/tools/onlineservices")
    End Sub

    Private Sub ActivateButton_Click_1(ByVal sender As Object, ByVal e As EventArgs) Handles ActivateButton.Click
        ' LicenseActivated is raised after the wizard closes, with no check of the dialog result
        ' or of ActivateLicense's return value.
        ActivateLicense()
        RaiseLicenseActivated()
    End Sub

    Private Sub EvaluateButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles EvaluateButton.Click
        ActivateEvaluationLicense()
    End Sub

    Private Sub VerificationLink_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles VerificationLink.LinkClicked
        Process.Start(VerificationLink.Text)
    End Sub

    Private Sub btnRemoveLicense_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveLicense.Click

        ' Any answer other than OK leaves the license untouched.
        If Not MessageBox.Show("Are you sure you wish to remove this license? All users of ActiveSync for this installation will no longer work. The existing license cannot be reactivated if removed except by contacting sales@cylatia.com.", "Warning", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If
        'remove the license passed
        Dim hasErrors As Boolean = False

        Dim LicensingDirectory As New DirectoryInfo(Path.Combine(modConfig.GetMailConfigDirectory(""), "Licensing"))
        If LicensingDirectory.Exists Then
            Dim baseDirectory As String = Path.Combine(LicensingDirectory.FullName, "CylaTia ActiveSync")
            Dim hasErrorDeleting As Boolean = False
            Try
                ' The product license file is deleted first; the license's own folder is removed
                ' recursively only if that deletion did not throw.
                If File.Exists(baseDirectory & "\ProductLicenses.xml") Then
                    File.Delete(baseDirectory & "\ProductLicenses.xml")
                End If
            Catch ex As Exception
                MessageBox.Show("Failed to delete " & baseDirectory & "\ProductLicenses.xml" & ". Stop the ActiveSync application pool and retry.")
                hasErrorDeleting = True
            End Try

            If Not hasErrorDeleting Then
                Try
                    ' The folder name is the current LicenseId under the product folder, and the
                    ' True argument deletes its contents too.
                    Directory.Delete(Path.Combine(baseDirectory, License.LicenseId), True)
                Catch ex As Exception
                    MessageBox.Show("Failed to delete " & Path.Combine(baseDirectory, License.LicenseId) & ". Stop the ActiveSync application pool and retry.")
                End Try

            End If

        End If

        ' The display is refreshed from the server whatever the deletion outcome, so partial
        ' removals show their effect.
        UpdateLicense()


    End Sub
End Class
