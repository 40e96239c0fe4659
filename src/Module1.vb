' Shared settings and pixel helpers for a camera-capture program. Most image routines use the same
' round trip: get_bmp2int32 turns a Bitmap into a flat Int32 array of ARGB pixels, a routine
' rewrites that array in place (filter, grayscale, threshold, mosaic, block matching), and
' copy_arr2bmp writes it back. The array routines index pixel (x, y) as y * width + x, so the
' width and height passed with an array must match it. Detection areas in DetectCondition are
' fractions in units of 1/10000 of the frame; condition_area turns them into pixel rectangles and
' calc_move_rect turns rectangles back. Text stamps, thumbnails and alpha blending draw through
' GDI+ Graphics objects.
Imports System.IO
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports System.Drawing.Drawing2D

Module Module1
    Public ApplicationPath As String = ""
    Public ApplicationName As String = "WebCameraSnap"
    Public ApplicationLogCurrent As String = "WebCameraSnap.log"
    Public ApplicationLogBackup As String = "WebCameraSnap.bak"
    Public ApplicationShortName As String = "snap"
    Public ApplicationCopyright As String = "Copyright(C)2008 SAMPLE WORKS,INC"
    Public ApplicationVersion As String = "1.00 Build 004[ja]"
    Public ApplicationProductFlag As Boolean = True
    Public ApplicationCurrentProfile As Integer = 0
    Public Const DF_IMAGE_DEFAULT_FORMAT As String = "JPG"
    Public Const DF_LISTEN_PORT As Integer = 48918
    Public ApplicationStartEventEnabled As Boolean = True
    ''' <summary>
    ''' Now() is evaluated once, when the module's fields are initialised, not on each read.
    ''' </summary>
    Public ApplicationStartTime As DateTime = Now()
    Public ApplicationSnapViewer As String = "C:\Program Files\SAMPLE WORKS\SnapViewer\SnapViewer.exe"
    Public InitValue As New System.Collections.Hashtable
    Public CameraRunning As Boolean = False
    Public detect_moving_flag As Boolean = False
    Public PreviewPicHeight As Integer = 0
    Public flag_profile_combo As Boolean = False
    Public flag_change_panel As Boolean = True
    ''' <summary>
    ''' compose_string reads this table under the keys "timestamp", "camera" and "place" and casts
    ''' each entry to ComposeStringStruct for its font and color. It starts as Nothing, so it must
    ''' be filled before any text is stamped.
    ''' </summary>
    Public ComposeString As System.Collections.Hashtable = Nothing
    Public SnapImageUploadUrl As String = "http://www.sampleworks.example/demo/20080509/index.php"

    Public ApplicationLicenseMode As Boolean = False
    Public ApplicationLicenseKey As String = ""
    Public ApplicationLicenseEmail As String = ""
    Public ApplicationLicenseNotify As Integer = 300
    Public ApplicationLicenseNotifyTerm As Integer = 60
    Public ApplicationBaseCapturePeriod As Integer = 1000


    Public MovingXX As New System.Collections.Hashtable

    Public CacheSum As Integer = 50
    Public AreaSumFreeVersion As Integer = 2
    Public AreaSumProductVersion As Integer = 10
    Public AnimationFrameBufSize As Integer = 6
    Public CaptureBufSize As Integer = 5

    Public DF_SNAP_PATH As String

    ''' <summary>
    ''' The values 0, 1 and 2 select the 3x3 kernels returned by get_mask_ar; func_filter_arr32
    ''' takes the pattern as a plain Integer.
    ''' </summary>
    Public Enum MASK_PATTERN
        sharp
        edge_x
        edge_y
    End Enum

    Public base_capture_bmp As Bitmap = Nothing  '全ての検出範囲で共通のベース画像
    ''' <summary>
    ''' test_disp_diff_bg_arr indexes this array with the current frame's width, so the base frame
    ''' must be the same size as the frames compared against it.
    ''' </summary>
    Public base_capture_arr() As Int32 = Nothing '全ての検出範囲で共通のベース画像(配列)
    Public compare_same_times As Integer = 0     '比較回数(超過すると比較中止)
    Public CompareSameTimes As Integer = 1       '比較回数上限
    Public DropFrameCounter As Integer = 0
    ''' <summary>
    ''' test_disp_diff_bg_arr seeds the base image from raw_previous_frame.bmp and returns early
    ''' while raw_current_frame.arr is Nothing.
    ''' </summary>
    Public raw_previous_frame As CaptureStruct
    Public raw_current_frame As CaptureStruct
    Public globalServer As FrmSnapServer
    Public DF_JPEG_DEFAULT_QUALITY As Integer = 75

    '検出条件設定用パラメータ
    Public DF_SNAP_CAMERA As String = "カメラ名"
    Public DF_SNAP_PLACE As String = "場所"


    ''' <summary>
    ''' Reads one 24-bit pixel stored as blue, green, red at pos..pos+2 and packs it as opaque ARGB.
    ''' For example, bytes &amp;H10, &amp;H20, &amp;H30 give &amp;HFF302010. The caller must keep
    ''' pos + 2 inside the array.
    ''' </summary>
    Public Function rgb2argb(ByVal raw_24bpp_ptr() As Byte, ByVal pos As Integer) As Int32
        Dim b As Integer = (raw_24bpp_ptr(pos) And &HFF)
        Dim g As Integer = (raw_24bpp_ptr(pos + 1) And &HFF)
        Dim r As Integer = (raw_24bpp_ptr(pos + 2) And &HFF)
        Dim a As Integer = &HFF
        ' Shifting &HFF left by 24 sets the sign bit, so a fully opaque result is a negative
        ' Int32; only the bit pattern matters.
        rgb2argb = a << 24 Or r << 16 Or g << 8 Or b
    End Function

    ''' <summary>
    ''' Locking with Format32bppArgb makes GDI+ present the pixels as 4-byte ARGB whatever the
    ''' bitmap's own format. Each row is then exactly width Int32 values, so one contiguous copy of
    ''' width * height values fills the array row by row.
    ''' </summary>
    Public Function get_bmp2int32(ByVal bmp As System.Drawing.Bitmap) As Int32()
        Dim width As Integer = bmp.Width
        Dim height As Integer = bmp.Height
        ' The upper bound width * height - 1 gives exactly one element per pixel.
        Dim arr(width * height - 1) As Int32

        Dim rect As New Rectangle(0, 0, width, height)

        ' ロック
        Dim bmpdata As System.Drawing.Imaging.BitmapData = _
          bmp.LockBits(rect, _
        System.Drawing.Imaging.ImageLockMode.ReadWrite, _
        System.Drawing.Imaging.PixelFormat.Format32bppArgb)

        Dim ptr As System.IntPtr = bmpdata.Scan0


        ' コピー
        System.Runtime.InteropServices.Marshal.Copy(ptr, arr, 0, width * height)
        ' 解放
        bmp.UnlockBits(bmpdata)
        Return arr
    End Function


    ''' <summary>
    ''' Inverse of get_bmp2int32. It writes arr back through a 32bpp ARGB lock, and UnlockBits
    ''' converts the data into the bitmap's own format. arr must hold at least width * height values
    ''' laid out row by row with the bitmap's width.
    ''' </summary>
    Public Sub copy_arr2bmp(ByVal bmp As System.Drawing.Bitmap, ByVal arr() As Int32)
        Dim width As Integer = bmp.Width
        Dim height As Integer = bmp.Height
        Dim rect As New Rectangle(0, 0, width, height)

        ' ロック
        Dim bmpdata As System.Drawing.Imaging.BitmapData = _
          bmp.LockBits(rect, _
        System.Drawing.Imaging.ImageLockMode.ReadWrite, _
        System.Drawing.Imaging.PixelFormat.Format32bppArgb)
        ' アドレス取得
        Dim ptr As System.IntPtr = bmpdata.Scan0
        ' コピー
        System.Runtime.InteropServices.Marshal.Copy(arr, 0, ptr, width * height)
        ' 解放
        bmp.UnlockBits(bmpdata)
    End Sub

    ''' <summary>
    ''' Replaces each step_x by step_y tile with the rounded average of its red, green and blue, and
    ''' forces alpha to &amp;HFF. Tiles start at multiples of the steps from the top-left, so the
    ''' last column and row of tiles are cut to fit. For example, width 10 with step_x 4 gives tiles
    ''' at x 0, 4 and 8 that are 4, 4 and 2 pixels wide. Both steps are the loop increments, so they
    ''' are expected to be at least 1.
    ''' </summary>
    Public Sub func_mozaic_arr32(ByRef arr() As Int32, _
        ByVal width As Integer, ByVal height As Integer, _
        ByVal step_x As Integer, ByVal step_y As Integer)
        Dim startY As Integer
        Dim startX As Integer
        Dim rect_width As Integer
        Dim rect_height As Integer
        Dim avgR As Integer
        Dim avgG As Integer
        Dim avgB As Integer
        Dim sum_count As Integer
        Dim avgColor As Integer
        Dim org_x1 As Integer
        Dim org_y1 As Integer
        Dim pixel As Integer
        Dim count_x As Integer
        Dim count_y As Integer

        ' rect_height is the tile's real height, which is shorter for the last tile row when
        ' height is not a multiple of step_y.
        For org_y1 = 0 To height - 1 Step step_y
            If org_y1 + step_y > height Then
                rect_height = height - org_y1
            Else
                rect_height = step_y
            End If
            For org_x1 = 0 To width - 1 Step step_x
                avgR = 0
                avgG = 0
                avgB = 0
                If org_x1 + step_x > width Then
                    rect_width = width - org_x1
                Else
                    rect_width = step_x
                End If

                ' sum_count cannot be zero here: org_x1 < width and org_y1 < height make both tile
                ' sizes at least 1.
                sum_count = rect_width * rect_height
                For count_y = 0 To rect_height - 1
                    startY = width * (org_y1 + count_y)
                    For count_x = 0 To rect_width - 1
                        startX = startY + (org_x1 + count_x)
                        pixel = arr(startX)
                        avgR += (pixel >> 16) And &HFF
                        avgG += (pixel >> 8) And &HFF
                        avgB += (pixel) And &HFF
                    Next count_x
                Next count_y
                ' The / operator divides as Double, and CInt rounds to nearest with ties to even.
                ' For example, 10 / 4 = 2.5 becomes 2 and 14 / 4 = 3.5 becomes 4.
                avgR = CInt(avgR / sum_count) And &HFF
                avgG = CInt(avgG / sum_count) And &HFF
                avgB = CInt(avgB / sum_count) And &HFF
                avgColor = &HFF000000 Or (avgR << 16) Or (avgG << 8) Or avgB
                ' The tile is written only after all of it has been summed, so the average uses
                ' original values even though arr changes in place. Any source alpha is dropped.
                For count_y = 0 To rect_height - 1
                    startY = width * (org_y1 + count_y)
                    For count_x = 0 To rect_width - 1
                        startX = startY + (org_x1 + count_x)
                        arr(startX) = avgColor
                    Next count_x
                Next count_y
            Next org_x1
        Next org_y1
    End Sub


    ''' <summary>
    ''' Returns the median of the first nine elements of c. It takes the largest value five times,
    ''' and each pass overwrites the one it found with -1; the fifth maximum of nine values is the
    ''' middle one. For example, 3, 9, 1, 7, 5, 2, 8, 4, 6 yields 9, 8, 7, 6, then 5. Values must be
    ''' non-negative so -1 never wins again. The caller's array is changed, because an array passed
    ''' ByVal still refers to the same elements.
    ''' </summary>
    Public Function func_get_median(ByVal c() As Int32) As Integer
        Dim m As Integer
        Dim j As Integer
        Dim max_index As Integer
        For m = 0 To 4
            max_index = 0
            ' Each pass starts from c(0). If c(0) was already cleared to -1, any later
            ' non-negative value replaces it.
            func_get_median = c(0)
            For j = 1 To 8
                ' Strict > keeps the first index among equal maxima, so duplicate values are
                ' removed one copy per pass and still count as separate entries.
                If c(j) > func_get_median Then
                    func_get_median = c(j)
                    max_index = j
                End If
            Next j
            c(max_index) = -1
        Next m
    End Function


    ''' <summary>
    ''' A 3x3 box blur. Each output channel is the mean of the pixel and its eight neighbours, read
    ''' from an untouched copy, so pixels already blurred in this pass never feed later ones.
    ''' Out-of-range neighbours are clamped to the nearest edge pixel, which always gives nine
    ''' samples. At corner (0,0) the corner itself counts four times, (1,0) and (0,1) twice each,
    ''' and (1,1) once. Alpha is set to &amp;HFF.
    ''' </summary>
    Public Sub func_soft_arr32(ByRef arr() As Int32, _
                                 ByVal width As Integer, _
                                 ByVal height As Integer)
        'ソース画像データ
        Dim i As Integer
        Dim j As Integer
        Dim arraySize As Integer
        Dim avgR As Integer
        Dim avgG As Integer
        Dim avgB As Integer
        Dim pixel As Integer
        Dim m As Integer
        Dim n As Integer

        ' For an Int32 array, Clone copies all the pixel values. The loop reads src and writes
        ' arr.
        Dim src() As Int32 = arr.Clone()

        For j = 0 To height - 1
            For i = 0 To width - 1
                arraySize = 0 ' 平均を求めるピクセル数
                avgR = 0
                avgG = 0
                avgB = 0
                For m = -1 To 1
                    For n = -1 To 1
                        Dim x As Integer = i + n
                        Dim y As Integer = j + m
                        ' Clamping repeats the border pixels instead of shrinking the window,
                        ' which is why the divisor below can stay fixed at 9.
                        If x < 0 Then
                            x = 0
                        End If
                        If y < 0 Then
                            y = 0
                        End If
                        If x > width - 1 Then
                            x = width - 1
                        End If
                        If y > height - 1 Then
                            y = height - 1
                        End If
                        pixel = src(y * width + x)
                        avgR = avgR + ((pixel And &HFF0000) >> 16)
                        avgG = avgG + ((pixel And &HFF00) >> 8)
                        avgB = avgB + (pixel And &HFF)
                        arraySize = arraySize + 1 ' 平均を求めるピクセル数
                    Next n
                Next m
                ' Dividing by 9 as Double and then CInt rounds to nearest. For example, a red sum
                ' of 1000 gives 111.1 and becomes 111. Nine bytes sum to at most 2295, so the
                ' result stays within 0..255.
                avgR = CInt(CDbl(avgR) / CDbl(9))
                avgG = CInt(CDbl(avgG) / CDbl(9))
                avgB = CInt(CDbl(avgB) / CDbl(9))
                arr(j * width + i) = &HFF000000 Or (avgR << 16) Or (avgG << 8) Or avgB
            Next i
        Next j
        src = Nothing
    End Sub

    ''' <summary>
    ''' Returns a 3x3 kernel as nine row-major weights, top row first, which matches the
    ''' row-then-column order in which func_filter_arr32 walks the neighbourhood. The arrays are
    ''' Static and returned by reference, so every caller gets the same instance, and changing one
    ''' alters all later filtering. Pattern values outside MASK_PATTERN return Nothing.
    ''' </summary>
    Public Function get_mask_ar(ByVal pattern As Integer) As Integer()
        ' The sharp weights sum to 1, so flat areas keep their value while the centre is boosted
        ' against its four direct neighbours.
        Static sharp() As Integer = {0, -1, 0, -1, 5, -1, 0, -1, 0}
        ' edge_x and edge_y are the Sobel horizontal and vertical gradient kernels. Their weights
        ' sum to 0, so flat areas go to 0.
        Static edge_x() As Integer = {-1, 0, 1, -2, 0, 2, -1, 0, 1}
        Static edge_y() As Integer = {-1, -2, -1, 0, 0, 0, 1, 2, 1}
        Select Case pattern
            Case MASK_PATTERN.sharp
                Return sharp
            Case MASK_PATTERN.edge_x
                Return edge_x
            Case MASK_PATTERN.edge_y
                Return edge_y
        End Select
        Return Nothing
    End Function

    ''' <summary>
    ''' Builds a gray edge image. One copy, srcX, is filtered with the vertical Sobel kernel and
    ''' another, srcY, with the horizontal one; func_filter_arr32 clamps each to 0..255 per channel.
    ''' Each output pixel becomes the average of the two blue-channel responses, written to all
    ''' three channels with alpha &amp;HFF. Negative responses are clamped to 0 before averaging. So
    ''' only edges that get brighter downward or rightward, along a kernel's direction, register.
    ''' </summary>
    Public Sub func_edge_arr32(ByRef arr() As Int32, _
                            ByVal width As Integer, _
                            ByVal height As Integer)

        Dim srcX() As Int32 = arr.Clone()
        Dim srcY() As Int32 = arr.Clone()
        Dim pos As Integer
        Dim row As Integer
        Dim col As Integer
        Dim i As Integer
        Dim j As Integer
        Dim val_rx As Integer
        Dim val_ry As Integer
        Dim edge_avg As Integer


        func_filter_arr32(srcX, width, height, MASK_PATTERN.edge_y)
        func_filter_arr32(srcY, width, height, MASK_PATTERN.edge_x)
        For i = 0 To height - 1
            For j = 0 To width - 1

                For row = -1 To 1
                    For col = -1 To 1
                        pos = i * width + j
                        val_rx = srcX(pos)
                        val_ry = srcY(pos)
                        ' Shifting by 1 halves the sum. For example, blue responses 255 and 100
                        ' give 355 >> 1 = 177. Both inputs are already within 0..255, so the
                        ' result is too.
                        edge_avg = ((val_rx And &HFF) + (val_ry And &HFF)) >> 1
                        If edge_avg > &HFF Then
                            edge_avg = &HFF
                        End If
                        If edge_avg < &H0 Then
                            edge_avg = &H0
                        End If
                        arr(pos) = &HFF000000 Or (edge_avg << 16) Or (edge_avg << 8) Or edge_avg
                    Next col
                Next row


            Next j
        Next i
        srcX = Nothing
        srcY = Nothing
    End Sub

    ''' <summary>
    ''' Convolves every pixel with the 3x3 kernel chosen by pattern, one channel at a time, and
    ''' reads from a copy so the output never feeds back. The row loop is outer and the column loop
    ''' inner, so cur_index 0..8 follows the row-major order of get_mask_ar. Border neighbours are
    ''' clamped to the edge. Each weighted sum is clamped to 0..255 and alpha is forced to &amp;HFF.
    ''' pattern must be a MASK_PATTERN value, because mask(cur_index) is read for every neighbour.
    ''' </summary>
    Public Sub func_filter_arr32(ByRef arr() As Int32, _
                                ByVal width As Integer, _
                                    ByVal height As Integer, _
                                    ByVal pattern As Integer)
        Dim mask() As Int32
        Dim src() As Int32 = arr.Clone()
        Dim avgR As Integer
        Dim avgG As Integer
        Dim avgB As Integer
        Dim pixel As Integer
        Dim cur_index As Integer
        Dim row As Integer
        Dim col As Integer
        Dim i As Integer
        Dim j As Integer
        Dim pos_x As Integer
        Dim pos_y As Integer


        mask = get_mask_ar(pattern)


        For j = 0 To height - 1
            For i = 0 To width - 1
                cur_index = 0 ' 平均を求めるピクセル数
                avgR = 0
                avgG = 0
                avgB = 0
                For row = -1 To 1
                    For col = -1 To 1
                        pos_x = i + col
                        pos_y = j + row
                        If pos_x < 0 Then
                            pos_x = 0
                        End If
                        If pos_y < 0 Then
                            pos_y = 0
                        End If
                        If pos_x > width - 1 Then
                            pos_x = width - 1
                        End If
                        If pos_y > height - 1 Then
                            pos_y = height - 1
                        End If
                        pixel = src(pos_y * width + pos_x)
                        ' Example: edge_x on a pixel whose left column is 100 and right column 200
                        ' sums -4 * 100 + 4 * 200 = 400, which is clamped to 255 below.
                        avgR = avgR + (mask(cur_index) * ((pixel And &HFF0000) >> 16))
                        avgG = avgG + (mask(cur_index) * ((pixel And &HFF00) >> 8))
                        avgB = avgB + (mask(cur_index) * (pixel And &HFF))
                        cur_index = cur_index + 1
                    Next col
                Next row
                ' Clamping happens only after all nine terms are summed, so intermediate sums may
                ' go negative or above 255.
                If avgR < &H0 Then
                    avgR = &H0
                End If
                If avgR > &HFF Then
                    avgR = &HFF
                End If
                If avgG < &H0 Then
                    avgG = &H0
                End If
                If avgG > &HFF Then
                    avgG = &HFF
                End If
                If avgB < &H0 Then
                    avgB = &H0
                End If
                If avgB > &HFF Then
                    avgB = &HFF
                End If
                arr(j * width + i) = &HFF000000 Or (avgR << 16) Or (avgG << 8) Or avgB
            Next i

        Next j
        src = Nothing
    End Sub

    ''' <summary>
    ''' A 3x3 median filter applied separately to red, green and blue, reading from a copy. Only
    ''' pixels with a full neighbourhood are processed (rows 1..height-2, columns 1..width-2). The
    ''' outermost ring keeps its original value, alpha included, and an image narrower or shorter
    ''' than 3 pixels is left unchanged. Processed pixels are made opaque.
    ''' </summary>
    Public Sub func_median_arr32(ByRef arr() As Int32, _
                                 ByVal width As Integer, _
                                 ByVal height As Integer)
        'ソース画像データ
        Dim src() As Int32 = arr.Clone()
        ' A static table of 256 opaque gray ARGB values, filled on the first call and kept for the
        ' life of the process. gray_table(v) holds v in all three channels.
        Static gray_table(255) As Int32
        Static gray_table_ready As Boolean = False
        Dim temp As Integer
        Dim medR() As Int32
        Dim medG() As Int32
        Dim medB() As Int32
        Dim pixel As Integer
        Dim cur_index As Integer
        Dim i As Integer
        Dim row As Integer
        Dim col As Integer
        Dim j As Integer
        Dim pos_x As Integer
        Dim pos_y As Integer
        Dim med_r As Integer
        Dim med_g As Integer
        Dim med_b As Integer

        If Not gray_table_ready Then
            gray_table_ready = True
            For i = 0 To 255
                temp = i And &HFF
                gray_table(i) = &HFF000000 Or (temp << 16) Or (temp << 8) Or temp
            Next i
        End If

        For j = 1 To height - 2
            For i = 1 To width - 2
                cur_index = 0
                ' ReDim gives fresh 10-element arrays (indices 0..9) for each pixel. Only 0..8 are
                ' filled, and func_get_median reads only those.
                ReDim medR(9)
                ReDim medG(9)
                ReDim medB(9)
                For row = -1 To 1
                    For col = -1 To 1
                        pos_x = i + col
                        pos_y = j + row
                        If pos_x < 0 Then pos_x = 0
                        If pos_y < 0 Then pos_y = 0
                        If pos_x > width - 1 Then pos_x = width - 1
                        If pos_y > height - 1 Then pos_y = height - 1
                        pixel = src(pos_y * width + pos_x)
                        medR(cur_index) = (pixel And &HFF0000) >> 16
                        medG(cur_index) = (pixel And &HFF00) >> 8
                        medB(cur_index) = (pixel And &HFF)
                        cur_index = cur_index + 1
                    Next col
                Next row

                ' func_get_median overwrites maxima in medR, medG and medB with -1. That does no
                ' harm, because the arrays are recreated for the next pixel.
                med_r = func_get_median(medR)
                med_g = func_get_median(medG)
                med_b = func_get_median(medB)

                arr(j * width + i) = &HFF000000 Or (med_r << 16) Or (med_g << 8) Or med_b
            Next i

        Next j
        src = Nothing
    End Sub


    ''' <summary>
    ''' Inverts each channel as 255 - value over all width * height pixels and makes alpha &amp;HFF.
    ''' For example, &amp;HFF102030 becomes &amp;HFFEFDFCF.
    ''' </summary>
    Public Sub func_nega_arr32(ByRef arr() As Int32, ByVal width As Integer, ByVal height As Integer)
        Dim temp As Int32
        Dim r As Integer
        Dim g As Integer
        Dim b As Integer
        Dim i As Integer
        For i = 0 To height * width - 1
            temp = arr(i)
            r = &HFF - ((temp And &HFF0000) >> 16)
            g = &HFF - ((temp And &HFF00) >> 8)
            b = &HFF - (temp And &HFF)
            arr(i) = &HFF000000 Or (r << 16) Or (g << 8) Or b
        Next i
    End Sub


    ''' <summary>
    ''' Thresholds the image to pure black or white. Unless skip_flag is set, it first converts to
    ''' gray with func_grayscale_arr32 in the given mode. Mode 0..4 makes all three channels equal,
    ''' so testing only the blue byte is enough. With skip_flag, or a mode outside 0..4, only the
    ''' blue byte decides. A value at or below th (default 127) becomes opaque black &amp;HFF000000;
    ''' a value above it becomes opaque white &amp;HFFFFFFFF, which is -1 as an Int32.
    ''' </summary>
    Public Sub func_2value_arr32(ByRef arr() As Int32, _
                                 ByVal width As Integer, _
                                 ByVal height As Integer, _
                                 Optional ByVal mode As Integer = 0, _
                                 Optional ByVal th As Integer = &H7F, _
                                 Optional ByVal skip_flag As Boolean = False)
        If skip_flag = False Then func_grayscale_arr32(arr, width, height, mode)
        Dim pix_val As Integer
        Dim i As Integer
        For i = 0 To height * width - 1
            pix_val = arr(i) And &HFF
            If pix_val <= th Then
                arr(i) = &HFF000000
            Else
                arr(i) = &HFFFFFFFF
            End If
        Next i
    End Sub

    ''' <summary>
    ''' Rewrites every pixel as opaque gray using one of five rules chosen by mode. Any other mode
    ''' leaves arr untouched.
    ''' </summary>
    Public Sub func_grayscale_arr32(ByRef arr() As Int32, _
                                    ByVal width As Integer, _
                                    ByVal height As Integer, _
                                    Optional ByVal mode As Integer = 0)
        Dim temp As Int32
        Dim b As Integer
        Dim r As Integer
        Dim g As Integer
        Dim avg As Integer
        Dim i As Integer
        Dim j As Integer
        Select Case mode
            Case 0 'Y-linear
                For i = 0 To height * width - 1
                    temp = arr(i)
                    r = (temp And &HFF0000) >> 16
                    g = (temp And &HFF00) >> 8
                    b = temp And &HFF
                    ' The weights 77 + 151 + 28 sum to 256, so >> 8 divides by 256 and the result
                    ' stays within 0..255. For example, pure red 255 gives 19635 >> 8 = 76, pure
                    ' green gives 150 and pure blue gives 27.
                    avg = Int((r * 77 + g * 151 + b * 28) >> 8) And &HFF
                    arr(i) = &HFF000000 Or (avg << 16) Or (avg << 8) Or avg
                Next i
            ' The gray level is the largest of r, g and b, the V component of HSV. For example,
            ' (200, 50, 90) gives 200.
            Case 1 ' HSV
                For j = 0 To height * width - 1
                    temp = arr(j)
                    Dim maxv As Integer = 0
                    r = (temp And &HFF0000) >> 16
                    g = (temp And &HFF00) >> 8
                    b = temp And &HFF
                    If r > maxv Then
                        maxv = r
                    End If
                    If g > maxv Then
                        maxv = g
                    End If
                    If b > maxv Then
                        maxv = b
                    End If
                    arr(j) = &HFF000000 Or (maxv << 16) Or (maxv << 8) Or maxv
                Next j
            ' Modes 2, 3 and 4 copy the red, green or blue byte, respectively, into all three
            ' channels.
            Case 2
                For j = 0 To height * width - 1
                    temp = arr(j)
                    r = (temp And &HFF0000) >> 16
                    arr(j) = &HFF000000 Or (r << 16) Or (r << 8) Or r
                Next j
            Case 3
                For j = 0 To height * width - 1
                    temp = arr(j)
                    g = (temp And &HFF00) >> 8
                    arr(j) = &HFF000000 Or (g << 16) Or (g << 8) Or g
                Next j
            Case 4
                For j = 0 To height * width - 1
                    temp = arr(j)
                    b = temp And &HFF
                    arr(j) = &HFF000000 Or (b << 16) Or (b << 8) Or b
                Next j
        End Select

    End Sub


    '機能確認コード用関数群


    Public Function get_mozaic_arr(ByVal result As System.Drawing.Bitmap, ByVal step_x As Integer, ByVal step_y As Integer, Optional ByVal debug As Boolean = False) As Bitmap
        ' Applies func_mozaic_arr32 to result in place through one 32bpp ARGB lock. It returns the
        ' same Bitmap object, not a copy.
        Dim width As Integer = result.Width
        Dim height As Integer = result.Height
        Dim rect As Rectangle = New Rectangle(0, 0, width, height)

        ' ロック
        Dim dst_bmpdata As System.Drawing.Imaging.BitmapData = _
          result.LockBits(rect, _
        System.Drawing.Imaging.ImageLockMode.ReadWrite, _
        System.Drawing.Imaging.PixelFormat.Format32bppArgb)
        Dim dst_ptr As System.IntPtr = dst_bmpdata.Scan0
        Dim arr(width * height - 1) As Int32

        ' コピー
        System.Runtime.InteropServices.Marshal.Copy(dst_ptr, arr, 0, width * height)
        ' The bitmap stays locked while the array is processed, because dst_ptr is used again for
        ' the copy back.
        func_mozaic_arr32(arr, width, height, step_x, step_y)
        ' コピー
        System.Runtime.InteropServices.Marshal.Copy(arr, 0, dst_ptr, width * height)
        ' 解放 
        result.UnlockBits(dst_bmpdata)
        Return result
    End Function


    ''' <summary>
    ''' Uses the same lock, copy, process, copy-back pattern as get_mozaic_arr, with
    ''' func_grayscale_arr32 in its default mode 0. The passed Bitmap itself is converted and
    ''' returned.
    ''' </summary>
    Public Function get_grayscale_arr(ByVal result As System.Drawing.Bitmap) As Bitmap
        Dim width As Integer = result.Width
        Dim height As Integer = result.Height
        Dim rect As Rectangle = New Rectangle(0, 0, width, height)

        ' ロック
        Dim dst_bmpdata As System.Drawing.Imaging.BitmapData = _
          result.LockBits(rect, _
        System.Drawing.Imaging.ImageLockMode.ReadWrite, _
        System.Drawing.Imaging.PixelFormat.Format32bppArgb)
        Dim dst_ptr As System.IntPtr = dst_bmpdata.Scan0
        Dim arr(width * height - 1) As Int32

        ' コピー
        System.Runtime.InteropServices.Marshal.Copy(dst_ptr, arr, 0, width * height)
        func_grayscale_arr32(arr, width, height)
        ' コピー
        System.Runtime.InteropServices.Marshal.Copy(arr, 0, dst_ptr, width * height)
        ' 解放 
        result.UnlockBits(dst_bmpdata)
        Return result
    End Function


    ''' <summary>
    ''' Template matching. It slides bmp2 over bmp1 on a grid of step_x by step_y offsets where the
    ''' template fits entirely. Each offset is scored by the sum of squared red-channel differences
    ''' and the three lowest scores are kept. It returns a copy of bmp1 with bmp2 drawn at those
    ''' three offsets and framed. With flag_arr_copy, both bitmaps are copied into arrays and
    ''' unlocked before the search. Otherwise pixels are read straight from the locked buffers by
    ''' byte offset.
    ''' </summary>
    Public Function get_pattern(ByVal bmp1 As Bitmap, ByVal bmp2 As Bitmap, ByVal step_size As Integer, Optional ByVal flag_64bits As Boolean = False, Optional ByVal flag_arr_copy As Boolean = True) As Bitmap
        Dim img As Bitmap = New Bitmap(bmp1)
        Dim height As Integer = bmp1.Height
        Dim src_width As Integer = bmp1.Width
        Dim dst_width As Integer = bmp2.Width
        Dim dst_height As Integer = bmp2.Height
        Dim graph As Graphics
        Dim compare_count As Integer = 0
        Dim compare_result As Integer
        ' Costs start at Integer.MaxValue and positions at -1, so the first scored offset replaces
        ' them. If fewer than three offsets fit, the unused ranks keep -1 and are drawn at (-1,
        ' -1).
        Dim min_cost As Integer = Integer.MaxValue
        Dim min2_cost As Integer = Integer.MaxValue
        Dim min3_cost As Integer = Integer.MaxValue
        Dim min_vx As Integer = -1
        Dim min_vy As Integer = -1
        Dim min2_vx As Integer = -1
        Dim min2_vy As Integer = -1
        Dim min3_vx As Integer = -1
        Dim min3_vy As Integer = -1
        Dim row As Integer
        Dim col As Integer
        Dim start_ms As Integer = System.Environment.TickCount
        Dim src_ptr1 As System.IntPtr
        Dim dst_ptr1 As System.IntPtr
        Dim src_stride1 As Integer
        Dim src_channel1 As Integer
        Dim dst_stride1 As Integer
        Dim dst_channel1 As Integer
        Dim srcoffsetX1 As Integer
        Dim dstoffsetX1 As Integer
        Dim src_pixels64 As Int64
        Dim dst_pixels64 As Int64
        Dim src_pixel As Integer
        Dim dst_pixel As Integer
        Dim srcarr() As Int32
        Dim dstarr() As Int32
        Dim src_bmpdata1 As Imaging.BitmapData
        Dim dst_bmpdata1 As Imaging.BitmapData
        Dim src1_ptr As System.IntPtr
        Dim dst1_ptr As System.IntPtr
        Dim width1 As Integer
        Dim height1 As Integer
        Dim rowoffset As Integer
        Dim rowoffset_dst As Integer
        Dim r As Integer
        Dim c As Integer
        Dim src_pos As Integer
        Dim dst_pos As Integer
        Dim rect2 As System.Drawing.Rectangle
        Dim rect1 As System.Drawing.Rectangle
        Dim step_x As Integer = step_size
        Dim step_y As Integer = step_size

        ' A template narrower or shorter than step_size shrinks that step to the template size.
        ' For example, step_size 8 with a 5-pixel-wide template gives step_x 5. Both steps are
        ' loop increments and must be positive.
        If dst_width < step_size Then
            step_x = dst_width
        End If

        If dst_height < step_size Then
            step_y = dst_height
        End If


        If Not flag_arr_copy Then
            width1 = bmp1.Width
            height1 = bmp1.Height
            Dim src_rect1 As New System.Drawing.Rectangle(0, 0, width1, height1)
            src_bmpdata1 = bmp1.LockBits(src_rect1, _
               System.Drawing.Imaging.ImageLockMode.ReadWrite, _
               System.Drawing.Imaging.PixelFormat.Format32bppArgb)
            src_ptr1 = src_bmpdata1.Scan0
            src_stride1 = src_bmpdata1.Stride ' ストライドはバイト数
            ' Bytes per pixel, computed as stride divided by width. With the 32bpp lock this is 4,
            ' so c * src_channel1 is the byte offset of column c within a row.
            src_channel1 = CInt(CDbl(src_stride1) / src_bmpdata1.Width)


            width1 = bmp2.Width
            height1 = bmp2.Height
            Dim dst_rect1 As New System.Drawing.Rectangle(0, 0, width1, height1)
            dst_bmpdata1 = bmp2.LockBits(dst_rect1, _
              System.Drawing.Imaging.ImageLockMode.ReadWrite, _
              System.Drawing.Imaging.PixelFormat.Format32bppArgb)
            dst_ptr1 = dst_bmpdata1.Scan0
            dst_stride1 = dst_bmpdata1.Stride ' ストライドはバイト数
            dst_channel1 = CInt(CDbl(dst_stride1) / dst_bmpdata1.Width)

            For r = 0 To height - 1 Step step_y
                'ans.r: offset_y
                '行の上限をマッチさせる
                If r + dst_height <= height Then
                    For c = 0 To src_width - 1 Step step_x
                        'ans.c: offset_x
                        '列の上限をマッチさせる
                        If c + dst_width <= src_width Then
                            compare_result = 0
                            For row = 0 To dst_height - 1
                                src_pos = src_stride1 * (r + row)
                                dst_pos = dst_stride1 * row
                                srcoffsetX1 = src_pos + c * src_channel1
                                dstoffsetX1 = dst_pos
                                ' The 64-bit path reads two adjacent pixels per ReadInt64 and
                                ' scores them with get_distance_r64. It is used only when the
                                ' template width is even, so each row is consumed exactly in
                                ' pairs. Odd widths read one pixel at a time.
                                If flag_64bits And dst_width Mod 2 = 0 Then
                                    For col = 0 To dst_width - 1 Step 2
                                        compare_count = compare_count + 1
                                        src_pixels64 = Marshal.ReadInt64(src_ptr1, srcoffsetX1)
                                        dst_pixels64 = Marshal.ReadInt64(dst_ptr1, dstoffsetX1)
                                        compare_result += get_distance_r64(src_pixels64, dst_pixels64)
                                        srcoffsetX1 = srcoffsetX1 + src_channel1 * 2
                                        dstoffsetX1 = dstoffsetX1 + dst_channel1 * 2
                                    Next col
                                Else
                                    For col = 0 To dst_width - 1
                                        compare_count = compare_count + 1
                                        src_pixel = Marshal.ReadInt32(src_ptr1, srcoffsetX1)
                                        dst_pixel = Marshal.ReadInt32(dst_ptr1, dstoffsetX1)
                                        compare_result += get_distance_r32(src_pixel, dst_pixel)
                                        srcoffsetX1 = srcoffsetX1 + src_channel1
                                        dstoffsetX1 = dstoffsetX1 + dst_channel1
                                    Next col
                                End If
                                ' Once the running cost passes the best so far, the remaining rows
                                ' of this offset are skipped.
                                If compare_result > min_cost Then
                                    Exit For
                                End If
                            Next row
                            ' On a new best, the ranks shift down: the old best becomes second and
                            ' the old second becomes third. Strict < keeps the earlier offset on
                            ' ties, and the grid is scanned row by row from the top-left.
                            If compare_result < min_cost Then
                                min3_cost = min2_cost
                                min3_vx = min2_vx
                                min3_vy = min2_vy
                                min2_cost = min_cost
                                min2_vx = min_vx
                                min2_vy = min_vy
                                min_cost = compare_result
                                min_vx = c
                                min_vy = r
                            ElseIf compare_result < min2_cost Then
                                min2_cost = compare_result
                                min2_vx = c
                                min2_vy = r

                            ElseIf compare_result < min3_cost Then
                                min3_cost = compare_result
                                min3_vx = c
                                min3_vy = r
                            End If
                        End If
                        '列の上限のマッチング
                    Next c
                End If
                '行の上限のマッチング
            Next r
            ' Unlocking waits until after the search, because the loop above reads through the raw
            ' Scan0 pointers.
            bmp1.UnlockBits(src_bmpdata1)
            bmp2.UnlockBits(dst_bmpdata1)
        Else
            width1 = bmp1.Width
            height1 = bmp1.Height
            rect1 = New Rectangle(0, 0, width1, height1)
            ' ロック
            src_bmpdata1 = bmp1.LockBits(rect1, _
              System.Drawing.Imaging.ImageLockMode.ReadWrite, _
              System.Drawing.Imaging.PixelFormat.Format32bppArgb)
            src1_ptr = src_bmpdata1.Scan0
            dst_width = bmp2.Width
            dst_height = bmp2.Height
            rect2 = New Rectangle(0, 0, dst_width, dst_height)
            ' ロック
            dst_bmpdata1 = bmp2.LockBits(rect2, _
              System.Drawing.Imaging.ImageLockMode.ReadWrite, _
              System.Drawing.Imaging.PixelFormat.Format32bppArgb)
            dst1_ptr = dst_bmpdata1.Scan0
            ' Each array is indexed as y * width + x with its own bitmap's width: width1 for bmp1
            ' and dst_width for bmp2.
            ReDim srcarr(width1 * height1 - 1)
            ReDim dstarr(dst_width * dst_height - 1)

            ' コピー
            System.Runtime.InteropServices.Marshal.Copy(src1_ptr, srcarr, 0, width1 * height1)
            System.Runtime.InteropServices.Marshal.Copy(dst1_ptr, dstarr, 0, dst_width * dst_height)

            ' Both bitmaps can be unlocked before the search, because the arrays now hold copies
            ' of the pixels.
            bmp1.UnlockBits(src_bmpdata1)
            bmp2.UnlockBits(dst_bmpdata1)

            For r = 0 To height - 1 Step step_y
                'ans.r: offset_y
                '行の上限をマッチさせる
                If r + dst_height <= height Then
                    For c = 0 To src_width - 1 Step step_x
                        'ans.c: offset_x
                        '列の上限をマッチさせる
                        If c + dst_width <= src_width Then
                            compare_result = 0
                            For row = 0 To dst_height - 1
                                rowoffset = width1 * (r + row)
                                rowoffset_dst = dst_width * row
                                For col = 0 To dst_width - 1
                                    compare_count = compare_count + 1
                                    src_pos = rowoffset + (c + col)
                                    dst_pos = rowoffset_dst + col
                                    ' get_distance_r32 squares the red difference. For example,
                                    ' red 120 against 100 adds 400 to the cost.
                                    compare_result += get_distance_r32(srcarr(src_pos), dstarr(dst_pos))
                                Next col
                                If compare_result > min_cost Then
                                    Exit For
                                End If
                            Next row
                            If compare_result < min_cost Then
                                min3_cost = min2_cost
                                min3_vx = min2_vx
                                min3_vy = min2_vy
                                min2_cost = min_cost
                                min2_vx = min_vx
                                min2_vy = min_vy
                                min_cost = compare_result
                                min_vx = c
                                min_vy = r
                            ElseIf compare_result < min2_cost Then
                                min2_cost = compare_result
                                min2_vx = c
                                min2_vy = r

                            ElseIf compare_result < min3_cost Then
                                min3_cost = compare_result
                                min3_vx = c
                                min3_vy = r
                            End If
                        End If
                        '列の上限のマッチング
                    Next c
                End If
                '行の上限のマッチング
            Next r
        End If

        Dim end_ms As Integer = System.Environment.TickCount

        ' Prints the number of pixel comparisons and the elapsed milliseconds to the console.
        ' Nothing else uses these values.
        Console.Write("{0}回,{1}ミリ秒", compare_count, end_ms - start_ms)
        Console.Write("min_vx:{0},min_vy:{1}" & vbCrLf, min_vx, min_vy)


        graph = Graphics.FromImage(img)
        Using pen1 As New System.Drawing.Pen(Color.Red, 8), pen2 As New System.Drawing.Pen(Color.Aqua, 5), pen3 As New System.Drawing.Pen(Color.Aqua, 2)
            ' Each rank draws the template at its offset and then a frame around it: red 8 pixels
            ' wide for the best, aqua 5 and 2 for the second and third. The best is drawn first,
            ' so later ranks paint over it where they overlap.
            graph.DrawImage(bmp2, min_vx, min_vy, dst_width, dst_height)
            graph.DrawRectangle(pen1, New System.Drawing.Rectangle(min_vx, min_vy, dst_width, dst_height))
            graph.DrawImage(bmp2, min2_vx, min2_vy, dst_width, dst_height)
            graph.DrawRectangle(pen2, New System.Drawing.Rectangle(min2_vx, min2_vy, dst_width, dst_height))
            graph.DrawImage(bmp2, min3_vx, min3_vy, dst_width, dst_height)
            graph.DrawRectangle(pen3, New System.Drawing.Rectangle(min3_vx, min3_vy, dst_width, dst_height))
        End Using

        ' The Graphics is disposed after the Using block has released the pens.
        graph.Dispose()
        graph = Nothing

        Return img
    End Function


    ''' <summary>
    ''' Block-matching motion estimate between arr1 and arr2. For each block_size square on a grid,
    ''' every displacement from -block_range to +block_range in x and y is tried. Each is scored by
    ''' summing per-pixel distances between arr1 at the block and arr2 at the displaced position,
    ''' counting only pixels where both positions lie inside the image. Blocks whose best
    ''' displacement is not (0, 0) are painted into arr3 at the displaced position. Returns the
    ''' number of pixel distances computed.
    ''' </summary>
    Public Function func_optical_flow_arr(ByVal arr1() As Int32, ByVal arr2() As Int32, ByRef arr3() As Int32, ByVal width As Integer, ByVal height As Integer, ByVal block_size As Integer, ByVal block_range As Integer, ByVal pixcel As Boolean) As Integer
        Dim compare_count As Integer
        Dim col As Integer
        Dim col_end As Integer
        Dim row As Integer
        Dim row_end As Integer
        Dim min_val As Integer
        Dim min_vx As Integer
        Dim min_vy As Integer
        Dim block_match_flag As Boolean
        Dim tmp_distance As Integer
        Dim row_op As Integer
        Dim col_op As Integer
        Dim row_offset As Integer
        Dim col_offset As Integer
        Dim pixcel_distance As Integer
        Dim nowpos As Integer
        Dim nextpos As Integer
        Dim col_color As System.Drawing.Color
        Dim msg As String

        col_end = width - 1
        row_end = height - 1
        compare_count = 0

        ' block_size is the grid step and must be positive. With block_range 16, each block tries
        ' 33 * 33 = 1089 candidate displacements.
        For row = 0 To row_end Step block_size
            For col = 0 To col_end Step block_size
                min_val = Integer.MaxValue
                min_vx = 0
                min_vy = 0
                For row_op = -block_range To block_range
                    'OpticalFlow値の差をqueryとoffset両方の値から変動させる
                    For col_op = -block_range To block_range
                        tmp_distance = 0
                        block_match_flag = False
                        '同一の画像データの全ブロックで比較を行う
                        '相対マッチの閾値を決めておく必要があり.
                        For row_offset = 0 To block_size - 1
                            ' Rows and columns outside the image on either side are skipped, not
                            ' clamped. So near the borders, a displacement is scored over fewer
                            ' than block_size squared pixels.
                            If row + row_offset >= 0 AndAlso row + row_offset <= height - 1 AndAlso row + row_offset + row_op >= 0 AndAlso row + row_offset + row_op <= height - 1 Then
                                For col_offset = 0 To block_size - 1
                                    If col + col_offset >= 0 AndAlso col + col_offset <= width - 1 AndAlso col + col_offset + col_op >= 0 AndAlso col + col_offset + col_op <= width - 1 Then
                                        block_match_flag = True
                                        nowpos = width * (row + row_offset) + col + col_offset
                                        nextpos = width * (row + row_offset + row_op) + col + col_offset + col_op
                                        ' pixcel selects get_distance_pixcel, the largest channel
                                        ' difference times the square root of 3. Otherwise
                                        ' get_distance_r255, the absolute red difference, is used.
                                        If pixcel Then
                                            pixcel_distance = get_distance_pixcel(arr1(nowpos), arr2(nextpos))
                                        Else
                                            pixcel_distance = get_distance_r255(arr1(nowpos), arr2(nextpos))
                                        End If
                                        tmp_distance = tmp_distance + pixcel_distance
                                        compare_count = compare_count + 1
                                    End If
                                Next col_offset
                                '同一座標で距離が閾値を超えた場合
                                If tmp_distance > min_val Then
                                    Exit For
                                End If
                            End If
                        Next row_offset
                        ' block_match_flag rejects displacements with no in-bounds pixel at all,
                        ' whose zero sum would otherwise win. Strict < keeps the first best found.
                        ' The search runs from the most negative row_op and col_op upward, so ties
                        ' favour upward and leftward displacements.
                        If block_match_flag AndAlso tmp_distance < min_val Then
                            min_val = tmp_distance
                            min_vx = col_op
                            min_vy = row_op
                        End If
                    Next col_op
                Next row_op
                If min_vx <> 0 OrElse min_vy <> 0 Then
                    If False And row Mod 100 = 0 Then
                        msg = String.Format("y:{0},x:{1},min_vx:{2},min_vy:{3}", row, col, min_vx, min_vy)
                        Console.WriteLine(msg)
                    End If
                    ' The color shows the horizontal direction: red when the best match lies to
                    ' the left (negative x), blue when it lies to the right, yellow when the
                    ' displacement is purely vertical.
                    If min_vx < 0 Then
                        col_color = System.Drawing.Color.Red
                    ElseIf min_vx > 0 Then
                        col_color = System.Drawing.Color.Blue
                    Else
                        col_color = System.Drawing.Color.Yellow
                    End If
                    ' The painted square is the block moved by the best displacement;
                    ' draw_optical_flow_arr clips it to the image.
                    draw_optical_flow_arr(arr3, width, height, _
                        New System.Drawing.Rectangle( _
                                        col + min_vx, _
                                        row + min_vy, block_size, block_size), col_color)
                End If
            Next col
        Next row
        Return compare_count
    End Function

    ''' <summary>
    ''' Runs func_optical_flow_arr on two bitmaps and returns a copy of bmp1 with the moved blocks
    ''' painted on it; msg receives the comparison count. bmp2 is read with bmp1's width and height,
    ''' so both frames must be the same size.
    ''' </summary>
    Public Function get_optical_flow(ByVal bmp1 As Bitmap, ByVal bmp2 As Bitmap, ByRef msg As String, _
                                    Optional ByVal block_size As Integer = 8, _
                                    Optional ByVal block_range As Integer = 16, _
                                    Optional ByVal pixcel As Boolean = True) As Bitmap
        msg = ""
        Dim arr1() As Int32
        Dim arr2() As Int32
        Dim arr3() As Int32
        Dim img As Bitmap = New Bitmap(bmp1)
        Dim height As Integer = bmp1.Height
        Dim width As Integer = bmp1.Width
        Dim compare_count As Integer

        arr1 = get_bmp2int32(bmp1)
        arr2 = get_bmp2int32(bmp2)
        ' arr3 comes from the copy img, not from bmp1, so painting never alters the input bitmap.
        arr3 = get_bmp2int32(img)

        compare_count = func_optical_flow_arr(arr1, arr2, arr3, width, height, block_size, block_range, pixcel)
        msg = "処理回数:" & compare_count
        copy_arr2bmp(img, arr3)

        Return img
    End Function

    ''' <summary>
    ''' Fills rect in the row-major array with an opaque copy of c, after clipping rect to
    ''' 0..width-1 and 0..height-1. For example, X = -3 and Width 8 on a wide image fill columns
    ''' 0..4. A rect entirely outside the image leaves start beyond end, so nothing is written. The
    ''' alpha of c is ignored.
    ''' </summary>
    Public Sub draw_optical_flow_arr(ByRef arr() As Int32, ByVal width As Integer, ByVal height As Integer, ByVal rect As System.Drawing.Rectangle, ByVal c As System.Drawing.Color)
        Dim a As Integer = &HFF
        Dim start_x As Integer
        Dim end_x As Integer
        Dim start_y As Integer
        Dim end_y As Integer
        Dim i As Integer
        Dim j As Integer
        Dim pos As Integer
        start_y = rect.Y
        end_y = rect.Y + rect.Height - 1
        If start_y < 0 Then
            start_y = 0
        End If
        If end_y > height - 1 Then
            end_y = height - 1
        End If
        start_x = rect.X
        end_x = rect.X + rect.Width - 1
        If start_x < 0 Then
            start_x = 0
        End If
        If end_x > width - 1 Then
            end_x = width - 1
        End If
        For i = start_y To end_y
            For j = start_x To end_x
                pos = i * width + j
                arr(pos) = (a << 24) Or ((c.R And &HFF) << 16) Or ((c.G And &HFF) << 8) Or (c.B And &HFF)
            Next j
        Next i
    End Sub

    ''' <summary>
    ''' The GDI+ counterpart of draw_optical_flow_arr. It fills rect on the bitmap with a solid
    ''' brush in c, so the alpha of c does blend here.
    ''' </summary>
    Public Sub draw_optical_flow_bmp(ByVal bmp As System.Drawing.Bitmap, ByVal rect As System.Drawing.Rectangle, ByVal c As Color)
        Dim myBrush As System.Drawing.Brush = New SolidBrush(c)
        Dim graph As Graphics
        graph = Graphics.FromImage(bmp)
        graph.FillRectangle(myBrush, rect)
        myBrush.Dispose()
        graph.Dispose()
        graph = Nothing
    End Sub

    ''' <summary>
    ''' Puts data on the Windows clipboard and returns True. If SetDataObject throws, it returns
    ''' False and sets message to the exception text; on success message is left unchanged. flag is
    ''' the copy argument of SetDataObject: True keeps the data on the clipboard after the program
    ''' exits.
    ''' </summary>
    Public Function send_clipboard(ByVal data As System.Windows.Forms.DataObject, ByRef message As String, Optional ByVal flag As Boolean = False) As Boolean
        Dim condition As Boolean = True
        Try
            System.Windows.Forms.Clipboard.SetDataObject(data, flag)
        Catch ex As Exception
            condition = False
            message = ex.Message
        End Try
        Return condition
    End Function


    ''' <summary>
    ''' Moves entry no to the front and renumbers every layer_index to 0..n-1 in sorted order.
    ''' Setting its index to -1 puts it before every entry with a non-negative index. For example,
    ''' indices 0, 1, 2 with no = 2 sort as entries 2, 0, 1, giving entry 2 index 0, entry 0 index 1
    ''' and entry 1 index 2. A Nothing array or an out-of-range no does nothing.
    ''' </summary>
    Public Sub set_new_layer_index(ByRef condition() As DetectCondition, ByVal no As Integer)
        If condition Is Nothing Then
            Exit Sub
        End If
        Dim len As Integer = condition.Length
        If no >= len Or no < 0 Then
            Exit Sub
        End If

        condition(no).layer_index = -1
        ' Entries that share a layer_index may come out in either order (layer_order).
        Dim order() As Integer = layer_order(condition)
        Dim i As Integer
        Dim index As Integer
        For index = 0 To order.GetUpperBound(0)
            i = order(index)
            condition(i).layer_index = index
        Next index

    End Sub

    ''' <summary>
    ''' The indices of condition sorted by layer_index, front (lowest) first. Array.Sort is not
    ''' stable, so the order of equal layer_index values is not fixed.
    ''' </summary>
    Public Function layer_order(ByVal condition() As DetectCondition) As Integer()
        ' An empty array gives an empty result, since order(-1) declares zero elements.
        Dim cond_count As Integer = condition.Length
        Dim order(cond_count - 1) As Integer
        Dim layer_no(cond_count - 1) As Integer
        Dim i As Integer
        For i = 0 To cond_count - 1
            order(i) = i
            layer_no(i) = condition(i).layer_index
        Next
        ' Array.Sort(keys, items) reorders order together with the copied layer_no keys, so
        ' condition itself is not touched. For example, layer_index values 2, 0, 1 yield order 1,
        ' 2, 0.
        Array.Sort(layer_no, order)
        Return order
    End Function

    ''' <summary>
    ''' Converts a DetectCondition whose x, y, width and height are in units of 1/10000 into a pixel
    ''' rectangle. Positions are scaled by width - 1 and height - 1, so 10000 maps to the last
    ''' pixel; sizes are scaled by the full width and height. For example, a 640-pixel frame with x
    ''' = 5000 and width 2500 gives x = CInt(319.5) = 320 (ties go to even) and w = 160. Negative
    ''' positions are raised to 0.
    ''' </summary>
    Public Function condition_area(ByVal condition As DetectCondition, ByVal width As Integer, ByVal height As Integer) As System.Drawing.Rectangle
        Dim x As Integer = CInt(CDbl(condition.x) / 10000 * (width - 1))
        Dim y As Integer = CInt(CDbl(condition.y) / 10000 * (height - 1))
        Dim w As Integer = CInt(CDbl(condition.width) / 10000 * width)
        Dim h As Integer = CInt(CDbl(condition.height) / 10000 * height)

        If x < 0 Then
            x = 0
        End If
        If y < 0 Then
            y = 0
        End If
        ' x + w - 1 is the last covered column. If it passes width - 1, the width shrinks to end
        ' exactly at the edge; for example, x 600 and w 100 on a width of 640 becomes w 40.
        If x + w - 1 > width - 1 Then
            w = width - x
        End If
        If y + h - 1 > height - 1 Then
            h = height - y
        End If

        Dim rect As New System.Drawing.Rectangle(x, y, w, h)
        Return rect
    End Function

    ''' <summary>
    ''' Inverse of condition_area. It turns a pixel rectangle back into units of 1/10000, stores
    ''' them in condition's x, y, width and height, and returns condition. Positions are clamped to
    ''' 0..10000 and sizes to 1..10000, so an area never collapses to zero size. For example, rect.X
    ''' 320 in a 640-wide frame gives 320 / 639 * 10000 = 5007.8, stored as 5008, which
    ''' condition_area maps back to 320. width and height must be greater than 1, because width - 1
    ''' and height - 1 are divisors.
    ''' </summary>
    Public Function calc_move_rect(ByVal condition As DetectCondition, _
                                  ByVal rect As System.Drawing.Rectangle, _
                                  ByVal width As Integer, _
                                  ByVal height As Integer) As DetectCondition
        Dim w, h As Integer
        Dim x As Integer = CInt(CDbl(rect.X) / CDbl(width - 1) * 10000)
        If x < 0 Then
            x = 0
        End If
        If x > 10000 Then
            x = 10000
        End If
        Dim y As Integer = CInt(CDbl(rect.Y) / CDbl(height - 1) * 10000)
        If y < 0 Then
            y = 0
        End If
        If y > 10000 Then
            y = 10000
        End If
        w = CInt(CDbl(rect.Width) / CDbl(width) * 10000)
        If w < 1 Then
            w = 1
        End If
        If w > 10000 Then
            w = 10000
        End If
        h = CInt(CDbl(rect.Height) / CDbl(height) * 10000)
        If h < 1 Then
            h = 1
        End If
        If h > 10000 Then
            h = 10000
        End If

        condition.x = x
        condition.y = y
        condition.width = w
        condition.height = h

        Return condition
    End Function

    ''' <summary>
    ''' Marks the changed areas of current_bmp against a stored base frame. The frame is split into
    ''' blocksize squares. In each square, pixels sampled every stepsize are compared with
    ''' get_distance_pixcel, and a block where at least 60% of the samples reach level is tinted
    ''' toward red in place. The base frame is taken from raw_previous_frame.bmp on first use and
    ''' kept in base_capture_bmp and base_capture_arr for later calls. Nothing happens while
    ''' raw_current_frame.arr is Nothing.
    ''' </summary>
    Public Sub test_disp_diff_bg_arr(ByVal current_bmp As Bitmap, ByVal level As Integer, Optional ByVal blocksize As Integer = 1, Optional ByVal stepsize As Integer = 1)
        If raw_current_frame.arr Is Nothing Then
            Exit Sub
        End If
        If base_capture_bmp Is Nothing Then
            If raw_previous_frame.bmp Is Nothing Then
                Exit Sub
            Else
                ' A copy is stored, so later changes to raw_previous_frame.bmp do not alter the
                ' base.
                base_capture_bmp = New Bitmap(raw_previous_frame.bmp)
                base_capture_arr = Nothing
                base_capture_arr = get_bmp2int32(base_capture_bmp)
            End If
        End If

        Dim sw As Stopwatch = New Stopwatch()
        sw.Reset()
        sw.Start()

        Dim arr() As Int32 = get_bmp2int32(current_bmp)
        Dim width As Integer = current_bmp.Width
        Dim height As Integer = current_bmp.Height
        Dim y As Integer
        Dim x As Integer
        Dim max_x As Integer
        Dim max_y As Integer
        Dim cnt As Integer
        Dim cnt2 As Integer
        Dim offset_now As Integer
        Dim distance As Integer
        Dim y_stride As Integer
        Dim h As Integer
        Dim ms As Long
        Dim tmp_row As Integer
        Dim tmp_col As Integer
        Dim last_color As Integer
        Dim pixel As Integer
        Dim i As Integer
        Dim j As Integer

        ' base_capture_arr is indexed with current_bmp's width, so the base frame and current_bmp
        ' must be the same size. blocksize and stepsize are loop increments and must be at least
        ' 1.
        For i = 0 To height - 1 Step blocksize
            For j = 0 To width - 1 Step blocksize
                cnt = 0
                cnt2 = 0
                max_y = i + blocksize
                ' Blocks at the right and bottom edges are cut to the image. For example, height
                ' 100 with blocksize 16 gives a last block of rows 96..99.
                If max_y > height Then max_y = height
                max_x = j + blocksize
                If max_x > width Then max_x = width
                For y = i To max_y - 1 Step stepsize
                    h = width * y
                    For x = j To max_x - 1 Step stepsize
                        offset_now = h + x
                        ' get_distance_pixcel returns the largest channel difference times the
                        ' square root of 3 (range 0..442), so level is on that scale. For example,
                        ' a 20-step change in any one channel gives 35.
                        distance = get_distance_pixcel(base_capture_arr(offset_now), arr(offset_now))
                        If distance >= level Then cnt = cnt + 1
                        cnt2 = cnt2 + 1
                    Next x
                    ' The 60% test runs after every sampled row using the counts so far, so a
                    ' block can be accepted early. For example, with blocksize 8 and stepsize 1,
                    ' the first row gives cnt2 = 8 and CInt(4.8) = 5, so five changed pixels in
                    ' that row already decide it. The test below repeats this on the final counts.
                    If cnt >= CInt(cnt2 * 0.6) Then Exit For
                Next y
                If cnt >= CInt(cnt2 * 0.6) Then
                    last_color = &HFF0000FF
                    For tmp_row = i To max_y - 1
                        y_stride = width * tmp_row
                        For tmp_col = j To max_x - 1
                            x = y_stride + tmp_col
                            pixel = arr(x)
                            ' Each channel is halved, and red is then raised by 127.5. A black
                            ' pixel becomes red 128 (CInt rounds 127.5 to the even 128), and white
                            ' becomes (255, 128, 128).
                            last_color = ((CInt(((pixel >> 16) And &HFF) * 0.5 + 127.5) And &HFF) << 16) _
                                         Or ((CInt(((pixel >> 8) And &HFF) * 0.5) And &HFF) << 8) _
                                         Or CInt((pixel And &HFF) * 0.5) And &HFF

                            arr(x) = last_color

                        Next tmp_col
                    Next tmp_row
                End If
            Next j
        Next i
        ' Writes the tinted array back, so the caller's bitmap is changed.
        copy_arr2bmp(current_bmp, arr)
        arr = Nothing

        sw.Stop()
        ms = sw.ElapsedMilliseconds

    End Sub


    ''' <summary>
    ''' A red-only distance scaled like get_distance_pixcel: the absolute red difference times the
    ''' square root of 3, rounded. For example, a difference of 10 gives sqrt(300) = 17.3, returned
    ''' as 17.
    ''' </summary>
    Public Function get_distance_r(ByVal x1 As Integer, ByVal x2 As Integer) As Integer
        Dim r As Integer = ((x1 And &HFF0000) >> 16) - ((x2 And &HFF0000) >> 16)
        Return CInt(Math.Sqrt(3 * r * r))
    End Function

    ''' <summary>
    ''' Absolute red difference, in the range 0..255.
    ''' </summary>
    Public Function get_distance_r255(ByVal x1 As Integer, ByVal x2 As Integer) As Integer
        Dim r As Integer = ((x1 And &HFF0000) >> 16) - ((x2 And &HFF0000) >> 16)
        If r < 0 Then
            r = -r
        End If
        Return r
    End Function

    ''' <summary>
    ''' Squared red difference, in the range 0..65025. It is the per-pixel cost summed in
    ''' get_pattern.
    ''' </summary>
    Public Function get_distance_r32(ByVal x1 As Integer, ByVal x2 As Integer) As Integer
        Dim r As Integer = ((x1 And &HFF0000) >> 16) - ((x2 And &HFF0000) >> 16)
        Return r * r
    End Function


    ''' <summary>
    ''' Scores two packed pixels read with one ReadInt64. On little-endian memory, the pixel at the
    ''' lower address fills the low 32 bits (red in bits 16..23) and the next pixel fills the high
    ''' 32 bits (red in bits 48..55). Returns the sum of both squared red differences, the same
    ''' total as two get_distance_r32 calls.
    ''' </summary>
    Public Function get_distance_r64(ByVal x1 As Int64, ByVal x2 As Int64) As Integer
        Dim r1 As Integer = CInt((x1 And &HFF0000) >> 16) - CInt((x2 And &HFF0000) >> 16)
        Dim r2 As Integer = CInt((x1 And &HFF000000000000) >> 48) - CInt((x2 And &HFF000000000000) >> 48)
        Return r1 * r1 + r2 * r2
    End Function

    ''' <summary>
    ''' Takes the largest absolute difference among red, green and blue, ignoring alpha, and scales
    ''' it by the square root of 3. That is the Euclidean RGB distance if all three channels
    ''' differed by that amount. Results range over 0..442: a difference of 255 gives 441.7, rounded
    ''' to 442.
    ''' </summary>
    Public Function get_distance_pixcel(ByVal x1 As Integer, ByVal x2 As Integer) As Integer
        Dim r As Integer
        Dim g As Integer
        Dim b As Integer
        Dim max As Integer = 0
        r = ((x1 And &HFF0000) >> 16) - ((x2 And &HFF0000) >> 16)
        If r < 0 Then r = -r
        If r > max Then
            max = r
        End If
        g = ((x1 And &HFF00) >> 8) - ((x2 And &HFF00) >> 8)
        If g < 0 Then g = -g
        If g > max Then
            max = g
        End If
        b = (x1 And &HFF) - (x2 And &HFF)
        If b < 0 Then b = -b
        If b > max Then
            max = b
        End If
        Return CInt(Math.Sqrt(3 * max * max))
    End Function

    ''' <summary>
    ''' The same largest-channel difference as get_distance_pixcel, without the square-root-of-3
    ''' scaling, so results stay within 0..255.
    ''' </summary>
    Public Function get_distance_pixcel255(ByVal x1 As Integer, ByVal x2 As Integer) As Integer
        Dim r As Integer
        Dim g As Integer
        Dim b As Integer
        Dim max As Integer = 0
        r = ((x1 And &HFF0000) >> 16) - ((x2 And &HFF0000) >> 16)
        If r < 0 Then r = -r
        If r > max Then
            max = r
        End If
        g = ((x1 And &HFF00) >> 8) - ((x2 And &HFF00) >> 8)
        If g < 0 Then g = -g
        If g > max Then
            max = g
        End If
        b = (x1 And &HFF) - (x2 And &HFF)
        If b < 0 Then b = -b
        If b > max Then
            max = b
        End If
        Return max
    End Function

    ''' <summary>
    ''' Stamps up to three text items onto bmp. A position of 0 skips an item; values 1..5 pick a
    ''' corner or the centre in draw_string and draw_string2. When the three positions sum to 0, no
    ''' Graphics is created. Each item's font and color come from the ComposeString table. When an
    ''' item's border flag is set, that item is drawn outlined with draw_string2.
    ''' </summary>
    Public Sub compose_string(ByVal bmp As Bitmap, ByVal timestamp As String, ByVal camera As String, ByVal place As String, ByVal timestamp_pos As Integer, ByVal camera_pos As Integer, ByVal place_pos As Integer, ByVal timestamp_border As BorderStruct, ByVal camera_border As BorderStruct, ByVal place_border As BorderStruct)
        If timestamp_pos + camera_pos + place_pos = 0 Then
            Exit Sub
        End If

        ' All items share one Graphics on bmp, disposed at the end. They are drawn in the order
        ' timestamp, camera, place, so later items cover earlier ones where they overlap.
        Dim graph As Graphics = Graphics.FromImage(bmp)
        Dim stamp_info As ComposeStringStruct
        Dim tmp_font As System.Drawing.Font
        Dim tmp_color As Color
        If timestamp_pos > 0 Then
            ' ComposeString must already hold a ComposeStringStruct under "timestamp" before a
            ' timestamp is stamped.
            stamp_info = CType(ComposeString("timestamp"), ComposeStringStruct)
            tmp_font = stamp_info.font
            tmp_color = stamp_info.color
            If timestamp_border.flag Then
                draw_string2(New Size(bmp.Width, bmp.Height), graph, tmp_font, tmp_color, timestamp, timestamp_pos, timestamp_border)
            Else
                draw_string(New Size(bmp.Width, bmp.Height), graph, tmp_font, tmp_color, timestamp, timestamp_pos)
            End If
        End If
        If camera_pos > 0 Then
            stamp_info = CType(ComposeString("camera"), ComposeStringStruct)
            tmp_font = stamp_info.font
            tmp_color = stamp_info.color
            If camera_border.flag Then
                draw_string2(New Size(bmp.Width, bmp.Height), graph, tmp_font, tmp_color, camera, camera_pos, camera_border)
            Else
                draw_string(New Size(bmp.Width, bmp.Height), graph, tmp_font, tmp_color, camera, camera_pos)
            End If
        End If
        If place_pos > 0 Then
            stamp_info = CType(ComposeString("place"), ComposeStringStruct)
            tmp_font = stamp_info.font
            tmp_color = stamp_info.color
            If place_border.flag Then
                draw_string2(New Size(bmp.Width, bmp.Height), graph, tmp_font, tmp_color, place, place_pos, place_border)
            Else
                draw_string(New Size(bmp.Width, bmp.Height), graph, tmp_font, tmp_color, place, place_pos)
            End If
        End If

        graph.Dispose()
        graph = Nothing
    End Sub

    ''' <summary>
    ''' Draws mes at one of five anchors, using the size from MeasureString: 1 top-left, 2
    ''' bottom-left, 3 top-right, 4 bottom-right, 5 centred. Any other pos leaves rect empty at the
    ''' origin. The layout rectangle is exactly the measured size, so the text sits flush with the
    ''' image edges.
    ''' </summary>
    Public Sub draw_string(ByVal disp_size As Size, _
            ByRef g As Graphics, _
            ByVal fnt As Font, _
            ByVal color As Color, _
            ByVal mes As String, _
            ByVal pos As Integer)
        Dim rect As New RectangleF()
        Dim strSize As SizeF = g.MeasureString(mes, fnt)
        Select Case pos
            Case 1
                rect = New RectangleF(0, 0, strSize.Width, strSize.Height)
            Case 2
                rect = New RectangleF(0, disp_size.Height - strSize.Height, strSize.Width, strSize.Height)
            Case 3
                rect = New RectangleF(disp_size.Width - strSize.Width, 0, strSize.Width, strSize.Height)
            Case 4
                rect = New RectangleF(disp_size.Width - strSize.Width, disp_size.Height - strSize.Height, strSize.Width, strSize.Height)
            Case 5
                ' The centre anchor uses half the leftover space on each axis. For example, a
                ' 100-wide string on a 640-wide image starts at x 270.
                rect = New RectangleF((disp_size.Width - strSize.Width) / 2, (disp_size.Height - strSize.Height) / 2, strSize.Width, strSize.Height)
        End Select
        Dim brush As Brush = New SolidBrush(color)
        g.DrawString(mes, fnt, brush, rect)
        brush.Dispose()
    End Sub


    ''' <summary>
    ''' Converts the font's point size (1/72 inch) into an em size in the Graphics page units, as
    ''' GraphicsPath.AddString needs. Display units count as 100 per inch; otherwise DpiX is used.
    ''' For example, a 12 pt font at 96 dpi gives 16.
    ''' </summary>
    Public Function PointsToPageUnits(ByVal grfx As Graphics, ByVal fnt As Font) As Single
        If grfx.PageUnit = GraphicsUnit.Display Then
            Return 100 * fnt.SizeInPoints / 72
        Else
            Return grfx.DpiX * fnt.SizeInPoints / 72
        End If
    End Function

    'Border付き
    Public Sub draw_string2(ByVal disp_size As Size, _
                ByRef g As Graphics, _
                ByVal fnt As Font, _
                ByVal color As Color, _
                ByVal mes As String, _
                ByVal pos As Integer, _
                ByVal border_info As BorderStruct, _
                Optional ByVal offset_x As Single = 16, _
                Optional ByVal offset_y As Single = 16)
        ' Draws mes as an outlined path. The string is added to a GraphicsPath at the em size from
        ' PointsToPageUnits. It is stroked with a pen of border_info.width in border_info.color,
        ' then filled in color on top, so the fill hides the inner half of the stroke and the
        ' outline shows outside the glyphs. Placement uses the same five anchors as draw_string,
        ' measured from the path bounds.
        Dim bcolor As Color = border_info.color
        Dim bwidth As Integer = border_info.width

        Dim brush As Brush = New SolidBrush(color)
        Dim borderBrush As Brush = New SolidBrush(bcolor)
        Dim path As Drawing2D.GraphicsPath
        Dim pen As Pen

        Dim rect As New RectangleF()

        Dim fsize As Single = PointsToPageUnits(g, fnt)

        Dim size As SizeF
        Dim pos_stamp_x As Single
        Dim pos_stamp_y As Single

        Dim grapath As New Drawing2D.GraphicsPath
        Dim g_size As New RectangleF()

        ' This first path only measures the string's drawn bounds at the chosen em size. It is
        ' disposed before the real path is built.
        grapath.AddString(mes, fnt.FontFamily, fnt.Style, fsize, New PointF(0, 0), New StringFormat())
        g_size = grapath.GetBounds()
        size.Width = g_size.Width
        size.Height = g_size.Height
        grapath.Dispose()

        ' Anchors 2 to 4 pull the text inward by offset_x and offset_y (default 16) from the right
        ' and bottom edges, and the centre anchor shifts up and left by the same amounts. For
        ' example, anchor 4 on a 640 x 480 image with a 200 x 30 string starts at (424, 434).
        ' Anchor 1 and any other pos start at the origin.
        Select Case pos
            Case 1
                rect = New RectangleF(0, 0, size.Width, size.Height)
                pos_stamp_x = 0
                pos_stamp_y = 0
            Case 2
                rect = New RectangleF(0, disp_size.Height - size.Height, size.Width, size.Height)
                pos_stamp_x = 0
                pos_stamp_y = disp_size.Height - size.Height - offset_y
            Case 3
                rect = New RectangleF(disp_size.Width - size.Width, 0, size.Width, size.Height)
                pos_stamp_x = disp_size.Width - size.Width - offset_x
                pos_stamp_y = 0
            Case 4
                rect = New RectangleF(disp_size.Width - size.Width, disp_size.Height - size.Height, size.Width, size.Height)
                pos_stamp_x = disp_size.Width - size.Width - offset_x
                pos_stamp_y = disp_size.Height - size.Height - offset_y
            Case 5
                rect = New RectangleF((disp_size.Width - size.Width) / 2, (disp_size.Height - size.Height) / 2, size.Width, size.Height)
                pos_stamp_x = (disp_size.Width - size.Width) / 2 - offset_x
                pos_stamp_y = (disp_size.Height - size.Height) / 2 - offset_y

        End Select
        ' High-quality smoothing stays set on the caller's Graphics after this call.
        g.SmoothingMode = SmoothingMode.HighQuality

        path = New Drawing2D.GraphicsPath
        path.AddString(mes, fnt.FontFamily, fnt.Style, fsize, New PointF(pos_stamp_x, pos_stamp_y), New StringFormat())

        pen = New Pen(borderBrush, bwidth)
        ' The stroke comes before the fill; the other order would let the border cover the inside
        ' of the letters.
        g.DrawPath(pen, path)

        g.FillPath(brush, path)
        path.Dispose()
        borderBrush.Dispose()
        brush.Dispose()
        pen.Dispose()
    End Sub


    ''' <summary>
    ''' Scales orig into a new Bitmap. With width_height_enabled, the longer side becomes thumb_size
    ''' and the other side keeps the aspect ratio. For example, 640 x 480 at 160 gives 160 x 120,
    ''' and 480 x 640 gives 120 x 160. Otherwise the result is a thumb_size square and the picture
    ''' is stretched to fill it. orig is not changed.
    ''' </summary>
    Public Function get_thumbnail_image(ByVal orig As Image, ByVal thumb_size As Integer, Optional ByVal width_height_enabled As Boolean = False) As Image
        Dim thumb_height As Integer
        Dim thumb_width As Integer
        Dim bmp As Bitmap

        If width_height_enabled Then
            If orig.Width > orig.Height Then
                thumb_width = thumb_size
                thumb_height = CInt(CDbl(orig.Height) / CDbl(orig.Width) * thumb_width)
            Else
                thumb_height = thumb_size
                thumb_width = CInt(CDbl(orig.Width) / CDbl(orig.Height) * thumb_height)
            End If
        Else
            thumb_width = thumb_size
            thumb_height = thumb_size
        End If

        bmp = New Bitmap(thumb_width, thumb_height)
        Using g As Graphics = Graphics.FromImage(bmp)
            g.InterpolationMode = InterpolationMode.HighQualityBilinear
            g.DrawImage(orig, 0, 0, thumb_width, thumb_height)
        End Using
        Return bmp
    End Function

    ''' <summary>
    ''' Stretches bmp to exactly thumb_width x thumb_height. With rotate, RotateFlip first turns the
    ''' caller's bitmap 90 degrees clockwise in place, so the source stays rotated afterwards.
    ''' </summary>
    Public Function get_thumbnail_image2(ByVal bmp As System.Drawing.Bitmap, ByVal thumb_width As Integer, ByVal thumb_height As Integer, Optional ByVal rotate As Boolean = False) As Bitmap
        Dim bmp2 As Bitmap
        If rotate Then
            bmp.RotateFlip(RotateFlipType.Rotate90FlipNone)
        End If
        bmp2 = New Bitmap(thumb_width, thumb_height)
        Using g As Graphics = Graphics.FromImage(bmp2)
            g.InterpolationMode = InterpolationMode.HighQualityBilinear
            g.DrawImage(bmp, 0, 0, thumb_width, thumb_height)
        End Using
        Return bmp2
    End Function

    ''' <summary>
    ''' The file is opened outside the Try, so a missing or locked file throws to the caller. Only
    ''' decoding errors show a message and return Nothing. The bitmap is a copy, so it stays usable
    ''' after the stream is closed.
    ''' </summary>
    Public Function draw_picture(ByVal fname As String) As Bitmap
        Dim fstream As New FileStream(fname, FileMode.Open, FileAccess.Read)
        Dim img As Image = Nothing
        Try
            Using src As Image = Image.FromStream(fstream)
                img = New Bitmap(src)
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            img = Nothing
        Finally
            ' Closing in Finally releases the file on both the success path and the decode-failure
            ' path.
            fstream.Close()
        End Try
        Return CType(img, Bitmap)
    End Function

    ''' <summary>
    ''' Resizes org to width x height with nearest-neighbour sampling. Each output pixel takes one
    ''' source pixel's color, so scaling adds no in-between blended colors.
    ''' </summary>
    Public Function trans_compose_image(ByVal org As Image, ByVal width As Integer, ByVal height As Integer) As Bitmap

        Dim bmp As Bitmap = New Bitmap(width, height)
        Using g As Graphics = Graphics.FromImage(bmp)
            g.InterpolationMode = InterpolationMode.NearestNeighbor
            g.DrawImage(org, 0, 0, width, height)
        End Using
        Return bmp
    End Function

    ''' <summary>
    ''' Draws img over the whole of bg, stretched to bg's size, with its alpha multiplied by alpha
    ''' through a ColorMatrix. Matrix33 scales the alpha channel, and the other diagonal entries of
    ''' 1 keep the color unchanged. For example, alpha 0.5 draws an opaque pixel at alpha 127.5,
    ''' half blended; 0 leaves bg as it was and 1 draws img normally. A Nothing bg or img does
    ''' nothing.
    ''' </summary>
    Public Sub compose_picture(ByVal bg As Bitmap, ByVal img As Bitmap, ByVal alpha As Single)
        If bg Is Nothing Then Exit Sub
        If img Is Nothing Then Exit Sub
        Dim g As Graphics = Graphics.FromImage(bg)

        Dim cm As New System.Drawing.Imaging.ColorMatrix()
        cm.Matrix00 = 1.0F
        cm.Matrix11 = 1.0F
        cm.Matrix22 = 1.0F
        cm.Matrix33 = alpha
        cm.Matrix44 = 1.0F

        Dim ia As New System.Drawing.Imaging.ImageAttributes()
        ia.SetColorMatrix(cm)
        g.DrawImage(img, New Rectangle(0, 0, bg.Width, bg.Height), _
            0, 0, img.Width, img.Height, GraphicsUnit.Pixel, ia)
        g.Dispose()
    End Sub

    ''' <summary>
    ''' The same blend onto a Graphics the caller owns, stretched to sz. The Graphics is not
    ''' disposed here, so the caller keeps using it.
    ''' </summary>
    Public Sub compose_picture(ByVal g As Graphics, _
                                ByVal sz As Size, _
                                ByVal img As Bitmap, _
                                ByVal alpha As Single)
        If img Is Nothing Then Exit Sub
        Dim cm As New System.Drawing.Imaging.ColorMatrix()
        cm.Matrix00 = 1.0F
        cm.Matrix11 = 1.0F
        cm.Matrix22 = 1.0F
        cm.Matrix33 = alpha
        cm.Matrix44 = 1.0F

        Dim ia As New System.Drawing.Imaging.ImageAttributes()
        ia.SetColorMatrix(cm)
        g.DrawImage(img, New Rectangle(0, 0, sz.Width, sz.Height), _
            0, 0, img.Width, img.Height, GraphicsUnit.Pixel, ia)
    End Sub

End Module
