<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DetaljiNalogaForm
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
        Me.lblKupac = New System.Windows.Forms.Label()
        Me.dgvNarudzbaStatus = New System.Windows.Forms.DataGridView()
        Me.lblRadniNalog = New System.Windows.Forms.Label()
        Me.lblKreirao = New System.Windows.Forms.Label()
        Me.lblSerijeProfila = New System.Windows.Forms.Label()
        Me.gpInfo = New System.Windows.Forms.GroupBox()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.lblTelefon = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.gboxDokumenti = New System.Windows.Forms.GroupBox()
        Me.dgvDokumenti = New System.Windows.Forms.DataGridView()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtBiljeske = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        CType(Me.dgvNarudzbaStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gpInfo.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.gboxDokumenti.SuspendLayout()
        CType(Me.dgvDokumenti, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblKupac
        '
        Me.lblKupac.AutoSize = True
        Me.lblKupac.Location = New System.Drawing.Point(6, 26)
        Me.lblKupac.Name = "lblKupac"
        Me.lblKupac.Size = New System.Drawing.Size(38, 13)
        Me.lblKupac.TabIndex = 0
        Me.lblKupac.Text = "Kupac"
        '
        'dgvNarudzbaStatus
        '
        Me.dgvNarudzbaStatus.AllowUserToAddRows = False
        Me.dgvNarudzbaStatus.AllowUserToDeleteRows = False
        Me.dgvNarudzbaStatus.AllowUserToResizeRows = False
        Me.dgvNarudzbaStatus.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvNarudzbaStatus.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvNarudzbaStatus.BackgroundColor = System.Drawing.Color.White
        Me.dgvNarudzbaStatus.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvNarudzbaStatus.Location = New System.Drawing.Point(6, 21)
        Me.dgvNarudzbaStatus.MultiSelect = False
        Me.dgvNarudzbaStatus.Name = "dgvNarudzbaStatus"
        Me.dgvNarudzbaStatus.RowHeadersVisible = False
        Me.dgvNarudzbaStatus.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvNarudzbaStatus.Size = New System.Drawing.Size(763, 144)
        Me.dgvNarudzbaStatus.TabIndex = 1
        '
        'lblRadniNalog
        '
        Me.lblRadniNalog.AutoSize = True
        Me.lblRadniNalog.Location = New System.Drawing.Point(6, 48)
        Me.lblRadniNalog.Name = "lblRadniNalog"
        Me.lblRadniNalog.Size = New System.Drawing.Size(66, 13)
        Me.lblRadniNalog.TabIndex = 4
        Me.lblRadniNalog.Text = "Radni Nalog"
        '
        'lblKreirao
        '
        Me.lblKreirao.AutoSize = True
        Me.lblKreirao.Location = New System.Drawing.Point(6, 99)
        Me.lblKreirao.Name = "lblKreirao"
        Me.lblKreirao.Size = New System.Drawing.Size(40, 13)
        Me.lblKreirao.TabIndex = 6
        Me.lblKreirao.Text = "Kreirao"
        '
        'lblSerijeProfila
        '
        Me.lblSerijeProfila.AutoSize = True
        Me.lblSerijeProfila.Location = New System.Drawing.Point(6, 122)
        Me.lblSerijeProfila.Name = "lblSerijeProfila"
        Me.lblSerijeProfila.Size = New System.Drawing.Size(108, 13)
        Me.lblSerijeProfila.TabIndex = 10
        Me.lblSerijeProfila.Text = "Serije profila u nalogu"
        '
        'gpInfo
        '
        Me.gpInfo.BackColor = System.Drawing.Color.White
        Me.gpInfo.Controls.Add(Me.lblStatus)
        Me.gpInfo.Controls.Add(Me.lblKupac)
        Me.gpInfo.Controls.Add(Me.lblSerijeProfila)
        Me.gpInfo.Controls.Add(Me.lblRadniNalog)
        Me.gpInfo.Controls.Add(Me.lblTelefon)
        Me.gpInfo.Controls.Add(Me.lblKreirao)
        Me.gpInfo.Location = New System.Drawing.Point(12, 12)
        Me.gpInfo.Name = "gpInfo"
        Me.gpInfo.Size = New System.Drawing.Size(270, 266)
        Me.gpInfo.TabIndex = 29
        Me.gpInfo.TabStop = False
        Me.gpInfo.Text = "Info"
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblStatus.Font = New System.Drawing.Font("Calibri", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblStatus.Location = New System.Drawing.Point(6, 235)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(70, 25)
        Me.lblStatus.TabIndex = 11
        Me.lblStatus.Text = "STATUS"
        '
        'lblTelefon
        '
        Me.lblTelefon.AutoSize = True
        Me.lblTelefon.Location = New System.Drawing.Point(6, 73)
        Me.lblTelefon.Name = "lblTelefon"
        Me.lblTelefon.Size = New System.Drawing.Size(43, 13)
        Me.lblTelefon.TabIndex = 5
        Me.lblTelefon.Text = "Telefon"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.White
        Me.GroupBox2.Controls.Add(Me.dgvNarudzbaStatus)
        Me.GroupBox2.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(288, 278)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(775, 171)
        Me.GroupBox2.TabIndex = 31
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Narudžbe:"
        '
        'gboxDokumenti
        '
        Me.gboxDokumenti.BackColor = System.Drawing.Color.White
        Me.gboxDokumenti.Controls.Add(Me.dgvDokumenti)
        Me.gboxDokumenti.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.gboxDokumenti.Location = New System.Drawing.Point(288, 12)
        Me.gboxDokumenti.Name = "gboxDokumenti"
        Me.gboxDokumenti.Size = New System.Drawing.Size(499, 266)
        Me.gboxDokumenti.TabIndex = 33
        Me.gboxDokumenti.TabStop = False
        Me.gboxDokumenti.Text = "Dokumenti:"
        '
        'dgvDokumenti
        '
        Me.dgvDokumenti.AllowDrop = True
        Me.dgvDokumenti.AllowUserToAddRows = False
        Me.dgvDokumenti.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvDokumenti.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvDokumenti.BackgroundColor = System.Drawing.Color.White
        Me.dgvDokumenti.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDokumenti.Location = New System.Drawing.Point(6, 22)
        Me.dgvDokumenti.Name = "dgvDokumenti"
        Me.dgvDokumenti.ReadOnly = True
        Me.dgvDokumenti.RowHeadersVisible = False
        Me.dgvDokumenti.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDokumenti.Size = New System.Drawing.Size(487, 238)
        Me.dgvDokumenti.TabIndex = 27
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.White
        Me.GroupBox3.Controls.Add(Me.txtBiljeske)
        Me.GroupBox3.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(793, 12)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(270, 266)
        Me.GroupBox3.TabIndex = 34
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Bilješke:"
        '
        'txtBiljeske
        '
        Me.txtBiljeske.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBiljeske.Location = New System.Drawing.Point(6, 19)
        Me.txtBiljeske.Multiline = True
        Me.txtBiljeske.Name = "txtBiljeske"
        Me.txtBiljeske.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtBiljeske.Size = New System.Drawing.Size(258, 241)
        Me.txtBiljeske.TabIndex = 27
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 285)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 167)
        Me.Label1.TabIndex = 35
        Me.Label1.Text = "Izmjera" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Ponuda" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "" &
    "Radni Nalog" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Materijal" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Rezna Lista" &
    Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Rezna Armatura" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Skice" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Stakla" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Paneli" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Otpremnica" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Račun"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label2.Location = New System.Drawing.Point(114, 285)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(66, 167)
        Me.Label2.TabIndex = 36
        Me.Label2.Text = "I-25-xxxx" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "P-25-xxxx" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "N-25" &
    "-xxxx" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "M-25-xxxx" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Z-25-xxxx" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "A-25-xxxx" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "C-25-xxxx" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "S-25-xxxx" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "L-25-xxxx" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "O-25-xxxx" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "R-25-xxxx"
        '
        'DetaljiNalogaForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1075, 461)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.gboxDokumenti)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.gpInfo)
        Me.MaximizeBox = False
        Me.Name = "DetaljiNalogaForm"
        Me.Text = "Radni Nalog"
        CType(Me.dgvNarudzbaStatus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gpInfo.ResumeLayout(False)
        Me.gpInfo.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.gboxDokumenti.ResumeLayout(False)
        CType(Me.dgvDokumenti, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblKupac As Label
    Friend WithEvents dgvNarudzbaStatus As DataGridView
    Friend WithEvents lblRadniNalog As Label
    Friend WithEvents lblKreirao As Label
    Friend WithEvents lblSerijeProfila As Label
    Friend WithEvents gpInfo As GroupBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents gboxDokumenti As GroupBox
    Friend WithEvents dgvDokumenti As DataGridView
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents txtBiljeske As TextBox
    Friend WithEvents lblTelefon As Label
    Friend WithEvents lblStatus As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
End Class
