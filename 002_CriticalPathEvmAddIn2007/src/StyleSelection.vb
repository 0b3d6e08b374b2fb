''' <summary>
''' The style settings screen; OK and Cancel close it with their DialogResult.
''' </summary>
Public Class StyleSelection
    Inherits Form

    Public Sub New()
        Text = "Style Selection"
        Controls.Add(New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Location = New Point(12, 12)})
        Controls.Add(New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel, .Location = New Point(96, 12)})
    End Sub

End Class
