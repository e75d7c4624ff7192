''' <summary>
''' Holds one mutable pairing of a text name with a text value. The constructor fills both fields,
''' and the two properties read or replace them without any checks, so Nothing or empty strings are
''' stored unchanged.
''' </summary>
Public Class NameValue

    Private strName As String
    Private strValue As String

    Public Property myName() As String
        Get
            Return strName
        End Get
        Set(ByVal Value As String)
            strName = Value
        End Set
    End Property

    Public Property myValue() As String
        Get
            Return strValue
        End Get
        Set(ByVal Value As String)
            strValue = Value
        End Set
    End Property

    Public Sub New(ByVal myName As String, ByVal myValue As String)
        strName = myName
        strValue = myValue

    End Sub

End Class
