' Builds a tile mosaic from a snapshot: the snapshot is shrunk to one pixel per tile, one byte of
' each pixel is matched against a palette of byte values, and the thumbnail at the matching index
' is drawn in a grid. Separator lines and a translucent copy of the snapshot can be added. The
' result replaces the caller's bitmap. picart_thumb and picart_color are indexed in parallel.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices


Module lib_PicArt


    ''' <summary>
    ''' Linear scan for the entry with the smallest absolute difference from c. Ties keep the lower
    ''' index. For example, palette {10, 50, 90} with c=70 gives differences 60, 20, 20 and returns
    ''' 1. The array needs at least one entry.
    ''' </summary>
    Public Function get_nearest_color(ByVal PicArtColor() As Byte, ByVal c As Byte) As Integer
        Dim m As Integer = 0
        Dim min_dif As Integer = CInt(PicArtColor(0)) - c
        If min_dif < 0 Then min_dif = -min_dif
        For n As Integer = 1 To PicArtColor.GetUpperBound(0)
            Dim dif As Integer = CInt(PicArtColor(n)) - c
            If dif < 0 Then dif = -dif
            If dif < min_dif Then
                m = n
                min_dif = dif
            End If
        Next
        Return m
    End Function


    Public Sub compose_PicArtThumb(ByRef snap_bmp As Bitmap, _
                                ByVal picart_thumb() As Bitmap, _
                                ByVal picart_color As Byte(), _
                                ByVal picart_canvas_width As Integer, _
                                ByVal picart_canvas_height As Integer, _
                                ByVal picart_thumb_width As Integer, _
                                ByVal picart_thumb_height As Integer, _
                                ByVal line_thick As Integer, _
                                ByVal line_color As System.Drawing.Color, _
                                ByVal alpha_int As Integer)
        If picart_color Is Nothing Then Exit Sub
        If picart_color.Length = 0 Then Exit Sub

        ' "/" gives a Double that is rounded into Integer, so 800/30 = 26.67 becomes 27 tiles
        ' across.
        Dim picart_x_axis As Integer = picart_canvas_width / picart_thumb_width
        Dim picart_y_axis As Integer = picart_canvas_height / picart_thumb_height

        Dim snap_bg As Bitmap = New Bitmap(picart_x_axis, picart_y_axis)
        Using g As Graphics = Graphics.FromImage(snap_bg)
            g.InterpolationMode = InterpolationMode.HighQualityBilinear
            g.DrawImage(snap_bmp, 0, 0, picart_x_axis, picart_y_axis)
        End Using

        Dim rect As New Rectangle(0, 0, picart_x_axis, picart_y_axis)
        ' New Bitmap(w, h) is 32bpp ARGB by default, so the locked rows hold 4 bytes per pixel.
        Dim bmp_data As BitmapData = snap_bg.LockBits(rect, ImageLockMode.ReadWrite, snap_bg.PixelFormat)
        Dim p As IntPtr = bmp_data.Scan0
        ' Bytes per pixel, e.g. stride 108 / width 27 = 4.
        Dim stride_to_pixel_rate As Integer = bmp_data.Stride / bmp_data.Width
        Dim cnt As Integer = picart_x_axis * picart_y_axis * stride_to_pixel_rate
        Dim pix(0 To cnt - 1) As Byte
        Dim snap_color(0 To picart_x_axis * picart_y_axis - 1) As Byte
        Marshal.Copy(p, pix, 0, cnt)
        ' Offset 2 selects the third byte of each pixel, which is red in GDI+'s BGRA memory order,
        ' so only red is compared with the palette.
        Dim src_position As Integer = 2
        Dim dst_position As Integer = 0
        For count As Integer = src_position To pix.Length - 1 Step stride_to_pixel_rate
            snap_color(dst_position) = pix(count)
            dst_position += 1
        Next
        snap_bg.UnlockBits(bmp_data)
        snap_bg.Dispose()

        Dim bg_lines_width As Integer = 0
        Dim bg_lines_height As Integer = 0
        If line_thick > 0 Then
            ' One line before each tile plus one after the last, e.g. 27 tiles with thickness 2
            ' add 56 pixels.
            bg_lines_width = picart_x_axis * line_thick + line_thick
            bg_lines_height = picart_y_axis * line_thick + line_thick
        Else
            ' Negative thickness becomes 0 so the tile offsets below stay inside the canvas.
            line_thick = 0
        End If
        Dim bg As Bitmap = New Bitmap(picart_canvas_width + bg_lines_width, picart_canvas_height + bg_lines_height)
        Dim g2 As Graphics = Graphics.FromImage(bg)
        g2.Clear(line_color)
        For py As Integer = 0 To picart_y_axis - 1
            For px As Integer = 0 To picart_x_axis - 1
                ' With thickness 2 and tile width 30, column 3 starts at 2 + 3*32 = 98.
                Dim x As Integer = line_thick + px * (line_thick + picart_thumb_width)
                Dim y As Integer = line_thick + py * (line_thick + picart_thumb_height)
                Dim w As Integer = picart_thumb_width
                Dim h As Integer = picart_thumb_height
                Dim c As Integer = get_nearest_color(picart_color, snap_color(py * picart_x_axis + px))
                g2.DrawImage(picart_thumb(c), x, y, w, h)
            Next
        Next

        ' alpha_int is a percentage. Matrix33 scales the overlay's alpha, and the overlay is
        ' stretched across the lines too.
        Dim alpha As Single = alpha_int / 100
        If alpha_int > 0 Then
            Dim cm As New ColorMatrix
            cm.Matrix00 = 1
            cm.Matrix11 = 1
            cm.Matrix22 = 1
            cm.Matrix33 = alpha
            cm.Matrix44 = 1
            Dim ia As New ImageAttributes
            ia.SetColorMatrix(cm)
            g2.DrawImage(snap_bmp, New Rectangle(0, 0, bg.Width, bg.Height), 0, 0, snap_bmp.Width, snap_bmp.Height, GraphicsUnit.Pixel, ia)
            ia.Dispose()
            ia = Nothing
        End If

        g2.Dispose()
        g2 = Nothing

        ' Because snap_bmp is ByRef, the input is disposed and the caller receives the new bitmap.
        snap_bmp.Dispose()
        snap_bmp = Nothing
        snap_bmp = bg

    End Sub


End Module
