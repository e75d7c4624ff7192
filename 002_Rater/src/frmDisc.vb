''' <summary>
''' Dialog form that edits the discount settings held on frmMain: direct and interline discount and
''' minimum, a string of FAK selections, an interline FAK flag, two threshold combos and a default
''' rate-base flag. Load binds the combos. Setup then finds the selected rate base's row in
''' DiscTable, stores its index in frmMain.RateBaseID and copies frmMain's values into the controls.
''' The FAK string passes through the shared strFaks field: SetFaks spreads it over the combos in
''' grpFAK, and GetFaks rebuilds it from them. UpdateDisc writes everything back only after
''' VerifyData passes, and it runs whenever the form validates.
''' </summary>
Public Class frmDisc
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Shared by Setup, SetFaks, GetFaks and UpdateDisc; each character position belongs to the
    ''' combo in grpFAK whose Tag letter names it.
    ''' </summary>
    Private strFaks As String
    ''' <summary>
    ''' Starts True so change events raised while cboRateBase is being bound do not run Setup early.
    ''' </summary>
    Private isBinding As Boolean = True

    Private Sub frmDisc_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Bind DefMax Combo
        Dim defmax As New Collection
        defmax.Add(New NameIntValue("L5C", 0))
        defmax.Add(New NameIntValue("M5C", 500))
        defmax.Add(New NameIntValue("M1M", 1000))
        defmax.Add(New NameIntValue("M2M", 2000))
        defmax.Add(New NameIntValue("M5M", 5000))
        defmax.Add(New NameIntValue("M10M", 10000))
        defmax.Add(New NameIntValue("M20M", 20000))
        defmax.Add(New NameIntValue("M30M", 30000))
        defmax.Add(New NameIntValue("M40M", 40000))
        With Me.cboDefMax
            .DataSource = defmax
            .DisplayMember = "myName"
            .ValueMember = "myValue"
            ' Selection is by value, so the combo shows frmMain.GetDefMax only if it is one of the
            ' myValue integers listed above.
            .SelectedValue = frmMain.GetDefMax
        End With
        'Bind NoDisCAt combo
        Dim discLimit As New Collection
        ' This is the same list as cboDefMax but a separate Collection, so the two combos get
        ' separate binding positions and their selections do not move together.
        discLimit.Add(New NameIntValue("L5C", 0))
        discLimit.Add(New NameIntValue("M5C", 500))
        discLimit.Add(New NameIntValue("M1M", 1000))
        discLimit.Add(New NameIntValue("M2M", 2000))
        discLimit.Add(New NameIntValue("M5M", 5000))
        discLimit.Add(New NameIntValue("M10M", 10000))
        discLimit.Add(New NameIntValue("M20M", 20000))
        discLimit.Add(New NameIntValue("M30M", 30000))
        discLimit.Add(New NameIntValue("M40M", 40000))
        With Me.cboDiscLimit
            .DataSource = discLimit
            .DisplayMember = "myName"
            .ValueMember = "myValue"
            .SelectedValue = frmMain.NoDiscAt
        End With
        'Bind rate base
        Me.cboRateBase.DataSource = frmMain.RateBaseCollection
        Me.cboRateBase.DisplayMember = "myName"
        Me.cboRateBase.ValueMember = "myValue"
        ' Cleared just before SelectedIndex is set, so that assignment can raise
        ' SelectedIndexChanged and run Setup.
        isBinding = False
        ' RateBaseID is used here as a combo index, while Setup recomputes it as a DiscTable row
        ' index, so both must list rate bases in the same order.
        Me.cboRateBase.SelectedIndex = frmMain.RateBaseID
        'if rate base count is one then disable default rate base check box
        If Me.cboRateBase.Items.Count = 1 Then Me.chkDefRB.Enabled = False
        ' If service type is zero then disable interline discount
        If frmMain.BasicInfo.ServiceType = ServiceTypes.Direct Then
            ' A direct service has no interline part, so both fields are zeroed and locked;
            ' VerifyData still checks them, and 0 passes.
            Me.txtIntDisc.Text = 0
            Me.txtIntDisc.Enabled = False
            Me.txtIntMin.Text = 0
            Me.txtIntMin.Enabled = False
        Else
            Me.txtIntDisc.Enabled = True
            Me.txtIntMin.Enabled = True
        End If
        ' Also called directly, because setting SelectedIndex to the index that is already
        ' selected raises no change event.
        Me.Setup()
    End Sub
    Public Sub SetFaks(ByVal strValues As String)
        strFaks = strValues
        If Len(strFaks) > 0 Then
            Dim FAC As Control
            Dim cb As ComboBox
            For Each FAC In grpFAK.Controls
                If TypeOf FAC Is ComboBox Then
                    cb = CType(FAC, ComboBox)
                    ' The Tag letter gives a 1-based position: Tag "C" is Asc 67, and 67 - 64
                    ' gives 3.
                    Dim index As Int16 = Asc(cb.Tag) - 64
                    ' The character at that position becomes a 0-based index, so "C" gives 67 - 65
                    ' = 2. The string must reach the highest tag position.
                    cb.SelectedIndex = Asc(Mid(strFaks, index, 1)) - 65
                End If
            Next
        Else
            For Each FAC As Control In grpFAK.Controls
                If TypeOf FAC Is ComboBox Then DirectCast(FAC, ComboBox).SelectedIndex = -1
            Next
        End If
    End Sub

    Public Function GetFaks() As String
        Dim FAC As Control
        Dim cb As ComboBox
        ' Eighteen spaces, one slot for each position from A to R; a slot with no combo tagged for
        ' it stays a space.
        strFaks = "                  "
        For Each FAC In grpFAK.Controls
            If TypeOf FAC Is ComboBox Then
                cb = CType(FAC, ComboBox)
                Dim index As Integer = Asc(cb.Tag) - 64
                ' This reverses SetFaks: SelectedIndex 2 becomes Chr(67), "C", and an unselected
                ' combo (-1) writes Chr(64), "@".
                Mid(strFaks, index, 1) = Chr(cb.SelectedIndex + 65)
            End If
        Next
        Return strFaks
    End Function
    Public Sub UpdateDisc()
        If VerifyData() Then
            ' Rebuilds strFaks from the combos, so GetFAK receives what is on screen and not what
            ' Setup last loaded.
            GetFaks()
            With frmMain
                .GetDirDisc = CDec(txtDirDisc.Text)
                .GetDirMin = CDec(Me.txtDirMin.Text)
                .GetIntDisc = CDec(txtIntDisc.Text)
                .GetIntMin = CDec(txtIntMin.Text)
                .GetFAK = strFaks
                .GetInterlineFAK = Me.chkFAK.Checked
                .GetDefMax = CInt(Me.cboDefMax.SelectedValue)
                .NoDiscAt = CInt(Me.cboDiscLimit.SelectedValue)
                .GetIsDefaultRB = Me.chkDefRB.Checked
            End With
        End If
    End Sub


    ''' <summary>
    ''' Given "ABCDEFGHIJKLMNOPQR", each combo selects the index one below its tag position; for
    ''' example, Tag "A" gets index 0.
    ''' </summary>
    Private Sub btnNoFak_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNoFak.Click
        'Set combos to none
        SetFaks("ABCDEFGHIJKLMNOPQR")
    End Sub

    Private Sub cboRateBase_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboRateBase.SelectedIndexChanged
        ' Skips events raised while Load is still binding.
        If Not isBinding Then Setup()
    End Sub
    Private Sub Setup()
        'Rate Base Set up
        With frmMain
            Dim i As Integer
            ' The loop stops at the first DiscTable row whose RateBaseCode equals the selected
            ' value. If no row matches, RateBaseID and the title stay as they were.
            For i = 0 To .GetAccDataSet.Tables("DiscTable").Rows.Count - 1
                If .GetAccDataSet.Tables("DiscTable").Rows(i)("RateBaseCode") = cboRateBase.SelectedValue Then
                    .RateBaseID = i
                    My.Forms.frmMain.Title = cboRateBase.Text
                    Exit For
                End If
            Next
            ' These reads follow the RateBaseID update above, so any frmMain property that depends
            ' on it sees the new rate base.
            chkDefRB.Checked = .GetIsDefaultRB
            txtDirDisc.Text = .GetDirDisc
            txtDirMin.Text = .GetDirMin
            ' Direct service keeps the interline fields at the zero that Load put in them.
            If .BasicInfo.ServiceType <> ServiceTypes.Direct Then
                txtIntDisc.Text = .GetIntDisc
                txtIntMin.Text = .GetIntMin
            End If
            strFaks = .GetFAK
            chkFAK.Checked = .GetInterlineFAK
            cboDefMax.SelectedValue = .GetDefMax
            cboDiscLimit.SelectedValue = .NoDiscAt
        End With
        ' strFaks must be loaded before this call; SetFaks stores the same value back into the
        ' field.
        SetFaks(strFaks)
    End Sub
    Public Function VerifyData() As Boolean
        ' Errors are collected and numbered by counter so that all of them appear in one message.
        ' A non-numeric direct discount and an interline minimum of -1 give "1. Direct discount
        ' must be numeric" and "2. Interline absolute minimum cannot be less than zero".
        Dim errormsg As String = ""
        Dim counter As Integer = 0

        'Direct Discount
        If Not IsNumeric(txtDirDisc.Text) Then
            counter = counter + 1
            errormsg = errormsg & counter & ". Direct discount must be numeric" & vbCrLf
        ElseIf CDbl(txtDirDisc.Text) < 0.0 Then
            counter = counter + 1
            errormsg = errormsg & counter & ". Direct discount cannot be less than zero" & vbCrLf
        ElseIf CDbl(txtDirDisc.Text) > 99.0 Then
            counter = counter + 1
            errormsg = errormsg & counter & ". Direct discount cannot be greater than 99%" & vbCrLf
        End If
        'Interline Discount
        If Not IsNumeric(txtIntDisc.Text) Then
            counter = counter + 1
            errormsg = errormsg & counter & ". Interline discount must be numeric" & vbCrLf
        ElseIf CDbl(txtIntDisc.Text) < 0.0 Then
            counter = counter + 1
            errormsg = errormsg & counter & ". Interline discount cannot be less than zero" & vbCrLf
        ElseIf CDbl(txtIntDisc.Text) > 99.0 Then
            counter = counter + 1
            errormsg = errormsg & counter & ". Interline discount cannot be greater than 99%" & vbCrLf
        End If
        'Direct Min Charge
        If Not IsNumeric(txtDirMin.Text) Then
            counter = counter + 1
            errormsg = errormsg & counter & ". Direct absolute minimum must be numeric" & vbCrLf
        ElseIf CDbl(txtDirMin.Text) < 0.0 Then
            counter = counter + 1
            errormsg = errormsg & counter & ". Direct absolute minimum cannot be less than zero" & vbCrLf
        End If
        'Interline Min Charge
        If Not IsNumeric(txtIntMin.Text) Then
            counter = counter + 1
            errormsg = errormsg & counter & ". Interline absolute minimum must be numeric" & vbCrLf
        ElseIf CDbl(txtIntMin.Text) < 0.0 Then
            counter = counter + 1
            errormsg = errormsg & counter & ". Interline absolute minimum cannot be less than zero" & vbCrLf
        End If
        If counter > 0 Then
            errormsg += vbCrLf & "Please correct and then update"
            MessageBox.Show(errormsg, "Errors", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        Else
            Return True
        End If
    End Function

    Private Sub frmDisc_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Validating
        ' On invalid input the user sees the warning and frmMain keeps its old values, because
        ' UpdateDisc writes only after VerifyData returns True.
        Me.UpdateDisc()
    End Sub
End Class
