<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnRate = New System.Windows.Forms.Button()
        Me.btnBatch = New System.Windows.Forms.Button()
        Me.btnPony = New System.Windows.Forms.Button()
        Me.btnRunPony = New System.Windows.Forms.Button()
        Me.btnDisc = New System.Windows.Forms.Button()
        Me.btnAcc = New System.Windows.Forms.Button()
        Me.btnDeficit = New System.Windows.Forms.Button()
        Me.btnAbout = New System.Windows.Forms.Button()
        Me.btnLicense = New System.Windows.Forms.Button()
        Me.btnAccept = New System.Windows.Forms.Button()
        Me.btnActivate = New System.Windows.Forms.Button()
        Me.btnEvaluate = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnRate, Me.btnBatch, Me.btnPony, Me.btnRunPony, Me.btnDisc, Me.btnAcc, Me.btnDeficit, Me.btnAbout, Me.btnLicense, Me.btnAccept, Me.btnActivate, Me.btnEvaluate, Me.btnExit})
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(130, 544)
        Me.Panel1.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.Location = New System.Drawing.Point(130, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(740, 544)
        Me.Panel2.TabIndex = 1
        '
        'btnRate
        '
        Me.btnRate.Location = New System.Drawing.Point(12, 12)
        Me.btnRate.Name = "btnRate"
        Me.btnRate.Size = New System.Drawing.Size(106, 30)
        Me.btnRate.TabIndex = 0
        Me.btnRate.Text = "Rate"
        '
        'btnBatch
        '
        Me.btnBatch.Location = New System.Drawing.Point(12, 48)
        Me.btnBatch.Name = "btnBatch"
        Me.btnBatch.Size = New System.Drawing.Size(106, 30)
        Me.btnBatch.TabIndex = 1
        Me.btnBatch.Text = "Batch Rate"
        '
        'btnPony
        '
        Me.btnPony.Location = New System.Drawing.Point(12, 84)
        Me.btnPony.Name = "btnPony"
        Me.btnPony.Size = New System.Drawing.Size(106, 30)
        Me.btnPony.TabIndex = 2
        Me.btnPony.Text = "Rate Pony"
        '
        'btnRunPony
        '
        Me.btnRunPony.Location = New System.Drawing.Point(12, 120)
        Me.btnRunPony.Name = "btnRunPony"
        Me.btnRunPony.Size = New System.Drawing.Size(106, 30)
        Me.btnRunPony.TabIndex = 3
        Me.btnRunPony.Text = "Run Pony"
        '
        'btnDisc
        '
        Me.btnDisc.Location = New System.Drawing.Point(12, 156)
        Me.btnDisc.Name = "btnDisc"
        Me.btnDisc.Size = New System.Drawing.Size(106, 30)
        Me.btnDisc.TabIndex = 4
        Me.btnDisc.Text = "Discounts"
        '
        'btnAcc
        '
        Me.btnAcc.Location = New System.Drawing.Point(12, 192)
        Me.btnAcc.Name = "btnAcc"
        Me.btnAcc.Size = New System.Drawing.Size(106, 30)
        Me.btnAcc.TabIndex = 5
        Me.btnAcc.Text = "Accessorials"
        '
        'btnDeficit
        '
        Me.btnDeficit.Location = New System.Drawing.Point(12, 228)
        Me.btnDeficit.Name = "btnDeficit"
        Me.btnDeficit.Size = New System.Drawing.Size(106, 30)
        Me.btnDeficit.TabIndex = 6
        Me.btnDeficit.Text = "Deficit Table"
        '
        'btnAbout
        '
        Me.btnAbout.Location = New System.Drawing.Point(12, 264)
        Me.btnAbout.Name = "btnAbout"
        Me.btnAbout.Size = New System.Drawing.Size(106, 30)
        Me.btnAbout.TabIndex = 7
        Me.btnAbout.Text = "About"
        '
        'btnLicense
        '
        Me.btnLicense.Location = New System.Drawing.Point(12, 300)
        Me.btnLicense.Name = "btnLicense"
        Me.btnLicense.Size = New System.Drawing.Size(106, 30)
        Me.btnLicense.TabIndex = 8
        Me.btnLicense.Text = "License"
        '
        'btnAccept
        '
        Me.btnAccept.Location = New System.Drawing.Point(12, 348)
        Me.btnAccept.Name = "btnAccept"
        Me.btnAccept.Size = New System.Drawing.Size(106, 30)
        Me.btnAccept.TabIndex = 9
        Me.btnAccept.Text = "Accept"
        '
        'btnActivate
        '
        Me.btnActivate.Location = New System.Drawing.Point(12, 384)
        Me.btnActivate.Name = "btnActivate"
        Me.btnActivate.Size = New System.Drawing.Size(106, 30)
        Me.btnActivate.TabIndex = 10
        Me.btnActivate.Text = "Activate"
        '
        'btnEvaluate
        '
        Me.btnEvaluate.Location = New System.Drawing.Point(12, 420)
        Me.btnEvaluate.Name = "btnEvaluate"
        Me.btnEvaluate.Size = New System.Drawing.Size(106, 30)
        Me.btnEvaluate.TabIndex = 11
        Me.btnEvaluate.Text = "Evaluate"
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(12, 500)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(106, 30)
        Me.btnExit.TabIndex = 12
        Me.btnExit.Text = "Exit"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(870, 544)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Freight Rater"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnRate As System.Windows.Forms.Button
    Friend WithEvents btnBatch As System.Windows.Forms.Button
    Friend WithEvents btnPony As System.Windows.Forms.Button
    Friend WithEvents btnRunPony As System.Windows.Forms.Button
    Friend WithEvents btnDisc As System.Windows.Forms.Button
    Friend WithEvents btnAcc As System.Windows.Forms.Button
    Friend WithEvents btnDeficit As System.Windows.Forms.Button
    Friend WithEvents btnAbout As System.Windows.Forms.Button
    Friend WithEvents btnLicense As System.Windows.Forms.Button
    Friend WithEvents btnAccept As System.Windows.Forms.Button
    Friend WithEvents btnActivate As System.Windows.Forms.Button
    Friend WithEvents btnEvaluate As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
End Class
