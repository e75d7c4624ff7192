''' <summary>
''' Fills the About form's text boxes when it loads, using tariff details from frmMain and carrier
''' and support details from frmMain.BasicInfo. Empty fields are skipped, so only address, phone and
''' support lines that hold values appear. After the text is built, ShowEvalMsg uses
''' frmMain.EvalDate to decide whether an evaluation expiry notice is shown.
''' </summary>
Public NotInheritable Class frmAbout
    '********************************
    'File:      frmAbout.vb
    'Form:      frmAbout
    '
    'Purpose:   Display version, user info, location,
    '           support info and copyright notice.
    '
    'Called By ' frmMain Menu "About"
    'Calls:     none
    'Tables:    None
    '********************************
    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' An empty effective date means no single tariff applies, so a generic multiple-rate-base
        ' label replaces the tariff code and date.
        If frmMain.EffectiveDate <> "" Then
            txtEffective.Text = "Tariff " & frmMain.TariffCode & " Effective " & frmMain.EffectiveDate
        Else
            txtEffective.Text = "Multiple Rate Base Version"
        End If

        With frmMain.BasicInfo
            txtName.Text = "Provided By: " & vbNewLine
            If .CarrierName <> "" Then txtName.Text &= vbNewLine & vbTab & .CarrierName
            If .CarrierAdd1 <> "" Then txtName.Text &= vbNewLine & vbTab & .CarrierAdd1
            If .CarrierAdd2 <> "" Then txtName.Text &= vbNewLine & vbTab & .CarrierAdd2
            If .CarrierCity <> "" Then txtName.Text &= vbNewLine & vbTab & .CarrierCity
            ' State and zip join the city line instead of starting new lines, so with an empty
            ' city they follow the previous line directly. The zip adds a newline of its own,
            ' which leaves a blank line before Tel.
            If .CarrierState <> "" Then txtName.Text &= ", " & .CarrierState
            If .CarrierZip <> "" Then txtName.Text &= "  " & .CarrierZip & vbNewLine
            If .CarrierTel <> "" Then txtName.Text &= vbNewLine & "Tel:" & vbTab & .CarrierTel
            If .CarrierFax <> "" Then txtName.Text &= vbNewLine & "Fax:" & vbTab & .CarrierFax

            txtContact.Text = "Product Information:" & vbNewLine & vbNewLine & vbTab & "Freight Rater Version 2.5.0" & _
                              vbNewLine & vbNewLine
            If .SupportName <> "" Then
                txtContact.Text &= "Technical Support: " & vbNewLine
                ' SupportName can hold either a person or an address. A value containing "@" is
                ' labelled Email, and any other value is labelled Name.
                If InStr(.SupportName, "@") = 0 Then
                    txtContact.Text &= vbNewLine & "Name:" & vbTab & .SupportName
                Else
                    txtContact.Text &= vbNewLine & "Email:" & vbTab & .SupportName
                End If
            End If
            If .SupportTel <> "" Then
                ' The heading is added here only when no support name wrote it above, so it never
                ' appears twice.
                If .SupportName = "" Then txtContact.Text &= "Technical Support: " & vbNewLine
                txtContact.Text &= vbNewLine & "Tel:" & vbTab & .SupportTel
            End If
            ' The carrier name is placed inside the licence sentence, so an empty CarrierName
            ' leaves a gap in the text.
            Label1.Text = "This program, together with it's associated database configuration, is the copyright of SYRIVEX, Inc. Raleigh, NC and is licensed solely for use by " & .CarrierName & " and their clients." & vbNewLine & vbNewLine & "It may not be copied, changed or resold by any other third party under any circumstances without the express consent of SYRIVEX in writing. Any infringments to said copyright will be prosecuted to the fullest extent allowed by law." & vbNewLine & vbNewLine & "(C) 2013 SYRIVEX, Inc."

            ShowEvalMsg(frmMain.EvalDate)

        End With
    End Sub

    ''' <summary>
    ''' Dates before the fixed cutoff are shown as an evaluation expiry in short date format. A date
    ''' on or after the cutoff clears the message, so a far-future EvalDate hides the notice.
    ''' </summary>
    Public Sub ShowEvalMsg(ByVal EvalDate As DateTime)
        If EvalDate < #12/1/2040# Then
            txtEvalMsg.Text = "Evaluation Version. Expiration Date " & EvalDate.ToShortDateString
        Else
            txtEvalMsg.Text = ""
        End If
    End Sub

End Class
