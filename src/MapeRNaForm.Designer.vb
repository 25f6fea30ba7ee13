<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class MapeRNaForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MapeRNaForm))
        Me.dgvNalozi = New System.Windows.Forms.DataGridView()
        Me.lblPutDoMape = New System.Windows.Forms.Label()
        Me.btnOtvoriMapu = New System.Windows.Forms.Button()
        Me.btnObrisiMapu = New System.Windows.Forms.Button()
        Me.txtBrDok = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cmbStatus = New System.Windows.Forms.ComboBox()
        Me.btnOtvoriDetalje = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtBrPon = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtNaziv = New System.Windows.Forms.TextBox()
        Me.btnDodajDatoteke = New System.Windows.Forms.Button()
        Me.dgvDokumenti = New System.Windows.Forms.DataGridView()
        Me.gboxDokumenti = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnArhiviraj = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.btnKreirajMapu = New System.Windows.Forms.Button()
        Me.picLoading = New System.Windows.Forms.PictureBox()
        CType(Me.dgvNalozi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvDokumenti, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gboxDokumenti.SuspendLayout()
        CType(Me.picLoading, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvNalozi
        '
        Me.dgvNalozi.AllowUserToAddRows = False
        Me.dgvNalozi.AllowUserToDeleteRows = False
        Me.dgvNalozi.AllowUserToResizeRows = False
        Me.dgvNalozi.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvNalozi.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvNalozi.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvNalozi.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvNalozi.ColumnHeadersHeight = 30
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Bahnschrift", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvNalozi.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvNalozi.Location = New System.Drawing.Point(12, 76)
        Me.dgvNalozi.MultiSelect = False
        Me.dgvNalozi.Name = "dgvNalozi"
        Me.dgvNalozi.ReadOnly = True
        Me.dgvNalozi.RowHeadersVisible = False
        Me.dgvNalozi.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvNalozi.Size = New System.Drawing.Size(1463, 404)
        Me.dgvNalozi.TabIndex = 0
        '
        'lblPutDoMape
        '
        Me.lblPutDoMape.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblPutDoMape.AutoSize = True
        Me.lblPutDoMape.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblPutDoMape.Location = New System.Drawing.Point(2, 811)
        Me.lblPutDoMape.Name = "lblPutDoMape"
        Me.lblPutDoMape.Size = New System.Drawing.Size(76, 13)
        Me.lblPutDoMape.TabIndex = 3
        Me.lblPutDoMape.Text = """Put do Mape """
        '
        'btnOtvoriMapu
        '
        Me.btnOtvoriMapu.BackColor = System.Drawing.Color.Aquamarine
        Me.btnOtvoriMapu.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOtvoriMapu.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOtvoriMapu.Image = CType(resources.GetObject("btnOtvoriMapu.Image"), System.Drawing.Image)
        Me.btnOtvoriMapu.Location = New System.Drawing.Point(52, 22)
        Me.btnOtvoriMapu.Name = "btnOtvoriMapu"
        Me.btnOtvoriMapu.Size = New System.Drawing.Size(40, 40)
        Me.btnOtvoriMapu.TabIndex = 4
        Me.btnOtvoriMapu.UseVisualStyleBackColor = False
        '
        'btnObrisiMapu
        '
        Me.btnObrisiMapu.BackColor = System.Drawing.Color.LightCoral
        Me.btnObrisiMapu.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnObrisiMapu.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnObrisiMapu.Image = CType(resources.GetObject("btnObrisiMapu.Image"), System.Drawing.Image)
        Me.btnObrisiMapu.Location = New System.Drawing.Point(6, 22)
        Me.btnObrisiMapu.Name = "btnObrisiMapu"
        Me.btnObrisiMapu.Size = New System.Drawing.Size(40, 40)
        Me.btnObrisiMapu.TabIndex = 22
        Me.btnObrisiMapu.UseVisualStyleBackColor = False
        Me.btnObrisiMapu.Visible = False
        '
        'txtBrDok
        '
        Me.txtBrDok.Location = New System.Drawing.Point(159, 38)
        Me.txtBrDok.Name = "txtBrDok"
        Me.txtBrDok.Size = New System.Drawing.Size(92, 20)
        Me.txtBrDok.TabIndex = 23
        Me.txtBrDok.Tag = ""
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Panel1.Controls.Add(Me.cmbStatus)
        Me.Panel1.Controls.Add(Me.btnOtvoriDetalje)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.txtBrDok)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.txtBrPon)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.txtNaziv)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1487, 70)
        Me.Panel1.TabIndex = 24
        '
        'cmbStatus
        '
        Me.cmbStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStatus.FormattingEnabled = True
        Me.cmbStatus.Location = New System.Drawing.Point(355, 39)
        Me.cmbStatus.Name = "cmbStatus"
        Me.cmbStatus.Size = New System.Drawing.Size(121, 21)
        Me.cmbStatus.TabIndex = 36
        '
        'btnOtvoriDetalje
        '
        Me.btnOtvoriDetalje.Location = New System.Drawing.Point(580, 36)
        Me.btnOtvoriDetalje.Name = "btnOtvoriDetalje"
        Me.btnOtvoriDetalje.Size = New System.Drawing.Size(75, 23)
        Me.btnOtvoriDetalje.TabIndex = 29
        Me.btnOtvoriDetalje.Text = "Detalji"
        Me.btnOtvoriDetalje.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Bahnschrift", 12.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label7.Location = New System.Drawing.Point(14, 9)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(100, 19)
        Me.Label7.TabIndex = 26
        Me.Label7.Text = "Radni Nalozi"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(501, 17)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(41, 15)
        Me.Label6.TabIndex = 35
        Me.Label6.Text = "Kupac"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(390, 17)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(41, 15)
        Me.Label5.TabIndex = 34
        Me.Label5.Text = "Status"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(273, 17)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(49, 15)
        Me.Label4.TabIndex = 33
        Me.Label4.Text = "Ponuda"
        '
        'txtBrPon
        '
        Me.txtBrPon.Location = New System.Drawing.Point(257, 38)
        Me.txtBrPon.Name = "txtBrPon"
        Me.txtBrPon.Size = New System.Drawing.Size(92, 20)
        Me.txtBrPon.TabIndex = 29
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(164, 17)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(74, 15)
        Me.Label3.TabIndex = 32
        Me.Label3.Text = "Radni Nalog"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(97, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 15)
        Me.Label1.TabIndex = 24
        Me.Label1.Text = "Pretraži:"
        '
        'txtNaziv
        '
        Me.txtNaziv.Location = New System.Drawing.Point(482, 39)
        Me.txtNaziv.Name = "txtNaziv"
        Me.txtNaziv.Size = New System.Drawing.Size(92, 20)
        Me.txtNaziv.TabIndex = 30
        '
        'btnDodajDatoteke
        '
        Me.btnDodajDatoteke.BackColor = System.Drawing.Color.LightSkyBlue
        Me.btnDodajDatoteke.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDodajDatoteke.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDodajDatoteke.Image = CType(resources.GetObject("btnDodajDatoteke.Image"), System.Drawing.Image)
        Me.btnDodajDatoteke.Location = New System.Drawing.Point(98, 22)
        Me.btnDodajDatoteke.Name = "btnDodajDatoteke"
        Me.btnDodajDatoteke.Size = New System.Drawing.Size(40, 40)
        Me.btnDodajDatoteke.TabIndex = 28
        Me.btnDodajDatoteke.UseVisualStyleBackColor = False
        '
        'dgvDokumenti
        '
        Me.dgvDokumenti.AllowDrop = True
        Me.dgvDokumenti.AllowUserToAddRows = False
        Me.dgvDokumenti.AllowUserToResizeColumns = False
        Me.dgvDokumenti.AllowUserToResizeRows = False
        Me.dgvDokumenti.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvDokumenti.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvDokumenti.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.dgvDokumenti.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDokumenti.Location = New System.Drawing.Point(6, 68)
        Me.dgvDokumenti.MultiSelect = False
        Me.dgvDokumenti.Name = "dgvDokumenti"
        Me.dgvDokumenti.ReadOnly = True
        Me.dgvDokumenti.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvDokumenti.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDokumenti.Size = New System.Drawing.Size(449, 248)
        Me.dgvDokumenti.TabIndex = 27
        '
        'gboxDokumenti
        '
        Me.gboxDokumenti.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.gboxDokumenti.Controls.Add(Me.Label2)
        Me.gboxDokumenti.Controls.Add(Me.btnArhiviraj)
        Me.gboxDokumenti.Controls.Add(Me.Label8)
        Me.gboxDokumenti.Controls.Add(Me.dgvDokumenti)
        Me.gboxDokumenti.Controls.Add(Me.btnObrisiMapu)
        Me.gboxDokumenti.Controls.Add(Me.btnDodajDatoteke)
        Me.gboxDokumenti.Controls.Add(Me.btnOtvoriMapu)
        Me.gboxDokumenti.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.gboxDokumenti.Location = New System.Drawing.Point(12, 486)
        Me.gboxDokumenti.Name = "gboxDokumenti"
        Me.gboxDokumenti.Size = New System.Drawing.Size(635, 322)
        Me.gboxDokumenti.TabIndex = 28
        Me.gboxDokumenti.TabStop = False
        Me.gboxDokumenti.Text = "Dokumenti:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label2.Location = New System.Drawing.Point(563, 68)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(66, 167)
        Me.Label2.TabIndex = 38
        Me.Label2.Text = "I-25-xxxx" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "P-25-xxxx" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "N-25-xxxx" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "M" &
    "-25-xxxx" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Z-25-xxxx" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "A-25-xxxx" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "C" &
    "-25-xxxx" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "S-25-xxxx" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "L-25-xxxx" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "O" &
    "-25-xxxx" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "R-25-xxxx"
        '
        'btnArhiviraj
        '
        Me.btnArhiviraj.Location = New System.Drawing.Point(380, 22)
        Me.btnArhiviraj.Name = "btnArhiviraj"
        Me.btnArhiviraj.Size = New System.Drawing.Size(75, 40)
        Me.btnArhiviraj.TabIndex = 29
        Me.btnArhiviraj.Text = "Arhiviraj"
        Me.btnArhiviraj.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label8.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label8.Location = New System.Drawing.Point(461, 68)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(96, 167)
        Me.Label8.TabIndex = 37
        Me.Label8.Text = "Izmjera" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Ponuda" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Radni Nalog" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Materijal" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Rezna Lista" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Rezna Armatura" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Skice" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Stakla" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Paneli" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Otpremnica" &
    "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Račun"
        '
        'btnKreirajMapu
        '
        Me.btnKreirajMapu.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnKreirajMapu.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnKreirajMapu.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnKreirajMapu.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnKreirajMapu.Image = CType(resources.GetObject("btnKreirajMapu.Image"), System.Drawing.Image)
        Me.btnKreirajMapu.Location = New System.Drawing.Point(12, 486)
        Me.btnKreirajMapu.Name = "btnKreirajMapu"
        Me.btnKreirajMapu.Size = New System.Drawing.Size(40, 40)
        Me.btnKreirajMapu.TabIndex = 8
        Me.btnKreirajMapu.UseVisualStyleBackColor = False
        '
        'picLoading
        '
        Me.picLoading.Image = My.Resources.Resources.loading
        Me.picLoading.Location = New System.Drawing.Point(673, 241)
        Me.picLoading.Name = "picLoading"
        Me.picLoading.Size = New System.Drawing.Size(64, 64)
        Me.picLoading.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picLoading.TabIndex = 29
        Me.picLoading.TabStop = False
        Me.picLoading.Visible = False
        '
        'MapeRNaForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1487, 827)
        Me.Controls.Add(Me.picLoading)
        Me.Controls.Add(Me.btnKreirajMapu)
        Me.Controls.Add(Me.dgvNalozi)
        Me.Controls.Add(Me.gboxDokumenti)
        Me.Controls.Add(Me.lblPutDoMape)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "MapeRNaForm"
        Me.Text = "Kreiranje Radnih Naloga"
        CType(Me.dgvNalozi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.dgvDokumenti, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gboxDokumenti.ResumeLayout(False)
        Me.gboxDokumenti.PerformLayout()
        CType(Me.picLoading, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents dgvNalozi As DataGridView
    Friend WithEvents lblPutDoMape As Label
    Friend WithEvents btnOtvoriMapu As Button
    Friend WithEvents btnKreirajMapu As Button
    Friend WithEvents btnObrisiMapu As Button
    Friend WithEvents txtBrDok As TextBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents dgvDokumenti As DataGridView
    Friend WithEvents btnDodajDatoteke As Button
    Friend WithEvents gboxDokumenti As GroupBox
    Friend WithEvents btnOtvoriDetalje As Button
    Friend WithEvents txtBrPon As TextBox
    Friend WithEvents txtNaziv As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents btnArhiviraj As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents picLoading As PictureBox
    Friend WithEvents cmbStatus As ComboBox
End Class
