''' <summary>
''' The main window. It holds the settings (accessorials, the discounts of each rate base, the
''' carrier's details and the evaluation date), loads the rate bases, and shows each screen in
''' Panel2.
''' </summary>
Public Class frmMain
    ''' <summary>
    ''' A copy whose evaluation date is on or after this day is licensed.
    ''' </summary>
    Private LicensedFrom As Date = #12/1/2040#
    ''' <summary>
    ''' The settings file is read once in Load and rewritten whole by SaveSettings, so it must exist
    ''' beside the program before the first start.
    ''' </summary>
    Private SettingsFile As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Data", "Settings.xml")
    Private RateDataPath As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "RateData")
    ''' <summary>
    ''' Holds BasicInfo (one row, always read at Rows(0)), DiscTable (one row per rate base) and
    ''' AccTable; GetAccDataSet hands out this same object, so edits made through it are what
    ''' SaveSettings writes.
    ''' </summary>
    Private dsSettings As New DataSet
    ''' <summary>
    ''' One rate base object per DiscTable row, in DiscTable order.
    ''' </summary>
    Private RateBases As New ArrayList
    ''' <summary>
    ''' Index into both RateBases and the DiscTable rows at once, so the two must stay in the same
    ''' order; Load sets it to the last row flagged IsDefaultRB, or leaves 0 when none is.
    ''' </summary>
    Private mRateBaseID As Integer = 0
    ''' <summary>
    ''' Kept so that EnableScreens can restore the Deficit button to the state SetRateButtons last
    ''' gave it.
    ''' </summary>
    Private mRateButtons As Boolean = False
    ''' <summary>
    ''' The screen shown last, which LeaveScreen reads to apply its entries; Nothing until the first
    ''' ShowScreen.
    ''' </summary>
    Private mScreen As Form = Nothing

    ''' <summary>
    ''' One NameValue of description and code per rate base, added in the same order as RateBases.
    ''' </summary>
    Public RateBaseCollection As New ArrayList
    Public BasicInfo As New CarrierInfo
    Public RateBlock As DataSet = Nothing
    ''' <summary>
    ''' Needed because LeaveScreen calls AcceptChanges on AccTable, which clears HasChanges for
    ''' those edits; without this flag FormClosing would not save them.
    ''' </summary>
    Public AccChanged As Boolean = False

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        dsSettings.ReadXml(SettingsFile)
        For Each fld As Reflection.FieldInfo In GetType(CarrierInfo).GetFields
            ' Each public CarrierInfo field takes the BasicInfo column of the same name, so a
            ' field added without a matching column throws here when the form loads.
            fld.SetValue(BasicInfo, dsSettings.Tables("BasicInfo").Rows(0)(fld.Name))
        Next
        ' The first start of a copy begins its evaluation.
        If IsDBNull(dsSettings.Tables("BasicInfo").Rows(0)("EvalDate")) Then
            ' Saved at once, so a restart finds the date set and keeps the same ten days instead
            ' of starting a new evaluation.
            dsSettings.Tables("BasicInfo").Rows(0)("EvalDate") = Today.AddDays(10)
            SaveSettings()
        End If

        ' Each rate base is the class "rater" of the assembly named by its code. Text files that
        ' have no binary file yet are converted before the first rate.
        For Each dr As DataRow In dsSettings.Tables("DiscTable").Rows
            Dim Code As String = dr("RateBaseCode")
            ' The code names both the assembly and the namespace: code "X" loads type "X.rater"
            ' from assembly "X"; rb is late bound, so its members are only resolved at run time.
            Dim rb As Object = Activator.CreateInstance(Code, Code & ".rater").Unwrap
            rb.DataPath = RateDataPath
            Dim Files() As String = rb.FileList
            Dim Request(Files.Length - 1) As Boolean
            For i As Integer = 0 To Files.Length - 1
                ' A file is flagged only when its text copy exists under Code\TextData and Code
                ' holds no .bin of the same base name; "rates.txt" beside an existing "rates.bin"
                ' is not converted again.
                Request(i) = IO.File.Exists(IO.Path.Combine(RateDataPath, Code, "TextData", Files(i))) And _
                    Not IO.File.Exists(IO.Path.Combine(RateDataPath, Code, IO.Path.GetFileNameWithoutExtension(Files(i)) & ".bin"))
            Next
            rb.ConversionRequest = Request
            ' ConversionRequest must be set first, since it is the array of flags, in FileList
            ' order, for this call.
            rb.BuildBinaryFiles()
            RateBases.Add(rb)
            RateBaseCollection.Add(New NameValue(rb.RateBaseDesc, rb.RateBaseCode))
            If dr("IsDefaultRB") Then mRateBaseID = RateBases.Count - 1
        Next
        ' With an empty DiscTable RateBases(0) is out of range and Load throws here.
        Title = RateBases(mRateBaseID).RateBaseDesc

        ' Activation moves EvalDate to LicensedFrom, while an evaluation date is today plus 10
        ' days, so this comparison tells a licensed copy from an evaluation one.
        If EvalDate >= LicensedFrom Then
            StartRating()
        Else
            ShowTerms()
        End If
    End Sub

    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Runs first so that the open screen's discounts or accessorials are in dsSettings before
        ' the save test below.
        LeaveScreen()
        ' HasChanges covers BasicInfo and DiscTable edits; AccChanged covers accessorial edits
        ' already accepted by LeaveScreen.
        If AccChanged Or dsSettings.HasChanges Then SaveSettings()
    End Sub

    Private Sub SaveSettings()
        ' The schema is written so Date, Decimal and Boolean columns come back typed on the next
        ' ReadXml; AcceptChanges then clears HasChanges until the next edit.
        dsSettings.WriteXml(SettingsFile, XmlWriteMode.WriteSchema)
        dsSettings.AcceptChanges()
    End Sub

#Region "Screens"
    ''' <summary>
    ''' Shows a screen form in Panel2, after applying the entries of the one that is left.
    ''' </summary>
    Private Sub ShowScreen(ByVal frm As Form)
        ' Runs even when frm is the screen already shown, so clicking Rate while on Rate still
        ' applies its entries.
        LeaveScreen()
        ' Every child is hidden, frm included; it is shown again below.
        For Each c As Control In Panel2.Controls
            c.Hide()
        Next
        ' A form is embedded as a borderless child only on its first showing; later showings reuse
        ' the same control.
        If Not Panel2.Controls.Contains(frm) Then
            frm.TopLevel = False
            frm.FormBorderStyle = Windows.Forms.FormBorderStyle.None
            Panel2.Controls.Add(frm)
        ElseIf TypeOf frm Is frmRate Then
            ' Back on the Rate screen the accessorials and charges follow the other screens.
            ' FileRate emptied the rate block if Batch or Rate Pony rated since.
            frmRate.UpdateAcc()
            ' Recalculate runs only while the freight grid is enabled, which it is not after an
            ' unknown zip or a pair with no rates.
            frmRate.GetRateBlock()
            If frmRate.dgFreight.Enabled Then frmRate.Recalculate()
        End If
        frm.Show()
        ' The Run button belongs to the Pony screen only and is disabled for any other screen.
        btnRunPony.Enabled = TypeOf frm Is frmPony
        mScreen = frm
    End Sub

    Private Sub LeaveScreen()
        If TypeOf mScreen Is frmDisc Then frmDisc.UpdateDisc()
        If TypeOf mScreen Is frmAccessorials Then
            frmAccessorials.dgAcc.EndEdit()
            ' EndEdit and then EndCurrentEdit push a cell still being typed in into AccTable;
            ' without them GetChanges would miss the last value entered.
            frmAccessorials.BindingContext(GetAccDataSet.Tables("AccTable")).EndCurrentEdit()
            ' GetChanges gives Nothing when nothing changed, so AccChanged stays as it was.
            If GetAccDataSet.Tables("AccTable").GetChanges() IsNot Nothing Then
                GetAccDataSet.Tables("AccTable").AcceptChanges()
                AccChanged = True
            End If
        End If
    End Sub

    Private Sub btnRate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRate.Click
        ShowScreen(frmRate)
    End Sub

    Private Sub btnBatch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBatch.Click
        ShowScreen(frmBatch)
    End Sub

    Private Sub btnPony_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPony.Click
        ShowScreen(frmPony)
    End Sub

    Private Sub btnRunPony_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRunPony.Click
        frmPony.Calculate()
    End Sub

    Private Sub btnDisc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDisc.Click
        ShowScreen(frmDisc)
    End Sub

    Private Sub btnAcc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAcc.Click
        ShowScreen(frmAccessorials)
    End Sub

    Private Sub btnDeficit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeficit.Click
        ' Fetched first so RateBlock is current before the deficit grid is given it.
        frmRate.GetRateBlock()
        frmDeficit.SetRateBlockGrid = RateBlock
        ShowScreen(frmDeficit)
    End Sub

    Private Sub btnAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAbout.Click
        ShowScreen(frmAbout)
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub
#End Region

#Region "Licence"
    ''' <summary>
    ''' Offers the screen buttons once the licence screens are passed. An evaluation copy offers no
    ''' batch rating (licence terms, clause 4).
    ''' </summary>
    Private Sub EnableScreens(ByVal flag As Boolean)
        For Each b As Button In New Button() {btnRate, btnPony, btnDisc, btnAcc, btnAbout, btnLicense}
            b.Enabled = flag
        Next
        ' Batch needs a licensed copy as well as the flag, so an evaluation copy never gets it.
        btnBatch.Enabled = flag And EvalDate >= LicensedFrom
        ' Deficit is enabled only when a rate has also set mRateButtons.
        btnDeficit.Enabled = flag And mRateButtons
        ' All three licence buttons are hidden here, so ShowTerms and btnAccept_Click must show
        ' theirs after this call.
        btnAccept.Visible = False
        btnActivate.Visible = False
        btnEvaluate.Visible = False
    End Sub

    Private Sub StartRating()
        EnableScreens(True)
        ShowScreen(frmRate)
    End Sub

    Private Sub ShowTerms()
        EnableScreens(False)
        ShowScreen(frmLicense)
        ' Shown after EnableScreens, which has just hidden it.
        btnAccept.Visible = True
    End Sub

    Private Sub btnLicense_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLicense.Click
        ' A licensed copy only shows the second licence screen; an evaluation copy goes back to
        ' the terms with every screen disabled.
        If EvalDate >= LicensedFrom Then
            ShowScreen(frmLicense2)
        Else
            ShowTerms()
        End If
    End Sub

    Private Sub btnAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAccept.Click
        ShowScreen(frmKeys)
        btnAccept.Visible = False
        btnActivate.Visible = True
        btnEvaluate.Visible = True
    End Sub

    Private Sub btnEvaluate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEvaluate.Click
        ' The last evaluation day still rates: with EvalDate today this starts rating, while
        ' yesterday shows the message and keeps the screens disabled.
        If Today <= EvalDate Then
            StartRating()
        Else
            MessageBox.Show("The evaluation period of this copy ended on " & EvalDate.ToShortDateString & "." & vbCrLf & _
                            "Enter a user code and activation key to continue.", "Evaluation Expired", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    Private Sub btnActivate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnActivate.Click
        ' On acceptance EvalDate becomes LicensedFrom, so every later EvalDate >= LicensedFrom
        ' check, at restarts too, treats the copy as licensed; the user code is kept and both are
        ' saved at once.
        If ActivationServer.Activate(frmKeys.Code, frmKeys.Key, frmKeys.Act) Then
            dsSettings.Tables("BasicInfo").Rows(0)("EvalDate") = LicensedFrom
            dsSettings.Tables("BasicInfo").Rows(0)("UserCode") = frmKeys.Code
            SaveSettings()
            StartRating()
        Else
            MessageBox.Show("The user code and activation key were not accepted, so this copy stays an evaluation copy.", _
                            "Activation Refused", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    Public ReadOnly Property EvalDate() As Date
        Get
            ' Cast from the row value; Load fills a missing date before this is read.
            Return dsSettings.Tables("BasicInfo").Rows(0)("EvalDate")
        End Get
    End Property
#End Region

#Region "Rate base"
    ''' <summary>
    ''' The DiscTable row, and the rate base, in use.
    ''' </summary>
    Public Property RateBaseID() As Integer
        Get
            Return mRateBaseID
        End Get
        Set(ByVal value As Integer)
            ' Only the index changes: the title is not updated, and Disc() and the rate calls use
            ' the new row from their next read.
            mRateBaseID = value
        End Set
    End Property

    Public WriteOnly Property Title() As String
        Set(ByVal value As String)
            Me.Text = "Freight Rater - " & value
        End Set
    End Property

    Public WriteOnly Property SetRateButtons() As Boolean
        Set(ByVal value As Boolean)
            mRateButtons = value
            btnDeficit.Enabled = value
        End Set
    End Property

    Public Function GetRate(ByVal org As String, ByVal dst As String) As DataSet
        ' Rated by FileRate of the rate base at mRateBaseID.
        Return RateBases(mRateBaseID).FileRate(org, dst)
    End Function

    ''' <summary>
    ''' Empty when more than one rate base is configured.
    ''' </summary>
    Public ReadOnly Property EffectiveDate() As String
        Get
            ' Empty whenever more than one rate base is configured, even though mRateBaseID picks
            ' one of them.
            If RateBases.Count > 1 Then Return ""
            Return RateBases(mRateBaseID).EffectiveDate.ToShortDateString
        End Get
    End Property

    Public ReadOnly Property TariffCode() As String
        Get
            Return RateBases(mRateBaseID).TariffCode
        End Get
    End Property
#End Region

#Region "Settings"
    ''' <summary>
    ''' Tables(0) is AccTable; DiscTable holds one row of discounts per rate base.
    ''' </summary>
    Public Function GetAccDataSet() As DataSet
        ' The live settings DataSet itself, so changes made through it are saved when the program
        ' closes.
        Return dsSettings
    End Function

    Private Function Disc() As DataRow
        ' Every discount property reads and writes this row, so changing RateBaseID changes the
        ' values they show; a write marks dsSettings changed, which FormClosing then saves.
        Return dsSettings.Tables("DiscTable").Rows(mRateBaseID)
    End Function

    Public Property GetDirDisc() As Decimal
        Get
            Return Disc()("DirDisc")
        End Get
        Set(ByVal value As Decimal)
            Disc()("DirDisc") = value
        End Set
    End Property

    Public Property GetDirMin() As Decimal
        Get
            Return Disc()("DirMin")
        End Get
        Set(ByVal value As Decimal)
            Disc()("DirMin") = value
        End Set
    End Property

    Public Property GetIntDisc() As Decimal
        Get
            Return Disc()("IntDisc")
        End Get
        Set(ByVal value As Decimal)
            Disc()("IntDisc") = value
        End Set
    End Property

    Public Property GetIntMin() As Decimal
        Get
            Return Disc()("IntMin")
        End Get
        Set(ByVal value As Decimal)
            Disc()("IntMin") = value
        End Set
    End Property

    ''' <summary>
    ''' 18 letters, one per class: "A" rates as the first class, "B" the second, and so on.
    ''' </summary>
    Public Property GetFAK() As String
        Get
            Return Disc()("FAK")
        End Get
        Set(ByVal value As String)
            Disc()("FAK") = value
        End Set
    End Property

    Public Property GetInterlineFAK() As Boolean
        Get
            Return Disc()("InterlineFAK")
        End Get
        Set(ByVal value As Boolean)
            Disc()("InterlineFAK") = value
        End Set
    End Property

    Public Property GetIsDefaultRB() As Boolean
        Get
            Return Disc()("IsDefaultRB")
        End Get
        Set(ByVal value As Boolean)
            Disc()("IsDefaultRB") = value
        End Set
    End Property

    Public Property GetDefMax() As Integer
        Get
            Return Disc()("DefMax")
        End Get
        Set(ByVal value As Integer)
            Disc()("DefMax") = value
        End Set
    End Property

    Public Property NoDiscAt() As Integer
        Get
            Return Disc()("NoDiscAt")
        End Get
        Set(ByVal value As Integer)
            Disc()("NoDiscAt") = value
        End Set
    End Property
#End Region

End Class
