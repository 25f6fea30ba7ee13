<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class KanbanKartica
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.lblKupac = New System.Windows.Forms.Label()
        Me.lblPonuda = New System.Windows.Forms.Label()
        Me.lblNalog = New System.Windows.Forms.Label()
        Me.lblKreirano = New System.Windows.Forms.Label()
        Me.lblUgradnja = New System.Windows.Forms.Label()
        Me.lblUgradnjaIkona = New System.Windows.Forms.Label()
        Me.lblPlaceno = New System.Windows.Forms.Label()
        Me.lblRadniNalog = New System.Windows.Forms.Label()
        Me.lblPonudaT = New System.Windows.Forms.Label()
        Me.lblKreiranoT = New System.Windows.Forms.Label()
        Me.ProgressPlaceno = New System.Windows.Forms.ProgressBar()
        Me.lblPostotak = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblKupac
        '
        Me.lblKupac.AutoSize = True
        Me.lblKupac.BackColor = System.Drawing.Color.Transparent
        Me.lblKupac.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblKupac.Font = New System.Drawing.Font("Bahnschrift", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblKupac.ForeColor = System.Drawing.Color.FromArgb(CType(CType(13, Byte), Integer), CType(CType(99, Byte), Integer), CType(CType(143, Byte), Integer))
        Me.lblKupac.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.lblKupac.Location = New System.Drawing.Point(2, 4)
        Me.lblKupac.MaximumSize = New System.Drawing.Size(150, 0)
        Me.lblKupac.Name = "lblKupac"
        Me.lblKupac.Size = New System.Drawing.Size(41, 14)
        Me.lblKupac.TabIndex = 0
        Me.lblKupac.Text = "Kupac"
        Me.lblKupac.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblPonuda
        '
        Me.lblPonuda.AutoSize = True
        Me.lblPonuda.BackColor = System.Drawing.Color.Transparent
        Me.lblPonuda.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblPonuda.ForeColor = System.Drawing.Color.FromArgb(CType(CType(34, Byte), Integer), CType(CType(34, Byte), Integer), CType(CType(34, Byte), Integer))
        Me.lblPonuda.Location = New System.Drawing.Point(67, 51)
        Me.lblPonuda.Name = "lblPonuda"
        Me.lblPonuda.Size = New System.Drawing.Size(46, 13)
        Me.lblPonuda.TabIndex = 1
        Me.lblPonuda.Text = "25-0235"
        '
        'lblNalog
        '
        Me.lblNalog.AutoSize = True
        Me.lblNalog.BackColor = System.Drawing.Color.Transparent
        Me.lblNalog.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblNalog.ForeColor = System.Drawing.Color.FromArgb(CType(CType(34, Byte), Integer), CType(CType(34, Byte), Integer), CType(CType(34, Byte), Integer))
        Me.lblNalog.Location = New System.Drawing.Point(67, 35)
        Me.lblNalog.Name = "lblNalog"
        Me.lblNalog.Size = New System.Drawing.Size(46, 13)
        Me.lblNalog.TabIndex = 2
        Me.lblNalog.Text = "25-0111"
        '
        'lblKreirano
        '
        Me.lblKreirano.AutoSize = True
        Me.lblKreirano.BackColor = System.Drawing.Color.Transparent
        Me.lblKreirano.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblKreirano.ForeColor = System.Drawing.Color.FromArgb(CType(CType(34, Byte), Integer), CType(CType(34, Byte), Integer), CType(CType(34, Byte), Integer))
        Me.lblKreirano.Location = New System.Drawing.Point(67, 67)
        Me.lblKreirano.Name = "lblKreirano"
        Me.lblKreirano.Size = New System.Drawing.Size(64, 13)
        Me.lblKreirano.TabIndex = 3
        Me.lblKreirano.Text = "15.12.2025."
        '
        'lblUgradnja
        '
        Me.lblUgradnja.AutoSize = True
        Me.lblUgradnja.BackColor = System.Drawing.Color.Transparent
        Me.lblUgradnja.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblUgradnja.ForeColor = System.Drawing.Color.FromArgb(CType(CType(34, Byte), Integer), CType(CType(34, Byte), Integer), CType(CType(34, Byte), Integer))
        Me.lblUgradnja.Location = New System.Drawing.Point(2, 83)
        Me.lblUgradnja.Name = "lblUgradnja"
        Me.lblUgradnja.Size = New System.Drawing.Size(53, 13)
        Me.lblUgradnja.TabIndex = 4
        Me.lblUgradnja.Text = "Ugradnja:"
        '
        'lblUgradnjaIkona
        '
        Me.lblUgradnjaIkona.AutoSize = True
        Me.lblUgradnjaIkona.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblUgradnjaIkona.ForeColor = System.Drawing.Color.FromArgb(CType(CType(34, Byte), Integer), CType(CType(34, Byte), Integer), CType(CType(34, Byte), Integer))
        Me.lblUgradnjaIkona.Location = New System.Drawing.Point(65, 81)
        Me.lblUgradnjaIkona.Name = "lblUgradnjaIkona"
        Me.lblUgradnjaIkona.Size = New System.Drawing.Size(16, 18)
        Me.lblUgradnjaIkona.TabIndex = 5
        Me.lblUgradnjaIkona.Text = "X"
        '
        'lblPlaceno
        '
        Me.lblPlaceno.AutoSize = True
        Me.lblPlaceno.BackColor = System.Drawing.Color.Transparent
        Me.lblPlaceno.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblPlaceno.ForeColor = System.Drawing.Color.FromArgb(CType(CType(34, Byte), Integer), CType(CType(34, Byte), Integer), CType(CType(34, Byte), Integer))
        Me.lblPlaceno.Location = New System.Drawing.Point(2, 99)
        Me.lblPlaceno.Name = "lblPlaceno"
        Me.lblPlaceno.Size = New System.Drawing.Size(48, 13)
        Me.lblPlaceno.TabIndex = 7
        Me.lblPlaceno.Text = "Plaćeno:"
        '
        'lblRadniNalog
        '
        Me.lblRadniNalog.AutoSize = True
        Me.lblRadniNalog.BackColor = System.Drawing.Color.Transparent
        Me.lblRadniNalog.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblRadniNalog.ForeColor = System.Drawing.Color.FromArgb(CType(CType(34, Byte), Integer), CType(CType(34, Byte), Integer), CType(CType(34, Byte), Integer))
        Me.lblRadniNalog.Location = New System.Drawing.Point(2, 35)
        Me.lblRadniNalog.Name = "lblRadniNalog"
        Me.lblRadniNalog.Size = New System.Drawing.Size(66, 13)
        Me.lblRadniNalog.TabIndex = 8
        Me.lblRadniNalog.Text = "Radni Nalog:"
        '
        'lblPonudaT
        '
        Me.lblPonudaT.AutoSize = True
        Me.lblPonudaT.BackColor = System.Drawing.Color.Transparent
        Me.lblPonudaT.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblPonudaT.ForeColor = System.Drawing.Color.FromArgb(CType(CType(34, Byte), Integer), CType(CType(34, Byte), Integer), CType(CType(34, Byte), Integer))
        Me.lblPonudaT.Location = New System.Drawing.Point(2, 51)
        Me.lblPonudaT.Name = "lblPonudaT"
        Me.lblPonudaT.Size = New System.Drawing.Size(46, 13)
        Me.lblPonudaT.TabIndex = 9
        Me.lblPonudaT.Text = "Ponuda:"
        '
        'lblKreiranoT
        '
        Me.lblKreiranoT.AutoSize = True
        Me.lblKreiranoT.BackColor = System.Drawing.Color.Transparent
        Me.lblKreiranoT.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblKreiranoT.ForeColor = System.Drawing.Color.FromArgb(CType(CType(34, Byte), Integer), CType(CType(34, Byte), Integer), CType(CType(34, Byte), Integer))
        Me.lblKreiranoT.Location = New System.Drawing.Point(2, 67)
        Me.lblKreiranoT.Name = "lblKreiranoT"
        Me.lblKreiranoT.Size = New System.Drawing.Size(51, 13)
        Me.lblKreiranoT.TabIndex = 10
        Me.lblKreiranoT.Text = "Kreirano:"
        '
        'ProgressPlaceno
        '
        Me.ProgressPlaceno.BackColor = System.Drawing.Color.White
        Me.ProgressPlaceno.ForeColor = System.Drawing.Color.RoyalBlue
        Me.ProgressPlaceno.Location = New System.Drawing.Point(88, 106)
        Me.ProgressPlaceno.Name = "ProgressPlaceno"
        Me.ProgressPlaceno.Size = New System.Drawing.Size(40, 5)
        Me.ProgressPlaceno.Step = 1
        Me.ProgressPlaceno.TabIndex = 11
        '
        'lblPostotak
        '
        Me.lblPostotak.AutoSize = True
        Me.lblPostotak.BackColor = System.Drawing.Color.Transparent
        Me.lblPostotak.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblPostotak.ForeColor = System.Drawing.Color.FromArgb(CType(CType(34, Byte), Integer), CType(CType(34, Byte), Integer), CType(CType(34, Byte), Integer))
        Me.lblPostotak.Location = New System.Drawing.Point(67, 102)
        Me.lblPostotak.Name = "lblPostotak"
        Me.lblPostotak.Size = New System.Drawing.Size(20, 13)
        Me.lblPostotak.TabIndex = 12
        Me.lblPostotak.Text = "Da"
        '
        'KanbanKartica
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.lblPostotak)
        Me.Controls.Add(Me.ProgressPlaceno)
        Me.Controls.Add(Me.lblKreiranoT)
        Me.Controls.Add(Me.lblPonudaT)
        Me.Controls.Add(Me.lblRadniNalog)
        Me.Controls.Add(Me.lblPlaceno)
        Me.Controls.Add(Me.lblUgradnjaIkona)
        Me.Controls.Add(Me.lblUgradnja)
        Me.Controls.Add(Me.lblKreirano)
        Me.Controls.Add(Me.lblNalog)
        Me.Controls.Add(Me.lblPonuda)
        Me.Controls.Add(Me.lblKupac)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Bahnschrift", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Margin = New System.Windows.Forms.Padding(5)
        Me.Name = "KanbanKartica"
        Me.Padding = New System.Windows.Forms.Padding(5)
        Me.Size = New System.Drawing.Size(170, 126)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblKupac As Label
    Friend WithEvents lblPonuda As Label
    Friend WithEvents lblNalog As Label
    Friend WithEvents lblKreirano As Label
    Friend WithEvents lblUgradnja As Label
    Friend WithEvents lblUgradnjaIkona As Label
    Friend WithEvents lblPlaceno As Label
    Friend WithEvents lblRadniNalog As Label
    Friend WithEvents lblPonudaT As Label
    Friend WithEvents lblKreiranoT As Label
    Friend WithEvents ProgressPlaceno As ProgressBar
    Friend WithEvents lblPostotak As Label
End Class
