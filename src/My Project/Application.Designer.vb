Namespace My

    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.GalveNia.Main
        End Sub

    End Class

End Namespace
