' Lists the licenses from the activation context's XML response and records the one the user
' picks. Each activation rebuilds the list from every License element, and Finish is offered only
' while exactly one row is selected. Finishing writes that row's key back into the shared context,
' which must already hold a response document.
Imports Wizard.UI
Imports CylaTia.Licensing
Imports System.Xml

Public Class LicenseSelectionPage
    Inherits ExternalWizardPage


    Dim Context As LicenseActivationContext
    Public Sub New(ByVal ActivationContext As LicenseActivationContext)
        MyBase.New()
        InitializeComponent()
        Context = ActivationContext
    End Sub
    '-------------------------------------------------------------------------
    Private Sub SetControlStatus()
        Dim WizardButtons As WizardButtons = WizardButtons.Back

        ' Back always stays enabled; zero or several selected rows leave Finish off.
        If LicensesList.SelectedItems.Count = 1 Then
            WizardButtons = WizardButtons Or WizardButtons.Finish
        End If

        SetWizardButtons(WizardButtons)
    End Sub

    Private Sub HandleSetActive(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SetActive

        ' Clearing first stops rows from duplicating when the page is shown again.
        LicensesList.Items.Clear()
        Dim Item As ListViewItem

        For Each LicenseNode As XmlNode In Context.ResponseDocument.SelectNodes("//License")
            Dim KeyNode As XmlNode = LicenseNode.SelectSingleNode("Key")
            Dim ExpiryNode As XmlNode = LicenseNode.SelectSingleNode("Expiry")
            Dim UserAllowanceNode As XmlNode = LicenseNode.SelectSingleNode("QuotaAllowance")
            Dim UsersConsumedNode As XmlNode = LicenseNode.SelectSingleNode("QuotaConsumption")

            ' Expiry is read as seconds after 1 Jan 1970, so 86400 gives 2 Jan 1970.
            Dim Expiry As Date = New Date(1970, 1, 1).AddSeconds(CDbl(ExpiryNode.InnerText()))

            Item = LicensesList.Items.Add(KeyNode.InnerText)
            Item.SubItems.Add(Expiry.ToString("d"))
            Item.SubItems.Add(UserAllowanceNode.InnerText)
            Item.SubItems.Add(UsersConsumedNode.InnerText)
        Next

        SetControlStatus()

    End Sub

    Private Sub HandleWizardFinish(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.WizardFinish
        ' Index 0 relies on Finish being enabled only with exactly one selection.
        Context.SelectedLicenseKey = LicensesList.SelectedItems(0).Text
    End Sub
    Private Sub LicensesList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LicensesList.SelectedIndexChanged
        SetControlStatus()
    End Sub
End Class
