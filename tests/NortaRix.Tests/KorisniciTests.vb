Imports System.IO

Public Class KorisniciTests

    Private Shared Function Red(forma As KorisniciForm, korisnik As String) As Integer
        Return forma.dgvKorisnici.Rows.Cast(Of DataGridViewRow)().First(Function(r) r.Cells("Username").Value.ToString() = korisnik).Index
    End Function

    Private Shared Sub Klikni(forma As KorisniciForm, korisnik As String)
        Dim i = Red(forma, korisnik)
        forma.dgvKorisnici.CurrentCell = forma.dgvKorisnici.Rows(i).Cells(1)
        Pozovi(forma.dgvKorisnici, "OnCellClick", New DataGridViewCellEventArgs(1, i))
    End Sub

    <Fact>
    Public Sub OdjavaVracaPrijavuAZatvaranjePanelaBiljeziOdjavu()
        UI(Sub()
               Dim admin As New AdminPanel()
               admin.Show()
               admin.btnLogout.PerformClick()
               Assert.True(admin.IsDisposed)
               Assert.Contains(Application.OpenForms.OfType(Of LoginForm)(), Function(f) f.Visible)

               KorisnickiKontekst.LoggedInUsername = "pogon"
               Dim panel As New GlavniPanel With {.Uloga = "Proizvodnja"}
               panel.Show()
               panel.Close()
               Cekaj(Function() Not IsDBNull(Upit("SELECT ZadnjaOdjava FROM dbo.tblUsPr WHERE Username = @p0", "pogon")))
               ' Application.Exit closes every form and posts the quit that ends the program's loop;
               ' here the next DoEvents takes it, so later tests' message boxes still show.
               Cekaj(Function() Application.OpenForms.Count = 0)
               Application.DoEvents()
           End Sub)
    End Sub

    <Fact>
    Public Sub AdminDodajeUredujeIBriseKorisnika()
        UI(Sub()
               Dim admin As New AdminPanel()
               admin.Show()
               NaDijalog = Sub(f)
                               Dim forma = DirectCast(f, KorisniciForm)
                               forma.txtUsername.Text = "novi"
                               forma.txtPassword.Text = "prva"
                               forma.cmbRole.SelectedItem = "Proizvodnja"
                               forma.btnDodaj.PerformClick()
                               Dim lozinka = Upit("SELECT Password FROM dbo.tblUsPr WHERE Username = @p0 AND Role = 'Proizvodnja'", "novi")
                               Assert.DoesNotContain("prva", lozinka.ToString())

                               Klikni(forma, "novi")
                               Assert.Equal("", forma.txtPassword.Text)
                               forma.cmbRole.SelectedItem = "Administracija"
                               forma.btnUredi.PerformClick()
                               Assert.Equal(lozinka, Upit("SELECT Password FROM dbo.tblUsPr WHERE Username = @p0 AND Role = 'Administracija'", "novi"))
                               Klikni(forma, "novi")
                               forma.txtPassword.Text = "druga"
                               forma.btnUredi.PerformClick()
                               Assert.NotEqual(lozinka, Upit("SELECT Password FROM dbo.tblUsPr WHERE Username = @p0", "novi"))
                               Assert.False(PrijavaTests.Prijavi("novi", "druga").Visible)

                               Klikni(forma, "novi")
                               Odgovori.Enqueue(DialogResult.Yes)
                               forma.btnObrisi.PerformClick()
                               Assert.Null(Upit("SELECT UserID FROM dbo.tblUsPr WHERE Username = @p0", "novi"))
                               Assert.Equal(3, forma.dgvKorisnici.Rows.Count)
                               forma.Close()
                           End Sub
               admin.btnUpravljanjeKorisnicima.PerformClick()
               Assert.Equal({"Korisnik dodan.", "Korisnik ažuriran.", "Korisnik ažuriran.", "Želite li sigurno obrisati korisnika?", "Korisnik obrisan."}, Poruke)
           End Sub)
    End Sub

    <Fact>
    Public Sub AvatarSeSpremaIPrikazujeUGlavnomPanelu()
        UI(Sub()
               Dim forma As New KorisniciForm()
               forma.Show()
               Klikni(forma, "ured")
               forma.btnSpremiAvatar.PerformClick()
               Cekaj(Function() Poruke.Contains("Prvo odaberite sliku."))

               Dim slika = Path.Combine(Path.GetTempPath(), "avatar.png")
               Using bmp As New Bitmap(120, 120)
                   bmp.Save(slika, Imaging.ImageFormat.Png)
               End Using
               Postavi(forma, "avatarPutanja", slika)
               Postavi(forma, "avatarOdabran", True)
               forma.btnSpremiAvatar.PerformClick()
               Assert.Equal(File.ReadAllBytes(slika), Upit("SELECT Avatar FROM dbo.tblUsPr WHERE Username = @p0", "ured"))
               forma.picAvatar.Image = Nothing
               Klikni(forma, "ured")
               Assert.NotNull(forma.picAvatar.Image)

               KorisnickiKontekst.LoggedInUsername = "ured"
               Dim panel As New GlavniPanel With {.Uloga = "Administracija"}
               panel.Show()
               Cekaj(Function() panel.picAvatar.Image IsNot Nothing)
           End Sub)
    End Sub

End Class
