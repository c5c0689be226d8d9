' Stand-in for the bought Infragistics toolbar manager: its toolbars become Windows Forms menu bars
' (MenuStrip) and its popup tools context menus (ContextMenuStrip). Only the members the program uses.
Imports System.ComponentModel
Imports Infragistics.Win

Namespace Infragistics.Win.UltraWinToolbars

    ''' <summary>
    ''' Turns the manager's toolbars into menu strips when EndInit runs, and turns a popup tool into
    ''' a context menu on request. Each shown item is built from the manager's definition for its
    ''' key and is bound to that definition's SharedProps, so a later change of Caption, Enabled or
    ''' Visible reaches every such item. Clicks and drop-down openings come back through the
    ''' manager's events.
    ''' </summary>
    Public Enum DockedPosition
        Top = DockStyle.Top
        Bottom = DockStyle.Bottom
        Left = DockStyle.Left
        Right = DockStyle.Right
    End Enum

    Public Enum GrabHandleStyle
        [Default]
        Hidden
    End Enum

    Public Enum ToolDisplayStyle
        [Default]
        TextOnlyAlways
    End Enum

    ''' <summary>Tools by key, in order. The manager's own collection holds each tool's shared
    ''' definition; a toolbar's or popup's collection holds instances that name it by key.</summary>
    Public Class ToolsCollectionBase
        Inherits List(Of ToolBase)

        Default Public Overloads ReadOnly Property Item(key As String) As ToolBase
            Get
                Return Find(Function(t) t.Key = key)
            End Get
        End Property
    End Class

    Public Class AppearancesHolder
        Public Property Appearance As Appearance
    End Class

    ''' <summary>Properties shared by every menu item shown for one tool key; a change shows at once.</summary>
    Public Class SharedProps
        Private ReadOnly mItems As New List(Of ToolStripItem)
        Private mCaption As String = ""
        Private mEnabled As Boolean = True
        Private mVisible As Boolean = True

        Public Property ToolTipText As String = ""
        ''' <summary>
        ''' DisplayStyle, MaxWidth and MinWidth are only stored in this stub and never reach a menu
        ''' item; Width is read only by ComboBoxTool.
        ''' </summary>
        Public Property DisplayStyle As ToolDisplayStyle
        Public Property MaxWidth As Integer
        Public Property MinWidth As Integer
        Public Property Width As Integer
        Public ReadOnly Property AppearancesSmall As New AppearancesHolder

        Public Property Caption As String
            Get
                Return mCaption
            End Get
            Set(value As String)
                mCaption = value
                Apply()
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return mEnabled
            End Get
            Set(value As Boolean)
                mEnabled = value
                Apply()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return mVisible
            End Get
            Set(value As Boolean)
                mVisible = value
                Apply()
            End Set
        End Property

        Friend Function Bind(item As ToolStripItem) As ToolStripItem
            mItems.Add(item)
            item.ToolTipText = ToolTipText
            If AppearancesSmall.Appearance IsNot Nothing AndAlso TypeOf AppearancesSmall.Appearance.Image Is Image Then
                item.Image = CType(AppearancesSmall.Appearance.Image, Image)
            End If
            Apply()
            Return item
        End Function

        Private Sub Apply()
            For Each item In mItems
                If Not TypeOf item Is ToolStripControlHost Then item.Text = mCaption
                item.Enabled = mEnabled
                item.Available = mVisible
            Next
        End Sub
    End Class

    Public Class InstanceProps
        Public Property IsFirstInGroup As Boolean
    End Class

    Public MustInherit Class ToolBase
        Protected Sub New(key As String)
            Me.Key = key
        End Sub

        Public ReadOnly Property Key As String
        Public ReadOnly Property SharedProps As New SharedProps
        Public ReadOnly Property InstanceProps As New InstanceProps

        ''' <summary>A new menu item for this tool (the shared definition), bound to SharedProps.</summary>
        Friend Overridable Function CreateItem(manager As UltraToolbarsManager) As ToolStripItem
            Dim item As New ToolStripMenuItem
            AddHandler item.Click, Sub() manager.OnToolClick(Me)
            Return SharedProps.Bind(item)
        End Function
    End Class

    Public Class ButtonTool
        Inherits ToolBase
        Public Sub New(key As String)
            MyBase.New(key)
        End Sub
    End Class

    Public Class StateButtonTool
        Inherits ToolBase
        ''' <summary>
        ''' The optionSet argument is ignored in this stub: each state button checks and unchecks on
        ''' its own, whereas in Infragistics the state buttons of one option set exclude each other.
        ''' </summary>
        Public Sub New(key As String, optionSet As String)
            MyBase.New(key)
        End Sub

        Friend Overrides Function CreateItem(manager As UltraToolbarsManager) As ToolStripItem
            Dim item = CType(MyBase.CreateItem(manager), ToolStripMenuItem)
            item.CheckOnClick = True
            Return item
        End Function
    End Class

    Public Class LabelTool
        Inherits ToolBase
        Public Sub New(key As String)
            MyBase.New(key)
        End Sub

        Friend Overrides Function CreateItem(manager As UltraToolbarsManager) As ToolStripItem
            Return SharedProps.Bind(New ToolStripLabel)
        End Function
    End Class

    Public Class TextBoxTool
        Inherits ToolBase
        Public Sub New(key As String)
            MyBase.New(key)
        End Sub

        Friend Overrides Function CreateItem(manager As UltraToolbarsManager) As ToolStripItem
            Return SharedProps.Bind(New ToolStripTextBox)
        End Function
    End Class

    Public Class ComboBoxTool
        Inherits ToolBase
        Public Sub New(key As String)
            MyBase.New(key)
        End Sub

        Public Property ValueList As ValueList

        Friend Overrides Function CreateItem(manager As UltraToolbarsManager) As ToolStripItem
            Dim item As New ToolStripComboBox
            If SharedProps.Width > 0 Then item.Width = SharedProps.Width
            If ValueList IsNot Nothing Then
                For Each v In ValueList.ValueListItems
                    item.Items.Add(v.DataValue)
                Next
            End If
            Return SharedProps.Bind(item)
        End Function
    End Class

    ''' <summary>A menu that drops down its own tools.</summary>
    Public Class PopupMenuTool
        Inherits ToolBase
        Public Sub New(key As String)
            MyBase.New(key)
        End Sub

        Public ReadOnly Property Tools As New ToolsCollectionBase

        Friend Overrides Function CreateItem(manager As UltraToolbarsManager) As ToolStripItem
            Dim item As New ToolStripMenuItem
            manager.AddItems(item.DropDownItems, Tools)
            AddHandler item.DropDownOpening, Sub() manager.OnBeforeToolDropdown(Me)
            Return SharedProps.Bind(item)
        End Function
    End Class

    ''' <summary>
    ''' Every setting here is only stored in this stub; none of them changes how the menu strip can
    ''' be docked, floated, hidden or customized, as they do in the Infragistics toolbars.
    ''' </summary>
    Public Class ToolbarSettings
        Public Property AllowCustomize As DefaultableBoolean
        Public Property AllowDockBottom As DefaultableBoolean
        Public Property AllowDockLeft As DefaultableBoolean
        Public Property AllowDockRight As DefaultableBoolean
        Public Property AllowDockTop As DefaultableBoolean
        Public Property AllowFloating As DefaultableBoolean
        Public Property AllowHiding As DefaultableBoolean
        Public Property BorderStyleDocked As UIElementBorderStyle
        Public Property GrabHandleStyle As GrabHandleStyle
    End Class

    Public Class UltraToolbar
        Public Sub New(key As String)
            Me.Key = key
        End Sub

        Public ReadOnly Property Key As String
        Public Property Text As String
        ''' <summary>
        ''' DockedColumn and DockedRow are ignored in this stub, and so is IsMainMenuBar; each
        ''' toolbar becomes its own strip in the order of Toolbars.
        ''' </summary>
        Public Property DockedColumn As Integer
        Public Property DockedRow As Integer
        Public Property IsMainMenuBar As Boolean
        Public ReadOnly Property Settings As New ToolbarSettings
        Public ReadOnly Property Tools As New ToolsCollectionBase
    End Class

    ''' <summary>Holds the manager's menu bar on one side of the form; docks to that side.</summary>
    Public Class UltraToolbarsDockArea
        Inherits Panel

        Private mPosition As DockedPosition
        Private mManager As UltraToolbarsManager

        Public Property DockedPosition As DockedPosition
            Get
                Return mPosition
            End Get
            Set(value As DockedPosition)
                mPosition = value
                Dock = CType(value, DockStyle)
            End Set
        End Property

        Public Property ToolbarsManager As UltraToolbarsManager
            Get
                Return mManager
            End Get
            Set(value As UltraToolbarsManager)
                mManager = value
                If value IsNot Nothing Then value.DockAreas.Add(Me)
            End Set
        End Property
    End Class

    Public Class ToolClickEventArgs
        Inherits EventArgs
        Public Sub New(tool As ToolBase)
            Me.Tool = tool
        End Sub
        Public ReadOnly Property Tool As ToolBase
    End Class

    Public Class BeforeToolDropdownEventArgs
        Inherits EventArgs
        Public Sub New(tool As ToolBase)
            Me.Tool = tool
        End Sub
        Public ReadOnly Property Tool As ToolBase
    End Class

    Public Class BeforeToolbarListDropdownEventArgs
        Inherits EventArgs
        Public Property ShowCustomizeMenuItem As Boolean = True
        Public Property ShowLockToolbarsMenuItem As Boolean = True
    End Class

    ''' <summary>Builds a menu bar from each toolbar once initialised inside DockWithinContainer,
    ''' and context menus from popup tools. Tools shown by key use the manager's definition.</summary>
    Public Class UltraToolbarsManager
        Inherits Component
        Implements ISupportInitialize

        Friend ReadOnly DockAreas As New List(Of UltraToolbarsDockArea)

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        ''' <summary>
        ''' AlwaysShowFullMenus and ShowFullMenusDelay are only stored in this stub and have no
        ''' effect on the menus.
        ''' </summary>
        Public Property AlwaysShowFullMenus As Boolean
        Public Property DockWithinContainer As Control
        Public Property ShowFullMenusDelay As Integer
        Public Property ShowToolTips As Boolean = True
        Public ReadOnly Property Toolbars As New List(Of UltraToolbar)
        Public ReadOnly Property Tools As New ToolsCollectionBase

        Public Event ToolClick(sender As Object, e As ToolClickEventArgs)
        Public Event BeforeToolDropdown(sender As Object, e As BeforeToolDropdownEventArgs)
        ''' <summary>
        ''' This event is declared but never raised in this stub.
        ''' </summary>
        Public Event BeforeToolbarListDropdown(sender As Object, e As BeforeToolbarListDropdownEventArgs)

        Friend Sub OnToolClick(tool As ToolBase)
            RaiseEvent ToolClick(Me, New ToolClickEventArgs(tool))
        End Sub

        Friend Sub OnBeforeToolDropdown(tool As ToolBase)
            RaiseEvent BeforeToolDropdown(Me, New BeforeToolDropdownEventArgs(tool))
        End Sub

        Friend Sub AddItems(items As ToolStripItemCollection, tools As ToolsCollectionBase)
            For Each instance In tools
                Dim definition = If(Me.Tools(instance.Key), instance)
                If instance.InstanceProps.IsFirstInGroup AndAlso items.Count > 0 Then items.Add(New ToolStripSeparator)
                items.Add(definition.CreateItem(Me))
            Next
        End Sub

        ''' <summary>Gives the control a context menu made from the popup tool with this key.</summary>
        Public Sub SetContextMenuUltra(control As Control, key As String)
            Dim popup = CType(Tools(key), PopupMenuTool)
            Dim menu As New ContextMenuStrip
            AddItems(menu.Items, popup.Tools)
            AddHandler menu.Opening, Sub() OnBeforeToolDropdown(popup)
            control.ContextMenuStrip = menu
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If DockWithinContainer Is Nothing Then Return
            For Each bar In Toolbars
                Dim strip As New MenuStrip With {.Dock = DockStyle.Top, .ShowItemToolTips = ShowToolTips, .Text = bar.Text}
                AddItems(strip.Items, bar.Tools)
                ' Each toolbar goes to the top dock area, or straight onto the container, whatever
                ' side the Infragistics toolbar was docked to.
                Dim area = DockAreas.Find(Function(a) a.DockedPosition = DockedPosition.Top)
                If area Is Nothing Then
                    DockWithinContainer.Controls.Add(strip)
                Else
                    area.Controls.Add(strip)
                    area.Height = strip.PreferredSize.Height
                End If
                Dim form = TryCast(DockWithinContainer, Form)
                If form IsNot Nothing AndAlso form.MainMenuStrip Is Nothing Then form.MainMenuStrip = strip
            Next
        End Sub
    End Class

End Namespace
