' Stands in for the Infragistics Windows Forms controls: panel, splitter, button and label.
Namespace Infragistics.Win.Misc

    Public Class UltraPanel
        Inherits Panel

        Public ReadOnly Property ClientArea As New Panel

        Public Sub New()
            Controls.Add(ClientArea)
        End Sub

        ''' <summary>
        ''' The client area takes the panel's size at once, so the controls anchored in it keep
        ''' their distances from its edges.
        ''' </summary>
        Protected Overrides Sub OnClientSizeChanged(ByVal e As EventArgs)
            MyBase.OnClientSizeChanged(e)
            ClientArea.Size = ClientSize
        End Sub
    End Class

    Public Class UltraSplitter
        Inherits Splitter

        Public Property RestoreExtent As Integer
    End Class

    Public Class UltraButton
        Inherits Button
    End Class

    Public Class UltraLabel
        Inherits Label
    End Class

End Namespace
