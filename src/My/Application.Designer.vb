Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.VertexManagerv.Main
        End Sub
    End Class
End Namespace
