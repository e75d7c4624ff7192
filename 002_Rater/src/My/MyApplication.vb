' Handles application-level events of the Windows Forms application model. It turns on visual
' styles at startup and lets the user decide whether to keep running after an unhandled exception.
' It closes any forms still open at shutdown, and tells a repeated launch that a session is
' already active.
Namespace My

    Partial Friend Class MyApplication

        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            My.Application.EnableVisualStyles = True
            My.Application.DoEvents()
        End Sub

        Private Sub MyApplication_UnhandledException(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
            ' Answering Yes keeps the application running after the error; any other answer ends
            ' it.
            If MessageBox.Show(e.Exception.Message & vbCrLf & vbCrLf & "Do you want to continue?", "Unhandled Error", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = DialogResult.Yes Then
                e.ExitApplication = False
            Else
                e.ExitApplication = True
            End If
        End Sub

        Private Sub MyApplication_Shutdown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shutdown
            ' The upper bound is Count - 1, so three open forms give openForms(2), which holds
            ' three slots.
            Dim openForms(My.Application.OpenForms.Count - 1) As Form
            ' The forms are copied first because closing a form removes it from OpenForms, and
            ' looping over that live collection would change it mid-iteration.
            DirectCast(My.Application.OpenForms, System.Collections.ICollection).CopyTo(openForms, 0)
            For Each frm As Form In openForms
                frm.Close()
            Next
        End Sub

        Private Sub MyApplication_StartupNextInstance(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupNextInstanceEventArgs) Handles Me.StartupNextInstance
            ' Runs when the program is launched again while already running in single-instance
            ' mode.
            MessageBox.Show("You already have an active rating session running", "Program Running", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End Sub

        Private Sub MyApplication_NetworkAvailabilityChanged(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.Devices.NetworkAvailableEventArgs) Handles Me.NetworkAvailabilityChanged
        End Sub

    End Class

End Namespace
