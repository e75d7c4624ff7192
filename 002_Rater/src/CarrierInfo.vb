''' <summary>
''' The carrier's settings, read by frmMain from the BasicInfo table of the settings file. Each
''' field has a column of the same name there.
''' </summary>
Public Class CarrierInfo
    Public CarrierName As String
    Public CarrierAdd1 As String
    Public CarrierAdd2 As String
    Public CarrierCity As String
    Public CarrierState As String
    Public CarrierZip As String
    Public CarrierTel As String
    Public CarrierFax As String
    Public SupportName As String
    Public SupportTel As String
    Public CustomerCode As String
    ''' <summary>
    ''' The carrier's code for the service calls.
    ''' </summary>
    Public ServiceCode As String
    ''' <summary>
    ''' 0 direct (FTL), 1 LTL with direct and interline points, 2 the carrier's terminal service.
    ''' </summary>
    Public ServiceType As Integer
    ''' <summary>
    ''' True applies the minimum charge before the discount, False after it.
    ''' </summary>
    Public DiscountMC As Boolean
End Class

Public Enum ServiceTypes
    Direct = 0
End Enum
