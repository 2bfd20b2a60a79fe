Namespace My

    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.TrackBar.frmDynamicSegmentationWiz
        End Sub
    End Class
End Namespace
