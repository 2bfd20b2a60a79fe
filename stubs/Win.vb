' Stands in for the Infragistics Windows Forms controls: the shared types of Infragistics.Win.
Namespace Infragistics.Win

    Public Class Appearance
        Public Property Image As Object
        Public Property ForeColor As Color
    End Class

    Public Enum DefaultableBoolean
        [Default]
        [True]
        [False]
    End Enum

    Public Enum UIElementBorderStyle
        None
    End Enum

    Public Enum UIElementButtonStyle
        Button3D
    End Enum

    Public Class TrackBarEditor
        Public Property TrackClickAction As UltraWinEditors.TrackClickAction
    End Class

End Namespace
