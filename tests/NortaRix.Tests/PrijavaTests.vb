''' <summary>
''' Prijavi opens a LoginForm, fills the username and password boxes, clicks the login button and
''' returns the form so a test can inspect it afterwards. One test checks that each role's account
''' leads to its own window. The admin account opens AdminPanel, while the office and production
''' accounts open GlavniPanel with a role-specific title and user label. For the office login it
''' also checks the stored username, role and last-login time. The other test checks that a wrong
''' password or an empty field keeps the login form visible, shows the matching message and opens no
''' GlavniPanel.
''' </summary>
Public Class PrijavaTests

    Friend Shared Function Prijavi(korisnik As String, lozinka As String) As LoginForm
        Dim prijava As New LoginForm()
        prijava.Show()
        prijava.txtUsername.Text = korisnik
        prijava.txtPassword.Text = lozinka
        prijava.btnPrijava.PerformClick()
        Return prijava
    End Function

    <Fact>
    Public Sub SvakaUlogaOtvaraSvojProzor()
        UI(Sub()
               Prijavi("admin", "admin123")
               Assert.NotNull(Otvoreni(Of AdminPanel)())

               Dim prijava = Prijavi("ured", "ured123")
               Assert.False(prijava.Visible)
               Dim panel = Otvoreni(Of GlavniPanel)()
               Cekaj(Function() panel.Text = "MS - Administracija")
               Assert.Equal("Iva Ured", panel.lblKorisnik.Text)
               Assert.Equal("ured", KorisnickiKontekst.LoggedInUsername)
               Assert.Equal("Administracija", KorisnickiKontekst.LoggedInRole)
               Assert.IsType(Of Date)(Upit("SELECT ZadnjaPrijava FROM dbo.tblUsPr WHERE Username = @p0", "ured"))

               Prijavi("pogon", "pogon123")
               panel = Otvoreni(Of GlavniPanel)()
               Cekaj(Function() panel.Text = "MS - Proizvodnja")
               Assert.Equal("Marko Pogon", panel.lblKorisnik.Text)
           End Sub)
    End Sub

    <Fact>
    Public Sub PogresnaLozinkaIPraznoPoljeOstavljajuPrijavu()
        UI(Sub()
               Dim prijava = Prijavi("ured", "kriva")
               Cekaj(Function() Poruke.Count = 1)
               Assert.Equal("Pogrešno korisničko ime ili lozinka.", Poruke(0))
               Assert.True(prijava.Visible)

               prijava.txtPassword.Text = ""
               prijava.btnPrijava.PerformClick()
               Cekaj(Function() Poruke.Count = 2)
               Assert.Equal("Unesite korisničko ime i lozinku.", Poruke(1))
               Assert.True(prijava.Visible)
               Assert.Null(Otvoreni(Of GlavniPanel)())
           End Sub)
    End Sub

End Class
