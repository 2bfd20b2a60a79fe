' Stands in for the Infragistics Windows Forms controls: the check box, the trackbar and the
' editor that hosts a control in a grid cell.
Namespace Infragistics.Win.UltraWinEditors

    Public Enum TrackClickAction
        SnapToThumb
    End Enum

    Public Enum EnterEditModeMouseBehavior
        EnterEditModeAndClick
    End Enum

    Public Class UltraCheckEditor
        Inherits CheckBox
        Implements ISupportInitialize

        Public Property BackColorInternal As Color

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>
    ''' MinValue and MaxValue read back what was last set, in either order; the thumb shows the
    ''' value within the range between them.
    ''' </summary>
    Public Class UltraTrackBar
        Inherits TrackBar

        Private miMinValue As Integer
        Private miMaxValue As Integer = 10

        Public Property MinValue As Integer
            Get
                Return miMinValue
            End Get
            Set(ByVal value As Integer)
                miMinValue = value
                mSetRange()
            End Set
        End Property

        Public Property MaxValue As Integer
            Get
                Return miMaxValue
            End Get
            Set(ByVal value As Integer)
                miMaxValue = value
                mSetRange()
            End Set
        End Property

        Public Shadows Property Value As Integer
            Get
                Return MyBase.Value
            End Get
            Set(ByVal value As Integer)
                MyBase.Value = Math.Max(Minimum, Math.Min(Maximum, value))
            End Set
        End Property

        Private Sub mSetRange()
            SetRange(Math.Min(miMinValue, miMaxValue), Math.Max(miMinValue, miMaxValue))
            Value = MyBase.Value
        End Sub
    End Class

    Public Class UltraControlContainerEditor
        Inherits Component

        Public Property EditingControl As Control
        Public Property RenderingControl As Control
        Public Property EditingControlPropertyName As String
        Public Property RenderingControlPropertyName As String
        Public Property ApplyOwnerAppearanceToEditingControl As Boolean
        Public Property ApplyOwnerAppearanceToRenderingControl As Boolean
        Public Property EnterEditModeMouseBehavior As EnterEditModeMouseBehavior
    End Class

End Namespace
