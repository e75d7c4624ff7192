<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDeficit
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
        Me.dgWt = New System.Windows.Forms.DataGridView()
        CType(Me.dgWt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgWt
        '
        Me.dgWt.AllowUserToAddRows = False
        Me.dgWt.AllowUserToDeleteRows = False
        Me.dgWt.AllowUserToResizeColumns = False
        Me.dgWt.AllowUserToResizeRows = False
        Me.dgWt.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgWt.Location = New System.Drawing.Point(12, 51)
        Me.dgWt.Name = "dgWt"
        Me.dgWt.ReadOnly = True
        Me.dgWt.Size = New System.Drawing.Size(716, 419)
        Me.dgWt.TabIndex = 1
        '
        'frmDeficit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(740, 544)
        Me.ControlBox = False
        Me.Controls.Add(Me.dgWt)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmDeficit"
        Me.Text = "frmDeficit"
        CType(Me.dgWt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgWt As System.Windows.Forms.DataGridView
End Class
