Public Class ActivateLicenseWizard

    Public Sub New(ByVal ActivationContext As CylaTia.Licensing.LicenseActivationContext)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        Me.Text = "CylaTia ActiveSync License Activation Wizard"

        ' The icon is read from MainForm's resources, so this wizard shows the same icon as the
        ' main window.
        Dim resources As New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)

        ' Both pages share one activation context, so credentials entered on the first page are
        ' available to licence selection.
        Pages.Add(New CustomerAccountCredentialsPage(ActivationContext))
        Pages.Add(New LicenseSelectionPage(ActivationContext))
    End Sub
End Class
