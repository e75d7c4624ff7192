''' <summary>
''' Where a zip is, whether the carrier serves it direct, and its terminals (MariaDB).
''' </summary>
<TestFixture>
Public Class LookupTests

    <Test>
    Public Sub FindCityPlacesKnownZipsOnly()
        Dim ZI As FindCity.ZipInfo = FindCity.GetCity("28202")
        Assert.AreEqual({"CHARLOTTE", "NC"}, {ZI.City, ZI.State})
        ' Codes absent from Zips.csv, a Canadian postal code included, give Found False.
        Assert.IsFalse(FindCity.GetCity("99999").Found)
        Assert.IsFalse(FindCity.GetCity("K1A0B1").Found)
    End Sub

    <Test>
    Public Sub ServZipCountsDirectEntriesInTheState()
        ' An entry must match both zip and state, so the same zip under another state counts 0.
        Assert.AreEqual(1, ServZip.GetInfo("27601", "NC").ZipCount)
        Assert.AreEqual(0, ServZip.GetInfo("30303", "GA").ZipCount)
        Assert.AreEqual(0, ServZip.GetInfo("27601", "SC").ZipCount)
    End Sub

    <Test>
    Public Sub GetTerminalReadsTheServingTerminal()
        ' The expected fields are rows of the test database that GetTerminal reads.
        Dim T As CarrierTerminal.CarrierTerminalInfo = CarrierTerminal.GetTerminal("NFLD", "28202", "D")
        Assert.AreEqual({"Northfield Charlotte", "CLT", "Dock 3", "CHARLOTTE", "704-555-0120", "Terminal Manager", "D"}, _
                        {T.TermName, T.TermCode, T.TermStreet2, T.TermCity, T.TermTel, T.TermContactTitle, T.TermDori})
        T = CarrierTerminal.GetTerminal("NFLD", "60601", "O")
        ' A zip with no terminal leaves every field Nothing; CarrierService turns that into
        ' ResultOK False.
        Assert.IsNull(T.TermName)
        Assert.IsNull(T.TermDori)
    End Sub

    ''' <summary>
    ''' Pickup on Friday 12/18/2026: one business day when both ends are direct, two otherwise.
    ''' </summary>
    <Test>
    Public Sub CarrierServiceEstimatesDelivery()
        Dim rq As New wsService.ServiceRequest With {.CarrierSCAC = "NFLD", .OrgZip = "27601", .DstZip = "28202", .PickUp = #12/18/2026#}
        Dim rsp As wsService.ServiceResponse = New wsService.CarrierService().GetCarrierService(rq)
        Assert.IsTrue(rsp.ResultOK)
        Assert.AreEqual("D", rsp.Dori)
        ' Pickup on a Friday: one business day, with Saturday and Sunday skipped, gives Monday
        ' 12/21.
        Assert.AreEqual(#12/21/2026#, rsp.DeliveryDate)
        rq.DstZip = "30303"
        rsp = New wsService.CarrierService().GetCarrierService(rq)
        Assert.AreEqual("I", rsp.Dori)
        ' Interline takes two business days, so Monday and Tuesday give 12/22.
        Assert.AreEqual(#12/22/2026#, rsp.DeliveryDate)
        ' The message names each terminal code, here the Atlanta destination's.
        StringAssert.Contains("ATL", rsp.Message)
        rq.DstZip = "60601"
        Assert.IsFalse(New wsService.CarrierService().GetCarrierService(rq).ResultOK)
    End Sub

    <Test>
    Public Sub RateScreenShowsTerminalsAndDelivery()
        Dim frm As frmMain = StartEvaluating()
        ' Service type 2 makes the Rate screen ask for terminals and a delivery estimate instead
        ' of showing locations.
        frm.BasicInfo.ServiceType = 2
        Dim r As frmRate = Forms.frmRate
        r.dpPickup.Value = #12/18/2026#
        TypeInto(r.txtOrg, "27601")
        TypeInto(r.txtDst, "30303")
        StringAssert.StartsWith("TERMINAL ID: RAL - DIRECT", r.txtOrgTerm.Text)
        StringAssert.StartsWith("TERMINAL ID: ATL - PARTNER", r.txtDstTerm.Text)
        StringAssert.EndsWith("Estimated to deliver " & #12/22/2026#, r.txtService.Text)
        r.dgFreight.Rows.Add("100", "1000")
        r.Recalculate()
        ' The partner (interline) destination takes the 30% interline discount.
        Assert.AreEqual("30%", r.txtDiscPC.Text)
        frm.Close()
    End Sub
End Class
