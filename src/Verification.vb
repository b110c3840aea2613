''' <summary>
''' Points the user at the online check of this ActiveSync installation; the link opens in the
''' desktop's browser, as the licensing tab's verification link does.
''' </summary>
Public Class Verification

    Private Sub VerificationLink_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles VerificationLink.LinkClicked
        Process.Start(VerificationLink.Text)
    End Sub
End Class
