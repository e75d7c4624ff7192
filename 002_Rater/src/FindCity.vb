''' <summary>
''' Places a US zip code from Data\Zips.csv beside the program, one "zip,city,state" per line. Any
''' other code, a Canadian postal code included, is not found.
''' </summary>
Public Class FindCity

    Private Sub New()
    End Sub

    Public Structure ZipInfo
        Public Found As Boolean
        Public City As String
        Public State As String
    End Structure

    Public Shared Function GetCity(ByVal Zip As String) As ZipInfo
        Dim ZI As New ZipInfo
        For Each ln As String In IO.File.ReadAllLines(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Data", "Zips.csv"))
            Dim f() As String = ln.Split(","c)
            If f(0) = Zip.Trim Then
                ZI.Found = True
                ZI.City = f(1)
                ZI.State = f(2)
                Exit For
            End If
        Next
        Return ZI
    End Function
End Class
