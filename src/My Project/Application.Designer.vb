Namespace My

    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Flowpad.MDI
        End Sub

    End Class

End Namespace
