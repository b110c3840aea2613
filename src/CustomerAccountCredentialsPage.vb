' Wizard page that collects an account name and password, enables Next only when both are filled
' in, and on Next stores them in the shared activation context and requests licenses through it.
' Navigation is cancelled, with a message in the feedback label, when authentication fails, when
' no licenses come back, or when the request throws.
Imports Wizard.UI
Imports CylaTia.Licensing

Public Class CustomerAccountCredentialsPage
    Inherits ExternalWizardPage

    Private Context As LicenseActivationContext

    Public Sub New(ByVal ActivationContext As LicenseActivationContext)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        Me.Context = ActivationContext
    End Sub

    Private Sub SetControlStatus()
        ' Starts as the enum's zero value, so no wizard buttons are enabled unless the check below
        ' adds Next; for example, a filled account name with an empty password leaves Next
        ' disabled.
        Dim buttons As WizardButtons = Nothing

        If Not String.IsNullOrEmpty(AccountNameTextBox.Text) And Not String.IsNullOrEmpty(PasswordTextBox.Text) Then
            buttons = buttons Or WizardButtons.Next
        End If

        MyBase.SetWizardButtons(buttons)
    End Sub

    Private Sub HandleSetActive(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.SetActive
        ' enable buttons as appropriate
        SetControlStatus()

        ' Hides any message left from an earlier failed attempt when the page is shown again.
        FeedbackLabel.Visible = False

        ' initialise controls as appropriate
        ActiveControl = AccountNameTextBox
        AccountNameTextBox.SelectAll()
    End Sub

    Private Sub HandleWizardNext(ByVal sender As Object, ByVal e As WizardPageEventArgs) Handles Me.WizardNext
        ' Get panel settings
        Context.AccountName = AccountNameTextBox.Text
        Context.Password = PasswordTextBox.Text

        ' attempt licence request & display any errors.
        Try
            FeedbackLabel.Text = "Contacting CylaTia Online Services..."
            FeedbackLabel.Visible = True
            ' Forces a repaint so the status text is visible while the license request runs inside
            ' this handler.
            Update()

            Dim authentication As Boolean = Context.RequestLicenses()

            If Not authentication Then
                ' Setting Cancel keeps the wizard on this page so the user can correct the
                ' credentials and retry.
                e.Cancel = True

                FeedbackLabel.Text = "Incorrect username or password."

                Return
            End If

            ' A successful login still blocks progress when the account has zero licenses, and
            ' only this case shows the purchase button.
            If Context.LicenseCount = 0 Then
                e.Cancel = True
                FeedbackLabel.Text = "You have no licenses available. You must purchase an ActiveSync license from CylaTia."
                PurchaseLicenseButton.Visible = True
            End If

        Catch ex As Exception
            ' Any exception from the request is reported as a connection error and also keeps the
            ' wizard on this page.
            e.Cancel = True
            FeedbackLabel.Text = String.Format("Connection error: {0}", ex.Message)
        End Try

    End Sub

    Private Sub AccountNameTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AccountNameTextBox.TextChanged
        SetControlStatus()
    End Sub

    Private Sub PasswordTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasswordTextBox.TextChanged
        SetControlStatus()
    End Sub

    Private Sub PurchaseLicenseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PurchaseLicenseButton.Click
        Diagnostics.Process.Start("https://www.cylatia.com/tools/onlineservices")
    End Sub
End Class
