''' <summary>
''' Checks that the verification tab shows its label and a link whose text is the verification page.
''' It also checks that clicking the link, through the protected OnLinkClicked called by reflection,
''' hands that same text to the browser.
''' </summary>
Public Class VerificationTests
    Inherits TestSupport

    <Fact>
    Public Sub TheVerificationTabHandsItsLinkToTheBrowser()
        WriteDirectory()
        ShowMainForm("VerificationTab")
        Dim Verification As Verification = Form.Verification
        Assert.True(Verification.VerifyLabel.Visible)
        Assert.Equal("https://www.cylatia.com/tools/activesync/verification.asp", Verification.VerificationLink.Text)
        Assert.True(HandedToBrowser(Sub() Invoke(Verification.VerificationLink, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(Verification.VerificationLink.Links(0))), Verification.VerificationLink.Text))
    End Sub
End Class
