' Stand-in for the bought Infragistics controls' shared types (appearance, value lists, settings enums).
' Only what the program's own files use.
Namespace Infragistics.Win

    Public Enum DefaultableBoolean
        [Default]
        [True]
        [False]
    End Enum

    Public Enum UIElementBorderStyle
        [Default]
        None
    End Enum

    Public Enum ValueListDisplayStyle
        [Default]
        DataValueAndPicture
    End Enum

    ''' <summary>Colours and picture of a tool, tab or node; Changed tells the owner to redraw.</summary>
    Public Class Appearance
        Private mImage As Object
        Private mBackColor As Color = Color.Empty
        Friend Changed As Action

        Public Property Image As Object
            Get
                Return mImage
            End Get
            Set(value As Object)
                mImage = value
                If Changed IsNot Nothing Then Changed()
            End Set
        End Property

        Public Property BackColor As Color
            Get
                Return mBackColor
            End Get
            Set(value As Color)
                mBackColor = value
                If Changed IsNot Nothing Then Changed()
            End Set
        End Property
    End Class

    Public Class ValueListItem
        Public Property DataValue As Object
        Public Property Appearance As Appearance
    End Class

    ''' <summary>The choices of a combo box tool.</summary>
    Public Class ValueList
        Public Sub New(key As Integer)
        End Sub
        Public Property DisplayStyle As ValueListDisplayStyle
        Public Property DropDownListMinWidth As Integer
        Public Property DropDownListWidth As Integer
        Public ReadOnly Property ValueListItems As New List(Of ValueListItem)
    End Class

End Namespace
