' Stands in for the Infragistics Windows Forms controls: the toolbars manager, which shows its
' toolbars as tool strips in the top dock area of its form.
Namespace Infragistics.Win.UltraWinToolbars

    Public Enum FormDisplayStyle
        Standard
    End Enum

    Public Enum DockedPosition
        Left
        Right
        Top
        Bottom
    End Enum

    Public Class ToolbarSettings
        Public Property AllowCustomize As DefaultableBoolean
    End Class

    Public Class AppearancesSmall
        Public Property Appearance As Appearance
    End Class

    Public Class SharedProps
        Public Property Caption As String
        Public ReadOnly Property AppearancesSmall As New AppearancesSmall
    End Class

    Public MustInherit Class ToolBase
        Public ReadOnly Property Key As String
        Public ReadOnly Property SharedPropsInternal As New SharedProps

        Protected Sub New(ByVal key As String)
            Me.Key = key
        End Sub
    End Class

    Public Class ButtonTool
        Inherits ToolBase

        Public Sub New(ByVal key As String)
            MyBase.New(key)
        End Sub
    End Class

    ''' <summary>
    ''' Stays pressed once clicked; pressing it releases the other tools of its option set.
    ''' </summary>
    Public Class StateButtonTool
        Inherits ToolBase

        Public Property OptionSetKey As String

        Public Sub New(ByVal key As String, ByVal optionSetKey As String)
            MyBase.New(key)
            Me.OptionSetKey = optionSetKey
        End Sub
    End Class

    Public Class OptionSet
        Friend ReadOnly Key As String
        Public Property AllowAllUp As Boolean = True

        Public Sub New(ByVal key As String)
            Me.Key = key
        End Sub
    End Class

    Public Class UltraToolbar
        Public Property DockedColumn As Integer
        Public Property DockedRow As Integer
        Public ReadOnly Property NonInheritedTools As New List(Of ToolBase)
        Public ReadOnly Property Settings As New ToolbarSettings
        Public Property Text As String

        ''' <summary>
        ''' The key argument is ignored in this stub, so the toolbar has no key, unlike the real
        ''' toolbar.
        ''' </summary>
        Public Sub New(ByVal key As String)
        End Sub
    End Class

    Public Class ToolClickEventArgs
        Inherits EventArgs

        Public ReadOnly Property Tool As ToolBase

        Friend Sub New(ByVal tool As ToolBase)
            Me.Tool = tool
        End Sub
    End Class

    Public Class UltraToolbarsDockArea
        Inherits Panel

        Private meDockedPosition As DockedPosition

        Public Property ToolbarsManager As UltraToolbarsManager
        Public Property InitialResizeAreaExtent As Integer

        Public Property DockedPosition As DockedPosition
            Get
                Return meDockedPosition
            End Get
            Set(ByVal value As DockedPosition)
                meDockedPosition = value
                Dock = {DockStyle.Left, DockStyle.Right, DockStyle.Top, DockStyle.Bottom}(value)
            End Set
        End Property
    End Class

    Public Class UltraToolbarsManager
        Inherits Component
        Implements ISupportInitialize

        Private ReadOnly moButtons As New List(Of ToolStripButton)

        Public Event ToolClick As EventHandler(Of ToolClickEventArgs)

        Public ReadOnly Property Toolbars As New List(Of UltraToolbar)
        Public ReadOnly Property Tools As New List(Of ToolBase)
        Public ReadOnly Property OptionSets As New List(Of OptionSet)
        Public Property DockWithinContainer As Control
        Public Property DockWithinContainerBaseType As Type
        Public Property FormDisplayStyle As FormDisplayStyle
        Public Property IsGlassSupported As Boolean
        Public Property DesignerFlags As Integer
        Public Property ShowFullMenusDelay As Integer

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        ''' <summary>
        ''' Each toolbar gets a button for each of its tools, with the caption and image of the
        ''' manager's tool of the same key.
        ''' </summary>
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            ' Only the top dock area is filled, and DockedRow and DockedColumn are ignored; the
            ' real manager places each toolbar by its own docking settings.
            Dim oArea As UltraToolbarsDockArea = DockWithinContainer.Controls.OfType(Of UltraToolbarsDockArea)() _
                .FirstOrDefault(Function(a) a.ToolbarsManager Is Me AndAlso a.DockedPosition = DockedPosition.Top)
            If oArea Is Nothing Then Return
            For Each oToolbar As UltraToolbar In Toolbars
                Dim oStrip As New ToolStrip With {.Text = oToolbar.Text, .GripStyle = ToolStripGripStyle.Hidden}
                For Each oTool As ToolBase In oToolbar.NonInheritedTools
                    Dim oProps As SharedProps = If(Tools.FirstOrDefault(Function(t) t.Key = oTool.Key), oTool).SharedPropsInternal
                    Dim oAppearance As Appearance = oProps.AppearancesSmall.Appearance
                    Dim oButton As New ToolStripButton(oProps.Caption, If(oAppearance Is Nothing, Nothing, TryCast(oAppearance.Image, Image))) With {.Tag = oTool}
                    AddHandler oButton.Click, AddressOf mButtonClick
                    moButtons.Add(oButton)
                    oStrip.Items.Add(oButton)
                Next
                oArea.Controls.Add(oStrip)
            Next
        End Sub

        Private Sub mButtonClick(ByVal sender As Object, ByVal e As EventArgs)
            Dim oButton As ToolStripButton = DirectCast(sender, ToolStripButton)
            Dim oState As StateButtonTool = TryCast(oButton.Tag, StateButtonTool)
            If oState IsNot Nothing Then
                Dim oSet As OptionSet = OptionSets.FirstOrDefault(Function(s) s.Key = oState.OptionSetKey)
                oButton.Checked = Not oButton.Checked OrElse (oSet IsNot Nothing AndAlso Not oSet.AllowAllUp)
                If oButton.Checked AndAlso oSet IsNot Nothing Then
                    For Each oOther As ToolStripButton In moButtons
                        Dim oOtherState As StateButtonTool = TryCast(oOther.Tag, StateButtonTool)
                        If oOther IsNot oButton AndAlso oOtherState IsNot Nothing AndAlso oOtherState.OptionSetKey = oSet.Key Then oOther.Checked = False
                    Next
                End If
            End If
            RaiseEvent ToolClick(Me, New ToolClickEventArgs(DirectCast(oButton.Tag, ToolBase)))
        End Sub
    End Class

End Namespace
