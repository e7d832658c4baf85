Namespace My

    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.WinA4P.MAINFORM
        End Sub

    End Class

End Namespace
