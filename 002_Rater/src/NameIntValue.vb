''' <summary>
''' Holds one mutable pairing of a text name with a whole-number value. The constructor fills both
''' fields, and the two properties read or replace them without any checks, so Nothing or any
''' Integer is kept as given.
''' </summary>
Public Class NameIntValue

    Private strName As String
    Private intValue As Integer


    Public Property myName() As String
        Get
            Return strName
        End Get
        Set(ByVal Value As String)
            strName = Value
        End Set
    End Property

    Public Property myValue() As Integer
        Get
            Return intValue
        End Get
        Set(ByVal Value As Integer)
            intValue = Value
        End Set
    End Property

    Public Sub New(ByVal myName As String, ByVal myValue As Integer)
        strName = myName
        intValue = myValue

    End Sub

End Class
