''' <summary>
''' The carrier's direct-service zips, from Data\ServZips.csv beside the program, one "zip,state" per
''' line. A zip with no entry is served by interline.
''' </summary>
Public Class ServZip

    Private Sub New()
    End Sub

    Public Structure ZipInfo
        Public ZipCount As Integer
    End Structure

    Public Shared Function GetInfo(ByVal Zip As String, ByVal State As String) As ZipInfo
        Dim SZ As New ZipInfo
        For Each ln As String In IO.File.ReadAllLines(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Data", "ServZips.csv"))
            Dim f() As String = ln.Split(","c)
            If f(0) = Zip.Trim And f(1) = State Then SZ.ZipCount += 1
        Next
        Return SZ
    End Function
End Class
