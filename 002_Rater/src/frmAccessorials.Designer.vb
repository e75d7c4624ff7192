<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAccessorials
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
        Me.dgAcc = New System.Windows.Forms.DataGridView
        Me.colDesc = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colAuto = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.colPC = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.colValue = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colMin = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colMax = New System.Windows.Forms.DataGridViewTextBoxColumn
        CType(Me.dgAcc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgAcc
        '
        Me.dgAcc.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgAcc.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colDesc, Me.colAuto, Me.colPC, Me.colValue, Me.colMin, Me.colMax})
        Me.dgAcc.Location = New System.Drawing.Point(12, 12)
        Me.dgAcc.Name = "dgAcc"
        Me.dgAcc.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgAcc.Size = New System.Drawing.Size(708, 435)
        Me.dgAcc.TabIndex = 0
        '
        'colDesc
        '
        Me.colDesc.HeaderText = "Accessorial Description"
        Me.colDesc.Name = "colDesc"
        Me.colDesc.Width = 200
        '
        'colAuto
        '
        Me.colAuto.HeaderText = "Always Charge?"
        Me.colAuto.Name = "colAuto"
        '
        'colPC
        '
        Me.colPC.HeaderText = "Charge As"
        Me.colPC.Name = "colPC"
        Me.colPC.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'colValue
        '
        Me.colValue.HeaderText = "Value"
        Me.colValue.Name = "colValue"
        Me.colValue.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colValue.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colMin
        '
        Me.colMin.HeaderText = "Minimum"
        Me.colMin.Name = "colMin"
        Me.colMin.Width = 80
        '
        'colMax
        '
        Me.colMax.HeaderText = "Maximum"
        Me.colMax.Name = "colMax"
        Me.colMax.Width = 80
        '
        'frmAccessorials
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(732, 459)
        Me.ControlBox = False
        Me.Controls.Add(Me.dgAcc)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmAccessorials"
        CType(Me.dgAcc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgAcc As System.Windows.Forms.DataGridView
    Friend WithEvents colDesc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAuto As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colPC As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents colValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMin As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMax As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
