Imports System.Data.SqlServerCe
Imports Rater.wsService
Imports FindCity
Imports GetInfo
Imports ServZip
Imports System.ComponentModel

Public Class frmRate

#Region "Variables"
    ''' <summary>
    ''' Empty means no valid origin has been processed, which blocks the rate lookup.
    ''' </summary>
    Private org As String = "" 'Stores info for most recently processed origin zip, to check for changes
    Private OrgState As String = "" 'Stores the state that the org zip is in
    Private dst As String = "" 'Stores info for most recently processed destination zip, to check for changes
    Private DstState As String = "" 'Stores the state that the dst zip is in
    Private isInterlined As Boolean = False 'Stores whether or not the move is interlined or direct
    Private OrgDirect As Boolean = False 'Is the org zip direct or not
    Private DstDirect As Boolean = False 'Is the dst zip direct or not
    ''' <summary>
    ''' While True, changes to the rate base combo are ignored so binding does not trigger lookups.
    ''' </summary>
    Private isBinding As Boolean = True 'Is the Rate Base Combo Box binding to stuff?
    Private GridError As Boolean = False 'Has there been an error with the data grid
    Private FirstTime As Boolean = True 'Is it the first time calcuating charges - used to set initial values to £0.00 instead of blank
    Private FakStr As String = "" 'Stores FAK to avoid repeated calls to function
#End Region

#Region "Class/Band Arrays"
    '/////////////////////////////////////////////////////////////////////////////////////
    'LTL Class Array Holds Rate Classes
    'LTL Band Array Holds alphanumeric representation of band
    Dim ClsList() As Decimal = {50, 55, 60, 65, 70, 77.5D, 85, 92.5D, 100, 110, 125, 150, 175, 200, 250, 300, 400, 500}
    ''' <summary>
    ''' Band labels are looked up by FVL in Recalculate, using FVL - 1 for the actual band and FVL
    ''' for the next one up.
    ''' </summary>
    Dim BandList() As String = {"L5C", "M5C", "M1M", "M2M", "M5M", "M10M", "M20M", "M30M", "M40M"}
#End Region

#Region "General Procedures"
    '********************************************************************************************************
    'Sets up the form when loaded
    Private Sub frmRate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        'Set autogeneration off for the accessorials grid
        dgAcc.AutoGenerateColumns = False

        'Load accessorials
        UpdateAcc()

        'Sets default values for freight charges at first run
        If FirstTime = True Then
            ' These start as currency zeros; the no-rates path later resets them as plain "0".
            txtGross.Text = Format(0, "c")
            txtDisc.Text = Format(0, "c")
            txtNet.Text = Format(0, "c")
            txtAcc.Text = Format(0, "c")
            txtTotal.Text = Format(0, "c")
            FirstTime = False
        End If

        'Sets the default COD amount
        txtCOD.Text = "0"
        'Sets default rate base combo box
        cboRB.DataSource = frmMain.RateBaseCollection
        cboRB.DisplayMember = "myName"
        cboRB.ValueMember = "myValue"
        ' isBinding is still True here, so setting the data source and index 0 does not run the
        ' selection handler.
        cboRB.SelectedIndex = 0

        ' From here on, setting the index runs cboRB_SelectedIndexChanged. If RateBaseID is 0 the
        ' index does not change and no event fires.
        isBinding = False
        'Sets currently selected rate base combo box
        cboRB.SelectedIndex = frmMain.RateBaseID
        'Makes sure the greater than label remains invisible at the start
        txtGT10k.Visible = False

        'Disables the grid if not already, until a valid origin and destination suplied
        dgFreight.Enabled = False
        'Makes sure the deficit box is blank
        DefWt(False)

    End Sub
    '********************************************************************************************************
    'Updates the checkboxes if there are changes to accessorials
    Sub UpdateAcc()
        ' Ticked accessorials are remembered by description so the reload does not lose the user's
        ' choices.
        Dim Acc As New ArrayList
        'Check for any accessorials that are ticked
        If dgAcc.DataSource IsNot Nothing Then
            Dim r As DataGridViewRow
            For Each r In dgAcc.Rows
                ' Column 1 is bound to AccAuto, so default ticks come from the data. Column 0
                ' holds the description.
                If r.Cells(1).Value = True Then Acc.Add(r.Cells(0).Value)
            Next
        End If
        ' Unbinding first clears the old rows before the new table is attached.
        dgAcc.DataSource = Nothing
        'Sets datasource of Accessorial Grid
        Dim myAccessorials As New DataSet
        ' Merge copies the tables into a new DataSet, so ticks made in the grid go to this copy.
        myAccessorials.Merge(frmMain.GetAccDataSet)
        dgAcc.DataSource = myAccessorials.Tables(0)
        'Put accessorials back
        Dim i As Integer
        For i = 0 To Acc.Count - 1
            Dim r As DataGridViewRow
            For Each r In dgAcc.Rows
                ' Matching is by description text, so every row with the same text is ticked
                ' again.
                If r.Cells(0).Value = Acc(i) Then
                    r.Cells(1).Value = True
                End If
            Next
        Next
    End Sub
    '********************************************************************************************************
    'Gets carriers and service
    Private Sub txtOrgDst_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOrg.TextChanged, txtDst.TextChanged

#Region "Postal Codes"
        'Get Location of Origin zip//////////////////////////////////
        If Microsoft.VisualBasic.Len(txtOrg.Text) > 4 Then
            ' A failed format test also stops the destination and rate checks for this keystroke.
            If Not TestOrgZip() Then Exit Sub
            ' org caches the last processed code so lookups run only when the text really changes.
            If org <> txtOrg.Text Then 'To stop this running unless necessary, saves time, especially in online version
                org = txtOrg.Text
                OrgDirect = False
                'Check if origin is direct/interline
                Select Case frmMain.BasicInfo.ServiceType
                    Case 0 'FTL
                        If IsNumeric(txtOrg.Text) Then
                            Dim ZI As FindCity.ZipInfo = FindCity.GetCity(org)
                            If ZI.Found = True Then
                                txtOrgTerm.Text = "Location: " & ZI.City & " " & ZI.State
                                OrgState = ZI.State
                            Else
                                txtOrgTerm.Text = "Unknown zip code: " & org
                                ' Blanking org makes the rate check below fail, and retyping the
                                ' same code runs the lookup again.
                                org = ""
                            End If
                        Else
                            If Microsoft.VisualBasic.Len(txtOrg.Text) = 6 Then
                                txtOrgTerm.Text = "Canadian Postal Code"
                            Else
                                txtOrgTerm.Text = ""
                                org = ""
                            End If
                        End If
                    Case 1 'LTL
                        If IsNumeric(txtOrg.Text) Then
                            Dim ZI As FindCity.ZipInfo = FindCity.GetCity(org)
                            If ZI.Found = True Then
                                txtOrgTerm.Text = "Location: " & ZI.City & " " & ZI.State
                                'Now check if origin is within a direct Zip
                                Dim SZ As ServZip.ZipInfo = ServZip.GetInfo(org, ZI.State)
                                If SZ.ZipCount > 0 Then
                                    txtOrgTerm.Text = txtOrgTerm.Text + " - Direct"
                                    OrgDirect = True
                                Else
                                    txtOrgTerm.Text = txtOrgTerm.Text + " - Interline"
                                    OrgDirect = False
                                End If
                            Else
                                txtOrgTerm.Text = "Unknown zip code: " & org
                                org = ""
                            End If
                        Else
                            If Microsoft.VisualBasic.Len(txtOrg.Text) = 6 Then
                                txtOrgTerm.Text = "Canadian Postal Code"
                            Else
                                txtOrgTerm.Text = ""
                                org = ""
                            End If
                        End If
                    ' In this mode org is never blanked and OrgDirect stays False. Interlining
                    ' comes from GetDelivery instead.
                    Case 2 'Future
                        Dim srvcrsp As New ServiceResponse
                        Dim srvc As New CarrierService
                        srvcrsp = srvc.GetCarrierTerminal(frmMain.BasicInfo.ServiceCode, txtOrg.Text, "O")
                        If srvcrsp.TermDorI = "D" Then
                            txtOrgTerm.Text = "TERMINAL ID: " & srvcrsp.TermCode & " - DIRECT"
                        Else
                            txtOrgTerm.Text = "TERMINAL ID: " & srvcrsp.TermCode & " - PARTNER"
                        End If
                        txtOrgTerm.Text = txtOrgTerm.Text & vbCrLf & srvcrsp.TermCity & ", " & srvcrsp.TermState & "  " & srvcrsp.TermZip
                        txtOrgTerm.Text = txtOrgTerm.Text & vbCrLf & "TEL: " & srvcrsp.TermTel
                End Select
            End If
        Else
            ' Under 5 characters, the location, service and cache are all cleared.
            txtOrgTerm.Text = ""
            txtService.Text = ""
            org = ""
        End If
        'Get Location of Destination zip/////////////////////////////////
        If Microsoft.VisualBasic.Len(txtDst.Text) > 4 Then
            ' A failed format test stops the rate check for this keystroke.
            If Not TestDstZip() Then Exit Sub
            ' dst caches the last processed code so lookups run only when the text really changes.
            If dst <> txtDst.Text Then
                dst = txtDst.Text
                DstDirect = False
                'Check if Dst is direct/interline
                Select Case frmMain.BasicInfo.ServiceType
                    Case 0 'FTL
                        If IsNumeric(txtDst.Text) Then
                            Dim ZI As FindCity.ZipInfo = FindCity.GetCity(dst)
                            If ZI.Found = True Then
                                txtDstTerm.Text = "Location: " & ZI.City & " " & ZI.State
                                DstState = ZI.State
                            Else
                                txtDstTerm.Text = "Unknown zip code: " & dst
                                ' Blanking dst makes the rate check below fail, and retyping the
                                ' same code runs the lookup again.
                                dst = "" 'Blanks the dst so it won't try to process later
                            End If
                        Else
                            If Microsoft.VisualBasic.Len(txtDst.Text) = 6 Then
                                txtDstTerm.Text = "Canadian Postal Code"
                            Else
                                txtDstTerm.Text = ""
                                dst = ""
                            End If
                        End If
                    Case 1 'LTL
                        If IsNumeric(txtDst.Text) Then
                            Dim ZI As FindCity.ZipInfo = FindCity.GetCity(dst)
                            If ZI.Found = True Then
                                txtDstTerm.Text = "Location: " & ZI.City & " " & ZI.State
                                'Now check if destination is within a direct Zip
                                Dim SZ As ServZip.ZipInfo = ServZip.GetInfo(dst, ZI.State)
                                If SZ.ZipCount > 0 Then
                                    txtDstTerm.Text = txtDstTerm.Text + " - Direct"
                                    DstDirect = True
                                Else
                                    txtDstTerm.Text = txtDstTerm.Text + " - Interline"
                                    DstDirect = False
                                End If
                            Else
                                txtDstTerm.Text = "Unknown zip code: " & dst
                                dst = "" 'Blanks the dst so it won't try to process later
                            End If

                        Else
                            If Microsoft.VisualBasic.Len(txtDst.Text) = 6 Then
                                txtDstTerm.Text = "Canadian Postal Code"
                            Else
                                txtDstTerm.Text = ""
                                dst = ""
                            End If
                        End If
                    ' In this mode dst is never blanked and DstDirect stays False. Interlining
                    ' comes from GetDelivery instead.
                    Case 2 'Future
                        Dim srvcrsp As New ServiceResponse
                        Dim srvc As New CarrierService
                        srvcrsp = srvc.GetCarrierTerminal(frmMain.BasicInfo.ServiceCode, txtDst.Text, "D")
                        If srvcrsp.TermDorI = "D" Then
                            txtDstTerm.Text = "TERMINAL ID: " & srvcrsp.TermCode & " - DIRECT"
                        Else
                            txtDstTerm.Text = "TERMINAL ID: " & srvcrsp.TermCode & " - PARTNER"
                        End If
                        txtDstTerm.Text = txtDstTerm.Text & vbCrLf & srvcrsp.TermCity & ", " & srvcrsp.TermState & "  " & srvcrsp.TermZip
                        txtDstTerm.Text = txtDstTerm.Text & vbCrLf & "TEL: " & srvcrsp.TermTel
                End Select
            End If
        Else
            ' Under 5 characters, the location, service and cache are all cleared.
            txtDstTerm.Text = ""
            txtService.Text = ""
            dst = ""
        End If
#End Region

#Region "Get Rate Options"
        'See if rates are available for this origin/destination
        If ((IsNumeric(org) And Len(org) = 5) Or (Not IsNumeric(org) And Len(org) = 6)) And ((IsNumeric(dst) And Len(dst) = 5) Or (Not IsNumeric(dst) And Len(dst) = 6)) Then
            ' GetDelivery must run before Recalculate, because the interline flag it sets decides
            ' the FAK mapping, discount and floor minimum.
            GetDelivery() 'Gets delivery info
            GetRateBlock() 'Gets rates for this origin/dst
            ' A non-empty column 4 in the first Info row means the rate lookup returned no usable
            ' rates.
            If frmMain.RateBlock Is Nothing OrElse frmMain.RateBlock.Tables("Info").Rows(0)(4) <> "" Then 'No rates returned - pop open a msg box and disable the freight fields
                frmMain.SetRateButtons = False
                dgFreight.Enabled = False
                'Sets the Class/Weight columns as blank so no calcs will work
                Dim r As DataGridViewRow
                For Each r In dgFreight.Rows
                    If IsNumeric(r.Cells(0).Value) And IsNumeric(r.Cells(1).Value) Then 'Skip blank rows
                        ' Only rows holding data are zeroed, and the Rated At column is left as it
                        ' was.
                        r.Cells(3).Value = 0
                        r.Cells(4).Value = 0
                    End If
                Next
                DefWt(False)
                ' These are reset to plain "0", not currency text as on load.
                txtGross.Text = "0"
                txtDisc.Text = "0"
                txtDiscPC.Text = ""
                txtNet.Text = "0"
                txtAcc.Text = "0"
                txtTotal.Text = "0"
                txtMsg.Text = ""
                txtNetMsg.Text = ""
                Dim r2 As DataGridViewRow
                For Each r2 In dgAcc.Rows
                    r2.Cells(2).Value = ""
                Next
                MessageBox.Show("No rates available for this origin/destination", "No Rates", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else 'Base has returned rates so enable the grid and set the frmMain object
                frmMain.SetRateButtons = True
                dgFreight.Enabled = True
                Recalculate() 'Fires the recalculate function to find the gross rate
            End If
        Else
            ' With either code incomplete, the grid is disabled but the previously shown charges
            ' are left in place.
            frmMain.SetRateButtons = False
            dgFreight.Enabled = False
        End If
#End Region

    End Sub
    '********************************************************************************************************
    'Checks that origin zip/postal code has at least 5 digits for US zips or 6 for Canadian Postal Codes
    Private Sub txtOrg_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtOrg.Validating
        If Microsoft.VisualBasic.Len(txtOrg.Text) < 5 And txtOrg.Text <> "" Then
            MessageBox.Show("Not enough digits entered", "Error in Origin Zip/Postal Code", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtOrg.Focus()
            Exit Sub
        ElseIf Not TestOrgZip() Then
            txtOrg.Focus()
            Exit Sub
        End If
        ' A 5-character entry with a letter is too short for a Canadian code.
        If Microsoft.VisualBasic.Len(txtOrg.Text) < 6 And Not IsNumeric(txtOrg.Text) And txtOrg.Text <> "" Then
            MessageBox.Show("Not enough digits for a Canadian Postal Code", "Error in Origin Zip/Postal Code", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtOrg.Focus()
            Exit Sub
        End If
    End Sub
    '********************************************************************************************************
    'Checks that destination zip/postal code has at least 5 digits for US zips or 6 for Canadian Postal Codes
    Private Sub txtDst_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtDst.Validating
        If Microsoft.VisualBasic.Len(txtDst.Text) < 5 And txtDst.Text <> "" Then
            MessageBox.Show("Not enough digits entered", "Error in Destination Zip/Postal Code", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtDst.Focus()
            Exit Sub
        ElseIf Not TestDstZip() Then
            txtDst.Focus()
            Exit Sub
        End If
        ' A 5-character entry with a letter is too short for a Canadian code.
        If Microsoft.VisualBasic.Len(txtDst.Text) < 6 And Not IsNumeric(txtDst.Text) And txtDst.Text <> "" Then
            MessageBox.Show("Not enough digits for a Canadian Postal Code", "Error in Destination Zip/Postal Code", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtDst.Focus()
            Exit Sub
        End If
    End Sub
    '********************************************************************************************************
    'Checks that origin zip code has valid entries (numbers or letters in correct order ie A9A9A9)
    Private Function TestOrgZip() As Boolean
        ' Spaces are rejected outright, so postal codes must be typed without the middle space.
        If txtOrg.Text.IndexOf(" ") <> -1 Then
            MessageBox.Show("No spaces allowed", "Error in Origin Zip/Postal Code", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        ' Only 6-character entries get a pattern check. A 5-character entry passes here whatever
        ' it contains.
        If Microsoft.VisualBasic.Len(txtOrg.Text) = 6 Then
            Dim i As Integer
            ' Odd positions must not be digits and even positions must be, giving the A9A9A9
            ' shape.
            For i = 1 To 5 Step 2 'Test for number in odd places
                If IsNumeric(Microsoft.VisualBasic.Mid(txtOrg.Text, i, 1)) Then
                    MessageBox.Show("A number has been entered where a letter is required", "Error in Origin Zip/Postal Code", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return False
                End If
            Next
            For i = 2 To 6 Step 2 'Test for letters in even places
                If Not IsNumeric(Microsoft.VisualBasic.Mid(txtOrg.Text, i, 1)) Then
                    MessageBox.Show("A letter has been entered where a number is required", "Error in Origin Zip/Postal Code", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return False
                End If
            Next
        End If
        Return True 'Checks out OK
    End Function
    '********************************************************************************************************
    'Checks that destination zip code has valid entries (numbers or letters in correct order ie A9A9A9)
    Private Function TestDstZip() As Boolean
        ' Spaces are rejected outright, so postal codes must be typed without the middle space.
        If txtDst.Text.IndexOf(" ") <> -1 Then
            MessageBox.Show("No spaces allowed", "Error in Destination Zip/Postal Code", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        ' Only 6-character entries get a pattern check. A 5-character entry passes here whatever
        ' it contains.
        If Microsoft.VisualBasic.Len(txtDst.Text) = 6 Then
            Dim i As Integer
            ' Odd positions must not be digits and even positions must be, giving the A9A9A9
            ' shape.
            For i = 1 To 5 Step 2 'Test for number in odd places
                If IsNumeric(Microsoft.VisualBasic.Mid(txtDst.Text, i, 1)) Then
                    MessageBox.Show("A number has been entered where a letter is required", "Error in Destination Zip/Postal Code", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return False
                End If
            Next
            For i = 2 To 6 Step 2 'Test for letters in even places
                If Not IsNumeric(Microsoft.VisualBasic.Mid(txtDst.Text, i, 1)) Then
                    MessageBox.Show("A letter has been entered where a number is required", "Error in Destination Zip/Postal Code", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return False
                End If
            Next
        End If
        Return True 'Checks out OK
    End Function
    '********************************************************************************************************
    'Fires when pickup date is changed
    Private Sub dpPickup_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dpPickup.ValueChanged
        'Only get new rates etc if origin/dest has content
        If Microsoft.VisualBasic.Len(txtOrg.Text) > 4 And Microsoft.VisualBasic.Len(txtDst.Text) > 4 Then
            ' Only the service text and interline flag refresh here. Charges keep the old
            ' interline state until the next Recalculate.
            GetDelivery()
        End If
    End Sub
    '********************************************************************************************************
    'Works out whether the move is interlined and gets the carrier service
    Private Sub GetDelivery()
        Select Case frmMain.BasicInfo.ServiceType
            Case 0 'FTL
                isInterlined = False
            Case 1 'LTL
                ' A move is direct only when both ends are direct. Canadian codes never set the
                ' Direct flags, so with them an LTL move is always interlined.
                isInterlined = Not (OrgDirect And DstDirect)
            Case 2 'Assume to be IMDL/Future Service for now
                Dim srvcrsp As New ServiceResponse
                Dim srvc As New CarrierService
                Dim srvcrqst As New ServiceRequest
                srvcrqst.CarrierSCAC = frmMain.BasicInfo.ServiceCode
                srvcrqst.OrgZip = txtOrg.Text
                srvcrqst.DstZip = txtDst.Text
                srvcrqst.PickUp = dpPickup.Value
                srvcrsp = srvc.GetCarrierService(srvcrqst)

                If srvcrsp.ResultOK = True Then
                    txtService.Text = srvcrsp.Message & vbCrLf & "Estimated to deliver " & srvcrsp.DeliveryDate
                    'Set Interlined variable accordingly
                    If srvcrsp.Dori = "D" Then
                        isInterlined = False
                    Else
                        isInterlined = True
                    End If
                Else
                    ' A failed service call is treated as a direct move.
                    isInterlined = False
                End If
        End Select


    End Sub
    '********************************************************************************************************
    'Used when new rate base is selected on the form
    '  - Fetches latest rateblock
    Public Sub GetRateBlock()
        ' If either code is too short, RateBlock keeps its previous value.
        If txtOrg.Text.Length > 4 And txtDst.Text.Length > 4 Then
            frmMain.RateBlock = frmMain.GetRate(txtOrg.Text, txtDst.Text)
        End If

    End Sub
    '********************************************************************************************************
    'Runs as soon as enough data has been entered in datagrid (or changed)
    Private Sub dgFreight_CellValidated(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgFreight.CellValidated, dgFreight.CellEndEdit
        ' This fires when a freight grid cell is left after editing, so each class or weight
        ' change reprices the whole shipment. Mono commits the typed value only after CellValidated,
        ' so CellEndEdit runs it again once the value is in the cell.
        Recalculate()
    End Sub
    '********************************************************************************************************
    'Recalculates gross rate, and sequentially, Net & Total Charges. This runs for changes in weight or class, 
    '     Accessorials or change in Origin/Destination etc (runs multiple times as required)
    Sub Recalculate()
#Region "Dim"
        'Bail on this if an error message from the datagrid has been popped up
        If GridError = True Then
            GridError = False
            Exit Sub
        End If

        txtNetMsg.Text = "" 'Clears messages after recalc
        txtMsg.Text = "" 'Clears messages after recalc

        Dim CtrlFlag As Boolean = True 'Used to detect a data-entry error in gross rate calc

        Dim FFcALC, FFrALC, MINFRT, NETFCALC, NETFRT, DSCFRT, ACCFRT, ACC As Decimal 'Decimals to hold freight rates

        Dim i As Integer 'Used for band lookup
        Dim FVL As Integer = 0 'Used to ID the weight band column of the rate table
        Dim accMinMax As String
        FFcALC = 0 'Cost caculation
        FFrALC = 0 'Deficit weight calculation
        NETFCALC = 0 'default Gross Freight
        DSCFRT = 0 'default Freight Discount
        ACC = 0 'default Accessorial Charges
        ACCFRT = 0 'default Accessorial Charge
        NETFRT = 0 'default Net Freight
        MINFRT = 0 'default Minimum charge for LTL Rates
        ' 999 is a sentinel meaning no row has been rated yet. Real row indexes stay well below
        ' it.
        Dim Beg As Decimal = 999 'Start with a large number to be higher than the lowest class in the array
        Dim Beg2 As Integer
        Dim u As Integer = 0 'Upper weight of the band, used for the deficit weight
        Dim Wt As Decimal = 0
        ' FakStr is read fresh each time, so a rate base change takes effect on the next
        ' recalculation.
        FakStr = frmMain.GetFAK
#End Region

#Region "Calcs"
        'Only recalculate if there are at least 2 rows in the grid (a blank row is included)
        If dgFreight.Rows.Count > 1 And frmMain.RateBlock IsNot Nothing Then
            'Get weight
            Dim r As DataGridViewRow
            ' Only rows with a numeric class and weight count towards the total weight and the
            ' band.
            For Each r In dgFreight.Rows
                If IsNumeric(r.Cells(0).Value) And IsNumeric(r.Cells(1).Value) Then
                    Wt = Wt + CDec(r.Cells(1).Value)
                End If
            Next
            ' The 10,000 lb notice is toggled only for this customer code. For others it stays
            ' hidden from load.
            If frmMain.BasicInfo.CustomerCode = "ACGV" Then 'Performance chemicals query
                If Wt >= 10000 Then txtGT10k.Visible = True Else txtGT10k.Visible = False
            End If
            'Find minimum charge
            Dim j As Integer
            ' This scan relies on Tables(1) rows being in ascending weight order, so going
            ' backwards it stops at the highest threshold not above Wt. If no threshold is
            ' reached, MINFRT stays 0.
            For j = frmMain.RateBlock.Tables(1).Rows.Count - 1 To 0 Step -1
                If Wt >= frmMain.RateBlock.Tables(1).Rows(j)(0) Then
                    MINFRT = CDec(frmMain.RateBlock.Tables(1).Rows(j)(1))
                    Exit For
                End If
            Next
            'Sets the default deficit levels
            Select Case Wt
                Case Is < 500
                    FVL = 1
                    u = 500
                Case Is < 1000
                    FVL = 2
                    u = 1000
                Case Is < 2000
                    FVL = 3
                    u = 2000
                Case Is < 5000
                    FVL = 4
                    u = 5000
                Case Is < 10000
                    FVL = 5
                    u = 10000
                Case Is < 20000
                    FVL = 6
                    u = 20000
                Case Is < 30000
                    FVL = 7
                    u = 30000
                Case Is < 40000
                    FVL = 8
                    u = 40000
                Case Else
                    FVL = 9
                    u = 999999
            End Select
            'Calculates the freight rate
            Dim r2 As DataGridViewRow
            For Each r2 In dgFreight.Rows
                If IsNumeric(r2.Cells(0).Value) And IsNumeric(r2.Cells(1).Value) Then 'Skip blank rows

                    'Only carry out these rate calculations if weight is less than 50,000lbs
                    If r2.Cells(1).Value < 50000 And r2.Cells(1).Value > 0 Then
                        'Find the class in the dataGrid
                        i = Array.IndexOf(ClsList, CDec(r2.Cells(0).Value)) + 1 ' find the index of the class, used to see where on the tables to look
                        Dim ii As Integer = i - 1
                        'This section tests to see if there is a FAK
                        If isInterlined = False Or frmMain.GetInterlineFAK = True Then
                            ' Each character of FakStr maps a class position to a rate row, where
                            ' "A" gives row 0, "B" row 1 and so on. For example, class 60 is third
                            ' in ClsList, so i = 3; if the third character were "A", ii = 65 - 65
                            ' = 0 and the line would price as class 50.
                            ii = Asc(Microsoft.VisualBasic.Mid$(FakStr, i, 1)) - 65
                        End If
                        'End of FAK test, ii = index to be used for the whole calc
                        If ii < Beg Then Beg = ii 'Lowest class, used for deficit lookup
                        'Does the calcs
                        FFcALC = FFcALC + CDec(frmMain.RateBlock.Tables(0).Rows(ii)(FVL)) * CDec(r2.Cells(1).Value) / 100 'Actual Weight
                        '    Creates a FFc (Freight Cost) for each line of the rate grid
                        If u <= frmMain.GetDefMax Then 'Deficit weight class is eligible for the Deficit Weight Freight
                            FFrALC = FFrALC + CDec(frmMain.RateBlock.Tables(0).Rows(ii)(FVL + 1)) * CDec(r2.Cells(1).Value) / 100 'Deficit Weight
                        Else
                            FFrALC = FFrALC + CDec(frmMain.RateBlock.Tables(0).Rows(ii)(FVL)) * CDec(r2.Cells(1).Value) / 100 'Non-Deficit
                        End If
                        '    Creates a FFr (Deficit Weight) for each line of the rate grid
                    Else
                        ' Any line at 0 lb or at 50,000 lb and above aborts the whole
                        ' recalculation, leaving the previous totals shown.
                        MessageBox.Show("Weight cannot be zero and must be less than 50,000lbs" & vbCrLf _
                         & "Either delete the line or adjust the weight", "Please Correct Weights", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        GridError = True
                        Exit Sub
                    End If
                End If
            Next
            ' When no row had numeric class and weight, nothing below runs, and the totals and
            ' deficit box keep their previous values.
            If Beg <> 999 Then
                'Adds the deficit weight charge to FFrALC if applicable
                If u <= frmMain.GetDefMax Then FFrALC = FFrALC + (CDec(frmMain.RateBlock.Tables(0).Rows(Beg)(FVL + 1)) * (u - Wt)) / 100

                'Displays the class and rated at weight by the highest common rate
                Dim r2a As DataGridViewRow
                For Each r2a In dgFreight.Rows
                    If IsNumeric(r2a.Cells(0).Value) And IsNumeric(r2a.Cells(1).Value) Then 'Skip blank rows
                        Beg2 = Array.IndexOf(ClsList, CDec(r2a.Cells(0).Value)) + 1
                        Dim ii As Integer = Beg2 - 1
                        'Set ii to FAK index if applicable
                        If isInterlined = False Or frmMain.GetInterlineFAK = True Then
                            ii = Asc(Microsoft.VisualBasic.Mid$(FakStr, Beg2, 1)) - 65
                        End If
                        r2a.Cells(2).Value = ClsList(ii)
                        ' Displays the recalculated cost/cwt
                        If FFrALC < FFcALC Then
                            r2a.Cells(3).Value = (CDec(frmMain.RateBlock.Tables(0).Rows(ii)(FVL + 1))).ToString("c")
                        Else
                            r2a.Cells(3).Value = (CDec(frmMain.RateBlock.Tables(0).Rows(ii)(FVL))).ToString("c")
                        End If
                        ' Displays the recalculated Freight Rate
                        r2a.Cells(4).Value = (CDec(r2a.Cells(3).Value) * CDec(r2a.Cells(1).Value) / 100).ToString("c")
                    End If
                Next
                'Choose the cheapest of FFc, FFr and Min, and set the class message
                If FFrALC < FFcALC Then
                    txtWt.Text = CStr(u - Wt)
                    txtClass.Text = CStr(ClsList(Beg))
                    txtCost.Text = (CDec(frmMain.RateBlock.Tables(0).Rows(Beg)(FVL + 1))).ToString("c")
                    ' For example, cost 20.00 with a 100 lb gap shows 20.00 here.
                    txtRate.Text = (CDec(txtCost.Text) * (u - Wt) / 100).ToString("c")
                    DefWt(True)
                    NETFCALC = FFrALC
                    ' Under deficit pricing the message names the next band up (FVL). Otherwise it
                    ' names the band the weight falls in (FVL - 1).
                    txtMsg.Text = "Rated at " & BandList(FVL) 'Set message
                Else
                    DefWt(False) 'Blank deficit box
                    NETFCALC = FFcALC
                    txtMsg.Text = "Rated at " & BandList(FVL - 1) 'Set message
                End If

                'Test for minimum charge
                If frmMain.BasicInfo.DiscountMC = True Then
                    If NETFCALC < MINFRT Then
                        NETFCALC = MINFRT
                        txtMsg.Text = "Minimum Charge"
                    End If
                End If
                txtGross.Text = NETFCALC.ToString("c") 'Set freight cost
                'Lookup the discount and calculate it
                If u > frmMain.NoDiscAt Then 'Tests if directed freight above NoDiscAt weight
                    txtDiscPC.Text = "0%"
                    DSCFRT = 0
                Else
                    If isInterlined = True Then
                        txtDiscPC.Text = CStr(frmMain.GetIntDisc) & "%" 'Interlined/2B Discount set by Rate Base
                        ' The discount is kept negative so net = gross + discount. For example,
                        ' 200.00 gross at 30% gives -60.00 and a net of 140.00.
                        DSCFRT = NETFCALC * (frmMain.GetIntDisc / 100) * (-1)
                    Else
                        txtDiscPC.Text = CStr(frmMain.GetDirDisc) & "%" 'Direct Discount set by Rate Base
                        DSCFRT = NETFCALC * (frmMain.GetDirDisc / 100) * (-1)
                    End If
                End If

                txtDisc.Text = DSCFRT.ToString("c")

                'Calculate Net
                NETFRT = NETFCALC + DSCFRT 'Calculates net freight
                'Test Floor Minimum Charge
                If frmMain.BasicInfo.DiscountMC = True Then ' Discount is after Minimum Charge
                    If isInterlined = True Then
                        If NETFRT < (frmMain.GetIntMin) Then 'Test against the Interline Minimum Charge
                            txtGross.Text = ""
                            txtDiscPC.Text = ""
                            txtDisc.Text = ""
                            NETFRT = (frmMain.GetIntMin)
                            txtNetMsg.Text = "Floor minimum applies"
                        End If
                    Else
                        If NETFRT < (frmMain.GetDirMin) Then 'Test against the Direct Minimum Charge
                            txtGross.Text = ""
                            txtDiscPC.Text = ""
                            txtDisc.Text = ""
                            txtNetMsg.Text = "Floor minimum applies"
                            NETFRT = (frmMain.GetDirMin)
                        End If
                    End If
                Else 'Minimum Charge is after the Discount
                    ' Whenever GetDirMin is nonzero, it replaces the band minimum, and gross and
                    ' discount are blanked even if the floor does not end up applying.
                    If frmMain.GetDirMin <> 0 Then 'Not a directed move
                        txtGross.Text = ""
                        txtDisc.Text = ""
                        txtDiscPC.Text = ""
                        MINFRT = (frmMain.GetDirMin)
                    End If
                    If NETFRT < MINFRT Then
                        txtNetMsg.Text = "Floor minimum applies"
                        txtGross.Text = "" 'Clears Gross and Discount messages when Minimum charge applies
                        txtDisc.Text = ""
                        txtDiscPC.Text = ""
                        NETFRT = MINFRT
                    End If
                End If

                txtNet.Text = NETFRT.ToString("c") 'Set Net Charge

#Region "Acc and Totals"
                'Calculate the Accessorial Charges
                Dim r3 As DataGridViewRow
                For Each r3 In dgAcc.Rows
                    ' Unticked rows get a blank charge and add nothing to the total.
                    If r3.Cells(1).Value = True Then
                        ' PC code 0 is a % of net, 1 is flat, 2 is per 100 lb of total weight, 3
                        ' is a % of the COD amount, and 4 is a % of gross or the minimum. For
                        ' example, code 2 with value 2.50 on 1,200 lb gives 30.00.
                        Select Case r3.Cells(3).Value 'PC field
                            ' Code 0 is taken on the net after the discount and floor minimum.
                            Case 0
                                ACCFRT = (NETFRT * CDec(r3.Cells(4).Value)) / 100 'Calculates % of discounted net charge (no discount if direct move)
                            Case 1
                                ACCFRT = CDec(r3.Cells(4).Value) 'Flat charge, does not change with weight
                            Case 2
                                ACCFRT = ((Wt) * CDec(r3.Cells(4).Value)) / 100 'Calculates % of total weight
                            Case 3
                                'Calculate code as a percentage of the COD amount
                                If Not IsNumeric(txtCOD.Text) OrElse CDbl(txtCOD.Text) = 0 Then
                                    ACCFRT = 0
                                Else
                                    ACCFRT = (CDec(txtCOD.Text) * CDec(r3.Cells(4).Value)) / 100
                                End If
                            Case 4
                                'Calculate accessorial as a percentage of the gross or Minimum Charge rate (if it applies)
                                If NETFCALC < MINFRT Then
                                    ACCFRT = (MINFRT * CDec(r3.Cells(4).Value)) / 100 'Gross rate is below the Min Charge
                                Else
                                    ACCFRT = (NETFCALC * CDec(r3.Cells(4).Value)) / 100 'Gross Rate is equal to or greater than Min Charge (or no Min Charge applies)
                                End If
                        End Select
                        accMinMax = ""
                        'Calculate Max and Min values for ACCFRT
                        If ACCFRT < r3.Cells(5).Value Then
                            ACCFRT = r3.Cells(5).Value
                            accMinMax = " (Min)"
                        ElseIf ACCFRT > r3.Cells(6).Value And r3.Cells(6).Value > 0 Then
                            ACCFRT = r3.Cells(6).Value
                            accMinMax = " (Max)"
                        End If
                        ' The suffix tells the user the charge was clamped rather than calculated.
                        r3.Cells(2).Value = ACCFRT.ToString("c") + accMinMax
                        ACC = ACC + ACCFRT
                    Else
                        r3.Cells(2).Value = ""
                    End If
                Next
                ' This total includes only ticked accessorials.
                txtAcc.Text = ACC.ToString("c")

                'Calculate and set the Total Charge
                txtTotal.Text = (NETFRT + ACC).ToString("c")
#End Region
            End If
        End If
#End Region
    End Sub
    '********************************************************************************************************
    'Makes the Class, Weight etc visible if a deficit is used in the calcs
    Private Sub DefWt(ByVal flag As Boolean)
        ' Hides or shows the whole deficit weight line together.
        lblDef.Visible = flag
        txtWt.Visible = flag
        txtClass.Visible = flag
        txtRate.Visible = flag
        txtCost.Visible = flag
    End Sub
    '********************************************************************************************************
    'Selection of a rate base from combo box
    Private Sub cboRB_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboRB.SelectedIndexChanged
        If isBinding = False Then
            Dim i As Integer
            ' The combo's selected code is matched against DiscTable to set RateBaseID. With no
            ' match, the previous ID and title are kept.
            For i = 0 To frmMain.GetAccDataSet.Tables("DiscTable").Rows.Count - 1
                If frmMain.GetAccDataSet.Tables("DiscTable").Rows(i).Item("RateBaseCode") = cboRB.SelectedValue Then
                    frmMain.RateBaseID = i
                    frmMain.Title = cboRB.Text
                    Exit For
                End If
            Next
            FakStr = frmMain.GetFAK
            'Only recalculate rates if origin/destination make sense
#Region "Postal Codes"
            ' Rates are refetched only when both codes have at least 5 characters.
            If txtOrg.Text.Length > 4 And txtDst.Text.Length > 4 Then
                GetRateBlock()
                Recalculate()
            End If
#End Region
        End If
    End Sub
#End Region


End Class
