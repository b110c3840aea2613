Imports System.Drawing

Public Class LicensingTests
    Inherits TestSupport

    ''' <summary>
    ''' Paths are relative to the per-test configuration folder from TestSupport. The license
    ''' record, the allocation file and the removal checks are all built under this folder, so it
    ''' must match where the code under test keeps its license files.
    ''' </summary>
    Private Const LicenseFolder As String = "Licensing/CylaTia ActiveSync"

    ''' <summary>
    ''' Writes a license index naming one non-evaluation license, L-100, and gives that license its
    ''' own folder and file. The removal test later expects both the index and the L-100 folder to
    ''' be gone.
    ''' </summary>
    Private Sub WriteLicenseRecord()
        WriteConfig(LicenseFolder & "/ProductLicenses.xml", "<ProductLicenses><License Id=""L-100"" Evaluation=""false"" /></ProductLicenses>")
        WriteConfig(LicenseFolder & "/L-100/License.xml", "<License />")
    End Sub

    ''' <summary>
    ''' Writes the directory first so the form starts with two postoffices and three mailboxes. It
    ''' then selects the licensing tab and hands back that tab's status control.
    ''' </summary>
    Private Function ShowLicensing() As LicenseStatus
        WriteDirectory()
        ShowMainForm("LicensingTab")
        Return Form.LicenseStatus
    End Function

    <Fact>
    Public Sub WithoutARecordTheLoadMessageShowsInDarkBlue()
        Dim Status As LicenseStatus = ShowLicensing()
        Assert.Equal("No license has been activated for CylaTia ActiveSync on this server.", Status.StatusDisplay.Text)
        Assert.Equal(Color.DarkBlue, Status.StatusDisplay.ForeColor)
        Assert.True(Status.ActivateButton.Visible)
        Assert.True(Status.EvaluateButton.Visible)
        Assert.False(Status.UpdateButton.Visible)
        Assert.False(Status.btnRemoveLicense.Visible)
    End Sub

    <Fact>
    Public Sub ARecordTheServerRefusesShowsItsErrorInRed()
        WriteLicenseRecord()
        ' With a record present, the view switches to the licensed layout. Update and remove
        ' appear, while evaluate and the expiry display are hidden.
        Dim Status As LicenseStatus = ShowLicensing()
        Assert.Equal("The licensing server refused to validate the license.", Status.StatusDisplay.Text)
        Assert.Equal(Color.Red, Status.StatusDisplay.ForeColor)
        Assert.True(Status.UpdateButton.Visible)
        Assert.True(Status.btnRemoveLicense.Visible)
        Assert.False(Status.EvaluateButton.Visible)
        Assert.False(Status.ExpiryDisplay.Visible)
    End Sub

    <Fact>
    Public Sub TheActivationWizardKeepsNextOffUntilBothFieldsAreTypedAndShowsTheRefusal()
        Dim Status As LicenseStatus = ShowLicensing()
        ' Next's state is sampled four times: with nothing typed, with the name only, with the
        ' password only (the name cleared), and with both. Only the last sample is expected to be
        ' true, so Next needs both fields non-empty at the same time.
        Dim NextStates As New List(Of Boolean)
        Dim Feedback As String = Nothing
        WithDialogs(Sub() Status.ActivateButton.PerformClick(),
                    Sub(Wizard)
                        Dim Page = Find(Of CustomerAccountCredentialsPage)(Wizard, "CustomerAccountCredentialsPage")
                        Dim NextButton = Find(Of Button)(Wizard, "NextButton")
                        NextStates.Add(NextButton.Enabled)
                        Page.AccountNameTextBox.Text = "admin"
                        NextStates.Add(NextButton.Enabled)
                        Page.AccountNameTextBox.Text = ""
                        Page.PasswordTextBox.Text = "secret"
                        NextStates.Add(NextButton.Enabled)
                        Page.AccountNameTextBox.Text = "admin"
                        NextStates.Add(NextButton.Enabled)
                        NextButton.PerformClick()
                        ' The feedback is read only while the page is still showing, which is
                        ' expected after a refusal. Cancelling the wizard then leaves the status
                        ' in its no-license dark blue.
                        Feedback = If(Page.Visible AndAlso Page.FeedbackLabel.Visible, Page.FeedbackLabel.Text, Nothing)
                        Wizard.DialogResult = DialogResult.Cancel
                    End Sub)
        Assert.Equal({False, False, False, True}, NextStates)
        Assert.Equal("Incorrect username or password.", Feedback)
        Assert.Equal(Color.DarkBlue, Status.StatusDisplay.ForeColor)
    End Sub

    <Fact>
    Public Sub EvaluateAsksForTheAddressAndReportsTheFailedRequest()
        ' The registry value makes Evaluate ask for an address first. The first handler fills the
        ' prompt's first TextBox and confirms it. The second handler answers the error box. Seen
        ' therefore holds the prompt's caption and then the message text. TestSupport sends web
        ' requests to a local proxy where nothing listens, so the request fails, yet the Licensing
        ' folder is still expected to exist.
        SetRegistryValue("ActiveSync Evaluation Requires Email", 1)
        Dim Status As LicenseStatus = ShowLicensing()
        Dim Seen = WithDialogs(Sub() Status.EvaluateButton.PerformClick(),
                               Sub(Prompt)
                                   Prompt.Controls.OfType(Of TextBox)().First().Text = "admin@example.test"
                                   Prompt.DialogResult = DialogResult.OK
                               End Sub,
                               Answer(DialogResult.OK))
        Assert.Equal("Claim ActiveSync Evaluation License", Seen(0))
        Assert.StartsWith("Error contacting CylaTia to request evaluation license: ", Seen(1))
        Assert.True(Directory.Exists(ConfigPath("Licensing")))

        ' Cancelling the prompt requests nothing.
        WithDialogs(Sub() Status.EvaluateButton.PerformClick(), Answer(DialogResult.Cancel))
    End Sub

    <Fact>
    Public Sub RefreshRevalidatesAndRemoveDeletesTheRecord()
        WriteLicenseRecord()
        Dim Status As LicenseStatus = ShowLicensing()
        Status.UpdateButton.PerformClick()
        Assert.Equal(Color.Red, Status.StatusDisplay.ForeColor)

        ' Removal asks first. Cancel must keep the index, while OK deletes the index and the L-100
        ' folder and returns the view to the no-license layout.
        WithDialogs(Sub() Status.btnRemoveLicense.PerformClick(), Answer(DialogResult.Cancel))
        Assert.True(File.Exists(ConfigPath(LicenseFolder, "ProductLicenses.xml")))

        WithDialogs(Sub() Status.btnRemoveLicense.PerformClick(), Answer(DialogResult.OK))
        Assert.False(File.Exists(ConfigPath(LicenseFolder, "ProductLicenses.xml")))
        Assert.False(Directory.Exists(ConfigPath(LicenseFolder, "L-100")))
        Assert.Equal(Color.DarkBlue, Status.StatusDisplay.ForeColor)
        Assert.True(Status.ActivateButton.Visible)
        Assert.False(Status.btnRemoveLicense.Visible)
    End Sub

    <Fact>
    Public Sub PurchaseAndVerificationPagesAreHandedToTheBrowser()
        Dim Status As LicenseStatus = ShowLicensing()
        ' HandedToBrowser counts a hand-off either when the URL is written by the script that
        ' TestSupport puts on PATH or when Process.Start throws a Win32Exception.
        Assert.True(HandedToBrowser(Sub() Status.PurchaseButton.PerformClick(), "https://www.cylatia.com/tools/onlineservices"))
        Assert.True(HandedToBrowser(Sub() Invoke(Status.VerificationLink, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(Status.VerificationLink.Links(0))), "https://www.cylatia.com/tools/activesync/verification.asp"))
        ' The credentials page is built on its own with a fresh activation context, outside the
        ' wizard. Its protected OnClick is called through reflection.
        Dim Credentials As New CustomerAccountCredentialsPage(New CylaTia.Licensing.LicenseActivationContext)
        Assert.True(HandedToBrowser(Sub() Invoke(Credentials.PurchaseLicenseButton, "OnClick", EventArgs.Empty), "https://www.cylatia.com/tools/onlineservices"))
    End Sub

    <Fact>
    Public Sub PostofficeAllocationListsEachPostofficeBehindTheLicence()
        ' PO2 is given an allocation of 3 and PO1 none. Adding alice/DEV3 under PO1 means PO1 has
        ' two mailboxes with devices (sales and alice) and PO2 has one (bob). That produces the
        ' expected rows of name|consumption|allocation: PO1|2|0 and PO2|1|3.
        WriteConfig(LicenseFolder & "/PostofficeAllocation.xml", "<PostofficeAllocation Enabled=""true""><Postoffice Name=""PO2"" Allocation=""3"" /></PostofficeAllocation>")
        WriteDirectory()
        Directory.CreateDirectory(ConfigPath("ActiveSync", "PO1", "alice", "DEV3"))
        ShowMainForm("PostofficeAllocationTab")
        Dim Allocation As PostofficeAllocation = Form.PostofficeAllocation
        Assert.Equal({"PO1|2|0", "PO2|1|3"}, Allocation.AllocationList.Rows.Cast(Of DataGridViewRow)().Where(Function(Row) Not Row.IsNewRow).Select(Function(Row) Row.Cells(0).Value & "|" & Row.Cells(1).Value & "|" & Row.Cells(2).Value).ToArray())
        ' The license has not validated, so the saved Enabled flag is shown but the checkbox,
        ' Apply and Refresh are all disabled.
        Assert.True(Allocation.AllocationEnabledCheckbox.Checked)
        Assert.False(Allocation.AllocationEnabledCheckbox.Enabled)
        Assert.False(Allocation.ApplyButton.Enabled)
        Assert.False(Allocation.RefreshButton.Enabled)
        ' No allowance comes from the refusing server: 0 less the 3 allocated.
        Assert.Equal("-3", Allocation.UnallocatedLicensesDisplay.Text)
    End Sub

    <Fact>
    Public Sub AnAllocationEditIsClampedToConsumptionAndToWhatIsLeft()
        WriteDirectory()
        ShowMainForm("PostofficeAllocationTab")
        Dim Allocation As PostofficeAllocation = Form.PostofficeAllocation
        ' The allowance is 0 and both allocations start at 0. Setting PO1 to 0 is raised to its
        ' consumption of 1, leaving 0 - 1 = -1 unallocated.
        Allocation.AllocationList.Item(2, 0).Value = 0
        Assert.Equal(1, Allocation.AllocationList.Item(2, 0).Value)
        Assert.Equal("-1", Allocation.UnallocatedLicensesDisplay.Text)
        ' Setting PO2 to 5 is cut to the -1 that is left, even though that is below PO2's own
        ' consumption of 1. The unallocated total becomes 0 - 1 - (-1) = 0.
        Allocation.AllocationList.Item(2, 1).Value = 5
        Assert.Equal(-1, Allocation.AllocationList.Item(2, 1).Value)
        Assert.Equal("0", Allocation.UnallocatedLicensesDisplay.Text)
    End Sub

    <Fact>
    Public Sub TheLicensingPanelJoinsStatusAndAllocationOnOneLicense()
        WriteDirectory()
        ' The Licensing panel is hosted on a plain Form rather than through MainForm. Assert.Same
        ' requires the status and allocation controls to share one license object, and the two
        ' rows match the two postoffices.
        Using Host As New System.Windows.Forms.Form
            Dim Panel As New CylaTia.Administration.ActiveSync.Licensing With {.Dock = DockStyle.Fill}
            Host.Controls.Add(Panel)
            Host.Show()
            Pump()
            Assert.Same(Panel.LicenseStatus.License, Panel.PostofficeAllocation.License)
            Assert.Equal(Color.DarkBlue, Panel.LicenseStatus.StatusDisplay.ForeColor)
            Assert.Equal(2, Panel.PostofficeAllocation.AllocationList.Rows.Cast(Of DataGridViewRow)().Count(Function(Row) Not Row.IsNewRow))
        End Using
    End Sub
End Class
