Partial Public Class TableReport
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents C1Sizer1 As C1.Win.C1Sizer.C1Sizer

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents btnPrintSelected As System.Windows.Forms.Button
    Friend WithEvents btnPrintAll As System.Windows.Forms.Button
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnPrevious As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblDisplayDate As System.Windows.Forms.Label
    Friend WithEvents lblDatePeriod As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents C1DockingTabPage1 As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents flxTableMap As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents tabTables As C1.Win.C1Command.C1DockingTab
    Friend WithEvents C1PrintDocument1 As C1.C1PrintDocument.C1PrintDocument
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(TableReport))
        Me.C1Sizer1 = New C1.Win.C1Sizer.C1Sizer
        Me.tabTables = New C1.Win.C1Command.C1DockingTab
        Me.C1DockingTabPage1 = New C1.Win.C1Command.C1DockingTabPage
        Me.flxTableMap = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.btnClose = New System.Windows.Forms.Button
        Me.lblDatePeriod = New System.Windows.Forms.Label
        Me.lblDisplayDate = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnPrintAll = New System.Windows.Forms.Button
        Me.btnPrintSelected = New System.Windows.Forms.Button
        Me.btnNext = New System.Windows.Forms.Button
        Me.btnPrevious = New System.Windows.Forms.Button
        Me.C1PrintDocument1 = New C1.C1PrintDocument.C1PrintDocument
        CType(Me.C1Sizer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1Sizer1.SuspendLayout()
        CType(Me.tabTables, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabTables.SuspendLayout()
        Me.C1DockingTabPage1.SuspendLayout()
        CType(Me.flxTableMap, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'C1Sizer1
        '
        Me.C1Sizer1.AllowDrop = True
        Me.C1Sizer1.Controls.Add(Me.tabTables)
        Me.C1Sizer1.Controls.Add(Me.btnClose)
        Me.C1Sizer1.Controls.Add(Me.lblDatePeriod)
        Me.C1Sizer1.Controls.Add(Me.lblDisplayDate)
        Me.C1Sizer1.Controls.Add(Me.Label2)
        Me.C1Sizer1.Controls.Add(Me.Label1)
        Me.C1Sizer1.Controls.Add(Me.btnPrintAll)
        Me.C1Sizer1.Controls.Add(Me.btnPrintSelected)
        Me.C1Sizer1.Controls.Add(Me.btnNext)
        Me.C1Sizer1.Controls.Add(Me.btnPrevious)
        Me.C1Sizer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1Sizer1.GridDefinition = "3.29218106995885:False:True;3.29218106995885:False:True;78.1893004115226:False:Fa" & _
            "lse;4.11522633744856:False:True;4.73251028806584:False:True;0.617283950617284:Fa" & _
            "lse:True;" & vbTab & "10.1910828025478:False:True;1.7515923566879:False:True;12.8980891719" & _
            "745:False:True;8.9171974522293:False:True;11.9426751592357:False:True;2.70700636" & _
            "942675:False:True;8.75796178343949:False:True;23.7261146496815:False:False;11.94" & _
            "26751592357:False:True;0.159235668789809:False:True;"
        Me.C1Sizer1.Location = New System.Drawing.Point(0, 0)
        Me.C1Sizer1.Name = "C1Sizer1"
        Me.C1Sizer1.Size = New System.Drawing.Size(628, 486)
        Me.C1Sizer1.TabIndex = 0
        Me.C1Sizer1.TabStop = False
        '
        'tabTables
        '
        Me.tabTables.Controls.Add(Me.C1DockingTabPage1)
        Me.tabTables.Location = New System.Drawing.Point(4, 44)
        Me.tabTables.Name = "tabTables"
        Me.tabTables.SelectedIndex = 0
        Me.tabTables.Size = New System.Drawing.Size(615, 380)
        Me.tabTables.TabIndex = 50
        Me.tabTables.TabStyle = C1.Win.C1Command.TabStyleEnum.Classic
        '
        'C1DockingTabPage1
        '
        Me.C1DockingTabPage1.Controls.Add(Me.flxTableMap)
        Me.C1DockingTabPage1.ImageIndex = -1
        Me.C1DockingTabPage1.Location = New System.Drawing.Point(2, 25)
        Me.C1DockingTabPage1.Name = "C1DockingTabPage1"
        Me.C1DockingTabPage1.Size = New System.Drawing.Size(609, 351)
        Me.C1DockingTabPage1.TabIndex = 0
        Me.C1DockingTabPage1.Text = "Page1"
        '
        'flxTableMap
        '
        Me.flxTableMap.BackColor = System.Drawing.SystemColors.Window
        Me.flxTableMap.ColumnInfo = "10,1,0,0,0,85,Columns:"
        Me.flxTableMap.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flxTableMap.Location = New System.Drawing.Point(0, 0)
        Me.flxTableMap.Name = "flxTableMap"
        Me.flxTableMap.Size = New System.Drawing.Size(609, 351)
        Me.flxTableMap.Styles = New C1.Win.C1FlexGrid.CellStyleCollection("Normal{Font:Microsoft Sans Serif, 8.25pt;}" & vbTab & _
            "Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}" & vbTab & _
            "Highlight{BackColor:Highlight;ForeColor:HighlightText;}" & vbTab & _
            "Search{BackColor:Highlight;ForeColor:HighlightText;}" & vbTab & _
            "Frozen{BackColor:Beige;}" & vbTab & _
            "EmptyArea{BackColor:AppWorkspace;Border:Flat,1,ControlDarkDark,Both;}" & vbTab & _
            "GrandTotal{BackColor:Black;ForeColor:White;}" & vbTab & _
            "Subtotal0{BackColor:ControlDarkDark;ForeColor:White;}" & vbTab & _
            "Subtotal1{BackColor:ControlDarkDark;ForeColor:White;}" & vbTab & _
            "Subtotal2{BackColor:ControlDarkDark;ForeColor:White;}" & vbTab & _
            "Subtotal3{BackColor:ControlDarkDark;ForeColor:White;}" & vbTab & _
            "Subtotal4{BackColor:ControlDarkDark;ForeColor:White;}" & vbTab & _
            "Subtotal5{BackColor:ControlDarkDark;ForeColor:White;}" & vbTab)
        Me.flxTableMap.TabIndex = 0
        '
        'btnClose
        '
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnClose.Location = New System.Drawing.Point(544, 452)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.TabIndex = 49
        Me.btnClose.Text = "&Close"
        '
        'lblDatePeriod
        '
        Me.lblDatePeriod.Location = New System.Drawing.Point(87, 24)
        Me.lblDatePeriod.Name = "lblDatePeriod"
        Me.lblDatePeriod.Size = New System.Drawing.Size(241, 16)
        Me.lblDatePeriod.TabIndex = 48
        Me.lblDatePeriod.Text = "Jan 1, 2004     to     Mar 1, 2004"
        '
        'lblDisplayDate
        '
        Me.lblDisplayDate.Location = New System.Drawing.Point(72, 428)
        Me.lblDisplayDate.Name = "lblDisplayDate"
        Me.lblDisplayDate.Size = New System.Drawing.Size(96, 20)
        Me.lblDisplayDate.TabIndex = 47
        Me.lblDisplayDate.Text = "DATE"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(4, 428)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 20)
        Me.Label2.TabIndex = 46
        Me.Label2.Text = "Displaying:"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(4, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(79, 16)
        Me.Label1.TabIndex = 45
        Me.Label1.Text = "For the period:"
        '
        'btnPrintAll
        '
        Me.btnPrintAll.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnPrintAll.Location = New System.Drawing.Point(311, 452)
        Me.btnPrintAll.Name = "btnPrintAll"
        Me.btnPrintAll.Size = New System.Drawing.Size(76, 23)
        Me.btnPrintAll.TabIndex = 44
        Me.btnPrintAll.Text = "Print All"
        Me.btnPrintAll.Visible = False
        '
        'btnPrintSelected
        '
        Me.btnPrintSelected.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnPrintSelected.Location = New System.Drawing.Point(232, 452)
        Me.btnPrintSelected.Name = "btnPrintSelected"
        Me.btnPrintSelected.TabIndex = 43
        Me.btnPrintSelected.Text = "&Print"
        '
        'btnNext
        '
        Me.btnNext.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnNext.Location = New System.Drawing.Point(87, 452)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(81, 23)
        Me.btnNext.TabIndex = 41
        Me.btnNext.Text = "&Next Day"
        '
        'btnPrevious
        '
        Me.btnPrevious.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnPrevious.Location = New System.Drawing.Point(4, 452)
        Me.btnPrevious.Name = "btnPrevious"
        Me.btnPrevious.Size = New System.Drawing.Size(79, 23)
        Me.btnPrevious.TabIndex = 40
        Me.btnPrevious.Text = "Previous &Day"
        '
        'C1PrintDocument1
        '
        Me.C1PrintDocument1.C1DPageSettings = "color:False;landscape:False;margins:100,100,100,100;papersize:850,1100,TABlAHQAdA" & _
            "BlAHIA"
        Me.C1PrintDocument1.ColumnSpacingStr = "0.5in"
        Me.C1PrintDocument1.ColumnSpacingUnit.DefaultType = True
        Me.C1PrintDocument1.ColumnSpacingUnit.UnitValue = "0.5in"
        Me.C1PrintDocument1.DefaultUnit = C1.C1PrintDocument.UnitTypeEnum.Inch
        Me.C1PrintDocument1.DocumentName = ""
        '
        'TableReport
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(628, 486)
        Me.Controls.Add(Me.C1Sizer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "TableReport"
        Me.Text = "TableReport"
        CType(Me.C1Sizer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1Sizer1.ResumeLayout(False)
        CType(Me.tabTables, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabTables.ResumeLayout(False)
        Me.C1DockingTabPage1.ResumeLayout(False)
        CType(Me.flxTableMap, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
