Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.WebPageSourceFetcher.WebSourceFetcher
        End Sub
    End Class
End Namespace
