Partial Class search

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnSelect As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblLine As System.Windows.Forms.Label
    Friend WithEvents btnFind As System.Windows.Forms.Button
    Friend WithEvents flxCustomers As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents lblFirstName As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ctxtFirstName As C1.Win.C1Input.C1TextBox
    Friend WithEvents ctxtAreaCode As C1.Win.C1Input.C1TextBox
    Friend WithEvents ctxtAddress As C1.Win.C1Input.C1TextBox
    Friend WithEvents ctxtLastName As C1.Win.C1Input.C1TextBox
    Friend WithEvents ctxtPhoneNumber As C1.Win.C1Input.C1TextBox
    Friend WithEvents lblCustomersFound As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(search))
        Me.lblFirstName = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblLine = New System.Windows.Forms.Label
        Me.flxCustomers = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.btnSelect = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.ctxtFirstName = New C1.Win.C1Input.C1TextBox
        Me.ctxtAreaCode = New C1.Win.C1Input.C1TextBox
        Me.ctxtAddress = New C1.Win.C1Input.C1TextBox
        Me.btnFind = New System.Windows.Forms.Button
        Me.ctxtLastName = New C1.Win.C1Input.C1TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.ctxtPhoneNumber = New C1.Win.C1Input.C1TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblCustomersFound = New System.Windows.Forms.Label
        CType(Me.flxCustomers, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtFirstName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAreaCode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAddress, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtLastName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtPhoneNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblFirstName
        '
        Me.lblFirstName.Location = New System.Drawing.Point(16, 16)
        Me.lblFirstName.Name = "lblFirstName"
        Me.lblFirstName.Size = New System.Drawing.Size(96, 16)
        Me.lblFirstName.TabIndex = 0
        Me.lblFirstName.Text = "First Name"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(104, 16)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Phone (Area Code)"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(16, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(96, 16)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Address"
        '
        'lblLine
        '
        Me.lblLine.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLine.Location = New System.Drawing.Point(16, 128)
        Me.lblLine.Name = "lblLine"
        Me.lblLine.Size = New System.Drawing.Size(512, 1)
        Me.lblLine.TabIndex = 3
        '
        'flxCustomers
        '
        Me.flxCustomers.BackColor = System.Drawing.SystemColors.Window
        Me.flxCustomers.ColumnInfo = "0,0,0,0,0,85,Columns:"
        Me.flxCustomers.Location = New System.Drawing.Point(16, 144)
        Me.flxCustomers.Name = "flxCustomers"
        Me.flxCustomers.Rows.Count = 1
        Me.flxCustomers.Size = New System.Drawing.Size(512, 136)
        Me.flxCustomers.Styles = New C1.Win.C1FlexGrid.CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}" & vbTab & _
                "Highlight{BackColor:Khaki;ForeColor:Black;}" & vbTab & "Search{BackColor:Highlight;ForeColor:High" & _
                "lightText;}" & vbTab & "Frozen{BackColor:Beige;}" & vbTab & "EmptyArea{BackColor:AppWorkspace;Border:Fl" & _
                "at,1,ControlDarkDark,Both;}" & vbTab & "GrandTotal{BackColor:Black;ForeColor:White;" & _
                "}" & vbTab & "Subtotal0{BackColor:ControlDarkDark;ForeColor:White;}" & vbTab & "Subtotal1{BackColor:" & _
                "ControlDarkDark;ForeColor:White;}" & vbTab & "Subtotal2{BackColor:ControlDarkDark;ForeColo" & _
                "r:White;}" & vbTab & "Subtotal3{BackColor:ControlDarkDark;ForeColor:White;}" & vbTab & "Subtotal4{BackCo" & _
                "lor:ControlDarkDark;ForeColor:White;}" & vbTab & "Subtotal5{BackColor:ControlDarkDark;ForeC" & _
                "olor:White;}" & vbTab)
        Me.flxCustomers.TabIndex = 6
        '
        'btnSelect
        '
        Me.btnSelect.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSelect.Location = New System.Drawing.Point(368, 296)
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.TabIndex = 7
        Me.btnSelect.Text = "&Select"
        '
        'btnCancel
        '
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCancel.Location = New System.Drawing.Point(456, 296)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.TabIndex = 8
        Me.btnCancel.Text = "&Cancel"
        '
        'ctxtFirstName
        '
        Me.ctxtFirstName.Location = New System.Drawing.Point(120, 16)
        Me.ctxtFirstName.Name = "ctxtFirstName"
        Me.ctxtFirstName.Size = New System.Drawing.Size(160, 19)
        Me.ctxtFirstName.TabIndex = 0
        Me.ctxtFirstName.Tag = Nothing
        '
        'ctxtAreaCode
        '
        Me.ctxtAreaCode.Location = New System.Drawing.Point(120, 64)
        Me.ctxtAreaCode.Name = "ctxtAreaCode"
        Me.ctxtAreaCode.Size = New System.Drawing.Size(56, 19)
        Me.ctxtAreaCode.TabIndex = 3
        Me.ctxtAreaCode.Tag = Nothing
        '
        'ctxtAddress
        '
        Me.ctxtAddress.Location = New System.Drawing.Point(120, 40)
        Me.ctxtAddress.Name = "ctxtAddress"
        Me.ctxtAddress.Size = New System.Drawing.Size(160, 19)
        Me.ctxtAddress.TabIndex = 2
        Me.ctxtAddress.Tag = Nothing
        '
        'btnFind
        '
        Me.btnFind.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnFind.Location = New System.Drawing.Point(16, 96)
        Me.btnFind.Name = "btnFind"
        Me.btnFind.TabIndex = 5
        Me.btnFind.Text = "&Find"
        '
        'ctxtLastName
        '
        Me.ctxtLastName.Location = New System.Drawing.Point(376, 16)
        Me.ctxtLastName.Name = "ctxtLastName"
        Me.ctxtLastName.Size = New System.Drawing.Size(152, 19)
        Me.ctxtLastName.TabIndex = 1
        Me.ctxtLastName.Tag = Nothing
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(288, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 16)
        Me.Label1.TabIndex = 40
        Me.Label1.Text = "Last Name"
        '
        'ctxtPhoneNumber
        '
        Me.ctxtPhoneNumber.Location = New System.Drawing.Point(376, 64)
        Me.ctxtPhoneNumber.Name = "ctxtPhoneNumber"
        Me.ctxtPhoneNumber.Size = New System.Drawing.Size(104, 19)
        Me.ctxtPhoneNumber.TabIndex = 4
        Me.ctxtPhoneNumber.Tag = Nothing
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(288, 64)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(88, 16)
        Me.Label4.TabIndex = 42
        Me.Label4.Text = "Phone (Number)"
        '
        'lblCustomersFound
        '
        Me.lblCustomersFound.Location = New System.Drawing.Point(16, 296)
        Me.lblCustomersFound.Name = "lblCustomersFound"
        Me.lblCustomersFound.Size = New System.Drawing.Size(344, 16)
        Me.lblCustomersFound.TabIndex = 44
        '
        'search
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(544, 325)
        Me.Controls.Add(Me.lblCustomersFound)
        Me.Controls.Add(Me.ctxtPhoneNumber)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ctxtLastName)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnFind)
        Me.Controls.Add(Me.ctxtAddress)
        Me.Controls.Add(Me.ctxtAreaCode)
        Me.Controls.Add(Me.ctxtFirstName)
        Me.Controls.Add(Me.btnSelect)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.flxCustomers)
        Me.Controls.Add(Me.lblLine)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblFirstName)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "search"
        Me.ShowInTaskbar = False
        Me.Text = "Find A Customer"
        CType(Me.flxCustomers, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtFirstName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAreaCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAddress, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtLastName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtPhoneNumber, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
