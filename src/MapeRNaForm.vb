' Lists work orders from a SQL view in a paged grid and keeps one folder per order on disk, laid
' out as root/customer/order, with the documents inside it. Four filter inputs feed a debounced
' pass that builds a parameterised WHERE clause, resets paging and loads the first page again.
' Scrolling to the bottom appends the next page to the same table. Selecting a row works out that
' row's folder and stores its path in lblPutDoMape.Tag. The open, add-file, drag-drop and delete
' handlers all read that Tag, so a row's folder state must be refreshed through
' dgvNalozi_CellClick before those actions act on it.
Imports System.ComponentModel
Imports System.IO
Imports System.IO.Compression
Imports System.Threading

Public Class MapeRNaForm
    ''' <summary>
    ''' Number of rows fetched so far under the current filter. It is used as the OFFSET of the next
    ''' page and is reset to 0 when the filters are applied again.
    ''' </summary>
    Private loadedCount As Integer = 0
    Private Const pageSize As Integer = 200
    ''' <summary>
    ''' Set while a page query runs. A second UcitajPodatkeAsync call that arrives during a query
    ''' returns at once, so rapid scroll events do not fetch the same offset twice.
    ''' </summary>
    Private loadingInProgress As Boolean = False
    Private currentFilter As String = ""
    Private searchModeActive As Boolean = False
    ''' <summary>
    ''' Holds every page loaded so far and is bound to dgvNalozi. When it is Nothing, the next load
    ''' starts a fresh table from the query's schema.
    ''' </summary>
    Private originalTable As DataTable
    Private filterTokenSource As CancellationTokenSource
    Private ReadOnly filterVrijednosti As New List(Of String)

    ''' <summary>
    ''' Sort rank for each document kind in the documents grid. Every kind that UcitajDokumente can
    ''' assign must be a key here, or the lookup throws inside its Try. "Ostalo" at 99 keeps
    ''' unrecognised files last.
    ''' </summary>
    Private ReadOnly redoslijedVrsta As New Dictionary(Of String, Integer) From {
        {"Izmjera", 1},
        {"Ponuda", 2},
        {"Radni Nalog", 3},
        {"Materijal", 4},
        {"Rezna Lista", 5},
        {"Rezna Armatura", 6},
        {"Skice", 7},
        {"Stakla", 8},
        {"Paneli", 9},
        {"Otpremnica", 10},
        {"Račun", 11},
        {"Ostalo", 99}
    }

    ''' <summary>
    ''' Replaces each character that is not allowed in a file name with "_", so a customer name or
    ''' order number becomes a single path segment. Path separators are in that set, so "A/B"
    ''' becomes "A_B" and cannot open a nested folder. Every folder path in the form goes through
    ''' this, so a name always maps to the same folder.
    ''' </summary>
    Friend Shared Function OčistiNazivZaMapu(tekst As String) As String
        Dim nevaljaniZnakovi = Path.GetInvalidFileNameChars()
        For Each znak In nevaljaniZnakovi
            tekst = tekst.Replace(znak, "_")
        Next
        Return tekst
    End Function

    ''' <summary>
    ''' Refers to columns by the aliases in the SELECT of UcitajPodatkeAsync, so renaming an alias
    ''' there means changing it here too. It runs after every DataSource assignment because
    ''' rebinding can regenerate the columns.
    ''' </summary>
    Private Sub PostaviSirineStupaca()
        With dgvNalozi
            .Columns("Radni Nalog").Width = 60
            .Columns("Ponuda").Width = 60
            .Columns("Status").Width = 60
            .Columns("Kupac").Width = 200
            .Columns("Mjesto").Width = 100
            .Columns("Objekt").Width = 100
            .Columns("Serija(Boja)").Width = 100
        End With
    End Sub

    ''' <summary>
    ''' Debounces the filter inputs: each call cancels the previous pending delay, so only the last
    ''' change within 400 ms triggers a filter pass. A cancelled delay ends its task with
    ''' cancellation, and nothing runs for it.
    ''' </summary>
    Private Sub PokreniDebounceFilter()
        If filterTokenSource IsNot Nothing Then
            filterTokenSource.Cancel()
            filterTokenSource.Dispose()
        End If

        filterTokenSource = New CancellationTokenSource()
        Dim token = filterTokenSource.Token

        Task.Run(Async Function()
                     Await Task.Delay(400, token)
                     If Not token.IsCancellationRequested Then
                         ' The delay runs on a pool thread, but PrimijeniFiltreAsync reads the
                         ' input controls and rebinds the grid, so it is handed back to the UI
                         ' thread.
                         Me.BeginInvoke(Async Sub() Await PrimijeniFiltreAsync())
                     End If
                 End Function)
    End Sub

    Private Sub DodajSQLFilter(ByRef filter As String, kolona As String, vrijednost As String)
        If Not String.IsNullOrWhiteSpace(vrijednost) Then
            If filter <> "" Then filter &= " AND "
            filter &= $"{kolona} LIKE @p{filterVrijednosti.Count}"
            filterVrijednosti.Add("%" & vrijednost & "%")
        End If
    End Sub

    ''' <summary>
    ''' All four filter inputs go through the same debounce, so typing in any of them ends in a
    ''' single combined filter pass.
    ''' </summary>
    Private Sub txtBrDok_TextChanged(sender As Object, e As EventArgs) Handles txtBrDok.TextChanged
        PokreniDebounceFilter()
    End Sub

    Private Sub txtBrPon_TextChanged(sender As Object, e As EventArgs) Handles txtBrPon.TextChanged
        PokreniDebounceFilter()
    End Sub

    Private Sub cmbStatus_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbStatus.SelectedIndexChanged
        PokreniDebounceFilter()
    End Sub

    Private Sub txtNaziv_TextChanged(sender As Object, e As EventArgs) Handles txtNaziv.TextChanged
        PokreniDebounceFilter()
    End Sub

    Private Sub dgvNalozi_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles dgvNalozi.DataError
        ' Grid data errors are swallowed, so no default error dialog appears for a bad cell value.
        e.ThrowException = False

    End Sub


    Private Sub MapeRNaForm_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        ' Re-centres the loading picture only while it is shown, using integer division of the
        ' free client space.
        If picLoading.Visible Then
            picLoading.Location = New Point((Me.ClientSize.Width - picLoading.Width) \ 2, (Me.ClientSize.Height - picLoading.Height) \ 2)
        End If
    End Sub


    ''' <summary>
    ''' Paints Status cells by hand: a background, a 10x10 coloured square 6 px from the left, the
    ''' text 4 px after the square, and then the border. Handled stops default painting. Example: a
    ''' 22 px tall cell puts the square at Top + (22 - 10) \ 2 = Top + 6.
    ''' </summary>
    Private Sub dgvNalozi_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles dgvNalozi.CellPainting
        If e.RowIndex >= 0 AndAlso dgvNalozi.Columns(e.ColumnIndex).Name = "Status" Then
            e.Handled = True
            e.PaintBackground(e.CellBounds, True)
            ' The value is trimmed and uppercased before matching, so " u izradi" still matches "U
            ' IZRADI". A null value gives Nothing and falls through with no colour.
            Dim vrijednost = dgvNalozi.Rows(e.RowIndex).Cells(e.ColumnIndex).Value?.ToString()?.Trim()?.ToUpper()
            Dim boja As Color = Color.Transparent

            Select Case vrijednost
                Case "AKTIVIRAN" : boja = Color.Red
                Case "MAT. REZERV." : boja = Color.Orange
                Case "U IZRADI" : boja = Color.DarkGreen
                Case "IZRADA GOT." : boja = Color.DeepSkyBlue
                Case "U MONTAŽI" : boja = Color.MediumBlue
                Case "MONT. GOT." : boja = Color.Lime
                Case "NAPLATA" : boja = Color.MediumSlateBlue
                Case "ARHIVA" : boja = Color.Gray
            End Select

            Dim marginLeft = 6
            Dim kvadratSirina = 10
            Dim kvadratVisina = 10
            Dim x = e.CellBounds.Left + marginLeft
            Dim y = e.CellBounds.Top + (e.CellBounds.Height - kvadratVisina) \ 2

            Dim kvadratRect = New Rectangle(x, y, kvadratSirina, kvadratVisina)
            ' Statuses not in the list keep Transparent and get no square, but their text is still
            ' drawn at the same offset, so the column stays aligned.
            If boja <> Color.Transparent Then
                Using brush As New SolidBrush(boja)
                    e.Graphics.FillRectangle(brush, kvadratRect)
                    e.Graphics.DrawRectangle(Pens.Black, kvadratRect)
                End Using
            End If

            ' Crtanje teksta iz SQL-a
            Dim textX = x + kvadratSirina + 4
            ' Centres the text vertically using the font height, the same way the square is
            ' centred.
            Dim textY = e.CellBounds.Top + (e.CellBounds.Height - e.CellStyle.Font.Height) \ 2
            ' Draws the formatted value as it is, so casing from the database is kept even though
            ' matching used the uppercased value.
            Dim sqlTekst = e.FormattedValue?.ToString()
            TextRenderer.DrawText(e.Graphics, sqlTekst, e.CellStyle.Font, New Point(textX, textY), e.CellStyle.ForeColor)

            e.Paint(e.CellBounds, DataGridViewPaintParts.Border)
        End If
    End Sub
    ''' <summary>
    ''' Reuses the click handler so the folder panel follows keyboard navigation and rebinding, not
    ''' just mouse clicks. Column 0 is passed because the handler uses only the row.
    ''' </summary>
    Private Sub dgvNalozi_SelectionChanged(sender As Object, e As EventArgs) Handles dgvNalozi.SelectionChanged
        If dgvNalozi.CurrentRow IsNot Nothing AndAlso dgvNalozi.CurrentRow.Index >= 0 Then
            Dim i = dgvNalozi.CurrentRow.Index
            dgvNalozi_CellClick(dgvNalozi, New DataGridViewCellEventArgs(0, i))
        End If
    End Sub

    'OZNACAVANJE REDOVA
    Private Sub OznaciRed(brDokZaOznaciti As String)
        ' Selects the first row whose order number equals the argument, then stops.
        For Each red As DataGridViewRow In dgvNalozi.Rows
            If red.Cells("Radni Nalog").Value.ToString() = brDokZaOznaciti Then
                red.Selected = True
                dgvNalozi.CurrentCell = red.Cells(0)
                ' The row counts as visible when its index lies in [first displayed, first
                ' displayed + displayed count). Only otherwise is it scrolled to the top.
                If red.Index >= dgvNalozi.FirstDisplayedScrollingRowIndex AndAlso red.Index < dgvNalozi.FirstDisplayedScrollingRowIndex + dgvNalozi.DisplayedRowCount(False) Then
                    ' Ako je vidljiv, nema potrebe za pomicanjem
                    Exit For
                Else
                    dgvNalozi.FirstDisplayedScrollingRowIndex = red.Index
                End If
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Builds the folder path root/customer/order from the row and shows it, loads its documents
    ''' and sets the button visibility. Tag is set to an empty string when the folder is missing,
    ''' which the open, add and drop handlers treat as "no destination".
    ''' </summary>
    Private Sub dgvNalozi_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvNalozi.CellClick
        If e.RowIndex >= 0 Then
            Dim brDok As String = OčistiNazivZaMapu(dgvNalozi.Rows(e.RowIndex).Cells("Radni Nalog").Value.ToString())
            Dim naziv As String = OčistiNazivZaMapu(dgvNalozi.Rows(e.RowIndex).Cells("Kupac").Value.ToString())
            Dim provjeriMapu As Integer = ProvjeriStanjeMapa(brDok, naziv)

            ' Dohvati i putanju
            Dim glavnaMapa As String = Path.Combine(ModulPutanja.GetPutanjaRadniNalozi(), naziv)
            Dim putDoMape As String = Path.Combine(glavnaMapa, brDok)

            If Directory.Exists(putDoMape) Then
                lblPutDoMape.Text = putDoMape
                lblPutDoMape.Tag = putDoMape
                UcitajDokumente(putDoMape)
                btnObrisiMapu.Visible = True
                gboxDokumenti.Visible = True
            Else
                lblPutDoMape.Text = "Mapa nije kreirana."
                lblPutDoMape.Tag = ""
                btnObrisiMapu.Visible = False
                gboxDokumenti.Visible = False
            End If

            ' States 0 and 1 both offer folder creation. Only state 2, where the order folder
            ' exists, offers open and add-files.
            Select Case provjeriMapu
                Case 0
                    btnKreirajMapu.Text = ""
                    btnKreirajMapu.Show()
                    btnOtvoriMapu.Hide()
                    btnDodajDatoteke.Hide()
                Case 1
                    btnKreirajMapu.Text = ""
                    btnKreirajMapu.Show()
                    btnOtvoriMapu.Hide()
                    btnDodajDatoteke.Hide()
                Case 2
                    btnKreirajMapu.Text = "Mapa Radnog Naloga postoji"
                    btnKreirajMapu.Hide()
                    btnOtvoriMapu.Show()
                    btnDodajDatoteke.Show()
            End Select

            ' Runs after the Select because the Case branches may Show the create button. This
            ' call can then hide it again for archived rows.
            ProvjeriVidljivostDugmeta()

        End If
    End Sub

    ' ========================
    ' ==== FUNKCIJSKI KLJUČ1 i OPCIJE PRIKAZA: ====
    ' ========================
    Private Sub ProvjeriVidljivostDugmeta()
        ' Ako nema selektiranog reda - sakrij i izađi iz funkcije
        If dgvNalozi.CurrentRow Is Nothing Then
            btnKreirajMapu.Visible = False
            Return
        End If

        ' Provjeri da li je red u arhivi
        If dgvNalozi.CurrentRow.Cells("Status").Value?.ToString().ToUpper().Trim() = "ARHIVA" Then
            btnKreirajMapu.Visible = False
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Creates the customer folder and then the order folder, reporting each step, and stores the
    ''' order folder path in the label Tag like the click handler does.
    ''' </summary>
    Private Sub ProvjeriIliKreirajMapu(brDok As String, naziv As String)
        ' Putanja do glavne mape
        Dim glavnaMapa As String = Path.Combine(ModulPutanja.GetPutanjaRadniNalozi(), naziv)
        ' Putanja do podmape (brDok unutar glavne mape)
        Dim putDoMape As String = Path.Combine(glavnaMapa, brDok)

        ' Ako glavna mapa ne postoji - kreiraj je
        If Not Directory.Exists(glavnaMapa) Then
            Directory.CreateDirectory(glavnaMapa)
            MsgBox("Kreirana glavna mapa: " & glavnaMapa)
        End If

        'Provjera postoji li podmapa (brDok unutar glavne mape)
        If Not Directory.Exists(putDoMape) Then
            Directory.CreateDirectory(putDoMape)
            MsgBox("Kreirana podmapa: " & putDoMape)
        Else
            MsgBox("Mapa već postoji: " & putDoMape)
        End If

        ' Prikaži putanju podmape
        lblPutDoMape.Text = "Put do mape: " & putDoMape
        ' Spremi putanju podmape u Tag
        lblPutDoMape.Tag = putDoMape

    End Sub

    ''' <summary>
    ''' Uses Tag rather than the label Text because the Text may carry a prefix or a placeholder
    ''' message.
    ''' </summary>
    Private Sub btnOtvoriMapu_Click(sender As Object, e As EventArgs) Handles btnOtvoriMapu.Click
        ' Dohvati putanju iz Taga labela (preciznije je nego iz Text vrijednosti)
        Dim putanja As String = lblPutDoMape.Tag?.ToString()

        ' Ako je putanja prazna ili ne postoji mapa - prikaži poruku i izadi
        If String.IsNullOrEmpty(putanja) OrElse Not Directory.Exists(putanja) Then
            MsgBox("Mapa ne postoji ili nije odabrana.")
            Return
        End If

        ' Otvori mapu
        System.Diagnostics.Process.Start("explorer.exe", """" & putanja & """")

    End Sub

    ''' <summary>
    ''' Rebuilds the documents grid from scratch. It lists top-level files only, classifies each by
    ''' its case-insensitive "X-" name prefix and sorts by kind rank, then by name. Example:
    ''' "p-15.pdf" becomes Ponuda (rank 2) and "Racun.pdf", with no prefix, becomes Ostalo (rank
    ''' 99). A missing folder leaves only the delete column.
    ''' </summary>
    Private Sub UcitajDokumente(putDoMape As String)
        dgvDokumenti.Columns.Clear()
        dgvDokumenti.Rows.Clear()

        ' Provjeri postoji li mapa
        If Directory.Exists(putDoMape) Then
            Try
                ' Dodaj kolone
                dgvDokumenti.Columns.Add("Vrsta", "Dokument")
                dgvDokumenti.Columns.Add("Naziv", "Naziv")
                dgvDokumenti.Columns.Add("Putanja", "Putanja")

                ' The full path is kept in a hidden column because the delete and double-click
                ' handlers read it back from there.
                dgvDokumenti.Columns("Putanja").Visible = False

                Dim datoteke As String() = Directory.GetFiles(putDoMape, "*.*", SearchOption.TopDirectoryOnly)

                Dim listaZaSortiranje As New List(Of (Vrsta As String, Naziv As String, Putanja As String))

                ' Header sorting is turned off so the kind order set below cannot be reordered by
                ' the user.
                For Each kolona As DataGridViewColumn In dgvDokumenti.Columns
                    kolona.SortMode = DataGridViewColumnSortMode.NotSortable
                Next

                For Each putanja As String In datoteke
                    Dim nazivDatoteke As String = Path.GetFileName(putanja)
                    Dim prijevod As String
                    If nazivDatoteke.StartsWith("I-", StringComparison.OrdinalIgnoreCase) Then
                        prijevod = "Izmjera"
                    ElseIf nazivDatoteke.StartsWith("P-", StringComparison.OrdinalIgnoreCase) Then
                        prijevod = "Ponuda"
                    ElseIf nazivDatoteke.StartsWith("N-", StringComparison.OrdinalIgnoreCase) Then
                        prijevod = "Radni Nalog"
                    ElseIf nazivDatoteke.StartsWith("M-", StringComparison.OrdinalIgnoreCase) Then
                        prijevod = "Materijal"
                    ElseIf nazivDatoteke.StartsWith("Z-", StringComparison.OrdinalIgnoreCase) Then
                        prijevod = "Rezna Lista"
                    ElseIf nazivDatoteke.StartsWith("A-", StringComparison.OrdinalIgnoreCase) Then
                        prijevod = "Rezna Armatura"
                    ElseIf nazivDatoteke.StartsWith("C-", StringComparison.OrdinalIgnoreCase) Then
                        prijevod = "Skice" 'KUPČEV CRTEŽ
                    ElseIf nazivDatoteke.StartsWith("S-", StringComparison.OrdinalIgnoreCase) Then
                        prijevod = "Stakla"
                    ElseIf nazivDatoteke.StartsWith("L-", StringComparison.OrdinalIgnoreCase) Then
                        prijevod = "Paneli"
                    ElseIf nazivDatoteke.StartsWith("O-", StringComparison.OrdinalIgnoreCase) Then
                        prijevod = "Otpremnica"
                    ElseIf nazivDatoteke.StartsWith("R-", StringComparison.OrdinalIgnoreCase) Then
                        prijevod = "Račun"
                    Else
                        prijevod = "Ostalo"
                    End If

                    listaZaSortiranje.Add((prijevod, nazivDatoteke, putanja))

                Next

                ' Rows are added in rank order, and then by file name with the default string
                ' comparison for the same kind.
                For Each stavka In listaZaSortiranje _
                                                .OrderBy(Function(x) redoslijedVrsta(x.Vrsta)) _
                                                .ThenBy(Function(x) x.Naziv)
                    dgvDokumenti.Rows.Add(stavka.Vrsta, stavka.Naziv, stavka.Putanja)
                Next

            Catch ex As Exception
                MsgBox("Greška pri čitanju mape: " & ex.Message)
            End Try
        End If

        ' The columns were cleared at the top, so the delete button column is added again on every
        ' call, always as the last column.
        If Not dgvDokumenti.Columns.Contains("Brisanje") Then
            Dim btnBrisanje As New DataGridViewButtonColumn()
            btnBrisanje.Name = "Brisanje"
            btnBrisanje.HeaderText = ""
            btnBrisanje.Text = "🗑"
            btnBrisanje.UseColumnTextForButtonValue = True
            btnBrisanje.Width = 40
            btnBrisanje.FlatStyle = FlatStyle.Flat
            dgvDokumenti.Columns.Add(btnBrisanje)
        End If

        dgvDokumenti.RowHeadersVisible = False

    End Sub

    Private Sub dgvDokumenti_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvDokumenti.CellClick
        ' Only clicks on the delete button column act, and header clicks (row -1) are ignored.
        If e.RowIndex >= 0 AndAlso dgvDokumenti.Columns(e.ColumnIndex).Name = "Brisanje" Then
            Dim putanjaDatoteke As String = dgvDokumenti.Rows(e.RowIndex).Cells("Putanja").Value.ToString()

            ' If the file is already gone, the stale row is just removed. If it exists, it is
            ' deleted only after a Yes answer, and the row is removed only after File.Delete
            ' succeeds.
            If File.Exists(putanjaDatoteke) Then
                Dim odgovor As MsgBoxResult = MsgBox("Želite li obrisati datoteku?" & vbCrLf & putanjaDatoteke, MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation, "Potvrda brisanja")
                If odgovor = MsgBoxResult.Yes Then
                    Try
                        File.Delete(putanjaDatoteke)
                        dgvDokumenti.Rows.RemoveAt(e.RowIndex)
                    Catch ex As Exception
                        MsgBox("Greška pri brisanju: " & ex.Message)
                    End Try
                End If
            Else
                MsgBox("Datoteka ne postoji.")
                dgvDokumenti.Rows.RemoveAt(e.RowIndex)
            End If
        End If
    End Sub

    Private Sub dgvDokumenti_DoubleClick(sender As Object, e As EventArgs) Handles dgvDokumenti.DoubleClick
        ' Opens the current document with its associated program. A path that no longer exists
        ' only produces a message.
        If dgvDokumenti.CurrentRow IsNot Nothing Then
            Dim putanjaDatoteke As String = dgvDokumenti.CurrentRow.Cells("Putanja").Value.ToString()

            If File.Exists(putanjaDatoteke) Then
                Process.Start(putanjaDatoteke)
            Else
                MsgBox("Dokument ne postoji.")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns 0 when the customer folder is missing, 1 when only the customer folder exists, and 2
    ''' when the order folder exists too. It does not look at files inside.
    ''' </summary>
    Private Function ProvjeriStanjeMapa(brDok As String, naziv As String) As Integer
        Dim glavnaMapa As String = Path.Combine(ModulPutanja.GetPutanjaRadniNalozi(), naziv)
        Dim putDoMape As String = Path.Combine(glavnaMapa, brDok)

        Dim postojiGlavna As Boolean = Directory.Exists(glavnaMapa)
        Dim postojiPodmapa As Boolean = Directory.Exists(putDoMape)

        If Not postojiGlavna Then
            Return 0     ' Nijedna mapa ne postoji
        ElseIf postojiGlavna And Not postojiPodmapa Then
            Return 1     ' Postoji samo glavna
        Else
            Return 2     ' Obje postoje
        End If
    End Function

    ''' <summary>
    ''' Creates whatever levels are missing for the current row. State 2 creates nothing. Afterwards
    ''' the click handler is rerun so the label, buttons and document list reflect the new folder.
    ''' </summary>
    Private Sub btnKreirajMapu_Click(sender As Object, e As EventArgs) Handles btnKreirajMapu.Click
        If dgvNalozi.CurrentRow IsNot Nothing Then
            Dim brDok As String = OčistiNazivZaMapu(dgvNalozi.CurrentRow.Cells("Radni Nalog").Value.ToString())
            Dim naziv As String = OčistiNazivZaMapu(dgvNalozi.CurrentRow.Cells("Kupac").Value.ToString())

            Dim glavnaMapa As String = Path.Combine(ModulPutanja.GetPutanjaRadniNalozi(), naziv)
            Dim podMapa As String = Path.Combine(glavnaMapa, brDok)

            Dim stanje As Integer = ProvjeriStanjeMapa(brDok, naziv)

            Try
                If stanje = 0 Then
                    Directory.CreateDirectory(glavnaMapa)
                    Directory.CreateDirectory(podMapa)
                    MsgBox("Mapa Radnog Naloga je kreirana")
                ElseIf stanje = 1 Then
                    Directory.CreateDirectory(podMapa)
                    MsgBox("Mapa Radnog Naloga je kreirana")
                End If
            Catch ex As Exception
                MsgBox("Greška kod kreiranja mape: " & ex.Message)
            End Try

            lblPutDoMape.Text = "Put do mape: " & podMapa
            lblPutDoMape.Tag = podMapa

            dgvNalozi_CellClick(Nothing, New DataGridViewCellEventArgs(dgvNalozi.CurrentCell.ColumnIndex, dgvNalozi.CurrentCell.RowIndex))
        End If
    End Sub

    Private Sub btnObrisiMapu_Click(sender As Object, e As EventArgs) Handles btnObrisiMapu.Click
        If dgvNalozi.CurrentRow Is Nothing Then
            MsgBox("Odaberite radni nalog.")
            Return
        End If

        Dim brDok As String = OčistiNazivZaMapu(dgvNalozi.CurrentRow.Cells("Radni Nalog").Value.ToString())
        Dim naziv As String = OčistiNazivZaMapu(dgvNalozi.CurrentRow.Cells("Kupac").Value.ToString())
        Dim glavnaMapa As String = Path.Combine(ModulPutanja.GetPutanjaRadniNalozi(), naziv)
        Dim putDoMape As String = Path.Combine(glavnaMapa, brDok)

        If Not Directory.Exists(putDoMape) Then
            MsgBox("Mapa ne postoji.")
            Return
        End If

        Dim odgovor As MsgBoxResult = MsgBox("Želite li zaista obrisati mapu radnog naloga?" & vbCrLf & putDoMape, MsgBoxStyle.YesNo Or MsgBoxStyle.Exclamation, "Potvrda brisanja")

        If odgovor = MsgBoxResult.Yes Then
            Try
                ' Deletes the order folder recursively, files included.
                Directory.Delete(putDoMape, True)
                MsgBox("Mapa Radnog Naloga je uspješno obrisana.")

                ' Provjera da li je glavna mapa ostala prazna
                If Directory.Exists(glavnaMapa) AndAlso Directory.GetFileSystemEntries(glavnaMapa).Length = 0 Then
                    Directory.Delete(glavnaMapa, True)
                    MsgBox("Budući da je ovo bio zadnji Radni Nalog od ovog Kupca, glavna mapa Kupca je također obrisana.")
                End If

                lblPutDoMape.Text = "Mapa nije kreirana."
                lblPutDoMape.Tag = ""
            Catch ex As Exception
                MsgBox("Greška pri brisanju: " & ex.Message)
            End Try
        End If
        ' Runs whether the answer was Yes or No, re-deriving the panel from the disk state.
        dgvNalozi_CellClick(Nothing, New DataGridViewCellEventArgs(dgvNalozi.CurrentCell.ColumnIndex, dgvNalozi.CurrentCell.RowIndex))
    End Sub

    'DRAG AND DROP DATOTEKE
    Private Sub dgvDokumenti_DragEnter(sender As Object, e As DragEventArgs) Handles dgvDokumenti.DragEnter
        ' Only file drops get the Copy effect. Other data leaves the effect at None, so no drop
        ' follows.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        End If
    End Sub

    ''' <summary>
    ''' Copies dropped files into the folder stored in Tag, overwriting any same-named file. The
    ''' copies run one by one, so a failure stops the loop and leaves the earlier copies in place.
    ''' </summary>
    Private Sub dgvDokumenti_DragDrop(sender As Object, e As DragEventArgs) Handles dgvDokumenti.DragDrop
        Dim odredisniFolder As String = lblPutDoMape.Tag?.ToString()

        If String.IsNullOrEmpty(odredisniFolder) OrElse Not Directory.Exists(odredisniFolder) Then
            MsgBox("Odredište mape nije definirano ili ne postoji.")
            Exit Sub
        End If

        Try
            Dim datoteke() As String = CType(e.Data.GetData(DataFormats.FileDrop), String())
            For Each putDatoteke In datoteke
                Dim naziv = Path.GetFileName(putDatoteke)
                Dim novaPutanja = Path.Combine(odredisniFolder, naziv)
                File.Copy(putDatoteke, novaPutanja, True)
            Next
            ' The grid is reloaded from disk rather than patched, so the new files get their kind
            ' and sort position.
            UcitajDokumente(odredisniFolder)
        Catch ex As Exception
            MsgBox("Greška kod povlačenja datoteka: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same copy rules as the drop handler: overwrite by file name, stop at the first failure, then
    ''' reload.
    ''' </summary>
    Private Sub btnDodajDatoteke_Click(sender As Object, e As EventArgs) Handles btnDodajDatoteke.Click
        Dim odredisniFolder As String = lblPutDoMape.Tag?.ToString()

        If String.IsNullOrEmpty(odredisniFolder) OrElse Not Directory.Exists(odredisniFolder) Then
            MsgBox("Odredište mape nije definirano ili ne postoji.")
            Exit Sub
        End If

        Using ofd As New OpenFileDialog()
            ofd.Title = "Odaberi datoteke"
            ofd.Filter = "Svi dokumenti|*.*"
            ofd.Multiselect = True

            If ofd.ShowDialog() = DialogResult.OK Then
                Try
                    For Each putanjaDatoteke As String In ofd.FileNames
                        Dim nazivDatoteke As String = Path.GetFileName(putanjaDatoteke)
                        Dim novaPutanja As String = Path.Combine(odredisniFolder, nazivDatoteke)
                        File.Copy(putanjaDatoteke, novaPutanja, True)
                    Next
                    UcitajDokumente(odredisniFolder)
                Catch ex As Exception
                    MsgBox("Greška kod kopiranja datoteka: " & ex.Message)
                End Try
            End If
        End Using
    End Sub

    'PODEŠAVANJE BOJE REDOVA I ARHIVIRANIH RADNIH NALOGA
    Private Sub dgvNalozi_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles dgvNalozi.RowPrePaint
        ' Guards against paint events for the new-row placeholder or rows outside the current
        ' range.
        If e.RowIndex < 0 OrElse e.RowIndex >= dgvNalozi.Rows.Count Then Exit Sub

        Dim red As DataGridViewRow = dgvNalozi.Rows(e.RowIndex)
        Dim brDok As String = red.Cells("Radni Nalog").Value?.ToString()
        Dim naziv As String = red.Cells("Kupac").Value?.ToString()
        Dim status As String = red.Cells("Status").Value?.ToString()?.Trim().ToUpper()

        ' Rows without an order number or customer keep their current style.
        If String.IsNullOrWhiteSpace(brDok) OrElse String.IsNullOrWhiteSpace(naziv) Then Exit Sub

        ' Builds the same root/customer/order path as the other handlers. The check runs at every
        ' row paint, so the colour follows folder changes on the next repaint.
        Dim putDoMape As String = Path.Combine(
            ModulPutanja.GetPutanjaRadniNalozi(),
            OčistiNazivZaMapu(naziv),
            OčistiNazivZaMapu(brDok))

        ' Archived rows take priority over folder state. A row without a folder changes only its
        ' background, keeping its previous text colour.
        If status = "ARHIVA" Then
            red.DefaultCellStyle.BackColor = Color.DimGray
            red.DefaultCellStyle.ForeColor = Color.White
        ElseIf Not Directory.Exists(putDoMape) Then
            red.DefaultCellStyle.BackColor = Color.LightGray
        Else
            red.DefaultCellStyle.BackColor = Color.White
            red.DefaultCellStyle.ForeColor = Color.Black
        End If
    End Sub

    ''' <summary>
    ''' Passes the row's three values to the details form, which are Nothing for null cells, and
    ''' shows it modally.
    ''' </summary>
    Private Sub btnOtvoriDetalje_Click(sender As Object, e As EventArgs) Handles btnOtvoriDetalje.Click
        If dgvNalozi.CurrentRow Is Nothing Then
            MsgBox("Nijedan radni nalog nije odabran.")
            Exit Sub
        End If

        Dim red = dgvNalozi.CurrentRow

        Dim brDok = red.Cells("Radni Nalog").Value?.ToString()
        Dim brPon = red.Cells("Ponuda").Value?.ToString()
        Dim kupac = red.Cells("Kupac").Value?.ToString()

        Dim frm As New DetaljiNalogaForm()

        frm.BrDok = brDok
        frm.BrPon = brPon
        frm.Kupac = kupac
        frm.ShowDialog()
    End Sub

    Private Async Sub MapeRNaForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        picLoading.Visible = True
        picLoading.BringToFront()
        picLoading.Location = New Point((Me.ClientSize.Width - picLoading.Width) \ 2, (Me.ClientSize.Height - picLoading.Height) \ 2)

        ' The create button and documents box start hidden until a row is selected.
        btnKreirajMapu.Visible = False
        gboxDokumenti.Visible = False

        cmbStatus.Items.Clear()
        ' The leading empty item means no status filter, because DodajSQLFilter skips blank
        ' values. Setting SelectedIndex fires SelectedIndexChanged, which also starts a debounced
        ' filter pass.
        cmbStatus.Items.AddRange({"", "AKTIVIRAN", "MAT. REZERV.", "U IZRADI", "IZRADA GOT.", "U MONTAŽI", "MONT. GOT.", "NAPLATA", "ARHIVA"})
        cmbStatus.SelectedIndex = 0

        ' The short delay lets the loading picture paint before the first query starts.
        Await Task.Delay(100)  ' kratka pauza da se UI osvježi

        Await UcitajPodatkeAsync()

        picLoading.Visible = False

    End Sub

    ''' <summary>
    ''' Loads one page and appends it to originalTable. The WHERE clause is used only when a filter
    ''' is active. OFFSET/FETCH needs the ORDER BY, and ordering by BrDok keeps the pages disjoint.
    ''' Example: after two full pages loadedCount is 400, so the next query skips 400 rows and
    ''' fetches 200.
    ''' </summary>
    Private Async Function UcitajPodatkeAsync() As Task
        If loadingInProgress Then Exit Function
        loadingInProgress = True

        Dim query As String

        Dim whereDio As String = If(searchModeActive AndAlso Not String.IsNullOrEmpty(currentFilter), $"WHERE {currentFilter}", "")

        query = $"
            SELECT BrDok AS [Radni Nalog], BrPon AS [Ponuda], Status, Naziv AS [Kupac], Mjesto, Objekt, SerijeBoje AS [Serija(Boja)]
            FROM dbo.qRnPonRn
            {whereDio}
            ORDER BY BrDok DESC
            OFFSET {loadedCount} ROWS FETCH NEXT {pageSize} ROWS ONLY"

        Try
            Using con As New SqlClient.SqlConnection(ModulGlobal.ConnectionString)
                Using cmd As New SqlClient.SqlCommand(query, con)
                    ' Binds @p0..@pN from the same list the WHERE text was built from, so the
                    ' counts match.
                    For i = 0 To filterVrijednosti.Count - 1
                        cmd.Parameters.AddWithValue("@p" & i, filterVrijednosti(i))
                    Next
                    Dim da As New SqlClient.SqlDataAdapter(cmd)
                    Dim dt As New DataTable()
                    Await con.OpenAsync()

                    ' The fill itself is synchronous; only opening the connection is awaited.
                    da.Fill(dt)

                    ' The first page of a run fixes the table schema, and later pages are imported
                    ' into it.
                    If originalTable Is Nothing Then
                        originalTable = dt.Clone()
                    End If

                    For Each row As DataRow In dt.Rows
                        originalTable.ImportRow(row)
                    Next

                    ' Adds the rows actually returned. An empty page leaves the count unchanged,
                    ' so further scrolls just re-query the same offset.
                    loadedCount += dt.Rows.Count

                    dgvNalozi.Invoke(Sub()
                                         dgvNalozi.DataSource = originalTable
                                         PostaviSirineStupaca()
                                     End Sub)

                End Using
            End Using
        Catch ex As Exception
            MsgBox("Greška kod učitavanja podataka: " & ex.Message)
        Finally
            ' The flag is cleared on success and on failure, so a failed query does not block
            ' later loads.
            loadingInProgress = False
        End Try
    End Function

    Private Async Function PrimijeniFiltreAsync() As Task
        ' A page load still running would drop this one and then fill the grid with its own rows, so
        ' it is waited for first.
        Do While loadingInProgress
            Await Task.Delay(50)
        Loop
        ' Rebuilds the filter from the four inputs in a fixed order, so placeholders always follow
        ' BrDok, BrPon, Status, Naziv among the non-blank ones. Example: only status "ARHIVA"
        ' gives "Status LIKE @p0" with "%ARHIVA%".
        currentFilter = ""
        filterVrijednosti.Clear()
        DodajSQLFilter(currentFilter, "BrDok", txtBrDok.Text)
        DodajSQLFilter(currentFilter, "BrPon", txtBrPon.Text)
        DodajSQLFilter(currentFilter, "Status", cmbStatus.Text)
        DodajSQLFilter(currentFilter, "Naziv", txtNaziv.Text)

        searchModeActive = Not String.IsNullOrEmpty(currentFilter)

        ' Resetting the count and table makes the next load start at offset 0 in a fresh table, so
        ' filtered rows replace the list instead of being appended to it.
        loadedCount = 0
        originalTable = Nothing

        Await UcitajPodatkeAsync()
    End Function


    Private Async Sub dgvNalozi_Scroll(sender As Object, e As ScrollEventArgs) Handles dgvNalozi.Scroll
        If e.ScrollOrientation = ScrollOrientation.VerticalScroll Then
            ' Loads the next page once the last row comes into view. Example: first displayed row
            ' 180 with 20 visible and 200 rows gives 200 >= 200, so it loads.
            If dgvNalozi.FirstDisplayedScrollingRowIndex + dgvNalozi.DisplayedRowCount(False) >= dgvNalozi.RowCount Then
                Await UcitajPodatkeAsync()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Zips the order folder into archive/customer/order.zip, deletes the folder and marks the
    ''' order in the database. It then refreshes the panel and reloads the list with the current
    ''' filters.
    ''' </summary>
    Private Async Sub btnArhiviraj_Click(sender As Object, e As EventArgs) Handles btnArhiviraj.Click
        If dgvNalozi.CurrentRow Is Nothing Then
            MsgBox("Odaberite red za arhiviranje.")
            Exit Sub
        End If

        Dim red = dgvNalozi.CurrentRow
        Dim brDok = red.Cells("Radni Nalog").Value?.ToString()
        Dim naziv = red.Cells("Kupac").Value?.ToString()

        ' Blank values would produce paths to the customer or root folder itself, so they are
        ' rejected before any path is built.
        If String.IsNullOrWhiteSpace(brDok) OrElse String.IsNullOrWhiteSpace(naziv) Then
            MsgBox("Podaci nisu ispravni.")
            Exit Sub
        End If

        Dim putMape = Path.Combine(ModulPutanja.GetPutanjaRadniNalozi(), OčistiNazivZaMapu(naziv), OčistiNazivZaMapu(brDok))
        Dim arhivskaMapa = Path.Combine(ModulPutanja.GetPutanjaArhiva(), OčistiNazivZaMapu(naziv))
        Dim zipPutanja = Path.Combine(arhivskaMapa, OčistiNazivZaMapu(brDok) & ".zip")

        Try
            If Not Directory.Exists(putMape) Then
                MsgBox("Mapa radnog naloga ne postoji.")
                ' Exit Sub here and on a declined overwrite leaves before the reload at the end;
                ' only completed runs and runs caught by the outer Catch reach it.
                Exit Sub
            End If

            If Not Directory.Exists(arhivskaMapa) Then
                Directory.CreateDirectory(arhivskaMapa)
            End If

            If File.Exists(zipPutanja) Then
                Dim prepiši = MsgBox("Zip arhiva već postoji. Želite li je prepisati?", MsgBoxStyle.YesNo + MsgBoxStyle.Question)
                If prepiši = MsgBoxResult.No Then Exit Sub
                ' CreateFromDirectory will not overwrite an existing archive, so the old zip is
                ' deleted first once the user agrees.
                File.Delete(zipPutanja)
            End If

            ' With includeBaseDirectory False, the entries hold the folder's contents without the
            ' folder name as a prefix.
            ZipFile.CreateFromDirectory(putMape, zipPutanja, CompressionLevel.Fastest, False)

            ' The folder is deleted only after the zip was written. If zipping throws, control
            ' jumps to the outer Catch and the folder is kept.
            Directory.Delete(putMape, True)
            MsgBox("Radni nalog je arhiviran.")

            Try
                Using conn As New SqlClient.SqlConnection(ModulGlobal.ConnectionString)
                    ' Sets Status to the literal shown for the R row with this order number. The
                    ' raw BrDok from the grid is bound as a parameter, not the cleaned folder
                    ' name.
                    Dim cmd As New SqlClient.SqlCommand("UPDATE dbo.tblPonRnSt SET Status = '99' WHERE VrDok = 'R' AND BrDok = @BrDok", conn)
                    cmd.Parameters.AddWithValue("@BrDok", brDok)
                    conn.Open()
                    cmd.ExecuteNonQuery()
                End Using
            Catch ex As Exception
                ' A failure here is reported separately: by this point the zip exists and the
                ' folder is already gone.
                MsgBox("Arhiviranje uspelo, ali ažuriranje statusa nije: " & ex.Message)
            End Try

            ' The panel is refreshed before the list reload so it shows that the folder no longer
            ' exists.
            dgvNalozi_CellClick(Nothing, New DataGridViewCellEventArgs(red.Cells(0).ColumnIndex, red.Index))

        Catch ex As Exception
            MsgBox("Greška kod arhiviranja: " & ex.Message)
        End Try
        ' Reloads from offset 0 so the row's new status and colour are read back from the view.
        Await PrimijeniFiltreAsync()

    End Sub

End Class
