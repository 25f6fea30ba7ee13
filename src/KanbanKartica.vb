''' <summary>
''' A card control that shows one order's customer, reference numbers, creation date, an
''' installation mark and how much has been paid as a percentage bar. Pressing the customer label
''' opens a separate details window, while pressing the card or any other label starts a drag that
''' carries the card itself. During a drag, a floating snapshot of the card follows the cursor,
''' moved by a short-interval timer. The snapshot and timer exist only for that one drag and are
''' released once the drag ends.
''' </summary>
Public Class KanbanKartica
    ''' <summary>
    ''' Holds the floating snapshot for the drag in progress; the timer tick reads it to move it.
    ''' </summary>
    Private dragForm As DragForm
    Private dragTimer As Timer
    ''' <summary>
    ''' Hides the paid label, the percentage text and the bar together.
    ''' </summary>
    Public Sub SakrijPlaceno()

        lblPlaceno.Visible = False
        lblPostotak.Visible = False
        ProgressPlaceno.Visible = False

    End Sub
    Public Sub New()
        InitializeComponent()
        ' The customer label opens details instead of dragging, so it gets its own handler. The
        ' other labels forward to the drag handler so that a press anywhere on the card starts a
        ' drag.
        AddHandler lblKupac.MouseDown, AddressOf lblKupac_Click
        AddHandler lblPonuda.MouseDown, AddressOf KanbanKartica_MouseDown
        AddHandler lblNalog.MouseDown, AddressOf KanbanKartica_MouseDown
        AddHandler lblRadniNalog.MouseDown, AddressOf KanbanKartica_MouseDown
        AddHandler lblPonudaT.MouseDown, AddressOf KanbanKartica_MouseDown
        AddHandler lblKreirano.MouseDown, AddressOf KanbanKartica_MouseDown
        AddHandler lblKreiranoT.MouseDown, AddressOf KanbanKartica_MouseDown
        AddHandler lblUgradnja.MouseDown, AddressOf KanbanKartica_MouseDown
        AddHandler lblUgradnjaIkona.MouseDown, AddressOf KanbanKartica_MouseDown
        AddHandler lblPlaceno.MouseDown, AddressOf KanbanKartica_MouseDown
        AddHandler lblPostotak.MouseDown, AddressOf KanbanKartica_MouseDown
        AddHandler ProgressPlaceno.MouseDown, AddressOf KanbanKartica_MouseDown
    End Sub

    ''' <summary>
    ''' Takes Object so database nulls can be passed straight in. A null or unparseable value counts
    ''' as 0, because TryParse leaves 0 when it fails.
    ''' </summary>
    Public Sub PostaviPostotakPlacanja(iznosPlacenoObj As Object, zaPlatitiObj As Object)
        Dim iznosPlaceno As Decimal = 0
        Dim zaPlatiti As Decimal = 0
        If Not IsDBNull(iznosPlacenoObj) Then
            Decimal.TryParse(iznosPlacenoObj.ToString(), iznosPlaceno)
        End If
        If Not IsDBNull(zaPlatitiObj) Then
            Decimal.TryParse(zaPlatitiObj.ToString(), zaPlatiti)
        End If
        ' A zero or negative total shows 0% and skips the division, so it never divides by zero.
        If zaPlatiti <= 0 Then
            ProgressPlaceno.Value = 0
            lblPostotak.Text = "0%"
            Return
        End If
        ' For example, 750 paid of 1000 gives 75. Overpayment is capped at 100, the bar's maximum,
        ' and a negative amount paid (a refund) at 0, its minimum.
        Dim postotak As Integer = CInt((iznosPlaceno / zaPlatiti) * 100)
        If postotak > 100 Then postotak = 100
        If postotak < 0 Then postotak = 0
        ProgressPlaceno.Value = postotak
        lblPostotak.Text = $"{postotak}%"
    End Sub

    ''' <summary>
    ''' Each click opens a new non-modal window with the full customer name, not the shortened label
    ''' text.
    ''' </summary>
    Private Sub lblKupac_Click(sender As Object, e As EventArgs)
        Dim detaljiForm As New DetaljiNalogaForm() With {
            .Kupac = Kupac,
            .BrDok = BrojNaloga
        }
        detaljiForm.Show()
    End Sub
    Private Sub KanbanKartica_MouseDown(sender As Object, e As MouseEventArgs) Handles MyBase.MouseDown
        ' The snapshot is offset 15 pixels from the cursor so it does not sit under the pointer.
        Dim bmp As New Bitmap(Me.Width, Me.Height)
        Me.DrawToBitmap(bmp, New Rectangle(Point.Empty, Me.Size))
        dragForm = New DragForm(bmp)
        dragForm.Location = New Point(Cursor.Position.X + 15, Cursor.Position.Y + 15)
        dragForm.Show()
        dragTimer = New Timer()
        dragTimer.Interval = 10
        AddHandler dragTimer.Tick, AddressOf DragTimer_Tick
        dragTimer.Start()
        ' DoDragDrop blocks until the drop or cancel, passing the card itself as the data.
        ' Meanwhile the timer keeps the snapshot moving, and the lines after it then clean up.
        Me.DoDragDrop(Me, DragDropEffects.Move)
        dragTimer.Stop()
        dragForm.Close()
        dragForm.Dispose()
        dragTimer.Dispose()
    End Sub
    Private Sub DragTimer_Tick(sender As Object, e As EventArgs)
        If dragForm IsNot Nothing Then
            dragForm.Location = New Point(Cursor.Position.X + 15, Cursor.Position.Y + 15)
        End If
    End Sub
    Public Property KupacPunogNaziva As String
    ''' <summary>
    ''' Keeps the full name and shows at most 40 characters. For example, a 45-character name
    ''' displays as its first 37 characters plus "...".
    ''' </summary>
    Public Property Kupac As String
        Get
            Return KupacPunogNaziva
        End Get
        Set(value As String)
            KupacPunogNaziva = value
            Dim prikaz As String = value
            If prikaz.Length > 40 Then
                prikaz = prikaz.Substring(0, 37) & "..."
            End If
            lblKupac.Text = prikaz
        End Set
    End Property
    Public Property Ponuda As String
        Get
            Return lblPonuda.Text
        End Get
        Set(value As String)
            lblPonuda.Text = value
        End Set
    End Property
    Public Property Nalog As String
        Get
            Return lblNalog.Text
        End Get
        Set(value As String)
            lblNalog.Text = value
        End Set
    End Property
    Public Property BrojNaloga As String
    ''' <summary>
    ''' The Tag keeps an ISO date for the getter to parse, separate from the dotted text that is
    ''' displayed.
    ''' </summary>
    Public Property Kreirano As Date
        Get
            Return Date.Parse(lblKreirano.Tag.ToString())
        End Get
        Set(value As Date)
            lblKreirano.Tag = value.ToString("yyyy-MM-dd")
            lblKreirano.Text = value.ToString("dd.MM.yyyy.")
        End Set
    End Property
    ''' <summary>
    ''' The Tag string "1" or "0" is the stored state, and the getter reads only that.
    ''' </summary>
    Public Property Ugradnja As Boolean
        Get
            Return lblUgradnjaIkona.Tag = "1"
        End Get
        Set(value As Boolean)
            lblUgradnjaIkona.Tag = If(value, "1", "0")
            lblUgradnjaIkona.Text = If(value, "✅", "❌")
            lblUgradnjaIkona.ForeColor = If(value, Color.Green, Color.Red)
        End Set
    End Property
    Private Sub KanbanKartica_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
