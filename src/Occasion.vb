''' <summary>
''' Edits the list of occasions in a three-column grid (key, disabled flag, text) that is filled
''' from the OCCASIONS config table and written back as one rebuilt table. Cell edits and row
''' deletions set a dirty flag. Closing through the button or the form's Closing event runs CloseIt,
''' which offers to save while the flag is set. mblnClosing lets the Closing event raised by
''' CloseIt's own Me.Close pass without asking again. Rows added in the grid get keys above the
''' largest key read at load.
''' </summary>
Public Class Occasion

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Set by cell edits and confirmed deletions, and cleared after loading. It decides whether
    ''' SaveIfDirty prompts at all.
    ''' </summary>
    Private mblnDirty As Boolean
    ''' <summary>
    ''' Highest OccasionId read by LoadGrid. Save adds one for each row without a key, so loaded
    ''' keys 1 and 4 plus two new rows give 5 and 6.
    ''' </summary>
    Private mintLargestId As Int32

    ''' <summary>
    ''' Set once CloseIt has run, so later Closing events return at once. It is cleared when a close
    ''' is cancelled, so the next attempt asks again.
    ''' </summary>
    Private mblnClosing As Boolean

    ''' <summary>
    ''' Column indexes shared by load, save and the column setup. The key column is empty for rows
    ''' typed in by the user.
    ''' </summary>
    Private Const mintOccasionIdCol As Int32 = 0
    Private Const mintDisabledCol As Int32 = 1
    Private Const mintOccasionsCol As Int32 = 2

    Private Sub Occasion_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        rmsControls.controlUtils.FormatC1FlexGridListEditable(flxList, 3)
        ' Describes the columns..
        rmsControls.controlUtils.FormatC1FlexGridAddColumn(flxList, mintOccasionIdCol, "OccasionId", 0, False, C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter)
        rmsControls.controlUtils.FormatC1FlexGridAddColumnEditable(flxList, mintDisabledCol, "Disabled", 100, True, C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter)
        rmsControls.controlUtils.FormatC1FlexGridAddColumnEditable(flxList, mintOccasionsCol, "Occasions", 100, True, C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter)
        ' Cells of this column then hold Boolean values, which LoadGrid writes and Save casts back
        ' with CType.
        flxList.Cols(mintDisabledCol).DataType = GetType(Boolean)

        LoadGrid() ' Loads existing data, if any.

        ' Cleared after filling so that a fresh load does not prompt for a save on close.
        mblnDirty = False

    End Sub

    ''' <summary>
    ''' Fills the grid from the saved OCCASIONS table, from row 1 as Save reads it, and notes the
    ''' largest id so new rows get the next ones.
    ''' </summary>
    Private Sub LoadGrid()
        Dim dt As DataTable = rmsDataAccess.ConfigInfo.GetDataTable("OCCASIONS")
        Dim intRow As Int32 = 1
        ' Reset before the early exit, so if there is no table the first new row gets key 1.
        mintLargestId = 0
        ' Row 0 is the header, so the data rows start at 1 and the count is the table rows plus
        ' one.
        flxList.Rows.Count = 1
        If dt Is Nothing Then Exit Sub
        flxList.Rows.Count = dt.Rows.Count + 1
        For Each dr As DataRow In dt.Rows
            flxList(intRow, mintOccasionIdCol) = CType(dr("OccasionId"), Int32)
            flxList(intRow, mintDisabledCol) = CType(dr("Disabled"), Boolean)
            flxList(intRow, mintOccasionsCol) = dr("Occasion").ToString()
            If CType(dr("OccasionId"), Int32) > mintLargestId Then mintLargestId = CType(dr("OccasionId"), Int32)
            intRow += 1
        Next
    End Sub

    ''' <summary>
    ''' Cancels the form close when CloseIt reports failure.
    ''' </summary>
    Private Sub Occasion_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Save the existing data in the DB
        Dim blnRet As Boolean
        blnRet = CloseIt()
        If blnRet = False Then
            e.Cancel = True
            mblnClosing = False
        End If
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        DeleteRow()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Dim blnRet As Boolean
        blnRet = CloseIt()
        If blnRet = False Then
            mblnClosing = False
        Else
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Confirms deletions made through the grid itself. Answering No keeps the row and leaves the
    ''' dirty flag alone.
    ''' </summary>
    Private Sub flxList_BeforeDeleteRow(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles flxList.BeforeDeleteRow
        Dim intRet As Int32
        intRet = rmsDefinitions.Messages.ShowQuestion(948)
        If intRet = DialogResult.No Then
            e.Cancel = True
        Else
            mblnDirty = True
        End If
    End Sub

    Private Sub flxList_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles flxList.AfterEdit
        mblnDirty = True
    End Sub

    Private Sub SetupButtons()

    End Sub

    ''' <summary>
    ''' The flag must be set before Me.Close, because Me.Close raises Closing, which calls back in
    ''' here. With the flag already set, that call returns True instead of prompting a second time.
    ''' </summary>
    Private Function CloseIt() As Boolean
        If mblnClosing = True Then
            Return True
        Else
            Dim blnRet As Boolean

            blnRet = SaveIfDirty(True)
            If blnRet = False Then
                mblnClosing = True
                Return False
            Else
                mblnClosing = True
                Me.Close()
                Return True
            End If
        End If
    End Function

    ''' <summary>
    ''' Removes the grid's current row after question 948 is answered Yes, and marks the form dirty.
    ''' </summary>
    Private Function DeleteRow() As Boolean

        Dim blnRet As Boolean
        Dim intRet As Int32

        intRet = rmsDefinitions.Messages.ShowQuestion(948)
        If intRet = DialogResult.Yes Then
            flxList.Rows.Remove(flxList.Row)
            mblnDirty = True
        End If
        Return blnRet
    End Function

    ''' <summary>
    ''' blnClose selects message 807 for closing or 810 otherwise. Answering No returns True, so the
    ''' close goes ahead and the edits are dropped.
    ''' </summary>
    Private Function SaveIfDirty(ByVal blnClose As Boolean) As Boolean

        If mblnDirty Then

            Dim intRet As Int32

            If blnClose Then
                intRet = rmsDefinitions.Messages.ShowQuestion(807)
            Else
                intRet = rmsDefinitions.Messages.ShowQuestion(810)
            End If
            If intRet = DialogResult.Yes Then
                Return Save()
            Else
                Return True
            End If
        Else
            Return True
        End If
    End Function

    Private Function Save() As Boolean

        Dim dr As DataRow
        Dim dt As DataTable = New DataTable()
        dt.TableName = "OCCASIONS"
        dt.Columns.Add(New DataColumn("OccasionId", GetType(Int32)))
        dt.Columns.Add(New DataColumn("Disabled", GetType(Boolean)))
        dt.Columns.Add(New DataColumn("Occasion", GetType(String)))

        ' Establish a valid ID for every row and store it in the table
        ' that will be committed to the DB.
        Dim intRow As Int32
        For intRow = 1 To flxList.Rows.Count - 1
            ' Rows whose Occasions text is empty or only spaces are left out of the table. For
            ' example, rows " Wedding " and "" produce a single row, "Wedding".
            If Not flxList(intRow, mintOccasionsCol) Is Nothing AndAlso flxList(intRow, mintOccasionsCol).ToString().Trim.Length > 0 Then
                dr = dt.NewRow()
                If Not flxList(intRow, mintOccasionIdCol) Is Nothing Then
                    dr("OccasionId") = CType(flxList(intRow, mintOccasionIdCol), Int32)
                Else
                    mintLargestId = mintLargestId + 1
                    dr("OccasionId") = mintLargestId
                End If
                ' An unset checkbox cell is stored as not disabled.
                If Not flxList(intRow, mintDisabledCol) Is Nothing Then
                    dr("Disabled") = CType(flxList(intRow, mintDisabledCol), Boolean)
                Else
                    dr("Disabled") = False
                End If
                If Not flxList(intRow, mintOccasionsCol) Is Nothing Then
                    dr("Occasion") = flxList(intRow, mintOccasionsCol).ToString().Trim
                End If
                dt.Rows.Add(dr)
            End If
        Next

        ' The whole table built from the grid is handed over in one call.
        rmsDataAccess.ConfigInfo.SaveDataTable(dt)

        Return True

    End Function

End Class
