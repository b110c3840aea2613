''' <summary>
''' Base user control whose apply and cancel hooks do nothing unless a section overrides them.
''' </summary>
Public Class AdvancedConfigurationSection
    Inherits UserControl


    Public Sub New()
        MyBase.New()
    End Sub


    Public Overridable Sub CancelChanges()
    End Sub

    Public Overridable Sub ApplyChanges()
    End Sub
End Class
