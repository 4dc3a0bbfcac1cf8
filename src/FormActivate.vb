''' <summary>
''' Records the user's licensing choice in application settings, either the literal key DEMO or the
''' typed key, and saves the settings before the form closes.
''' </summary>
Public Class FormActivate

    Private Sub LinkLabel1_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Try
            ' Opens the link with the shell's default handler; any exception is ignored so the
            ' form stays usable.
            Diagnostics.Process.Start("http://www.picture-tools.example/")

        Catch ex As Exception

        End Try

    End Sub

    Private Sub ButtonUseDemo_Click(sender As System.Object, e As System.EventArgs) Handles ButtonUseDemo.Click

        My.Settings.LicenseKey = "DEMO"
        My.Settings.Save()
        Close()

    End Sub

    Private Sub ButtonActivate_Click(sender As System.Object, e As System.EventArgs) Handles ButtonActivate.Click

        My.Settings.LicenseKey = TextBoxLicenseKey.Text
        My.Settings.Save()
        ' The key is saved before this check, so a rejected key still stays in settings while the
        ' form remains open for another try.
        If (IsCorrectLicenseKey(My.Settings.LicenseKey)) Then
            MessageBox.Show("Application was activated.", "Activate application.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Close()
        Else
            MessageBox.Show("License key wrong.", "Error activate application.", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

    End Sub

End Class
