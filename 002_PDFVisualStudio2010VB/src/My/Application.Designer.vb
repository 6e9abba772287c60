Namespace My

    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.PDF変換サンプル_VisualStudio2010VB_.Form1
        End Sub
    End Class
End Namespace
