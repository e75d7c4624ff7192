''' <summary>
''' The rate base TELSANEX on its shipped tariff text, converted into a folder of its own.
''' </summary>
<TestFixture>
Public Class RateBaseTests

    Private Folder As String = Path.Combine(Path.GetTempPath, "RateBaseTests")
    Private rb As TELSANEX.rater

    ''' <summary>
    ''' Converts the whole shipped tariff and records the events it raises.
    ''' </summary>
    Private Function Convert() As Hashtable
        If Directory.Exists(Folder) Then Directory.Delete(Folder, True)
        Directory.CreateDirectory(Path.Combine(Folder, "TELSANEX", "TextData"))
        For Each f As String In Directory.GetFiles(Path.Combine(Dir, "RateData", "TELSANEX", "TextData"))
            File.Copy(f, Path.Combine(Folder, "TELSANEX", "TextData", Path.GetFileName(f)))
        Next
        rb = New TELSANEX.rater
        rb.DataPath = Folder
        Dim Request(rb.FileList.Length - 1) As Boolean
        For i As Integer = 0 To Request.Length - 1
            Request(i) = True
        Next
        rb.ConversionRequest = Request
        Dim Events As New Hashtable
        AddHandler rb.ConversionStarted, Sub(id, rows) Events("Started" & id) = rows
        AddHandler rb.ConversionCompleted, Sub(id, written) Events("Completed" & id) = written
        AddHandler rb.ConversionError, Sub(id, msg) Events("Error" & id) = msg
        rb.BuildBinaryFiles()
        Return Events
    End Function

    <Test>
    Public Sub BuildBinaryFilesConvertsEveryFile()
        Dim Events As Hashtable = Convert()
        ' Sect3mwb holds 7 ranges of 18 bytes; Sect5mwb two schedules of 18 classes, 76 bytes each.
        Assert.AreEqual({7, 7}, {Events("Started0"), Events("Completed0")})
        Assert.AreEqual({36, 36}, {Events("Started2"), Events("Completed2")})
        Assert.AreEqual(7 * 18, New FileInfo(Path.Combine(Folder, "TELSANEX", "Sect3mwb.bin")).Length)
        Assert.AreEqual(36 * 76, New FileInfo(Path.Combine(Folder, "TELSANEX", "Sect5mwb.bin")).Length)
        Assert.AreEqual(18, Directory.GetFiles(Path.Combine(Folder, "TELSANEX"), "*.bin").Length)
        ' A missing text file is reported, and the files after it are still converted.
        File.Delete(Path.Combine(Folder, "TELSANEX", "TextData", "Sect3mwb.txt"))
        Events.Clear()
        rb.BuildBinaryFiles()
        Assert.IsNotNull(Events("Error0"))
        Assert.AreEqual(1, Events("Completed17"))
    End Sub

    ''' <summary>
    ''' 27601 (base 101, adjustment 3) to 28202 (base 103, adjustment 2): schedule 5, BaseRate 1200,
    ''' multiplier 1.5, so Base = (5 x 1.5 + 1200) / 100 = 12.075. Class 100 factors 2.0 (L5C), 0.9
    ''' (M20M), 0.7 (M40M). Minimums (schedule 5, the last in the file): 12.075 x 4 = 48.30 raised to
    ''' 50.00; 12.075 x 8 = 96.60.
    ''' </summary>
    <Test>
    Public Sub FileRateReadsTheMwbTariff()
        Convert()
        Dim ds As DataSet = rb.FileRate("27601", "28202")
        Assert.AreEqual("", ds.Tables("Info").Rows(0)("Errors"))
        Assert.AreEqual("Northfield Freight 500Q Effective 1/11/2016 MWB", ds.Tables("Info").Rows(0)("Tariff"))
        Dim row As DataRow = ds.Tables("RateTable").Rows(8)
        Assert.AreEqual({100D, 24.15D, 10.8675D, 8.4525D}, {row("Class"), row("L5C"), row("M20M"), row("M40M")})
        Assert.AreEqual({0D, 50D, 1000D, 96.6D}, {ds.Tables("MinTable").Rows(0)(0), ds.Tables("MinTable").Rows(0)(1), _
                                               ds.Tables("MinTable").Rows(1)(0), ds.Tables("MinTable").Rows(1)(1)})
        ' ItARB: 276xx to 303xx at 9500, Base (3 x 1.5 + 1500) / 100 = 15.045, class 100 L5C 2.0.
        Assert.AreEqual(28.5855D, rb.FileRate("27601", "30303").Tables("RateTable").Rows(8)("L5C"))
        ' Schedule 0 (New York): no multiplier and no minimums; Base 1600 / 100.
        ds = rb.FileRate("27601", "10001")
        Assert.AreEqual(32D, ds.Tables("RateTable").Rows(8)("L5C"))
        Assert.AreEqual(0, ds.Tables("MinTable").Rows.Count)
        ' A range K1A0A0 to K1A9Z9 on base 102, added at the end of Sect3mwb.bin, rates as 27701
        ' does (base 102, no adjustment).
        Using BW As New BinaryWriter(File.Open(Path.Combine(Folder, "TELSANEX", "Sect3mwb.bin"), FileMode.Append))
            BW.Write({"O"c, "N"c})
            For Each v As UInt32 In {rb.ZipcodeToUInt32("K1A0A0", 6), rb.ZipcodeToUInt32("K1A9Z9", 6), 102UI, 0UI}
                BW.Write(v)
            Next
        End Using
        Dim L5C As Decimal = rb.FileRate("27601", "27701").Tables("RateTable").Rows(8)("L5C")
        ds = rb.FileRate("27601", "K1A0B1")
        Assert.AreEqual("", ds.Tables("Info").Rows(0)("Errors"))
        Assert.AreEqual(L5C, ds.Tables("RateTable").Rows(8)("L5C"))
    End Sub

    <Test>
    Public Sub FileRateFallsBackToCmbAndRmb()
        Convert()
        StringAssert.EndsWith(" CMB", rb.FileRate("27601", "60601").Tables("Info").Rows(0)("Tariff"))
        ' rmb puts the base codes in order, so both directions find one row.
        Assert.AreEqual(rb.FileRate("75201", "27601").Tables("RateTable").Rows(0)("L5C"), _
                        rb.FileRate("27601", "75201").Tables("RateTable").Rows(0)("L5C"))
        StringAssert.EndsWith(" RMB", rb.FileRate("27601", "75201").Tables("Info").Rows(0)("Tariff"))
        ' Base codes 101 and 99 are put in numeric order, the order of the Sect4 file.
        Dim TextData As String = Path.Combine(Folder, "TELSANEX", "TextData")
        File.WriteAllText(Path.Combine(TextData, "Sect4rmb.txt"), "00099001010000501000" & vbCrLf & File.ReadAllText(Path.Combine(TextData, "Sect4rmb.txt")))
        File.AppendAllText(Path.Combine(TextData, "Sect3rmb.txt"), "TX77000 77099 0009900000" & vbCrLf)
        rb.BuildBinaryFiles()
        Assert.AreEqual("", rb.FileRate("27601", "77001").Tables("Info").Rows(0)("Errors"))
    End Sub

    <Test>
    Public Sub FileRateNamesItsErrors()
        Convert()
        Assert.AreEqual("Cannot locate origin zip", rb.FileRate("99999", "28202").Tables("Info").Rows(0)("Errors"))
        Assert.AreEqual("Cannot locate destination zip", rb.FileRate("28202", "99999").Tables("Info").Rows(0)("Errors"))
        Assert.AreEqual("Tariff does not rate intra-Canadian shipments", rb.FileRate("K1A0B1", "M5V2T6").Tables("Info").Rows(0)("Errors"))
    End Sub

    <Test>
    Public Sub PostalCodesPackBothWays()
        rb = New TELSANEX.rater
        Assert.AreEqual(575959UI, rb.ZipcodeToUInt32("A1B 2C3", 6))
        Assert.AreEqual("A1B2C3", rb.UInt32ToZipcode(575959UI, 6))
        Assert.AreEqual(27601UI, rb.ZipcodeToUInt32("27601", 5))
        Assert.AreEqual("27601", rb.UInt32ToZipcode(27601UI, 5))
    End Sub
End Class
