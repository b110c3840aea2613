' Stand-in for the Wizard.UI library (no package serves it): a wizard form whose pages are user
' controls. The sheet has Back, Next, Finish and Cancel buttons, which the shown page enables with
' SetWizardButtons; the first page shows on load, SetActive is raised each time a page shows, Next
' moves on unless its handler cancels, and Finish closes with DialogResult.OK unless cancelled.
Imports System.ComponentModel

Namespace Wizard.UI

    ''' <summary>
    ''' Each shown page is docked into one panel after the old one is cleared, and all buttons are
    ''' disabled before its SetActive is raised, so that handler must enable them again. A page
    ''' finds its sheet through FindForm, so its SetWizardButtons does nothing until the page sits
    ''' on a WizardSheet. Back raises no event, and Next on the last page stays put.
    ''' </summary>
    <Flags()> _
    Public Enum WizardButtons
        None = 0
        Back = 1
        [Next] = 2
        Finish = 4
    End Enum

    Public Class WizardPageEventArgs
        Inherits CancelEventArgs
    End Class

    Public Class ExternalWizardPage
        Inherits UserControl

        Protected Friend Sidebar As New Panel With {.Name = "Sidebar", .Dock = DockStyle.Left}

        Public Event SetActive(ByVal sender As Object, ByVal e As CancelEventArgs)
        Public Event WizardNext(ByVal sender As Object, ByVal e As WizardPageEventArgs)
        Public Event WizardFinish(ByVal sender As Object, ByVal e As CancelEventArgs)

        Public Sub New()
            Controls.Add(Sidebar)
        End Sub

        Protected Sub SetWizardButtons(ByVal Buttons As WizardButtons)
            Dim Sheet As WizardSheet = TryCast(FindForm(), WizardSheet)
            If Sheet IsNot Nothing Then Sheet.SetWizardButtons(Buttons)
        End Sub

        Friend Sub RaiseSetActive(ByVal e As CancelEventArgs)
            RaiseEvent SetActive(Me, e)
        End Sub

        Friend Sub RaiseWizardNext(ByVal e As WizardPageEventArgs)
            RaiseEvent WizardNext(Me, e)
        End Sub

        Friend Sub RaiseWizardFinish(ByVal e As CancelEventArgs)
            RaiseEvent WizardFinish(Me, e)
        End Sub
    End Class

    Public Class WizardSheet
        Inherits Form

        Public ReadOnly Pages As New List(Of ExternalWizardPage)

        Private PagePanel As New Panel With {.Dock = DockStyle.Fill}
        Private WithEvents BackButton As New Button With {.Name = "BackButton", .Text = "< Back"}
        Private WithEvents NextButton As New Button With {.Name = "NextButton", .Text = "Next >"}
        Private WithEvents FinishButton As New Button With {.Name = "FinishButton", .Text = "Finish"}
        Private WithEvents CancelWizardButton As New Button With {.Name = "CancelWizardButton", .Text = "Cancel", .DialogResult = DialogResult.Cancel}
        Private CurrentIndex As Integer = -1

        Public Sub New()
            Dim ButtonsPanel As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 36, .FlowDirection = FlowDirection.RightToLeft}
            ButtonsPanel.Controls.AddRange(New Control() {CancelWizardButton, FinishButton, NextButton, BackButton})
            Controls.Add(PagePanel)
            Controls.Add(ButtonsPanel)
            CancelButton = CancelWizardButton
            ClientSize = New Size(580, 356)
        End Sub

        Protected Overrides Sub OnLoad(ByVal e As EventArgs)
            MyBase.OnLoad(e)
            If Pages.Count > 0 Then ShowPage(0)
        End Sub

        Friend Sub SetWizardButtons(ByVal Buttons As WizardButtons)
            BackButton.Enabled = (Buttons And WizardButtons.Back) <> 0
            NextButton.Enabled = (Buttons And WizardButtons.Next) <> 0
            FinishButton.Enabled = (Buttons And WizardButtons.Finish) <> 0
        End Sub

        Private Sub ShowPage(ByVal Index As Integer)
            PagePanel.Controls.Clear()
            CurrentIndex = Index
            SetWizardButtons(WizardButtons.None)
            Pages(Index).Dock = DockStyle.Fill
            PagePanel.Controls.Add(Pages(Index))
            Pages(Index).RaiseSetActive(New CancelEventArgs)
        End Sub

        Private Sub BackButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BackButton.Click
            If CurrentIndex > 0 Then ShowPage(CurrentIndex - 1)
        End Sub

        Private Sub NextButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles NextButton.Click
            Dim Args As New WizardPageEventArgs
            Pages(CurrentIndex).RaiseWizardNext(Args)
            If Not Args.Cancel AndAlso CurrentIndex < Pages.Count - 1 Then ShowPage(CurrentIndex + 1)
        End Sub

        Private Sub FinishButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles FinishButton.Click
            Dim Args As New CancelEventArgs
            Pages(CurrentIndex).RaiseWizardFinish(Args)
            If Not Args.Cancel Then DialogResult = DialogResult.OK
        End Sub
    End Class
End Namespace
