' Stand-in for the bought Infragistics tab control: a panel that shows one page at a time under a
' plain row of tabs drawn here (no tab row in the wizard style). Only the members the program uses.
Imports System.ComponentModel
Imports Infragistics.Win

Namespace Infragistics.Win.UltraWinTabControl

    ''' <summary>
    ''' A panel that shows the page of the selected tab and draws a plain row of tabs over it, with
    ''' no row at all in the Wizard style; clicking a drawn tab selects it.
    ''' </summary>
    Public Enum UltraTabControlStyle
        [Default] = 0
        Wizard = 8
    End Enum

    Public Class UltraTabPageControl
        Inherits Panel
    End Class

    Public Class UltraTabSharedControlsPage
        Inherits Panel
    End Class

    Public Class UltraTab
        Friend Owner As UltraTabControl
        Private mText As String = ""
        Private mVisible As Boolean = True

        Public Property TabPage As UltraTabPageControl

        Public Property Text As String
            Get
                Return mText
            End Get
            Set(value As String)
                mText = value
                If Owner IsNot Nothing Then Owner.Invalidate()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return mVisible
            End Get
            Set(value As Boolean)
                mVisible = value
                If Owner IsNot Nothing Then Owner.Invalidate()
            End Set
        End Property

        Public ReadOnly Property Index As Integer
            Get
                Return Owner.Tabs.IndexOf(Me)
            End Get
        End Property
    End Class

    Public Class UltraTabsCollection
        Inherits List(Of UltraTab)
        Private ReadOnly mOwner As UltraTabControl

        Friend Sub New(owner As UltraTabControl)
            mOwner = owner
        End Sub

        Public Shadows Sub AddRange(tabs As UltraTab())
            For Each aTab In tabs
                aTab.Owner = mOwner
                Add(aTab)
            Next
            If mOwner.SelectedTab Is Nothing Then mOwner.SelectedTab = Find(Function(t) t.Visible)
        End Sub
    End Class

    Public Class UltraTabControl
        Inherits Panel
        Implements ISupportInitialize

        Private Const TabHeight As Integer = 22
        Private mSelected As UltraTab
        Private mStyle As UltraTabControlStyle

        Public Sub New()
            Tabs = New UltraTabsCollection(Me)
            DoubleBuffered = True
            Padding = New Padding(1, TabHeight, 1, 1)
        End Sub

        Public ReadOnly Property Tabs As UltraTabsCollection
        ''' <summary>
        ''' Only stored in this stub; the Infragistics control shows the shared page's controls on
        ''' every tab, while here they are never placed on the control.
        ''' </summary>
        Public Property SharedControlsPage As UltraTabSharedControlsPage
        ''' <summary>
        ''' Only BackColor is read from this appearance in this stub, for the selected tab's fill;
        ''' the Infragistics control also applies the appearance's other settings.
        ''' </summary>
        Public Property ActiveTabAppearance As New Appearance

        Public Property Style As UltraTabControlStyle
            Get
                Return mStyle
            End Get
            Set(value As UltraTabControlStyle)
                mStyle = value
                Padding = If(value = UltraTabControlStyle.Wizard, Padding.Empty, New Padding(1, TabHeight, 1, 1))
                Invalidate()
            End Set
        End Property

        ''' <summary>The tab whose page shows; setting it hides every other page.</summary>
        Public Property SelectedTab As UltraTab
            Get
                Return mSelected
            End Get
            Set(value As UltraTab)
                mSelected = value
                For Each aTab In Tabs
                    If aTab.TabPage IsNot Nothing Then aTab.TabPage.Visible = aTab Is value
                Next
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            e.Control.Dock = DockStyle.Fill
            e.Control.Visible = mSelected IsNot Nothing AndAlso mSelected.TabPage Is e.Control
        End Sub

        Private Iterator Function TabBounds() As IEnumerable(Of KeyValuePair(Of UltraTab, Rectangle))
            If mStyle = UltraTabControlStyle.Wizard Then Return
            Dim x = 2
            For Each aTab In Tabs.Where(Function(t) t.Visible)
                Dim w = TextRenderer.MeasureText(aTab.Text, Font).Width + 14
                Yield New KeyValuePair(Of UltraTab, Rectangle)(aTab, New Rectangle(x, 2, w, TabHeight - 2))
                x += w
            Next
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            For Each pair In TabBounds()
                Dim r = pair.Value
                If pair.Key Is mSelected Then
                    r.Inflate(0, 2)
                    Dim back = If(ActiveTabAppearance.BackColor.IsEmpty, SystemColors.Window, ActiveTabAppearance.BackColor)
                    Using b As New SolidBrush(back)
                        e.Graphics.FillRectangle(b, r)
                    End Using
                End If
                e.Graphics.DrawRectangle(SystemPens.ControlDark, r)
                TextRenderer.DrawText(e.Graphics, pair.Key.Text, Font, r, ForeColor)
            Next
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            For Each pair In TabBounds()
                If pair.Value.Contains(e.Location) Then SelectedTab = pair.Key
            Next
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
