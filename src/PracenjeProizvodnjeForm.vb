' Loads up to 300 recent work orders into a seven-column kanban board, one panel per status code,
' and lets users drag cards between columns to change an order's status in the database. Load
' wires the drag handlers, shows a loading image and runs UcitajKanbanSigurno on a worker thread.
' That method filters the orders, reads payment totals and changes controls only through Invoke.
' Panel_DragEnter highlights the target panel, and Panel_DragDrop moves and repositions the card,
' writes the new code from NazivStatusa and refreshes the counts, so panel names and panelMap keys
' must stay paired.
Imports System.Data.SqlClient
Imports System.IO

Public Class PracenjeProizvodnjeForm
    ''' <summary>
    ''' Optional floating form that is hidden as soon as a card drag enters a panel; it is checked
    ''' for Nothing before use.
    ''' </summary>
    Private dragForm As DragForm

    ''' <summary>
    ''' Runs on a thread-pool thread started by Load, so every change to panels or labels goes
    ''' through Me.Invoke, while the database reads and card building happen off the UI thread.
    ''' </summary>
    Private Sub UcitajKanbanSigurno()

        ' 0. Dictionary pa ćemo konverzije pamtiti u workeru, jer ne možemo u background threadu raditi sa pnlStatusX.Controls itd.
        Dim panelMap As New Dictionary(Of String, Panel) From {
            {"11", pnlAktiviran},
            {"22", pnlMatRezerviran},
            {"44", pnlUIzradi},
            {"55", pnlIzradaGotova},
            {"66", pnlUmontazi},
            {"77", pnlMontGotova},
            {"98", pnlNaplata}
        }

        ' 1. Zatvori sve panele prije punjenja
        Me.Invoke(Sub()
                      ' Layout stays suspended and panels hidden until step 4 resumes them (or Load,
                      ' when the load fails), so each SuspendLayout here needs its ResumeLayout there.
                      For Each pnl In panelMap.Values
                          pnl.SuspendLayout()
                          pnl.Visible = False
                          pnl.Controls.Clear() 'očisti stare kartice
                      Next
                  End Sub)

        ' 2. Pripremi data
        Dim karticeZaPanele As New Dictionary(Of String, List(Of KanbanKartica))
        ' One list per panel key means the ContainsKey test while reading rows also acts as the
        ' status filter.
        For Each status In panelMap.Keys
            karticeZaPanele.Add(status, New List(Of KanbanKartica))
        Next

        Using conn As New SqlConnection(ConnectionString)
            ' Takes the 300 highest BrDok values; ImaUgradnju is 1 when any qRnPonSt row for the
            ' order has Sifra 'UGRADNJA'. The column used for the board is Expr3, not Status.
            Dim query As String = "
            SELECT TOP 300 rn.BrDok, rn.BrPon, rn.Naziv, rn.Status, rn.Expr3, rn.DatDok,
            CASE WHEN EXISTS (
                SELECT 1 FROM qRnPonSt st WHERE st.BrDok = rn.BrDok AND st.Sifra = 'UGRADNJA'
            ) THEN 1 ELSE 0 END AS ImaUgradnju
            FROM qRnPonRn rn
            ORDER BY rn.BrDok DESC"

            Dim cmd As New SqlCommand(query, conn)
            conn.Open()
            Dim reader = cmd.ExecuteReader()
            While reader.Read()
                ' Keys must match exactly, so trimming matters: "44 " becomes "44" and lands in U
                ' IZRADI, while a code such as "33" has no panel and the row is skipped.
                Dim status = reader("Expr3").ToString().Trim()
                If karticeZaPanele.ContainsKey(status) Then
                    Dim brDok = reader("BrDok").ToString()
                    Dim naziv = reader("Naziv").ToString()
                    ' Orders without a matching folder on disk get no card at all.
                    If ImaMapu(brDok, naziv) Then
                        ' Uzmi Placanja i ZaPlatiti iz qRnPonRac
                        Dim placanje As Decimal = 0
                        Dim zaPlatiti As Decimal = 0

                        ' A second connection is used because the outer reader still holds conn
                        ' open, and a plain SqlConnection cannot run another command while a
                        ' reader is active.
                        Using conn2 As New SqlConnection(ConnectionString)
                            Dim cmd2 As New SqlCommand("SELECT TOP 300 ID, BrRn, ZaPlatiti, Placanja FROM qRnPonRac WHERE BrRn = @BrDok", conn2)
                            cmd2.Parameters.AddWithValue("@BrDok", brDok)
                            conn2.Open()
                            Using reader2 = cmd2.ExecuteReader()
                                ' Only the first matching payment row is read; with no row, or
                                ' with NULL columns, both amounts stay 0.
                                If reader2.Read() Then
                                    placanje = If(IsDBNull(reader2("Placanja")), 0D, Convert.ToDecimal(reader2("Placanja")))
                                    zaPlatiti = If(IsDBNull(reader2("ZaPlatiti")), 0D, Convert.ToDecimal(reader2("ZaPlatiti")))
                                End If
                            End Using
                        End Using

                        Dim kartica As New KanbanKartica With {
                        .Kupac = naziv,
                        .KupacPunogNaziva = naziv,
                        .Ponuda = reader("BrPon").ToString(),
                        .Nalog = brDok,
                        .BrojNaloga = brDok,
                        .Tag = brDok,
                        .Kreirano = Convert.ToDateTime(reader("DatDok")),
                        .Ugradnja = Convert.ToBoolean(reader("ImaUgradnju"))
                    }

                        ' Every role except Administracija has the paid information hidden, but
                        ' the payment percentage is still set just below.
                        If KorisnickiKontekst.LoggedInRole <> "Administracija" Then
                            kartica.SakrijPlaceno()
                        End If

                        kartica.PostaviPostotakPlacanja(placanje, zaPlatiti)

                        karticeZaPanele(status).Add(kartica)

                    End If
                End If
            End While
        End Using

        ' 3. Napuni panele i prikaži ih
        For Each status In karticeZaPanele.Keys
            ' One Invoke per status adds that column's whole card list in a single AddRange.
            Me.Invoke(Sub()
                          panelMap(status).Controls.AddRange(karticeZaPanele(status).ToArray())
                      End Sub)
        Next
        ' 4. Prikaz brojeva kartica na labelima
        Me.Invoke(Sub()
                      lblAktiviran.Text = $"AKTIVIRAN ({pnlAktiviran.Controls.Count})"
                      lblMatRezerviran.Text = $"MATERIJAL REZERVIRAN ({pnlMatRezerviran.Controls.Count})"
                      lblUIzradi.Text = $"U IZRADI ({pnlUIzradi.Controls.Count})"
                      lblIzradaGotova.Text = $"IZRADA GOTOVA ({pnlIzradaGotova.Controls.Count})"
                      lblUMontazi.Text = $"U MONTAŽI ({pnlUmontazi.Controls.Count})"
                      lblMontazaGotova.Text = $"MONTAŽA GOTOVA ({pnlMontGotova.Controls.Count})"
                      lblNaplata.Text = $"NAPLATA ({pnlNaplata.Controls.Count})"

                      ' Pairs with the SuspendLayout calls in step 1, so the cards are laid out
                      ' once and the panels reappear together.
                      For Each pnl In panelMap.Values
                          pnl.ResumeLayout()
                          pnl.Visible = True
                      Next
                  End Sub)
    End Sub

    Private Sub Panel_DragEnter(sender As Object, e As DragEventArgs)
        ' Only drags carrying a KanbanKartica set an effect; anything else keeps the default None,
        ' and the drop is refused.
        If e.Data.GetDataPresent(GetType(KanbanKartica)) Then
            If dragForm IsNot Nothing Then
                dragForm.Hide()
            End If

            e.Effect = DragDropEffects.Move
            ' Reset sve boje
            For Each pnl In {pnlAktiviran, pnlMatRezerviran, pnlUIzradi, pnlIzradaGotova, pnlUmontazi, pnlMontGotova, pnlNaplata}
                pnl.BackColor = Color.WhiteSmoke
            Next
            ' Postavi označeni panel
            DirectCast(sender, Panel).BackColor = Color.LightGreen
        End If
    End Sub


    Private Sub Panel_DragDrop(sender As Object, e As DragEventArgs)
        Dim ciljniPanel As Panel = DirectCast(sender, Panel)
        Dim kartica As KanbanKartica = DirectCast(e.Data.GetData(GetType(KanbanKartica)), KanbanKartica)

        ' Resetiraj boje pa ćeš odmah ispod opet obojati
        For Each pnl In {pnlAktiviran, pnlMatRezerviran, pnlUIzradi, pnlIzradaGotova, pnlUmontazi, pnlMontGotova, pnlNaplata}
            pnl.BackColor = Color.WhiteSmoke
        Next

        ' Dropping a card back onto its own panel does nothing: no reordering, no database write.
        If kartica.Parent IsNot ciljniPanel Then
            Dim mousePos As Point = ciljniPanel.PointToClient(Cursor.Position)
            ' Defaults to appending at the end. The loop takes the first card whose vertical
            ' midpoint is below the cursor: with cards at Top 0 and Top 100, each 100 high, a
            ' cursor at Y=130 is above the second midpoint (150), so the index is 1. It is
            ' computed before the dragged card is added.
            Dim novaPozicija As Integer = ciljniPanel.Controls.Count

            For i As Integer = 0 To ciljniPanel.Controls.Count - 1
                Dim control = ciljniPanel.Controls(i)
                If mousePos.Y < control.Top + (control.Height \ 2) Then
                    novaPozicija = i
                    Exit For
                End If
            Next

            If kartica.Parent IsNot ciljniPanel Then
                kartica.Parent.Controls.Remove(kartica)
                ciljniPanel.Controls.Add(kartica)
            End If
            ' Controls order decides the stacking position inside the panel, so this places the
            ' card where it was dropped.
            ciljniPanel.Controls.SetChildIndex(kartica, novaPozicija)

            ' UPDATE SQL
            Dim noviStatus As String = NazivStatusa(ciljniPanel.Name)
            Dim brojNaloga As String = kartica.BrojNaloga
            Using conn As New SqlConnection(ConnectionString)
                Dim cmd As New SqlCommand("UPDATE dbo.tblPonRnSt SET Status = @Status WHERE BrDok = @BrDok", conn)
                cmd.Parameters.AddWithValue("@Status", noviStatus)
                cmd.Parameters.AddWithValue("@BrDok", brojNaloga)
                conn.Open()
                cmd.ExecuteNonQuery()
            End Using

            ' Osvježi broj kartica
            lblAktiviran.Text = $"AKTIVIRAN ({pnlAktiviran.Controls.Count})"
            lblMatRezerviran.Text = $"MATERIJAL REZERVIRAN ({pnlMatRezerviran.Controls.Count})"
            lblUIzradi.Text = $"U IZRADI ({pnlUIzradi.Controls.Count})"
            lblIzradaGotova.Text = $"IZRADA GOTOVA ({pnlIzradaGotova.Controls.Count})"
            lblUMontazi.Text = $"U MONTAŽI ({pnlUmontazi.Controls.Count})"
            lblMontazaGotova.Text = $"MONTAŽA GOTOVA ({pnlMontGotova.Controls.Count})"
            lblNaplata.Text = $"NAPLATA ({pnlNaplata.Controls.Count})"
        End If
    End Sub

    ''' <summary>
    ''' Inverse of panelMap in UcitajKanbanSigurno, from a panel name to its status code; any other
    ''' name yields "Nepoznato".
    ''' </summary>
    Private Function NazivStatusa(panelIme As String) As String
        Select Case panelIme
            Case "pnlAktiviran" : Return "11"
            Case "pnlMatRezerviran" : Return "22"
            Case "pnlUIzradi" : Return "44"
            Case "pnlIzradaGotova" : Return "55"
            Case "pnlUmontazi" : Return "66"
            Case "pnlMontGotova" : Return "77"
            Case "pnlNaplata" : Return "98"
            Case Else : Return "Nepoznato"
        End Select
    End Function

    ''' <summary>
    ''' The path is the work-order base folder, then the cleaned customer name, then the cleaned
    ''' order number; both parts pass through the same cleaning routine.
    ''' </summary>
    Private Function ImaMapu(brDok As String, naziv As String) As Boolean
        Dim cistNaziv = MapeRNaForm.OčistiNazivZaMapu(naziv)
        Dim cistBroj = MapeRNaForm.OčistiNazivZaMapu(brDok)
        Dim punaPutanja = IO.Path.Combine(GetPutanjaRadniNalozi(), cistNaziv, cistBroj)
        Return IO.Directory.Exists(punaPutanja)
    End Function

    ''' <summary>
    ''' Async Sub so the form stays responsive while the board loads; exceptions are handled inside.
    ''' </summary>
    Private Async Sub PracenjeProizvodnjeForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        For Each pnl In {pnlAktiviran, pnlMatRezerviran, pnlUIzradi, pnlIzradaGotova, pnlUmontazi, pnlMontGotova, pnlNaplata}
            pnl.AllowDrop = True
            AddHandler pnl.DragEnter, AddressOf Panel_DragEnter
            AddHandler pnl.DragDrop, AddressOf Panel_DragDrop
        Next

        picLoading.Visible = True
        picLoading.BringToFront()
        picLoading.Location = New Point(
            (Me.ClientSize.Width - picLoading.Width) \ 2,
            (Me.ClientSize.Height - picLoading.Height) \ 2
            )

        ' The short pause lets the loading image paint before the background work starts.
        Await Task.Delay(100)

        ' If loading throws, the panels that step 1 suspended and hid are shown again, empty, and
        ' the error is reported.
        Try
            ' An exception thrown on the worker thread is rethrown here at the Await, back on the
            ' UI thread.
            Await Task.Run(Sub() UcitajKanbanSigurno())
        Catch ex As Exception
            For Each pnl In {pnlAktiviran, pnlMatRezerviran, pnlUIzradi, pnlIzradaGotova, pnlUmontazi, pnlMontGotova, pnlNaplata}
                pnl.ResumeLayout()
                pnl.Visible = True
            Next
            MsgBox("Greška kod učitavanja podataka: " & ex.Message)
        End Try

        ' Runs after both success and failure, so the loading image is always removed.
        picLoading.Visible = False
    End Sub

End Class
