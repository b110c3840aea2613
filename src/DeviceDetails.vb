''' <summary>
''' Dialog that shows the properties of one device. The caller sets the post office, mailbox and
''' device id fields before showing it. On load, the title uses the id and the grid is bound to the
''' named properties that DeviceData.LoadByIdentity returns. If no device loads, the form closes
''' itself.
''' </summary>
Public Class DeviceDetails
    Public Postoffice As String
    Public Mailbox As String
    Public DeviceId As String

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub ListDeviceProperties()
        Dim deviceData As DeviceData

        deviceData = DeviceData.LoadByIdentity(Postoffice, Mailbox, DeviceId)

        If Not deviceData Is Nothing Then
            dgvProperties.DataSource = deviceData.GetNamedProperties()
        Else
            ' can't load device? 
            Me.Close()
        End If
    End Sub


    Private Sub DeviceDetails_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Text = "Device Details: " & Me.DeviceId
        ListDeviceProperties()
    End Sub
End Class
