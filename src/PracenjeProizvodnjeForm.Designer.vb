<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PracenjeProizvodnjeForm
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblAktiviran = New System.Windows.Forms.Label()
        Me.lblMatRezerviran = New System.Windows.Forms.Label()
        Me.lblUIzradi = New System.Windows.Forms.Label()
        Me.lblIzradaGotova = New System.Windows.Forms.Label()
        Me.lblUMontazi = New System.Windows.Forms.Label()
        Me.lblMontazaGotova = New System.Windows.Forms.Label()
        Me.lblNaplata = New System.Windows.Forms.Label()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.pnlMatRezerviran = New System.Windows.Forms.FlowLayoutPanel()
        Me.pnlUIzradi = New System.Windows.Forms.FlowLayoutPanel()
        Me.pnlIzradaGotova = New System.Windows.Forms.FlowLayoutPanel()
        Me.pnlUmontazi = New System.Windows.Forms.FlowLayoutPanel()
        Me.pnlMontGotova = New System.Windows.Forms.FlowLayoutPanel()
        Me.pnlNaplata = New System.Windows.Forms.FlowLayoutPanel()
        Me.pnlAktiviran = New System.Windows.Forms.FlowLayoutPanel()
        Me.picLoading = New System.Windows.Forms.PictureBox()
        Me.Panel9.SuspendLayout()
        CType(Me.picLoading, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Red
        Me.Panel1.Location = New System.Drawing.Point(17, 66)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(190, 4)
        Me.Panel1.TabIndex = 8
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Orange
        Me.Panel2.Location = New System.Drawing.Point(213, 66)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(190, 4)
        Me.Panel2.TabIndex = 9
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.DarkGreen
        Me.Panel3.Location = New System.Drawing.Point(414, 66)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(190, 4)
        Me.Panel3.TabIndex = 10
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.Panel4.Location = New System.Drawing.Point(616, 66)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(190, 4)
        Me.Panel4.TabIndex = 11
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.MediumBlue
        Me.Panel5.Location = New System.Drawing.Point(817, 66)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(190, 4)
        Me.Panel5.TabIndex = 12
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.Lime
        Me.Panel6.Location = New System.Drawing.Point(1019, 66)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(190, 4)
        Me.Panel6.TabIndex = 13
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.MediumSlateBlue
        Me.Panel7.Location = New System.Drawing.Point(1220, 66)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(190, 4)
        Me.Panel7.TabIndex = 14
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Bahnschrift", 12.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(95, 19)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "Proizvodnja"
        '
        'lblAktiviran
        '
        Me.lblAktiviran.AutoSize = True
        Me.lblAktiviran.Font = New System.Drawing.Font("Bahnschrift", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblAktiviran.Location = New System.Drawing.Point(21, 44)
        Me.lblAktiviran.Name = "lblAktiviran"
        Me.lblAktiviran.Size = New System.Drawing.Size(71, 16)
        Me.lblAktiviran.TabIndex = 16
        Me.lblAktiviran.Text = "AKTIVIRAN"
        '
        'lblMatRezerviran
        '
        Me.lblMatRezerviran.AutoSize = True
        Me.lblMatRezerviran.Font = New System.Drawing.Font("Bahnschrift", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblMatRezerviran.Location = New System.Drawing.Point(216, 44)
        Me.lblMatRezerviran.Name = "lblMatRezerviran"
        Me.lblMatRezerviran.Size = New System.Drawing.Size(152, 16)
        Me.lblMatRezerviran.TabIndex = 17
        Me.lblMatRezerviran.Text = "MATERIJAL REZERVIRAN"
        '
        'lblUIzradi
        '
        Me.lblUIzradi.AutoSize = True
        Me.lblUIzradi.Font = New System.Drawing.Font("Bahnschrift", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblUIzradi.Location = New System.Drawing.Point(419, 44)
        Me.lblUIzradi.Name = "lblUIzradi"
        Me.lblUIzradi.Size = New System.Drawing.Size(59, 16)
        Me.lblUIzradi.TabIndex = 18
        Me.lblUIzradi.Text = "U IZRADI"
        '
        'lblIzradaGotova
        '
        Me.lblIzradaGotova.AutoSize = True
        Me.lblIzradaGotova.Font = New System.Drawing.Font("Bahnschrift", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblIzradaGotova.Location = New System.Drawing.Point(620, 44)
        Me.lblIzradaGotova.Name = "lblIzradaGotova"
        Me.lblIzradaGotova.Size = New System.Drawing.Size(99, 16)
        Me.lblIzradaGotova.TabIndex = 19
        Me.lblIzradaGotova.Text = "IZRADA GOTOVA"
        '
        'lblUMontazi
        '
        Me.lblUMontazi.AutoSize = True
        Me.lblUMontazi.Font = New System.Drawing.Font("Bahnschrift", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblUMontazi.Location = New System.Drawing.Point(821, 44)
        Me.lblUMontazi.Name = "lblUMontazi"
        Me.lblUMontazi.Size = New System.Drawing.Size(72, 16)
        Me.lblUMontazi.TabIndex = 20
        Me.lblUMontazi.Text = "U MONTAŽI"
        '
        'lblMontazaGotova
        '
        Me.lblMontazaGotova.AutoSize = True
        Me.lblMontazaGotova.Font = New System.Drawing.Font("Bahnschrift", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblMontazaGotova.Location = New System.Drawing.Point(1023, 44)
        Me.lblMontazaGotova.Name = "lblMontazaGotova"
        Me.lblMontazaGotova.Size = New System.Drawing.Size(112, 16)
        Me.lblMontazaGotova.TabIndex = 21
        Me.lblMontazaGotova.Text = "MONTAŽA GOTOVA"
        '
        'lblNaplata
        '
        Me.lblNaplata.AutoSize = True
        Me.lblNaplata.Font = New System.Drawing.Font("Bahnschrift", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblNaplata.Location = New System.Drawing.Point(1224, 44)
        Me.lblNaplata.Name = "lblNaplata"
        Me.lblNaplata.Size = New System.Drawing.Size(61, 16)
        Me.lblNaplata.TabIndex = 22
        Me.lblNaplata.Text = "NAPLATA"
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.White
        Me.Panel9.Controls.Add(Me.Panel1)
        Me.Panel9.Controls.Add(Me.Panel2)
        Me.Panel9.Controls.Add(Me.Label1)
        Me.Panel9.Controls.Add(Me.lblMatRezerviran)
        Me.Panel9.Controls.Add(Me.lblUIzradi)
        Me.Panel9.Controls.Add(Me.lblIzradaGotova)
        Me.Panel9.Controls.Add(Me.lblUMontazi)
        Me.Panel9.Controls.Add(Me.lblMontazaGotova)
        Me.Panel9.Controls.Add(Me.Panel7)
        Me.Panel9.Controls.Add(Me.lblNaplata)
        Me.Panel9.Controls.Add(Me.lblAktiviran)
        Me.Panel9.Controls.Add(Me.Panel3)
        Me.Panel9.Controls.Add(Me.Panel6)
        Me.Panel9.Controls.Add(Me.Panel4)
        Me.Panel9.Controls.Add(Me.Panel5)
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel9.Location = New System.Drawing.Point(0, 0)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(1424, 80)
        Me.Panel9.TabIndex = 24
        '
        'pnlMatRezerviran
        '
        Me.pnlMatRezerviran.AllowDrop = True
        Me.pnlMatRezerviran.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnlMatRezerviran.AutoScroll = True
        Me.pnlMatRezerviran.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.pnlMatRezerviran.Location = New System.Drawing.Point(213, 86)
        Me.pnlMatRezerviran.Name = "pnlMatRezerviran"
        Me.pnlMatRezerviran.Size = New System.Drawing.Size(200, 703)
        Me.pnlMatRezerviran.TabIndex = 1
        '
        'pnlUIzradi
        '
        Me.pnlUIzradi.AllowDrop = True
        Me.pnlUIzradi.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnlUIzradi.AutoScroll = True
        Me.pnlUIzradi.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.pnlUIzradi.Location = New System.Drawing.Point(414, 86)
        Me.pnlUIzradi.Name = "pnlUIzradi"
        Me.pnlUIzradi.Size = New System.Drawing.Size(200, 703)
        Me.pnlUIzradi.TabIndex = 2
        '
        'pnlIzradaGotova
        '
        Me.pnlIzradaGotova.AllowDrop = True
        Me.pnlIzradaGotova.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnlIzradaGotova.AutoScroll = True
        Me.pnlIzradaGotova.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.pnlIzradaGotova.Location = New System.Drawing.Point(616, 86)
        Me.pnlIzradaGotova.Name = "pnlIzradaGotova"
        Me.pnlIzradaGotova.Size = New System.Drawing.Size(200, 703)
        Me.pnlIzradaGotova.TabIndex = 3
        '
        'pnlUmontazi
        '
        Me.pnlUmontazi.AllowDrop = True
        Me.pnlUmontazi.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnlUmontazi.AutoScroll = True
        Me.pnlUmontazi.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.pnlUmontazi.Location = New System.Drawing.Point(817, 86)
        Me.pnlUmontazi.Name = "pnlUmontazi"
        Me.pnlUmontazi.Size = New System.Drawing.Size(200, 703)
        Me.pnlUmontazi.TabIndex = 4
        '
        'pnlMontGotova
        '
        Me.pnlMontGotova.AllowDrop = True
        Me.pnlMontGotova.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnlMontGotova.AutoScroll = True
        Me.pnlMontGotova.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.pnlMontGotova.Location = New System.Drawing.Point(1018, 86)
        Me.pnlMontGotova.Name = "pnlMontGotova"
        Me.pnlMontGotova.Size = New System.Drawing.Size(200, 703)
        Me.pnlMontGotova.TabIndex = 5
        '
        'pnlNaplata
        '
        Me.pnlNaplata.AllowDrop = True
        Me.pnlNaplata.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnlNaplata.AutoScroll = True
        Me.pnlNaplata.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.pnlNaplata.Location = New System.Drawing.Point(1219, 86)
        Me.pnlNaplata.Name = "pnlNaplata"
        Me.pnlNaplata.Size = New System.Drawing.Size(200, 703)
        Me.pnlNaplata.TabIndex = 6
        '
        'pnlAktiviran
        '
        Me.pnlAktiviran.AllowDrop = True
        Me.pnlAktiviran.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnlAktiviran.AutoScroll = True
        Me.pnlAktiviran.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.pnlAktiviran.Location = New System.Drawing.Point(12, 86)
        Me.pnlAktiviran.Name = "pnlAktiviran"
        Me.pnlAktiviran.Size = New System.Drawing.Size(200, 703)
        Me.pnlAktiviran.TabIndex = 0
        '
        'picLoading
        '
        Me.picLoading.Image = My.Resources.Resources.loading
        Me.picLoading.Location = New System.Drawing.Point(586, 86)
        Me.picLoading.Name = "picLoading"
        Me.picLoading.Size = New System.Drawing.Size(64, 64)
        Me.picLoading.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picLoading.TabIndex = 23
        Me.picLoading.TabStop = False
        Me.picLoading.Visible = False
        '
        'PracenjeProizvodnjeForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1424, 801)
        Me.Controls.Add(Me.picLoading)
        Me.Controls.Add(Me.pnlIzradaGotova)
        Me.Controls.Add(Me.pnlMontGotova)
        Me.Controls.Add(Me.pnlUIzradi)
        Me.Controls.Add(Me.pnlUmontazi)
        Me.Controls.Add(Me.pnlMatRezerviran)
        Me.Controls.Add(Me.pnlAktiviran)
        Me.Controls.Add(Me.Panel9)
        Me.Controls.Add(Me.pnlNaplata)
        Me.Name = "PracenjeProizvodnjeForm"
        Me.Text = "PracenjeProizvodnjeForm"
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        CType(Me.picLoading, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Panel5 As Panel
    Friend WithEvents Panel6 As Panel
    Friend WithEvents Panel7 As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents lblAktiviran As Label
    Friend WithEvents lblMatRezerviran As Label
    Friend WithEvents lblUIzradi As Label
    Friend WithEvents lblIzradaGotova As Label
    Friend WithEvents lblUMontazi As Label
    Friend WithEvents lblMontazaGotova As Label
    Friend WithEvents lblNaplata As Label
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents Panel9 As Panel
    Friend WithEvents pnlMatRezerviran As FlowLayoutPanel
    Friend WithEvents pnlUIzradi As FlowLayoutPanel
    Friend WithEvents pnlIzradaGotova As FlowLayoutPanel
    Friend WithEvents pnlUmontazi As FlowLayoutPanel
    Friend WithEvents pnlMontGotova As FlowLayoutPanel
    Friend WithEvents pnlNaplata As FlowLayoutPanel
    Friend WithEvents pnlAktiviran As FlowLayoutPanel
    Friend WithEvents picLoading As PictureBox
End Class
