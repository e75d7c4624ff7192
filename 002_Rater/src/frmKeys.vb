Public Class frmKeys

    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Public ReadOnly Property Code() As String
        Get
            ' The text box forces upper case, so this always returns the code in capitals.
            Return txtCode.Text
        End Get
    End Property

    Public ReadOnly Property Key() As String
        Get
            Return ""
        End Get
    End Property

    Public ReadOnly Property Act() As String
        Get
            Return txtAct.Text
        End Get
    End Property


End Class
