''' <summary>
''' Shows the assembly's title and version when loaded; OK re-enables and activates Main, then
''' hides, closes and disposes this dialog.
''' </summary>
Public Class AboutVM

    Private Sub AboutVM_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Titel.Text = My.Application.Info.Title
        Version.Text = "Version " & My.Application.Info.Version.ToString
    End Sub

    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
        My.Forms.Main.Enabled = True
        My.Forms.Main.Activate()
        Me.Hide()

        Close()
        Dispose()

    End Sub

End Class
