Imports System.IO
Imports System.IO.Compression

''' <summary>
''' Tests for the work-order form opened by OtvoriNaloge: paging of the order grid, its filters, the
''' per-order folder and its documents, archiving, and the details dialog with its material orders
''' and notes.
''' </summary>
Public Class RadniNaloziTests

    <Fact>
    Public Sub PrvaStranicaNajnovijiPrviAPomicanjemSljedeca()
        UI(Sub()
               ' Adds orders 24-0001 to 24-0205 with status 11 on top of the eight seeded 25-
               ' orders, 213 in all, so the list needs more than one 200-row page.
               For i = 1 To 205
                   Upit("INSERT INTO dbo.tblPonRnSt (VrDok, BrDok, Status, Naziv) VALUES ('R', @p0, '11', @p1)", $"24-{i:0000}", $"Kupac {i}")
               Next
               Dim forma = OtvoriNaloge()
               Dim nalozi = forma.dgvNalozi
               Assert.Equal(200, nalozi.Rows.Count)
               ' The first page is newest first: the eight seeded rows ending with 25-0008 at the
               ' top, then 24-0205 down to 24-0014 (192 rows), so row 199 is 24-0014.
               Assert.Equal("25-0008", nalozi.Rows(0).Cells("Radni Nalog").Value)
               Assert.Equal("24-0014", nalozi.Rows(199).Cells("Radni Nalog").Value)
               ' The seeded top row and an added status-11 row get different back colours, DimGray
               ' and LightGray.
               Assert.Equal(Color.DimGray, nalozi.Rows(0).DefaultCellStyle.BackColor)
               Assert.Equal(Color.LightGray, Red(forma, "24-0205").DefaultCellStyle.BackColor)

               ' Scrolling to the last row and raising EndScroll loads the next page, the
               ' remaining 13 orders 24-0013 to 24-0001, bringing the count to 213 with the oldest
               ' last.
               nalozi.FirstDisplayedScrollingRowIndex = 199
               Pozovi(nalozi, "OnScroll", New ScrollEventArgs(ScrollEventType.EndScroll, 199, ScrollOrientation.VerticalScroll))
               Cekaj(Function() nalozi.Rows.Count = 213)
               Assert.Equal("24-0001", nalozi.Rows(212).Cells("Radni Nalog").Value)
           End Sub)
    End Sub

    <Fact>
    Public Sub SvakiFilterSuzujePopis()
        UI(Sub()
               Dim forma = OtvoriNaloge()
               Dim nalozi = Function() Stupac(forma.dgvNalozi, "Radni Nalog")
               ' Applied while the next page is still loading (on a new connection), the filter
               ' still gives its own rows.
               SqlClient.SqlConnection.ClearAllPools()
               ' After the pools are cleared, the page load started by this scroll has to open a
               ' new connection, so it is still running when the filter below is applied.
               forma.dgvNalozi.FirstDisplayedScrollingRowIndex = forma.dgvNalozi.RowCount - 1
               Pozovi(forma.dgvNalozi, "OnScroll", New ScrollEventArgs(ScrollEventType.EndScroll, 0, ScrollOrientation.VerticalScroll))
               forma.txtBrDok.Text = "25-0007"
               ' PrimijeniFiltreAsync is called directly to get its Task, so the test waits for
               ' this exact filter run rather than for the grid to settle.
               Dim filtar = DirectCast(Pozovi(forma, "PrimijeniFiltreAsync"), Task)
               Cekaj(Function() filtar.IsCompleted)
               Assert.Equal({"25-0007"}, nalozi())
               forma.txtBrDok.Text = ""
               ' Each filter is cleared before the next is set, so only one narrows the list at a
               ' time: offer 25-0106 leaves order 25-0006, status NAPLATA leaves 25-0007 and the
               ' name Kovač leaves 25-0002.
               forma.txtBrPon.Text = "25-0106"
               Cekaj(Function() nalozi().SequenceEqual({"25-0006"}))
               forma.txtBrPon.Text = ""
               forma.cmbStatus.SelectedItem = "NAPLATA"
               Cekaj(Function() nalozi().SequenceEqual({"25-0007"}))
               ' Index 0 clears the status choice so that only the name filter applies.
               forma.cmbStatus.SelectedIndex = 0
               forma.txtNaziv.Text = "Kovač"
               Cekaj(Function() nalozi().SequenceEqual({"25-0002"}))
           End Sub)
    End Sub

    <Fact>
    Public Sub MapaNalogaSeKreiraIBriseSMapomKupca()
        UI(Sub()
               Dim forma = OtvoriNaloge()
               ' Order 25-0002 starts without a folder; creating one puts it under the work-orders
               ' root in the customer subfolder Kovač_obrt, shows its path and swaps the create
               ' button for the open, add-files and delete buttons.
               Odaberi(forma, "25-0002")
               Assert.Equal("Mapa nije kreirana.", forma.lblPutDoMape.Text)
               forma.btnKreirajMapu.PerformClick()
               Dim mapa = Path.Combine(ModulPutanja.GetPutanjaRadniNalozi(), "Kovač_obrt", "25-0002")
               Assert.True(Directory.Exists(mapa))
               Assert.Equal(mapa, forma.lblPutDoMape.Text)
               Assert.True(forma.btnOtvoriMapu.Visible AndAlso forma.btnDodajDatoteke.Visible AndAlso forma.btnObrisiMapu.Visible)
               Assert.False(forma.btnKreirajMapu.Visible)

               ' Yes is queued in Odgovori to answer the delete confirmation; deleting removes the
               ' customer folder above the order folder as well.
               Odgovori.Enqueue(DialogResult.Yes)
               forma.btnObrisiMapu.PerformClick()
               Assert.False(Directory.Exists(Path.GetDirectoryName(mapa)))
               Assert.Equal("Mapa nije kreirana.", forma.lblPutDoMape.Text)
               Assert.True(forma.btnKreirajMapu.Visible)
           End Sub)
    End Sub

    <Fact>
    Public Sub DokumentiPoVrstiDodavanjeIBrisanje()
        UI(Sub()
               Dim mapa = MapaNaloga("Marić", "25-0005")
               Dim izvor = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "NortaRix-dokumenti")).FullName
               Dim datoteke = {"skica.pdf", "N-25-0005.pdf", "p-25-0105.pdf", "I-25-0005.pdf"}.Select(Function(n) Path.Combine(izvor, n)).ToArray()
               For Each datoteka In datoteke
                   File.WriteAllText(datoteka, "x")
               Next
               Dim forma = OtvoriNaloge()
               Odaberi(forma, "25-0005")
               ' Dropping a FileDrop copies the files into the order folder and lists them by kind
               ' as Izmjera, Ponuda, Radni Nalog, Ostalo; the clicks below show that I- is
               ' Izmjera, p- with offer 25-0105 is Ponuda, N- is Radni Nalog and skica.pdf is
               ' Ostalo.
               Pozovi(forma.dgvDokumenti, "OnDragDrop", New DragEventArgs(New DataObject(DataFormats.FileDrop, datoteke), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
               Assert.Equal({"Izmjera", "Ponuda", "Radni Nalog", "Ostalo"}, Stupac(forma.dgvDokumenti, "Vrsta"))
               Assert.True(File.Exists(Path.Combine(mapa, "skica.pdf")))

               Dim kanta = forma.dgvDokumenti.Columns("Brisanje").Index
               Odgovori.Enqueue(DialogResult.Yes)
               ' Brisanje is the trash column; a confirmed click on row 3, the Ostalo row, deletes
               ' skica.pdf from the folder.
               Pozovi(forma.dgvDokumenti, "OnCellClick", New DataGridViewCellEventArgs(kanta, 3))
               Assert.False(File.Exists(Path.Combine(mapa, "skica.pdf")))
               ' With I-25-0005.pdf already gone from disk, a trash click on row 0 drops the
               ' Izmjera row and shows a missing-file message.
               File.Delete(Path.Combine(mapa, "I-25-0005.pdf"))
               Pozovi(forma.dgvDokumenti, "OnCellClick", New DataGridViewCellEventArgs(kanta, 0))
               Assert.Equal({"Ponuda", "Radni Nalog"}, Stupac(forma.dgvDokumenti, "Vrsta"))
               Assert.Equal("Datoteka ne postoji.", Poruke.Last())

               ' After that removal, row 1 is the Radni Nalog row; once its N- file is deleted,
               ' double-clicking it shows a missing-document message instead of opening it.
               File.Delete(Path.Combine(mapa, "N-25-0005.pdf"))
               forma.dgvDokumenti.CurrentCell = forma.dgvDokumenti.Rows(1).Cells(1)
               Pozovi(forma.dgvDokumenti, "OnDoubleClick", EventArgs.Empty)
               Assert.Equal("Dokument ne postoji.", Poruke.Last())
           End Sub)
    End Sub

    <Fact>
    Public Sub OtvoriMapuPredajeMapuExploreru()
        UI(Sub()
               Dim mapa = MapaNaloga("Jurić", "25-0006")
               ' The check relies on explorer.log in the temp folder gaining the line "explorer: "
               ' plus the order folder; deleting the log first keeps a line from an earlier run
               ' from passing the test.
               Dim izvjestaj = Path.Combine(Path.GetTempPath(), "explorer.log")
               File.Delete(izvjestaj)
               Dim forma = OtvoriNaloge()
               Odaberi(forma, "25-0006")
               forma.btnOtvoriMapu.PerformClick()
               Cekaj(Function() File.Exists(izvjestaj) AndAlso File.ReadAllText(izvjestaj).Contains("explorer: " & mapa))
           End Sub)
    End Sub

    <Fact>
    Public Sub ArhiviranjeZipaMapuIPostavljaArhivu()
        UI(Sub()
               Dim mapa = MapaNaloga("Novak", "25-0004")
               ' Archiving 25-0004 zips its folder to Novak\25-0004.zip under the archive root
               ' with the file at the zip root, removes the folder and writes status 99. The test
               ' waits for ARHIVA in the grid before checking the disk and the database.
               File.WriteAllText(Path.Combine(mapa, "N-25-0004.pdf"), "nalog")
               Dim forma = OtvoriNaloge()
               Odaberi(forma, "25-0004")
               forma.btnArhiviraj.PerformClick()
               Cekaj(Function() Red(forma, "25-0004").Cells("Status").Value.ToString() = "ARHIVA")
               Assert.False(Directory.Exists(mapa))
               Using zip = ZipFile.OpenRead(Path.Combine(ModulPutanja.GetPutanjaArhiva(), "Novak", "25-0004.zip"))
                   Assert.Equal({"N-25-0004.pdf"}, zip.Entries.Select(Function(z) z.FullName))
               End Using
               Assert.Equal("99", Upit("SELECT Status FROM dbo.tblPonRnSt WHERE BrDok = @p0", "25-0004"))
           End Sub)
    End Sub

    <Fact>
    Public Sub DetaljiPrikazujuNalogIDokumentePremaUlozi()
        UI(Sub()
               Dim mapa = MapaNaloga("Horvat d.o.o.", "25-0001")
               For Each ime In {"R-25-0001.pdf", "N-25-0001.pdf", "P-25-0101.pdf"}
                   File.WriteAllText(Path.Combine(mapa, ime), "x")
               Next
               Dim forma = OtvoriNaloge()
               ' With no current cell, the details button shows a message instead of opening
               ' anything.
               forma.dgvNalozi.CurrentCell = Nothing
               forma.btnOtvoriDetalje.PerformClick()
               Assert.Equal("Nijedan radni nalog nije odabran.", Poruke.Last())

               Odaberi(forma, "25-0001")
               Dim detalji As DetaljiNalogaForm = Nothing
               Dim dokumenti As String() = Nothing
               ' The handler is given the shown details form; it copies out the form and its
               ' document kinds, then closes it so the button click can return.
               NaDijalog = Sub(f)
                               detalji = DirectCast(f, DetaljiNalogaForm)
                               dokumenti = Stupac(detalji.dgvDokumenti, "Vrsta")
                               f.Close()
                           End Sub
               forma.btnOtvoriDetalje.PerformClick()
               ' Details for 25-0001 show the customer, phone, creator, profile series one per
               ' line, AKTIVIRAN on red and the notes. The office role sees the P-, N- and R-
               ' files as Ponuda, Radni Nalog and Račun.
               Assert.Equal("Kupac: Horvat d.o.o.", detalji.lblKupac.Text)
               Assert.Equal("Telefon: 091 111 1111", detalji.lblTelefon.Text)
               Assert.Equal("Kreirao: Iva Ured", detalji.lblKreirao.Text)
               Assert.Equal("Serije profila:" & vbCrLf & "S80 bijela" & vbCrLf & "S70 antracit", detalji.lblSerijeProfila.Text)
               Assert.Equal("AKTIVIRAN", detalji.lblStatus.Text)
               Assert.Equal(Color.Red, detalji.lblStatus.BackColor)
               Assert.Equal("Dogovor: montaža u ožujku.", detalji.txtBiljeske.Text)
               Assert.Equal({"Ponuda", "Radni Nalog", "Račun"}, dokumenti)

               ' Under the Proizvodnja role the same order's details list only the Radni Nalog
               ' document.
               KorisnickiKontekst.LoggedInRole = "Proizvodnja"
               Dim pogon As New DetaljiNalogaForm With {.BrDok = "25-0001", .Kupac = "Horvat d.o.o."}
               pogon.Show()
               Assert.Equal({"Radni Nalog"}, Stupac(pogon.dgvDokumenti, "Vrsta"))
           End Sub)
    End Sub

    <Fact>
    Public Sub NarudzbeMaterijalaSeBiljezeIBrisuASpremajuPriZatvaranju()
        UI(Sub()
               ' Seeds two material orders for 25-0007: Okov already ordered with a time and Brtve
               ' not yet ordered. The grid shows the order time as dd.MM.yyyy HH:mm.
               Upit("INSERT INTO dbo.tblNarPr (BrDok, Narudzba, Naruceno, DatumNaruceno, Pristiglo) VALUES (@p0, 'Okov', 1, @p1, 0)", "25-0007", New Date(2025, 7, 20, 8, 15, 0))
               Upit("INSERT INTO dbo.tblNarPr (BrDok, Narudzba, Naruceno, Pristiglo) VALUES (@p0, 'Brtve', 0, 0)", "25-0007")
               Dim detalji As New DetaljiNalogaForm With {.BrDok = "25-0007", .Kupac = "Knežević"}
               detalji.Show()
               Dim narudzbe = detalji.dgvNarudzbaStatus
               Assert.Equal({"Okov", "Brtve"}, Stupac(narudzbe, "Narudzba"))
               ' This rename reaches the database only when the form closes, as checked at the
               ' end.
               narudzbe.Rows(1).Cells("Narudzba").Value = "Brtve EPDM"
               Assert.Equal("20.07.2025 08:15", narudzbe.Rows(0).Cells("DatumNaruceno").Value)

               Dim novi = narudzbe.Rows.Add("Staklo", False, "", False, "")
               ' Ticking Naruceno on a new row stamps the current time into DatumNaruceno in the
               ' same format.
               narudzbe.Rows(novi).Cells("Naruceno").Value = True
               Assert.Equal(Date.Now.ToString("dd.MM.yyyy HH:mm"), narudzbe.Rows(novi).Cells("DatumNaruceno").Value)

               Odgovori.Enqueue(DialogResult.Yes)
               ' A confirmed click in the Delete column of row 0 removes Okov from tblNarPr at
               ' once, before the form closes.
               Pozovi(narudzbe, "OnCellContentClick", New DataGridViewCellEventArgs(narudzbe.Columns("Delete").Index, 0))
               Assert.Null(Upit("SELECT Narudzba FROM dbo.tblNarPr WHERE BrDok = @p0 AND Narudzba = 'Okov'", "25-0007"))

               detalji.txtBiljeske.Text = " Staklo kasni. "
               ' Closing saves the rest: the new Staklo order with its time, the rename (Brtve
               ' gone, Brtve EPDM present) and the note, trimmed of its surrounding spaces, in
               ' tblBiPr.
               detalji.Close()
               Assert.IsType(Of Date)(Upit("SELECT DatumNaruceno FROM dbo.tblNarPr WHERE BrDok = @p0 AND Narudzba = 'Staklo' AND Naruceno = 1", "25-0007"))
               Assert.Null(Upit("SELECT Narudzba FROM dbo.tblNarPr WHERE BrDok = @p0 AND Narudzba = 'Brtve'", "25-0007"))
               Assert.NotNull(Upit("SELECT Narudzba FROM dbo.tblNarPr WHERE BrDok = @p0 AND Narudzba = 'Brtve EPDM'", "25-0007"))
               Assert.Equal("Staklo kasni.", Upit("SELECT Biljeska FROM dbo.tblBiPr WHERE BrDok = @p0", "25-0007"))
           End Sub)
    End Sub

End Class
