Imports Wizard.UI

Namespace ConfigurationWizard

    ''' <summary>
    ''' The web site page: the IIS Integration control, on whose site the user installs ActiveSync
    ''' and AutoDiscover. Next is enabled once a site is selected.
    ''' </summary>
    Public Class WebSiteSelectionPage
        Inherits ExternalWizardPage

        Public Sub New()
            ' This call is required by the Windows Form Designer.
            InitializeComponent()

            AddHandler IisIntegration.WebSitesList.SelectedIndexChanged, AddressOf WebSitesList_SelectedIndexChanged
        End Sub

        Public ReadOnly Property SelectedSite() As CylaTia.Installation.WebSiteDetails
            Get
                Return IisIntegration.SelectedSite
            End Get
        End Property

        Private Sub SetControlStatus()
            Dim Buttons As WizardButtons = Nothing
            If SelectedSite IsNot Nothing Then
                Buttons = WizardButtons.Next
            End If
            SetWizardButtons(Buttons)
        End Sub

        Private Sub HandleSetActive(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.SetActive
            SetControlStatus()
        End Sub

        Private Sub WebSitesList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
            SetControlStatus()
        End Sub
    End Class
End Namespace
