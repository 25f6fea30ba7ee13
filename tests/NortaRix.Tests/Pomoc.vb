Imports System.Data.SqlClient
Imports System.IO
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the forms as a person would: the SQL Server stand-in on a new database with the sample
''' data (once a run), the forms on one UI thread, and message boxes answered and recorded.
''' </summary>
Public Module Pomoc
    Public ReadOnly Poruke As New List(Of String)
    Public ReadOnly Odgovori As New Queue(Of DialogResult)
    ''' <summary>Called once with the next modal form that is not a message box.</summary>
    Public NaDijalog As Action(Of Form)
    Private posluzitelj As Process
    Private greskaDijaloga As Exception
    Private uiNit As Thread
    Private ReadOnly poslovi As New Concurrent.BlockingCollection(Of Action)

    Public ReadOnly Property Korijen As String
        Get
            Dim mapa = AppDomain.CurrentDomain.BaseDirectory
            Do Until File.Exists(Path.Combine(mapa, "src", "NortaRix.vbproj"))
                mapa = Path.GetDirectoryName(mapa.TrimEnd(Path.DirectorySeparatorChar))
            Loop
            Return mapa
        End Get
    End Property

    Public Sub PokreniBazu()
        If posluzitelj IsNot Nothing Then Return
        For Each mapa In {ModulPutanja.GetPutanjaRadniNalozi(), ModulPutanja.GetPutanjaArhiva()}
            If Directory.Exists(mapa) Then Directory.Delete(mapa, True)
            Directory.CreateDirectory(mapa)
        Next
        Dim port = New SqlConnectionStringBuilder(ModulGlobal.ConnectionString).DataSource.Split(","c)(1)
        Dim baza = Path.Combine(Path.GetTempPath(), "NortaRix-testovi.db")
        File.Delete(baza)
        Dim stub = Path.Combine(Korijen, "stubs", "SqlServer", "bin", "Debug", "net10.0", "SqlServer.dll")
        posluzitelj = Process.Start(New ProcessStartInfo("dotnet", $"""{stub}"" {port} ""{baza}"" ""{Path.Combine(Korijen, "src", "Baza", "NortaRix.sql")}"" ""{Path.Combine(Korijen, "stubs", "SqlServer", "primjer.sql")}""") With {.UseShellExecute = False})
        AddHandler AppDomain.CurrentDomain.DomainUnload, Sub() posluzitelj.Kill()
        For i = 1 To 200
            Try
                Using klijent As New TcpClient("127.0.0.1", CInt(port))
                    Return
                End Using
            Catch ex As SocketException
                Thread.Sleep(100)
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Runs one test's steps on the UI thread and closes its forms after. There is one UI thread for
    ''' the run, since Mono marshals awaits back to the thread that first made a form.
    ''' </summary>
    Public Sub UI(koraci As Action)
        PokreniBazu()
        Poruke.Clear()
        Odgovori.Clear()
        NaDijalog = Nothing
        greskaDijaloga = Nothing
        If uiNit Is Nothing Then
            uiNit = New Thread(Sub()
                                   For Each posao In poslovi.GetConsumingEnumerable()
                                       posao()
                                   Next
                               End Sub) With {.IsBackground = True}
            uiNit.SetApartmentState(ApartmentState.STA)
            uiNit.Start()
        End If
        Dim greska As Exception = Nothing
        Using gotovo As New ManualResetEventSlim()
            poslovi.Add(Sub()
                            Dim sat As New Windows.Forms.Timer With {.Interval = 50}
                            AddHandler sat.Tick, AddressOf OdgovoriNaDijaloge
                            sat.Start()
                            Try
                                koraci()
                            Catch ex As Exception
                                greska = ex
                            End Try
                            For Each f In Application.OpenForms.Cast(Of Form).ToList()
                                f.Dispose()
                            Next
                            sat.Dispose()
                            gotovo.Set()
                        End Sub)
            gotovo.Wait()
        End Using
        If greska Is Nothing Then greska = greskaDijaloga
        If greska IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(greska).Throw()
    End Sub

    Private Sub OdgovoriNaDijaloge(sender As Object, e As EventArgs)
        For Each f In Application.OpenForms.Cast(Of Form).ToList()
            If f.GetType().Name = "MessageBoxForm" Then
                If f.DialogResult = DialogResult.None Then
                    Poruke.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f)))
                    f.DialogResult = If(Odgovori.Count > 0, Odgovori.Dequeue(), DialogResult.OK)
                End If
            ElseIf f.Modal AndAlso NaDijalog IsNot Nothing Then
                Dim obrada = NaDijalog
                NaDijalog = Nothing
                ' Run after this tick, so the timer answers the message boxes the steps show.
                f.BeginInvoke(Sub()
                                  Try
                                      obrada(f)
                                  Catch ex As Exception
                                      greskaDijaloga = ex
                                      f.Close()
                                  End Try
                              End Sub)
            End If
        Next
    End Sub

    ''' <summary>Lets the UI thread work until the condition holds; fails after 15 s.</summary>
    Public Sub Cekaj(uvjet As Func(Of Boolean))
        Dim kraj = DateTime.Now.AddSeconds(15)
        Do
            Application.DoEvents()
            If uvjet() Then Return
            Thread.Sleep(20)
        Loop While DateTime.Now < kraj
        Assert.Fail("Timed out; messages: " & String.Join(" | ", Poruke))
    End Sub

    ''' <summary>Calls a method the form keeps to itself, such as OnDragDrop, as Windows Forms would.</summary>
    Public Function Pozovi(objekt As Object, ime As String, ParamArray argumenti As Object()) As Object
        Return objekt.GetType().GetMethod(ime, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(objekt, argumenti)
    End Function

    Public Sub Postavi(objekt As Object, ime As String, vrijednost As Object)
        objekt.GetType().GetField(ime, BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(objekt, vrijednost)
    End Sub

    Public Function Upit(sql As String, ParamArray vrijednosti As Object()) As Object
        Using conn As New SqlConnection(ModulGlobal.ConnectionString)
            Dim cmd As New SqlCommand(sql, conn)
            For i = 0 To vrijednosti.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, vrijednosti(i))
            Next
            conn.Open()
            Return cmd.ExecuteScalar()
        End Using
    End Function

    Public Function Otvoreni(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T)().LastOrDefault()
    End Function
End Module

''' <summary>The order screens as GlavniPanel opens them for a user of the given role.</summary>
Public Module Zasloni
    Public Function OtvoriNaloge() As MapeRNaForm
        Dim forma = DirectCast(Otvori("Administracija", Function(p) p.btnKreiranjeRadneMape), MapeRNaForm)
        ' The first page, then the reload that the status box schedules 400 ms after Load.
        Dim kraj = DateTime.Now.AddMilliseconds(700)
        Cekaj(Function() DateTime.Now > kraj AndAlso forma.dgvNalozi.Rows.Count > 0 AndAlso Not forma.GetType().GetField("loadingInProgress", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(forma))
        Return forma
    End Function

    Public Function OtvoriProizvodnju(uloga As String) As PracenjeProizvodnjeForm
        Dim forma = DirectCast(Otvori(uloga, Function(p) p.btnPracenjeProizvodnje), PracenjeProizvodnjeForm)
        Cekaj(Function() Not forma.picLoading.Visible)
        Return forma
    End Function

    Private Function Otvori(uloga As String, gumb As Func(Of GlavniPanel, Button)) As Form
        KorisnickiKontekst.LoggedInRole = uloga
        Dim panel As New GlavniPanel With {.Uloga = uloga}
        panel.Show()
        gumb(panel).PerformClick()
        Return panel.pnlSadrzaj.Controls.OfType(Of Form)().Single()
    End Function

    Public Function Red(forma As MapeRNaForm, brDok As String) As DataGridViewRow
        Return forma.dgvNalozi.Rows.Cast(Of DataGridViewRow)().First(Function(r) r.Cells("Radni Nalog").Value.ToString() = brDok)
    End Function

    Public Sub Odaberi(forma As MapeRNaForm, brDok As String)
        forma.dgvNalozi.CurrentCell = Red(forma, brDok).Cells(0)
    End Sub

    Public Function MapaNaloga(kupac As String, brDok As String) As String
        Dim put = IO.Path.Combine(ModulPutanja.GetPutanjaRadniNalozi(), kupac, brDok)
        IO.Directory.CreateDirectory(put)
        Return put
    End Function

    Public Function Stupac(grid As DataGridView, ime As String) As String()
        Return grid.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).Select(Function(r) r.Cells(ime).Value.ToString()).ToArray()
    End Function
End Module
