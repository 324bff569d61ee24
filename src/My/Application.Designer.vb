Namespace My

    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.SnsHdrLiteBatch.Glowna
        End Sub
    End Class
End Namespace
