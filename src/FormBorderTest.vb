''' <summary>
''' Draws text with an outline directly onto PictureBox1's surface. Each string is built as a
''' GraphicsPath, stroked with a pen for the border, then filled. Button1 calls disp_compose_font
''' once for each position 1 to 5. disp_compose_font adds a position label, builds the font, colours
''' and drawing surface, and hands them to draw_string2, which measures the text and places it in a
''' corner or the centre. Drawing goes through CreateGraphics, so the picture box does not keep it
''' when it repaints.
''' </summary>
Public Class FormBorderTest
    ''' <summary>
    ''' Draws s at the top-left of PictureBox1 in a 16-point font, with a 1-wide black outline and a
    ''' white fill; an empty s draws nothing.
    ''' </summary>
    Public Sub disp_font(Optional ByVal s As String = "")
        'デバイスコンテキストを取得
        Dim g As Graphics = Me.PictureBox1.CreateGraphics

        '初期表示用フォントを作成

        Dim fnt As New Font("MS UI Gothic", 16, FontStyle.Regular)

        Dim gra_path As New Drawing2D.GraphicsPath
        'ピクセルポイントに変換
        Dim fnt_size As Single
        ' AddString takes the em size in drawing units rather than points, so the font's point
        ' size is converted through PointsToPageUnits with the target Graphics first.
        fnt_size = PointsToPageUnits(g, fnt)
        'スムージングモード
        g.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        'パスに文字列とフォントを追加
        gra_path.AddString(s, fnt.FontFamily, fnt.Style, fnt_size, New PointF(0, 0), New StringFormat)

        '描画色
        Dim MyColor As Color = Color.Black
        Dim Mybrush As Brush = New SolidBrush(MyColor)
        '白
        Dim MyBGbrush As Brush = New SolidBrush(Color.White)
        Dim pen As New Pen(Mybrush, 1)

        g.DrawPath(pen, gra_path)
        ' The fill runs after the outline, so the white covers the inner half of the pen stroke
        ' and only the outer half of the black edge stays visible.
        g.FillPath(MyBGbrush, gra_path)

        'Disposeする
        gra_path.Dispose()
        fnt.Dispose()
        Mybrush.Dispose()
        MyBGbrush.Dispose()
        pen.Dispose()
        g.Dispose()
    End Sub

    ''' <summary>
    ''' Measures mes as a path at the origin, picks a start point from pos and disp_size, then
    ''' builds the path again at that point and outlines and fills it. g must still be open; the
    ''' caller disposes it and fnt.
    ''' </summary>
    Sub draw_string2(ByRef disp_size As Size, ByRef g As Graphics, ByVal fnt As System.Drawing.Font, ByVal color As Color, ByVal mes As String, ByVal pos As Integer, ByVal border_color As Color, ByVal border_width As Integer)
        '文字列描画
        'g                  デバイスコンテキスト
        'fnt                フォント
        'color              色
        'mes                描画する文字列
        'pos                描画位置(1:左上 2:左下 3 右上 4右下 5中央)
        'border_color       外枠の色
        'border_width       外枠の太さ


        Dim initial_x As Single '描画基点
        Dim initial_y As Single
        Dim margin_w As Single = 12 '画面端との使用間隔
        Dim margin_h As Single = 4  '画面端との使用間隔

        Dim Mybrush As Brush = New SolidBrush(color)
        Dim Borderbrush As Brush = New SolidBrush(border_color)

        '使用するフォントサイズをピクセル単位にする
        Dim font_pix_size As Single = PointsToPageUnits(g, fnt)

        Dim one_rect As New RectangleF
        initial_x = 0
        initial_y = 0

        Dim String_size As New SizeF
        Dim measure_path As New Drawing2D.GraphicsPath
        Dim bounds As New RectangleF
        bounds.X = 0
        bounds.Y = 0
        measure_path.AddString(mes, fnt.FontFamily, fnt.Style, font_pix_size, New PointF(0, 0), New StringFormat)
        '文字列の外接する長方形を取得する
        bounds = measure_path.GetBounds
        String_size.Width = bounds.Width
        String_size.Height = bounds.Height

        measure_path.Dispose()

        '描画位置に応じて描画基点を決める
        Select Case pos
            Case 1
                one_rect = New RectangleF(0, 0, String_size.Width, String_size.Height)
                initial_x = 0
                initial_y = 0

            Case 2
                one_rect = New RectangleF(0, disp_size.Height - String_size.Height, String_size.Width, String_size.Height)
                initial_x = 0
                ' The margin is applied only on the bottom and right edges; for example, height
                ' 480 and text height 30 give y = 480 - 30 - 4 = 446.
                initial_y = disp_size.Height - String_size.Height - margin_h

            Case 3
                one_rect = New RectangleF(disp_size.Width - String_size.Width, 0, String_size.Width, String_size.Height)
                initial_x = disp_size.Width - String_size.Width - margin_w
                initial_y = 0

            Case 4
                one_rect = New RectangleF(disp_size.Width - String_size.Width, disp_size.Height - String_size.Height, String_size.Width, String_size.Height)
                initial_x = disp_size.Width - String_size.Width - margin_w
                initial_y = disp_size.Height - String_size.Height - margin_h

            Case 5
                one_rect = New RectangleF((disp_size.Width - String_size.Width) / 2, (disp_size.Height - String_size.Height) / 2, String_size.Width, String_size.Height)
                ' Centred with no margins; e.g. width 632 and text width 200 give x = 216.
                initial_x = (disp_size.Width - String_size.Width) / 2
                initial_y = (disp_size.Height - String_size.Height) / 2
        End Select
        'FontFamilyオブジェクトとフォントスタイル、ピクセル単位で指定したフォントサイズ、描画基点座標を
        '指定してpathにパス追加。
        Dim gra_path As New System.Drawing.Drawing2D.GraphicsPath
        g.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        ' Same font and size as the measuring path, so the measured size matches what is drawn.
        gra_path.AddString(mes, fnt.FontFamily, fnt.Style, font_pix_size, New PointF(initial_x, initial_y), New StringFormat)

        'フォントの外枠を描画するための枠ペン
        Dim pen As New System.Drawing.Pen(Borderbrush, border_width)
        '外枠を書く
        g.DrawPath(pen, gra_path)
        '内部を塗りつぶす
        g.FillPath(Mybrush, gra_path)

        gra_path.Dispose()
        Borderbrush.Dispose()
        Mybrush.Dispose()
        pen.Dispose()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Each call opens its own Graphics on the same picture box, so all five labels end up on
        ' one surface.
        For i As Integer = 1 To 5
            disp_compose_font("これは場所を表す文字列です", i)
        Next
    End Sub

    Sub disp_compose_font(ByVal place As String, ByVal place_pos As Integer)
        '(place_pos 1:左上 2:左下 3 右上 4右下 5中央)
        Dim color As Color = Color.White
        ' The unit is set to points explicitly, so draw_string2's conversion gives a consistent
        ' pixel size.
        Dim fnt As Font = New Font("MS UI Gothic", 18, FontStyle.Regular, GraphicsUnit.Point)
        Dim disp_size As Size = New Size(Me.PictureBox1.Width, Me.PictureBox1.Height)
        Dim g As Graphics = PictureBox1.CreateGraphics()

        ' Appends a position label matching draw_string2's pos codes; other values leave the text
        ' unchanged.
        Select Case place_pos
            Case 1
                place = place & "(左上)"
            Case 2
                place = place & "(左下)"
            Case 3
                place = place & "(右上)"
            Case 4
                place = place & "(右下)"
            Case 5
                place = place & "(中央)"
        End Select

        Dim border_color As Color = Color.Black
        Dim width As Integer = 2
        ' White text with a black border 2 wide.
        draw_string2(disp_size, g, fnt, color, place, place_pos, border_color, width)
        g.Dispose()
        fnt.Dispose()

    End Sub

    Private Sub FormBorderTest_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
