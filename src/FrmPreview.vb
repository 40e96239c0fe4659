''' <summary>
''' 撮影画像のプレビュー: shows one picture and closes itself after the given seconds (0: stays
''' until closed). The window owns the picture and disposes it on closing.
''' </summary>
Public Class FrmPreview

    Public Sub show_picture(ByVal bmp As Bitmap, ByVal title As String, ByVal close_sec As Integer)
        PictureBox1.Image = bmp
        Me.Text = title
        Me.ClientSize = bmp.Size
        If close_sec > 0 Then
            Timer1.Interval = close_sec * 1000
            Timer1.Enabled = True
        End If
        Me.Show()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        Me.Close()
    End Sub

    Private Sub FrmPreview_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Timer1.Enabled = False
        If Not PictureBox1.Image Is Nothing Then
            PictureBox1.Image.Dispose()
            PictureBox1.Image = Nothing
        End If
    End Sub
End Class
