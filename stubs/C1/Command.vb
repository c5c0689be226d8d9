' Stand-in for the ComponentOne docking tab (C1.Win.C1Command: C1DockingTab, C1DockingTabPage), a bought
' control that can't be had here. Built on the Windows Forms TabControl, with only the members the program
' calls.
Imports System.ComponentModel

Namespace C1.Win.C1Command

    Public Enum TabStyleEnum
        Classic
    End Enum

    Public Class SelectedIndexChangingEventArgs
        Inherits CancelEventArgs
        Public ReadOnly NewIndex As Integer
        Friend Sub New(i As Integer)
            NewIndex = i
        End Sub
    End Class

    Public Class C1DockingTabPage
        Inherits TabPage
    End Class

    Public Class C1DockingTab
        Inherits TabControl
        Implements ISupportInitialize

        ''' <summary>Raised before another tab is shown; setting Cancel keeps the current one.</summary>
        Public Event SelectedIndexChanging As EventHandler(Of SelectedIndexChangingEventArgs)
        Public Property TabStyle As TabStyleEnum

        Protected Overrides Sub OnSelecting(e As TabControlCancelEventArgs)
            Dim a As New SelectedIndexChangingEventArgs(e.TabPageIndex)
            RaiseEvent SelectedIndexChanging(Me, a)
            e.Cancel = a.Cancel
            MyBase.OnSelecting(e)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
