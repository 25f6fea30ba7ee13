''' <summary>
''' Admin menu window that opens the user and work-order forms as modal dialogs and returns to the
''' login form whenever it closes.
''' </summary>
Public Class AdminPanel
    Private Sub btnLogout_Click(sender As Object, e As EventArgs) Handles btnLogout.Click
        LoginForm.Show()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs on every close, whether from logout or the window's close button, so the login form
    ''' reappears either way.
    ''' </summary>
    Private Sub AdminPanel_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        LoginForm.Show()
    End Sub

    Private Sub btnUpravljanjeKorisnicima_Click(sender As Object, e As EventArgs) Handles btnUpravljanjeKorisnicima.Click
        Dim frmKorisnici As New KorisniciForm
        ' ShowDialog blocks this panel until the child form closes.
        frmKorisnici.ShowDialog()
    End Sub

    Private Sub btnRadniNalozi_Click(sender As Object, e As EventArgs) Handles btnRadniNalozi.Click
        Dim frmMape As New MapeRNaForm
        frmMape.ShowDialog()
    End Sub

    Private Sub AdminPanel_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
