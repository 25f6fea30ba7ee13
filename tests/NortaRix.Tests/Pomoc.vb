Imports System.Data.SqlClient
Imports System.IO
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the forms as a person would: the SQL Server stand-in on a new database with the sample
''' data (once a run), one UI thread a test, and message boxes answered and recorded.
''' </summary>
Public Module Pomoc
    Public ReadOnly Poruke As New List(Of String)
    Public ReadOnly Odgovori As New Queue(Of DialogResult)
    ''' <summary>Called once with the next modal form that is not a message box.</summary>
    Public NaDijalog As Action(Of Form)
    Private posluzitelj As Process
    Private greskaDijaloga As Exception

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

    ''' <summary>Runs one test's steps on a UI thread of their own and closes its forms after.</summary>
    Public Sub UI(koraci As Action)
        PokreniBazu()
        Poruke.Clear()
        Odgovori.Clear()
        NaDijalog = Nothing
        greskaDijaloga = Nothing
        Dim greska As Exception = Nothing
        Dim nit As New Thread(Sub()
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
                              End Sub)
        nit.SetApartmentState(ApartmentState.STA)
        nit.Start()
        nit.Join()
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
