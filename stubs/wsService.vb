''' STAND-IN for the carrier's web service (the web reference wsService), which cannot be had
''' here. It answers from the program's own terminal lookup, CarrierTerminal.GetTerminal.
Namespace wsService

    Public Class ServiceRequest
        Public CarrierSCAC As String
        Public OrgZip As String
        Public DstZip As String
        Public PickUp As Date
    End Class

    Public Class ServiceResponse
        Public ResultOK As Boolean
        Public Message As String
        Public DeliveryDate As Date
        ''' <summary>
        ''' "D" when both ends are served direct, "I" otherwise.
        ''' </summary>
        Public Dori As String
        Public TermDorI As String
        Public TermCode As String
        Public TermCity As String
        Public TermState As String
        Public TermZip As String
        Public TermTel As String
    End Class

    Public Class CarrierService

        ''' <summary>
        ''' The terminal that serves the zip as origin ("O") or destination ("D").
        ''' </summary>
        Public Function GetCarrierTerminal(ByVal scac As String, ByVal zip As String, ByVal oOrD As String) As ServiceResponse
            Dim Term As CarrierTerminal.CarrierTerminalInfo = CarrierTerminal.GetTerminal(scac, zip, oOrD)
            Dim rsp As New ServiceResponse
            rsp.ResultOK = Term.TermCode IsNot Nothing
            rsp.TermDorI = Term.TermDori
            rsp.TermCode = Term.TermCode
            rsp.TermCity = Term.TermCity
            rsp.TermState = Term.TermState
            rsp.TermZip = Term.TermZip
            rsp.TermTel = Term.TermTel
            Return rsp
        End Function

        ''' <summary>
        ''' Delivery takes one business day after pickup when both terminals are direct, two
        ''' otherwise.
        ''' </summary>
        Public Function GetCarrierService(ByVal request As ServiceRequest) As ServiceResponse
            Dim org As ServiceResponse = GetCarrierTerminal(request.CarrierSCAC, request.OrgZip, "O")
            Dim dst As ServiceResponse = GetCarrierTerminal(request.CarrierSCAC, request.DstZip, "D")
            Dim rsp As New ServiceResponse
            rsp.ResultOK = org.ResultOK And dst.ResultOK
            If Not rsp.ResultOK Then
                rsp.Message = "No terminal serves " & If(org.ResultOK, request.DstZip, request.OrgZip)
                Return rsp
            End If
            rsp.Dori = If(org.TermDorI = "D" And dst.TermDorI = "D", "D", "I")
            rsp.Message = "From terminal " & org.TermCode & " (" & org.TermCity & ", " & org.TermState & ") to terminal " & _
                          dst.TermCode & " (" & dst.TermCity & ", " & dst.TermState & ")"
            Dim Days As Integer = If(rsp.Dori = "D", 1, 2)
            rsp.DeliveryDate = request.PickUp.Date
            Do While Days > 0
                rsp.DeliveryDate = rsp.DeliveryDate.AddDays(1)
                If rsp.DeliveryDate.DayOfWeek <> DayOfWeek.Saturday And rsp.DeliveryDate.DayOfWeek <> DayOfWeek.Sunday Then Days -= 1
            Loop
            Return rsp
        End Function
    End Class
End Namespace
