<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRate
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtDst = New System.Windows.Forms.TextBox()
        Me.txtCOD = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dpPickup = New System.Windows.Forms.DateTimePicker()
        Me.dgFreight = New System.Windows.Forms.DataGridView()
        Me.colClass = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.colWt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRateAt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCwt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colFrt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtOrgTerm = New System.Windows.Forms.TextBox()
        Me.txtDstTerm = New System.Windows.Forms.TextBox()
        Me.txtService = New System.Windows.Forms.TextBox()
        Me.dgAcc = New System.Windows.Forms.DataGridView()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtGross = New System.Windows.Forms.TextBox()
        Me.txtDisc = New System.Windows.Forms.TextBox()
        Me.txtNet = New System.Windows.Forms.TextBox()
        Me.txtAcc = New System.Windows.Forms.TextBox()
        Me.txtTotal = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtWt = New System.Windows.Forms.TextBox()
        Me.lblDef = New System.Windows.Forms.Label()
        Me.txtClass = New System.Windows.Forms.TextBox()
        Me.txtCost = New System.Windows.Forms.TextBox()
        Me.txtRate = New System.Windows.Forms.TextBox()
        Me.txtMsg = New System.Windows.Forms.TextBox()
        Me.txtDiscPC = New System.Windows.Forms.TextBox()
        Me.cboRB = New System.Windows.Forms.ComboBox()
        Me.txtOrg = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtNetMsg = New System.Windows.Forms.TextBox()
        Me.txtGT10k = New System.Windows.Forms.TextBox()
        Me.colAcc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colInclude = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colCharge = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPC = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colVal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMin = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMax = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dgFreight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgAcc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(4, 327)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(68, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "COD amount"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 153)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Destination"
        '
        'txtDst
        '
        Me.txtDst.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDst.Location = New System.Drawing.Point(78, 150)
        Me.txtDst.MaxLength = 6
        Me.txtDst.Name = "txtDst"
        Me.txtDst.Size = New System.Drawing.Size(100, 20)
        Me.txtDst.TabIndex = 2
        '
        'txtCOD
        '
        Me.txtCOD.Location = New System.Drawing.Point(78, 324)
        Me.txtCOD.Name = "txtCOD"
        Me.txtCOD.Size = New System.Drawing.Size(78, 20)
        Me.txtCOD.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 235)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(66, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Pickup Date"
        '
        'dpPickup
        '
        Me.dpPickup.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dpPickup.Location = New System.Drawing.Point(78, 231)
        Me.dpPickup.Name = "dpPickup"
        Me.dpPickup.Size = New System.Drawing.Size(100, 20)
        Me.dpPickup.TabIndex = 3
        '
        'dgFreight
        '
        Me.dgFreight.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgFreight.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colClass, Me.colWt, Me.colRateAt, Me.colCwt, Me.colFrt})
        Me.dgFreight.Location = New System.Drawing.Point(217, 69)
        Me.dgFreight.Name = "dgFreight"
        Me.dgFreight.Size = New System.Drawing.Size(491, 252)
        Me.dgFreight.TabIndex = 4
        '
        'colClass
        '
        Me.colClass.HeaderText = "Class"
        Me.colClass.Items.AddRange(New Object() {"50", "55", "60", "65", "70", "77.5", "85", "92.5", "100", "110", "125", "150", "175", "200", "250", "300", "400", "500"})
        Me.colClass.Name = "colClass"
        Me.colClass.Width = 75
        '
        'colWt
        '
        Me.colWt.HeaderText = "Weight"
        Me.colWt.Name = "colWt"
        Me.colWt.Width = 75
        '
        'colRateAt
        '
        Me.colRateAt.HeaderText = "Rated At"
        Me.colRateAt.Name = "colRateAt"
        Me.colRateAt.ReadOnly = True
        Me.colRateAt.Width = 75
        '
        'colCwt
        '
        Me.colCwt.HeaderText = "Cost/Cwt"
        Me.colCwt.Name = "colCwt"
        Me.colCwt.ReadOnly = True
        '
        'colFrt
        '
        Me.colFrt.HeaderText = "Rate"
        Me.colFrt.Name = "colFrt"
        Me.colFrt.ReadOnly = True
        '
        'txtOrgTerm
        '
        Me.txtOrgTerm.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtOrgTerm.Location = New System.Drawing.Point(15, 95)
        Me.txtOrgTerm.Multiline = True
        Me.txtOrgTerm.Name = "txtOrgTerm"
        Me.txtOrgTerm.ReadOnly = True
        Me.txtOrgTerm.Size = New System.Drawing.Size(163, 45)
        Me.txtOrgTerm.TabIndex = 90
        '
        'txtDstTerm
        '
        Me.txtDstTerm.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDstTerm.Location = New System.Drawing.Point(15, 176)
        Me.txtDstTerm.Multiline = True
        Me.txtDstTerm.Name = "txtDstTerm"
        Me.txtDstTerm.ReadOnly = True
        Me.txtDstTerm.Size = New System.Drawing.Size(163, 45)
        Me.txtDstTerm.TabIndex = 91
        '
        'txtService
        '
        Me.txtService.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtService.Location = New System.Drawing.Point(15, 266)
        Me.txtService.Multiline = True
        Me.txtService.Name = "txtService"
        Me.txtService.ReadOnly = True
        Me.txtService.Size = New System.Drawing.Size(163, 55)
        Me.txtService.TabIndex = 92
        '
        'dgAcc
        '
        Me.dgAcc.AllowUserToAddRows = False
        Me.dgAcc.AllowUserToDeleteRows = False
        Me.dgAcc.AllowUserToResizeColumns = False
        Me.dgAcc.AllowUserToResizeRows = False
        Me.dgAcc.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgAcc.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colAcc, Me.colInclude, Me.colCharge, Me.colPC, Me.colVal, Me.colMin, Me.colMax})
        Me.dgAcc.Location = New System.Drawing.Point(12, 352)
        Me.dgAcc.Name = "dgAcc"
        Me.dgAcc.RowHeadersVisible = False
        Me.dgAcc.Size = New System.Drawing.Size(371, 167)
        Me.dgAcc.TabIndex = 93
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(504, 366)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(69, 13)
        Me.Label4.TabIndex = 94
        Me.Label4.Text = "Gross Freight"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(524, 396)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(49, 13)
        Me.Label5.TabIndex = 95
        Me.Label5.Text = "Discount"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(549, 426)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(24, 13)
        Me.Label7.TabIndex = 97
        Me.Label7.Text = "Net"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(507, 456)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(66, 13)
        Me.Label8.TabIndex = 98
        Me.Label8.Text = "Accessorials"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(505, 486)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(68, 13)
        Me.Label9.TabIndex = 99
        Me.Label9.Text = "Total Charge"
        '
        'txtGross
        '
        Me.txtGross.Location = New System.Drawing.Point(579, 363)
        Me.txtGross.Name = "txtGross"
        Me.txtGross.ReadOnly = True
        Me.txtGross.Size = New System.Drawing.Size(100, 20)
        Me.txtGross.TabIndex = 100
        Me.txtGross.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDisc
        '
        Me.txtDisc.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDisc.Location = New System.Drawing.Point(579, 393)
        Me.txtDisc.Name = "txtDisc"
        Me.txtDisc.ReadOnly = True
        Me.txtDisc.Size = New System.Drawing.Size(100, 13)
        Me.txtDisc.TabIndex = 101
        Me.txtDisc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtNet
        '
        Me.txtNet.Location = New System.Drawing.Point(579, 423)
        Me.txtNet.Name = "txtNet"
        Me.txtNet.ReadOnly = True
        Me.txtNet.Size = New System.Drawing.Size(100, 20)
        Me.txtNet.TabIndex = 102
        Me.txtNet.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtAcc
        '
        Me.txtAcc.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtAcc.Location = New System.Drawing.Point(579, 453)
        Me.txtAcc.Name = "txtAcc"
        Me.txtAcc.ReadOnly = True
        Me.txtAcc.Size = New System.Drawing.Size(100, 13)
        Me.txtAcc.TabIndex = 103
        Me.txtAcc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotal
        '
        Me.txtTotal.Location = New System.Drawing.Point(579, 483)
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.ReadOnly = True
        Me.txtTotal.Size = New System.Drawing.Size(100, 20)
        Me.txtTotal.TabIndex = 104
        Me.txtTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(26, 23)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(50, 13)
        Me.Label6.TabIndex = 106
        Me.Label6.Text = "Rates for"
        '
        'txtWt
        '
        Me.txtWt.Location = New System.Drawing.Point(336, 324)
        Me.txtWt.Name = "txtWt"
        Me.txtWt.ReadOnly = True
        Me.txtWt.Size = New System.Drawing.Size(70, 20)
        Me.txtWt.TabIndex = 108
        Me.txtWt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDef
        '
        Me.lblDef.AutoSize = True
        Me.lblDef.Location = New System.Drawing.Point(256, 327)
        Me.lblDef.Name = "lblDef"
        Me.lblDef.Size = New System.Drawing.Size(74, 13)
        Me.lblDef.TabIndex = 107
        Me.lblDef.Text = "Deficit Weight"
        '
        'txtClass
        '
        Me.txtClass.Location = New System.Drawing.Point(412, 324)
        Me.txtClass.Name = "txtClass"
        Me.txtClass.ReadOnly = True
        Me.txtClass.Size = New System.Drawing.Size(70, 20)
        Me.txtClass.TabIndex = 109
        Me.txtClass.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCost
        '
        Me.txtCost.Location = New System.Drawing.Point(488, 324)
        Me.txtCost.Name = "txtCost"
        Me.txtCost.ReadOnly = True
        Me.txtCost.Size = New System.Drawing.Size(95, 20)
        Me.txtCost.TabIndex = 110
        Me.txtCost.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRate
        '
        Me.txtRate.Location = New System.Drawing.Point(589, 324)
        Me.txtRate.Name = "txtRate"
        Me.txtRate.ReadOnly = True
        Me.txtRate.Size = New System.Drawing.Size(90, 20)
        Me.txtRate.TabIndex = 111
        Me.txtRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtMsg
        '
        Me.txtMsg.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMsg.Location = New System.Drawing.Point(398, 366)
        Me.txtMsg.Name = "txtMsg"
        Me.txtMsg.ReadOnly = True
        Me.txtMsg.Size = New System.Drawing.Size(100, 13)
        Me.txtMsg.TabIndex = 112
        Me.txtMsg.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDiscPC
        '
        Me.txtDiscPC.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDiscPC.Location = New System.Drawing.Point(466, 396)
        Me.txtDiscPC.Name = "txtDiscPC"
        Me.txtDiscPC.ReadOnly = True
        Me.txtDiscPC.Size = New System.Drawing.Size(52, 13)
        Me.txtDiscPC.TabIndex = 113
        Me.txtDiscPC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cboRB
        '
        Me.cboRB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRB.FormattingEnabled = True
        Me.cboRB.Location = New System.Drawing.Point(78, 20)
        Me.cboRB.Name = "cboRB"
        Me.cboRB.Size = New System.Drawing.Size(404, 21)
        Me.cboRB.TabIndex = 114
        '
        'txtOrg
        '
        Me.txtOrg.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtOrg.Location = New System.Drawing.Point(78, 69)
        Me.txtOrg.MaxLength = 6
        Me.txtOrg.Name = "txtOrg"
        Me.txtOrg.Size = New System.Drawing.Size(100, 20)
        Me.txtOrg.TabIndex = 1
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(38, 72)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(34, 13)
        Me.Label10.TabIndex = 115
        Me.Label10.Text = "Origin"
        '
        'txtNetMsg
        '
        Me.txtNetMsg.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNetMsg.Location = New System.Drawing.Point(393, 426)
        Me.txtNetMsg.Name = "txtNetMsg"
        Me.txtNetMsg.ReadOnly = True
        Me.txtNetMsg.Size = New System.Drawing.Size(150, 13)
        Me.txtNetMsg.TabIndex = 116
        Me.txtNetMsg.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtGT10k
        '
        Me.txtGT10k.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtGT10k.Location = New System.Drawing.Point(398, 519)
        Me.txtGT10k.Name = "txtGT10k"
        Me.txtGT10k.ReadOnly = True
        Me.txtGT10k.Size = New System.Drawing.Size(281, 13)
        Me.txtGT10k.TabIndex = 117
        Me.txtGT10k.Text = "For shipments 10,000lbs and above, please call for a quote"
        Me.txtGT10k.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'colAcc
        '
        Me.colAcc.DataPropertyName = "AccDesc"
        Me.colAcc.HeaderText = "Accessorial"
        Me.colAcc.Name = "colAcc"
        Me.colAcc.ReadOnly = True
        Me.colAcc.Width = 200
        '
        'colInclude
        '
        Me.colInclude.DataPropertyName = "AccAuto"
        Me.colInclude.HeaderText = "Include?"
        Me.colInclude.Name = "colInclude"
        Me.colInclude.Width = 50
        '
        'colCharge
        '
        DataGridViewCellStyle1.Format = "C2"
        DataGridViewCellStyle1.NullValue = Nothing
        Me.colCharge.DefaultCellStyle = DataGridViewCellStyle1
        Me.colCharge.HeaderText = "Charge"
        Me.colCharge.Name = "colCharge"
        Me.colCharge.ReadOnly = True
        '
        'colPC
        '
        Me.colPC.DataPropertyName = "AccPC"
        Me.colPC.HeaderText = "PC"
        Me.colPC.Name = "colPC"
        Me.colPC.Visible = False
        '
        'colVal
        '
        Me.colVal.DataPropertyName = "AccValue"
        Me.colVal.HeaderText = "Val"
        Me.colVal.Name = "colVal"
        Me.colVal.Visible = False
        '
        'colMin
        '
        Me.colMin.DataPropertyName = "AccMin"
        Me.colMin.HeaderText = "Min"
        Me.colMin.Name = "colMin"
        Me.colMin.Visible = False
        '
        'colMax
        '
        Me.colMax.DataPropertyName = "AccMax"
        Me.colMax.HeaderText = "Max"
        Me.colMax.Name = "colMax"
        Me.colMax.Visible = False
        '
        'frmRate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(740, 544)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtGT10k)
        Me.Controls.Add(Me.txtNetMsg)
        Me.Controls.Add(Me.txtOrg)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.cboRB)
        Me.Controls.Add(Me.txtDiscPC)
        Me.Controls.Add(Me.txtMsg)
        Me.Controls.Add(Me.txtRate)
        Me.Controls.Add(Me.txtCost)
        Me.Controls.Add(Me.txtClass)
        Me.Controls.Add(Me.txtWt)
        Me.Controls.Add(Me.lblDef)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtTotal)
        Me.Controls.Add(Me.txtAcc)
        Me.Controls.Add(Me.txtNet)
        Me.Controls.Add(Me.txtDisc)
        Me.Controls.Add(Me.txtGross)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.dgAcc)
        Me.Controls.Add(Me.txtService)
        Me.Controls.Add(Me.txtDstTerm)
        Me.Controls.Add(Me.txtOrgTerm)
        Me.Controls.Add(Me.dgFreight)
        Me.Controls.Add(Me.dpPickup)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtCOD)
        Me.Controls.Add(Me.txtDst)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmRate"
        CType(Me.dgFreight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgAcc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtDst As System.Windows.Forms.TextBox
    Friend WithEvents txtCOD As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dpPickup As System.Windows.Forms.DateTimePicker
    Friend WithEvents dgFreight As System.Windows.Forms.DataGridView
    Friend WithEvents txtOrgTerm As System.Windows.Forms.TextBox
    Friend WithEvents txtDstTerm As System.Windows.Forms.TextBox
    Friend WithEvents txtService As System.Windows.Forms.TextBox
    Friend WithEvents dgAcc As System.Windows.Forms.DataGridView
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtGross As System.Windows.Forms.TextBox
    Friend WithEvents txtDisc As System.Windows.Forms.TextBox
    Friend WithEvents txtNet As System.Windows.Forms.TextBox
    Friend WithEvents txtAcc As System.Windows.Forms.TextBox
    Friend WithEvents txtTotal As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtWt As System.Windows.Forms.TextBox
    Friend WithEvents lblDef As System.Windows.Forms.Label
    Friend WithEvents txtClass As System.Windows.Forms.TextBox
    Friend WithEvents txtCost As System.Windows.Forms.TextBox
    Friend WithEvents txtRate As System.Windows.Forms.TextBox
    Friend WithEvents txtMsg As System.Windows.Forms.TextBox
    Friend WithEvents txtDiscPC As System.Windows.Forms.TextBox
    Friend WithEvents colClass As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents colWt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRateAt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCwt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colFrt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cboRB As System.Windows.Forms.ComboBox
    Friend WithEvents txtOrg As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtNetMsg As System.Windows.Forms.TextBox
    Friend WithEvents txtGT10k As System.Windows.Forms.TextBox
    Friend WithEvents colAcc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colInclude As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colCharge As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPC As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colVal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMin As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMax As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
