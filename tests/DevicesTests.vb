Imports System.Xml

Public Class DevicesTests
    Inherits TestSupport

    ''' <summary>
    ''' The rows expected below are two devices, sales/PO1/DEV1 and bob/PO2/DEV2; this returns once
    ''' both are listed.
    ''' </summary>
    Private Function ShowDevices() As DeviceManagement
        WriteDirectory()
        ShowMainForm("DevicesTab")
        Dim Devices As DeviceManagement = Form.DeviceManagement
        Pump(Function() Devices.DevicesList.Items.Count = 2)
        Return Devices
    End Function

    Private Shared Sub SelectDevice(ByVal Devices As DeviceManagement, ByVal DeviceId As String)
        ' Rows are matched by the third column, the device id.
        Devices.DevicesList.Items.Cast(Of ListViewItem)().First(Function(Item) Item.SubItems(2).Text = DeviceId).Selected = True
        Pump()
    End Sub

    <Fact>
    Public Sub StartShowsTheTabsAndDropsIisIntegrationWithoutAWebServer()
        WriteDirectory()
        ShowMainForm()
        ' With no Sites.xml written, the tab list has no IIS Integration tab.
        Assert.Equal({"Licensing", "Devices", "Domains", "AutoDiscover", "Postoffice Allocation", "Verification", "Advanced"}, Form.MainTabControl.TabPages.Cast(Of TabPage)().Select(Function(Tab) Tab.Text).ToArray())
        Form.Dispose()

        ' Even a Sites.xml with no sites brings the IIS Integration tab back.
        WriteConfig("Sites.xml", "<Sites />")
        ShowMainForm()
        Assert.Contains(Form.IisIntegrationTab, Form.MainTabControl.TabPages.Cast(Of TabPage)())
    End Sub

    <Fact>
    Public Sub ListsOneRowPerDeviceAndTheFilterNarrowsIt()
        Dim Devices As DeviceManagement = ShowDevices()
        ' Rows joins each row's columns with |: user, post office, device id and wipe status.
        Assert.Equal({"sales|PO1|DEV1|", "bob|PO2|DEV2|"}, Rows(Devices.DevicesList))
        Assert.Equal({"All", "PO1", "PO2"}, Devices.PostofficeFilterDropDownList.Items.Cast(Of Object)().Select(Function(Item) Item.ToString()).ToArray())

        ' The filter list starts with All and then each post office, so index 2 picks PO2.
        Devices.PostofficeFilterDropDownList.SelectedIndex = 2
        Pump(Function() Devices.DevicesList.Items.Count = 1)
        Pump()
        Assert.Equal({"bob|PO2|DEV2|"}, Rows(Devices.DevicesList))
    End Sub

    <Fact>
    Public Sub ChangingTheFilterWhileARowIsBeingAddedDoesNotHang()
        Dim Devices As DeviceManagement = ShowDevices()
        ' A wait that hangs is interrupted, so the test fails instead.
        Dim TestThread As Threading.Thread = Threading.Thread.CurrentThread
        Dim Done As New Threading.ManualResetEvent(False)
        ' Thread.Interrupt raises ThreadInterruptedException in the test thread once it is blocked
        ' in a wait, sleep or join. Done.Set in the Finally block releases the watchdog first when
        ' the test ends in time.
        Dim Watchdog As New Threading.Thread(Sub() If Not Done.WaitOne(20000) Then TestThread.Interrupt())
        Watchdog.Start()
        Try
            ' The PO2 population is adding its row when the second change stops it.
            Devices.PostofficeFilterDropDownList.SelectedIndex = 2
            Devices.PostofficeFilterDropDownList.SelectedIndex = 0
        Finally
            Done.Set()
            Pump()
        End Try
        ' Index 0 is All, so both rows must come back after the stopped PO2 population.
        Pump(Function() Devices.DevicesList.Items.Count = 2)
        Assert.Equal({"sales|PO1|DEV1|", "bob|PO2|DEV2|"}, Rows(Devices.DevicesList))
    End Sub

    <Fact>
    Public Sub RemoteWipeWritesPendingAndCancelRemovesIt()
        Dim Devices As DeviceManagement = ShowDevices()
        SelectDevice(Devices, "DEV1")
        Assert.True(Devices.RemoteWipeButton.Enabled)
        Assert.False(Devices.CancelRemoteWipeButton.Enabled)

        ' Answering Yes writes Pending into State/RemoteWipe of the device's State.xml and into
        ' the fourth column, then swaps which wipe button is enabled.
        Dim Seen = WithDialogs(Sub() Devices.RemoteWipeButton.PerformClick(), Answer(DialogResult.Yes))
        Assert.Contains("Do you wish to continue?", Seen(0))
        Dim State As New XmlDocument
        State.Load(ConfigPath("ActiveSync", "PO1", "sales", "DEV1", "State.xml"))
        Assert.Equal("Pending", State.SelectSingleNode("State/RemoteWipe").InnerText)
        Assert.Equal("Pending", Devices.DevicesList.SelectedItems(0).SubItems(3).Text)
        Assert.False(Devices.RemoteWipeButton.Enabled)
        Assert.True(Devices.CancelRemoteWipeButton.Enabled)

        ' Cancel removes the RemoteWipe element, but the State.xml file stays, since it is loaded
        ' again here.
        Devices.CancelRemoteWipeButton.PerformClick()
        State.Load(ConfigPath("ActiveSync", "PO1", "sales", "DEV1", "State.xml"))
        Assert.Null(State.SelectSingleNode("State/RemoteWipe"))
        Assert.Equal("", Devices.DevicesList.SelectedItems(0).SubItems(3).Text)
        Assert.True(Devices.RemoteWipeButton.Enabled)
    End Sub

    <Fact>
    Public Sub RemoteWipeAnsweredNoChangesNothing()
        Dim Devices As DeviceManagement = ShowDevices()
        SelectDevice(Devices, "DEV1")
        WithDialogs(Sub() Devices.RemoteWipeButton.PerformClick(), Answer(DialogResult.No))
        ' Answering No creates no State.xml at all.
        Assert.False(File.Exists(ConfigPath("ActiveSync", "PO1", "sales", "DEV1", "State.xml")))
        Assert.Equal("", Devices.DevicesList.SelectedItems(0).SubItems(3).Text)
    End Sub

    <Fact>
    Public Sub WipeStatusIsReadBackFromStateXml()
        WriteConfig("ActiveSync/PO2/bob/DEV2/State.xml", "<State><RemoteWipe>Pending</RemoteWipe></State>")
        ' A RemoteWipe element under another root is not the device's status.
        WriteConfig("ActiveSync/PO1/sales/DEV1/State.xml", "<Other><RemoteWipe>Pending</RemoteWipe></Other>")
        Dim Devices As DeviceManagement = ShowDevices()
        ' Only DEV2, whose State.xml has State at its root, shows Pending.
        Assert.Equal({"sales|PO1|DEV1|", "bob|PO2|DEV2|Pending"}, Rows(Devices.DevicesList))
    End Sub

    <Fact>
    Public Sub ClearSynchronisationDataDeletesTheDeviceFolderAndRow()
        Dim Devices As DeviceManagement = ShowDevices()
        SelectDevice(Devices, "DEV1")
        Devices.ClearSynchronisationDataButton.PerformClick()
        ' Only the device folder is deleted; the user folder above it stays.
        Assert.False(Directory.Exists(ConfigPath("ActiveSync", "PO1", "sales", "DEV1")))
        Assert.True(Directory.Exists(ConfigPath("ActiveSync", "PO1", "sales")))
        Assert.Equal({"bob|PO2|DEV2|"}, Rows(Devices.DevicesList))
        ' The removed row was the selection, and the button is disabled once it is gone.
        Assert.False(Devices.ClearSynchronisationDataButton.Enabled)
    End Sub

    <Fact>
    Public Sub DeviceDetailsShowTheRecordedProperties()
        ' The record is named _Device.xml and sits in a DEV1 folder inside the device's own DEV1
        ' folder.
        WriteConfig("ActiveSync/PO1/sales/DEV1/DEV1/_Device.xml", "<Device><Host>mail.example.test</Host><UserAgent>Phone/1.0</UserAgent><DeviceId>DEV1</DeviceId><DeviceType>SmartPhone</DeviceType><ClientVersion>14.1</ClientVersion></Device>")
        Dim Devices As DeviceManagement = ShowDevices()
        SelectDevice(Devices, "DEV1")
        Dim Properties As String() = Nothing
        Dim Seen = WithDialogs(Sub() DoubleClick(Devices.DevicesList),
                               Sub(Dialog)
                                   ' The grid's DataSource is a List(Of NamedProperty), read as
                                   ' Name=Value pairs before the dialog is closed.
                                   Properties = DirectCast(DirectCast(Dialog, DeviceDetails).dgvProperties.DataSource, List(Of NamedProperty)).Select(Function(P) P.Name & "=" & P.Value).ToArray()
                                   Dialog.Close()
                               End Sub)
        Assert.Equal("Device Details: DEV1", Seen(0))
        ' The grid lists the properties in its own order, not the file's: Device Id, User Agent,
        ' Device Type, Host, Client Version.
        Assert.Equal({"Device Id=DEV1", "User Agent=Phone/1.0", "Device Type=SmartPhone", "Host=mail.example.test", "Client Version=14.1"}, Properties)
    End Sub

    <Fact>
    Public Sub DeviceDetailsWithoutARecordSaySo()
        Dim Devices As DeviceManagement = ShowDevices()
        SelectDevice(Devices, "DEV2")
        Dim Seen = WithDialogs(Sub() DoubleClick(Devices.DevicesList), Answer(DialogResult.OK))
        ' DEV2 has no _Device.xml, so a message takes the place of the details dialog.
        Assert.Equal("Details have not been recorded for this device.", Seen(0))
    End Sub
End Class
