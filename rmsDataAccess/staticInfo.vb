''' <summary>The fixed lookup lists (value and text), held in code so they work before a database exists.</summary>
Public Class staticInfo
    Private Shared ReadOnly mobjLists As New Dictionary(Of String, String()) From {
        {"ACCOUNTPRIVILEGE", {"Administrator", "User"}},
        {"ACCOUNTSTATUS", {"Enabled", "Disabled"}},
        {"RESERVATIONGRANULARITY", {"Hour", "Half hour", "Quarter hour", "Ten minutes"}},
        {"RESERVATIONSTATUS", {"Pending", "Arrived", "Seated", "Completed", "Cancelled", "No Show"}},
        {"CALLSTATUS", {"Unknown"}}}

    ''' <summary>The list as a table with columns VALUE (1, 2, ...) and TEXT.</summary>
    Public Shared Function GetList(ByVal vstrList As String) As DataTable
        Dim dt As New DataTable(vstrList)
        dt.Columns.Add("VALUE", GetType(Integer))
        dt.Columns.Add("TEXT", GetType(String))
        Dim strTexts() As String = mobjLists(vstrList)
        For i As Integer = 0 To strTexts.Length - 1
            dt.Rows.Add(i + 1, strTexts(i))
        Next
        Return dt
    End Function

    ''' <summary>The text for a value of the list ("1", 1 or an enum member); "" when there is none.</summary>
    Public Shared Function GetText(ByVal vstrList As String, ByVal vobjValue As Object) As String
        Dim intValue As Integer = CInt(vobjValue)
        Dim strTexts() As String = mobjLists(vstrList)
        If intValue < 1 OrElse intValue > strTexts.Length Then Return ""
        Return strTexts(intValue - 1)
    End Function

    Public Shared Sub fillCombo(ByVal vcboCombo As ComboBox, ByVal vstrList As String, ByVal vstrValueColumn As String)
        vcboCombo.DisplayMember = "TEXT"
        vcboCombo.ValueMember = vstrValueColumn
        vcboCombo.DataSource = GetList(vstrList)
    End Sub
End Class
