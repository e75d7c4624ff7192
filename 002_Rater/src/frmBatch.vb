''' <summary>
''' Rates a CSV file of freight shipments line by line and writes each source line to a results CSV
''' with rate columns appended. Picking a file runs ValidateFile, which checks the header for the
''' required column names, counts the data rows into RecordCount and unlocks the options group. The
''' rate button validates again, then reads the source a second time. The header row maps column
''' names to field positions in colNum. Each later row is filtered by pickup date, has its zips
''' normalized, and has its weight/class pairs priced from frmMain tables, then discounted, floored
''' and charged accessorials.
''' </summary>
Public Class frmBatch
    ''' <summary>
    ''' Number of data lines below the header, set by ValidateFile and used for the progress bar
    ''' maximum and the closing statistics.
    ''' </summary>
    Private RecordCount As Integer = 0

    ''' <summary>
    ''' Only the file selection group starts out usable. The pickup date filter defaults to 1/1/2000
    ''' through one year from today, so rows dated outside that window are skipped when rating.
    ''' </summary>
    Private Sub frmBatch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtIntro.Text = "Batch rater takes as its source a CSV file from a text editor or Excel. The source file can contain any data but must include a column description as its first line. Most column names can be anything, but certain columns must be specifically named so they can be mapped by the rater. These columns are ""Org"" (origin zip), ""Dst"" (destination zip)"", ""Weight1"" (weight in pounds), ""Class1"" (NMFC Class) and ""PickUp"" (the pickup date)" & ControlChars.NewLine & ControlChars.NewLine & "Optionally you may specify up to four additional Weight/Class pairs, labeled ""Class2 -> Class5"" and ""Weight2 -> Weight5"" and a column named ""NetCost"" which contains the freight cost net of accessorials. If you do, the batch rater will use this column to compute the net effective discount that, when applied to the Continental Rate, yields the same net cost. All data on the source file will be transferred to the results file with the rates appended to the end of the line."
        grpSelect.Enabled = True
        grpOptions.Enabled = False
        pbProgress.Visible = False
        dpStart.Value = CDate("1/1/2000")
        dpEnd.Value = Now.Date.AddYears(1)
    End Sub

    Private Sub btnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFind.Click
        OpenFileDialog1.CheckFileExists = True
        ' Clearing FileName first keeps a previous selection from prefilling the dialog.
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Filter = "Comma Separated Variables|*.csv|TextFiles|*.txt|All Files|*.*"
        Dim res As DialogResult
        res = OpenFileDialog1.ShowDialog()
        ' A cancelled dialog leaves the previous file and form state as they were; any other
        ' result triggers validation.
        If res <> Windows.Forms.DialogResult.Cancel Then
            Call ValidateFile()
        End If
    End Sub
    ''' <summary>
    ''' Checks only the header line for the five required names and counts the remaining lines by
    ''' reading the whole file. It lists each missing name, or the record count, in lbFile, and
    ''' switches which group is enabled, so rating is reachable only after a pass.
    ''' </summary>
    Private Function ValidateFile() As Boolean
        lbFile.Items.Clear()
        txtFile.Text = OpenFileDialog1.FileName
        Dim required() As String = {"Org", "Dst", "Class1", "Weight1", "PickUp"}
        Dim FileValid As Boolean = True
        Dim fs As New System.IO.FileStream(txtFile.Text, IO.FileMode.Open, IO.FileAccess.Read)
        Dim sr As New System.IO.StreamReader(fs)
        Dim t As String
        RecordCount = 0
        Do Until sr.EndOfStream
            If RecordCount = 0 Then
                t = sr.ReadLine
                ' The header is split on every comma and quotes are stripped. Array.IndexOf
                ' compares exactly, so names are case-sensitive here, e.g. "Org" passes but "ORG"
                ' does not, while the rating pass matches them upper-cased.
                Dim d() As String = t.Split(",")
                Dim i As Integer
                For i = 0 To d.Length - 1
                    d(i) = d(i).Replace("""", "")
                Next
                Dim f As Integer = 0
                For i = 0 To required.Length - 1
                    f = Array.IndexOf(d, required(i))
                    If f = -1 Then
                        lbFile.Items.Add(required(i) & " Missing")
                        FileValid = False
                    End If
                Next
            Else
                t = sr.ReadLine
            End If
            ' Every line including the header is counted, so subtracting one afterwards leaves the
            ' data rows, e.g. 101 lines give 100.
            RecordCount += 1
        Loop
        RecordCount -= 1
        sr.Close()
        fs.Close()
        ' A valid file locks the selection group and opens the options group, so the user must
        ' cancel to pick another file.
        If FileValid = True Then
            lbFile.Items.Add("File Accepted")
            lbFile.Items.Add(CStr(RecordCount) & " records in file")
            grpSelect.Enabled = False
            grpOptions.Enabled = True
        Else
            lbFile.Items.Add("Errors Found")
            grpSelect.Enabled = True
            grpOptions.Enabled = False
        End If
        Return FileValid
    End Function
    ''' <summary>
    ''' Resets the form to the file selection state; the date range and the no-accessorials option
    ''' keep their values.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        txtFile.Text = ""
        lbFile.Items.Clear()
        grpSelect.Enabled = True
        grpOptions.Enabled = False
        pbProgress.Visible = False
    End Sub

    ''' <summary>
    ''' Re-validates the chosen file, asks for a results file, then streams the source one line at a
    ''' time, appending rate columns to each written line. When done it reports counts and
    ''' throughput in lbFile.
    ''' </summary>
    Private Sub btnRate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRate.Click
        pbProgress.Visible = False
        ' ValidateFile re-reads the file so RecordCount matches its current contents before the
        ' progress bar is sized.
        If ValidateFile() = False Then Exit Sub
        SaveFileDialog1.Title = "Select a file to store the results"
        SaveFileDialog1.DefaultExt = "csv"
        SaveFileDialog1.Filter = "Comma Separated Variable File|*.csv"
        SaveFileDialog1.ValidateNames = True
        ' The suggested name drops the last four characters, a dot and three-letter extension,
        ' e.g. loads.csv becomes loads_Results, and DefaultExt supplies .csv.
        SaveFileDialog1.FileName = Mid(txtFile.Text, 1, Len(txtFile.Text) - 4) & "_Results"
        Dim res As DialogResult = SaveFileDialog1.ShowDialog
        If res <> Windows.Forms.DialogResult.Cancel Then
            Dim fs As System.IO.FileStream
            Try
                ' FileMode.Create truncates an existing file. Any failure to open it is reported
                ' as the file being in use, and the run stops before the source is read.
                fs = New System.IO.FileStream(SaveFileDialog1.FileName, IO.FileMode.Create, IO.FileAccess.Write)
            Catch ex As Exception
                MessageBox.Show("The selected file is opened by another program. Select a different file name or close the program that's using it.", "File In Use", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End Try
            Dim fo As New System.IO.StreamWriter(fs)
            ' Rate and cancel stay disabled until the whole file has been processed.
            btnRate.Enabled = False
            btnCancel.Enabled = False
            pbProgress.Visible = True
            pbProgress.Minimum = 0
            pbProgress.Maximum = RecordCount
            pbProgress.Increment(1)

            Dim fs1 As New System.IO.FileStream(txtFile.Text, IO.FileMode.Open, IO.FileAccess.Read)
            Dim fi As New System.IO.StreamReader(fs1)

            ' Positions 0 to 2 are PickUp, Org and Dst, 3 to 12 alternate class and weight for
            ' pairs one to five, and 13 is NetCost. colNum holds each one's field index in the
            ' source, or -1 when the header lacks it.
            Dim cols() As String = {"PICKUP", "ORG", "DST", "CLASS1", "WEIGHT1", "CLASS2", "WEIGHT2", "CLASS3", "WEIGHT3", "CLASS4", "WEIGHT4", "CLASS5", "WEIGHT5", "NETCOST"}
            Dim colNum(13) As Integer
            Dim r As Integer
            For r = 0 To 13
                colNum(r) = -1
            Next
            Dim row As Integer = 0
            Dim recs As Integer = 0
            Dim start As Date = Now()

            ' Accessorial definitions and the FAK letter string are fetched once per run and
            ' reused for every row.
            Dim AccDS As DataSet = frmMain.GetAccDataSet()

            Dim FAK As String = frmMain.GetFAK

            ' Class values in the order matching the FAK letters. BandList below is indexed by
            ' break - 1.
            Dim ClsList() As Decimal = {50, 55, 60, 65, 70, 77.5, 85, 92.5, 100, 110, 125, 150, 175, 200, 250, 300, 400, 500}
            Dim BandList() As String = {"L5C", "M5C", "M1M", "M2M", "M5M", "M10M", "M20M", "M30M", "M40M"}
            Dim ln As String = ""

            ' Refresh paints the progress bar before the loop, which runs inside the click handler
            ' without yielding.
            Me.Refresh()

            Do Until fi.EndOfStream
                ln = fi.ReadLine
                Dim t As String = ln
                Dim inQuote As Boolean = False
                ' Commas outside double quotes become Chr(255) so the split below keeps quoted
                ' fields whole, e.g. "Acme, Inc",12345 yields two fields. The quote state flips at
                ' every quote character.
                For i = 1 To Len(t)
                    If Mid(t, i, 1) = """" Then
                        If inQuote = True Then
                            inQuote = False
                        Else
                            inQuote = True
                        End If
                    End If
                    If Mid(t, i, 1) = "," And inQuote = False Then Mid(t, i, 1) = Chr(255)
                    If Mid(t, i, 1) = vbLf Then inQuote = False
                Next
                ' Quotes are dropped from the parsed copy t only; ln keeps the original text and
                ' is what gets written out.
                t = t.Replace("""", "")
                Dim cl() As String = t.Split(Chr(255))
                ' The first line is the header. Each field is upper-cased and looked up in cols,
                ' so mapping here is case-insensitive, and the rate column titles are appended to
                ' the original header text.
                If row = 0 Then
                    Dim i As Integer
                    For i = 0 To cl.Length - 1
                        cl(i) = cl(i).Replace("""", "")
                        Dim f As Integer = Array.IndexOf(cols, UCase(cl(i)))
                        If f <> -1 Then
                            colNum(f) = i
                        End If
                    Next
                    ln &= ",RatedAt,GrossRate,Discount,Discount%,NetRate,Accessorials,TotalCharge"
                    ' NetEffDisc is added only when a NetCost column exists, matching the extra
                    ' field appended to each rated row.
                    If colNum(13) <> -1 Then
                        ln &= ",NetEffDisc"
                    End If
                    fo.WriteLine(ln)
                Else
                    ' row counts data lines from 1, so the bar reaches RecordCount on the last
                    ' line.
                    pbProgress.Value = row
                    Dim v As Boolean = True
                    ' Rows with fewer than five fields or too few to hold the PickUp, Org and Dst
                    ' columns, no PickUp column, a pickup that is not a date, or a pickup outside
                    ' the picker range are skipped and not written to the results file.
                    If cl.Length < 5 Or cl.Length <= colNum(0) Or cl.Length <= colNum(1) Or cl.Length <= colNum(2) Then
                        v = False
                    ElseIf colNum(0) <> -1 And IsDate(cl(colNum(0))) Then
                        If CDate(cl(colNum(0))) < dpStart.Value Or CDate(cl(colNum(0))) > dpEnd.Value Then
                            v = False
                        End If
                    Else
                        v = False
                    End If
                    If v = True Then
                        ' Spaces and dashes are stripped and letters upper-cased, so 02134-1234
                        ' becomes 021341234 before the length check below.
                        cl(colNum(1)) = UCase(cl(colNum(1)).Replace(" ", "").Replace("-", ""))
                        cl(colNum(2)) = UCase(cl(colNum(2)).Replace(" ", "").Replace("-", ""))
                        ' Length 4 gets a leading zero. Length 8 is treated as nine digits without
                        ' the first zero, so its first four characters are zero-padded. Length 9
                        ' keeps the first five, e.g. 21341234 and 021341234 both give 02134. Other
                        ' lengths are left as they are.
                        Select Case Len(cl(colNum(1)))
                            Case 4
                                cl(colNum(1)) = "0" & cl(colNum(1))
                            Case 8
                                cl(colNum(1)) = "0" & Mid(cl(colNum(1)), 1, 4)
                            Case 9
                                cl(colNum(1)) = Mid(cl(colNum(1)), 1, 5)
                        End Select
                        Select Case Len(cl(colNum(2)))
                            Case 4
                                cl(colNum(2)) = "0" & cl(colNum(2))
                            Case 8
                                cl(colNum(2)) = "0" & Mid(cl(colNum(2)), 1, 4)
                            Case 9
                                cl(colNum(2)) = Mid(cl(colNum(2)), 1, 5)
                        End Select
                        ' Any exception while pricing the row sends it to the Catch, which writes
                        ' the line with No Rate instead of amounts.
                        Try

                            Dim valid As Boolean = True
                            Dim totweight As Decimal = 0
                            Dim break As Integer = 0
                            Dim maxweight As Integer = 0
                            Dim tmpTot As Decimal = 0
                            Dim tmpPerc As Decimal = 0
                            Dim BestTot As Decimal = 0
                            Dim rateLine As String = ""
                            Dim tmpFAC As Decimal = 0
                            Dim tmpDisc As Decimal = 0

                            Dim accTot As Decimal = 0
                            Dim bestAcc As Decimal = 0
                            ' 999 is a sentinel above any FAK level; it drops to the lowest level
                            ' seen among the pairs.
                            Dim bestClass As Decimal = 999
                            Dim MinCharge As Decimal = 0
                            ' Up to five rows of class (column 0) and weight (column 1); numCl
                            ' counts the filled rows.
                            Dim classWgt(4, 1) As Decimal
                            Dim numCl As Integer = 0

                            Dim i, ln1, classPos As Integer
                            For ln1 = 0 To 4
                                For i = 0 To 1
                                    classWgt(ln1, i) = 0
                                Next
                            Next

                            ' i steps 3, 5, 7, 9 and 11, the CLASSn positions in cols, with i + 1
                            ' the matching WEIGHTn. Commas are removed from weights so 1,200
                            ' counts as 1200, and a pair is used only when both parts are numeric.
                            For i = 3 To 11 Step 2
                                If colNum(i) <> -1 And colNum(i + 1) <> -1 Then
                                    cl(colNum(i + 1)) = cl(colNum(i + 1)).Replace(",", "")
                                    If IsNumeric(cl(colNum(i))) And IsNumeric(cl(colNum(i + 1))) Then
                                        Select Case CDec(cl(colNum(i)))
                                            ' 77/78 and 92/93 are mapped to 77.5 and 92.5 so they
                                            ' match the ClsList entries.
                                            Case 77, 78
                                                classWgt(numCl, 0) = 77.5
                                            Case 92, 93
                                                classWgt(numCl, 0) = 92.5
                                            Case Else
                                                classWgt(numCl, 0) = cl(colNum(i))
                                        End Select
                                        classWgt(numCl, 1) = cl(colNum(i + 1))
                                        totweight += CDec(cl(colNum(i + 1)))
                                        numCl += 1
                                    End If
                                End If
                            Next
                            ' numCl becomes the last filled index, used as the loop bound below.
                            ' It is -1 when no pair qualified, and the loop then runs zero times.
                            numCl -= 1

                            ' Rows with zero total weight skip rating and are written with blank
                            ' rate text and zero amounts.
                            If totweight <> 0 Then

                                ' Numeric zips are padded to at least five characters, e.g. 501
                                ' becomes 00501; non-numeric values pass through unchanged.
                                If IsNumeric(cl(colNum(1))) Then
                                    Do Until Len(cl(colNum(1))) > 4
                                        cl(colNum(1)) = "0" & cl(colNum(1))
                                    Loop
                                End If
                                If IsNumeric(cl(colNum(2))) Then
                                    Do Until Len(cl(colNum(2))) > 4
                                        cl(colNum(2)) = "0" & cl(colNum(2))
                                    Loop
                                End If
                                ' Tables(0) is read by class level row and weight break column.
                                ' Tables(1) holds weight thresholds in column 0 and the minimum
                                ' charge in column 1.
                                Dim mds As DataSet = frmMain.GetRate(cl(colNum(1)), cl(colNum(2)))

                                'Set minimum charge
                                For i = mds.Tables(1).Rows.Count - 1 To 0 Step -1
                                    ' Scanning from the last row down, the first row whose
                                    ' threshold is at or below the total weight wins; with none,
                                    ' MinCharge stays 0.
                                    If totweight >= mds.Tables(1).Rows(i)(0) Then
                                        MinCharge = CDec(mds.Tables(1).Rows(i)(1))
                                        Exit For
                                    End If
                                Next

                                'Set break point
                                Select Case totweight
                                    ' Each bracket's upper bound is exclusive, e.g. 1200 lb falls
                                    ' in break 3 with maxweight 2000, and 40000 lb or more is
                                    ' break 9.
                                    Case Is < 500
                                        break = 1
                                        maxweight = 500
                                    Case Is < 1000
                                        break = 2
                                        maxweight = 1000
                                    Case Is < 2000
                                        break = 3
                                        maxweight = 2000
                                    Case Is < 5000
                                        break = 4
                                        maxweight = 5000
                                    Case Is < 10000
                                        break = 5
                                        maxweight = 10000
                                    Case Is < 20000
                                        break = 6
                                        maxweight = 20000
                                    Case Is < 30000
                                        break = 7
                                        maxweight = 30000
                                    Case Is < 40000
                                        break = 8
                                        maxweight = 40000
                                    Case Else
                                        break = 9
                                        maxweight = 999999
                                End Select
                                For ln1 = 0 To numCl
                                    ' classPos is the 1-based position of the class in ClsList, or 0
                                    ' when the class is not listed, and then that pair adds
                                    ' nothing. FAK holds one letter per ClsList position, and the
                                    ' letter minus "A" is the row in Tables(0), so "C" selects row
                                    ' 2.
                                    classPos = Array.IndexOf(ClsList, classWgt(ln1, 0)) + 1
                                    If classPos > 0 Then
                                        Dim classLvl As Integer = Asc(Mid(FAK, classPos, 1)) - 65
                                        If classLvl < bestClass Then
                                            bestClass = classLvl
                                        End If
                                        ' Each pair's gross is the break-column rate times its
                                        ' weight over 100, e.g. a rate of 25.00 on 400 lb adds
                                        ' 100.00.
                                        tmpTot += (CDec(mds.Tables(0).Rows(classLvl)(break)) * classWgt(ln1, 1)) / 100
                                        ' BestTot prices the same weight at the next break's
                                        ' column when the bracket top is within GetDefMax.
                                        ' Otherwise it equals tmpTot and cannot be chosen below.
                                        If maxweight <= frmMain.GetDefMax Then
                                            BestTot += (CDec(mds.Tables(0).Rows(classLvl)(break + 1)) * classWgt(ln1, 1)) / 100
                                        Else
                                            BestTot += (CDec(mds.Tables(0).Rows(classLvl)(break)) * classWgt(ln1, 1)) / 100
                                        End If
                                    End If
                                Next
                                ' bestClass stays 999 when no pair's class is in ClsList; the row
                                ' then gets zero amounts and is not counted as rated.
                                If bestClass <> 999 Then
                                    If maxweight <= frmMain.GetDefMax Then
                                        ' The deficit between the bracket top and the actual
                                        ' weight is added at the lowest class level's next-break
                                        ' rate. For example, 1200 lb in break 3 adds 800 lb, so
                                        ' BestTot is the charge for shipping as 2000 lb.
                                        BestTot += (CDec(mds.Tables(0).Rows(bestClass)(break + 1)) * (maxweight - totweight)) / 100
                                    End If
                                    ' BandList(break - 1) labels the bracket the weight falls in,
                                    ' and BandList(break) labels the next one up when rating at the
                                    ' higher break is cheaper.
                                    If BestTot < tmpTot Then
                                        tmpTot = BestTot
                                        rateLine = "Rated at " & BandList(break)
                                    Else
                                        rateLine = "Rated at " & BandList(break - 1)
                                    End If
                                    ' With DiscountMC set, the minimum charge lifts the gross
                                    ' before the discount is taken.
                                    If frmMain.BasicInfo.DiscountMC = True Then
                                        If tmpTot < MinCharge Then
                                            tmpTot = MinCharge
                                            rateLine = "Minimum Charge"
                                        End If
                                    End If


                                    Dim isDirect As Boolean = True
                                    ' Brackets whose top exceeds NoDiscAt get no discount, leaving
                                    ' the net equal to the gross.
                                    If maxweight > frmMain.NoDiscAt Then
                                        tmpPerc = 0
                                        tmpDisc = 0
                                    Else
                                        ' For ServiceType 1 the direct discount applies only when
                                        ' the destination city is found and ServZip reports zips
                                        ' for it. Otherwise the interline discount is used, and
                                        ' isDirect = False selects the GetIntMin floor below.
                                        If frmMain.BasicInfo.ServiceType = 1 Then
                                            Dim ct As FindCity.ZipInfo = FindCity.GetCity(cl(colNum(2)))
                                            If ct.Found = True Then
                                                Dim svZip As ServZip.ZipInfo = ServZip.GetInfo(cl(colNum(2)), ct.State)
                                                If svZip.ZipCount > 0 Then
                                                    tmpPerc = frmMain.GetDirDisc
                                                Else
                                                    tmpPerc = frmMain.GetIntDisc()
                                                    isDirect = False
                                                End If
                                            Else
                                                tmpPerc = frmMain.GetIntDisc()
                                                isDirect = False
                                            End If
                                        Else
                                            tmpPerc = frmMain.GetDirDisc()
                                        End If
                                        ' tmpDisc is stored negative, e.g. 300.00 gross at 40
                                        ' percent gives -120.00, so adding it yields a net of
                                        ' 180.00.
                                        tmpDisc = (tmpTot * (tmpPerc / 100)) * -1
                                    End If
                                    tmpFAC = tmpTot + tmpDisc
                                    ' With DiscountMC, the net is floored at the direct or
                                    ' interline minimum from frmMain. Without it, GetDirMin, when
                                    ' nonzero, replaces the table minimum charge as the floor.
                                    If frmMain.BasicInfo.DiscountMC Then
                                        If isDirect = True Then
                                            If tmpFAC < frmMain.GetDirMin Then
                                                tmpFAC = frmMain.GetDirMin
                                                rateLine = "Floor minimum applies"
                                            End If
                                        Else
                                            If tmpFAC < frmMain.GetIntMin() Then
                                                tmpFAC = frmMain.GetIntMin()
                                                rateLine = "Floor minimum applies"
                                            End If
                                        End If
                                    Else
                                        If frmMain.GetDirMin <> 0 Then MinCharge = frmMain.GetDirMin
                                        If tmpFAC < MinCharge Then
                                            tmpFAC = MinCharge
                                            rateLine = "Floor minimum applies"
                                        End If
                                    End If


                                    ' Only rows flagged AccAuto are charged, each clamped to
                                    ' AccMin, and to AccMax when that is above zero, then summed
                                    ' into bestAcc. Checking chkNoAcc leaves bestAcc at 0.
                                    If Not chkNoAcc.Checked Then
                                        For Each dr As DataRow In AccDS.Tables(0).Rows
                                            If dr("AccAuto") Then
                                                ' Percent of rate uses the net after discount and
                                                ' floors, while type 4 uses the gross or MinCharge,
                                                ' whichever is higher.
                                                Select Case dr("AccPC")
                                                    Case 0 'Percent of Rate 
                                                        accTot = (tmpFAC * CDec(dr("AccValue"))) / 100
                                                    Case 1 'Flat Charge
                                                        accTot = dr("AccValue")
                                                    Case 2 'Per Cwt of the total weight, as on the Rate screen
                                                        ' e.g. AccValue 2.50 on 1200 lb gives 30.00.
                                                        accTot = (totweight * CDec(dr("AccValue"))) / 100
                                                    Case 3 'As Negotiated
                                                        accTot = 0 'Nothing to compute from, so only AccMin applies
                                                    Case 4 'Max of MC/Class
                                                        If tmpTot < MinCharge Then
                                                            accTot = (MinCharge * CDec(dr("AccValue"))) / 100
                                                        Else
                                                            accTot = (tmpTot * CDec(dr("AccValue"))) / 100
                                                        End If
                                                End Select
                                                Dim autoMinMax As String = ""
                                                If accTot < dr("AccMin") Then
                                                    accTot = dr("AccMin")
                                                    autoMinMax = " (Min)"
                                                ElseIf accTot > dr("AccMax") And dr("AccMax") > 0 Then
                                                    accTot = dr("AccMax")
                                                    autoMinMax = " (Max)"
                                                End If
                                                bestAcc += accTot
                                            End If
                                        Next
                                    End If
                                    ' recs counts only rows that reached this point, those with at
                                    ' least one listed class, for the closing summary.
                                    recs += 1
                                End If

                            End If
                            ' Currency values are quoted because the c format can include
                            ' thousands separators, which keeps each amount in one CSV field. The
                            ' order matches the header columns appended earlier.
                            ln &= "," & rateLine & ",""" & tmpTot.ToString("c") & """,""" & tmpDisc.ToString("c") & """," & tmpPerc.ToString() & "%,""" & tmpFAC.ToString("c") & """,""" & bestAcc.ToString("c") & """,""" & (tmpFAC + bestAcc).ToString("c") & """"
                            If colNum(13) <> -1 Then
                                Dim CalcDiscount As Decimal = 0
                                If IsNumeric(cl(colNum(13))) Then
                                    If tmpTot <> CDec(cl(colNum(13))) And tmpTot <> 0 Then
                                        ' Net effective discount is (gross - NetCost) / gross
                                        ' rounded to two places, e.g. 300 gross and 180 NetCost
                                        ' give 0.40, shown as a percent. It stays 0 when NetCost
                                        ' equals the gross or is not numeric, or the gross is 0.
                                        CalcDiscount = Math.Round((tmpTot - CDec(cl(colNum(13)))) / tmpTot, 2)
                                    End If
                                End If
                                ' The p format scales by 100, so 0.40 is shown as 40 percent.
                                ln &= "," & CalcDiscount.ToString("p")
                            End If
                            fo.WriteLine(ln)
                        Catch ex As Exception
                            ' Failed rows are still written, so the results file keeps every line
                            ' that passed the date filter.
                            ln &= ",No Rate"
                            fo.WriteLine(ln)
                        End Try
                    End If
                End If
                ' row advances for every line, skipped or not, keeping the progress value aligned
                ' with the line position.
                row += 1
            Loop
            fi.Close()
            fs1.Close()
            ' Closing the writer flushes its buffered results into the file before the form is
            ' unlocked.
            fo.Close()
            fs.Close()
            btnRate.Enabled = True
            btnCancel.Enabled = True
            lbFile.Items.Clear()
            lbFile.Items.Add("Total Records: " & CStr(RecordCount))
            lbFile.Items.Add(CStr(recs) & " records rated")
            Dim ende As Date = Now()
            Dim diff As TimeSpan = ende.Subtract(start)
            ' Elapsed time is truncated to whole seconds. The throughput divides the full record
            ' count, skipped rows included, by it.
            Dim t1 As Integer = CInt(Math.Floor(diff.TotalSeconds))
            lbFile.Items.Add("Time: " & CStr(t1) & " sec")
            lbFile.Items.Add("Processed: " & Math.Round(RecordCount / t1, 1) & "/second")


        End If
    End Sub
End Class
