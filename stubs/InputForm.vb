' Stand-in for the mail server's input dialog (CylaTia.Forms.InputForm): a small modal form with a
' prompt, one text box, OK and Cancel.
Namespace CylaTia.Forms

    Public Class InputForm
        Inherits Form

        Friend ValueTextBox As New TextBox With {.Left = 12, .Top = 60, .Width = 360}

        Public Sub New()
            Dim OKButton As New Button With {.Text = "OK", .Left = 216, .Top = 92, .DialogResult = DialogResult.OK}
            Dim CancelButton As New Button With {.Text = "Cancel", .Left = 297, .Top = 92, .DialogResult = DialogResult.Cancel}
            FormBorderStyle = FormBorderStyle.FixedDialog
            ClientSize = New Size(384, 127)
            Me.AcceptButton = OKButton
            Me.CancelButton = CancelButton
            Controls.AddRange(New Control() {ValueTextBox, OKButton, CancelButton})
        End Sub

        ''' <summary>
        ''' True on OK, with Value set to the text typed; False on Cancel, with Value unchanged.
        ''' </summary>
        Public Shared Function Prompt(ByVal Title As String, ByVal PromptText As String, ByRef Value As String, ByVal [Default] As String) As Boolean
            Using Dialog As New InputForm
                Dialog.Text = Title
                Dialog.Controls.Add(New Label With {.Text = PromptText, .Left = 12, .Top = 12, .Width = 360, .Height = 40})
                Dialog.ValueTextBox.Text = [Default]
                If Dialog.ShowDialog() <> DialogResult.OK Then Return False
                Value = Dialog.ValueTextBox.Text
                Return True
            End Using
        End Function
    End Class
End Namespace
