' A base user control collects configuration sections that a subclass supplies, shows them in a
' shared layout, and applies or cancels all of them together. On load, the subclass's
' AddConfigurationSections runs first. Then the restart-notice timer is set up and the sections
' are sized to the control, and each resize sizes them again. Apply pushes every section's changes
' and shows the restart label until the timer hides it.
Imports System
Imports System.Collections.Generic
Imports System.Windows.Forms

Public MustInherit Class ConfigurationSectionsHost
    Inherits System.Windows.Forms.UserControl

    Protected MustOverride Sub AddConfigurationSections()

    Private ConfigurationSections As New List(Of AdvancedConfigurationSection)

    ''' <summary>
    ''' The section goes into both the list used for apply, cancel and sizing and the layout that
    ''' displays it, so subclasses should add sections only through this method.
    ''' </summary>
    Protected Sub AddConfigurationSection(ByVal Section As AdvancedConfigurationSection)
        ConfigurationSections.Add(Section)
        AdvancedConfigurationLayout.Controls.Add(Section)
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)
        ' Sections must exist before ResizeSections runs, or they would keep their default width
        ' until the first resize.
        Me.AddConfigurationSections()
        HideRestartServiceLabelTimer.Interval = 10000
        AddHandler HideRestartServiceLabelTimer.Tick, AddressOf HideRestartServiceLabel
        ResizeSections()
    End Sub

    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        MyBase.OnResize(e)
        ResizeSections()
    End Sub

    Private Sub ResizeSections()
        Dim BORDER_WIDTH As Integer = 8
        Dim SCROLL_BAR_WIDTH As Integer = 0
        ' For example, a 500-pixel control gives sections 492 pixels, or 476 while the vertical
        ' scroll bar shows.
        If AdvancedConfigurationLayout.VerticalScroll.Visible Then SCROLL_BAR_WIDTH = 16
        For Each Section As AdvancedConfigurationSection In Me.ConfigurationSections
            Section.Width = Me.Width - SCROLL_BAR_WIDTH - BORDER_WIDTH
        Next
    End Sub

    Private HideRestartServiceLabelTimer As New System.Windows.Forms.Timer

    Private Sub HideRestartServiceLabel(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.RestartServiceLabel.Visible = False
        ' Stopping the timer makes it fire only once per Apply.
        Me.HideRestartServiceLabelTimer.Stop()
    End Sub

    Public Sub RefreshControlStatuses()
        For Each Section As AdvancedConfigurationSection In ConfigurationSections
            ' Refreshing works by discarding each section's pending edits, so the controls return
            ' to their current settings.
            Section.CancelChanges()
        Next
    End Sub

    Private Sub CancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelButton.Click
        Me.RefreshControlStatuses()
    End Sub

    Private Sub ApplyButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplyButton.Click
        For Each Section As AdvancedConfigurationSection In ConfigurationSections
            Section.ApplyChanges()
        Next

        Me.RestartServiceLabel.Visible = True
        Me.HideRestartServiceLabelTimer.Start()
    End Sub

End Class
