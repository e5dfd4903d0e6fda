' Stand-in for ComponentOne C1Command's C1DockingTab/C1DockingTabPage: a TabControl raising SelectedTabChanged, with the designer's settings accepted.
Imports System.ComponentModel
Imports System.Windows.Forms

Namespace C1.Win.C1Command

    Public Enum TabStyleEnum
        Office2010
    End Enum
    Public Enum VisualStyle
        Classic
    End Enum

    Public Class C1DockingTab
        Inherits TabControl
        Implements ISupportInitialize

        Private _init As Boolean
        Public Event SelectedTabChanged(sender As Object, e As EventArgs)
        ''' <summary>
        ''' These appearance settings are only stored here; in C1Command they change how the tabs
        ''' are drawn.
        ''' </summary>
        Public Property SelectedTabBold As Boolean
        Public Property TabsSpacing As Integer
        Public Property TabStyle As TabStyleEnum
        Public Property VisualStyle As VisualStyle
        Public Property VisualStyleBase As VisualStyle

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _init = True
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _init = False
        End Sub

        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            If Not _init Then RaiseEvent SelectedTabChanged(Me, e)
        End Sub
    End Class

    Public Class C1DockingTabPage
        Inherits TabPage
        Public Property CaptionText As String
    End Class

End Namespace
