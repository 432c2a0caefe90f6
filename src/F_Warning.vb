''' <summary>
''' Paints the system exclamation icon at the picture box's top-left corner and closes the form when
''' OK is clicked.
''' </summary>
Public Class F_Warning

    Private Sub OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OK.Click
        Me.Close()
    End Sub

    Private Sub PictureBox1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBox1.Paint
        e.Graphics.DrawIcon(System.Drawing.SystemIcons.Exclamation, 0, 0)
    End Sub
End Class
