''' <summary>
''' Asks for a password: OK sets grantAccess and closes only when the typed text matches
''' secretPassword exactly, letter case included; otherwise it warns and clears the box, and Annulla
''' closes without granting.
''' </summary>
Public Class frmPassword

    Public secretPassword As String
    ''' <summary>
    ''' True only after OK with the text equal to secretPassword.
    ''' </summary>
    Public grantAccess As Boolean

    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
        If String.Equals(txtPassword.Text, secretPassword) Then
            grantAccess = True
            Me.Close()
        Else
            MessageBox.Show("Password errata!", "Password", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtPassword.Text = ""
        End If
    End Sub

    Private Sub cmdAnnulla_Click(sender As Object, e As EventArgs) Handles cmdAnnulla.Click
        Me.Close()
    End Sub

End Class
