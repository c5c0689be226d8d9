' Shows a list of table maps and reports the user's choice back through TableMapId and CancelFlag,
' which the caller reads after the form closes. Load fills the list, and when exactly one map
' exists it picks that map and closes without waiting for the user. Open and a double-click return
' the selected value, while Cancel returns -1 and sets CancelFlag.
#Region " Option Statements "

Option Strict On
Option Explicit On

#End Region

#Region "Imports Statements"

Imports rmsInterface
Imports rmsDefinitions

#End Region

Partial Public Class SelectMap

    Public Sub New()
        MyBase.New()

        '-- This call is required for the Win Form Designer.
        InitializeComponent()

    End Sub

#Region "Variables"
    ''' <summary>
    ''' This starts as False, so any close path that does not go through Cancel reports success.
    ''' </summary>
    Dim mblnCancelFlag As Boolean
    Dim mintTableMapId As Integer
#End Region

#Region "Properties"
    Public Property TableMapId() As Integer
        Get
            Return mintTableMapId
        End Get

        Set(ByVal Value As Integer)
            mintTableMapId = Value
        End Set
    End Property
    Public Property CancelFlag() As Boolean
        Get
            Return mblnCancelFlag
        End Get

        Set(ByVal Value As Boolean)
            mblnCancelFlag = Value
        End Set
    End Property

#End Region


#Region "Form"
    Private Sub SelectMap_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        '---- Set Wait Cursor
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        Call FillListBox()

        If lstMaps.Items.Count = 0 Then
        End If

        ' With a single map, the form selects it and closes during Load, leaving CancelFlag False.
        If lstMaps.Items.Count = 1 Then
            '---- Table One Row only
            lstMaps.SelectedIndex = 0
            mintTableMapId = CType(lstMaps.SelectedValue, Integer)
            Me.Close()
        End If
        '--- Load Form Title --- 
        Me.Text = Messages.GetString(CommonEnumerations.ResultCode.SELECT_A_TABLE_MAP)

    End Sub

#End Region

#Region "ListBox"

    Private Sub lstMaps_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles lstMaps.DoubleClick
        '---- Return Table Map Id
        mintTableMapId = CType(lstMaps.SelectedValue, Integer)
        mblnCancelFlag = False
        Me.Close()
    End Sub

#End Region

#Region "Button"
    Private Sub btnOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpen.Click
        '---- Return Table Map Id
        mintTableMapId = CType(lstMaps.SelectedValue, Integer)
        mblnCancelFlag = False
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        '---- Return Table Map Id
        mintTableMapId = -1
        mblnCancelFlag = True
        Me.Close()
    End Sub

#End Region

#Region "Functions"

    Private Sub FillListBox()
        ' The True argument is passed through to the shared filler unchanged.
        Call TableMapNameInterface.FillListBox(lstMaps, True)
    End Sub

#End Region

End Class
