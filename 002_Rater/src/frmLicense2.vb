''' <summary>
''' Shows a five-term license list in the terms box on load, leaving out the evaluation time limit
''' and the batch-rating restriction found in the other license form.
''' </summary>
Public Class frmLicense2

    ''' <summary>
    ''' The first line overwrites the box and later lines append; numbers are typed into each
    ''' string, so adding or removing a term means renumbering the later ones by hand.
    ''' </summary>
    Private Sub frmLicense2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtTerms.Text = "1. This program, together with its associated database configuration and rate base data, is the copyright of Ixbedor Technology, Inc. Raleigh, NC " & vbCrLf & vbCrLf
        txtTerms.Text = txtTerms.Text & "2. It may not be copied, changed or resold by any other third party under any circumstances without the express consent of Ixbedor Technology in writing." & vbCrLf & vbCrLf
        txtTerms.Text = txtTerms.Text & "3. Rates returned from this trial version are for evaluation only." & vbCrLf & vbCrLf
        txtTerms.Text = txtTerms.Text & "4. By accepting these terms and conditions you agree to all of the above. Any infringements to said copyright will be prosecuted to the fullest extent allowed by the law." & vbCrLf & vbCrLf
        txtTerms.Text = txtTerms.Text & "5. Any dispute will be resolved under the laws of North Carolina." & vbCrLf & vbCrLf
        txtTerms.Text = txtTerms.Text & "(C) 2009 Ixbedor Technology, Inc."
    End Sub
End Class
