''' <summary>
''' The evaluation and licence screens that every start passes.
''' </summary>
<TestFixture>
Public Class LicenceTests

    <TearDown>
    Public Sub CloseProgram()
        ' ActivationServer keeps its answer in a Shared field, so it is reset to refusal here or
        ' an accepting test would carry into the next one.
        ActivationServer.AcceptForTest(False)
        Forms.frmMain.Close()
    End Sub

    <Test>
    Public Sub FirstStartBeginsATenDayEvaluation()
        Dim frm As frmMain = StartProgram()
        ' Load gives a first start today plus 10 days and keeps the screen buttons disabled behind
        ' the terms.
        Assert.AreEqual(Today.AddDays(10), frm.EvalDate)
        Assert.IsTrue(Forms.frmLicense.Visible)
        Assert.IsFalse(frm.btnRate.Enabled)
        frm.btnAccept.PerformClick()
        Assert.IsTrue(Forms.frmKeys.Visible)
        ' ActivationServer refuses by default, so the message shows and the keys screen stays up.
        Assert.AreEqual("Activation Refused", Answer(DialogResult.OK, Sub() frm.btnActivate.PerformClick()))
        Assert.IsTrue(Forms.frmKeys.Visible)
        frm.btnEvaluate.PerformClick()
        Assert.IsTrue(Forms.frmRate.Visible)
        ' An evaluation copy rates but gets no Batch button, as EvalDate lies before LicensedFrom.
        Assert.IsFalse(frm.btnBatch.Enabled)
        ' The evaluation date is kept: a restart does not begin another.
        frm = Restart()
        Assert.AreEqual(Today.AddDays(10), frm.EvalDate)
    End Sub

    <Test>
    Public Sub ExpiredEvaluationStaysOnTheLicenceScreens()
        StartProgram()
        Forms.frmMain.Close()
        Dim file As String = Path.Combine(Dir, "Data", "Settings.xml")
        Dim ds As New DataSet
        ds.ReadXml(file)
        ' Yesterday fails the Today <= EvalDate check in btnEvaluate_Click, and is still before
        ' LicensedFrom, so the restart shows the terms again.
        ds.Tables("BasicInfo").Rows(0)("EvalDate") = Today.AddDays(-1)
        ds.WriteXml(file, XmlWriteMode.WriteSchema)
        Dim frm As frmMain = Restart()
        frm.btnAccept.PerformClick()
        Assert.AreEqual("Evaluation Expired", Answer(DialogResult.OK, Sub() frm.btnEvaluate.PerformClick()))
        Assert.IsTrue(Forms.frmKeys.Visible)
        Assert.IsFalse(frm.btnRate.Enabled)
    End Sub

    <Test>
    Public Sub AcceptedActivationLicensesTheCopy()
        Dim frm As frmMain = StartProgram()
        ActivationServer.AcceptForTest(True)
        frm.btnAccept.PerformClick()
        Forms.frmKeys.txtCode.Text = "ABC1"
        ' Acceptance saves EvalDate as LicensedFrom and the typed user code.
        frm.btnActivate.PerformClick()
        Assert.IsTrue(Forms.frmRate.Visible)
        Assert.IsTrue(frm.btnBatch.Enabled)
        frm = Restart()
        ' After the restart Load finds EvalDate >= LicensedFrom and goes straight to rating.
        Assert.IsTrue(Forms.frmRate.Visible)
        Assert.AreEqual("ABC1", frm.GetAccDataSet.Tables("BasicInfo").Rows(0)("UserCode"))
        frm.btnLicense.PerformClick()
        Assert.IsTrue(Forms.frmLicense2.Visible)
    End Sub
End Class
