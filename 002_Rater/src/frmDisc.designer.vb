<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDisc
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
        Me.grpFAK = New System.Windows.Forms.GroupBox()
        Me.btnNoFak = New System.Windows.Forms.Button()
        Me.chkFAK = New System.Windows.Forms.CheckBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.ComboBox13 = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.ComboBox14 = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.ComboBox15 = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.ComboBox16 = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.ComboBox17 = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.ComboBox18 = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ComboBox7 = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ComboBox8 = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ComboBox9 = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.ComboBox10 = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ComboBox11 = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.ComboBox12 = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ComboBox6 = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ComboBox5 = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ComboBox4 = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cbo55 = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cbo50 = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.lblInt = New System.Windows.Forms.Label()
        Me.txtDirDisc = New System.Windows.Forms.TextBox()
        Me.txtIntDisc = New System.Windows.Forms.TextBox()
        Me.txtDirMin = New System.Windows.Forms.TextBox()
        Me.txtIntMin = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.cboDefMax = New System.Windows.Forms.ComboBox()
        Me.cboRateBase = New System.Windows.Forms.ComboBox()
        Me.chkDefRB = New System.Windows.Forms.CheckBox()
        Me.cboDiscLimit = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.grpFAK.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpFAK
        '
        Me.grpFAK.Controls.Add(Me.btnNoFak)
        Me.grpFAK.Controls.Add(Me.chkFAK)
        Me.grpFAK.Controls.Add(Me.Label13)
        Me.grpFAK.Controls.Add(Me.ComboBox13)
        Me.grpFAK.Controls.Add(Me.Label14)
        Me.grpFAK.Controls.Add(Me.ComboBox14)
        Me.grpFAK.Controls.Add(Me.Label15)
        Me.grpFAK.Controls.Add(Me.ComboBox15)
        Me.grpFAK.Controls.Add(Me.Label16)
        Me.grpFAK.Controls.Add(Me.ComboBox16)
        Me.grpFAK.Controls.Add(Me.Label17)
        Me.grpFAK.Controls.Add(Me.ComboBox17)
        Me.grpFAK.Controls.Add(Me.Label18)
        Me.grpFAK.Controls.Add(Me.ComboBox18)
        Me.grpFAK.Controls.Add(Me.Label7)
        Me.grpFAK.Controls.Add(Me.ComboBox7)
        Me.grpFAK.Controls.Add(Me.Label8)
        Me.grpFAK.Controls.Add(Me.ComboBox8)
        Me.grpFAK.Controls.Add(Me.Label9)
        Me.grpFAK.Controls.Add(Me.ComboBox9)
        Me.grpFAK.Controls.Add(Me.Label10)
        Me.grpFAK.Controls.Add(Me.ComboBox10)
        Me.grpFAK.Controls.Add(Me.Label11)
        Me.grpFAK.Controls.Add(Me.ComboBox11)
        Me.grpFAK.Controls.Add(Me.Label12)
        Me.grpFAK.Controls.Add(Me.ComboBox12)
        Me.grpFAK.Controls.Add(Me.Label6)
        Me.grpFAK.Controls.Add(Me.ComboBox6)
        Me.grpFAK.Controls.Add(Me.Label5)
        Me.grpFAK.Controls.Add(Me.ComboBox5)
        Me.grpFAK.Controls.Add(Me.Label4)
        Me.grpFAK.Controls.Add(Me.ComboBox4)
        Me.grpFAK.Controls.Add(Me.Label3)
        Me.grpFAK.Controls.Add(Me.ComboBox3)
        Me.grpFAK.Controls.Add(Me.Label2)
        Me.grpFAK.Controls.Add(Me.cbo55)
        Me.grpFAK.Controls.Add(Me.Label1)
        Me.grpFAK.Controls.Add(Me.cbo50)
        Me.grpFAK.Location = New System.Drawing.Point(380, 25)
        Me.grpFAK.Name = "grpFAK"
        Me.grpFAK.Size = New System.Drawing.Size(317, 216)
        Me.grpFAK.TabIndex = 0
        Me.grpFAK.TabStop = False
        Me.grpFAK.Text = "FAK"
        '
        'btnNoFak
        '
        Me.btnNoFak.Location = New System.Drawing.Point(40, 189)
        Me.btnNoFak.Name = "btnNoFak"
        Me.btnNoFak.Size = New System.Drawing.Size(59, 23)
        Me.btnNoFak.TabIndex = 37
        Me.btnNoFak.Text = "No FAK"
        Me.btnNoFak.UseVisualStyleBackColor = True
        '
        'chkFAK
        '
        Me.chkFAK.AutoSize = True
        Me.chkFAK.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkFAK.Location = New System.Drawing.Point(124, 193)
        Me.chkFAK.Name = "chkFAK"
        Me.chkFAK.Size = New System.Drawing.Size(176, 17)
        Me.chkFAK.TabIndex = 36
        Me.chkFAK.Text = "FAK Applies to Interline Freight?"
        Me.chkFAK.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkFAK.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(210, 164)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(25, 13)
        Me.Label13.TabIndex = 35
        Me.Label13.Text = "500"
        '
        'ComboBox13
        '
        Me.ComboBox13.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox13.FormattingEnabled = True
        Me.ComboBox13.Items.AddRange(New Object() {"50", "55", "60", "65", "70", "77.5", "85", "92.5", "100", "110", "125", "150", "175", "200", "250", "300", "400", "500"})
        Me.ComboBox13.Location = New System.Drawing.Point(241, 161)
        Me.ComboBox13.Name = "ComboBox13"
        Me.ComboBox13.Size = New System.Drawing.Size(59, 21)
        Me.ComboBox13.TabIndex = 34
        Me.ComboBox13.Tag = "R"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(210, 137)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(25, 13)
        Me.Label14.TabIndex = 33
        Me.Label14.Text = "400"
        '
        'ComboBox14
        '
        Me.ComboBox14.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox14.FormattingEnabled = True
        Me.ComboBox14.Items.AddRange(New Object() {"50", "55", "60", "65", "70", "77.5", "85", "92.5", "100", "110", "125", "150", "175", "200", "250", "300", "400", "500"})
        Me.ComboBox14.Location = New System.Drawing.Point(241, 134)
        Me.ComboBox14.Name = "ComboBox14"
        Me.ComboBox14.Size = New System.Drawing.Size(59, 21)
        Me.ComboBox14.TabIndex = 32
        Me.ComboBox14.Tag = "Q"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(210, 110)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(25, 13)
        Me.Label15.TabIndex = 31
        Me.Label15.Text = "300"
        '
        'ComboBox15
        '
        Me.ComboBox15.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox15.FormattingEnabled = True
        Me.ComboBox15.Items.AddRange(New Object() {"50", "55", "60", "65", "70", "77.5", "85", "92.5", "100", "110", "125", "150", "175", "200", "250", "300", "400", "500"})
        Me.ComboBox15.Location = New System.Drawing.Point(241, 107)
        Me.ComboBox15.Name = "ComboBox15"
        Me.ComboBox15.Size = New System.Drawing.Size(59, 21)
        Me.ComboBox15.TabIndex = 30
        Me.ComboBox15.Tag = "P"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(210, 83)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(25, 13)
        Me.Label16.TabIndex = 29
        Me.Label16.Text = "250"
        '
        'ComboBox16
        '
        Me.ComboBox16.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox16.FormattingEnabled = True
        Me.ComboBox16.Items.AddRange(New Object() {"50", "55", "60", "65", "70", "77.5", "85", "92.5", "100", "110", "125", "150", "175", "200", "250", "300", "400", "500"})
        Me.ComboBox16.Location = New System.Drawing.Point(241, 80)
        Me.ComboBox16.Name = "ComboBox16"
        Me.ComboBox16.Size = New System.Drawing.Size(59, 21)
        Me.ComboBox16.TabIndex = 28
        Me.ComboBox16.Tag = "O"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(210, 56)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(25, 13)
        Me.Label17.TabIndex = 27
        Me.Label17.Text = "200"
        '
        'ComboBox17
        '
        Me.ComboBox17.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox17.FormattingEnabled = True
        Me.ComboBox17.Items.AddRange(New Object() {"50", "55", "60", "65", "70", "77.5", "85", "92.5", "100", "110", "125", "150", "175", "200", "250", "300", "400", "500"})
        Me.ComboBox17.Location = New System.Drawing.Point(241, 53)
        Me.ComboBox17.Name = "ComboBox17"
        Me.ComboBox17.Size = New System.Drawing.Size(59, 21)
        Me.ComboBox17.TabIndex = 26
        Me.ComboBox17.Tag = "N"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(210, 29)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(25, 13)
        Me.Label18.TabIndex = 25
        Me.Label18.Text = "175"
        '
        'ComboBox18
        '
        Me.ComboBox18.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox18.FormattingEnabled = True
        Me.ComboBox18.Items.AddRange(New Object() {"50", "55", "60", "65", "70", "77.5", "85", "92.5", "100", "110", "125", "150", "175", "200", "250", "300", "400", "500"})
        Me.ComboBox18.Location = New System.Drawing.Point(241, 26)
        Me.ComboBox18.Name = "ComboBox18"
        Me.ComboBox18.Size = New System.Drawing.Size(59, 21)
        Me.ComboBox18.TabIndex = 24
        Me.ComboBox18.Tag = "M"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(109, 164)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(25, 13)
        Me.Label7.TabIndex = 23
        Me.Label7.Text = "150"
        '
        'ComboBox7
        '
        Me.ComboBox7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox7.FormattingEnabled = True
        Me.ComboBox7.Items.AddRange(New Object() {"50", "55", "60", "65", "70", "77.5", "85", "92.5", "100", "110", "125", "150", "175", "200", "250", "300", "400", "500"})
        Me.ComboBox7.Location = New System.Drawing.Point(140, 161)
        Me.ComboBox7.Name = "ComboBox7"
        Me.ComboBox7.Size = New System.Drawing.Size(59, 21)
        Me.ComboBox7.TabIndex = 22
        Me.ComboBox7.Tag = "L"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(109, 137)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(25, 13)
        Me.Label8.TabIndex = 21
        Me.Label8.Text = "125"
        '
        'ComboBox8
        '
        Me.ComboBox8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox8.FormattingEnabled = True
        Me.ComboBox8.Items.AddRange(New Object() {"50", "55", "60", "65", "70", "77.5", "85", "92.5", "100", "110", "125", "150", "175", "200", "250", "300", "400", "500"})
        Me.ComboBox8.Location = New System.Drawing.Point(140, 134)
        Me.ComboBox8.Name = "ComboBox8"
        Me.ComboBox8.Size = New System.Drawing.Size(59, 21)
        Me.ComboBox8.TabIndex = 20
        Me.ComboBox8.Tag = "K"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(109, 110)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(25, 13)
        Me.Label9.TabIndex = 19
        Me.Label9.Text = "110"
        '
        'ComboBox9
        '
        Me.ComboBox9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox9.FormattingEnabled = True
        Me.ComboBox9.Items.AddRange(New Object() {"50", "55", "60", "65", "70", "77.5", "85", "92.5", "100", "110", "125", "150", "175", "200", "250", "300", "400", "500"})
        Me.ComboBox9.Location = New System.Drawing.Point(140, 107)
        Me.ComboBox9.Name = "ComboBox9"
        Me.ComboBox9.Size = New System.Drawing.Size(59, 21)
        Me.ComboBox9.TabIndex = 18
        Me.ComboBox9.Tag = "J"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(109, 83)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(25, 13)
        Me.Label10.TabIndex = 17
        Me.Label10.Text = "100"
        '
        'ComboBox10
        '
        Me.ComboBox10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox10.FormattingEnabled = True
        Me.ComboBox10.Items.AddRange(New Object() {"50", "55", "60", "65", "70", "77.5", "85", "92.5", "100", "110", "125", "150", "175", "200", "250", "300", "400", "500"})
        Me.ComboBox10.Location = New System.Drawing.Point(140, 80)
        Me.ComboBox10.Name = "ComboBox10"
        Me.ComboBox10.Size = New System.Drawing.Size(59, 21)
        Me.ComboBox10.TabIndex = 16
        Me.ComboBox10.Tag = "I"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(106, 56)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(28, 13)
        Me.Label11.TabIndex = 15
        Me.Label11.Text = "92.5"
        '
        'ComboBox11
        '
        Me.ComboBox11.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox11.FormattingEnabled = True
        Me.ComboBox11.Items.AddRange(New Object() {"50", "55", "60", "65", "70", "77.5", "85", "92.5", "100", "110", "125", "150", "175", "200", "250", "300", "400", "500"})
        Me.ComboBox11.Location = New System.Drawing.Point(140, 53)
        Me.ComboBox11.Name = "ComboBox11"
        Me.ComboBox11.Size = New System.Drawing.Size(59, 21)
        Me.ComboBox11.TabIndex = 14
        Me.ComboBox11.Tag = "H"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(115, 29)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(19, 13)
        Me.Label12.TabIndex = 13
        Me.Label12.Text = "85"
        '
        'ComboBox12
        '
        Me.ComboBox12.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox12.FormattingEnabled = True
        Me.ComboBox12.Items.AddRange(New Object() {"50", "55", "60", "65", "70", "77.5", "85", "92.5", "100", "110", "125", "150", "175", "200", "250", "300", "400", "500"})
        Me.ComboBox12.Location = New System.Drawing.Point(140, 26)
        Me.ComboBox12.Name = "ComboBox12"
        Me.ComboBox12.Size = New System.Drawing.Size(59, 21)
        Me.ComboBox12.TabIndex = 12
        Me.ComboBox12.Tag = "G"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 164)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(28, 13)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "77.5"
        '
        'ComboBox6
        '
        Me.ComboBox6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox6.FormattingEnabled = True
        Me.ComboBox6.Items.AddRange(New Object() {"50", "55", "60", "65", "70", "77.5", "85", "92.5", "100", "110", "125", "150", "175", "200", "250", "300", "400", "500"})
        Me.ComboBox6.Location = New System.Drawing.Point(40, 161)
        Me.ComboBox6.Name = "ComboBox6"
        Me.ComboBox6.Size = New System.Drawing.Size(59, 21)
        Me.ComboBox6.TabIndex = 10
        Me.ComboBox6.Tag = "F"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(15, 137)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(19, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "70"
        '
        'ComboBox5
        '
        Me.ComboBox5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox5.FormattingEnabled = True
        Me.ComboBox5.Items.AddRange(New Object() {"50", "55", "60", "65", "70", "77.5", "85", "92.5", "100", "110", "125", "150", "175", "200", "250", "300", "400", "500"})
        Me.ComboBox5.Location = New System.Drawing.Point(40, 134)
        Me.ComboBox5.Name = "ComboBox5"
        Me.ComboBox5.Size = New System.Drawing.Size(59, 21)
        Me.ComboBox5.TabIndex = 8
        Me.ComboBox5.Tag = "E"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(15, 110)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(19, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "65"
        '
        'ComboBox4
        '
        Me.ComboBox4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox4.FormattingEnabled = True
        Me.ComboBox4.Items.AddRange(New Object() {"50", "55", "60", "65", "70", "77.5", "85", "92.5", "100", "110", "125", "150", "175", "200", "250", "300", "400", "500"})
        Me.ComboBox4.Location = New System.Drawing.Point(40, 107)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(59, 21)
        Me.ComboBox4.TabIndex = 6
        Me.ComboBox4.Tag = "D"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(15, 83)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(19, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "60"
        '
        'ComboBox3
        '
        Me.ComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Items.AddRange(New Object() {"50", "55", "60", "65", "70", "77.5", "85", "92.5", "100", "110", "125", "150", "175", "200", "250", "300", "400", "500"})
        Me.ComboBox3.Location = New System.Drawing.Point(40, 80)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(59, 21)
        Me.ComboBox3.TabIndex = 4
        Me.ComboBox3.Tag = "C"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(15, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(19, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "55"
        '
        'cbo55
        '
        Me.cbo55.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo55.FormattingEnabled = True
        Me.cbo55.Items.AddRange(New Object() {"50", "55", "60", "65", "70", "77.5", "85", "92.5", "100", "110", "125", "150", "175", "200", "250", "300", "400", "500"})
        Me.cbo55.Location = New System.Drawing.Point(40, 53)
        Me.cbo55.Name = "cbo55"
        Me.cbo55.Size = New System.Drawing.Size(59, 21)
        Me.cbo55.TabIndex = 2
        Me.cbo55.Tag = "B"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(19, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "50"
        '
        'cbo50
        '
        Me.cbo50.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo50.FormattingEnabled = True
        Me.cbo50.Items.AddRange(New Object() {"50", "55", "60", "65", "70", "77.5", "85", "92.5", "100", "110", "125", "150", "175", "200", "250", "300", "400", "500"})
        Me.cbo50.Location = New System.Drawing.Point(40, 26)
        Me.cbo50.Name = "cbo50"
        Me.cbo50.Size = New System.Drawing.Size(59, 21)
        Me.cbo50.TabIndex = 0
        Me.cbo50.Tag = "A"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(29, 28)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(57, 13)
        Me.Label19.TabIndex = 1
        Me.Label19.Text = "Rate Base"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(12, 175)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(74, 13)
        Me.Label20.TabIndex = 2
        Me.Label20.Text = "Floor Minimum"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(114, 116)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(35, 13)
        Me.Label21.TabIndex = 3
        Me.Label21.Text = "Direct"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(37, 140)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(49, 13)
        Me.Label22.TabIndex = 4
        Me.Label22.Text = "Discount"
        '
        'lblInt
        '
        Me.lblInt.AutoSize = True
        Me.lblInt.Location = New System.Drawing.Point(212, 116)
        Me.lblInt.Name = "lblInt"
        Me.lblInt.Size = New System.Drawing.Size(44, 13)
        Me.lblInt.TabIndex = 5
        Me.lblInt.Text = "Interline"
        '
        'txtDirDisc
        '
        Me.txtDirDisc.Location = New System.Drawing.Point(92, 140)
        Me.txtDirDisc.Name = "txtDirDisc"
        Me.txtDirDisc.Size = New System.Drawing.Size(76, 20)
        Me.txtDirDisc.TabIndex = 6
        '
        'txtIntDisc
        '
        Me.txtIntDisc.Location = New System.Drawing.Point(198, 140)
        Me.txtIntDisc.Name = "txtIntDisc"
        Me.txtIntDisc.Size = New System.Drawing.Size(76, 20)
        Me.txtIntDisc.TabIndex = 9
        '
        'txtDirMin
        '
        Me.txtDirMin.Location = New System.Drawing.Point(92, 172)
        Me.txtDirMin.Name = "txtDirMin"
        Me.txtDirMin.Size = New System.Drawing.Size(76, 20)
        Me.txtDirMin.TabIndex = 10
        '
        'txtIntMin
        '
        Me.txtIntMin.Location = New System.Drawing.Point(198, 172)
        Me.txtIntMin.Name = "txtIntMin"
        Me.txtIntMin.Size = New System.Drawing.Size(76, 20)
        Me.txtIntMin.TabIndex = 11
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(46, 224)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(148, 13)
        Me.Label24.TabIndex = 13
        Me.Label24.Text = "No deficit weight rating above"
        '
        'cboDefMax
        '
        Me.cboDefMax.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDefMax.FormattingEnabled = True
        Me.cboDefMax.Items.AddRange(New Object() {"L5C", "M5C", "M1M", "M2M", "M5M", "M10M", "M20M", "M30M", "M40M"})
        Me.cboDefMax.Location = New System.Drawing.Point(198, 221)
        Me.cboDefMax.Name = "cboDefMax"
        Me.cboDefMax.Size = New System.Drawing.Size(76, 21)
        Me.cboDefMax.TabIndex = 14
        '
        'cboRateBase
        '
        Me.cboRateBase.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRateBase.FormattingEnabled = True
        Me.cboRateBase.Location = New System.Drawing.Point(92, 25)
        Me.cboRateBase.Name = "cboRateBase"
        Me.cboRateBase.Size = New System.Drawing.Size(282, 21)
        Me.cboRateBase.TabIndex = 15
        '
        'chkDefRB
        '
        Me.chkDefRB.AutoSize = True
        Me.chkDefRB.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkDefRB.Location = New System.Drawing.Point(24, 77)
        Me.chkDefRB.Name = "chkDefRB"
        Me.chkDefRB.Size = New System.Drawing.Size(144, 17)
        Me.chkDefRB.TabIndex = 16
        Me.chkDefRB.Text = "Set as default rate base?"
        Me.chkDefRB.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkDefRB.UseVisualStyleBackColor = True
        '
        'cboDiscLimit
        '
        Me.cboDiscLimit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDiscLimit.FormattingEnabled = True
        Me.cboDiscLimit.Items.AddRange(New Object() {"L5C", "M5C", "M1M", "M2M", "M5M", "M10M", "M20M", "M30M", "M40M"})
        Me.cboDiscLimit.Location = New System.Drawing.Point(198, 255)
        Me.cboDiscLimit.Name = "cboDiscLimit"
        Me.cboDiscLimit.Size = New System.Drawing.Size(76, 21)
        Me.cboDiscLimit.TabIndex = 18
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(22, 258)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(172, 13)
        Me.Label23.TabIndex = 17
        Me.Label23.Text = "Do not apply discounts at or above"
        '
        'frmDisc
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(740, 544)
        Me.ControlBox = False
        Me.Controls.Add(Me.cboDiscLimit)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.chkDefRB)
        Me.Controls.Add(Me.cboRateBase)
        Me.Controls.Add(Me.cboDefMax)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.txtIntMin)
        Me.Controls.Add(Me.txtDirMin)
        Me.Controls.Add(Me.txtIntDisc)
        Me.Controls.Add(Me.txtDirDisc)
        Me.Controls.Add(Me.lblInt)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.grpFAK)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmDisc"
        Me.grpFAK.ResumeLayout(False)
        Me.grpFAK.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grpFAK As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cbo50 As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cbo55 As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ComboBox6 As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ComboBox5 As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ComboBox4 As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents chkFAK As System.Windows.Forms.CheckBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents ComboBox13 As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents ComboBox14 As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents ComboBox15 As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents ComboBox16 As System.Windows.Forms.ComboBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents ComboBox17 As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents ComboBox18 As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ComboBox7 As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ComboBox8 As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ComboBox9 As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents ComboBox10 As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents ComboBox11 As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents ComboBox12 As System.Windows.Forms.ComboBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents lblInt As System.Windows.Forms.Label
    Friend WithEvents txtDirDisc As System.Windows.Forms.TextBox
    Friend WithEvents txtIntDisc As System.Windows.Forms.TextBox
    Friend WithEvents txtDirMin As System.Windows.Forms.TextBox
    Friend WithEvents txtIntMin As System.Windows.Forms.TextBox
    Friend WithEvents btnNoFak As System.Windows.Forms.Button
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents cboDefMax As System.Windows.Forms.ComboBox
    Friend WithEvents cboRateBase As System.Windows.Forms.ComboBox
    Friend WithEvents chkDefRB As System.Windows.Forms.CheckBox
    Friend WithEvents cboDiscLimit As System.Windows.Forms.ComboBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
End Class
