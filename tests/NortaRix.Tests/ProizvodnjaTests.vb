''' <summary>
''' Checks the production board, whose Kanban cards sit in seven column panels that KarticaNaloga
''' searches for an order's card. Mape first registers folders for four orders, because cards appear
''' only for active orders with a folder: 25-0008 has one but gets no card, and 25-0002 has none.
''' Tests cover what a card shows per role, the error when an order lacks a date, and dropping a
''' card to write its column's status. A drop on the card's current column keeps a status changed in
''' the database meanwhile. Other tests open details from the customer label and check GlavniPanel's
''' menu per role.
''' </summary>
Public Class ProizvodnjaTests

    Private Shared Function KarticaNaloga(forma As PracenjeProizvodnjeForm, brDok As String) As KanbanKartica
        Return {forma.pnlAktiviran, forma.pnlMatRezerviran, forma.pnlUIzradi, forma.pnlIzradaGotova, forma.pnlUmontazi, forma.pnlMontGotova, forma.pnlNaplata} _
            .SelectMany(Function(p) p.Controls.OfType(Of KanbanKartica)()).FirstOrDefault(Function(k) k.BrojNaloga = brDok)
    End Function

    Private Shared Sub Mape()
        MapaNaloga("Horvat d.o.o.", "25-0001")
        MapaNaloga("Babić", "25-0003")
        MapaNaloga("Knežević", "25-0007")
        MapaNaloga("Horvat d.o.o.", "25-0008")
    End Sub

    <Fact>
    Public Sub KarticeSamoZaAktivneNalogeSMapom()
        UI(Sub()
               Mape()
               Dim forma = OtvoriProizvodnju("Administracija")
               Dim kartica = KarticaNaloga(forma, "25-0001")
               Assert.Same(forma.pnlAktiviran, kartica.Parent)
               Assert.Equal("Horvat d.o.o.", kartica.Kupac)
               Assert.Equal("25-0101", kartica.Ponuda)
               Assert.Equal(New Date(2025, 1, 10), kartica.Kreirano)
               Assert.True(kartica.Ugradnja)
               Assert.False(KarticaNaloga(forma, "25-0007").Ugradnja)
               Assert.Equal("75%", kartica.lblPostotak.Text)
               Assert.True(kartica.lblPostotak.Visible)
               Assert.Null(KarticaNaloga(forma, "25-0008"))
               Assert.Null(KarticaNaloga(forma, "25-0002"))
               Assert.Equal($"AKTIVIRAN ({forma.pnlAktiviran.Controls.Count})", forma.lblAktiviran.Text)

               Dim pogon = OtvoriProizvodnju("Proizvodnja")
               Assert.False(KarticaNaloga(pogon, "25-0001").lblPostotak.Visible)

               ' An order that can't be read (no date) ends the load with a message and empty columns.
               Upit("UPDATE dbo.tblPonRnSt SET DatDok = NULL WHERE BrDok = @p0", "25-0007")
               Try
                   Dim prazna = OtvoriProizvodnju("Administracija")
                   Assert.StartsWith("Greška kod učitavanja podataka: ", Poruke.Last())
                   Assert.True(prazna.pnlNaplata.Visible)
               Finally
                   Upit("UPDATE dbo.tblPonRnSt SET DatDok = @p1 WHERE BrDok = @p0", "25-0007", New Date(2025, 7, 16))
               End Try
           End Sub)
    End Sub

    <Fact>
    Public Sub PremjestanjeKarticeZapisujeStatusStupca()
        UI(Sub()
               Mape()
               Dim forma = OtvoriProizvodnju("Administracija")
               Dim kartica = KarticaNaloga(forma, "25-0003")
               Assert.Same(forma.pnlUIzradi, kartica.Parent)
               Dim spusti = Sub(panel As Control) Pozovi(panel, "OnDragDrop", New DragEventArgs(New DataObject(kartica), 0, 0, 0, DragDropEffects.Move, DragDropEffects.Move))

               spusti(forma.pnlUmontazi)
               Assert.Same(forma.pnlUmontazi, kartica.Parent)
               Assert.Equal("66", Upit("SELECT Status FROM dbo.tblPonRnSt WHERE BrDok = @p0", "25-0003"))
               Assert.Equal($"U MONTAŽI ({forma.pnlUmontazi.Controls.Count})", forma.lblUMontazi.Text)
               Assert.Equal($"U IZRADI ({forma.pnlUIzradi.Controls.Count})", forma.lblUIzradi.Text)
               Assert.Equal("U MONTAŽI", Red(OtvoriNaloge(), "25-0003").Cells("Status").Value)

               Upit("UPDATE dbo.tblPonRnSt SET Status = '44' WHERE BrDok = @p0", "25-0003")
               spusti(forma.pnlUmontazi)
               Assert.Equal("44", Upit("SELECT Status FROM dbo.tblPonRnSt WHERE BrDok = @p0", "25-0003"))
               Upit("UPDATE dbo.tblPonRnSt SET Status = '66' WHERE BrDok = @p0", "25-0003")
           End Sub)
    End Sub

    <Fact>
    Public Sub KlikNaKupcaOtvaraDetaljeNaloga()
        UI(Sub()
               Mape()
               Dim kartica = KarticaNaloga(OtvoriProizvodnju("Administracija"), "25-0007")
               Pozovi(kartica.lblKupac, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
               Dim detalji = Otvoreni(Of DetaljiNalogaForm)()
               Assert.Equal("Radni nalog: 25-0007", detalji.Text)
               Assert.Equal("Kupac: Knežević", detalji.lblKupac.Text)
               Assert.Equal("NAPLATA", detalji.lblStatus.Text)
           End Sub)
    End Sub

    <Fact>
    Public Sub IzbornikGlavnogPanelaPremaUlozi()
        UI(Sub()
               KorisnickiKontekst.LoggedInUsername = "pogon"
               Dim pogon As New GlavniPanel With {.Uloga = "Proizvodnja"}
               pogon.Show()
               Cekaj(Function() Not pogon.btnKreiranjeRadneMape.Visible)
               pogon.btnKomarnici.PerformClick()
               Assert.IsType(Of KomarniciForm)(pogon.pnlSadrzaj.Controls.Cast(Of Control)().Single())

               Dim ured As New GlavniPanel With {.Uloga = "Administracija"}
               ured.Show()
               ured.btnKreiranjeRadneMape.PerformClick()
               Assert.IsType(Of MapeRNaForm)(ured.pnlSadrzaj.Controls.Cast(Of Control)().Single())
           End Sub)
    End Sub

End Class
