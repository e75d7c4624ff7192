' Looks up a single carrier terminal by carrier code, ZIP and origin/destination flag, and returns
' its contact details. The private constructor prevents instances, so callers use only the shared
' GetTerminal method. GetTerminal gets an open connection from Connection, runs a stored
' procedure, and copies the first row into a CarrierTerminalInfo structure. It then closes both
' the reader and the connection. Connection and read failures are rethrown as plain exceptions
' carrying the underlying message text.
Option Compare Text
<Serializable()> _
Public Class CarrierTerminal

    Private Sub New()
    End Sub

    Private Shared Function Connection() As SqlClient.SqlConnection
        Dim cn As New SqlClient.SqlConnection(Configuration.ConfigurationManager.AppSettings("db"))
        Try
            cn.Open()
        Catch ex As Exception
            ' Callers get only the message text here, not the original exception type or its
            ' stack.
            Throw New Exception("Cannot connect to the database" & vbCrLf & ex.Message)
        End Try
        Return cn
    End Function

    Public Enum UpdateResult
        Succcess
        LockConflict
        PrimaryKeyError
        ForeignKeyError
        SqlError
    End Enum

    ''' <summary>
    ''' GetTerminal fills these fields by column position, 0 through 13, so the procedure's column
    ''' order must match this field order.
    ''' </summary>
    Public Structure CarrierTerminalInfo
        Public TermName As String
        Public TermCode As String
        Public TermStreet1 As String
        Public TermStreet2 As String
        Public TermCity As String
        Public TermState As String
        Public TermZip As String
        Public TermTel As String
        Public TermTollFree As String
        Public TermFax As String
        Public TermEmail As String
        Public TermContact As String
        Public TermContactTitle As String
        Public TermDori As String
    End Structure

    Public Shared Function GetTerminal(ByVal Scac As String, ByVal Zip As String, _
                                       ByVal OrgOrDst As String) As CarrierTerminalInfo
        Dim cmd As New SqlClient.SqlCommand
        ' If the procedure returns no row, this value is returned unchanged, with every field
        ' Nothing.
        Dim Term As New CarrierTerminalInfo
        With cmd
            ' This call sits outside the Try, so a connection failure surfaces with Connection's
            ' own message and not the read-failure message below.
            .Connection = Connection()
            .CommandType = CommandType.StoredProcedure
            .CommandText = "ServiceTerminals_All"
            .Parameters.AddWithValue("@Scac", Scac)
            ' Only Scac, Zip and OrgOrDst vary between calls; City, State and Country are always
            ' sent as empty strings.
            .Parameters.AddWithValue("@City", "")
            .Parameters.AddWithValue("@State", "")
            .Parameters.AddWithValue("@Zip", Zip)
            .Parameters.AddWithValue("@Country", "")
            .Parameters.AddWithValue("@OorD", OrgOrDst)
            Dim r As SqlClient.SqlDataReader = Nothing
            Try
                ' Read is called once, so only the first row is ever used.
                r = cmd.ExecuteReader(CommandBehavior.SingleRow)
                If r.Read Then
                    With r
                        ' GetString throws on a database null, which the Catch below turns into
                        ' the read-failure exception.
                        Term.TermName = .GetString(0)
                        Term.TermCode = .GetString(1)
                        Term.TermStreet1 = .GetString(2)
                        Term.TermStreet2 = .GetString(3)
                        Term.TermCity = .GetString(4)
                        Term.TermState = .GetString(5)
                        Term.TermZip = .GetString(6)
                        Term.TermTel = .GetString(7)
                        Term.TermTollFree = .GetString(8)
                        Term.TermFax = .GetString(9)
                        Term.TermEmail = .GetString(10)
                        Term.TermContact = .GetString(11)
                        Term.TermContactTitle = .GetString(12)
                        Term.TermDori = .GetString(13)
                    End With
                End If
            Catch ex As Exception
                Throw New Exception("Could not read the terminal record" & vbCrLf & ex.Message)
            Finally
                ' Runs on success and on a failed call or read, so the reader and connection are
                ' released either way.
                If r IsNot Nothing Then r.Close()
                .Connection.Close()
            End Try
        End With
        Return Term
    End Function
End Class
