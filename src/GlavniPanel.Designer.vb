<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GlavniPanel
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GlavniPanel))
        Me.pnlIzbornik = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnRehauLink = New System.Windows.Forms.Button()
        Me.btnKomarnici = New System.Windows.Forms.Button()
        Me.btnPracenjeProizvodnje = New System.Windows.Forms.Button()
        Me.btnKreiranjeRadneMape = New System.Windows.Forms.Button()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.pnlSadrzaj = New System.Windows.Forms.Panel()
        Me.lblKorisnik = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.picAvatar = New System.Windows.Forms.PictureBox()
        Me.pnlIzbornik.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        CType(Me.picAvatar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlIzbornik
        '
        Me.pnlIzbornik.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(73, Byte), Integer))
        Me.pnlIzbornik.Controls.Add(Me.Panel2)
        Me.pnlIzbornik.Controls.Add(Me.Panel4)
        Me.pnlIzbornik.Controls.Add(Me.PictureBox1)
        Me.pnlIzbornik.Controls.Add(Me.Panel1)
        Me.pnlIzbornik.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlIzbornik.Location = New System.Drawing.Point(0, 0)
        Me.pnlIzbornik.Name = "pnlIzbornik"
        Me.pnlIzbornik.Size = New System.Drawing.Size(160, 761)
        Me.pnlIzbornik.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btnRehauLink)
        Me.Panel2.Controls.Add(Me.btnKomarnici)
        Me.Panel2.Controls.Add(Me.btnPracenjeProizvodnje)
        Me.Panel2.Controls.Add(Me.btnKreiranjeRadneMape)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 122)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(160, 374)
        Me.Panel2.TabIndex = 12
        '
        'btnRehauLink
        '
        Me.btnRehauLink.Dock = System.Windows.Forms.DockStyle.Top
        Me.btnRehauLink.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRehauLink.Font = New System.Drawing.Font("Bahnschrift", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnRehauLink.ForeColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.btnRehauLink.Location = New System.Drawing.Point(0, 180)
        Me.btnRehauLink.Name = "btnRehauLink"
        Me.btnRehauLink.Size = New System.Drawing.Size(160, 60)
        Me.btnRehauLink.TabIndex = 1
        Me.btnRehauLink.Text = "Rehau Web Portal"
        Me.btnRehauLink.UseVisualStyleBackColor = True
        '
        'btnKomarnici
        '
        Me.btnKomarnici.Dock = System.Windows.Forms.DockStyle.Top
        Me.btnKomarnici.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnKomarnici.Font = New System.Drawing.Font("Bahnschrift", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnKomarnici.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnKomarnici.Location = New System.Drawing.Point(0, 120)
        Me.btnKomarnici.Name = "btnKomarnici"
        Me.btnKomarnici.Size = New System.Drawing.Size(160, 60)
        Me.btnKomarnici.TabIndex = 0
        Me.btnKomarnici.Text = "Komarnici (u dolasku)"
        Me.btnKomarnici.UseVisualStyleBackColor = True
        '
        'btnPracenjeProizvodnje
        '
        Me.btnPracenjeProizvodnje.Dock = System.Windows.Forms.DockStyle.Top
        Me.btnPracenjeProizvodnje.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPracenjeProizvodnje.Font = New System.Drawing.Font("Bahnschrift", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnPracenjeProizvodnje.ForeColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.btnPracenjeProizvodnje.Location = New System.Drawing.Point(0, 60)
        Me.btnPracenjeProizvodnje.Name = "btnPracenjeProizvodnje"
        Me.btnPracenjeProizvodnje.Size = New System.Drawing.Size(160, 60)
        Me.btnPracenjeProizvodnje.TabIndex = 0
        Me.btnPracenjeProizvodnje.Text = "Proizvodnja"
        Me.btnPracenjeProizvodnje.UseVisualStyleBackColor = True
        '
        'btnKreiranjeRadneMape
        '
        Me.btnKreiranjeRadneMape.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(73, Byte), Integer))
        Me.btnKreiranjeRadneMape.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnKreiranjeRadneMape.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnKreiranjeRadneMape.Dock = System.Windows.Forms.DockStyle.Top
        Me.btnKreiranjeRadneMape.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnKreiranjeRadneMape.Font = New System.Drawing.Font("Bahnschrift", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnKreiranjeRadneMape.ForeColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.btnKreiranjeRadneMape.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnKreiranjeRadneMape.Location = New System.Drawing.Point(0, 0)
        Me.btnKreiranjeRadneMape.Name = "btnKreiranjeRadneMape"
        Me.btnKreiranjeRadneMape.Size = New System.Drawing.Size(160, 60)
        Me.btnKreiranjeRadneMape.TabIndex = 0
        Me.btnKreiranjeRadneMape.Text = "Radni Nalozi - Priprema"
        Me.btnKreiranjeRadneMape.UseVisualStyleBackColor = False
        '
        'Panel4
        '
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Location = New System.Drawing.Point(0, 112)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(160, 10)
        Me.Panel4.TabIndex = 0
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.InitialImage = Nothing
        Me.PictureBox1.Location = New System.Drawing.Point(0, 21)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(160, 91)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 12
        Me.PictureBox1.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(160, 21)
        Me.Panel1.TabIndex = 2
        '
        'pnlSadrzaj
        '
        Me.pnlSadrzaj.AutoScroll = True
        Me.pnlSadrzaj.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.pnlSadrzaj.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlSadrzaj.Location = New System.Drawing.Point(160, 54)
        Me.pnlSadrzaj.Name = "pnlSadrzaj"
        Me.pnlSadrzaj.Size = New System.Drawing.Size(1424, 707)
        Me.pnlSadrzaj.TabIndex = 1
        '
        'lblKorisnik
        '
        Me.lblKorisnik.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblKorisnik.AutoSize = True
        Me.lblKorisnik.BackColor = System.Drawing.Color.Transparent
        Me.lblKorisnik.Font = New System.Drawing.Font("Bahnschrift", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblKorisnik.ForeColor = System.Drawing.Color.White
        Me.lblKorisnik.Location = New System.Drawing.Point(1305, 22)
        Me.lblKorisnik.Name = "lblKorisnik"
        Me.lblKorisnik.Size = New System.Drawing.Size(86, 16)
        Me.lblKorisnik.TabIndex = 1
        Me.lblKorisnik.Text = "Ime i Prezime"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(73, Byte), Integer))
        Me.Panel3.Controls.Add(Me.lblKorisnik)
        Me.Panel3.Controls.Add(Me.picAvatar)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(160, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1424, 54)
        Me.Panel3.TabIndex = 2
        '
        'picAvatar
        '
        Me.picAvatar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picAvatar.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.picAvatar.Location = New System.Drawing.Point(1264, 12)
        Me.picAvatar.Name = "picAvatar"
        Me.picAvatar.Size = New System.Drawing.Size(35, 35)
        Me.picAvatar.TabIndex = 11
        Me.picAvatar.TabStop = False
        '
        'GlavniPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1584, 761)
        Me.Controls.Add(Me.pnlSadrzaj)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.pnlIzbornik)
        Me.MinimumSize = New System.Drawing.Size(1600, 700)
        Me.Name = "GlavniPanel"
        Me.Text = "Glavni Panel"
        Me.pnlIzbornik.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.picAvatar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents pnlIzbornik As Panel
    Friend WithEvents pnlSadrzaj As Panel
    Friend WithEvents btnKomarnici As Button
    Friend WithEvents btnPracenjeProizvodnje As Button
    Friend WithEvents btnKreiranjeRadneMape As Button
    Friend WithEvents lblKorisnik As Label
    Friend WithEvents picAvatar As PictureBox
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Panel4 As Panel
    Friend WithEvents btnRehauLink As Button
End Class
