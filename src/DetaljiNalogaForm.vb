' Shows the details of one work order, keyed by BrDok, and lets the user edit its order list and
' note. The Load handler fills the header labels and the note from the database, then builds the
' order grid and the document grid. Ticking a box in the order grid stamps the current time into
' the date column beside it. A delete is written to the database at once after confirmation, but
' all other grid edits and the note are saved only when the form closes. Files in the order's
' folder are grouped by a filename prefix and opened on double-click.
Imports System.Data.SqlClient
Imports System.IO

Public Class DetaljiNalogaForm
    ''' <summary>
    ''' Keys every query, delete and save in this form and names the document subfolder, so it must
    ''' be set before the form loads.
    ''' </summary>
    Public Property BrDok As String
    Public Property BrPon As String
    ''' <summary>
    ''' Shown in the customer label and used, after cleaning, as the customer folder name under the
    ''' work-order root.
    ''' </summary>
    Public Property Kupac As String

    Private Sub DetaljiNalogaForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = "Radni nalog: " & BrDok

        lblKupac.Text = "Kupac: " & Kupac
        lblRadniNalog.Text = "Radni Nalog: " & BrDok

        Using conn As New SqlConnection(ConnectionString)
            Dim cmdNalog As New SqlCommand("
        SELECT SerijeBoje, Telefon, Ime, Prezime, Status
        FROM dbo.qRnPonRn
        WHERE BrDok = @BrDok", conn)

            cmdNalog.Parameters.AddWithValue("@BrDok", BrDok)
            conn.Open()
            Dim reader As SqlDataReader = cmdNalog.ExecuteReader()

            ' Only the first matching row is read. When there is none, the labels show "-" and the
            ' status becomes empty, which falls to Case Else.
            Dim procitan As Boolean = reader.Read()
            If procitan Then
                lblTelefon.Text = "Telefon: " & reader("Telefon").ToString()


                lblKreirao.Text = "Kreirao: " & reader("Ime").ToString() & " " & reader("Prezime").ToString()

                Dim serije As String = reader("SerijeBoje").ToString()
                ' The ", " replacement must run first. Otherwise each line after the first keeps a
                ' leading space. Example: "A, B,C" becomes "A", "B" and "C" on separate lines.
                serije = serije.Replace(", ", vbCrLf).Replace(",", vbCrLf)
                lblSerijeProfila.Text = "Serije profila:" & vbCrLf & serije
            Else
                lblTelefon.Text = "Telefon: -"
                lblSerijeProfila.Text = "Serije profila: -"
                lblKreirao.Text = "Kreirao: -"
            End If

            ' The reader is still on the same row here. Trim and ToUpper make matching ignore case
            ' and outer spaces, so " u izradi " becomes "U IZRADI" and gets a dark green
            ' background.
            Dim status As String = If(procitan, reader("Status").ToString().Trim().ToUpper(), "")
            lblStatus.Text = status

            ' Matching is exact after normalising, so "U MONTAŽI" needs the Ž. Only Case Else sets
            ' ForeColor; the known statuses keep the label's existing text color.
            Select Case status
                Case "AKTIVIRAN"
                    lblStatus.BackColor = Color.Red
                Case "MAT. REZERV."
                    lblStatus.BackColor = Color.Orange
                Case "U IZRADI"
                    lblStatus.BackColor = Color.DarkGreen
                Case "IZRADA GOT."
                    lblStatus.BackColor = Color.DeepSkyBlue
                Case "U MONTAŽI"
                    lblStatus.BackColor = Color.MediumBlue
                Case "MONT. GOT."
                    lblStatus.BackColor = Color.Lime
                Case "NAPLATA"
                    lblStatus.BackColor = Color.MediumSlateBlue
                Case "ARHIVA"
                    lblStatus.BackColor = Color.LightCoral
                Case Else
                    lblStatus.BackColor = SystemColors.Control
                    lblStatus.ForeColor = Color.Black
            End Select
        End Using

        Using connBiljeske As New SqlConnection(ConnectionString)
            Dim cmdBiljeske As New SqlCommand("SELECT Biljeska FROM dbo.tblBiPr WHERE BrDok = @BrDok", connBiljeske)
            cmdBiljeske.Parameters.AddWithValue("@BrDok", BrDok)
            connBiljeske.Open()
            ' ExecuteScalar gives the first column of the first row, or Nothing when the order has
            ' no note row, which leaves the box empty. A NULL note gives DBNull, whose ToString is
            ' an empty string.
            Dim txt = cmdBiljeske.ExecuteScalar()
            txtBiljeske.Text = If(txt IsNot Nothing, txt.ToString(), "")
        End Using
        ' Commits checkbox edits as soon as they are clicked, so CellValueChanged stamps the date
        ' right away rather than when the cell loses focus.
        AddHandler dgvNarudzbaStatus.CurrentCellDirtyStateChanged, AddressOf dgvNarudzbaStatus_CurrentCellDirtyStateChanged
        UcitajNarudzbe()
        UcitajDokumente()

    End Sub

    ''' <summary>
    ''' Rebuilds the grid on every call. The column order is a contract: 0 Narudzba, 1 Naruceno, 2
    ''' DatumNaruceno, 3 Pristiglo, 4 DatumPristiglo, 5 Delete. The value handler and SpremiNarudzbe
    ''' address cells by these indexes, so inserting or reordering columns breaks them.
    ''' </summary>
    Private Sub UcitajNarudzbe()
        dgvNarudzbaStatus.Columns.Clear()
        dgvNarudzbaStatus.Rows.Clear()

        With dgvNarudzbaStatus
            .Columns.Add("Narudzba", "Narudžba")

            Dim chkNaruceno As New DataGridViewCheckBoxColumn()
            chkNaruceno.Name = "Naruceno"
            chkNaruceno.HeaderText = "Naručeno"
            .Columns.Add(chkNaruceno)

            .Columns.Add("DatumNaruceno", "Datum narudžbe")

            Dim chkPristiglo As New DataGridViewCheckBoxColumn()
            chkPristiglo.Name = "Pristiglo"
            chkPristiglo.HeaderText = "Pristiglo"
            .Columns.Add(chkPristiglo)

            .Columns.Add("DatumPristiglo", "Datum pristiglo")

            ' The new-entry row is how new orders are typed in. Those rows get no Tag, so on save
            ' they are matched and inserted under their typed name.
            .AllowUserToAddRows = True
        End With
        ' Added last so that it does not shift the data column indexes listed above.
        Dim deleteCol As New DataGridViewButtonColumn()
        deleteCol.Name = "Delete"
        deleteCol.HeaderText = "Obriši"
        deleteCol.Text = "X"
        deleteCol.UseColumnTextForButtonValue = True
        deleteCol.Width = 50
        dgvNarudzbaStatus.Columns.Add(deleteCol)

        Using conn As New SqlConnection(ConnectionString)
            Dim cmd As New SqlCommand("SELECT Narudzba, Naruceno, DatumNaruceno, Pristiglo, DatumPristiglo FROM dbo.tblNarPr WHERE BrDok = @BrDok", conn)
            cmd.Parameters.AddWithValue("@BrDok", BrDok)
            conn.Open()
            Dim reader = cmd.ExecuteReader()

            While reader.Read()
                ' The values follow the column order above. The Delete column gets its "X" from
                ' UseColumnTextForButtonValue. Tag keeps the saved name, the row's key in the table,
                ' for when the name is edited.
                Dim red = dgvNarudzbaStatus.Rows.Add(
                reader("Narudzba").ToString(),
                Convert.ToBoolean(reader("Naruceno")),
                If(IsDBNull(reader("DatumNaruceno")), "", CDate(reader("DatumNaruceno")).ToString("dd.MM.yyyy HH:mm")),
                Convert.ToBoolean(reader("Pristiglo")),
                If(IsDBNull(reader("DatumPristiglo")), "", CDate(reader("DatumPristiglo")).ToString("dd.MM.yyyy HH:mm"))
            )
                dgvNarudzbaStatus.Rows(red).Tag = reader("Narudzba").ToString()
            End While
        End Using
    End Sub

    Private Sub dgvNarudzbaStatus_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvNarudzbaStatus.CellContentClick
        ' Row index -1 is the header. The column is checked by name, so clicks on the checkboxes
        ' and text cells pass through.
        If e.RowIndex >= 0 AndAlso dgvNarudzbaStatus.Columns(e.ColumnIndex).Name = "Delete" Then
            Dim row = dgvNarudzbaStatus.Rows(e.RowIndex)
            Dim narudzba As String = row.Cells(0).Value?.ToString()

            ' A blank name skips the prompt, which also covers an empty new-entry row.
            If Not String.IsNullOrWhiteSpace(narudzba) Then
                Dim result = MessageBox.Show($"Obrisati narudžbu '{narudzba}'?", "Potvrda brisanja", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If result = DialogResult.Yes Then
                    ' Deletes by the Tag, so a loaded row that was renamed still removes its
                    ' stored record. An unsaved typed row has no Tag and deletes by its typed
                    ' name. The grid row is removed only after the database call returns.
                    ObrisiNarudzbuIzBaze(BrDok, If(row.Tag?.ToString(), narudzba))
                    dgvNarudzbaStatus.Rows.RemoveAt(e.RowIndex)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Removes every row for this document with that name, so duplicate names are all deleted
    ''' together.
    ''' </summary>
    Private Sub ObrisiNarudzbuIzBaze(brDok As String, narudzba As String)
        Using conn As New SqlConnection(ConnectionString)
            conn.Open()
            Dim cmd As New SqlCommand("DELETE FROM dbo.tblNarPr WHERE BrDok = @BrDok AND Narudzba = @Narudzba", conn)
            cmd.Parameters.AddWithValue("@BrDok", brDok)
            cmd.Parameters.AddWithValue("@Narudzba", narudzba)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Private Sub dgvNarudzbaStatus_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs)
        ' Committing puts the new checkbox value into Cells(i).Value before CellValueChanged reads
        ' it.
        If dgvNarudzbaStatus.IsCurrentCellDirty Then
            dgvNarudzbaStatus.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End If
    End Sub

    Private Sub dgvNarudzbaStatus_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles dgvNarudzbaStatus.CellValueChanged
        If e.RowIndex >= 0 Then
            ' Only a tick writes a date. Unticking leaves the earlier date in place, so it is
            ' still saved. Ticking Naruceno puts text such as "05.11.2024 14:30" into column 2, in
            ' the same format ParseDateOrNull expects.
            If e.ColumnIndex = 1 Then
                Dim naruceno = Convert.ToBoolean(dgvNarudzbaStatus.Rows(e.RowIndex).Cells(1).Value)
                If naruceno Then
                    dgvNarudzbaStatus.Rows(e.RowIndex).Cells(2).Value = Date.Now.ToString("dd.MM.yyyy HH:mm")
                End If
            ElseIf e.ColumnIndex = 3 Then
                Dim pristiglo = Convert.ToBoolean(dgvNarudzbaStatus.Rows(e.RowIndex).Cells(3).Value)
                If pristiglo Then
                    dgvNarudzbaStatus.Rows(e.RowIndex).Cells(4).Value = Date.Now.ToString("dd.MM.yyyy HH:mm")

                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Closing is the only point where grid edits and the note are written, and it cannot be
    ''' cancelled here.
    ''' </summary>
    Private Sub DetaljiNalogaForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        SpremiNarudzbe()
    End Sub

    ''' <summary>
    ''' For each named row, this does an update and then an insert if no row matched, keyed on BrDok
    ''' and the name the row was loaded with (its Tag), or its name for a typed row. The new-entry
    ''' row and rows with blank names are skipped. Notes are saved the same way, trimmed.
    ''' </summary>
    Private Sub SpremiNarudzbe()
        Using conn As New SqlConnection(ConnectionString)
            conn.Open()

            For Each row As DataGridViewRow In dgvNarudzbaStatus.Rows
                If Not row.IsNewRow Then
                    Dim narudzba As String = row.Cells(0).Value?.ToString()
                    If Not String.IsNullOrWhiteSpace(narudzba) Then
                        Dim naruceno As Boolean = Convert.ToBoolean(row.Cells(1).Value)
                        ' The date cells hold text. Empty or malformed text becomes NULL in the
                        ' database rather than raising an error.
                        Dim datumNaruceno = ParseDateOrNull(row.Cells(2).Value)
                        Dim pristiglo As Boolean = Convert.ToBoolean(row.Cells(3).Value)
                        Dim datumPristiglo = ParseDateOrNull(row.Cells(4).Value)

                        ' Setting Narudzba while matching on the saved name lets a rename keep the
                        ' same record. Example: a row loaded as "N1" and renamed to "N2" has Tag
                        ' "N1", so the WHERE finds N1 and sets it to N2.
                        Dim updateCmd As New SqlCommand("
                UPDATE dbo.tblNarPr
                SET Narudzba = @Narudzba,
                    Naruceno = @Naruceno,
                    DatumNaruceno = @DatumNaruceno,
                    Pristiglo = @Pristiglo,
                    DatumPristiglo = @DatumPristiglo
                WHERE BrDok = @BrDok AND Narudzba = @SpremljenaNarudzba", conn)
                        updateCmd.Parameters.AddWithValue("@BrDok", BrDok)
                        updateCmd.Parameters.AddWithValue("@Narudzba", narudzba)
                        updateCmd.Parameters.AddWithValue("@SpremljenaNarudzba", If(row.Tag?.ToString(), narudzba))
                        updateCmd.Parameters.AddWithValue("@Naruceno", naruceno)
                        updateCmd.Parameters.AddWithValue("@DatumNaruceno", datumNaruceno)
                        updateCmd.Parameters.AddWithValue("@Pristiglo", pristiglo)
                        updateCmd.Parameters.AddWithValue("@DatumPristiglo", datumPristiglo)

                        Dim rowsAffected = updateCmd.ExecuteNonQuery()

                        ' Zero affected rows means no stored record matches the key, so the row is
                        ' new and is inserted under its current name.
                        If rowsAffected = 0 Then
                            Dim insertCmd As New SqlCommand("
                    INSERT INTO dbo.tblNarPr 
                    (BrDok, Narudzba, Naruceno, DatumNaruceno, Pristiglo, DatumPristiglo)
                    VALUES (@BrDok, @Narudzba, @Naruceno, @DatumNaruceno, @Pristiglo, @DatumPristiglo)", conn)
                            insertCmd.Parameters.AddWithValue("@BrDok", BrDok)
                            insertCmd.Parameters.AddWithValue("@Narudzba", narudzba)
                            insertCmd.Parameters.AddWithValue("@Naruceno", naruceno)
                            insertCmd.Parameters.AddWithValue("@DatumNaruceno", datumNaruceno)
                            insertCmd.Parameters.AddWithValue("@Pristiglo", pristiglo)
                            insertCmd.Parameters.AddWithValue("@DatumPristiglo", datumPristiglo)

                            insertCmd.ExecuteNonQuery()
                        End If
                    End If
                End If
            Next
            Dim novaBiljeska As String = txtBiljeske.Text.Trim()
            Dim updateCmdBiljeske As New SqlCommand("
    UPDATE dbo.tblBiPr
    SET Biljeska = @Biljeska
    WHERE BrDok = @BrDok", conn)
            updateCmdBiljeske.Parameters.AddWithValue("@Biljeska", novaBiljeska)
            updateCmdBiljeske.Parameters.AddWithValue("@BrDok", BrDok)

            Dim rowsBiljeske = updateCmdBiljeske.ExecuteNonQuery()

            ' Uses the same update-then-insert pattern as the orders, so an order with no note row
            ' gets one on first save, even when the note is empty.
            If rowsBiljeske = 0 Then
                Dim insertCmdBiljeske As New SqlCommand("
        INSERT INTO dbo.tblBiPr (BrDok, Biljeska)
        VALUES (@BrDok, @Biljeska)", conn)
                insertCmdBiljeske.Parameters.AddWithValue("@BrDok", BrDok)
                insertCmdBiljeske.Parameters.AddWithValue("@Biljeska", novaBiljeska)
                insertCmdBiljeske.ExecuteNonQuery()
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Returns a DateTime read in the grid's dd.MM.yyyy HH:mm format, or DBNull.Value for Nothing or
    ''' unparsable text, so the parameter is sent as NULL.
    ''' </summary>
    Private Function ParseDateOrNull(value As Object) As Object
        Dim parsedDate As DateTime
        ' Nothing means the current culture, where ":" is the culture's time separator.
        ' Date.Now.ToString and the load code format under the same culture, so both sides agree.
        If DateTime.TryParseExact(If(value?.ToString(), ""), "dd.MM.yyyy HH:mm", Nothing, Globalization.DateTimeStyles.None, parsedDate) Then
            Return parsedDate
        End If
        Return DBNull.Value
    End Function

    Private Sub UcitajDokumente()
        dgvDokumenti.Columns.Clear()
        dgvDokumenti.Rows.Clear()


        ' The folder is root\Kupac\BrDok, both cleaned as MapeRNaForm names folders, so both
        ' properties must be set before the form loads. If the folder is missing, the grid is left
        ' with no columns.
        Dim basePath As String = Path.Combine(Path.Combine(GetPutanjaRadniNalozi(), MapeRNaForm.OčistiNazivZaMapu(Kupac)), MapeRNaForm.OčistiNazivZaMapu(BrDok))

        ' If the folder is missing, no columns are added, so double-clicking finds no current row.
        If Directory.Exists(basePath) Then
            dgvDokumenti.Columns.Add("Vrsta", "Dokument")
            dgvDokumenti.Columns.Add("Naziv", "Naziv")
            ' The full path is kept hidden for the double-click handler, while Naziv shows only
            ' the file name.
            dgvDokumenti.Columns.Add("Putanja", "Putanja")
            dgvDokumenti.Columns("Putanja").Visible = False

            ' Sets the display order of document kinds. Every kind assigned below must be a key
            ' here, or the OrderBy lookup throws KeyNotFoundException.
            Dim vrstaPrioriteta As New Dictionary(Of String, Integer) From {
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

            ' Only files directly in the folder are listed. Subfolders and their contents are
            ' ignored.
            Dim fajlovi() As String = Directory.GetFiles(basePath, "*.*", SearchOption.TopDirectoryOnly)
            Dim fajloviSaVrstom As New List(Of (Vrsta As String, Naziv As String, Putanja As String))

            For Each fajl In fajlovi
                Dim naziv = Path.GetFileName(fajl)

                Dim vrsta As String
                ' The kind comes from a letter plus hyphen at the start of the name, ignoring
                ' case. For example, "n-12.pdf" is a Radni Nalog and "X-1.pdf" falls to Ostalo.
                If naziv.StartsWith("I-", StringComparison.OrdinalIgnoreCase) Then
                    vrsta = "Izmjera"
                ElseIf naziv.StartsWith("P-", StringComparison.OrdinalIgnoreCase) Then
                    vrsta = "Ponuda"
                ElseIf naziv.StartsWith("N-", StringComparison.OrdinalIgnoreCase) Then
                    vrsta = "Radni Nalog"
                ElseIf naziv.StartsWith("M-", StringComparison.OrdinalIgnoreCase) Then
                    vrsta = "Materijal"
                ElseIf naziv.StartsWith("Z-", StringComparison.OrdinalIgnoreCase) Then
                    vrsta = "Rezna Lista"
                ElseIf naziv.StartsWith("A-", StringComparison.OrdinalIgnoreCase) Then
                    vrsta = "Rezna Armatura"
                ElseIf naziv.StartsWith("C-", StringComparison.OrdinalIgnoreCase) Then
                    vrsta = "Skice"
                ElseIf naziv.StartsWith("S-", StringComparison.OrdinalIgnoreCase) Then
                    vrsta = "Stakla"
                ElseIf naziv.StartsWith("L-", StringComparison.OrdinalIgnoreCase) Then
                    vrsta = "Paneli"
                ElseIf naziv.StartsWith("O-", StringComparison.OrdinalIgnoreCase) Then
                    vrsta = "Otpremnica"
                ElseIf naziv.StartsWith("R-", StringComparison.OrdinalIgnoreCase) Then
                    vrsta = "Račun"
                Else
                    vrsta = "Ostalo"
                End If
                fajloviSaVrstom.Add((vrsta, naziv, fajl))
            Next

            ' Sorts by kind priority, then by file name. So "I-9.pdf" (priority 1) comes before
            ' "P-2.pdf" (priority 2), and "P-1" comes before "P-2" within a kind.
            Dim sortedList = fajloviSaVrstom.
                OrderBy(Function(x) vrstaPrioriteta(x.Vrsta)).
                ThenBy(Function(x) x.Naziv)
            For Each x In sortedList
                ' Users with the "Proizvodnja" role never see Ponuda or Račun files. They are
                ' filtered out here and are never added to the grid.
                If KorisnickiKontekst.LoggedInRole = "Proizvodnja" AndAlso (x.Vrsta = "Ponuda" Or x.Vrsta = "Račun") Then
                    Continue For
                End If
                dgvDokumenti.Rows.Add(x.Vrsta, x.Naziv, x.Putanja)
            Next
        End If
    End Sub

    Private Sub dgvDokumenti_DoubleClick(sender As Object, e As EventArgs) Handles dgvDokumenti.DoubleClick
        If dgvDokumenti.CurrentRow IsNot Nothing Then
            ' The file is checked again because it may have been moved or deleted since the list
            ' was built. Process.Start with a path opens the file in the app associated with its
            ' type.
            Dim filePath As String = dgvDokumenti.CurrentRow.Cells("Putanja").Value.ToString()

            If File.Exists(filePath) Then
                Process.Start(filePath)
            Else
                MsgBox("Dokument ne postoji.")
            End If
        End If
    End Sub
End Class
