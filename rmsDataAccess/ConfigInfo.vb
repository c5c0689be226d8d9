Imports System.IO
Imports System.Xml

''' <summary>
''' The program's settings, in Config.xml in the current directory:
''' &lt;config&gt;&lt;SECTION&gt;&lt;Key&gt;value&lt;/Key&gt;&lt;/SECTION&gt;...&lt;tables&gt;saved DataTables&lt;/tables&gt;&lt;/config&gt;.
''' </summary>
Public Class ConfigInfo
    ''' <summary>
    ''' The path is rebuilt from the current directory on every use, so changing
    ''' Environment.CurrentDirectory moves where settings are read and saved.
    ''' </summary>
    Private Shared ReadOnly Property FilePath As String
        Get
            Return Path.Combine(Environment.CurrentDirectory, "Config.xml")
        End Get
    End Property

    ''' <summary>
    ''' The file is read again on every call and nothing is cached, so each read sees the last save.
    ''' With no file there, an empty config root exists only in memory until a save writes it.
    ''' </summary>
    Private Shared Function Load() As XmlDocument
        Dim objDoc As New XmlDocument
        If File.Exists(FilePath) Then
            objDoc.Load(FilePath)
        Else
            objDoc.AppendChild(objDoc.CreateElement("config"))
        End If
        Return objDoc
    End Function

    ''' <summary>
    ''' Returns the first child element with that name and creates one when there is none, so
    ''' sections and keys come into being on their first write.
    ''' </summary>
    Private Shared Function Child(ByVal vobjParent As XmlNode, ByVal vstrName As String) As XmlNode
        Dim objNode As XmlNode = vobjParent.SelectSingleNode(vstrName)
        If objNode Is Nothing Then objNode = vobjParent.AppendChild(vobjParent.OwnerDocument.CreateElement(vstrName))
        Return objNode
    End Function

    ''' <summary>The value of key in section, or "" when absent.</summary>
    Public Shared Function GetText(ByVal vstrSection As String, ByVal vstrKey As String) As String
        ' The section and key form a path from the root; GetText("OPTIONS", "X") reads the X
        ' element inside OPTIONS.
        Dim objNode As XmlNode = Load().DocumentElement.SelectSingleNode(vstrSection & "/" & vstrKey)
        If objNode Is Nothing Then Return ""
        Return objNode.InnerText
    End Function

    Public Shared Sub SetText(ByVal vstrSection As String, ByVal vstrKey As String, ByVal vstrValue As String)
        Dim objDoc As XmlDocument = Load()
        ' The section is made first, then the key inside it, and the whole file is written again
        ' on every call.
        Child(Child(objDoc.DocumentElement, vstrSection), vstrKey).InnerText = vstrValue
        objDoc.Save(FilePath)
    End Sub

    ''' <summary>Stores the table, with its schema, under its TableName, replacing an earlier copy.</summary>
    Public Shared Sub SaveDataTable(ByVal vdtTable As DataTable)
        Dim objDoc As XmlDocument = Load()
        ' Each table is kept under tables, in an element named after the table, so a table with no
        ' name cannot be stored this way.
        Dim objTable As XmlNode = Child(Child(objDoc.DocumentElement, "tables"), vdtTable.TableName)
        Dim objWriter As New StringWriter
        ' Writing the schema lets GetDataTable rebuild the column types, not just the text of the
        ' values.
        vdtTable.WriteXml(objWriter, XmlWriteMode.WriteSchema)
        Dim objSaved As New XmlDocument
        objSaved.LoadXml(objWriter.ToString())
        ' Setting InnerXml replaces whatever the element held, so the earlier copy is dropped.
        objTable.InnerXml = objSaved.DocumentElement.OuterXml
        objDoc.Save(FilePath)
    End Sub

    ''' <summary>The table saved under vstrTableName, or Nothing when none is.</summary>
    Public Shared Function GetDataTable(ByVal vstrTableName As String) As DataTable
        Dim objTable As XmlNode = Load().DocumentElement.SelectSingleNode("tables/" & vstrTableName)
        If objTable Is Nothing Then Return Nothing
        Dim dt As New DataTable
        ' ReadXml takes the inline schema and the rows together and gives back a table with the
        ' saved name and columns.
        dt.ReadXml(New StringReader(objTable.InnerXml))
        Return dt
    End Function
End Class
