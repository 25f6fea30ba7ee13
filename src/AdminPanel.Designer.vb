<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class AdminPanel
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnUpravljanjeKorisnicima = New System.Windows.Forms.Button()
        Me.btnLogout = New System.Windows.Forms.Button()
        Me.btnRadniNalozi = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.Location = New System.Drawing.Point(44, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(225, 24)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Dobrodošli, Administrator!"
        '
        'btnUpravljanjeKorisnicima
        '
        Me.btnUpravljanjeKorisnicima.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnUpravljanjeKorisnicima.Location = New System.Drawing.Point(48, 79)
        Me.btnUpravljanjeKorisnicima.Name = "btnUpravljanjeKorisnicima"
        Me.btnUpravljanjeKorisnicima.Size = New System.Drawing.Size(236, 53)
        Me.btnUpravljanjeKorisnicima.TabIndex = 1
        Me.btnUpravljanjeKorisnicima.Text = "Upravljanje korisnicima"
        Me.btnUpravljanjeKorisnicima.UseVisualStyleBackColor = True
        '
        'btnLogout
        '
        Me.btnLogout.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnLogout.Location = New System.Drawing.Point(77, 161)
        Me.btnLogout.Name = "btnLogout"
        Me.btnLogout.Size = New System.Drawing.Size(177, 50)
        Me.btnLogout.TabIndex = 2
        Me.btnLogout.Text = "Odjava"
        Me.btnLogout.UseVisualStyleBackColor = True
        '
        'btnRadniNalozi
        '
        Me.btnRadniNalozi.Location = New System.Drawing.Point(416, 79)
        Me.btnRadniNalozi.Name = "btnRadniNalozi"
        Me.btnRadniNalozi.Size = New System.Drawing.Size(127, 53)
        Me.btnRadniNalozi.TabIndex = 3
        Me.btnRadniNalozi.Text = "Radni nalozi"
        Me.btnRadniNalozi.UseVisualStyleBackColor = True
        '
        'AdminPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.Controls.Add(Me.btnRadniNalozi)
        Me.Controls.Add(Me.btnLogout)
        Me.Controls.Add(Me.btnUpravljanjeKorisnicima)
        Me.Controls.Add(Me.Label1)
        Me.Name = "AdminPanel"
        Me.Text = "AdminPanel"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents btnUpravljanjeKorisnicima As Button
    Friend WithEvents btnLogout As Button
    Friend WithEvents btnRadniNalozi As Button
End Class
