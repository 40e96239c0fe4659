''' <summary>
''' Compares two frames to decide whether something in the picture has changed. Pixels come in one
''' of two ways: as a sampled grid of Color values from read_picture, or as packed 32-bit ARGB
''' integers that bitmap2xx copies from a rectangle. The diff and check functions count the
''' positions whose colour distance reaches a threshold, and report a change when that count reaches
''' a required number of points. The module-level detect_moving_flag picks which required count
''' applies, and each check clears the caller's Hashtable and refills it with the thresholds and
''' counts it used. diff_image_xx_bmp runs the packed check once per enabled area and succeeds when
''' any area changes.
''' </summary>
Module DetectMoving

    ''' <summary>
    ''' 全画面のIntensityを指定解像度で取得
    ''' </summary>
    ''' <param name="bmp">対象のビットマップ</param>
    ''' <param name="condition">条件クラス</param>
    ''' <param name="arr">イメージの一部を抜き出した配列</param>
    Public Sub read_picture(bmp As Bitmap, condition As DetectCondition, ByRef arr() As Color)
        Dim stride As Integer
        Dim bmpData As Drawing.Imaging.BitmapData
        Dim height As Integer
        Dim width As Integer
        Dim pt As IntPtr
        Dim rect As Drawing.Rectangle
        Dim pos_x As Integer
        Dim pos_y As Integer
        Dim offset_x As Double
        Dim offset_y As Double
        Dim bpp As Integer
        Dim r As Integer
        Dim g As Integer
        Dim b As Integer
        '------------------------------------------------------
        'LockBits〜UnlockBitsブロックでデータを扱う
        '取得した配列のパレットの順番はB-G-Rに注意(R-G-Bではない)
        '------------------------------------------------------
        Dim c_width = condition.width
        Dim c_height = condition.height
        width = bmp.Width
        height = bmp.Height
        ' offset_x is the cell width in pixels as a Double. For a 640-pixel image and
        ' condition.width 64 it is 10, so columns 9, 19, ... 639 are sampled: the last pixel of
        ' each cell, and never column 0.
        offset_x = width / c_width
        offset_y = height / c_height
        rect = New Rectangle(0, 0, width, height)
        ' Locking with Format32bppArgb gives a buffer of 4 bytes per pixel whatever the bitmap's
        ' stored format, which the stride and bpp arithmetic below relies on.
        bmpData = bmp.LockBits(rect,
            Drawing.Imaging.ImageLockMode.ReadWrite,
            Drawing.Imaging.PixelFormat.Format32bppArgb)

        pt = bmpData.Scan0                                      '配列の先頭へのポインタを取得する
        stride = bmpData.Stride                                 '一行のデータの長さ(通常、4の倍数=ビット数の4の倍数)
        ' With 32bpp data the stride is width*4, so bpp comes out as 4, the byte step from one
        ' pixel to the next.
        bpp = stride / bmpData.Width                            '次の点への移動が可能な幅
        Dim idx As Integer = 0
        For j = 1 To c_height
            ' Subtracting 1 turns the cell's end position into a zero-based row, which is then
            ' scaled by stride into a byte offset.
            pos_y = CInt(Int(offset_y * j)) - 1
            pos_y = stride * pos_y
            For i = 1 To c_width
                pos_x = CInt(Int(offset_x * i)) - 1
                pos_x = pos_y + pos_x * bpp
                ' Bytes +0, +1 and +2 are blue, green and red; the alpha byte at +3 is not read,
                ' so the stored Color is opaque.
                b = System.Runtime.InteropServices.Marshal.ReadByte(pt, pos_x + 0)
                g = System.Runtime.InteropServices.Marshal.ReadByte(pt, pos_x + 1)
                r = System.Runtime.InteropServices.Marshal.ReadByte(pt, pos_x + 2)
                ' arr must hold at least c_width*c_height entries; it is filled row by row, so
                ' grid cell (i, j) lands at index (j-1)*c_width + (i-1).
                arr(idx) = Color.FromArgb(r, g, b)
                idx = idx + 1
            Next
        Next
        bmp.UnlockBits(bmpData)
    End Sub

    ''' <summary>
    ''' 指定領域をIntArray形式で取得
    ''' </summary>
    ''' <param name="bmp">対象のビットマップ</param>
    ''' <param name="condition">条件クラス</param>
    ''' <param name="arr">イメージの一部を抜き出した配列</param>
    Public Function bitmap2xx(bmp As Bitmap, condition As DetectCondition, ByRef arr As Integer()) As Boolean
        Dim stride As Integer
        Dim bmpData As Drawing.Imaging.BitmapData
        Dim height As Integer
        Dim width As Integer
        Dim pt As IntPtr
        Dim rect As Drawing.Rectangle
        Dim bpp As Integer
        Dim pos_x As Integer
        Dim pos_y As Integer
        Dim myArea As Drawing.Rectangle
        Dim idx As Integer
        Dim j As Integer
        Dim i As Integer
        '------------------------------------------------------
        'LockBits〜UnlockBitsブロックでデータを扱う
        '取得した配列のパレットの順番はB-G-R-Aとして取得（但し使用するのはB-G-Rのみ）
        '------------------------------------------------------
        width = bmp.Width
        height = bmp.Height
        ' The rectangle returned by condition_area is used below in absolute bitmap coordinates.
        myArea = condition_area(condition, width, height)
        ' The caller must size arr to exactly the area's pixel count; on a mismatch nothing is
        ' locked or written and False comes back.
        If arr.Length <> (myArea.Width * myArea.Height) Then
            Return False
        End If
        rect = New Rectangle(0, 0, width, height)
        bmpData = bmp.LockBits(rect,
            Drawing.Imaging.ImageLockMode.ReadWrite,
            Drawing.Imaging.PixelFormat.Format32bppArgb)

        pt = bmpData.Scan0                                      '配列の先頭へのポインタを取得する
        stride = bmpData.Stride                                 '一行のデータの長さ(通常、4の倍数=ビット数の4の倍数)
        bpp = stride / bmpData.Width                            '次の点への移動が可能な幅
        idx = 0
        For j = myArea.Y To (myArea.Y + myArea.Height - 1)
            pos_y = stride * j
            For i = myArea.X To (myArea.X + myArea.Width - 1)
                pos_x = pos_y + i * bpp
                ' ReadInt32 over the little-endian B,G,R,A bytes yields 0xAARRGGBB, the layout
                ' that the masks in get_distance_argb expect.
                arr(idx) = System.Runtime.InteropServices.Marshal.ReadInt32(pt, pos_x)
                idx = idx + 1
            Next
        Next
        bmp.UnlockBits(bmpData)
        Return True
    End Function


    ''' <summary>
    ''' Euclidean distance between the red, green and blue bytes of two packed 0xAARRGGBB values,
    ''' ignoring alpha. The Double from Sqrt is rounded into the Integer result, so channel
    ''' differences 3, 4, 0 give 5, and the largest possible value is 442.
    ''' </summary>
    Public Function get_distance_argb(x1 As Integer, x2 As Integer) As Integer
        Dim dis As Integer
        Dim dis_r As Integer
        Dim dis_g As Integer
        Dim dis_b As Integer
        dis_r = ((x1 And &HFF0000) >> 16) - ((x2 And &HFF0000) >> 16)
        dis_g = ((x1 And &HFF00) >> 8) - ((x2 And &HFF00) >> 8)
        dis_b = ((x1 And &HFF) - (x2 And &HFF))
        dis = System.Math.Sqrt(dis_r * dis_r + dis_g * dis_g + dis_b * dis_b)
        Return dis
    End Function

    ''' <summary>
    ''' Reduces each packed pixel to a gray level with weights 77/151/28, which sum to 256, so the
    ''' right shift by 8 divides by 256. The gray difference is then multiplied by the square root
    ''' of 3, putting it on the scale of a colour distance where all three channels differ equally:
    ''' a gray difference of 10 gives sqrt(300) ≈ 17.3, returned as 17.
    ''' </summary>
    Public Function get_distance_gray(x1 As Integer, x2 As Integer) As Integer
        Dim dis As Integer
        Dim dis_gray As Integer
        Dim r1 As Integer
        Dim g1 As Integer
        Dim b1 As Integer
        Dim r2 As Integer
        Dim g2 As Integer
        Dim b2 As Integer
        Dim gray1 As Integer
        Dim gray2 As Integer
        r1 = ((x1 And &HFF0000) >> 16)
        g1 = ((x1 And &HFF00) >> 8)
        b1 = ((x1 And &HFF))
        gray1 = Int((r1 * 77 + g1 * 151 + b1 * 28) >> 8)
        r2 = ((x2 And &HFF0000) >> 16)
        g2 = ((x2 And &HFF00) >> 8)
        b2 = ((x2 And &HFF))
        gray2 = Int((r2 * 77 + g2 * 151 + b2 * 28) >> 8)
        dis_gray = gray2 - gray1
        dis = System.Math.Sqrt(3 * dis_gray * dis_gray)
        Return dis
    End Function

    ''' <summary>
    ''' Same Euclidean RGB distance as get_distance_argb, but on Color values; the channels are
    ''' widened to Integer before subtracting so that differences can go negative.
    ''' </summary>
    Public Function get_distance(c0 As Color, c1 As Color) As Integer
        Dim dis_r As Double
        Dim dis_g As Double
        Dim dis_b As Double
        Dim dis As Double
        dis_r = System.Math.Pow(CInt(c0.R) - CInt(c1.R), 2)
        dis_g = System.Math.Pow(CInt(c0.G) - CInt(c1.G), 2)
        dis_b = System.Math.Pow(CInt(c0.B) - CInt(c1.B), 2)
        dis = System.Math.Sqrt(dis_r + dis_g + dis_b)
        Return dis
    End Function

    ''' <summary>
    ''' Uses the same 77/151/28 weights divided by 256 and truncated with Int, so white maps to 255
    ''' and the result is an opaque gray Color.
    ''' </summary>
    Public Function rgb2gray(c As Color) As Color
        Dim gray As Integer
        Dim r As Integer
        Dim g As Integer
        Dim b As Integer
        r = c.R
        g = c.G
        b = c.B
        gray = Int((r * 77 + g * 151 + b * 28) / 256)
        Return Color.FromArgb(gray, gray, gray)
    End Function

    Public Function diff_image_xx(xx1() As Color, xx2() As Color, condition As DetectCondition, ByRef message As String, ByRef ht As System.Collections.Hashtable) As Boolean
        Dim target_sum As Integer
        Dim ret As Boolean
        Dim i As Integer
        Dim ln As Integer
        Dim p_sum As Integer
        target_sum = 0
        ret = False
        ' Only the common prefix is compared, so arrays of different lengths are matched by
        ' position up to the shorter one.
        ln = System.Math.Min(xx1.Length, xx2.Length)

        If ln > 0 Then
            For i = 0 To ln - 1
                Dim distance As Integer
                ' With intensity_flag set, the full colour distance is used; otherwise both Colors
                ' are first reduced to gray through rgb2gray.
                If condition.intensity_flag = True Then
                    distance = get_distance(xx1(i), xx2(i))
                    '元データがRGBの時はintensity_flagを落としておく必要がある
                Else
                    distance = get_distance(rgb2gray(xx1(i)), rgb2gray(xx2(i)))
                End If

                ' Each position counts once, however far past level its distance is.
                If distance >= condition.level Then '閾値を超えているか
                    target_sum = target_sum + 1
                End If
            Next

            ' Here point_sum is an absolute number of points, unlike the per-ten-thousand fraction
            ' used by the check functions; detect_moving_flag switches the requirement to
            ' point_sum_detect.
            p_sum = condition.point_sum
            If detect_moving_flag = True Then
                p_sum = condition.point_sum_detect
            End If

            If target_sum >= p_sum Then '全体の一部が変わっているか
                ret = True
            End If
            message = message & "変化点:" & target_sum

        Else
            message = message & "(x)交点データがありません"
        End If
        ' The Hashtable is cleared and refilled even when there were no points to compare, in
        ' which case target_sum is 0.
        ht.Clear()
        ht("condition.level") = condition.level
        ht("condition.point_sum") = condition.point_sum
        ht("condition.point_sum_detect") = condition.point_sum_detect
        ht("condition.target_sum") = target_sum
        Return ret
    End Function


    ''' <summary>
    ''' xx1 and xx2 are full-frame packed pixel arrays of width*height entries, stored row by row.
    ''' Only pixels inside the condition's area are visited, thinned out by precision, and each
    ''' visited distance is tallied against every threshold in check_value.
    ''' </summary>
    Public Function check_image_xx_array(width As Integer, height As Integer, xx1() As Integer, xx2() As Integer, condition As DetectCondition, ByRef ht As System.Collections.Hashtable) As Boolean
        Dim ret As Boolean
        Dim ln As Integer
        Dim r_total As Integer
        Dim c_val() As Integer
        Dim p_sum As Integer
        Dim p_sum_detect As Integer
        ret = False
        ln = xx1.Length
        r_total = 0
        '--比較項目--
        c_val = condition.check_value
        ' c_res holds one counter per threshold in c_val.
        Dim c_res(c_val.GetUpperBound(0)) As Integer
        '----------
        Dim my_area As Rectangle = condition_area(condition, width, height)
        ' Slot 0 of the threshold list is always the condition's level, and only c_res(0) decides
        ' the result; the other slots are counted and reported only.
        c_val(0) = condition.level
        For i = 0 To c_res.GetUpperBound(0)
            c_res(i) = 0
        Next
        Dim srt_precision As Integer
        Dim r_precision As Integer
        Dim r As Integer
        Dim c As Integer
        Dim row_start As Integer
        Dim idx As Integer
        Dim distance As Integer
        Dim j As Integer

        srt_precision = condition.precision
        r_precision = 100 - srt_precision
        r = srt_precision
        c = r_precision
        '高速化のためサブルーチン中では変数をインスタンスを使わないようにする
        For j = my_area.Y To (my_area.Y + my_area.Height - 1)
            row_start = width * j
            For i = my_area.X To (my_area.X + my_area.Width - 1)
                idx = row_start + i
                ' precision is a per-hundred sampling rate: the counters let precision points
                ' through, then skip 100-precision points, and repeat. With precision 30, points
                ' 1-30 of every 100 are checked and 31-100 are skipped, and the counters carry on
                ' across rows. A precision of 100 or more checks every point, and 0 checks none.
                If srt_precision < 100 Then '高速化対応
                    If r > 0 Then
                        r = r - 1
                        If r = 0 Then
                            c = r_precision
                        End If
                    Else
                        c = c - 1
                        If c <> 0 Then
                            ' Continue For moves on to the next i, so skipped pixels are left out
                            ' of r_total.
                            Continue For
                        End If
                        r = srt_precision
                        Continue For
                    End If
                End If

                ' r_total counts only the checked pixels, so the required counts below scale with
                ' the sampling rate.
                r_total = r_total + 1

                If condition.intensity_flag = True Then
                    distance = get_distance_argb(xx1(idx), xx2(idx))
                Else
                    distance = get_distance_r(xx1(idx), xx2(idx))
                End If
                For m1 = 0 To c_val.GetUpperBound(0)
                    If distance >= c_val(m1) Then
                        c_res(m1) = c_res(m1) + 1
                    End If
                Next
            Next
        Next
        ' point_sum is in units of 1/10000 of the checked pixels: 150 with r_total 2000 gives
        ' 150/10000*2000 = 30 points, rounded when stored as an Integer.
        p_sum = condition.point_sum / 10000 * r_total '一致パーセンテージから点数へ置き換え
        p_sum_detect = condition.point_sum_detect / 10000 * r_total
        ' Only one of the two required counts is applied, chosen by the module-level
        ' detect_moving_flag; both are still reported.
        If detect_moving_flag = True Then
            If c_res(0) >= p_sum_detect Then '全体の一部が変わっているか
                ret = True
            End If
        Else
            If c_res(0) >= p_sum Then '全体の一部が変わっているか
                ret = True
            End If
        End If

        '返り値を初期化
        ht.Clear()
        ' check_result(k) is the number of checked pixels at or beyond check_value(k), and
        ' check_total is the number of pixels checked.
        ht("level") = c_val(0)
        ht("point_sum") = p_sum
        ht("point_sum_detect") = p_sum_detect
        ht("target_sum") = c_res(0)
        ht("check_value") = c_val
        ht("check_result") = c_res
        ht("check_total") = r_total
        Return ret
    End Function

    ''' <summary>
    ''' Same counting as check_image_xx_array, but here xx1 and xx2 hold only the area's pixels, in
    ''' the form bitmap2xx copies them, so every index from 0 is walked. xx2 must be at least as
    ''' long as xx1.
    ''' </summary>
    Public Function check_image_xx_bitmap(xx1() As Integer, xx2() As Integer, condition As DetectCondition, ByRef ht As System.Collections.Hashtable) As Boolean
        Dim ret As Boolean
        Dim ln As Integer
        Dim r_total As Integer
        Dim c_val() As Integer
        Dim p_sum As Integer
        Dim p_sum_detect As Integer
        ret = False
        ln = xx1.Length
        r_total = 0
        '--比較項目--
        c_val = condition.check_value
        Dim c_res(c_val.GetUpperBound(0)) As Integer
        '----------
        c_val(0) = condition.level
        For i = 0 To c_res.GetUpperBound(0)
            c_res(i) = 0
        Next
        Dim srt_precision As Integer
        Dim r_precision As Integer
        Dim r As Integer
        Dim c As Integer
        Dim j As Integer
        Dim distance As Integer

        srt_precision = condition.precision
        r_precision = 100 - srt_precision
        r = srt_precision
        c = r_precision
        '高速化のためサブルーチン中では変数をインスタンスを使わないようにする
        For j = 0 To (ln - 1)
            If srt_precision < 100 Then '高速化対応
                If r > 0 Then
                    r = r - 1
                    If r = 0 Then
                        c = r_precision
                    End If
                Else
                    c = c - 1
                    If c <> 0 Then
                        ' Skipping continues with the next j, so the precision pattern runs across
                        ' the flat array as a whole.
                        Continue For
                    End If
                    r = srt_precision
                    Continue For
                End If
            End If

            r_total = r_total + 1

            If condition.intensity_flag = True Then
                distance = get_distance_argb(xx1(j), xx2(j))
            Else
                distance = get_distance_r(xx1(j), xx2(j))
            End If
            For i = 0 To c_val.GetUpperBound(0)
                If distance >= c_val(i) Then
                    c_res(i) = c_res(i) + 1
                End If
            Next
        Next
        p_sum = condition.point_sum / 10000 * r_total '一致パーセンテージから点数へ置き換え
        ' For example, point_sum_detect 500 with 400 checked pixels requires 20 changed points.
        p_sum_detect = condition.point_sum_detect / 10000 * r_total

        If detect_moving_flag = True Then
            If c_res(0) >= p_sum_detect Then '全体の一部が変わっているか
                ret = True
            End If
        Else
            If c_res(0) >= p_sum Then '全体の一部が変わっているか
                ret = True
            End If
        End If

        '返り値を初期化
        ht.Clear()
        ht("level") = c_val(0)
        ht("point_sum") = p_sum
        ht("point_sum_detect") = p_sum_detect
        ht("target_sum") = c_res(0)
        ht("check_value") = c_val
        ht("check_result") = c_res
        ht("check_total") = r_total
        Return ret
    End Function
    '複数の領域でチェックを行う
    'グローバル変数detect_moving_flagで挙動が変わる
    Public Function diff_image_xx_bmp(xx1_ht As System.Collections.Hashtable, xx2_ht As System.Collections.Hashtable, condition() As DetectCondition, common_flag As Boolean, ByRef message As String, ByRef ht As System.Collections.Hashtable) As Boolean
        Dim ret_i As Integer
        Dim xx1() As Integer
        Dim xx2() As Integer
        Dim ht_wk As System.Collections.Hashtable
        ret_i = 0
        For i = 0 To condition.GetUpperBound(0)
            If condition(i).enabled_flag = False Then
                Continue For
            End If
            ' With common_flag set, each enabled area after the first has its flag, level,
            ' precision, point counts and thresholds overwritten from condition(0), so the
            ' caller's array keeps these values afterwards.
            If i <> 0 And common_flag = True Then
                '全てのエリアで基本要件を共通化
                condition(i).intensity_flag = condition(0).intensity_flag
                condition(i).level = condition(0).level
                condition(i).precision = condition(0).precision
                condition(i).point_sum = condition(0).point_sum
                condition(i).point_sum_detect = condition(0).point_sum_detect
                condition(i).check_value = condition(0).check_value
            End If

            ht_wk = New System.Collections.Hashtable
            ' An area missing from either table, or whose two arrays differ in length or are
            ' empty, is skipped: a line is appended to message and no entry goes into ht.
            If xx1_ht.ContainsKey(i) And xx2_ht.ContainsKey(i) Then
                xx1 = xx1_ht(i)
                xx2 = xx2_ht(i)
                If xx1.Length = xx2.Length AndAlso xx2.Length > 0 Then
                    If check_image_xx_bitmap(xx1, xx2, condition(i), ht_wk) Then
                        ret_i = ret_i + 1
                    End If
                    ht(i) = ht_wk
                Else
                    message = message & i & "番目の領域は前後のフレームで大きさが異なっているため比較できません" & vbNewLine
                End If
            Else
                message = message & i & "番目の領域はピクセルデータが揃っていないため比較できません" & vbNewLine
            End If
        Next
        ' ht is not cleared here, so entries left over from earlier calls remain for areas that
        ' were skipped this time.
        If ret_i = 0 Then
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Samples both bitmaps onto the condition.width by condition.height grid with read_picture and
    ''' compares the two grids. The verdict comes back through ret and the comparison text as the
    ''' return value.
    ''' </summary>
    Public Function diff_image_bmp(previous_bmp As Bitmap, current_bmp As Bitmap, fname As String, condition As DetectCondition, ByRef ret As Boolean, ByRef ht As System.Collections.Hashtable) As String
        Dim message As String = ""
        ' An upper bound of width*height-1 gives exactly the number of entries that read_picture
        ' writes.
        Dim previous_xx(condition.width * condition.height - 1) As Color
        Dim current_xx(condition.width * condition.height - 1) As Color
        read_picture(previous_bmp, condition, previous_xx)
        read_picture(current_bmp, condition, current_xx)
        ret = diff_image_xx(previous_xx, current_xx, condition, message, ht)
        Return message
    End Function

    ''' <summary>
    ''' Overload for grids that are already sampled, so only the comparison runs.
    ''' </summary>
    Public Function diff_image_bmp(previous_xx() As Color, current_xx() As Color, condition As DetectCondition, ByRef ret As Boolean, ByRef ht As System.Collections.Hashtable) As String
        Dim message As String = ""
        ret = diff_image_xx(previous_xx, current_xx, condition, message, ht)
        Return message
    End Function

End Module
