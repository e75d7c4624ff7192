' Converts fixed-width tariff text files into binary files of fixed-size records, then rates a
' shipment between two postal codes by searching those files. BuildBinaryFiles must run first,
' after DataPath is set, because every reader opens the .bin files it writes in the same folder.
' FileRate tries the mwb, cmb and rmb tables in turn. For each table, Read_Sect3 maps each code to
' a base code and adjustment, and ReadSect4 finds the schedule and base rate for the pair. ReadMX,
' ReadMin and ReadSect5 then fetch that schedule's multiplier, minimums and class factors, and
' ReadItArb supplies a zone factor. The readers share the BR field, each opening and closing it in
' turn, and the results go into a DataSet with rate, minimum and info tables.
Imports System.IO

Public Class rater
#Region "Can change"
    ''' <summary>
    ''' Progress events for BuildBinaryFiles, keyed by the index into FileList. Started carries an
    ''' estimated record count, Status carries the running count about every 1% of that estimate,
    ''' Completed carries the actual count written, and Error carries the exception message for a
    ''' file that failed.
    ''' </summary>
    Public Event ConversionStarted(ByVal FileID As Integer, ByVal Rows As Integer)
    Public Event ConversionStatus(ByVal FileID As Integer, ByVal Converted As Integer)
    Public Event ConversionCompleted(ByVal FileID As Integer, ByVal RecordsWritten As Integer)
    Public Event ConversionError(ByVal FileID As Integer, ErrorMsg As String)

    ''' <summary>
    ''' Six kinds of text file, repeated for the mwb, cmb and rmb tables. BuildBinaryFiles picks the
    ''' record layout from the position, so indexes 0, 6 and 12 are all Sect3 files, and the order
    ''' must stay in step with that Select Case.
    ''' </summary>
    Private mFileList() As String = {"Sect3mwb.txt", "Sect4mwb.txt", "Sect5mwb.txt", "Mxmwb.txt", "Minmwb.txt", "ItARBmwb.txt", _
                                         "Sect3cmb.txt", "Sect4cmb.txt", "Sect5cmb.txt", "Mxcmb.txt", "Mincmb.txt", "ItARBcmb.txt", _
                                         "Sect3rmb.txt", "Sect4rmb.txt", "Sect5rmb.txt", "Mxrmb.txt", "Minrmb.txt", "ItARBrmb.txt"}
    ''' <summary>
    ''' One flag per FileList entry, and only flagged files are converted. A replacement array set
    ''' through ConversionRequest must have at least as many entries as FileList, because
    ''' BuildBinaryFiles indexes it for every file.
    ''' </summary>
    Private mConversionRequest() As Boolean = {False, False, False, False, False, False, False, False, False, _
                                               False, False, False, False, False, False, False, False, False}
    ''' <summary>
    ''' FileRate sets this to the elapsed milliseconds of the last rating, and ReadMin and ReadItArb
    ''' append read counts to it during the call.
    ''' </summary>
    Private mTimingMsg As String = ""
    Private mRateBaseName As String = "Northfield Freight 500Q Effective 1/11/2016"
    Private mTariffType As String = "US/US"
    Private mRateBaseCode As String = "TELSANEX"

    Private mTariffUsed As String = "Northfield Freight 500Q Effective 1/11/2016"
    Private mTariffDate As Date = #1/11/2016#

    ''' <summary>
    ''' Nine weight breaks and eighteen classes, matching the RateTable columns after Class and the
    ''' ClassFactors rows that FileRate fills.
    ''' </summary>
    Private mWeightBreaks As Integer = 9
    Private mClasses As Integer = 18
    Private mDataPath As String = ""

#End Region

    ''' <summary>
    ''' FileRate sets this to True when exactly one of the two codes is non-numeric.
    ''' </summary>
    Private Canada As Boolean = False

    ''' <summary>
    ''' Shared by all the readers: each opens a new reader on its own file and closes it before
    ''' returning, and FileRate's handler closes it if an exception left one open.
    ''' </summary>
    Private BR As BinaryReader
    Private ds As New DataSet

    ''' <summary>
    ''' Adds a trailing backslash if one is missing, then the rate base code folder, so C:\Rates
    ''' becomes C:\Rates\TELSANEX\.
    ''' </summary>
    Public WriteOnly Property DataPath() As String
        Set(ByVal value As String)
            mDataPath = value
            If mDataPath.LastIndexOf("\") <> mDataPath.Length - 1 Then
                mDataPath = mDataPath + "\"
            End If
            mDataPath = mDataPath + mRateBaseCode + "\"
        End Set
    End Property

#Region "Required interface"
    ''' <summary>
    ''' Accessors returning the fixed settings declared above.
    ''' </summary>
    Public Function RateBaseDesc() As String
        Return mRateBaseName
    End Function

    Public Function RateBaseCode() As String
        Return mRateBaseCode
    End Function

    Public Function TariffName() As String
        Return mTariffUsed
    End Function

    Public Function TariffCode() As String
        Return mTariffType
    End Function

    Public Function EffectiveDate() As DateTime
        Return mTariffDate
    End Function

    Public Function NumberOfWeightBreaks() As Integer
        Return mWeightBreaks
    End Function

    Public Function NumberOfClasses() As Integer
        Return mClasses
    End Function

    Public Function TimingInfo() As String
        Return mTimingMsg
    End Function

    ''' <summary>
    ''' Always reports success, and no state is released here.
    ''' </summary>
    Public Function UnloadMemory() As Boolean
        Return True
    End Function

    Public Function FileList() As String()
        Return mFileList
    End Function

    Public Property ConversionRequest() As Boolean()
        Get
            Return mConversionRequest
        End Get
        Set(ByVal value() As Boolean)
            mConversionRequest = value
        End Set
    End Property

#End Region


    ''' <summary>
    ''' Builds the three tables FileRate fills: RateTable with a Class column and one column per
    ''' weight break, MinTable with a weight, a minimum charge and a multiple-charge column, and
    ''' Info with a single row. FileRate uses the Errors column of that row (index 4) as its status,
    ''' and an empty value means the rating succeeded.
    ''' </summary>
    Private Sub InitializeDS()
        ds = New DataSet
        ds.Tables.Add("RateTable")

        With ds.Tables(0)
            .Columns.Add("Class", Type.GetType("System.Decimal"))
            .Columns.Add("L5C", Type.GetType("System.Decimal"))
            .Columns.Add("M5C", Type.GetType("System.Decimal"))
            .Columns.Add("M1M", Type.GetType("System.Decimal"))
            .Columns.Add("M2M", Type.GetType("System.Decimal"))
            .Columns.Add("M5M", Type.GetType("System.Decimal"))
            .Columns.Add("M10M", Type.GetType("System.Decimal"))
            .Columns.Add("M20M", Type.GetType("System.Decimal"))
            .Columns.Add("M30M", Type.GetType("System.Decimal"))
            .Columns.Add("M40M", Type.GetType("System.Decimal"))
        End With

        ds.Tables.Add("MinTable")
        With ds.Tables(1)
            .Columns.Add("Weight=>", Type.GetType("System.Decimal"))
            .Columns.Add("Minimum", Type.GetType("System.Decimal"))
            .Columns.Add("MultipleCharge", Type.GetType("System.Decimal"))
        End With

        ds.Tables.Add("Info")
        ds.Tables("Info").Columns.Add("Tariff", Type.GetType("System.String"))
        ds.Tables("Info").Columns.Add("AMC", Type.GetType("System.Decimal"))
        ds.Tables("Info").Columns.Add("RBN", Type.GetType("System.String"))
        ds.Tables("Info").Columns.Add("Territory", Type.GetType("System.String"))
        ds.Tables("Info").Columns.Add("Errors", Type.GetType("System.String"))
        ds.Tables("Info").Columns.Add("Effective", Type.GetType("System.String"))

        Dim infoRow As DataRow = ds.Tables("Info").NewRow()

        infoRow.Item(0) = mTariffUsed
        infoRow.Item(1) = 0
        infoRow.Item(2) = ""
        infoRow.Item(3) = ""
        infoRow.Item(4) = ""
        infoRow.Item(5) = mTariffDate
        ds.Tables("Info").Rows.Add(infoRow)
    End Sub

    ''' <summary>
    ''' Converts every flagged text file into a binary file of fixed-size records. Each row is split
    ''' by column position with Mid (1-based), packed into a MemoryStream and appended. The byte
    ''' widths written below must match the record lengths the readers use: Sect3 18, Sect4 10,
    ''' Sect5 76, Mx 6, Min 22 and ItARB 20. Rows are copied in file order and the readers
    ''' binary-search by key, so the text files must already be in key order.
    ''' </summary>
    Public Sub BuildBinaryFiles()
        For X As Integer = 0 To FileList.Length - 1
            If mConversionRequest(X) = True Then
                Dim fs As FileStream = Nothing
                Dim sr As StreamReader = Nothing
                Dim BW As BinaryWriter = Nothing

                Try
                    ' Text files are read from the TextData folder under the rate base folder, and
                    ' a missing file throws and is reported through ConversionError.
                    fs = New FileStream(mDataPath & "\TextData\" & mFileList(X), FileMode.Open, FileAccess.Read)
                    sr = New StreamReader(fs)

                    ' The layout is chosen by the file's kind, which repeats every six entries of
                    ' FileList.
                    Select Case X
                        Case 0, 6, 12 'Sect3
                            ' An estimate used only for the progress events: the file length
                            ' divided by a fixed line width, rounded when assigned to Integer. A
                            ' 260000-byte file gives 10000, so Cycle must pass 100 and a status
                            ' event fires about every 101 records.
                            Dim NumRecs As Integer = fs.Length / 26
                            Dim RecsConverted As Integer = 0
                            Dim Cycle As Integer = 0
                            ' The output name is the text name up to its dot plus .bin, so
                            ' Sect3mwb.txt becomes Sect3mwb.bin. That is the same name Read_Sect3
                            ' builds from Sect3 and the table code, and FileMode.Create replaces
                            ' any earlier file.
                            Dim BinFile As String = mDataPath & "\" & Mid(mFileList(X), 1, mFileList(X).IndexOf(".")) & ".bin"
                            BW = New BinaryWriter(File.Open(BinFile, FileMode.Create))
                            RaiseEvent ConversionStarted(X, NumRecs)
                            Do
                                Dim StrRead As String = sr.ReadLine
                                Dim ms As New MemoryStream
                                Dim msBinWrite As New BinaryWriter(ms)

                                ' An 18-byte record. The two state characters take one byte each
                                ' under the writer's default UTF-8 encoding for ASCII letters,
                                ' followed by four 4-byte values; columns 8 and 14 of the text
                                ' line are not read.
                                msBinWrite.Write(Convert.ToChar(Mid(StrRead, 1, 1))) 'FirstState
                                msBinWrite.Write(Convert.ToChar(Mid(StrRead, 2, 1))) 'SecondState
                                msBinWrite.Write(Convert.ToUInt32(Mid(StrRead, 3, 5))) 'LoZip
                                msBinWrite.Write(Convert.ToUInt32(Mid(StrRead, 9, 5))) 'HiZip
                                msBinWrite.Write(Convert.ToUInt32(Mid(StrRead, 15, 5))) 'Base
                                msBinWrite.Write(Convert.ToUInt32(Mid(StrRead, 20, 5))) 'Symbol
                                BW.Write(ms.ToArray)
                                ms.Close()
                                RecsConverted += 1
                                Cycle += 1
                                ' Cycle resets once it passes 1% of the estimated count, so Status
                                ' fires roughly a hundred times per file.
                                If Cycle > NumRecs / 100 Then
                                    Cycle = 0
                                    RaiseEvent ConversionStatus(X, RecsConverted)
                                End If
                            Loop Until sr.EndOfStream = True
                            BW.Flush()
                            BW.Close()
                            RaiseEvent ConversionCompleted(X, RecsConverted)

                        Case 1, 7, 13 'Sect4
                            Dim NumRecs As Integer = fs.Length / 22
                            Dim RecsConverted As Integer = 0
                            Dim Cycle As Integer = 0
                            Dim BinFile As String = mDataPath & "\" & Mid(mFileList(X), 1, mFileList(X).IndexOf(".")) & ".bin"
                            BW = New BinaryWriter(File.Open(BinFile, FileMode.Create))
                            RaiseEvent ConversionStarted(X, NumRecs)
                            Do
                                Dim StrRead As String = sr.ReadLine
                                Dim ms As New MemoryStream
                                Dim msBinWrite As New BinaryWriter(ms)

                                ' A 10-byte record: two 2-byte base codes and a 2-byte schedule,
                                ' then a 4-byte base rate, matching what ReadSect4 reads with mLen
                                ' 10.
                                msBinWrite.Write(Convert.ToUInt16(Mid(StrRead, 1, 5)))
                                msBinWrite.Write(Convert.ToUInt16(Mid(StrRead, 6, 5)))
                                msBinWrite.Write(Convert.ToUInt16(Mid(StrRead, 11, 5)))
                                msBinWrite.Write(Convert.ToUInt32(Mid(StrRead, 16, 5)))
                                BW.Write(ms.ToArray)
                                ms.Close()
                                RecsConverted += 1
                                Cycle += 1
                                If Cycle > NumRecs / 100 Then
                                    Cycle = 0
                                    RaiseEvent ConversionStatus(X, RecsConverted)
                                End If
                            Loop Until sr.EndOfStream = True
                            BW.Flush()
                            BW.Close()
                            RaiseEvent ConversionCompleted(X, RecsConverted)

                        Case 2, 8, 14 'Sect5
                            Dim NumRecs As Integer = fs.Length / 102
                            Dim RecsConverted As Integer = 0
                            Dim Cycle As Integer = 0
                            Dim BinFile As String = mDataPath & "\" & Mid(mFileList(X), 1, mFileList(X).IndexOf(".")) & ".bin"
                            BW = New BinaryWriter(File.Open(BinFile, FileMode.Create))
                            RaiseEvent ConversionStarted(X, NumRecs)
                            Do
                                Dim StrRead As String = sr.ReadLine
                                Dim ms As New MemoryStream
                                Dim msBinWrite As New BinaryWriter(ms)

                                ' A 76-byte record: schedule and class as 2-byte values, then nine
                                ' 8-byte factors taken from 10-character columns starting at
                                ' column 11. Columns 9 and 10 are not read, and ReadSect5 reads
                                ' the factors into the weight-break fields in this order.
                                msBinWrite.Write(Convert.ToUInt16(Mid(StrRead, 1, 5)))
                                msBinWrite.Write(Convert.ToUInt16(Mid(StrRead, 6, 3)))
                                msBinWrite.Write(Convert.ToDouble(Mid(StrRead, 11, 10)))
                                msBinWrite.Write(Convert.ToDouble(Mid(StrRead, 21, 10)))
                                msBinWrite.Write(Convert.ToDouble(Mid(StrRead, 31, 10)))
                                msBinWrite.Write(Convert.ToDouble(Mid(StrRead, 41, 10)))
                                msBinWrite.Write(Convert.ToDouble(Mid(StrRead, 51, 10)))
                                msBinWrite.Write(Convert.ToDouble(Mid(StrRead, 61, 10)))
                                msBinWrite.Write(Convert.ToDouble(Mid(StrRead, 71, 10)))
                                msBinWrite.Write(Convert.ToDouble(Mid(StrRead, 81, 10)))
                                msBinWrite.Write(Convert.ToDouble(Mid(StrRead, 91, 10)))

                                BW.Write(ms.ToArray)
                                ms.Close()
                                RecsConverted += 1
                                Cycle += 1
                                If Cycle > NumRecs / 100 Then
                                    Cycle = 0
                                    RaiseEvent ConversionStatus(X, RecsConverted)
                                End If
                            Loop Until sr.EndOfStream = True
                            BW.Flush()
                            BW.Close()
                            RaiseEvent ConversionCompleted(X, RecsConverted)

                        Case 3, 9, 15 'MX
                            Dim NumRecs As Integer = fs.Length / 17
                            Dim RecsConverted As Integer = 0
                            Dim Cycle As Integer = 0
                            Dim BinFile As String = mDataPath & "\" & Mid(mFileList(X), 1, mFileList(X).IndexOf(".")) & ".bin"
                            BW = New BinaryWriter(File.Open(BinFile, FileMode.Create))
                            RaiseEvent ConversionStarted(X, NumRecs)
                            Do
                                Dim StrRead As String = sr.ReadLine
                                Dim ms As New MemoryStream
                                Dim msBinWrite As New BinaryWriter(ms)

                                ' A 6-byte record: a 2-byte schedule and a 4-byte Single
                                ' multiplier, the width ReadMX uses.
                                msBinWrite.Write(Convert.ToUInt16(Mid(StrRead, 1, 5)))
                                msBinWrite.Write(Convert.ToSingle(Mid(StrRead, 6, 10)))
                                BW.Write(ms.ToArray)
                                ms.Close()
                                RecsConverted += 1
                                Cycle += 1
                                If Cycle > NumRecs / 100 Then
                                    Cycle = 0
                                    RaiseEvent ConversionStatus(X, RecsConverted)
                                End If
                            Loop Until sr.EndOfStream = True
                            BW.Flush()
                            BW.Close()
                            RaiseEvent ConversionCompleted(X, RecsConverted)

                        Case 4, 10, 16 'Min
                            Dim NumRecs As Integer = fs.Length / 37
                            Dim RecsConverted As Integer = 0
                            Dim Cycle As Integer = 0
                            Dim BinFile As String = mDataPath & "\" & Mid(mFileList(X), 1, mFileList(X).IndexOf(".")) & ".bin"
                            BW = New BinaryWriter(File.Open(BinFile, FileMode.Create))
                            RaiseEvent ConversionStarted(X, NumRecs)
                            Do
                                Dim StrRead As String = sr.ReadLine
                                Dim ms As New MemoryStream
                                Dim msBinWrite As New BinaryWriter(ms)

                                ' A 22-byte record: a 2-byte schedule and a 4-byte Single formula,
                                ' then minimum weight, maximum weight, lowest minimum and highest
                                ' minimum as 4-byte integers, the order ReadMin reads them.
                                msBinWrite.Write(Convert.ToUInt16(Mid(StrRead, 1, 5)))
                                msBinWrite.Write(Convert.ToSingle(Mid(StrRead, 6, 10)))
                                msBinWrite.Write(Convert.ToInt32(Mid(StrRead, 16, 5)))
                                msBinWrite.Write(Convert.ToInt32(Mid(StrRead, 21, 5)))
                                msBinWrite.Write(Convert.ToInt32(Mid(StrRead, 26, 5)))
                                msBinWrite.Write(Convert.ToInt32(Mid(StrRead, 31, 5)))
                                BW.Write(ms.ToArray)
                                ms.Close()
                                RecsConverted += 1
                                Cycle += 1
                                If Cycle > NumRecs / 100 Then
                                    Cycle = 0
                                    RaiseEvent ConversionStatus(X, RecsConverted)
                                End If
                            Loop Until sr.EndOfStream = True
                            BW.Flush()
                            BW.Close()
                            RaiseEvent ConversionCompleted(X, RecsConverted)

                        Case 5, 11, 17 'ItARB
                            Dim NumRecs As Integer = fs.Length / 27
                            Dim RecsConverted As Integer = 0
                            Dim Cycle As Integer = 0
                            Dim BinFile As String = mDataPath & "\" & Mid(mFileList(X), 1, mFileList(X).IndexOf(".")) & ".bin"
                            BW = New BinaryWriter(File.Open(BinFile, FileMode.Create))
                            RaiseEvent ConversionStarted(X, NumRecs)
                            Do
                                Dim StrRead As String = sr.ReadLine
                                Dim ms As New MemoryStream
                                Dim msBinWrite As New BinaryWriter(ms)

                                ' A 20-byte record: origin low and high, destination low and high,
                                ' then the factor, each 4 bytes, as ReadItArb reads them.
                                msBinWrite.Write(Convert.ToUInt32(Mid(StrRead, 1, 5)))
                                msBinWrite.Write(Convert.ToUInt32(Mid(StrRead, 6, 5)))
                                msBinWrite.Write(Convert.ToUInt32(Mid(StrRead, 11, 5)))
                                msBinWrite.Write(Convert.ToUInt32(Mid(StrRead, 16, 5)))
                                msBinWrite.Write(Convert.ToUInt32(Mid(StrRead, 21, 5)))

                                BW.Write(ms.ToArray)
                                ms.Close()
                                RecsConverted += 1
                                Cycle += 1
                                If Cycle > NumRecs / 100 Then
                                    Cycle = 0
                                    RaiseEvent ConversionStatus(X, RecsConverted)
                                End If
                            Loop Until sr.EndOfStream = True
                            BW.Flush()
                            BW.Close()
                            RaiseEvent ConversionCompleted(X, RecsConverted)
                    End Select
                Catch exc As Exception

                    ' A failure is reported for this file, and the remaining requested files are
                    ' still converted. Finally closes the text reader, stream and binary file.
                    RaiseEvent ConversionError(X, exc.Message)
                Finally
                    If sr IsNot Nothing Then sr.Close()
                    If fs IsNot Nothing Then fs.Close()
                    If BW IsNot Nothing Then BW.Close()
                End Try
            End If
        Next
    End Sub

    ''' <summary>
    ''' Rates a shipment between two codes and returns the DataSet built by InitializeDS. Numeric
    ''' codes are searched as numbers and other codes as packed postal codes. Each table is tried in
    ''' mwb, cmb, rmb order until one yields every piece. A failed step writes its message to Info
    ''' Errors and moves on, so if all three tables fail, the last message comes back with empty
    ''' rate tables. A caught exception also comes back as its message in Errors.
    ''' </summary>
    Public Function FileRate(ByVal org As String, ByVal dst As String) As DataSet
        Dim Base As Decimal
        Dim MinCharge As Decimal
        Dim Tariffs() As String
        Dim tac As Integer

        ' Empties the DataSet returned by the previous call before InitializeDS replaces ds with a
        ' new one, so a caller's earlier result loses its tables.
        ds.Tables.Clear()

        InitializeDS()

        ' Every lookup and the Canadian test below see trimmed, upper-case codes. A Nothing
        ' argument throws here, before the Try, and reaches the caller.
        org = org.Trim.ToUpper
        dst = dst.Trim.ToUpper

        ' Two non-numeric codes are rejected before any file is opened.
        If IsNumeric(org) = False And IsNumeric(dst) = False Then
            ds.Tables("Info").Rows(0).Item(4) = "Tariff does not rate intra-Canadian shipments"
            Return ds
        End If

        ' Reset on every call because the field outlives the call.
        Canada = False
        If (IsNumeric(org) = False And IsNumeric(dst) = True) Then
            Canada = True
        ElseIf (IsNumeric(org) = True And IsNumeric(dst) = False) Then
            Canada = True
        End If

        Try
            Dim StartTime As DateTime = Now

            'Try MWB -> CMB -> RMB
            Dim Sect3Org As Sect3 = New Sect3
            Dim Sect3Dst As Sect3 = New Sect3
            Dim Sect4Rate As Sect4 = New Sect4
            Dim MX As MultiplierEntry = New MultiplierEntry
            Dim MinList As ArrayList = New ArrayList
            Dim WeightList As ArrayList = New ArrayList
            Dim RateAdj As Decimal = 0
            Dim RouteAdj As Decimal = 0

            Dim ItArbFinal As Decimal = 0
            Dim OrgBase As String
            Dim DstBase As String

            ItArbFinal = 1

            OrgBase = ""
            DstBase = ""

            ' These codes are also the file-name suffixes every reader appends, so mwb opens
            ' Sect3mwb.bin and so on. The order decides which table is preferred.
            Tariffs = {"mwb", "cmb", "rmb"}
            For tac = 0 To Tariffs.Length - 1
                ' Errors is cleared at the start of each table, so only the last failure message
                ' survives, and an empty value after the loop means a table succeeded.
                ds.Tables("Info").Rows(0).Item(4) = ""
                ds.Tables("Info").Rows(0).Item(0) = mTariffUsed
                ItArbFinal = 1
                ' Nothing means the code was not found in this table's Sect3 file within the
                ' search's probe limit.
                Sect3Org = Read_Sect3(org, Tariffs(tac))
                If Sect3Org Is Nothing Then
                    ds.Tables("Info").Rows(0).Item(4) = "Cannot locate origin zip"
                    Continue For
                End If
                Sect3Dst = Read_Sect3(dst, Tariffs(tac))
                If Sect3Dst Is Nothing Then
                    ds.Tables("Info").Rows(0).Item(4) = "Cannot locate destination zip"
                    Continue For
                End If

                OrgBase = Sect3Org.BaseCode
                DstBase = Sect3Dst.BaseCode

                ' For rmb the two base codes are put in order before the lookup, so either
                ' direction finds the same Sect4 row. The values are Strings at this point, so they
                ' are compared as numbers, the order of the Sect4 file.
                If Tariffs(tac) = "rmb" Then
                    If CInt(OrgBase) > CInt(DstBase) Then
                        OrgBase = Sect3Dst.BaseCode
                        DstBase = Sect3Org.BaseCode
                    End If
                End If

                ' The Sect3 base codes are converted to ReadSect4's Integer parameters, and the
                ' pair must match a Sect4 row in exactly this order.
                Sect4Rate = ReadSect4(OrgBase, DstBase, Tariffs(tac))

                If Sect4Rate Is Nothing Then
                    Sect4Rate = ReadSect4(OrgBase, DstBase, Tariffs(tac))
                    If Sect4Rate Is Nothing Then
                        ds.Tables("Info").Rows(0).Item(4) = "Cannot read rate base number"
                        Continue For
                    End If
                End If
                ' A zero schedule skips the multiplier and minimum lookups, and RateAdj is zero,
                ' so the Sect3 adjustments add nothing to the base.
                If Sect4Rate.Schedule <> 0 Then
                    MX = ReadMX(Sect4Rate.Schedule, Tariffs(tac))
                    If MX Is Nothing Then
                        ds.Tables("Info").Rows(0).Item(4) = "Cannot read rate base multiplier"
                        Continue For
                    End If
                    RateAdj = MX.Multiplier
                    MinList = ReadMin(Sect4Rate.Schedule, Tariffs(tac))
                    If MinList Is Nothing Then
                        ds.Tables("Info").Rows(0).Item(4) = "Cannot read rate base minimum charge(s)"
                        Continue For
                    End If
                Else
                    RateAdj = 0
                End If


                ' Worked example: Sect3 adjustments of 10 and 20 with a multiplier of 1.5 give
                ' RouteAdj 45. With a base rate of 12000, Base is (45 + 12000) / 100 = 120.45, the
                ' figure every rate and minimum below scales.
                RouteAdj = (Sect3Org.RateAdj + Sect3Dst.RateAdj) * RateAdj
                Base = (RouteAdj + Sect4Rate.BaseRate) / 100

                ' The class factor rows for this schedule, one per class, in file order.
                WeightList = ReadSect5(Sect4Rate.Schedule, Tariffs(tac))
                If WeightList Is Nothing Then
                    ds.Tables("Info").Rows(0).Item(4) = "Cannot read rate class factors"
                    Continue For
                End If
                ' Exactly mClasses (18) class rows are required, one for each entry of
                ' ClassFactors.
                If WeightList.Count <> mClasses Then
                    ds.Tables("Info").Rows(0).Item(4) = "Could not read rate block"
                    Continue For
                End If

                ' The combined zone factor for the pair, which is 1 when no ItARB row matches.
                ItArbFinal = ReadItArb(org, dst, Tariffs(tac))

                ' The Tariff cell names the table that succeeded, so a caller can tell whether
                ' mwb, cmb or rmb produced the rates.
                ds.Tables("Info").Rows(0).Item(0) = mTariffUsed & " " & Tariffs(tac).ToUpper
                Exit For
            Next

            If ds.Tables("Info").Rows(0).Item(4) <> "" Then Return ds

            ' Class labels paired by position with the 18 Sect5 rows, so the n-th row read from
            ' the file gets the n-th label.
            Dim ClassFactors() As Decimal = {50, 55, 60, 65, 70, 77.5, 85, 92.5, 100, 110, 125, 150, 175, 200, 250, 300, 400, 500}

            ds.Tables(0).Rows.Clear()
            Dim vCount As Integer = 0
            Dim iRow As DataRow
            Dim it As Sect5
            Dim mCharge As Decimal

            ' Each cell is Base times the row's factor for that weight break times the zone
            ' factor. With Base 120.45, a factor of 0.8 and a zone factor of 1, the cell is 96.36.
            ' The loop runs 18 times, which the count check above makes exactly WeightList's size.
            Do
                iRow = ds.Tables(0).NewRow()
                it = CType(WeightList(vCount), Sect5)
                iRow("Class") = ClassFactors(vCount)
                iRow("L5C") = (Base * it.WeightBelow5C) * ItArbFinal
                iRow("M5C") = (Base * it.Weight5C) * ItArbFinal
                iRow("M1M") = (Base * it.Weight1M) * ItArbFinal
                iRow("M2M") = (Base * it.Weight2M) * ItArbFinal
                iRow("M5M") = (Base * it.Weight5M) * ItArbFinal
                iRow("M10M") = (Base * it.Weight10M) * ItArbFinal
                iRow("M20M") = (Base * it.Weight20M) * ItArbFinal
                iRow("M30M") = (Base * it.Weight30M) * ItArbFinal
                iRow("M40M") = (Base * it.Weight40M) * ItArbFinal
                ds.Tables(0).Rows.Add(iRow)
                vCount += 1
            Loop Until vCount > 17

            ds.Tables(1).Rows.Clear()
            Dim vvCount As Integer
            Dim iiRow As DataRow
            Dim mm As Min = New Min
            ' One MinTable row per Min record of the schedule, and an empty MinList leaves the
            ' table empty.
            For vvCount = 0 To MinList.Count - 1
                iiRow = ds.Tables(1).NewRow()
                mm = CType(MinList(vvCount), Min)
                ' Base is converted to Single to multiply by the Single formula, then rounded to
                ' cents. The result is bounded below by MinMin / 100 and above by MaxMin / 100,
                ' except that a zero MaxMin sets no upper bound. Example: Base 120.45 and formula
                ' 0.4 give 48.18, and with MinMin 5000 the floor of 50.00 is charged instead.
                MinCharge = Math.Round(Convert.ToSingle(Base) * mm.Formula, 2)
                mCharge = 0
                If MinCharge < mm.MinMin / 100 Then
                    mCharge = mm.MinMin / 100
                ElseIf MinCharge > mm.MaxMin / 100 And mm.MaxMin <> 0 Then
                    mCharge = mm.MaxMin / 100
                Else
                    mCharge = MinCharge
                End If
                iiRow.Item(0) = mm.MinWeight
                iiRow.Item(1) = mCharge
                ' MultipleCharge is always written as zero.
                iiRow.Item(2) = 0
                ds.Tables(1).Rows.Add(iiRow)
            Next

            Dim EndTime As DateTime = Now
            Dim ts As TimeSpan = EndTime.Subtract(StartTime)
            ' The whole span in milliseconds, so a 1.2 s rate reports 1200. This also replaces the
            ' read counts that ReadMin and ReadItArb appended during this call.
            mTimingMsg = CLng(ts.TotalMilliseconds).ToString
        Catch ex As Exception
            ' Any exception inside the Try, including a missing .bin file, ends up as the Errors
            ' message. BR is closed because the reader that threw may have left it open.
            ds.Tables("Info").Rows(0).Item(4) = ex.Message
            If BR IsNot Nothing Then BR.Close()
            Return ds
        End Try

        Return ds
    End Function

    ''' <summary>
    ''' Packs a postal code into a number so it can be compared with the numeric keys in the Sect3
    ''' and ItARB files. Spaces and dashes are removed, and an all-numeric code is returned as its
    ''' own value. Otherwise the first Len characters are read as base-26 digits: a digit counts its
    ''' own value and a letter counts its offset from A. Then 100000 is added, which keeps packed
    ''' codes out of the 0 to 99999 range of numeric codes. Example: A1B2C3 gives 0,1,1,2,2,3, then
    ''' 475959, returned as 575959.
    ''' </summary>
    Public Function ZipcodeToUInt32(ByVal zip As String, ByVal Len As Integer) As UInt32
        Dim tmp As UInt32 = 0
        Dim CharStr(Len - 1) As String
        Dim ZipChar As Char
        Dim Cnt As Integer
        Dim mCount As Integer = 0

        zip = zip.Replace(" ", "").Replace("-", "").Trim

        If IsNumeric(zip) = True Then Return Convert.ToUInt32(zip)


        For Each ZipChar In zip
            CharStr(mCount) = Char.ToUpper(ZipChar)
            mCount += 1
            If mCount = Len Then Exit For
        Next


        For Cnt = 0 To Len - 1
            If IsNumeric(CharStr(Cnt)) Then
                tmp += Convert.ToUInt32(CharStr(Cnt))
            Else
                tmp += Convert.ToUInt32(Asc(CharStr(Cnt)) - 65)
            End If
            If Cnt < Len - 1 Then
                tmp = tmp * 26
            End If
        Next
        tmp += 100000
        Return tmp
    End Function

    ''' <summary>
    ''' Reverses ZipcodeToUInt32 for codes of alternating letters and digits. Values under 100000
    ''' come back as plain numbers. Otherwise the offset is removed and base-26 digits are taken
    ''' from the right: odd positions become digits through +48 and even positions become letters
    ''' through +65. Example: 575959 becomes A1B2C3.
    ''' </summary>
    Public Function UInt32ToZipcode(ByVal zip As UInt32, ByVal len As Integer) As String
        Dim tmp As String = ""
        Dim car(len - 1) As Char
        Dim zipcalc As UInt32
        Dim cnt As Integer

        If zip < 100000 Then Return zip

        zipcalc = zip - 100000
        For cnt = len - 1 To 0 Step -1
            If cnt Mod 2 = 1 Then
                car(cnt) = Convert.ToChar((zipcalc Mod 26) + 48)
            Else
                car(cnt) = Convert.ToChar((zipcalc Mod 26) + 65)
            End If
            ' Math.Floor returns a Double, which is converted back to UInt32 for the next
            ' position.
            zipcalc = Math.Floor(zipcalc / 26)

        Next

        tmp = New String(car)
        Return tmp
    End Function

    ''' <summary>
    ''' Binary-searches the 18-byte Sect3 records, assumed sorted by low code, for the one whose
    ''' low-high range contains the code. It returns that record with its base code and adjustment,
    ''' or Nothing after more than 100 probes.
    ''' </summary>
    Private Function Read_Sect3(ByVal ZipCode As String, ByVal Tariff As String) As Sect3
        Dim LoPos As Integer
        Dim HiPos As Integer
        Dim CurrPos As Integer
        Dim OldPos As Integer
        Dim BinFile As String
        Dim TempUInt32 As UInt32
        Dim ReadCount As Integer
        Dim ReadSize As Integer
        Dim TempSect3 As Sect3
        Dim mLen As Integer = 18

        TempUInt32 = 0

        TempSect3 = New Sect3
        LoPos = 0
        HiPos = 0
        BinFile = ""

        BinFile = "Sect3" & Tariff & ".bin"
        ' A non-numeric code is a Canadian postal code, searched as its packed number.
        If IsNumeric(ZipCode) Then
            TempUInt32 = Convert.ToUInt32(ZipCode)
        Else
            TempUInt32 = ZipcodeToUInt32(ZipCode, 6)
        End If

        BR = New BinaryReader(System.IO.File.Open(mDataPath & "\" & BinFile, FileMode.Open, FileAccess.Read, FileShare.Read))

        ReadSize = BR.BaseStream.Length
        LoPos = 0
        ' Index of the last record: a 1800-byte file holds 100 records, so HiPos is 99.
        HiPos = (BR.BaseStream.Length / mLen) - 1
        CurrPos = 0
        OldPos = -1
        ReadCount = 0
        Do
            ReadCount += 1
            ' The midpoint is a Double. Adding 0.1 before the Integer assignment makes a half
            ' round up, so Lo 0 and Hi 5 probe record 3 rather than 2.
            CurrPos = ((HiPos - LoPos) / 2) + LoPos + 0.1
            ' A repeated midpoint means the range has stopped shrinking, so the probe jumps to
            ' record 0 (if it was at 1) or to HiPos to test the ends directly.
            If CurrPos = OldPos Then
                If CurrPos = 1 Then
                    CurrPos = 0
                Else
                    CurrPos = HiPos
                End If
            Else
                OldPos = CurrPos
            End If
            BR.BaseStream.Seek(mLen * CurrPos, SeekOrigin.Begin)

            ' Fields are read in the order BuildBinaryFiles wrote them, and the unsigned values
            ' are read as Int32, which keeps the same bits.
            TempSect3.FirstState = Convert.ToByte(BR.ReadChar)
            TempSect3.SecondState = Convert.ToByte(BR.ReadChar)
            TempSect3.LoZipCode = BR.ReadInt32
            TempSect3.HiZipCode = BR.ReadInt32


            ' On a miss the range narrows on the low code. The high-code branches are reached only
            ' when the code equals the low code but lies outside the range.
            If TempSect3.LoZipCode <= TempUInt32 And TempSect3.HiZipCode >= TempUInt32 Then
                TempSect3.BaseCode = BR.ReadInt32
                TempSect3.RateAdj = BR.ReadInt32
                Exit Do
            ElseIf TempUInt32 < TempSect3.LoZipCode Then
                HiPos = CurrPos
            ElseIf TempUInt32 > TempSect3.LoZipCode Then
                LoPos = CurrPos
            ElseIf TempUInt32 < TempSect3.HiZipCode Then
                HiPos = CurrPos
            ElseIf TempUInt32 > TempSect3.HiZipCode Then
                LoPos = CurrPos
            End If

            ' Ends the search for a code that no range covers, and FileRate then tries the next
            ' table.
            If ReadCount > 100 Then
                BR.Close()
                Return Nothing
            End If
        Loop
        BR.Close()
        Return TempSect3
    End Function

    ''' <summary>
    ''' Binary-searches the 10-byte Sect4 records, ordered by first base code and then second, for
    ''' the exact pair. It returns the pair's schedule and base rate, or Nothing after more than 50
    ''' probes. Rounding and end-probe rules are the same as in Read_Sect3.
    ''' </summary>
    Private Function ReadSect4(ByVal OrgBase As Integer, ByVal DstBase As Integer, ByVal Tariff As String) As Sect4
        Dim LoPos As Integer
        Dim HiPos As Integer
        Dim CurrPos As Integer
        Dim OldPos As Integer
        Dim BinFile As String
        Dim ReadCount As Integer
        Dim TempSect4 As New Sect4
        Dim ReadSize As Integer
        Dim mLen As Integer

        BinFile = ""

        BinFile = "Sect4" & Tariff & ".bin"

        mLen = 10
        BR = New BinaryReader(System.IO.File.Open(mDataPath & "\" & BinFile, FileMode.Open, FileAccess.Read, FileShare.Read))

        ReadSize = BR.BaseStream.Length
        LoPos = 0
        HiPos = (BR.BaseStream.Length / mLen) - 1
        CurrPos = 0
        OldPos = -1
        ReadCount = 0
        Do
            ReadCount += 1

            CurrPos = ((HiPos - LoPos) / 2) + LoPos + 0.1
            If CurrPos = OldPos Then
                If CurrPos = 1 Then
                    CurrPos = 0
                Else
                    CurrPos = HiPos
                End If
            Else
                OldPos = CurrPos
            End If
            BR.BaseStream.Seek(mLen * CurrPos, SeekOrigin.Begin)
            TempSect4.BaseCode1 = BR.ReadInt16
            TempSect4.BaseCode2 = BR.ReadInt16
            If TempSect4.BaseCode1 = OrgBase And TempSect4.BaseCode2 = DstBase Then
                TempSect4.Schedule = BR.ReadInt16
                TempSect4.BaseRate = BR.ReadInt32
                Exit Do
            ElseIf OrgBase < TempSect4.BaseCode1 Then
                HiPos = CurrPos
            ElseIf OrgBase > TempSect4.BaseCode1 Then
                LoPos = CurrPos
            ElseIf DstBase < TempSect4.BaseCode2 Then
                HiPos = CurrPos
            ElseIf DstBase > TempSect4.BaseCode2 Then
                LoPos = CurrPos
            End If
            If ReadCount > 50 Then
                BR.Close()
                Return Nothing
            End If
        Loop
        BR.Close()
        Return TempSect4
    End Function

    ''' <summary>
    ''' Binary-searches the 6-byte multiplier records by schedule and returns the entry, or Nothing
    ''' after more than 100 probes. On a repeated midpoint it jumps to MaxPos, the original last
    ''' record, rather than the narrowed HiPos.
    ''' </summary>
    Private Function ReadMX(ByVal Schedule As Integer, ByVal Tariff As String) As MultiplierEntry
        Dim LoPos As Integer
        Dim HiPos As Integer
        Dim MaxPos As Integer
        Dim CurrPos As Integer
        Dim OldPos As Integer
        Dim BinFile As String
        Dim ReadCount As Integer
        Dim TempMx As New MultiplierEntry
        Dim ReadSize As Integer
        Dim mLen As Integer

        BinFile = ""

        BinFile = "Mx" & Tariff & ".bin"

        mLen = 6
        BR = New BinaryReader(System.IO.File.Open(mDataPath & "\" & BinFile, FileMode.Open, FileAccess.Read, FileShare.Read))

        ReadSize = BR.BaseStream.Length
        LoPos = 0
        HiPos = (BR.BaseStream.Length / mLen) - 1
        CurrPos = 0
        MaxPos = HiPos
        OldPos = -1
        ReadCount = 0
        Do
            ReadCount += 1

            CurrPos = ((HiPos - LoPos) / 2) + LoPos + 0.1
            If CurrPos = OldPos Then
                If CurrPos = 1 Then
                    CurrPos = 0
                Else
                    CurrPos = MaxPos
                End If
            Else
                OldPos = CurrPos
            End If
            BR.BaseStream.Seek(mLen * CurrPos, SeekOrigin.Begin)

            TempMx.Schedule = BR.ReadInt16

            If TempMx.Schedule = Schedule Then
                TempMx.Multiplier = BR.ReadSingle
                If BinFile = "MxCan.bin" Then
                    TempMx.Multiplier = TempMx.Multiplier / 100
                End If
                Exit Do
            ElseIf Schedule < TempMx.Schedule Then
                HiPos = CurrPos
            Else
                LoPos = CurrPos
            End If

            If ReadCount > 100 Then
                BR.Close()
                Return Nothing
            End If
        Loop
        BR.Close()
        Return TempMx
    End Function

    ''' <summary>
    ''' Collects every 22-byte minimum record for a schedule in three passes. A binary search lands
    ''' on any matching record, a backward walk finds the first record of that run, and a forward
    ''' read gathers records while the schedule still matches. Each pass returns Nothing after more
    ''' than 100 reads.
    ''' </summary>
    Private Function ReadMin(ByVal Schedule As Integer, ByVal Tariff As String) As ArrayList
        Dim LoPos As Integer
        Dim HiPos As Integer
        Dim CurrPos As Integer
        Dim OldPos As Integer
        Dim BinFile As String
        Dim ReadCount As Integer
        Dim TempMin As New Min
        Dim TempMinList As New ArrayList
        Dim mNewMin As Min
        Dim ReadSize As Integer
        Dim mLen As Integer
        Dim found As Boolean

        BinFile = ""

        BinFile = "Min" & Tariff & ".bin"


        mLen = 22
        BR = New BinaryReader(System.IO.File.Open(mDataPath & "\" & BinFile, FileMode.Open, FileAccess.Read, FileShare.Read))

        ReadSize = 0
        LoPos = 0
        HiPos = (BR.BaseStream.Length / mLen) - 1
        CurrPos = 0
        OldPos = -1
        ReadCount = 0
        found = False
        TempMin = New Min

        Do Until found
            ReadCount += 1

            ' There is no 0.1 bias here, so halves round to even, and a schedule that is absent
            ' repeats probes until the read limit returns Nothing.
            CurrPos = ((HiPos - LoPos) / 2) + LoPos
            BR.BaseStream.Seek(mLen * CurrPos, SeekOrigin.Begin)

            TempMin.Schedule = BR.ReadInt16

            If Schedule < TempMin.Schedule Then
                HiPos = CurrPos
            ElseIf Schedule > TempMin.Schedule Then
                LoPos = CurrPos
            Else
                found = True
            End If

            If ReadCount > 100 Then
                BR.Close()
                Return Nothing
            End If
        Loop
        ReadCount = 0
        ' Steps back one record at a time. Stopping at record 0, or one record after the first
        ' smaller schedule, leaves CurrPos on the first match, with found False for the next pass.
        Do While found
            If CurrPos = 0 Then
                found = False
                Exit Do
            End If
            ReadCount += 1
            CurrPos -= 1
            BR.BaseStream.Seek(mLen * CurrPos, SeekOrigin.Begin)

            TempMin.Schedule = BR.ReadInt16

            If TempMin.Schedule < Schedule Then
                found = False
                CurrPos += 1
            End If

            If ReadCount > 100 Then
                BR.Close()
                Return Nothing
            End If
        Loop

        ReadCount = 0
        ' Stops on the first non-matching record or after reading HiPos, which after the search is
        ' either the last record or one with a larger schedule. Example: schedules 3,5,5,5,7
        ' searched for 5 yield three Min entries.
        Do Until found
            ReadCount += 1
            BR.BaseStream.Seek(mLen * CurrPos, SeekOrigin.Begin)

            TempMin.Schedule = BR.ReadInt16
            If TempMin.Schedule = Schedule Then

                mNewMin = New Min

                mNewMin.Schedule = Schedule
                mNewMin.Formula = BR.ReadSingle
                mNewMin.MinWeight = BR.ReadInt32
                mNewMin.MaxWeight = BR.ReadInt32
                mNewMin.MinMin = BR.ReadInt32
                mNewMin.MaxMin = BR.ReadInt32


                TempMinList.Add(mNewMin)
                ReadSize += 1

            Else
                found = True
            End If
            If CurrPos = HiPos Then Exit Do
            CurrPos += 1
            If ReadCount > 100 Then
                BR.Close()
                Return Nothing
            End If
        Loop


        ' ReadCount here counts only the forward pass.
        mTimingMsg += ReadCount & " Reads"
        BR.Close()
        Return TempMinList
    End Function

    ''' <summary>
    ''' Returns the 76-byte class-factor records for a schedule, using the same three passes as
    ''' ReadMin. The forward pass stops after 18 records, so FileRate's count check never sees more
    ''' than 18. Any exception, such as reading past the end, closes the reader and returns Nothing.
    ''' </summary>
    Private Function ReadSect5(ByVal Schedule As Integer, ByVal Tariff As String) As ArrayList
        Dim LoPos As Integer
        Dim HiPos As Integer
        Dim CurrPos As Integer
        Dim OldPos As Integer
        Dim BinFile As String
        Dim ReadCount As Integer
        Dim TempSect5 As New Sect5
        Dim TempSect5List As New ArrayList
        Dim NewSect5 As Sect5
        Dim ReadSize As Integer
        Dim ClassCount As Integer
        Dim found As Boolean
        Dim mLen As Integer

        BinFile = ""

        BinFile = "Sect5" & Tariff & ".bin"

        mLen = 76
        BR = New BinaryReader(System.IO.File.Open(mDataPath & "\" & BinFile, FileMode.Open, FileAccess.Read, FileShare.Read))
        ReadSize = BR.BaseStream.Length
        LoPos = 0
        HiPos = (BR.BaseStream.Length / mLen) - 1
        CurrPos = 0
        OldPos = -1
        ReadCount = 0
        found = False
        TempSect5 = New Sect5
        Try
            Do Until found
                ReadCount += 1

                CurrPos = ((HiPos - LoPos) / 2) + LoPos
                BR.BaseStream.Seek(mLen * CurrPos, SeekOrigin.Begin)

                TempSect5.Schedule = BR.ReadInt16

                If Schedule < TempSect5.Schedule Then
                    HiPos = CurrPos
                ElseIf Schedule > TempSect5.Schedule Then
                    LoPos = CurrPos
                Else
                    found = True
                End If

                If ReadCount > 100 Then
                    BR.Close()
                    Return Nothing
                End If
            Loop
            Do While found
                If CurrPos = 0 Then
                    found = False
                    Exit Do
                End If
                ReadCount += 1
                CurrPos -= 1
                BR.BaseStream.Seek(mLen * CurrPos, SeekOrigin.Begin)

                TempSect5.Schedule = BR.ReadInt16

                If TempSect5.Schedule < Schedule Then
                    found = False
                    CurrPos += 1
                End If

                If ReadCount > 100 Then
                    BR.Close()
                    Return Nothing
                End If
            Loop

            ClassCount = 0
            ' Stops when the schedule changes, after 18 classes, or after reading HiPos.
            Do Until found Or ClassCount > 17
                ReadCount += 1
                BR.BaseStream.Seek(mLen * CurrPos, SeekOrigin.Begin)

                TempSect5.Schedule = BR.ReadInt16
                If Schedule = TempSect5.Schedule Then
                    NewSect5 = New Sect5
                    With NewSect5
                        .Schedule = Schedule
                        .ClassValue = BR.ReadInt16
                        .WeightBelow5C = BR.ReadDouble
                        .Weight5C = BR.ReadDouble
                        .Weight1M = BR.ReadDouble
                        .Weight2M = BR.ReadDouble
                        .Weight5M = BR.ReadDouble
                        .Weight10M = BR.ReadDouble
                        .Weight20M = BR.ReadDouble
                        .Weight30M = BR.ReadDouble
                        .Weight40M = BR.ReadDouble
                    End With

                    TempSect5List.Add(NewSect5)
                    ClassCount += 1
                Else
                    found = True
                End If
                If CurrPos = HiPos Then Exit Do
                CurrPos += 1
            Loop
        Catch ex As Exception
            BR.Close()
            Return Nothing
        End Try


        BR.Close()
        Return TempSect5List

    End Function

    ''' <summary>
    ''' Reads each 20-byte ItARB record in turn and multiplies together the factors of records whose
    ''' origin and destination ranges contain the two codes. A match in either direction counts, so
    ''' a row given as origin to destination also applies to the reverse shipment. Each stored
    ''' factor is divided by 10000, so 9500 gives 0.95, and the result is 1 when nothing matches.
    ''' </summary>
    Private Function ReadItArb(ByVal Org As String, ByVal Dst As String, ByVal Tariff As String) As Decimal
        Dim LoPos As Integer
        Dim HiPos As Integer
        Dim CurrPos As Integer
        Dim OldPos As Integer
        Dim BinFile As String
        Dim ReadCount As Integer
        Dim ReadSize As Integer
        Dim found As Boolean
        Dim mLen As Integer
        Dim TempItArb As New ZoneTransfer
        Dim ReturnFactor As Decimal = 1

        BinFile = ""

        BinFile = "ItARB" & Tariff & ".bin"

        mLen = 20
        BR = New BinaryReader(System.IO.File.Open(mDataPath & "\" & BinFile, FileMode.Open, FileAccess.Read, FileShare.Read))
        ReadSize = 0
        LoPos = 0
        HiPos = (BR.BaseStream.Length / mLen) - 1
        CurrPos = 0
        OldPos = -1
        ReadCount = 0
        found = False

        ReturnFactor = 1
        ' Canadian postal codes are compared as their packed numbers, as Read_Sect3 searches them.
        Org = ZipcodeToUInt32(Org, 6)
        Dst = ZipcodeToUInt32(Dst, 6)

        ' HiPos is never narrowed here, so the scan covers the file from start to end, apart from
        ' the jump below.
        Do While CurrPos <= HiPos
            ReadCount += 1
            BR.BaseStream.Seek(mLen * CurrPos, SeekOrigin.Begin)

            TempItArb.OriginZip = BR.ReadInt32
            TempItArb.OriginRange = BR.ReadInt32
            TempItArb.DestZip = BR.ReadInt32
            TempItArb.DestRange = BR.ReadInt32
            TempItArb.Factor = BR.ReadInt32



            If (Org >= TempItArb.OriginZip And Org <= TempItArb.OriginRange And Dst >= TempItArb.DestZip And Dst <= TempItArb.DestRange) Or _
                (Dst >= TempItArb.OriginZip And Dst <= TempItArb.OriginRange And Org >= TempItArb.DestZip And Org <= TempItArb.DestRange) Then
                ReturnFactor = ReturnFactor * (TempItArb.Factor / 10000)
                ' After a match in records 0 to 569, the scan resumes at record 571. At most one
                ' of those early records contributes, and record 570 is not read.
                If CurrPos < 570 Then
                    CurrPos = 570
                End If
            End If
            ReadSize += 1
            CurrPos += 1
        Loop

        mTimingMsg += ReadCount & " Reads"
        BR.Close()
        Return ReturnFactor
    End Function


End Class
