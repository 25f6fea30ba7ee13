Public Class KanbanKarticaTests

    <Fact>
    Public Sub PostotakPlacanjaDijeliZaokruzujeIOgranicava()
        UI(Sub()
               Dim kartica As New KanbanKartica()

               kartica.PostaviPostotakPlacanja(750D, 1000D)
               Assert.Equal(75, kartica.ProgressPlaceno.Value)
               Assert.Equal("75%", kartica.lblPostotak.Text)

               kartica.PostaviPostotakPlacanja(2500D, 2000D)
               Assert.Equal(100, kartica.ProgressPlaceno.Value)

               kartica.PostaviPostotakPlacanja(-250D, 1000D)
               Assert.Equal(0, kartica.ProgressPlaceno.Value)

               kartica.PostaviPostotakPlacanja(500D, 0D)
               Assert.Equal("0%", kartica.lblPostotak.Text)

               kartica.PostaviPostotakPlacanja(DBNull.Value, 1000D)
               Assert.Equal(0, kartica.ProgressPlaceno.Value)
           End Sub)
    End Sub

End Class
