<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class KorisniciForm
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
        Me.dgvKorisnici = New System.Windows.Forms.DataGridView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtUsername = New System.Windows.Forms.TextBox()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.cmbRole = New System.Windows.Forms.ComboBox()
        Me.btnDodaj = New System.Windows.Forms.Button()
        Me.btnUredi = New System.Windows.Forms.Button()
        Me.btnObrisi = New System.Windows.Forms.Button()
        Me.btnSpremiAvatar = New System.Windows.Forms.Button()
        Me.btnOdaberiAvatar = New System.Windows.Forms.Button()
        Me.picAvatar = New System.Windows.Forms.PictureBox()
        CType(Me.dgvKorisnici, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAvatar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvKorisnici
        '
        Me.dgvKorisnici.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvKorisnici.Dock = System.Windows.Forms.DockStyle.Top
        Me.dgvKorisnici.Location = New System.Drawing.Point(0, 0)
        Me.dgvKorisnici.Name = "dgvKorisnici"
        Me.dgvKorisnici.Size = New System.Drawing.Size(800, 250)
        Me.dgvKorisnici.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(511, 272)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Korisničko ime"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(514, 309)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(44, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Lozinka"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(517, 357)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(35, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Uloga"
        '
        'txtUsername
        '
        Me.txtUsername.Location = New System.Drawing.Point(624, 272)
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.Size = New System.Drawing.Size(100, 20)
        Me.txtUsername.TabIndex = 4
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(624, 309)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.Size = New System.Drawing.Size(100, 20)
        Me.txtPassword.TabIndex = 5
        '
        'cmbRole
        '
        Me.cmbRole.FormattingEnabled = True
        Me.cmbRole.Location = New System.Drawing.Point(624, 357)
        Me.cmbRole.Name = "cmbRole"
        Me.cmbRole.Size = New System.Drawing.Size(121, 21)
        Me.cmbRole.TabIndex = 6
        '
        'btnDodaj
        '
        Me.btnDodaj.Location = New System.Drawing.Point(411, 409)
        Me.btnDodaj.Name = "btnDodaj"
        Me.btnDodaj.Size = New System.Drawing.Size(75, 23)
        Me.btnDodaj.TabIndex = 7
        Me.btnDodaj.Text = "Dodaj"
        Me.btnDodaj.UseVisualStyleBackColor = True
        '
        'btnUredi
        '
        Me.btnUredi.Location = New System.Drawing.Point(514, 409)
        Me.btnUredi.Name = "btnUredi"
        Me.btnUredi.Size = New System.Drawing.Size(75, 23)
        Me.btnUredi.TabIndex = 8
        Me.btnUredi.Text = "Uredi"
        Me.btnUredi.UseVisualStyleBackColor = True
        '
        'btnObrisi
        '
        Me.btnObrisi.Location = New System.Drawing.Point(624, 409)
        Me.btnObrisi.Name = "btnObrisi"
        Me.btnObrisi.Size = New System.Drawing.Size(75, 23)
        Me.btnObrisi.TabIndex = 9
        Me.btnObrisi.Text = "Obriši"
        Me.btnObrisi.UseVisualStyleBackColor = True
        '
        'btnSpremiAvatar
        '
        Me.btnSpremiAvatar.Location = New System.Drawing.Point(215, 388)
        Me.btnSpremiAvatar.Name = "btnSpremiAvatar"
        Me.btnSpremiAvatar.Size = New System.Drawing.Size(115, 23)
        Me.btnSpremiAvatar.TabIndex = 12
        Me.btnSpremiAvatar.Text = "Spremi Avatar"
        Me.btnSpremiAvatar.UseVisualStyleBackColor = True
        '
        'btnOdaberiAvatar
        '
        Me.btnOdaberiAvatar.Location = New System.Drawing.Point(46, 388)
        Me.btnOdaberiAvatar.Name = "btnOdaberiAvatar"
        Me.btnOdaberiAvatar.Size = New System.Drawing.Size(109, 23)
        Me.btnOdaberiAvatar.TabIndex = 11
        Me.btnOdaberiAvatar.Text = "Odaberi Avatar"
        Me.btnOdaberiAvatar.UseVisualStyleBackColor = True
        '
        'picAvatar
        '
        Me.picAvatar.Location = New System.Drawing.Point(125, 274)
        Me.picAvatar.Name = "picAvatar"
        Me.picAvatar.Size = New System.Drawing.Size(116, 96)
        Me.picAvatar.TabIndex = 10
        Me.picAvatar.TabStop = False
        '
        'KorisniciForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.Controls.Add(Me.btnSpremiAvatar)
        Me.Controls.Add(Me.btnOdaberiAvatar)
        Me.Controls.Add(Me.picAvatar)
        Me.Controls.Add(Me.btnObrisi)
        Me.Controls.Add(Me.btnUredi)
        Me.Controls.Add(Me.btnDodaj)
        Me.Controls.Add(Me.cmbRole)
        Me.Controls.Add(Me.txtPassword)
        Me.Controls.Add(Me.txtUsername)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.dgvKorisnici)
        Me.Name = "KorisniciForm"
        Me.Text = "KorisniciForm"
        CType(Me.dgvKorisnici, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAvatar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents dgvKorisnici As DataGridView
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents txtUsername As TextBox
    Friend WithEvents txtPassword As TextBox
    Friend WithEvents cmbRole As ComboBox
    Friend WithEvents btnDodaj As Button
    Friend WithEvents btnUredi As Button
    Friend WithEvents btnObrisi As Button
    Friend WithEvents btnSpremiAvatar As Button
    Friend WithEvents btnOdaberiAvatar As Button
    Friend WithEvents picAvatar As PictureBox
End Class
