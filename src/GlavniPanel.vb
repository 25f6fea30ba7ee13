Imports System.Data.SqlClient
Imports System.IO

Public Class GlavniPanel

    Public Property Uloga As String

    ''' <summary>
    ''' Procedura za prikazivanje forme unutar Glavnog Panela
    ''' </summary>
    ''' <param name="uForm">Instanca Forme koja se zeli prikazati</param>
    Private Sub UcitajFormu(ByVal uForm As Form)
        ' Only one child form is shown at a time, because the previous one is removed from the
        ' panel.
        pnlSadrzaj.Controls.Clear() 'Oslobadjamo panel ako prije nismo uradili to sa drugom formom
        ' A form left as top-level cannot be added to another control's Controls collection, so
        ' this must be set before the Add.
        uForm.TopLevel = False 'Tjerati VB.NET da forma nije stand-alone
        uForm.FormBorderStyle = FormBorderStyle.None 'Isklucivanje vizuala okvira forme
        uForm.Dock = DockStyle.Fill 'Forma postaje prilagodjena pocetnoj velicini panela
        pnlSadrzaj.Controls.Add(uForm) 'I na kraju dodajemo u sadrzaja panela ucitanu formu
        uForm.Show()
    End Sub

    ''' <summary>
    ''' Click dugme "Kreiraj Radni nalog" - Putem funkcije prikazuje formu
    ''' </summary>
    Private Sub btnKreiranjeRadneMape_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnKreiranjeRadneMape.Click
        UcitajFormu(New MapeRNaForm)
    End Sub

    Private Sub btnPracenjeProizvodnje_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPracenjeProizvodnje.Click
        UcitajFormu(New PracenjeProizvodnjeForm)
    End Sub

    Private Sub btnRehauLink_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRehauLink.Click
        Dim VirtualUrl As String = "https://www4.cp.rehau.com/cgi-bin/lansaweb?procfun+webpr01+weblogn+REH+CRO+FUNCPARMS+W_CURLIB(A0100):DC817DTA"

        Dim psi As ProcessStartInfo = New ProcessStartInfo()
        psi.FileName = VirtualUrl
        psi.UseShellExecute = True

        ' Start the process to open the URL in the default browser
        Process.Start(psi)
        Return
    End Sub

    Private Sub btnKomarnici_Click(sender As Object, e As EventArgs) Handles btnKomarnici.Click
        UcitajFormu(New KomarniciForm)
    End Sub

    Private Async Sub GlavniPanel_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Naslov
        Me.Text = "MS - " & Me.Uloga

        ' Sinhronizacija
        lblKorisnik.Text = KorisnickiKontekst.LoggedInIme
        ' The role check below runs only after the avatar query completes or fails.
        Await UcitajAvatarAsync(KorisnickiKontekst.LoggedInUsername)

        If Me.Uloga = "Proizvodnja" Then
            Me.btnKreiranjeRadneMape.Visible = False
        End If

    End Sub

    Private Async Function UcitajAvatarAsync(korisnickoIme As String) As Task
        Try
            Using sqlConn As New SqlConnection(ModulGlobal.ConnectionString)
                Dim cmd As New SqlCommand("SELECT Avatar FROM dbo.tblUsPr WHERE Username = @uname", sqlConn)
                cmd.Parameters.AddWithValue("@uname", korisnickoIme)

                Await sqlConn.OpenAsync()
                Dim rezultat As Object = Await cmd.ExecuteScalarAsync()

                ' DBNull means the Avatar column is empty, and Nothing means no row matched the
                ' username.
                If rezultat IsNot DBNull.Value AndAlso rezultat IsNot Nothing Then
                    Dim bajtovi As Byte() = CType(rezultat, Byte())
                    ' The image reads its stream for as long as it lives, so the stream stays open.
                    picAvatar.Image = Image.FromStream(New MemoryStream(bajtovi))
                    picAvatar.SizeMode = PictureBoxSizeMode.Zoom
                Else
                    picAvatar.Image = Nothing
                End If
            End Using
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Because this handler is Async Sub, the form keeps closing once the first Await is reached.
    ''' Application.Exit runs only after the update finishes or fails.
    ''' </summary>
    Private Async Sub GlavniPanel_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            Using sqlConn As New SqlConnection(ModulGlobal.ConnectionString)
                Dim query As String = "UPDATE dbo.tblUsPr SET ZadnjaOdjava = @odjava WHERE Username = @username"
                Dim cmd As New SqlCommand(query, sqlConn)
                ' This stores the local clock time of the client machine, not the server time.
                cmd.Parameters.AddWithValue("@odjava", DateTime.Now)
                cmd.Parameters.AddWithValue("@username", KorisnickiKontekst.LoggedInUsername)

                Await sqlConn.OpenAsync()
                Await cmd.ExecuteNonQueryAsync()
            End Using
        Catch
        End Try

        Application.Exit()
    End Sub
End Class
