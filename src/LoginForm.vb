Imports System.Data.SqlClient

Public Class LoginForm

    ''' <summary>
    ''' Checks the username and password against dbo.tblUsPr, whose Password is hashed, fills
    ''' KorisnickiKontekst, stamps ZadnjaPrijava and opens the panel of the user's role.
    ''' </summary>
    Private Sub btnPrijava_Click(sender As Object, e As EventArgs) Handles btnPrijava.Click
        If txtUsername.Text = "" OrElse txtPassword.Text = "" Then
            MsgBox("Unesite korisničko ime i lozinku.")
            Exit Sub
        End If

        Using conn As New SqlConnection(ConnectionString)
            Dim cmd As New SqlCommand("SELECT Ime, Role, Password FROM dbo.tblUsPr WHERE Username = @username", conn)
            cmd.Parameters.AddWithValue("@username", txtUsername.Text)

            conn.Open()
            Using reader = cmd.ExecuteReader()
                If Not reader.Read() OrElse Not ProvjeriLozinku(txtPassword.Text, reader("Password").ToString()) Then
                    MsgBox("Pogrešno korisničko ime ili lozinka.")
                    Exit Sub
                End If
                KorisnickiKontekst.LoggedInIme = reader("Ime").ToString()
                KorisnickiKontekst.LoggedInRole = reader("Role").ToString()
                KorisnickiKontekst.LoggedInUsername = txtUsername.Text
            End Using

            Dim cmdPrijava As New SqlCommand("UPDATE dbo.tblUsPr SET ZadnjaPrijava = @prijava WHERE Username = @username", conn)
            cmdPrijava.Parameters.AddWithValue("@prijava", DateTime.Now)
            cmdPrijava.Parameters.AddWithValue("@username", KorisnickiKontekst.LoggedInUsername)
            cmdPrijava.ExecuteNonQuery()
        End Using

        Me.Hide()
        If KorisnickiKontekst.LoggedInRole = "Admin" Then
            Dim adminPanel As New AdminPanel
            adminPanel.Show()
        Else
            Dim glavniPanel As New GlavniPanel With {.Uloga = KorisnickiKontekst.LoggedInRole}
            glavniPanel.Show()
        End If
    End Sub

End Class
