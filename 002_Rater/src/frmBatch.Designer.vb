<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBatch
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
        Me.grpSelect = New System.Windows.Forms.GroupBox
        Me.txtIntro = New System.Windows.Forms.TextBox
        Me.btnFind = New System.Windows.Forms.Button
        Me.txtFile = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.lbFile = New System.Windows.Forms.ListBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.grpOptions = New System.Windows.Forms.GroupBox
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnRate = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.dpEnd = New System.Windows.Forms.DateTimePicker
        Me.dpStart = New System.Windows.Forms.DateTimePicker
        Me.Label3 = New System.Windows.Forms.Label
        Me.chkNoAcc = New System.Windows.Forms.CheckBox
        Me.pbProgress = New System.Windows.Forms.ProgressBar
        Me.grpSelect.SuspendLayout()
        Me.grpOptions.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpSelect
        '
        Me.grpSelect.Controls.Add(Me.txtIntro)
        Me.grpSelect.Controls.Add(Me.btnFind)
        Me.grpSelect.Controls.Add(Me.txtFile)
        Me.grpSelect.Controls.Add(Me.Label1)
        Me.grpSelect.Location = New System.Drawing.Point(12, 12)
        Me.grpSelect.Name = "grpSelect"
        Me.grpSelect.Size = New System.Drawing.Size(708, 230)
        Me.grpSelect.TabIndex = 0
        Me.grpSelect.TabStop = False
        '
        'txtIntro
        '
        Me.txtIntro.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtIntro.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIntro.Location = New System.Drawing.Point(6, 19)
        Me.txtIntro.Multiline = True
        Me.txtIntro.Name = "txtIntro"
        Me.txtIntro.ReadOnly = True
        Me.txtIntro.Size = New System.Drawing.Size(696, 177)
        Me.txtIntro.TabIndex = 3
        '
        'btnFind
        '
        Me.btnFind.Location = New System.Drawing.Point(540, 202)
        Me.btnFind.Name = "btnFind"
        Me.btnFind.Size = New System.Drawing.Size(75, 23)
        Me.btnFind.TabIndex = 2
        Me.btnFind.Text = "Browse"
        Me.btnFind.UseVisualStyleBackColor = True
        '
        'txtFile
        '
        Me.txtFile.Location = New System.Drawing.Point(181, 204)
        Me.txtFile.Name = "txtFile"
        Me.txtFile.ReadOnly = True
        Me.txtFile.Size = New System.Drawing.Size(342, 20)
        Me.txtFile.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(69, 207)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(106, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Select the source file"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'lbFile
        '
        Me.lbFile.FormattingEnabled = True
        Me.lbFile.Location = New System.Drawing.Point(12, 264)
        Me.lbFile.Name = "lbFile"
        Me.lbFile.Size = New System.Drawing.Size(141, 82)
        Me.lbFile.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(54, 248)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "File Check"
        '
        'grpOptions
        '
        Me.grpOptions.Controls.Add(Me.btnCancel)
        Me.grpOptions.Controls.Add(Me.btnRate)
        Me.grpOptions.Controls.Add(Me.Label4)
        Me.grpOptions.Controls.Add(Me.dpEnd)
        Me.grpOptions.Controls.Add(Me.dpStart)
        Me.grpOptions.Controls.Add(Me.Label3)
        Me.grpOptions.Controls.Add(Me.chkNoAcc)
        Me.grpOptions.Location = New System.Drawing.Point(193, 248)
        Me.grpOptions.Name = "grpOptions"
        Me.grpOptions.Size = New System.Drawing.Size(527, 98)
        Me.grpOptions.TabIndex = 3
        Me.grpOptions.TabStop = False
        Me.grpOptions.Text = "Options"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(359, 69)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 7
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnRate
        '
        Me.btnRate.Location = New System.Drawing.Point(446, 69)
        Me.btnRate.Name = "btnRate"
        Me.btnRate.Size = New System.Drawing.Size(75, 23)
        Me.btnRate.TabIndex = 5
        Me.btnRate.Text = "Rate"
        Me.btnRate.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(374, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(16, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "to"
        '
        'dpEnd
        '
        Me.dpEnd.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dpEnd.Location = New System.Drawing.Point(396, 16)
        Me.dpEnd.Name = "dpEnd"
        Me.dpEnd.Size = New System.Drawing.Size(94, 20)
        Me.dpEnd.TabIndex = 3
        '
        'dpStart
        '
        Me.dpStart.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dpStart.Location = New System.Drawing.Point(274, 16)
        Me.dpStart.Name = "dpStart"
        Me.dpStart.Size = New System.Drawing.Size(94, 20)
        Me.dpStart.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(171, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(97, 13)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Pickup Dates From"
        '
        'chkNoAcc
        '
        Me.chkNoAcc.AutoSize = True
        Me.chkNoAcc.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkNoAcc.Checked = True
        Me.chkNoAcc.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkNoAcc.Location = New System.Drawing.Point(6, 19)
        Me.chkNoAcc.Name = "chkNoAcc"
        Me.chkNoAcc.Size = New System.Drawing.Size(132, 17)
        Me.chkNoAcc.TabIndex = 0
        Me.chkNoAcc.Text = "Exclude Accessorials?"
        Me.chkNoAcc.UseVisualStyleBackColor = True
        '
        'pbProgress
        '
        Me.pbProgress.Location = New System.Drawing.Point(18, 376)
        Me.pbProgress.Name = "pbProgress"
        Me.pbProgress.Size = New System.Drawing.Size(696, 23)
        Me.pbProgress.TabIndex = 4
        '
        'frmBatch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(732, 459)
        Me.Controls.Add(Me.pbProgress)
        Me.Controls.Add(Me.grpOptions)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lbFile)
        Me.Controls.Add(Me.grpSelect)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmBatch"
        Me.Text = "frmBatch"
        Me.grpSelect.ResumeLayout(False)
        Me.grpSelect.PerformLayout()
        Me.grpOptions.ResumeLayout(False)
        Me.grpOptions.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grpSelect As System.Windows.Forms.GroupBox
    Friend WithEvents btnFind As System.Windows.Forms.Button
    Friend WithEvents txtFile As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtIntro As System.Windows.Forms.TextBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents lbFile As System.Windows.Forms.ListBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents grpOptions As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents dpEnd As System.Windows.Forms.DateTimePicker
    Friend WithEvents dpStart As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkNoAcc As System.Windows.Forms.CheckBox
    Friend WithEvents btnRate As System.Windows.Forms.Button
    Friend WithEvents pbProgress As System.Windows.Forms.ProgressBar
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
