' Makes a CheckBox look like a flat toggle button with a gray border, colored light green with
' black text when checked and in system colors otherwise.
Imports System.Windows.Forms

Public Class chkboje

    Private Sub PostaviStilCheckButton(chk As CheckBox)
        chk.Appearance = Appearance.Button
        chk.FlatStyle = FlatStyle.Flat
        chk.FlatAppearance.BorderSize = 1
        chk.FlatAppearance.BorderColor = Drawing.Color.Gray

        ' The colors come from Checked at the time of the call, so they stay as they are until
        ' this method runs again.
        If chk.Checked Then
            chk.BackColor = Drawing.Color.LightGreen
            chk.ForeColor = Drawing.Color.Black
        Else
            chk.BackColor = SystemColors.Control
            chk.ForeColor = SystemColors.ControlText
        End If
    End Sub

End Class
