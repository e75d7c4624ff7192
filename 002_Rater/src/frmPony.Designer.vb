<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPony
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPony))
        Me.lblOrg = New System.Windows.Forms.Label()
        Me.lblDst = New System.Windows.Forms.Label()
        Me.txtPonyOrg = New System.Windows.Forms.TextBox()
        Me.txtPonyDst = New System.Windows.Forms.TextBox()
        Me.chkIB = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboRB = New System.Windows.Forms.ComboBox()
        Me.dgResults = New System.Windows.Forms.DataGridView()
        Me.colOrg = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDstFrom = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDstTo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colClass = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMin = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colL5C = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colM5C = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colM1M = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colM2M = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colM5M = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colM10M = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colM20M = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colM30M = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colM40M = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.clbClass = New System.Windows.Forms.CheckedListBox()
        Me.btnAllClasses = New System.Windows.Forms.Button()
        Me.chkCsv = New System.Windows.Forms.CheckBox()
        Me.btnClearClasses = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.chkConsolidate = New System.Windows.Forms.CheckBox()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        CType(Me.dgResults, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblOrg
        '
        Me.lblOrg.Location = New System.Drawing.Point(3, 40)
        Me.lblOrg.Name = "lblOrg"
        Me.lblOrg.Size = New System.Drawing.Size(62, 23)
        Me.lblOrg.TabIndex = 0
        Me.lblOrg.Text = "Origin"
        Me.lblOrg.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDst
        '
        Me.lblDst.Location = New System.Drawing.Point(189, 39)
        Me.lblDst.Name = "lblDst"
        Me.lblDst.Size = New System.Drawing.Size(65, 23)
        Me.lblDst.TabIndex = 1
        Me.lblDst.Text = "Destination"
        Me.lblDst.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPonyOrg
        '
        Me.txtPonyOrg.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPonyOrg.Location = New System.Drawing.Point(71, 42)
        Me.txtPonyOrg.Name = "txtPonyOrg"
        Me.txtPonyOrg.Size = New System.Drawing.Size(100, 20)
        Me.txtPonyOrg.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.txtPonyOrg, "Enter the full 5 digit origin zip code" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(or the d" & _
                "estination zip code if inbound)")
        '
        'txtPonyDst
        '
        Me.txtPonyDst.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPonyDst.Location = New System.Drawing.Point(260, 41)
        Me.txtPonyDst.Multiline = True
        Me.txtPonyDst.Name = "txtPonyDst"
        Me.txtPonyDst.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtPonyDst.Size = New System.Drawing.Size(142, 91)
        Me.txtPonyDst.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.txtPonyDst, resources.GetString("txtPonyDst.ToolTip"))
        '
        'chkIB
        '
        Me.chkIB.AutoSize = True
        Me.chkIB.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkIB.Location = New System.Drawing.Point(68, 68)
        Me.chkIB.Name = "chkIB"
        Me.chkIB.Size = New System.Drawing.Size(103, 17)
        Me.chkIB.TabIndex = 2
        Me.chkIB.Text = "Inbound freight?"
        Me.chkIB.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkIB.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Ratebase"
        '
        'cboRB
        '
        Me.cboRB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRB.FormattingEnabled = True
        Me.cboRB.Location = New System.Drawing.Point(71, 6)
        Me.cboRB.Name = "cboRB"
        Me.cboRB.Size = New System.Drawing.Size(331, 21)
        Me.cboRB.TabIndex = 1
        '
        'dgResults
        '
        Me.dgResults.AllowUserToAddRows = False
        Me.dgResults.AllowUserToDeleteRows = False
        Me.dgResults.AllowUserToResizeColumns = False
        Me.dgResults.AllowUserToResizeRows = False
        Me.dgResults.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgResults.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colOrg, Me.colDstFrom, Me.colDstTo, Me.colClass, Me.colMin, Me.colL5C, Me.colM5C, Me.colM1M, Me.colM2M, Me.colM5M, Me.colM10M, Me.colM20M, Me.colM30M, Me.colM40M})
        Me.dgResults.Location = New System.Drawing.Point(12, 138)
        Me.dgResults.Name = "dgResults"
        Me.dgResults.ReadOnly = True
        Me.dgResults.Size = New System.Drawing.Size(716, 365)
        Me.dgResults.TabIndex = 6
        '
        'colOrg
        '
        Me.colOrg.HeaderText = "Origin"
        Me.colOrg.Name = "colOrg"
        Me.colOrg.ReadOnly = True
        Me.colOrg.Width = 110
        '
        'colDstFrom
        '
        Me.colDstFrom.HeaderText = "Destination From"
        Me.colDstFrom.Name = "colDstFrom"
        Me.colDstFrom.ReadOnly = True
        Me.colDstFrom.Width = 110
        '
        'colDstTo
        '
        Me.colDstTo.HeaderText = "Destination To"
        Me.colDstTo.Name = "colDstTo"
        Me.colDstTo.ReadOnly = True
        Me.colDstTo.Width = 110
        '
        'colClass
        '
        Me.colClass.HeaderText = "Class"
        Me.colClass.Name = "colClass"
        Me.colClass.ReadOnly = True
        Me.colClass.Width = 60
        '
        'colMin
        '
        Me.colMin.HeaderText = "Minimum"
        Me.colMin.Name = "colMin"
        Me.colMin.ReadOnly = True
        Me.colMin.Width = 60
        '
        'colL5C
        '
        Me.colL5C.HeaderText = "L5C"
        Me.colL5C.Name = "colL5C"
        Me.colL5C.ReadOnly = True
        Me.colL5C.Width = 60
        '
        'colM5C
        '
        Me.colM5C.HeaderText = "M5C"
        Me.colM5C.Name = "colM5C"
        Me.colM5C.ReadOnly = True
        Me.colM5C.Width = 60
        '
        'colM1M
        '
        Me.colM1M.HeaderText = "M1M"
        Me.colM1M.Name = "colM1M"
        Me.colM1M.ReadOnly = True
        Me.colM1M.Width = 60
        '
        'colM2M
        '
        Me.colM2M.HeaderText = "M2M"
        Me.colM2M.Name = "colM2M"
        Me.colM2M.ReadOnly = True
        Me.colM2M.Width = 60
        '
        'colM5M
        '
        Me.colM5M.HeaderText = "M5M"
        Me.colM5M.Name = "colM5M"
        Me.colM5M.ReadOnly = True
        Me.colM5M.Width = 60
        '
        'colM10M
        '
        Me.colM10M.HeaderText = "M10M"
        Me.colM10M.Name = "colM10M"
        Me.colM10M.ReadOnly = True
        Me.colM10M.Width = 60
        '
        'colM20M
        '
        Me.colM20M.HeaderText = "M20M"
        Me.colM20M.Name = "colM20M"
        Me.colM20M.ReadOnly = True
        Me.colM20M.Width = 60
        '
        'colM30M
        '
        Me.colM30M.HeaderText = "M30M"
        Me.colM30M.Name = "colM30M"
        Me.colM30M.ReadOnly = True
        Me.colM30M.Width = 60
        '
        'colM40M
        '
        Me.colM40M.HeaderText = "M40M"
        Me.colM40M.Name = "colM40M"
        Me.colM40M.ReadOnly = True
        Me.colM40M.Width = 60
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(12, 509)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(716, 23)
        Me.ProgressBar1.TabIndex = 8
        '
        'clbClass
        '
        Me.clbClass.CheckOnClick = True
        Me.clbClass.ColumnWidth = 100
        Me.clbClass.FormattingEnabled = True
        Me.clbClass.Items.AddRange(New Object() {"50", "55", "60", "65", "70", "77.5", "85", "92.5", "100", "110", "125", "150", "175", "200", "250", "300", "400", "500"})
        Me.clbClass.Location = New System.Drawing.Point(422, 9)
        Me.clbClass.MultiColumn = True
        Me.clbClass.Name = "clbClass"
        Me.clbClass.Size = New System.Drawing.Size(306, 94)
        Me.clbClass.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.clbClass, "Select which Classes you want rates for")
        '
        'btnAllClasses
        '
        Me.btnAllClasses.Location = New System.Drawing.Point(466, 109)
        Me.btnAllClasses.Name = "btnAllClasses"
        Me.btnAllClasses.Size = New System.Drawing.Size(75, 23)
        Me.btnAllClasses.TabIndex = 10
        Me.btnAllClasses.Text = "Select All"
        Me.btnAllClasses.UseVisualStyleBackColor = True
        '
        'chkCsv
        '
        Me.chkCsv.AutoSize = True
        Me.chkCsv.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkCsv.Location = New System.Drawing.Point(57, 113)
        Me.chkCsv.Name = "chkCsv"
        Me.chkCsv.Size = New System.Drawing.Size(114, 17)
        Me.chkCsv.TabIndex = 11
        Me.chkCsv.Text = "Export to CSV file?"
        Me.chkCsv.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.chkCsv, "Checking this box will output the results as a Comma Separated Vaiable File")
        Me.chkCsv.UseVisualStyleBackColor = True
        '
        'btnClearClasses
        '
        Me.btnClearClasses.Location = New System.Drawing.Point(601, 109)
        Me.btnClearClasses.Name = "btnClearClasses"
        Me.btnClearClasses.Size = New System.Drawing.Size(75, 23)
        Me.btnClearClasses.TabIndex = 12
        Me.btnClearClasses.Text = "Clear All"
        Me.btnClearClasses.UseVisualStyleBackColor = True
        '
        'chkConsolidate
        '
        Me.chkConsolidate.AutoSize = True
        Me.chkConsolidate.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkConsolidate.Checked = True
        Me.chkConsolidate.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkConsolidate.Location = New System.Drawing.Point(23, 91)
        Me.chkConsolidate.Name = "chkConsolidate"
        Me.chkConsolidate.Size = New System.Drawing.Size(148, 17)
        Me.chkConsolidate.TabIndex = 13
        Me.chkConsolidate.Text = "Consolidate Equal Rates?"
        Me.chkConsolidate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkConsolidate.UseVisualStyleBackColor = True
        '
        'frmPony
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(740, 544)
        Me.ControlBox = False
        Me.Controls.Add(Me.chkConsolidate)
        Me.Controls.Add(Me.btnClearClasses)
        Me.Controls.Add(Me.chkCsv)
        Me.Controls.Add(Me.btnAllClasses)
        Me.Controls.Add(Me.clbClass)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.dgResults)
        Me.Controls.Add(Me.cboRB)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.chkIB)
        Me.Controls.Add(Me.txtPonyDst)
        Me.Controls.Add(Me.txtPonyOrg)
        Me.Controls.Add(Me.lblDst)
        Me.Controls.Add(Me.lblOrg)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmPony"
        Me.Text = "frmPony"
        CType(Me.dgResults, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblOrg As System.Windows.Forms.Label
    Friend WithEvents lblDst As System.Windows.Forms.Label
    Friend WithEvents txtPonyOrg As System.Windows.Forms.TextBox
    Friend WithEvents txtPonyDst As System.Windows.Forms.TextBox
    Friend WithEvents chkIB As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboRB As System.Windows.Forms.ComboBox
    Friend WithEvents dgResults As System.Windows.Forms.DataGridView
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents clbClass As System.Windows.Forms.CheckedListBox
    Friend WithEvents btnAllClasses As System.Windows.Forms.Button
    Friend WithEvents chkCsv As System.Windows.Forms.CheckBox
    Friend WithEvents btnClearClasses As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents chkConsolidate As System.Windows.Forms.CheckBox
    Friend WithEvents colOrg As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDstFrom As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDstTo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colClass As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMin As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colL5C As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colM5C As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colM1M As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colM2M As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colM5M As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colM10M As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colM20M As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colM30M As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colM40M As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
End Class
