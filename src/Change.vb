Public Class Change

    ''' <summary>
    ''' The cell of WinCT_For_Wireless.DataGridView2 being edited when the caption is "Data".
    ''' </summary>
    Public Row As Integer
    Public Col As Integer

    Private Sub OK_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Btn.Click
        ' The caption set by the caller tells what is being edited.
        Select Case Me.Text
            Case "Data"
                WinCT_For_Wireless.DataGridView2(Col, Row).Value = TextBox1.Text
            Case "File Name"
                WinCT_For_Wireless.FileName.Text = TextBox1.Text
        End Select
        Me.Close()
    End Sub

End Class
