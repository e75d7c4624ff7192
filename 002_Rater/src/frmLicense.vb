''' <summary>
''' Fills the terms text box with a fixed, numbered list of license terms when the form loads,
''' building the text one paragraph at a time.
''' </summary>
Public Class frmLicense

    ''' <summary>
    ''' Runs on the form's Load event, so the box holds the terms before the form is first shown;
    ''' the first assignment overwrites any designer text, and every later line appends.
    ''' </summary>
    Private Sub frmLicense_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtTerms.Text = "1. This program, together with its associated database configuration and rate base data, is the copyright of Ixbedor Technology, Inc. Raleigh, NC " & vbCrLf & vbCrLf
        txtTerms.Text = txtTerms.Text & "2. It may not be copied, changed or resold by any other third party under any circumstances without the express consent of Ixbedor Technology in writing." & vbCrLf & vbCrLf
        ' Items 3 and 4 only state evaluation limits; nothing in this form enforces them.
        txtTerms.Text = txtTerms.Text & "3. Evaluation versions have a limited life cycle of 10 days based from the date of installation, after which you must uninstall it or apply for a full license." & vbCrLf & vbCrLf
        txtTerms.Text = txtTerms.Text & "4. Evaluation versions will not permit batch rating or saving output from the ""Rate Pony""" & vbCrLf & vbCrLf
        txtTerms.Text = txtTerms.Text & "5. Rates returned from this trial version are for evaluation only." & vbCrLf & vbCrLf
        txtTerms.Text = txtTerms.Text & "6. By accepting these terms and conditions you agree to all of the above. Any infringements to said copyright will be prosecuted to the fullest extent allowed by the law." & vbCrLf & vbCrLf
        txtTerms.Text = txtTerms.Text & "7. Any dispute will be resolved under the laws of North Carolina." & vbCrLf & vbCrLf
        txtTerms.Text = txtTerms.Text & "(C) 2009 Ixbedor Technology, Inc."
    End Sub
End Class
