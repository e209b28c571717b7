''' <summary>
''' Pressing OK enables and activates the main form, then hides, closes and disposes this form.
''' </summary>
Public Class Defcore

    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
        My.Forms.Main.Enabled = True
        My.Forms.Main.Activate()
        Me.Hide()

        Close()
        Dispose()

    End Sub

End Class
