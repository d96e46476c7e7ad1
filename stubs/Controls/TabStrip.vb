' Stand-in for Actipro UIStudio's TabStrip (a commercial control library that NuGet does not
' serve), on WinForms' TabControl: its pages are TabStripPages, SelectedPage is the selected one
' and SelectionChanged follows each change of selection. The renderer and gradient types only hold
' the designer's values.
Imports System.ComponentModel

Namespace ActiproSoftware.UIStudio.TabStrip

    Public Class TabStrip
        Inherits TabControl
        Implements ISupportInitialize

        Public Event SelectionChanged As TabStripPageEventHandler

        Public Property AutoInternalDragDrop As Boolean
        Public Property AutoSetFocusOnClick As Boolean
        Public Property Renderer As TabStripRenderer
        Public Property TabOverflowStyle As TabStripTabOverflowStyle

        Public Property SelectedPage As TabStripPage
            Get
                Return CType(SelectedTab, TabStripPage)
            End Get
            Set(ByVal value As TabStripPage)
                SelectedTab = value
            End Set
        End Property

        Protected Overrides Sub OnSelectedIndexChanged(ByVal e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            RaiseEvent SelectionChanged(Me, New TabStripPageEventArgs(SelectedPage))
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class TabStripPage
        Inherits TabPage

        Public Property Key As String
    End Class

    Public Class TabStripPageEventArgs
        Inherits EventArgs

        Public ReadOnly Page As TabStripPage

        Public Sub New(ByVal page As TabStripPage)
            Me.Page = page
        End Sub
    End Class

    Public Delegate Sub TabStripPageEventHandler(ByVal sender As Object, ByVal e As TabStripPageEventArgs)

    Public Enum TabStripTabOverflowStyle
        HorizontalAndDropDown
    End Enum

    Public Class TabStripRenderer
    End Class

    Public Class Office2003DocumentWindowTabStripRenderer
        Inherits TabStripRenderer

        Public Sub New(ByVal colorScheme As ActiproSoftware.Drawing.WindowsColorSchemeType)
        End Sub

        Public Property TabStripButtonHotBackgroundFill As ActiproSoftware.Drawing.BackgroundFill
        Public Property TabStripButtonHotPressedBackgroundFill As ActiproSoftware.Drawing.BackgroundFill
        Public Property TabStripTabContainerBackgroundFill As ActiproSoftware.Drawing.BackgroundFill
        Public Property TabStripTabUnselectedBackgroundFill As ActiproSoftware.Drawing.BackgroundFill
    End Class

End Namespace

Namespace ActiproSoftware.Drawing

    Public Enum WindowsColorSchemeType
        Blue
    End Enum

    Public Enum TwoColorLinearGradientStyle
        RadialToTopLeft
    End Enum

    Public Enum BackgroundFillRotationType
        RotateFlipNone
    End Enum

    Public Class BackgroundFill
    End Class

    Public Class LinearGradientColorPosition
        Public ReadOnly Color As Color
        Public ReadOnly Position As Single

        Public Sub New(ByVal color As Color, ByVal position As Single)
            Me.Color = color
            Me.Position = position
        End Sub
    End Class

    Public Class MultiColorLinearGradient
        Inherits BackgroundFill

        Public Property Angle As Single
        Public Property StartColor As Color
        Public Property EndColor As Color
        Public Property IntermediateColors As LinearGradientColorPosition()
    End Class

    Public Class TwoColorLinearGradient
        Inherits BackgroundFill

        Public ReadOnly StartColor As Color
        Public ReadOnly EndColor As Color
        Public ReadOnly Angle As Single

        Public Sub New(ByVal startColor As Color, ByVal endColor As Color, ByVal angle As Single, ByVal style As TwoColorLinearGradientStyle, ByVal rotation As BackgroundFillRotationType)
            Me.StartColor = startColor
            Me.EndColor = endColor
            Me.Angle = angle
        End Sub
    End Class

End Namespace
