''' STAND-IN for SQL Server, which cannot be had here: the SqlClient classes that CarrierTerminal
''' calls, each call handed on to MariaDB through MySqlConnector.
Namespace SqlClient

    Public Class SqlConnection
        Friend Conn As MySqlConnector.MySqlConnection

        Public Sub New(ByVal ConnectionString As String)
            Conn = New MySqlConnector.MySqlConnection(ConnectionString)
        End Sub

        Public Sub Open()
            Conn.Open()
        End Sub

        Public Sub Close()
            Conn.Close()
        End Sub
    End Class

    Public Class SqlCommand
        Private Cmd As New MySqlConnector.MySqlCommand
        Private mConnection As SqlConnection

        Public Property Connection() As SqlConnection
            Get
                Return mConnection
            End Get
            Set(ByVal value As SqlConnection)
                mConnection = value
                ' Setting Nothing throws here, since value.Conn is read; the real SqlCommand
                ' accepts Nothing.
                Cmd.Connection = value.Conn
            End Set
        End Property

        Public Property CommandType() As CommandType
            Get
                Return Cmd.CommandType
            End Get
            Set(ByVal value As CommandType)
                Cmd.CommandType = value
            End Set
        End Property

        Public Property CommandText() As String
            Get
                Return Cmd.CommandText
            End Get
            Set(ByVal value As String)
                Cmd.CommandText = value
            End Set
        End Property

        ''' <summary>
        ''' Gives MySqlConnector's collection, not a SqlParameterCollection, so parameters are added
        ''' as MySqlConnector takes them.
        ''' </summary>
        Public ReadOnly Property Parameters() As MySqlConnector.MySqlParameterCollection
            Get
                Return Cmd.Parameters
            End Get
        End Property

        Public Function ExecuteReader(ByVal behavior As CommandBehavior) As SqlDataReader
            Return New SqlDataReader(Cmd.ExecuteReader(behavior))
        End Function
    End Class

    Public Class SqlDataReader
        Private Reader As MySqlConnector.MySqlDataReader

        Friend Sub New(ByVal r As MySqlConnector.MySqlDataReader)
            Reader = r
        End Sub

        Public Function Read() As Boolean
            Return Reader.Read()
        End Function

        Public Function GetString(ByVal i As Integer) As String
            Return Reader.GetString(i)
        End Function

        Public Sub Close()
            Reader.Close()
        End Sub
    End Class
End Namespace
