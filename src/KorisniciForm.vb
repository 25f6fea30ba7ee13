Imports System.Data.SqlClient
Imports System.IO

Public Class KorisniciForm
    Private avatarPutanja As String = ""
    ''' <summary>
    ''' Set only after a file is picked and reset when a grid row is clicked, so a picture picked
    ''' for one user is not saved onto another user selected afterwards.
    ''' </summary>
    Private avatarOdabran As Boolean = False

    ' ================= UČITAJ KORISNIKE =================
    Private Sub UcitajKorisnike()

        Using conn As New SqlConnection(ConnectionString)
            Dim dt As New DataTable()

            ' NE dohvaćamo sliku u listi! (prazno u gridu)
            Dim da As New SqlDataAdapter(
            "SELECT UserID, Username, Ime, ZadnjaPrijava, ZadnjaOdjava, Role FROM dbo.tblUsPr",
            conn
        )

            ' The adapter opens and closes the connection itself. The Avatar column is left out,
            ' so the grid never holds image bytes, and the avatar is loaded per row on click
            ' instead.
            da.Fill(dt)
            ' Binding a new table replaces the old one, which is how the add, edit and delete
            ' handlers refresh the list after writing.
            dgvKorisnici.DataSource = dt
        End Using

        ' ============= STILIZACIJA TABLICE =============
        With dgvKorisnici
            ' The custom header colours below only take effect once header visual styles are
            ' switched off.
            .EnableHeadersVisualStyles = False

            ' Header
            .ColumnHeadersDefaultCellStyle.BackColor = Color.Navy
            .ColumnHeadersDefaultCellStyle.ForeColor = Color.White
            .ColumnHeadersDefaultCellStyle.Font = New Font("Segoe UI", 10, FontStyle.Bold)

            ' Redci
            .DefaultCellStyle.BackColor = Color.White
            .DefaultCellStyle.ForeColor = Color.Black
            .DefaultCellStyle.SelectionBackColor = Color.LightBlue
            .DefaultCellStyle.SelectionForeColor = Color.Black
            .DefaultCellStyle.Font = New Font("Segoe UI", 10)

            ' Mreža
            .GridColor = Color.LightGray

            ' UI ponašanje
            .RowHeadersVisible = False
            .AllowUserToAddRows = False
            .AllowUserToResizeRows = False
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        End With
    End Sub


    ' ================= AVATAR =================
    Private Sub btnOdaberiAvatar_Click(sender As Object, e As EventArgs) Handles btnOdaberiAvatar.Click
        Dim ofd As New OpenFileDialog With {
            .Filter = "Image Files|*.jpg;*.png;*.bmp"
        }
        If ofd.ShowDialog() = DialogResult.OK Then
            avatarPutanja = ofd.FileName
            ' The previous image is disposed first to free it. Image.FromFile keeps the chosen
            ' file locked for as long as that image lives.
            picAvatar.Image?.Dispose()
            picAvatar.Image = Image.FromFile(avatarPutanja)
            picAvatar.SizeMode = PictureBoxSizeMode.Zoom
            avatarOdabran = True
        End If
    End Sub

    Private Sub btnSpremiAvatar_Click(sender As Object, e As EventArgs) Handles btnSpremiAvatar.Click
        ' Prevents saving when no file was picked for the current user, including right after a
        ' row click has reset the flag.
        If Not avatarOdabran Then
            MsgBox("Prvo odaberite sliku.")
            Exit Sub
        End If

        ' The bytes are read from disk at save time, not when the file was picked, so the file
        ' must still exist at that path.
        Dim img() As Byte = File.ReadAllBytes(avatarPutanja)

        Using conn As New SqlConnection(ConnectionString)
            ' The row is matched by the username in the textbox, not by UserID. If no row has that
            ' name, nothing changes, yet the success message still shows.
            Dim cmd As New SqlCommand(
            "UPDATE dbo.tblUsPr SET Avatar = @img WHERE Username = @username",
            conn
        )
            cmd.Parameters.AddWithValue("@img", img)
            cmd.Parameters.AddWithValue("@username", txtUsername.Text)

            conn.Open()
            cmd.ExecuteNonQuery()

            MsgBox("Avatar spremljen.")
        End Using
    End Sub

    Private Sub dgvKorisnici_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvKorisnici.CellClick

        ' 1. UCITAJ PODATKE IZ GRID-a
        If e.RowIndex >= 0 Then
            Dim row = dgvKorisnici.Rows(e.RowIndex)

            ' Cells are looked up by column name, so these names must match the columns selected
            ' in UcitajKorisnike.
            txtUsername.Text = row.Cells("Username").Value.ToString()
            cmbRole.SelectedItem = row.Cells("Role").Value.ToString()
            txtPassword.Text = "" ' lozinka nije poznata
            ' Clearing the flag forces a new pick before btnSpremiAvatar_Click will save for this
            ' user.
            avatarOdabran = False ' odabrana slika ne pripada ovom korisniku
        End If

        ' 2. DOHVATI AVATAR IZ BAZE
        Dim username As String = txtUsername.Text

        ' On a header click (row index -1) the copy above is skipped, but the avatar is still
        ' fetched for whatever username the textbox already holds.
        Using conn As New SqlConnection(ConnectionString)
            Dim cmd As New SqlCommand("SELECT Avatar FROM dbo.tblUsPr WHERE Username = @username", conn)
            cmd.Parameters.AddWithValue("@username", username)

            conn.Open()
            ' ExecuteScalar gives Nothing when no row matches and DBNull when the row has no
            ' avatar; both clear the picture below.
            Dim blob = cmd.ExecuteScalar()
            picAvatar.Image?.Dispose()

            If blob IsNot DBNull.Value AndAlso blob IsNot Nothing Then
                Dim bytes As Byte() = CType(blob, Byte())

                ' The image reads its stream for as long as it lives, so the stream stays open.
                picAvatar.Image = Image.FromStream(New MemoryStream(bytes))
                picAvatar.SizeMode = PictureBoxSizeMode.Zoom
            Else
                picAvatar.Image = Nothing
            End If
        End Using

    End Sub


    ' ================= FORMA =================
    Private Sub KorisniciForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' These strings are what gets written to Role, and the row click selects them by matching
        ' the stored Role text.
        cmbRole.Items.AddRange(New String() {"Admin", "Administracija", "Proizvodnja"})
        ' Selecting index 0 gives SelectedItem a value before the add or edit handlers call
        ' ToString on it.
        cmbRole.SelectedIndex = 0
        UcitajKorisnike()
    End Sub

    ' ======== DODAJ ========
    Private Sub btnDodaj_Click(sender As Object, e As EventArgs) Handles btnDodaj.Click
        Using conn As New SqlConnection(ConnectionString)
            Dim cmd As New SqlCommand("INSERT INTO dbo.tblUsPr (Username, Password, Role) VALUES (@u, @p, @r)", conn)
            cmd.Parameters.AddWithValue("@u", txtUsername.Text)
            ' The password is passed through ZastitiLozinku before storing, and it is never read
            ' back into the form.
            cmd.Parameters.AddWithValue("@p", ZastitiLozinku(txtPassword.Text))
            cmd.Parameters.AddWithValue("@r", cmbRole.SelectedItem.ToString())

            conn.Open()
            cmd.ExecuteNonQuery()
            conn.Close()
        End Using

        MsgBox("Korisnik dodan.")
        UcitajKorisnike()
    End Sub

    ' ======== UREDI ========
    Private Sub btnUredi_Click(sender As Object, e As EventArgs) Handles btnUredi.Click
        If dgvKorisnici.CurrentRow IsNot Nothing Then
            ' The target row is identified by the current grid row's UserID, while the new values
            ' come from the input controls.
            Dim id = Convert.ToInt32(dgvKorisnici.CurrentRow.Cells("UserID").Value)

            Using conn As New SqlConnection(ConnectionString)
                ' The password clause is added only when the box is non-empty, so an empty box
                ' keeps the stored password. The @p parameter below uses the same test, and the
                ' two must stay in step.
                Dim cmd As New SqlCommand(
                "UPDATE dbo.tblUsPr SET Username=@u, Role=@r" &
                (If(txtPassword.Text <> "", ", Password=@p", "")) &
                " WHERE UserID=@id", conn)

                cmd.Parameters.AddWithValue("@u", txtUsername.Text)
                cmd.Parameters.AddWithValue("@r", cmbRole.SelectedItem.ToString())
                cmd.Parameters.AddWithValue("@id", id)

                If txtPassword.Text <> "" Then
                    cmd.Parameters.AddWithValue("@p", ZastitiLozinku(txtPassword.Text))
                End If

                conn.Open()
                cmd.ExecuteNonQuery()
                conn.Close()
            End Using

            MsgBox("Korisnik ažuriran.")
            UcitajKorisnike()
        Else
            MsgBox("Odaberite korisnika za uređivanje.")
        End If
    End Sub

    ' ======== OBRIŠI ========
    Private Sub btnObrisi_Click(sender As Object, e As EventArgs) Handles btnObrisi.Click
        If dgvKorisnici.CurrentRow IsNot Nothing Then
            ' The ID is read before the confirmation dialog, so the row deleted is the one current
            ' when the button was clicked.
            Dim id = Convert.ToInt32(dgvKorisnici.CurrentRow.Cells("UserID").Value)

            If MsgBox("Želite li sigurno obrisati korisnika?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Using conn As New SqlConnection(ConnectionString)
                    Dim cmd As New SqlCommand("DELETE FROM dbo.tblUsPr WHERE UserID=@id", conn)
                    cmd.Parameters.AddWithValue("@id", id)

                    conn.Open()
                    cmd.ExecuteNonQuery()
                    conn.Close()
                End Using

                MsgBox("Korisnik obrisan.")
                ' Reloading rebinds the grid, so the deleted user disappears and the current row
                ' moves.
                UcitajKorisnike()
            End If
        Else
            MsgBox("Odaberite korisnika za brisanje.")
        End If
    End Sub

End Class
