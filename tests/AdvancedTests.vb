''' <summary>
''' Tests the Advanced tab's conversation logging and ActiveSync status controls through the main
''' form, checking what Apply writes to the registry. The first test edits both controls and
''' applies. It then edits again and cancels, then disposes the form and opens a new one to read the
''' applied values back. The second test clears a log folder that holds a nested folder.
''' </summary>
Public Class AdvancedTests
    Inherits TestSupport

    ''' <summary>
    ''' The control is looked up by name inside the tab's host, so calling this again after
    ''' Form.Dispose gives a control on a new form.
    ''' </summary>
    Private Function ShowAdvanced() As ConversationLoggingConfiguration
        WriteDirectory()
        ShowMainForm("AdvancedTab")
        Return Find(Of ConversationLoggingConfiguration)(Form.AdvancedActiveSyncConfiguration, "ConversationLoggingConfiguration")
    End Function

    <Fact>
    Public Sub ApplyWritesTheSettingsThatUndoAndARestartReadBack()
        ' Only the filter mode is stored beforehand, so index 1 is read back while the path box
        ' shows C:\ActiveSync.
        SetRegistryValue("ActiveSync Debug Filter Mode", 1)
        Dim Logging As ConversationLoggingConfiguration = ShowAdvanced()
        Dim Status = Find(Of ActiveSyncStatusConfiguration)(Form.AdvancedActiveSyncConfiguration, "ActiveSyncStatusConfiguration")
        Dim Host As AdvancedConfiguration = Form.AdvancedActiveSyncConfiguration
        Assert.Equal("C:\ActiveSync", Logging.OutputPath.Text)
        Assert.Equal(1, Logging.FilteringMode.SelectedIndex)
        Assert.False(Logging.OutputPath.Enabled)

        Status.ActiveSyncEnabledCheckbox.Checked = True
        Logging.AutoDiscoverLoggingEnabled.Checked = True
        Assert.True(Logging.OutputPath.Enabled)
        Logging.OutputPath.Text = "/var/log/activesync"
        Logging.FilteringMode.SelectedIndex = 3
        Logging.FilterText.Text = "PO1"
        Host.ApplyButton.PerformClick()

        Assert.True(Host.RestartServiceLabel.Visible)
        Assert.Equal(1, RegistryValue("ActiveSync"))
        Assert.Equal(1, RegistryValue("ActiveSync Reload"))
        ' The test never ticks the ActiveSync debug box, so 0 is written here, while
        ' AutoDiscoverDebug follows the box ticked above.
        Assert.Equal(0, RegistryValue("ActiveSync Debug"))
        Assert.Equal(1, RegistryValue("AutoDiscoverDebug"))
        Assert.Equal("/var/log/activesync", RegistryValue("ActiveSync Debug Path"))
        ' The filter is stored as the list position, a number.
        Assert.Equal(3, RegistryValue("ActiveSync Debug Filter Mode"))
        Assert.Equal("PO1", RegistryValue("ActiveSync Debug Filter"))

        Logging.OutputPath.Text = "elsewhere"
        Logging.FilteringMode.SelectedIndex = 0
        Status.ActiveSyncEnabledCheckbox.Checked = False
        ' Cancel restores the values of the last Apply, not those at load, on both child controls,
        ' the status checkbox included.
        Host.CancelButton.PerformClick()
        Assert.Equal("/var/log/activesync", Logging.OutputPath.Text)
        Assert.Equal(3, Logging.FilteringMode.SelectedIndex)
        Assert.True(Status.ActiveSyncEnabledCheckbox.Checked)
        Form.Dispose()

        Logging = ShowAdvanced()
        Assert.Equal("/var/log/activesync", Logging.OutputPath.Text)
        Assert.True(Logging.AutoDiscoverLoggingEnabled.Checked)
        Assert.True(Logging.FilterText.Visible)
        Assert.Equal("PO1", Logging.FilterText.Text)
    End Sub

    <Fact>
    Public Sub ClearLogsEmptiesTheTypedFolderAndKeepsIt()
        Dim Logging As ConversationLoggingConfiguration = ShowAdvanced()
        Dim Logs As String = ConfigPath("Logs")
        ' One file sits at the top and one two folders down, so clearing must remove nested
        ' folders while keeping the log folder itself.
        Directory.CreateDirectory(Path.Combine(Logs, "2026", "12"))
        File.WriteAllText(Path.Combine(Logs, "today.log"), "x")
        File.WriteAllText(Path.Combine(Logs, "2026", "12", "old.log"), "x")
        Logging.OutputPath.Text = Logs
        Logging.ClearLogsButton.PerformClick()
        Assert.True(Directory.Exists(Logs))
        Assert.Empty(Directory.GetFileSystemEntries(Logs))

        ' A cleared path is reported in a message, not thrown.
        Logging.OutputPath.Text = ""
        WithDialogs(Sub() Logging.ClearLogsButton.PerformClick(), Answer(DialogResult.OK))
    End Sub
End Class
