''' <summary>
''' Settings page that loads conversation logging options from the registry into its controls, keeps
''' the output path and filter text enabled or visible to match those options, and writes them back
''' on apply. UpdateControls reads every value and ends by calling UpdateControlStates. Each
''' checkbox and the filter mode list call UpdateControlStates again when they change, so the
''' dependent controls follow the user's edits. Cancelling rereads the stored values, which discards
''' unapplied edits.
''' </summary>
Public Class ConversationLoggingConfiguration

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)
        UpdateControls()
    End Sub

    Private Sub Enabled_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ActiveSyncLoggingEnabled.CheckedChanged
        UpdateControlStates()
    End Sub

    Private Sub UpdateControlStates()
        ' The path is needed if either kind of logging is on; the label follows it so both grey
        ' out together.
        OutputPath.Enabled = ActiveSyncLoggingEnabled.Checked Or AutoDiscoverLoggingEnabled.Checked
        OutputPathLabel.Enabled = OutputPath.Enabled
        ' Index 0 means no filtering, so the filter text is hidden only then.
        FilterText.Visible = FilteringMode.SelectedIndex <> 0
    End Sub

    Private Sub UpdateControls()
        ActiveSyncLoggingEnabled.Checked = RegistryAccess.GetRegistryLong("SOFTWARE\CylaTia\CylaTia", "ActiveSync Debug", 0L, "") = 1
        AutoDiscoverLoggingEnabled.Checked = RegistryAccess.GetRegistryLong("SOFTWARE\CylaTia\CylaTia", "AutoDiscoverDebug", 0L, "") = 1
        OutputPath.Text = RegistryAccess.GetRegistryString("SOFTWARE\CylaTia\CylaTia", "ActiveSync Debug Path", "C:\ActiveSync", "")
        ' The stored mode is used directly as the list index, so it must lie within the list's
        ' entries.
        FilteringMode.SelectedIndex = RegistryAccess.GetRegistryLong("SOFTWARE\CylaTia\CylaTia", "ActiveSync Debug Filter Mode", 0L, "")
        FilterText.Text = RegistryAccess.GetRegistryString("SOFTWARE\CylaTia\CylaTia", "ActiveSync Debug Filter", "", "")
        ' The assignments above can fire change handlers before every value is loaded, so the
        ' states are refreshed once at the end.
        UpdateControlStates()
    End Sub

    Public Overrides Sub ApplyChanges()
        ' Booleans are stored as 1 or 0, matching the "= 1" test used when reading.
        RegistryAccess.SetRegistryLong("SOFTWARE\CylaTia\CylaTia", "ActiveSync Debug", CLng(IIf(ActiveSyncLoggingEnabled.Checked, 1, 0)), &H80000002)
        RegistryAccess.SetRegistryLong("SOFTWARE\CylaTia\CylaTia", "AutoDiscoverDebug", CLng(IIf(AutoDiscoverLoggingEnabled.Checked, 1, 0)), &H80000002)
        RegistryAccess.SetRegistryString("SOFTWARE\CylaTia\CylaTia", "ActiveSync Debug Path", OutputPath.Text, &H80000002)
        RegistryAccess.SetRegistryLong("SOFTWARE\CylaTia\CylaTia", "ActiveSync Debug Filter Mode", FilteringMode.SelectedIndex, &H80000002)
        RegistryAccess.SetRegistryString("SOFTWARE\CylaTia\CylaTia", "ActiveSync Debug Filter", FilterText.Text, &H80000002)
    End Sub

    Public Overrides Sub CancelChanges()
        UpdateControls()
    End Sub

    Private Sub ClearLogsButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearLogsButton.Click
        Try
            Dim InputDirectory As New IO.DirectoryInfo(OutputPath.Text)

            ' Files go first, then each subfolder recursively; the folder itself stays. Any
            ' failure, such as a missing folder, stops the loop and is reported, leaving earlier
            ' deletions done.
            For Each LogFile As IO.FileInfo In InputDirectory.GetFiles
                LogFile.Delete()
            Next

            For Each Logdirectory As IO.DirectoryInfo In InputDirectory.GetDirectories
                Logdirectory.Delete(True)
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Failed To Clear Logs", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub FilteringMode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FilteringMode.SelectedIndexChanged
        UpdateControlStates()
    End Sub

    Private Sub AutoDiscoverLoggingEnabled_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoDiscoverLoggingEnabled.CheckedChanged
        UpdateControlStates()
    End Sub
End Class
