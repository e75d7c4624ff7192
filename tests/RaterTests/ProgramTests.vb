''' <summary>
''' The jobs of the program, each through frmMain as the program joins it.
''' </summary>
<TestFixture>
Public Class ProgramTests

    <TearDown>
    Public Sub CloseProgram()
        ActivationServer.AcceptForTest(False)
        Forms.frmMain.Close()
    End Sub

    ''' <summary>
    ''' 27601 (Raleigh) to 28202 (Charlotte), both direct: Base 12.075. 500 lb class 100 and 700 lb
    ''' class 50 make 1200 lb in the M1M band: 19.32 x 5 + 9.66 x 7 = 164.22 gross (the deficit at
    ''' M2M, 211.31, is dearer; the 1000 lb minimum is 96.60). 40 % direct discount -65.688, net
    ''' 98.532, fuel surcharge 12.5 % of net 12.3165, total 110.8485.
    ''' </summary>
    <Test>
    Public Sub RateScreenRatesTwoLines()
        StartEvaluating()
        Dim r As frmRate = Forms.frmRate
        TypeInto(r.txtOrg, "27601")
        TypeInto(r.txtDst, "28202")
        Assert.AreEqual("Location: RALEIGH NC - Direct", r.txtOrgTerm.Text)
        Assert.IsTrue(r.dgFreight.Enabled)
        r.dgFreight.Rows.Add("100", "500")
        r.dgFreight.Rows.Add("50", "700")
        r.Recalculate()
        Assert.AreEqual("Rated at M1M", r.txtMsg.Text)
        Assert.AreEqual(164.22D.ToString("c"), r.txtGross.Text)
        Assert.AreEqual("40%", r.txtDiscPC.Text)
        Assert.AreEqual((-65.688D).ToString("c"), r.txtDisc.Text)
        Assert.AreEqual(98.532D.ToString("c"), r.txtNet.Text)
        Assert.AreEqual(12.3165D.ToString("c"), r.txtAcc.Text)
        Assert.AreEqual(110.8485D.ToString("c"), r.txtTotal.Text)
        Assert.IsTrue(Forms.frmMain.btnDeficit.Enabled)
    End Sub

    ''' <summary>
    ''' 27601 to 29201 (Columbia), class 70 entered in the grid as a user does: 1500 lb in the M1M
    ''' band at 14.6104 is 219.16 gross; 1600 lb typed over it, 233.77.
    ''' </summary>
    <Test>
    Public Sub FreightGridRatesWhatIsTyped()
        StartEvaluating()
        Dim r As frmRate = Forms.frmRate
        TypeInto(r.txtOrg, "27601")
        TypeInto(r.txtDst, "29201")
        Dim g As DataGridView = r.dgFreight
        Dim enter = Sub(cell As Integer, text As String)
                        g.CurrentCell = g.Rows(0).Cells(cell)
                        g.BeginEdit(True)
                        g.EditingControl.Text = text
                        g.CurrentCell = g.Rows(0).Cells(cell + 1)
                    End Sub
        enter(0, "70")
        enter(1, "1500")
        Assert.AreEqual(219.16D.ToString("c"), r.txtGross.Text)
        enter(1, "1600")
        Assert.AreEqual(233.77D.ToString("c"), r.txtGross.Text)
        ' A fraction under 500 lb is in the L5C band, and 500 lb at M5C is cheaper.
        enter(1, "499.5")
        Assert.AreEqual("Rated at M5C", r.txtMsg.Text)
        ' Inside Delivery (2.50 per cwt, at most 150.00) and the COD fee (2 % of the COD amount, at
        ' least 15.00), with the COD amount cleared.
        r.dgAcc.Rows(2).Cells(1).Value = True
        r.dgAcc.Rows(3).Cells(1).Value = True
        r.txtCOD.Text = ""
        enter(1, "7000")
        Assert.AreEqual({150D.ToString("c") & " (Max)", 15D.ToString("c") & " (Min)"}, {r.dgAcc.Rows(2).Cells(2).Value, r.dgAcc.Rows(3).Cells(2).Value})
    End Sub

    ''' <summary>
    ''' 27601 direct to 30303 (Atlanta) interline: the interline discount, 30 %, applies.
    ''' </summary>
    <Test>
    Public Sub InterlineDestinationTakesTheInterlineDiscount()
        StartEvaluating()
        Dim r As frmRate = Forms.frmRate
        TypeInto(r.txtOrg, "27601")
        TypeInto(r.txtDst, "30303")
        Assert.AreEqual("Location: ATLANTA GA - Interline", r.txtDstTerm.Text)
        r.dgFreight.Rows.Add("100", "1000")
        r.Recalculate()
        Assert.AreEqual("30%", r.txtDiscPC.Text)
    End Sub

    <Test>
    Public Sub RateScreenWarnsOfBadEntries()
        StartEvaluating()
        Dim r As frmRate = Forms.frmRate
        Assert.AreEqual("Error in Origin Zip/Postal Code", Answer(DialogResult.OK, Sub() r.txtOrg.Text = "2760 1"))
        Assert.AreEqual("Error in Origin Zip/Postal Code", Answer(DialogResult.OK, Sub() r.txtOrg.Text = "K1AA0B"))
        TypeInto(r.txtOrg, "99999")
        Assert.AreEqual("Unknown zip code: 99999", r.txtOrgTerm.Text)
        Assert.IsFalse(r.dgFreight.Enabled)
        ' Known to the lookup but not to the tariff: no rates for the pair.
        TypeInto(r.txtOrg, "27601")
        Assert.AreEqual("No Rates", Answer(DialogResult.OK, Sub() TypeInto(r.txtDst, "K1A0B1")))
        Assert.IsFalse(r.dgFreight.Enabled)
        TypeInto(r.txtDst, "28202")
        r.dgFreight.Rows.Add("100", "50000")
        Assert.AreEqual("Please Correct Weights", Answer(DialogResult.OK, Sub() r.Recalculate()))
    End Sub

    ''' <summary>
    ''' A good row, an unknown zip (No Rate) and a pickup date outside the range (skipped).
    ''' </summary>
    <Test>
    Public Sub BatchRatesACsv()
        Dim frm As frmMain = StartProgram()
        ActivationServer.AcceptForTest(True)
        frm.btnAccept.PerformClick()
        frm.btnActivate.PerformClick()
        frm.btnBatch.PerformClick()
        Dim src As String = Path.Combine(Path.GetTempPath, "batch.csv")
        File.Delete(Path.Combine(Path.GetTempPath, "batch_Results.csv"))
        File.WriteAllLines(src, {"Ref,Org,Dst,Class1,Weight1,PickUp", "A,27601,28202,100,""1,200"",1/5/2026", _
                                 "B,27601,99999,100,500,1/5/2026", "C,27601,28202,100,500,1/5/1990", _
                                 "D,27601,28202,100,500", "E,27601,28202,100,499.5,1/5/2026"})
        ' The COD fee (no COD amount in a batch: its minimum, 15.00) after the fuel surcharge.
        frm.GetAccDataSet.Tables("AccTable").Rows(3)("AccAuto") = True
        Dim b As frmBatch = Forms.frmBatch
        Answer(DialogResult.OK, Sub() b.btnFind.PerformClick(), src)
        Assert.AreEqual("File Accepted", b.lbFile.Items(0))
        b.chkNoAcc.Checked = False
        Answer(DialogResult.OK, Sub() b.btnRate.PerformClick())
        Dim lines() As String = File.ReadAllLines(b.SaveFileDialog1.FileName)
        Assert.AreEqual(4, lines.Length)
        StringAssert.EndsWith(",RatedAt,GrossRate,Discount,Discount%,NetRate,Accessorials,TotalCharge", lines(0))
        StringAssert.StartsWith("A,27601,28202,100,""1,200"",1/5/2026,Rated at M1M,""" & 231.84D.ToString("c") & """", lines(1))
        ' Net 139.104: fuel surcharge 17.388 and the COD fee 15.00.
        StringAssert.EndsWith(",""" & 32.388D.ToString("c") & """,""" & 171.492D.ToString("c") & """", lines(1))
        Assert.AreEqual("B,27601,99999,100,500,1/5/2026,No Rate", lines(2))
        StringAssert.StartsWith("E,27601,28202,100,499.5,1/5/2026,Rated at M5C,", lines(3))
        Assert.AreEqual("2 records rated", b.lbFile.Items(1))
    End Sub

    ''' <summary>
    ''' 27601 to 27605 and 27608 (base 101) and 27611 and 27612 (base 102), class 100 only.
    ''' </summary>
    <Test>
    Public Sub RatePonyRatesARange()
        Dim frm As frmMain = StartEvaluating()
        frm.btnPony.PerformClick()
        Dim p As frmPony = Forms.frmPony
        p.btnClearClasses.PerformClick()
        p.clbClass.SetItemChecked(8, True)
        p.txtPonyOrg.Text = "27601"
        p.txtPonyDst.Text = "27612" & vbCrLf & "27605" & vbCrLf & "27611" & vbCrLf & "27608"
        Answer(DialogResult.Yes, Sub() frm.btnRunPony.PerformClick())
        Assert.AreEqual(2, p.dgResults.Rows.Count)
        Assert.AreEqual({"27605", "27608", "18.18"}, {p.dgResults.Rows(0).Cells(1).Value, p.dgResults.Rows(0).Cells(2).Value, p.dgResults.Rows(0).Cells(5).Value})
        Assert.AreEqual({"27611", "27612"}, {p.dgResults.Rows(1).Cells(1).Value, p.dgResults.Rows(1).Cells(2).Value})
        p.chkConsolidate.Checked = False
        Answer(DialogResult.Yes, Sub() frm.btnRunPony.PerformClick())
        Assert.AreEqual(4, p.dgResults.Rows.Count)
        Assert.AreEqual({"27605", "27608", "27611", "27612"}, {p.dgResults.Rows(0).Cells(1).Value, p.dgResults.Rows(1).Cells(1).Value, _
                                                              p.dgResults.Rows(2).Cells(1).Value, p.dgResults.Rows(3).Cells(1).Value})
        Assert.IsFalse(p.chkCsv.Enabled)
        ' 28202 (minimum 50.00) and 29201 (13.045 x 4 = 52.18) are two runs, each with its own minimum.
        p.chkConsolidate.Checked = True
        p.txtPonyDst.Text = "28202" & vbCrLf & "29201"
        Answer(DialogResult.Yes, Sub() frm.btnRunPony.PerformClick())
        Assert.AreEqual({"50", "52.18"}, {p.dgResults.Rows(0).Cells(4).Value, p.dgResults.Rows(1).Cells(4).Value})
        ' A range that ends at 999 gives 99900 to 99999.
        p.txtPonyDst.Text = "999:999"
        Assert.AreEqual("Ready to Run", Answer(DialogResult.No, Sub() frm.btnRunPony.PerformClick()))
    End Sub

    <Test>
    Public Sub DiscountsReachTheRateScreenAndSurviveARestart()
        Dim frm As frmMain = StartEvaluating()
        Dim r As frmRate = Forms.frmRate
        TypeInto(r.txtOrg, "27601")
        TypeInto(r.txtDst, "28202")
        r.dgFreight.Rows.Add("100", "500")
        r.Recalculate()
        frm.btnDisc.PerformClick()
        Forms.frmDisc.txtDirDisc.Text = "50"
        frm.btnRate.PerformClick()
        Assert.AreEqual("50%", r.txtDiscPC.Text)
        frm = Restart()
        frm.btnAccept.PerformClick()
        frm.btnEvaluate.PerformClick()
        Assert.AreEqual(50D, frm.GetDirDisc)
        frm.btnDisc.PerformClick()
        Forms.frmDisc.txtDirDisc.Text = "120"
        Assert.AreEqual("Errors", Answer(DialogResult.OK, Sub() Assert.IsFalse(Forms.frmDisc.VerifyData())))
        Forms.frmDisc.txtDirDisc.Text = "50"
    End Sub

    <Test>
    Public Sub AccessorialEditsSurviveARestart()
        Dim frm As frmMain = StartEvaluating()
        frm.btnAcc.PerformClick()
        Dim g As DataGridView = Forms.frmAccessorials.dgAcc
        g.CurrentCell = g.Rows(1).Cells(3)
        g.BeginEdit(True)
        g.EditingControl.Text = "50"
        g.EndEdit()
        frm.btnRate.PerformClick()
        frm = Restart()
        Assert.AreEqual(50D, frm.GetAccDataSet.Tables("AccTable").Rows(1)("AccValue"))
    End Sub

    ''' <summary>
    ''' Up to the deficit limit (M20M) each band shows the weight at which the next band is
    ''' cheaper: class 50 L5C 1.0 and M5C 0.9 give 500 x 0.9 = 450 lb.
    ''' </summary>
    <Test>
    Public Sub DeficitTableAndAboutShowTheirFigures()
        Dim frm As frmMain = StartEvaluating()
        Dim r As frmRate = Forms.frmRate
        TypeInto(r.txtOrg, "27601")
        TypeInto(r.txtDst, "28202")
        frm.btnDeficit.PerformClick()
        Dim row As DataRowView = Forms.frmDeficit.dgWt.Rows(0).DataBoundItem
        Assert.AreEqual({450, 888, 1750, 4285, 8333, 18000, 30000, 40000, 999999}, _
                        {row(1), row(2), row(3), row(4), row(5), row(6), row(7), row(8), row(9)})
        frm.btnAbout.PerformClick()
        Assert.AreEqual("Tariff US/US Effective " & #1/11/2016#.ToShortDateString, Forms.frmAbout.txtEffective.Text)
        Assert.AreEqual("Evaluation Version. Expiration Date " & Today.AddDays(10).ToShortDateString, Forms.frmAbout.txtEvalMsg.Text)
        Assert.IsNotNull(Forms.frmAbout.pbLogo.Image)
    End Sub

    ''' <summary>
    ''' Shutdown closes every open form; an unhandled error asks whether to go on.
    ''' </summary>
    <Test>
    Public Sub ShutdownClosesEveryFormAndErrorsAsk()
        Dim frm As frmMain = StartEvaluating()
        Assert.Greater(Application.OpenForms.Count, 1)
        Dim app As Object = Rater.My.MyProject.Application
        Dim flags As Reflection.BindingFlags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
        Dim e As New ApplicationServices.UnhandledExceptionEventArgs(True, New Exception("Boom"))
        Assert.AreEqual("Unhandled Error", Answer(DialogResult.Yes, Sub() app.GetType.GetMethod("OnUnhandledException", flags).Invoke(app, {e})))
        Assert.IsFalse(e.ExitApplication)
        app.GetType.GetMethod("OnShutdown", flags).Invoke(app, Nothing)
        Assert.AreEqual(0, Application.OpenForms.Count)
        Assert.IsTrue(frm.IsDisposed)
    End Sub
End Class
