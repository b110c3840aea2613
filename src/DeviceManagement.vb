' Lists the mobile devices that keep synchronisation data under each mailbox, filtered by
' postoffice, and lets the user flag them for remote wipe, cancel that flag, delete their data or
' view details. Choosing a postoffice filter or pressing Refresh calls RefreshDevicesList, which
' stops any running population thread, clears the list and starts a new thread. That thread walks
' postoffices, then their mailboxes, then the device folders under each mailbox. Each row is
' handed to the UI thread with Invoke. The AbortPopulation flag is shared between the UI thread
' and the worker, and each device's wipe status is kept as the text of a State/RemoteWipe element
' in that device's State.xml.
Imports System.Threading
Imports System.IO
Imports System.Xml

Public Class DeviceManagement
    ''' <summary>
    ''' Holds the worker started by RefreshDevicesList. It is kept after the worker ends, so IsAlive
    ''' is checked before waiting on it.
    ''' </summary>
    Private PopulateDevicesListThread As Thread = Nothing
    ''' <summary>
    ''' Set by the UI thread and read by the worker after each postoffice, mailbox and device, so a
    ''' running population stops at its next check.
    ''' </summary>
    Private AbortPopulation As Boolean = False

    ''' <summary>
    ''' Item stored in the postoffice drop-down. Filter is passed as the postoffice name to search
    ''' on, and DisplayName is the text shown.
    ''' </summary>
    Private Class PostofficeFilterSettings

        ''' <summary>
        ''' The entry shown as "All". Its Filter is empty, and that empty name is what
        ''' PopulateDevicesList searches with.
        ''' </summary>
        Public Sub New()

            Me.DisplayName = "All"
            Me.Filter = String.Empty
        End Sub

        Public Sub New(ByVal PostofficeName As String)

            Me.DisplayName = PostofficeName
            Me.Filter = PostofficeName
        End Sub

        Public Property Filter As String
        Public Property DisplayName As String

        ''' <summary>
        ''' The drop-down displays items through ToString, so this decides the visible text.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return Me.DisplayName
        End Function
    End Class

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)

        MyBase.OnLoad(e)

        ' Only one image is added, which is why AddDeviceToDevicesList always uses image index 0.
        Me.DevicesList.SmallImageList = New ImageList()
        Me.DevicesList.SmallImageList.Images.Add(Icons.LoadIcon("Images_Small_MobilePhone.png"))

        ' This fills the filter list and selects its first entry, which in turn starts the first
        ' population.
        Me.PopulatePostofficeFilterList()
    End Sub

    Protected Overrides Sub OnHandleDestroyed(ByVal e As System.EventArgs)

        MyBase.OnHandleDestroyed(e)
        ' Stops the worker before it can call Invoke on a control whose handle no longer exists.
        Me.AbortDevicesListPopulation()
    End Sub

    Private Sub PopulatePostofficeFilterList()

        ' Added first, so the "All" entry is always at index 0.
        Me.PostofficeFilterDropDownList.Items.Add(New PostofficeFilterSettings())

        Dim PostofficeInstance As New Postoffice

        ' The fields are set as search values before the first find. Name is read back after each
        ' successful find, so the fields are reset before the next find.
        PostofficeInstance.Host = ""
        PostofficeInstance.SetHost()
        PostofficeInstance.Account = ""
        PostofficeInstance.Name = ""
        PostofficeInstance.Status = -1

        ' FindFirstPostoffice and FindNextPostoffice return 1 when a postoffice was found. Any
        ' other value ends the enumeration.
        If (PostofficeInstance.FindFirstPostoffice() = 1) Then
            Do
                Me.PostofficeFilterDropDownList.Items.Add(New PostofficeFilterSettings(PostofficeInstance.Name))
                PostofficeInstance.Account = ""
                PostofficeInstance.Name = ""
                PostofficeInstance.Status = -1
            Loop Until PostofficeInstance.FindNextPostoffice <> 1
        End If

        ' Moving from no selection to index 0 raises SelectedIndexChanged, and that handler calls
        ' RefreshDevicesList.
        Me.PostofficeFilterDropDownList.SelectedIndex = 0
    End Sub

    Private Sub PostofficeFilterDropDownList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PostofficeFilterDropDownList.SelectedIndexChanged
        Me.RefreshDevicesList()
    End Sub

    Private Sub RefreshDevicesList()

        ' The old worker must end before the list is cleared, otherwise it could still add rows
        ' from the previous filter after the clear.
        Me.AbortDevicesListPopulation()
        Me.DevicesList.Items.Clear()

        Dim PostofficeFilterSettings As PostofficeFilterSettings = DirectCast(Me.PostofficeFilterDropDownList.SelectedItem, PostofficeFilterSettings)
        ' SelectedItem is Nothing when the drop-down has no selection, and then no worker is
        ' started.
        If (Not PostofficeFilterSettings Is Nothing) Then

            Me.PopulateDevicesListThread = New Thread(AddressOf PopulateDevicesList)
            ' The flag is cleared only after the old worker has ended and before the new one
            ' starts, so the new worker never sees a stale True.
            Me.AbortPopulation = False
            ' The filter object is passed as the thread's start argument and arrives as
            ' PostofficeFilter.
            Me.PopulateDevicesListThread.Start(PostofficeFilterSettings)
        End If
    End Sub

    ''' <summary>
    ''' Sets the flag the population loops check, then waits for the thread to end. Messages are
    ''' processed while waiting, because the thread may be in Invoke, waiting for a row to be added.
    ''' </summary>
    Private Sub AbortDevicesListPopulation()

        If Not Me.PopulateDevicesListThread Is Nothing _
            AndAlso Me.PopulateDevicesListThread.IsAlive Then

            Me.AbortPopulation = True
            ' Returns at once when there is no worker or it has already finished. Otherwise it
            ' waits until the worker reaches its next flag check.
            Do Until Me.PopulateDevicesListThread.Join(10)
                Application.DoEvents()
            Loop
        End If
    End Sub

    ''' <summary>
    ''' Runs on the worker thread and uses its own Postoffice instance. The loop uses Or, which
    ''' evaluates both sides, so FindNextPostoffice is still called once on the pass where the abort
    ''' flag is seen.
    ''' </summary>
    Private Sub PopulateDevicesList(ByVal PostofficeFilter As PostofficeFilterSettings)

        Dim Postoffice As New Postoffice

        Postoffice.Host = ""
        Postoffice.SetHost()
        Postoffice.Account = ""
        ' The filter name is the search key. A named filter gives only that postoffice, and the
        ' "All" entry passes an empty name.
        Postoffice.Name = PostofficeFilter.Filter
        Postoffice.Status = -1

        If (Postoffice.FindFirstPostoffice() = 1) Then
            Do
                Me.AddPostofficeToDevicesList(Postoffice)
                Postoffice.Account = ""
                Postoffice.Name = PostofficeFilter.Filter
                Postoffice.Status = -1
            Loop Until Me.AbortPopulation _
                Or Postoffice.FindNextPostoffice <> 1
        End If
    End Sub

    ''' <summary>
    ''' Enumerates the mailboxes of one postoffice on the worker thread and passes each one on to
    ''' look for device folders.
    ''' </summary>
    Private Sub AddPostofficeToDevicesList(ByVal Postoffice As Postoffice)

        Dim MailboxInstance As New Mailbox

        MailboxInstance.Host = ""
        MailboxInstance.SetHost()
        ' Every search field is reset to the same values before each find, so each call searches
        ' with the same criteria.
        MailboxInstance.Postoffice = Postoffice.Name
        MailboxInstance.MailboxName = ""
        MailboxInstance.RedirectAddress = ""
        MailboxInstance.RedirectStatus = -1
        MailboxInstance.Limit = -1
        MailboxInstance.Size = -4
        MailboxInstance.Status = -1

        If (MailboxInstance.FindFirstMailbox() = 1) Then
            Do
                ' The names are read from the mailbox record just filled in by the find.
                Me.AddMailboxToDevicesList(MailboxInstance.Postoffice, MailboxInstance.MailboxName)
                MailboxInstance.Postoffice = Postoffice.Name
                MailboxInstance.MailboxName = ""
                MailboxInstance.RedirectAddress = ""
                MailboxInstance.RedirectStatus = -1
                MailboxInstance.Limit = -1
                MailboxInstance.Size = -4
                MailboxInstance.Status = -1
            Loop Until Me.AbortPopulation _
                Or MailboxInstance.FindNextMailbox <> 1
        End If
    End Sub

    ''' <summary>
    ''' Each subdirectory of the mailbox's sync root is treated as one device, and the directory
    ''' name is used as the device id. When the folder does not exist the mailbox adds no rows.
    ''' Exceptions are reported in a message box from the worker thread and end only this mailbox.
    ''' </summary>
    Private Sub AddMailboxToDevicesList(ByVal Postoffice As String, ByVal Mailbox As String)

        Dim SyncRootPath As String = GetMailboxSyncRootPath(Postoffice, Mailbox)

        Try

            Dim SyncRootDirInfo As New DirectoryInfo(SyncRootPath)
            If (SyncRootDirInfo.Exists) Then
                Try

                    Dim DeviceDirInfo As DirectoryInfo
                    For Each DeviceDirInfo In SyncRootDirInfo.GetDirectories()

                        ' Invoke blocks the worker until the UI thread has added the row, while
                        ' the wipe status is read here on the worker. This wait is why
                        ' AbortDevicesListPopulation keeps processing messages while it joins.
                        Me.Invoke(New AddDeviceToDevicesListDelegate(AddressOf AddDeviceToDevicesList), Postoffice, Mailbox, DeviceDirInfo.Name, GetRemoteWipeStatus(Postoffice, Mailbox, DeviceDirInfo.Name))
                        If (Me.AbortPopulation) Then
                            Exit For
                        End If
                    Next

                Catch ex As Exception

                    MessageBox.Show(ex.Message, "Exception Occurred")
                End Try
            End If
        Catch ex As Exception

            MessageBox.Show(ex.Message, "Exception Occurred")
        End Try
    End Sub

    Private Delegate Sub AddDeviceToDevicesListDelegate(ByVal Postoffice As String, ByVal Mailbox As String, ByVal DeviceId As String, ByVal RemoteWipeStatus As String)
    ''' <summary>
    ''' Column order is Mailbox, Postoffice, DeviceId and wipe status. ForEachSelectedDevice and
    ''' SetButtonsEnabledState read SubItems 0 to 3 in that order.
    ''' </summary>
    Private Sub AddDeviceToDevicesList(ByVal Postoffice As String, ByVal Mailbox As String, ByVal DeviceId As String, ByVal RemoteWipeStatus As String)

        Dim DeviceItem As ListViewItem = Me.DevicesList.Items.Add(Mailbox)
        DeviceItem.ImageIndex = 0
        DeviceItem.SubItems.Add(Postoffice)
        DeviceItem.SubItems.Add(DeviceId)
        DeviceItem.SubItems.Add(RemoteWipeStatus)
    End Sub

    ''' <summary>
    ''' Resolves to the device sync folder followed by State.xml.
    ''' </summary>
    Private Function GetStateFile(ByVal Postoffice As String, ByVal Mailbox As String, ByVal DeviceId As String) As FileInfo

        Dim SyncRootPath As String = GetDeviceSyncRootPath(Postoffice, Mailbox, DeviceId)

        Return New FileInfo(Path.Combine(SyncRootPath, "State.xml"))
    End Function

    ''' <summary>
    ''' Any load failure, such as a missing file or malformed XML, gives either a new document with
    ''' an empty State root or Nothing, depending on CreateIfNotExists.
    ''' </summary>
    Private Function GetStateDocument(ByVal OptionsFile As FileInfo, Optional ByVal CreateIfNotExists As Boolean = False) As XmlDocument

        Dim OptionsDoc As New XmlDocument

        Try
            OptionsDoc.Load(OptionsFile.FullName)
        Catch ex As Exception

            If (CreateIfNotExists) Then
                OptionsDoc.AppendChild(OptionsDoc.CreateElement("State"))
            Else
                OptionsDoc = Nothing
            End If
        End Try

        Return OptionsDoc
    End Function

    Private Function GetStateDocument(ByVal Postoffice As String, ByVal Mailbox As String, ByVal DeviceId As String, Optional ByVal CreateIfNotExists As Boolean = False) As XmlDocument

        Dim OptionsFile As FileInfo = Me.GetStateFile(Postoffice, Mailbox, DeviceId)
        Return Me.GetStateDocument(OptionsFile, CreateIfNotExists)
    End Function

    ''' <summary>
    ''' Returns Nothing for a Nothing document. When the element is absent and creation is asked
    ''' for, a new RemoteWipe element is appended under the root element.
    ''' </summary>
    Private Function GetRemoteWipeElement(ByVal OptionsDoc As XmlDocument, Optional ByVal CreateIfNotExists As Boolean = False) As XmlElement

        Dim OptionsElement As XmlElement = Nothing
        If Not OptionsDoc Is Nothing Then

            OptionsElement = DirectCast(OptionsDoc.SelectSingleNode("State/RemoteWipe"), XmlElement)
            If (OptionsElement Is Nothing And CreateIfNotExists) Then
                OptionsElement = DirectCast(OptionsDoc.DocumentElement.AppendChild(OptionsDoc.CreateElement("RemoteWipe")), XmlElement)
            End If
        End If

        Return OptionsElement
    End Function

    Private Function GetRemoteWipeElement(ByVal Postoffice As String, ByVal Mailbox As String, ByVal DeviceId As String, Optional ByVal CreateIfNotExists As Boolean = False) As XmlElement

        Dim Doc As XmlDocument = Me.GetStateDocument(Postoffice, Mailbox, DeviceId, CreateIfNotExists)
        Return Me.GetRemoteWipeElement(Doc, CreateIfNotExists)
    End Function

    ''' <summary>
    ''' Always loads and creates with True whatever CreateIfNotExists is. It hands the file and
    ''' document back so the caller can save its change.
    ''' </summary>
    Private Function GetRemoteWipeElement(ByVal Postoffice As String, ByVal Mailbox As String, ByVal DeviceId As String, ByRef OptionsFile As FileInfo, ByRef OptionsDoc As XmlDocument, Optional ByVal CreateIfNotExists As Boolean = False) As XmlElement

        OptionsFile = Me.GetStateFile(Postoffice, Mailbox, DeviceId)
        OptionsDoc = Me.GetStateDocument(OptionsFile, True)

        Return Me.GetRemoteWipeElement(OptionsDoc, True)
    End Function

    ''' <summary>
    ''' An empty result means the device is not flagged. This covers a missing file, a missing
    ''' element and any exception.
    ''' </summary>
    Private Function GetRemoteWipeStatus(ByVal Postoffice As String, ByVal Mailbox As String, ByVal DeviceId As String) As String

        Dim RemoteWipeStatus As String = String.Empty

        Try

            ' This call binds to the overload that takes the three names and a Boolean, so the
            ' document is not created when absent.
            Dim RemoteWipeElement As XmlElement = Me.GetRemoteWipeElement(Postoffice, Mailbox, DeviceId, False)
            If Not RemoteWipeElement Is Nothing Then
                RemoteWipeStatus = RemoteWipeElement.InnerText
            End If
        Catch ex As Exception

            RemoteWipeStatus = ""
        End Try

        Return RemoteWipeStatus
    End Function

    ''' <summary>
    ''' Writes the status into State.xml and into column 3 of the row, then saves the document. The
    ''' file is saved even when the element was removed.
    ''' </summary>
    Private Sub SetRemoteWipeStatus(ByVal Postoffice As String, ByVal Mailbox As String, ByVal DeviceId As String, ByVal SelectedDevice As ListViewItem, ByVal Status As String)

        Dim OptionsFile As FileInfo = Nothing
        Dim OptionsDoc As XmlDocument = Nothing
        Dim RemoteWipeElement As XmlElement = Me.GetRemoteWipeElement(Postoffice, Mailbox, DeviceId, OptionsFile, OptionsDoc, True)

        If Not RemoteWipeElement Is Nothing Then

            If (Not String.IsNullOrEmpty(Status)) Then
                RemoteWipeElement.InnerText = Status
            Else
                ' The element is removed rather than left empty, so a later GetRemoteWipeStatus
                ' finds no element and returns an empty string.
                RemoteWipeElement.ParentNode.RemoveChild(RemoteWipeElement)
            End If

            SelectedDevice.SubItems(3).Text = Status
        End If

        OptionsDoc.Save(OptionsFile.FullName)
    End Sub

    Private Sub CancelRemoteWipeDevice(ByVal Postoffice As String, ByVal Mailbox As String, ByVal DeviceId As String, ByVal SelectedDevice As ListViewItem)
        Me.SetRemoteWipeStatus(Postoffice, Mailbox, DeviceId, SelectedDevice, String.Empty)
    End Sub

    Private Sub RemoteWipeDevice(ByVal Postoffice As String, ByVal Mailbox As String, ByVal DeviceId As String, ByVal SelectedDevice As ListViewItem)
        ' "Pending" becomes the element text and the row's fourth column. For example,
        ' SetButtonsEnabledState then counts that row as wiped and enables Cancel.
        Me.SetRemoteWipeStatus(Postoffice, Mailbox, DeviceId, SelectedDevice, "Pending")
    End Sub

    Private Sub ClearDeviceSynchronisationData(ByVal Postoffice As String, ByVal Mailbox As String, ByVal DeviceId As String, ByVal SelectedDevice As ListViewItem)

        ' Deletes the device folder recursively, State.xml included, and then drops its row.
        Dim SyncRootDir As New DirectoryInfo(GetDeviceSyncRootPath(Postoffice, Mailbox, DeviceId))
        If SyncRootDir.Exists Then
            SyncRootDir.Delete(True)
        End If

        Me.DevicesList.Items.Remove(SelectedDevice)
    End Sub

    Private Delegate Sub ForEachSelectionDeviceActionDelegate(ByVal Postoffice As String, ByVal Mailbox As String, ByVal DeviceId As String, ByVal ListItem As ListViewItem)

    ''' <summary>
    ''' Rebuilds the three names from each selected row's columns and calls the action once per row,
    ''' in the order of SelectedItems.
    ''' </summary>
    Private Sub ForEachSelectedDevice(ByVal Action As ForEachSelectionDeviceActionDelegate)

        Dim SelectedDevice As ListViewItem
        For Each SelectedDevice In Me.DevicesList.SelectedItems
            Dim Mailbox As String = SelectedDevice.SubItems(0).Text
            Dim Postoffice As String = SelectedDevice.SubItems(1).Text
            Dim DeviceId As String = SelectedDevice.SubItems(2).Text

            Action.Invoke(Postoffice, Mailbox, DeviceId, SelectedDevice)
        Next
    End Sub

    Private Sub RemoteWipeButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoteWipeButton.Click

        Dim Warning As String = "Remote wipe can remove all data from your device and may require that it is reloaded with software and applications." & vbNewLine
        Warning = Warning & "You would generally only perform a remote wipe if the device is lost or stolen." & vbNewLine & vbNewLine
        Warning = Warning & "Do you wish to continue?"

        If (MessageBox.Show(Warning,
            "Remote Wipe Confirmation",
            MessageBoxButtons.YesNo,
            MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes) Then

            ' Applied to every selected row, including rows that are already flagged.
            Me.ForEachSelectedDevice(AddressOf Me.RemoteWipeDevice)
            ' Column 3 has changed, so the wipe and cancel buttons are recomputed.
            Me.SetButtonsEnabledState()
        End If
    End Sub

    Public Shared Function GetMailboxSyncRootPath(ByVal Postoffice As String, ByVal Mailbox As String) As String
        ' For example, with a config directory "Cfg", postoffice "Sales" and mailbox "info" on
        ' Windows, this gives "Cfg\ActiveSync\Sales\info".
        Return String.Format("{1}{0}ActiveSync{0}{2}{0}{3}", System.IO.Path.DirectorySeparatorChar, GetMailConfigDirectory(""), Postoffice, Mailbox)
    End Function

    Public Shared Function GetDeviceSyncRootPath(ByVal Postoffice As String, ByVal Mailbox As String, ByVal DeviceId As String) As String
        ' The device id is appended as one more path level below the mailbox folder.
        Return System.IO.Path.Combine(ActiveSync.DeviceManagement.GetMailboxSyncRootPath(Postoffice, Mailbox), DeviceId)
    End Function

    Private Sub ClearSynchronisationDataButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ClearSynchronisationDataButton.Click

        Me.ForEachSelectedDevice(AddressOf Me.ClearDeviceSynchronisationData)
        Me.SetButtonsEnabledState()
    End Sub

    Private Sub CancelRemoteWipeButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelRemoteWipeButton.Click

        Me.ForEachSelectedDevice(AddressOf Me.CancelRemoteWipeDevice)
        Me.SetButtonsEnabledState()
    End Sub

    Private Sub DisplayDeviceProperties(ByVal Postoffice As String, ByVal Mailbox As String, ByVal DeviceId As String, ByVal SelectedDevice As ListViewItem)

        ' Shows the DeviceDetails dialog modally, once per selected device, one after another.
        DeviceDetails.Postoffice = Postoffice
        DeviceDetails.Mailbox = Mailbox
        DeviceDetails.DeviceId = DeviceId
        DeviceDetails.ShowDialog()
    End Sub

    ''' <summary>
    ''' Wipe is enabled if any selected row has an empty status, and Cancel if any has a non-empty
    ''' one. For example, selecting one "Pending" row and one empty row enables both.
    ''' </summary>
    Private Sub SetButtonsEnabledState()

        Dim AnyNotRemoteWiped As Boolean = False
        Dim AnyRemoteWiped As Boolean = False

        Dim SelectedDevice As ListViewItem
        For Each SelectedDevice In Me.DevicesList.SelectedItems

            If (String.IsNullOrEmpty(SelectedDevice.SubItems(3).Text)) Then
                AnyNotRemoteWiped = True
            Else
                AnyRemoteWiped = True
            End If
        Next

        Me.RemoteWipeButton.Enabled = AnyNotRemoteWiped
        Me.CancelRemoteWipeButton.Enabled = AnyRemoteWiped
        ' Clearing data needs only some selection, whatever the wipe status.
        Me.ClearSynchronisationDataButton.Enabled = Me.DevicesList.SelectedItems.Count > 0
    End Sub

    Private Sub DevicesList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DevicesList.SelectedIndexChanged
        Me.SetButtonsEnabledState()
    End Sub

    Private Sub RefreshButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshButton.Click
        Me.RefreshDevicesList()
    End Sub

    Private Sub DevicesList_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DevicesList.MouseDoubleClick
        Me.ForEachSelectedDevice(AddressOf Me.DisplayDeviceProperties)
    End Sub
End Class
