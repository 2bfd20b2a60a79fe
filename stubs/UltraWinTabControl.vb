' Stands in for the Infragistics Windows Forms controls: the tab control, which shows its first
' tab's page with the shared controls on it and no tab headers.
Namespace Infragistics.Win.UltraWinTabControl

    Public Enum UltraTabControlStyle
        Wizard
    End Enum

    Public Class UltraTab
        Public Property Key As String
        Public Property Text As String
        Public Property TabPage As UltraTabPageControl
    End Class

    Public Class UltraTabPageControl
        Inherits Panel
    End Class

    Public Class UltraTabSharedControlsPage
        Inherits Panel
    End Class

    Public Class UltraTabControl
        Inherits Panel
        Implements ISupportInitialize

        Public ReadOnly Property Tabs As New List(Of UltraTab)
        Public ReadOnly Property SharedControls As New List(Of Control)
        Public Property SharedControlsPage As UltraTabSharedControlsPage
        Public Property Style As UltraTabControlStyle

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If Tabs.Count = 0 Then Return
            For Each oTab As UltraTab In Tabs
                oTab.TabPage.Visible = False
            Next
            With Tabs(0).TabPage
                .Controls.AddRange(SharedControls.ToArray())
                .Dock = DockStyle.Fill
                .Visible = True
            End With
        End Sub
    End Class

End Namespace
