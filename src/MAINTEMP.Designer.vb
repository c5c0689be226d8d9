<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MAINTEMP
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
    Friend WithEvents AxKDPhone1 As AxKDTele.AxKDPhone
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents optPending As System.Windows.Forms.RadioButton
    Friend WithEvents optCancelled As System.Windows.Forms.RadioButton
    Friend WithEvents optCompleted As System.Windows.Forms.RadioButton
    Friend WithEvents optSeated As System.Windows.Forms.RadioButton
    Friend WithEvents optArrived As System.Windows.Forms.RadioButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents optTodayPlus10 As System.Windows.Forms.RadioButton
    Friend WithEvents optTodayPlus9 As System.Windows.Forms.RadioButton
    Friend WithEvents optTodayPlus8 As System.Windows.Forms.RadioButton
    Friend WithEvents optTodayPlus7 As System.Windows.Forms.RadioButton
    Friend WithEvents optTodayPlus6 As System.Windows.Forms.RadioButton
    Friend WithEvents optTodayPlus5 As System.Windows.Forms.RadioButton
    Friend WithEvents optTodayPlus4 As System.Windows.Forms.RadioButton
    Friend WithEvents optTodayPlus3 As System.Windows.Forms.RadioButton
    Friend WithEvents optTodayPlus2 As System.Windows.Forms.RadioButton
    Friend WithEvents optTodayPlus1 As System.Windows.Forms.RadioButton
    Friend WithEvents optToday As System.Windows.Forms.RadioButton
    Friend WithEvents lblToday As System.Windows.Forms.Label
    Friend WithEvents lblTodayIs As System.Windows.Forms.Label
    Friend WithEvents btnWalkin As System.Windows.Forms.Button
    Friend WithEvents lblReservationsFor As System.Windows.Forms.Label
    Friend WithEvents lblReservationDate As System.Windows.Forms.Label
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents flxReservations As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents optDetail As System.Windows.Forms.RadioButton
    Friend WithEvents optSummary As System.Windows.Forms.RadioButton
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cdteReservation As C1.Win.C1Input.C1DateEdit

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(MAINTEMP))
        Me.AxKDPhone1 = New AxKDTele.AxKDPhone
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.optPending = New System.Windows.Forms.RadioButton
        Me.optCancelled = New System.Windows.Forms.RadioButton
        Me.optCompleted = New System.Windows.Forms.RadioButton
        Me.optSeated = New System.Windows.Forms.RadioButton
        Me.optArrived = New System.Windows.Forms.RadioButton
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.optTodayPlus10 = New System.Windows.Forms.RadioButton
        Me.optTodayPlus9 = New System.Windows.Forms.RadioButton
        Me.optTodayPlus8 = New System.Windows.Forms.RadioButton
        Me.optTodayPlus7 = New System.Windows.Forms.RadioButton
        Me.optTodayPlus6 = New System.Windows.Forms.RadioButton
        Me.optTodayPlus5 = New System.Windows.Forms.RadioButton
        Me.optTodayPlus4 = New System.Windows.Forms.RadioButton
        Me.optTodayPlus3 = New System.Windows.Forms.RadioButton
        Me.optTodayPlus2 = New System.Windows.Forms.RadioButton
        Me.optTodayPlus1 = New System.Windows.Forms.RadioButton
        Me.optToday = New System.Windows.Forms.RadioButton
        Me.lblToday = New System.Windows.Forms.Label
        Me.lblTodayIs = New System.Windows.Forms.Label
        Me.btnWalkin = New System.Windows.Forms.Button
        Me.lblReservationsFor = New System.Windows.Forms.Label
        Me.lblReservationDate = New System.Windows.Forms.Label
        Me.btnEdit = New System.Windows.Forms.Button
        Me.btnNew = New System.Windows.Forms.Button
        Me.flxReservations = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.optDetail = New System.Windows.Forms.RadioButton
        Me.optSummary = New System.Windows.Forms.RadioButton
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.cdteReservation = New C1.Win.C1Input.C1DateEdit
        CType(Me.AxKDPhone1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.flxReservations, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cdteReservation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'AxKDPhone1
        '
        Me.AxKDPhone1.Enabled = True
        Me.AxKDPhone1.Location = New System.Drawing.Point(504, 568)
        Me.AxKDPhone1.Name = "AxKDPhone1"
        Me.AxKDPhone1.OcxState = CType(resources.GetObject("AxKDPhone1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxKDPhone1.Size = New System.Drawing.Size(27, 27)
        Me.AxKDPhone1.TabIndex = 51
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.optPending)
        Me.Panel2.Controls.Add(Me.optCancelled)
        Me.Panel2.Controls.Add(Me.optCompleted)
        Me.Panel2.Controls.Add(Me.optSeated)
        Me.Panel2.Controls.Add(Me.optArrived)
        Me.Panel2.Location = New System.Drawing.Point(64, 564)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(408, 24)
        Me.Panel2.TabIndex = 49
        '
        'optPending
        '
        Me.optPending.Location = New System.Drawing.Point(0, 0)
        Me.optPending.Name = "optPending"
        Me.optPending.Size = New System.Drawing.Size(72, 24)
        Me.optPending.TabIndex = 21
        Me.optPending.Text = "Pending"
        '
        'optCancelled
        '
        Me.optCancelled.Location = New System.Drawing.Point(328, 0)
        Me.optCancelled.Name = "optCancelled"
        Me.optCancelled.Size = New System.Drawing.Size(80, 24)
        Me.optCancelled.TabIndex = 19
        Me.optCancelled.Text = "Cancelled"
        '
        'optCompleted
        '
        Me.optCompleted.Location = New System.Drawing.Point(240, 0)
        Me.optCompleted.Name = "optCompleted"
        Me.optCompleted.Size = New System.Drawing.Size(80, 24)
        Me.optCompleted.TabIndex = 20
        Me.optCompleted.Text = "Completed"
        '
        'optSeated
        '
        Me.optSeated.Location = New System.Drawing.Point(160, 0)
        Me.optSeated.Name = "optSeated"
        Me.optSeated.Size = New System.Drawing.Size(72, 24)
        Me.optSeated.TabIndex = 18
        Me.optSeated.Text = "Seated"
        '
        'optArrived
        '
        Me.optArrived.Location = New System.Drawing.Point(80, 0)
        Me.optArrived.Name = "optArrived"
        Me.optArrived.Size = New System.Drawing.Size(72, 24)
        Me.optArrived.TabIndex = 17
        Me.optArrived.Text = "Arrived"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.cdteReservation)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.optTodayPlus10)
        Me.Panel1.Controls.Add(Me.optTodayPlus9)
        Me.Panel1.Controls.Add(Me.optTodayPlus8)
        Me.Panel1.Controls.Add(Me.optTodayPlus7)
        Me.Panel1.Controls.Add(Me.optTodayPlus6)
        Me.Panel1.Controls.Add(Me.optTodayPlus5)
        Me.Panel1.Controls.Add(Me.optTodayPlus4)
        Me.Panel1.Controls.Add(Me.optTodayPlus3)
        Me.Panel1.Controls.Add(Me.optTodayPlus2)
        Me.Panel1.Controls.Add(Me.optTodayPlus1)
        Me.Panel1.Controls.Add(Me.optToday)
        Me.Panel1.Controls.Add(Me.lblToday)
        Me.Panel1.Controls.Add(Me.lblTodayIs)
        Me.Panel1.Location = New System.Drawing.Point(536, 84)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(160, 404)
        Me.Panel1.TabIndex = 48
        '
        'Label7
        '
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label7.Location = New System.Drawing.Point(8, 332)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(144, 1)
        Me.Label7.TabIndex = 46
        '
        'Label6
        '
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label6.Location = New System.Drawing.Point(8, 68)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(144, 1)
        Me.Label6.TabIndex = 45
        '
        'optTodayPlus10
        '
        Me.optTodayPlus10.Location = New System.Drawing.Point(8, 300)
        Me.optTodayPlus10.Name = "optTodayPlus10"
        Me.optTodayPlus10.Size = New System.Drawing.Size(144, 24)
        Me.optTodayPlus10.TabIndex = 12
        Me.optTodayPlus10.Text = "RadioButton13"
        '
        'optTodayPlus9
        '
        Me.optTodayPlus9.Location = New System.Drawing.Point(8, 276)
        Me.optTodayPlus9.Name = "optTodayPlus9"
        Me.optTodayPlus9.Size = New System.Drawing.Size(144, 24)
        Me.optTodayPlus9.TabIndex = 11
        Me.optTodayPlus9.Text = "RadioButton12"
        '
        'optTodayPlus8
        '
        Me.optTodayPlus8.Location = New System.Drawing.Point(8, 252)
        Me.optTodayPlus8.Name = "optTodayPlus8"
        Me.optTodayPlus8.Size = New System.Drawing.Size(144, 24)
        Me.optTodayPlus8.TabIndex = 10
        Me.optTodayPlus8.Text = "RadioButton11"
        '
        'optTodayPlus7
        '
        Me.optTodayPlus7.Location = New System.Drawing.Point(8, 228)
        Me.optTodayPlus7.Name = "optTodayPlus7"
        Me.optTodayPlus7.Size = New System.Drawing.Size(144, 24)
        Me.optTodayPlus7.TabIndex = 9
        Me.optTodayPlus7.Text = "RadioButton10"
        '
        'optTodayPlus6
        '
        Me.optTodayPlus6.Location = New System.Drawing.Point(8, 204)
        Me.optTodayPlus6.Name = "optTodayPlus6"
        Me.optTodayPlus6.Size = New System.Drawing.Size(144, 24)
        Me.optTodayPlus6.TabIndex = 8
        Me.optTodayPlus6.Text = "RadioButton9"
        '
        'optTodayPlus5
        '
        Me.optTodayPlus5.Location = New System.Drawing.Point(8, 180)
        Me.optTodayPlus5.Name = "optTodayPlus5"
        Me.optTodayPlus5.Size = New System.Drawing.Size(144, 24)
        Me.optTodayPlus5.TabIndex = 7
        Me.optTodayPlus5.Text = "RadioButton8"
        '
        'optTodayPlus4
        '
        Me.optTodayPlus4.Location = New System.Drawing.Point(8, 156)
        Me.optTodayPlus4.Name = "optTodayPlus4"
        Me.optTodayPlus4.Size = New System.Drawing.Size(144, 24)
        Me.optTodayPlus4.TabIndex = 6
        Me.optTodayPlus4.Text = "RadioButton7"
        '
        'optTodayPlus3
        '
        Me.optTodayPlus3.Location = New System.Drawing.Point(8, 132)
        Me.optTodayPlus3.Name = "optTodayPlus3"
        Me.optTodayPlus3.Size = New System.Drawing.Size(144, 24)
        Me.optTodayPlus3.TabIndex = 5
        Me.optTodayPlus3.Text = "RadioButton6"
        '
        'optTodayPlus2
        '
        Me.optTodayPlus2.Location = New System.Drawing.Point(8, 108)
        Me.optTodayPlus2.Name = "optTodayPlus2"
        Me.optTodayPlus2.Size = New System.Drawing.Size(144, 24)
        Me.optTodayPlus2.TabIndex = 4
        Me.optTodayPlus2.Text = "RadioButton5"
        '
        'optTodayPlus1
        '
        Me.optTodayPlus1.Location = New System.Drawing.Point(8, 84)
        Me.optTodayPlus1.Name = "optTodayPlus1"
        Me.optTodayPlus1.Size = New System.Drawing.Size(144, 24)
        Me.optTodayPlus1.TabIndex = 3
        Me.optTodayPlus1.Text = "RadioButton4"
        '
        'optToday
        '
        Me.optToday.Location = New System.Drawing.Point(8, 44)
        Me.optToday.Name = "optToday"
        Me.optToday.Size = New System.Drawing.Size(144, 24)
        Me.optToday.TabIndex = 2
        Me.optToday.Text = "Today"
        '
        'lblToday
        '
        Me.lblToday.Location = New System.Drawing.Point(8, 20)
        Me.lblToday.Name = "lblToday"
        Me.lblToday.Size = New System.Drawing.Size(144, 16)
        Me.lblToday.TabIndex = 33
        Me.lblToday.Text = "Tuesday May 27th 2003"
        '
        'lblTodayIs
        '
        Me.lblTodayIs.Location = New System.Drawing.Point(8, 4)
        Me.lblTodayIs.Name = "lblTodayIs"
        Me.lblTodayIs.Size = New System.Drawing.Size(100, 16)
        Me.lblTodayIs.TabIndex = 32
        Me.lblTodayIs.Text = "Today is:"
        '
        'btnWalkin
        '
        Me.btnWalkin.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnWalkin.Location = New System.Drawing.Point(548, 564)
        Me.btnWalkin.Name = "btnWalkin"
        Me.btnWalkin.Size = New System.Drawing.Size(140, 23)
        Me.btnWalkin.TabIndex = 50
        Me.btnWalkin.Text = "&Walk-in"
        '
        'lblReservationsFor
        '
        Me.lblReservationsFor.Location = New System.Drawing.Point(64, 92)
        Me.lblReservationsFor.Name = "lblReservationsFor"
        Me.lblReservationsFor.Size = New System.Drawing.Size(200, 16)
        Me.lblReservationsFor.TabIndex = 46
        Me.lblReservationsFor.Text = "Reservations For:"
        '
        'lblReservationDate
        '
        Me.lblReservationDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReservationDate.Location = New System.Drawing.Point(64, 108)
        Me.lblReservationDate.Name = "lblReservationDate"
        Me.lblReservationDate.Size = New System.Drawing.Size(200, 16)
        Me.lblReservationDate.TabIndex = 44
        Me.lblReservationDate.Text = "Wednesday May 28th 2003"
        '
        'btnEdit
        '
        Me.btnEdit.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnEdit.Location = New System.Drawing.Point(548, 532)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(140, 23)
        Me.btnEdit.TabIndex = 45
        Me.btnEdit.Text = "&Change Reservation"
        '
        'btnNew
        '
        Me.btnNew.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnNew.Location = New System.Drawing.Point(548, 500)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(140, 23)
        Me.btnNew.TabIndex = 43
        Me.btnNew.Text = "&New Reservation"
        '
        'flxReservations
        '
        Me.flxReservations.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.flxReservations.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.RestrictAll
        Me.flxReservations.BackColor = System.Drawing.SystemColors.Info
        Me.flxReservations.ColumnInfo = "5,0,0,0,0,75,Columns:"
        Me.flxReservations.ExtendLastCol = True
        Me.flxReservations.ForeColor = System.Drawing.SystemColors.WindowText
        Me.flxReservations.Location = New System.Drawing.Point(64, 124)
        Me.flxReservations.Name = "flxReservations"
        Me.flxReservations.Rows.Count = 0
        Me.flxReservations.Rows.Fixed = 0
        Me.flxReservations.Size = New System.Drawing.Size(464, 436)
        Me.flxReservations.Styles = New C1.Win.C1FlexGrid.CellStyleCollection("Normal{BackColor:Info;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Fixed{BackColor:Control;Fore" & _
            "Color:ControlText;Border:Flat,1,ControlDark,Both;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Highlight{BackColor:Khaki;ForeColor:Black;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Se" & _
            "arch{BackColor:Highlight;ForeColor:HighlightText;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Frozen{BackColor:Beige;}" & Global.Microsoft.VisualBasic.ChrW(9) & _
            "EmptyArea{BackColor:AppWorkspace;Border:Flat,1,ControlDarkDark,Both;}" & Global.Microsoft.VisualBasic.ChrW(9) & "GrandTotal{BackColor:Black;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Su" & _
            "btotal0{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal1{BackColor:ControlDarkDark;ForeColor" & _
            ":White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal2{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal3{BackColor:" & _
            "ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal4{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & _
            "Subtotal5{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "")
        Me.flxReservations.TabIndex = 40
        '
        'optDetail
        '
        Me.optDetail.Location = New System.Drawing.Point(376, 100)
        Me.optDetail.Name = "optDetail"
        Me.optDetail.Size = New System.Drawing.Size(96, 24)
        Me.optDetail.TabIndex = 39
        Me.optDetail.Text = "Detail"
        '
        'optSummary
        '
        Me.optSummary.Location = New System.Drawing.Point(280, 100)
        Me.optSummary.Name = "optSummary"
        Me.optSummary.Size = New System.Drawing.Size(96, 24)
        Me.optSummary.TabIndex = 38
        Me.optSummary.Text = "Summary"
        '
        'Label8
        '
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label8.Location = New System.Drawing.Point(8, 392)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(144, 2)
        Me.Label8.TabIndex = 50
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 344)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(136, 16)
        Me.Label1.TabIndex = 48
        Me.Label1.Text = "Change date to:"
        '
        'cdteReservation
        '
        Me.cdteReservation.Calendar.CalendarDimensions = New System.Drawing.Size(1, 2)
        Me.cdteReservation.Calendar.ScrollChange = 1
        Me.cdteReservation.Calendar.ShowClearButton = False
        Me.cdteReservation.Calendar.ShowTodayButton = False
        Me.cdteReservation.Calendar.ShowTodayCircle = False
        Me.cdteReservation.CustomFormat = "dd MMM yyyy"
        Me.cdteReservation.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.cdteReservation.Location = New System.Drawing.Point(8, 360)
        Me.cdteReservation.Name = "cdteReservation"
        Me.cdteReservation.Size = New System.Drawing.Size(136, 20)
        Me.cdteReservation.TabIndex = 49
        Me.cdteReservation.Tag = Nothing
        Me.cdteReservation.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.DropDown
        '
        'MAINTEMP
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(760, 678)
        Me.Controls.Add(Me.AxKDPhone1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnWalkin)
        Me.Controls.Add(Me.lblReservationsFor)
        Me.Controls.Add(Me.lblReservationDate)
        Me.Controls.Add(Me.btnEdit)
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.flxReservations)
        Me.Controls.Add(Me.optDetail)
        Me.Controls.Add(Me.optSummary)
        Me.Name = "MAINTEMP"
        Me.Text = "MAINTEMP"
        CType(Me.AxKDPhone1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.flxReservations, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cdteReservation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
