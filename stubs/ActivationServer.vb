''' <summary>
''' STAND-IN for the licence (activation) server, which cannot be had here. It always refuses an
''' activation; only a test's own call to AcceptForTest makes it accept.
''' </summary>
Public Class ActivationServer

    Private Shared mAccept As Boolean = False

    Private Sub New()
    End Sub

    Public Shared Sub AcceptForTest(ByVal Accept As Boolean)
        mAccept = Accept
    End Sub

    Public Shared Function Activate(ByVal UserCode As String, ByVal Key As String, ByVal ActivationKey As String) As Boolean
        Return mAccept
    End Function
End Class
