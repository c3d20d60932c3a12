''' <summary>
''' Collects an email address and code, re-running CheckRC on each edit of either box to enable or
''' disable the unlock button, and on unlock stores the pair in My.Settings and in the shared
''' EmailAddress, RegistrationCode and bRegistered values before closing. A link opens the purchase
''' page.
''' </summary>
Public Class Register

    Private Sub lnkBuy_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkBuy.LinkClicked
        Try
            ' Process.Start hands the URL to the system's default handler; any failure is shown in
            ' a message box rather than thrown.
            System.Diagnostics.Process.Start("http://www.syronix.com")
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Public Sub CheckTypedRC(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmailAddress.TextChanged, txtRegistrationCode.TextChanged
        Try
            ' Both boxes are trimmed, matching what the unlock handler checks and saves.
            cmdUnlock.Enabled = CheckRC(txtEmailAddress.Text.Trim, txtRegistrationCode.Text.Trim)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub cmdUnlock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUnlock.Click
        Try
            ' This rechecks rather than trusting the button state; a False result leaves the form
            ' open without a message.
            If CheckRC(txtEmailAddress.Text.Trim, txtRegistrationCode.Text.Trim) = True Then
                ' Success - Save their email address and Registration Code
                My.Settings.EmailAddress = txtEmailAddress.Text.Trim
                EmailAddress = txtEmailAddress.Text.Trim
                My.Settings.RegistrationCode = txtRegistrationCode.Text.Trim
                RegistrationCode = txtRegistrationCode.Text.Trim
                bRegistered = True
                ' Save makes the stored pair survive a restart, while the shared variables cover
                ' the running session.
                My.Settings.Save()
                MessageBox.Show("Thank you for registering Dynamic Sitemap Admin! Full funcationality has been unlocked.", "Thanks!!", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.Close()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
