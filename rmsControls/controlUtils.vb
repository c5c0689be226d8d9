Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Input

''' <summary>
''' The common look of the program's grids and input boxes: each form calls these in its Load to set up
''' its controls the same way.
''' </summary>
Public Class controlUtils

    ''' <summary>
    ''' Only the length limit is set, so the box takes any characters up to intMaxLength.
    ''' </summary>
    Public Shared Sub FormatC1TextPlain(ByVal ctxt As C1TextBox, ByVal intMaxLength As Integer)
        ctxt.MaxLength = intMaxLength
    End Sub

    Public Shared Sub FormatC1TextOnlyNumbers(ByVal ctxt As C1TextBox, ByVal intMaxLength As Integer)
        ctxt.MaxLength = intMaxLength
        ' Each typed character passes through OnlyDigits. Digits and control keys such as
        ' Backspace get through, and everything else is dropped.
        AddHandler ctxt.KeyPress, AddressOf OnlyDigits
    End Sub

    Public Shared Sub FormatC1TextPassword(ByVal ctxt As C1TextBox, ByVal intMaxLength As Integer)
        ctxt.MaxLength = intMaxLength
        ' The box shows an asterisk for each character, while its Text still holds what was typed.
        ctxt.PasswordChar = "*"c
    End Sub

    ''' <summary>
    ''' The box starts at 1.00 and its up and down arrows step by 0.1, so one click up from the
    ''' start gives 1.10.
    ''' </summary>
    Public Shared Sub FormatC1NumericEditMargin(ByVal cned As C1NumericEdit)
        cned.DecimalPlaces = 2
        cned.Increment = 0.1D
        cned.Value = 1D
    End Sub

    ''' <summary>A read-only list: a heading row, intCols columns, whole rows selected.</summary>
    Public Shared Sub FormatC1FlexGrid(ByVal flx As C1FlexGrid, ByVal intCols As Integer)
        ' One fixed row becomes the heading and editing is off, so SetupGrid also selects whole
        ' rows.
        SetupGrid(flx, intCols, 1, False)
    End Sub

    ''' <summary>The reservation book: no heading row, intCols columns, whole rows selected.</summary>
    Public Shared Sub FormatC1ReservationFlexGrid(ByVal flx As C1FlexGrid, ByVal intCols As Integer)
        ' With no fixed rows, row 0 is the first data row rather than a heading.
        SetupGrid(flx, intCols, 0, False)
    End Sub

    ''' <summary>An editable list: a heading row, intCols columns, and a new-row line at the bottom.</summary>
    Public Shared Sub FormatC1FlexGridListEditable(ByVal flx As C1FlexGrid, ByVal intCols As Integer)
        ' Editing turns on adding and deleting rows too, and cells are selected one at a time.
        SetupGrid(flx, intCols, 1, True)
    End Sub

    Public Shared Sub FormatC1FlexGridAddColumn(ByVal flx As C1FlexGrid, ByVal intCol As Integer, ByVal strCaption As String, _
            ByVal intWidth As Integer, Optional ByVal blnVisible As Boolean = True, Optional ByVal enmAlign As TextAlignEnum = TextAlignEnum.LeftCenter)
        ' The column is read-only even in a grid set up as editable.
        SetupColumn(flx, intCol, strCaption, intWidth, blnVisible, enmAlign, False)
    End Sub

    Public Shared Sub FormatC1FlexGridAddColumnEditable(ByVal flx As C1FlexGrid, ByVal intCol As Integer, ByVal strCaption As String, _
            ByVal intWidth As Integer, Optional ByVal blnVisible As Boolean = True, Optional ByVal enmAlign As TextAlignEnum = TextAlignEnum.LeftCenter)
        SetupColumn(flx, intCol, strCaption, intWidth, blnVisible, enmAlign, True)
    End Sub

    ''' <summary>
    ''' Rows.Count is set to the number of fixed rows, which leaves no data rows; for example,
    ''' FormatC1FlexGrid(flx, 4) leaves just the heading row and four empty columns.
    ''' </summary>
    Private Shared Sub SetupGrid(ByVal flx As C1FlexGrid, ByVal intCols As Integer, ByVal intFixedRows As Integer, ByVal blnEditable As Boolean)
        flx.Rows.Count = intFixedRows
        flx.Rows.Fixed = intFixedRows
        ' There is no fixed column, so column 0 holds data and column indexes run from 0 to
        ' intCols - 1.
        flx.Cols.Fixed = 0
        flx.Cols.Count = intCols
        flx.AllowEditing = blnEditable
        flx.AllowAddNew = blnEditable
        flx.AllowDelete = blnEditable
        ' An editable grid selects single cells so each one can be typed into, and a read-only
        ' grid highlights the whole row.
        flx.SelectionMode = If(blnEditable, SelectionModeEnum.Default, SelectionModeEnum.Row)
    End Sub

    Private Shared Sub SetupColumn(ByVal flx As C1FlexGrid, ByVal intCol As Integer, ByVal strCaption As String, ByVal intWidth As Integer, _
            ByVal blnVisible As Boolean, ByVal enmAlign As TextAlignEnum, ByVal blnEditable As Boolean)
        ' intCol counts from 0 and must be below the column count that SetupGrid set.
        With flx.Cols(intCol)
            .Caption = strCaption
            .Width = intWidth
            .Visible = blnVisible
            .TextAlign = enmAlign
            ' In an editable list, only columns added with FormatC1FlexGridAddColumnEditable take
            ' typed input.
            .AllowEditing = blnEditable
        End With
    End Sub

    Private Shared Sub OnlyDigits(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        ' Setting Handled discards the key, so "a" is thrown away while "7" and Backspace are
        ' kept.
        If Not (Char.IsDigit(e.KeyChar) OrElse Char.IsControl(e.KeyChar)) Then e.Handled = True
    End Sub

End Class
