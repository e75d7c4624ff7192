''' <summary>
''' Rates one typed zip against a list of zips expanded from patterns and ranges typed by the user.
''' ParseZipRange turns the text into a sorted zip list. Calculate asks frmMain.GetRate for each
''' zip, keeps only rows whose class is checked, and sends them to the grid, a CSV file, or both.
''' With consolidation on, Calculate compares each result set with the previous one and writes one
''' row per class for each run of identical results, with its first and last zip. SetGrid relabels
''' the columns to match the inbound and consolidation settings, and isBinding keeps the rate base
''' combo handler idle while the combo is bound during load.
''' </summary>
Public Class frmPony
    ''' <summary>
    ''' Stays True until cboRB is bound, so any SelectedIndexChanged raised by setting DataSource or
    ''' index 0 does not overwrite frmMain.RateBaseID before the stored value is restored.
    ''' </summary>
    Dim isBinding As Boolean = True

    Private Sub frmPony_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        ' All 18 classes start checked; the class filters in Calculate and the two class buttons
        ' use the same 18 positions, so clbClass must hold at least that many items.
        For index As Integer = 0 To 17
            clbClass.SetItemChecked(index, True)
        Next

        cboRB.DataSource = frmMain.RateBaseCollection
        cboRB.DisplayMember = "myName"
        cboRB.ValueMember = "myValue"
        cboRB.SelectedIndex = 0
        ' From here the handler is live, so restoring the stored index on the next line looks up
        ' DiscTable and writes RateBaseID and Title back to frmMain.
        isBinding = False

        cboRB.SelectedIndex = frmMain.RateBaseID
        ProgressBar1.Visible = False
        ' Column 2 carries the second zip of a consolidated range and is hidden otherwise; SetGrid
        ' below reapplies all headers for the current check states.
        dgResults.Columns(1).HeaderText = "Destination"
        dgResults.Columns(2).Visible = False

        ' Before the fixed cutoff date the CSV option is switched off and locked, though Calculate
        ' still checks it itself for runs above 5000 zips.
        If frmMain.EvalDate < "12/1/2040" Then
            chkCsv.Checked = False
            chkCsv.Enabled = False
        End If
        SetGrid()
    End Sub

    Private Sub chkIB_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkIB.CheckedChanged
        ' Inbound mode makes the typed zip the destination and the list the origins; the label
        ' texts also feed the warning messages in Calculate.
        If chkIB.Checked = True Then
            lblOrg.Text = "Destination"
            lblDst.Text = "Origin"
        Else
            lblOrg.Text = "Origin"
            lblDst.Text = "Destination"
        End If
        SetGrid()
    End Sub

    Private Sub chkConsolidate_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkConsolidate.CheckedChanged
        SetGrid()
    End Sub

    Sub Calculate()
        Dim strZip As String

        ' The origin passes if FindCity knows it or it is exactly 6 characters long; VB's And
        ' evaluates both sides, so GetCity is always called.
        If FindCity.GetCity(txtPonyOrg.Text).Found = False And Len(txtPonyOrg.Text) <> 6 Then
            MessageBox.Show("The " & lblOrg.Text & " zip code is not valid", "Invalid Zip", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Dim tgtZipList As ArrayList = ParseZipRange()

        ' An empty list also comes back when a Canadian-style line fails to parse, after
        ' ParseZipRange has already shown its own warning.
        If tgtZipList.Count = 0 Then
            MessageBox.Show("The " & lblDst.Text & " zip code range didn't produce any valid zips", "Invalid Zip", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        dgResults.Rows.Clear()
        Dim plural As String = "rates"
        If tgtZipList.Count = 1 Then plural = "rate"
        ' The count is the expanded list size, duplicates included; for example, one two-digit
        ' prefix line asks to process 1000 rates.
        If MessageBox.Show("You are about to process " & tgtZipList.Count & " " & plural & ", continue?", "Ready to Run", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Dim output As System.IO.FileStream = Nothing
        Dim writer As System.IO.StreamWriter = Nothing
        ' Above 5000 zips every Rows.Add below is skipped by the same limit, and CSV is forced on
        ' so the save dialog always opens for large runs.
        If tgtZipList.Count > 5000 Then
            MessageBox.Show("Please note, the form grid will not be populated since zips exceed 5000" & vbCrLf & "File output is the only option", "No Screen Display", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            chkCsv.Checked = True
        End If

        If chkCsv.Checked = True Then
            SaveFileDialog1.Title = "Select a file to store the results"
            SaveFileDialog1.DefaultExt = "csv"
            SaveFileDialog1.Filter = "Comma Separated Variable File|*.csv"
            SaveFileDialog1.ValidateNames = True
            SaveFileDialog1.FileName = "PonyResultsFor" & txtPonyOrg.Text
            ' Cancelling here returns before Panel2 is disabled, so nothing has to be restored.
            If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
        End If

        Refresh()
        ' Panel2 stays disabled for the whole run and is re-enabled at the end or when the file
        ' cannot be opened.
        frmMain.Panel2.Enabled = False
        With ProgressBar1
            .Maximum = tgtZipList.Count
            .Minimum = 0
            .Visible = True
        End With

        If chkCsv.Checked Then
            Try
                ' FileMode.Create truncates an existing file; every failure to open is reported as
                ' the file being in use.
                output = New System.IO.FileStream(SaveFileDialog1.FileName, IO.FileMode.Create, IO.FileAccess.Write)
            Catch ex As Exception
                MessageBox.Show("The selected file is opened by another program. Select a different file name or close the program that's using it.", "File In Use", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                frmMain.Panel2.Enabled = True
                Exit Sub
            End Try
            writer = New System.IO.StreamWriter(output)
            ' Consolidated layouts carry one extra zip column, and its position depends on which
            ' side is the range.
            If chkConsolidate.Checked Then
                If chkIB.Checked Then
                    writer.WriteLine("OriginZipFrom,OriginZipTo,DestinationZip,Class,MinChg,L5C,M5C,M1M,M2M,M5M,M10M,M20M,M30M,M40M")
                Else
                    writer.WriteLine("OriginZip,DestinationZipFrom,DestinationZipTo,Class,MinChg,L5C,M5C,M1M,M2M,M5M,M10M,M20M,M30M,M40M")
                End If
            Else
                writer.WriteLine("OriginZip,DestinationZip,Class,MinChg,L5C,M5C,M1M,M2M,M5M,M10M,M20M,M30M,M40M")
            End If
        End If

        ' mincharge is the latest zip's minimum charge, and runMincharge is the one captured when
        ' the current consolidated run began.
        Dim mincharge As Decimal
        Dim runMincharge As Decimal
        ' rtnDS holds a copy of the previous distinct result set; strFrom and strTo keep the run's
        ' first zip and strLastZip the latest zip that returned data.
        Dim rtnDS As New DataSet
        Dim strFrom As String = ""
        Dim strTo As String = ""
        Dim strDst As String = ""
        Dim strLastZip As String = ""
        For Each strZip In tgtZipList
            ' IndexOf scans from the start on every pass, so a zip listed twice reports its first
            ' position.
            ProgressBar1.Value = tgtZipList.IndexOf(strZip)
            Dim ds As DataSet
            ' Inbound mode swaps GetRate's arguments so the list zip goes first.
            If chkIB.Checked = True Then
                ds = frmMain.GetRate(strZip, txtPonyOrg.Text)
            Else
                ds = frmMain.GetRate(txtPonyOrg.Text, strZip)
            End If
            ' A zip whose lookup returns Nothing is skipped entirely and, when consolidating,
            ' never becomes strLastZip.
            If ds IsNot Nothing Then
                ' With no MinTable row, mincharge keeps the value from the previous zip.
                If ds.Tables("MinTable").Rows.Count > 0 Then
                    mincharge = CDec(ds.Tables("MinTable").Rows(0).Item(1))
                End If
                If chkConsolidate.Checked = True Then
                    ' Runs are detected by comparing the XML of whole result sets. If 10001 to
                    ' 10003 return identical data and 10004 differs, 10004's arrival writes the
                    ' stored rows as the range 10001 to 10003 and starts a new run.
                    If rtnDS.GetXml <> ds.GetXml Then
                        'process last load
                        If rtnDS.Tables.Count > 0 Then 'if not the first time
                            For Each lastrow As DataRow In rtnDS.Tables("RateTable").Rows
                                Dim bolKeep As Boolean = False
                                Dim i As Integer = 0
                                ' A row is kept only if its Class text equals a checked item among
                                ' the first 18 entries.
                                Do Until i > 17
                                    If clbClass.Items(i).ToString = CStr(lastrow.Item("Class")) And clbClass.GetItemChecked(i) Then
                                        bolKeep = True
                                        Exit Do
                                    End If
                                    i += 1
                                Loop
                                If bolKeep = True Then
                                    ' Inbound rows become (first zip, last zip, typed zip) and
                                    ' outbound rows (typed zip, first zip, last zip), matching the
                                    ' headers SetGrid sets.
                                    If chkIB.Checked = True Then
                                        strFrom = strLastZip
                                        strDst = txtPonyOrg.Text
                                    Else
                                        strTo = txtPonyOrg.Text
                                        strDst = strLastZip
                                    End If
                                    ' The run's own minimum charge is written, not the charge of
                                    ' the zip that ended the run.
                                    If tgtZipList.Count <= 5000 Then dgResults.Rows.Add(New String() {strTo, strFrom, strDst, lastrow.Item("Class"), runMincharge, lastrow.Item("L5C"), lastrow.Item("M5C"), lastrow.Item("M1M"), lastrow.Item("M2M"), lastrow.Item("M5M"), lastrow.Item("M10M"), lastrow.Item("M20M"), lastrow.Item("M30M"), lastrow.Item("M40M")})
                                    If chkCsv.Checked Then
                                        Dim str As String = strTo & "," & strFrom & "," & strDst & "," & lastrow.Item("Class") & "," & runMincharge & "," & lastrow.Item("L5C") & "," & lastrow.Item("M5C") & "," & lastrow.Item("M1M") & "," & lastrow.Item("M2M") & "," & lastrow.Item("M5M") & "," & lastrow.Item("M10M") & "," & lastrow.Item("M20M") & "," & lastrow.Item("M30M") & "," & lastrow.Item("M40M")
                                        writer.WriteLine(str)
                                    End If
                                End If
                            Next

                        End If

                        ' Clear keeps the table structure, so Tables.Count stays above zero once a
                        ' run exists; Merge then copies the new set in as the reference.
                        rtnDS.Clear()
                        rtnDS.Merge(ds)
                        runMincharge = mincharge

                        If chkIB.Checked = True Then
                            strTo = strZip
                        Else
                            strFrom = strZip
                        End If
                    End If
                    ' Updated for every zip with data, matching or not, so it holds the run's last
                    ' zip when a change is seen.
                    strLastZip = strZip
                Else
                    ' Without consolidation every kept row is written at once: column 0 holds the
                    ' origin and column 1 the destination, whichever side the list is on.
                    For Each row As DataRow In ds.Tables("RateTable").Rows
                        Dim bolKeep As Boolean = False
                        Dim i As Integer = 0
                        Do Until i > 17
                            If clbClass.Items(i).ToString = CStr(row.Item("Class")) And clbClass.GetItemChecked(i) Then
                                bolKeep = True
                                Exit Do
                            End If
                            i += 1
                        Loop
                        If bolKeep = True Then
                            If chkIB.Checked = True Then
                                strTo = strZip
                                strFrom = txtPonyOrg.Text
                            Else
                                strTo = txtPonyOrg.Text
                                strFrom = strZip
                            End If
                            ' strDst goes into the hidden third column, and the CSV line below
                            ' leaves it out.
                            If tgtZipList.Count <= 5000 Then dgResults.Rows.Add(New String() {strTo, strFrom, strDst, row.Item("Class"), mincharge, row.Item("L5C"), row.Item("M5C"), row.Item("M1M"), row.Item("M2M"), row.Item("M5M"), row.Item("M10M"), row.Item("M20M"), row.Item("M30M"), row.Item("M40M")})
                            If chkCsv.Checked Then
                                Dim str As String = strTo & "," & strFrom & "," & row.Item("Class") & "," & mincharge & "," & row.Item("L5C") & "," & row.Item("M5C") & "," & row.Item("M1M") & "," & row.Item("M2M") & "," & row.Item("M5M") & "," & row.Item("M10M") & "," & row.Item("M20M") & "," & row.Item("M30M") & "," & row.Item("M40M")
                                writer.WriteLine(str)
                            End If
                        End If
                    Next
                End If
            End If
        Next

        ' The final run is still held in rtnDS after the loop, so its rows are written here or
        ' they would be lost.
        If chkConsolidate.Checked And rtnDS.Tables.Count > 0 Then 'if not the first time
            For Each lastrow As DataRow In rtnDS.Tables("RateTable").Rows
                Dim bolKeep As Boolean = False
                Dim i As Integer = 0
                Do Until i > 17
                    If clbClass.Items(i).ToString = CStr(lastrow.Item("Class")) And clbClass.GetItemChecked(i) Then
                        bolKeep = True
                        Exit Do
                    End If
                    i += 1
                Loop
                If bolKeep = True Then
                    If chkIB.Checked = True Then
                        strFrom = strLastZip
                        strDst = txtPonyOrg.Text
                    Else
                        strTo = txtPonyOrg.Text
                        strDst = strLastZip
                    End If
                    If tgtZipList.Count <= 5000 Then dgResults.Rows.Add(New String() {strTo, strFrom, strDst, lastrow.Item("Class"), mincharge, lastrow.Item("L5C"), lastrow.Item("M5C"), lastrow.Item("M1M"), lastrow.Item("M2M"), lastrow.Item("M5M"), lastrow.Item("M10M"), lastrow.Item("M20M"), lastrow.Item("M30M"), lastrow.Item("M40M")})
                    If chkCsv.Checked Then
                        Dim str As String = strTo & "," & strFrom & "," & strDst & "," & lastrow.Item("Class") & "," & mincharge & "," & lastrow.Item("L5C") & "," & lastrow.Item("M5C") & "," & lastrow.Item("M1M") & "," & lastrow.Item("M2M") & "," & lastrow.Item("M5M") & "," & lastrow.Item("M10M") & "," & lastrow.Item("M20M") & "," & lastrow.Item("M30M") & "," & lastrow.Item("M40M")
                        writer.WriteLine(str)
                    End If
                End If
            Next
        End If

        ProgressBar1.Visible = False
        frmMain.Panel2.Enabled = True
        If chkCsv.Checked Then
            ' Closing the writer flushes the buffered lines before the stream is closed.
            writer.Close()
            output.Close()
        End If
    End Sub

    Private Function ParseZipRange() As ArrayList
        Dim zips As New ArrayList
        ' Carriage returns and spaces are removed, so each line fed in with line feeds becomes one
        ' entry.
        Dim strZip As String = txtPonyDst.Text.Replace(Chr(13), "").Replace(" ", "")
        Dim strArray As String() = strZip.Split(Chr(10))
        For Each strZT As String In strArray
            ' The entry's length picks its expansion; lengths not listed, such as 6 or 8, and
            ' blank lines add nothing.
            Select Case Len(strZT)
                Case 1 'single digit
                    For i As Integer = 0 To 9999
                        If i < 10 Then
                            ' Digits are padded to four places, so "7" with i = 5 gives "70005",
                            ' and one digit yields 10000 zips.
                            AddZip(zips, strZT & "000" & i)
                        ElseIf i < 100 Then
                            AddZip(zips, strZT & "00" & i)
                        ElseIf i < 1000 Then
                            AddZip(zips, strZT & "0" & i)
                        Else
                            AddZip(zips, strZT & i)
                        End If
                    Next
                Case 2 'double digit
                    For i As Integer = 0 To 999
                        If i < 10 Then
                            AddZip(zips, strZT & "00" & i)
                        ElseIf i < 100 Then
                            AddZip(zips, strZT & "0" & i)
                        Else
                            AddZip(zips, strZT & i)
                        End If
                    Next
                Case 3 'tripple digit
                    ' A numeric three-digit prefix gives 100 zips, from 00 to 99.
                    If IsNumeric(strZT) Then
                        For i As Integer = 0 To 99
                            If i < 10 Then
                                AddZip(zips, strZT & "0" & i)
                            Else
                                AddZip(zips, strZT & i)
                            End If
                        Next
                    Else 'canadian postal code A 3 digit
                        Try
                            For i As Integer = 0 To 9
                                For j As Integer = 65 To 90 'From A to Z
                                    ' Each entry is the prefix plus a digit, a letter and "1",
                                    ' giving 260 six-character codes.
                                    zips.Add(strZT & i & Chr(j) & 1)
                                Next
                            Next
                        Catch ex As Exception
                            MessageBox.Show("The Canadian Postal Code is not in the correct format. Please re-enter in the correct format", "Invalid Range", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            zips.Clear()
                            Return zips
                        End Try
                    End If
                Case 4 'canadian postal code FSA
                    ' Appending one digit turns each four-character entry into ten five-character
                    ' ones.
                    For i As Integer = 0 To 9
                        AddZip(zips, strZT & i)
                    Next
                Case 5 'us zip code or canadian postal code
                    AddZip(zips, strZT)
                Case 7
                    ' Seven characters with a numeric start is taken as a prefix range; for
                    ' example "100:102" gives 10000 through 10299, 300 zips.
                    If IsNumeric(Mid(strZT, 1, 3)) Then
                        Dim pos As Integer = strZT.IndexOf(":")
                        If pos <> -1 Then
                            Dim start As String = Mid(strZT, 1, pos)
                            ' The end prefix is read from one place after the colon to the end of
                            ' the entry.
                            Dim last As String = Mid(strZT, pos + 2, Len(strZT))
                            ' This compares strings; the zero padding below keeps the string order
                            ' the same as the numeric order, up to 999, the last prefix.
                            Do Until start > last Or Len(start) > 3
                                For i As Integer = 0 To 99
                                    If i < 10 Then
                                        AddZip(zips, start & "0" & i)
                                    Else
                                        AddZip(zips, start & i)
                                    End If
                                Next
                                ' CInt drops the leading zeros ("008" + 1 gives "9"), and the
                                ' inner loop pads it back to "009".
                                start = CInt(start) + 1
                                Do Until Len(start) >= 3
                                    start = "0" & start
                                Loop
                            Loop
                        End If
                    Else
                        Try
                            ' An entry without a colon, or with a non-digit in the second place,
                            ' throws here, and the whole list, earlier lines included, is
                            ' discarded.
                            Dim canarray As String() = strZT.Split(":")
                            Dim f1 As Integer = Asc(Mid(canarray(0), 1, 1))
                            Dim f2 As Integer = Asc(Mid(canarray(1), 1, 1))
                            Dim m1 As Integer = CInt(Mid(canarray(0), 2, 1))
                            Dim m2 As Integer = CInt(Mid(canarray(1), 2, 1))
                            Dim l1 As Integer = Asc(Mid(canarray(0), 3, 1))
                            Dim l2 As Integer = Asc(Mid(canarray(1), 3, 1))
                            ' Every combination within the two bounds is generated: "A1A:A1C"
                            ' gives A1A, A1B and A1C, each with digits 0 to 9 and "A1", 30 codes.
                            For fc As Integer = f1 To f2
                                For mc As Integer = m1 To m2
                                    For lc As Integer = l1 To l2
                                        For dc As Integer = 0 To 9
                                            zips.Add(Chr(fc) & mc & Chr(lc) & dc & "A1")
                                        Next
                                    Next
                                Next
                            Next
                        Catch ex As Exception
                            MessageBox.Show("The Canadian Postal Code range is not in the correct format. Please re-enter in the correct format", "Invalid Range", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            zips.Clear()
                            Return zips
                        End Try
                    End If
            End Select
        Next
        ' The default comparer puts adjacent zips next to each other, which consolidation relies
        ' on; duplicates from overlapping lines are kept.
        zips.Sort()
        Return zips
    End Function

    Private Sub AddZip(ByRef zips As ArrayList, ByVal zip As String)
        ' The numeric expansions go through here, while the Canadian-style loops add to the list
        ' directly.
        zips.Add(zip)
    End Sub

    Private Sub SetGrid()
        ' Rows are cleared because the column meanings change with the mode.
        dgResults.Rows.Clear()
        If chkConsolidate.Checked Then
            dgResults.Columns(2).Visible = True
            If chkIB.Checked Then
                dgResults.Columns(0).HeaderText = "Origin From"
                dgResults.Columns(1).HeaderText = "Origin To"
                dgResults.Columns(2).HeaderText = "Destination"
            Else
                dgResults.Columns(0).HeaderText = "Origin"
                dgResults.Columns(1).HeaderText = "Destination From"
                dgResults.Columns(2).HeaderText = "Destination To"
            End If
        Else
            dgResults.Columns(2).Visible = False
            dgResults.Columns(0).HeaderText = "Origin"
            dgResults.Columns(1).HeaderText = "Destination"
        End If
    End Sub

    Private Sub cboRB_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboRB.SelectedIndexChanged
        If isBinding = False Then
            ' RateBaseID is stored as a DiscTable row index, and load uses it directly as the
            ' combo's SelectedIndex.
            For rowIndex As Integer = 0 To frmMain.GetAccDataSet.Tables("DiscTable").Rows.Count - 1
                ' When no row matches, RateBaseID and Title are left unchanged, but the grid is
                ' still cleared.
                If frmMain.GetAccDataSet.Tables("DiscTable").Rows(rowIndex).Item("RateBaseCode") = cboRB.SelectedValue Then
                    frmMain.RateBaseID = rowIndex
                    frmMain.Title = cboRB.Text
                    Exit For
                End If
            Next
            ' The rows on show were rated under the previous rate base.
            dgResults.Rows.Clear()
        End If
    End Sub

    Private Sub btnAllClasses_Click(sender As System.Object, e As System.EventArgs) Handles btnAllClasses.Click
        ' Checks the same 18 positions that load checks and the filters in Calculate test.
        For index As Integer = 0 To 17
            clbClass.SetItemChecked(index, True)
        Next
    End Sub

    Private Sub btnClearClasses_Click(sender As System.Object, e As System.EventArgs) Handles btnClearClasses.Click
        ' With every class unchecked, Calculate still calls GetRate for each zip but keeps no
        ' rows.
        For index As Integer = 0 To 17
            clbClass.SetItemChecked(index, False)
        Next
    End Sub

End Class
