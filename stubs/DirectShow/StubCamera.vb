' Stand-in for the DirectShow objects behind DirectShowDefine: the capture device ("Stub Camera",
' output pin "キャプチャ", 320x240 and 640x480 RGB 24), the sample grabber filter, and the filter
' graph manager with its video renderer window. There is no camera here: the frames are the images
' of the folder named by the environment variable WEBCAMERASNAP_FRAMES (name order, the next one at
' each grab, looping), or without it a generated scene that changes at each grab.

Friend Module HResult
    Public Const S_OK As Integer = 0
    Public Const S_FALSE As Integer = 1
    Public Const E_ABORT As Integer = &H80004004
    Public Const E_INVALIDARG As Integer = &H80070057
    Public Const E_OUTOFMEMORY As Integer = &H8007000E
    Public Const VFW_E_INVALIDMEDIATYPE As Integer = &H80040200
    Public Const VFW_E_ALREADY_CONNECTED As Integer = &H80040204
    Public Const VFW_E_NOT_CONNECTED As Integer = &H80040209
    Public Const VFW_E_CANNOT_RENDER As Integer = &H80040218
    Public Const VFW_E_WRONG_STATE As Integer = &H80040227
    Public Const VFW_E_TYPE_NOT_ACCEPTED As Integer = &H8004022A
End Module

''' <summary>A filter: a name in its graph and its pins.</summary>
Friend MustInherit Class StubFilter
    Implements IBaseFilter
    Public Name As String
    Public Graph As StubGraph
    Public ReadOnly Pins As New List(Of StubPin)
End Class

''' <summary>A pin of a filter; Peer is the pin it is connected to.</summary>
Friend Class StubPin
    Implements IPin
    Public ReadOnly Name As String
    Public ReadOnly Filter As StubFilter
    Public Peer As StubPin
    Public Sub New(ByVal filter As StubFilter, ByVal name As String)
        Me.Filter = filter
        Me.Name = name
    End Sub
End Class

''' <summary>The stand-in capture device and its frame source.</summary>
Friend Class StubCaptureFilter
    Inherits StubFilter
    Public Const DeviceName As String = "Stub Camera"
    Public Const PinName As String = "キャプチャ"
    Public Shared ReadOnly FrameSizes() As Size = {New Size(320, 240), New Size(640, 480)}

    Public ReadOnly Pin As StubPin
    Public Format As AMMediaType
    Private frame_no As Integer

    Public Sub New()
        Pin = New StubPin(Me, PinName)
        Pins.Add(Pin)
        Format = MediaTypeOf(0)
    End Sub

    Public Shared Function MediaTypeOf(ByVal index As Integer) As AMMediaType
        Dim mt As New AMMediaType
        mt.majorType = GUIDString.MediaType.MEDIATYPE_Video
        mt.subType = GUIDString.MediaSubType.MEDIASUBTYPE_RGB24
        mt.width = FrameSizes(index).Width
        mt.height = FrameSizes(index).Height
        mt.bitCount = 24
        Return mt
    End Function

    ''' <summary>The next frame at the current format's size, 24 bpp.</summary>
    Public Function NextFrame() As Bitmap
        Dim bmp As New Bitmap(Format.width, Format.height, PixelFormat.Format24bppRgb)
        Dim files() As String = FrameFiles()
        Using g As Graphics = Graphics.FromImage(bmp)
            If files.Length > 0 Then
                Dim file As String = files(frame_no Mod files.Length)
                Using ms As New MemoryStream(IO.File.ReadAllBytes(file)), img As Image = Image.FromStream(ms)
                    g.DrawImage(img, 0, 0, bmp.Width, bmp.Height)
                End Using
            Else
                DrawScene(g, bmp.Width, bmp.Height)
            End If
        End Using
        frame_no = frame_no + 1
        Return bmp
    End Function

    Private Shared Function FrameFiles() As String()
        Dim folder As String = Environment.GetEnvironmentVariable("WEBCAMERASNAP_FRAMES")
        Dim found As New List(Of String)
        If String.IsNullOrEmpty(folder) OrElse Not Directory.Exists(folder) Then Return found.ToArray()
        For Each f As String In Directory.GetFiles(folder)
            Select Case Path.GetExtension(f).ToLowerInvariant()
                Case ".bmp", ".jpg", ".jpeg", ".png", ".gif", ".tif", ".tiff"
                    found.Add(f)
            End Select
        Next
        found.Sort(StringComparer.Ordinal)
        Return found.ToArray()
    End Function

    ''' <summary>A room with a window and a ball crossing it; the ball and the counter move each frame.</summary>
    Private Sub DrawScene(ByVal g As Graphics, ByVal w As Integer, ByVal h As Integer)
        g.Clear(Color.FromArgb(180, 170, 150))
        g.FillRectangle(Brushes.DimGray, 0, h * 3 \ 4, w, h - h * 3 \ 4)
        g.FillRectangle(Brushes.LightSkyBlue, w \ 8, h \ 8, w \ 4, h \ 3)
        Dim d As Integer = h \ 5
        Dim x As Integer = (frame_no * w \ 40) Mod (w + d) - d
        Dim y As Integer = h * 3 \ 4 - d - CInt(Math.Abs(Math.Sin(frame_no / 4.0)) * h / 3)
        g.FillEllipse(Brushes.OrangeRed, x, y, d, d)
        Using f As New Font(FontFamily.GenericSansSerif, Math.Max(8, h \ 24))
            g.DrawString(DeviceName & " #" & frame_no, f, Brushes.White, 4, 4)
        End Using
    End Sub
End Class

''' <summary>
''' The sample grabber: an in-place filter that keeps the last sample that passed (with
''' SetBufferSamples True) and hands it out with GetCurrentBuffer. Each grab takes the next frame.
''' </summary>
Friend Class StubSampleGrabber
    Inherits StubFilter
    Implements ISampleGrabber

    Public ReadOnly InputPin As StubPin
    Public ReadOnly OutputPin As StubPin
    Public Running As Boolean
    Private accepted As AMMediaType
    Private buffer_samples As Boolean
    Private latest As Bitmap
    Private last_delivery As DateTime
    Private ReadOnly lock_obj As New Object

    Public Sub New()
        InputPin = New StubPin(Me, "Input")
        OutputPin = New StubPin(Me, "Output")
        Pins.Add(InputPin)
        Pins.Add(OutputPin)
    End Sub

    Public ReadOnly Property Source() As StubCaptureFilter
        Get
            If InputPin.Peer Is Nothing Then Return Nothing
            Return CType(InputPin.Peer.Filter, StubCaptureFilter)
        End Get
    End Property

    ''' <summary>True when the media type set with SetMediaType (if any) matches mt.</summary>
    Public Function Accepts(ByVal mt As AMMediaType) As Boolean
        If accepted Is Nothing Then Return True
        If accepted.majorType IsNot Nothing AndAlso accepted.majorType <> mt.majorType Then Return False
        If accepted.subType IsNot Nothing AndAlso accepted.subType <> mt.subType Then Return False
        Return True
    End Function

    ''' <summary>A sample passes: the source's next frame becomes the current one.</summary>
    Public Sub Deliver()
        SyncLock lock_obj
            Dim bmp As Bitmap = Source.NextFrame()
            If latest IsNot Nothing Then latest.Dispose()
            latest = bmp
            last_delivery = DateTime.Now
        End SyncLock
    End Sub

    Public Function IdleMilliseconds() As Double
        Return (DateTime.Now - last_delivery).TotalMilliseconds
    End Function

    ''' <summary>Draws the current frame into rect of g (nothing before the first sample).</summary>
    Public Sub DrawLatest(ByVal g As Graphics, ByVal rect As Rectangle)
        SyncLock lock_obj
            If latest IsNot Nothing Then g.DrawImage(latest, rect)
        End SyncLock
    End Sub

    Public Function SetMediaType(ByVal pmt As AMMediaType) As Integer Implements ISampleGrabber.SetMediaType
        If InputPin.Peer IsNot Nothing Then Return VFW_E_ALREADY_CONNECTED
        accepted = pmt
        Return S_OK
    End Function

    Public Function GetConnectedMediaType(ByVal pmt As AMMediaType) As Integer Implements ISampleGrabber.GetConnectedMediaType
        If Source Is Nothing Then Return VFW_E_NOT_CONNECTED
        pmt.majorType = Source.Format.majorType
        pmt.subType = Source.Format.subType
        pmt.width = Source.Format.width
        pmt.height = Source.Format.height
        pmt.bitCount = Source.Format.bitCount
        Return S_OK
    End Function

    Public Function SetBufferSamples(ByVal bufferThem As Boolean) As Integer Implements ISampleGrabber.SetBufferSamples
        buffer_samples = bufferThem
        Return S_OK
    End Function

    Public Function GetCurrentBuffer(ByRef bufferSize As Integer, ByVal buffer As IntPtr) As Integer Implements ISampleGrabber.GetCurrentBuffer
        If Source Is Nothing Then Return VFW_E_NOT_CONNECTED
        If Not buffer_samples Then Return E_INVALIDARG
        ' DirectShow's sample grabber answers VFW_E_WRONG_STATE when no sample has been buffered
        ' yet; this stub answers it whenever Run has not set Running.
        If Not Running Then Return VFW_E_WRONG_STATE
        Dim w As Integer = Source.Format.width
        Dim h As Integer = Source.Format.height
        Dim stride As Integer = w * 3
        If buffer = IntPtr.Zero Then
            bufferSize = stride * h
            Return S_OK
        End If
        If bufferSize < stride * h Then Return E_OUTOFMEMORY
        ' The DirectShow grabber copies the last sample that passed; here each call with a buffer
        ' pulls a new frame from the source first.
        Deliver()
        SyncLock lock_obj
            Dim data As BitmapData = latest.LockBits(New Rectangle(0, 0, w, h), ImageLockMode.ReadOnly, PixelFormat.Format24bppRgb)
            Try
                Dim row(stride - 1) As Byte
                ' Bottom-up: the last row of the image comes first.
                For y As Integer = 0 To h - 1
                    Marshal.Copy(IntPtr.Add(data.Scan0, y * data.Stride), row, 0, stride)
                    Marshal.Copy(row, 0, IntPtr.Add(buffer, (h - 1 - y) * stride), stride)
                Next
            Finally
                latest.UnlockBits(data)
            End Try
        End SyncLock
        bufferSize = stride * h
        Return S_OK
    End Function
End Class

''' <summary>
''' The filter graph manager: builds the capture → grabber → renderer chain, runs and stops it, and
''' is the video window, which draws the current frame into its owner control.
''' </summary>
Friend Class StubGraph
    Implements IGraphBuilder, IMediaControl, IMediaEventEx, IVideoWindow

    Private ReadOnly filters As New List(Of StubFilter)
    Private rendered As StubSampleGrabber
    Private running As Boolean
    Private notify_hwnd As IntPtr
    Private notify_msg As Integer
    Private WithEvents render_timer As Timer
    Private owner As Control
    Private window_rect As Rectangle
    Private visible As Boolean = True
    Private full_screen As Boolean

    Public Function AddFilter(ByVal filter As IBaseFilter, ByVal name As String) As Integer Implements IGraphBuilder.AddFilter
        Dim f As StubFilter = CType(filter, StubFilter)
        f.Name = name
        f.Graph = Me
        filters.Add(f)
        Return S_OK
    End Function

    Public Function Connect(ByVal pinOut As IPin, ByVal pinIn As IPin) As Integer Implements IGraphBuilder.Connect
        Dim po As StubPin = CType(pinOut, StubPin)
        Dim pi As StubPin = CType(pinIn, StubPin)
        If po.Peer IsNot Nothing OrElse pi.Peer IsNot Nothing Then Return VFW_E_ALREADY_CONNECTED
        Dim cap As StubCaptureFilter = TryCast(po.Filter, StubCaptureFilter)
        Dim grb As StubSampleGrabber = TryCast(pi.Filter, StubSampleGrabber)
        ' DirectShow's Connect links any compatible pins and may insert intermediate filters; this
        ' stub connects only the capture pin to the grabber's input pin.
        If cap Is Nothing OrElse grb Is Nothing OrElse pi IsNot grb.InputPin Then Return E_INVALIDARG
        If Not grb.Accepts(cap.Format) Then Return VFW_E_TYPE_NOT_ACCEPTED
        po.Peer = pi
        pi.Peer = po
        Return S_OK
    End Function

    Public Function Render(ByVal pinOut As IPin) As Integer Implements IGraphBuilder.Render
        Dim po As StubPin = CType(pinOut, StubPin)
        Dim grb As StubSampleGrabber = TryCast(po.Filter, StubSampleGrabber)
        ' DirectShow's Render builds a chain to a renderer from any output pin; this stub accepts
        ' only a connected grabber's output pin and adds no renderer filter.
        If grb Is Nothing OrElse po IsNot grb.OutputPin OrElse grb.Source Is Nothing Then Return VFW_E_CANNOT_RENDER
        rendered = grb
        window_rect = New Rectangle(0, 0, grb.Source.Format.width, grb.Source.Format.height)
        Return S_OK
    End Function

    ''' <summary>Answers S_FALSE as a live source does: the graph is still on its way to running.</summary>
    Public Function Run() As Integer Implements IMediaControl.Run
        running = True
        For Each f As StubFilter In filters
            If TypeOf f Is StubSampleGrabber Then CType(f, StubSampleGrabber).Running = True
        Next
        If rendered IsNot Nothing AndAlso render_timer Is Nothing Then
            render_timer = New Timer()
            render_timer.Interval = 100
            render_timer.Enabled = True
        End If
        Return S_FALSE
    End Function

    Public Function [Stop]() As Integer Implements IMediaControl.Stop
        running = False
        For Each f As StubFilter In filters
            If TypeOf f Is StubSampleGrabber Then CType(f, StubSampleGrabber).Running = False
        Next
        If render_timer IsNot Nothing Then
            render_timer.Dispose()
            render_timer = Nothing
        End If
        Return S_OK
    End Function

    ''' <summary>
    ''' While nobody grabs, the renderer pulls frames itself, so the view stays live; a grabber in
    ''' use sets the pace.
    ''' </summary>
    Private Sub render_timer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles render_timer.Tick
        If Not running OrElse rendered Is Nothing Then Return
        If rendered.IdleMilliseconds() > 500 Then rendered.Deliver()
        If owner IsNot Nothing AndAlso visible Then owner.Invalidate()
    End Sub

    Private Sub owner_Paint(ByVal sender As Object, ByVal e As PaintEventArgs)
        If rendered Is Nothing OrElse Not visible Then Return
        Dim rect As Rectangle = window_rect
        ' DirectShow's full-screen mode covers the whole screen; this stub only stretches the
        ' frame over the owner control's client area.
        If full_screen Then rect = owner.ClientRectangle
        rendered.DrawLatest(e.Graphics, rect)
    End Sub

    Public Function SetNotifyWindow(ByVal hwnd As IntPtr, ByVal lMsg As Integer, ByVal lInstanceData As IntPtr) As Integer Implements IMediaEventEx.SetNotifyWindow
        notify_hwnd = hwnd
        notify_msg = lMsg
        Return S_OK
    End Function

    ''' <summary>The stand-in camera raises no graph events, so the queue is always empty.</summary>
    Public Function GetEvent(ByRef lEventCode As Integer, ByRef lParam1 As IntPtr, ByRef lParam2 As IntPtr, ByVal msTimeout As Integer) As Integer Implements IMediaEventEx.GetEvent
        lEventCode = 0
        lParam1 = IntPtr.Zero
        lParam2 = IntPtr.Zero
        Return E_ABORT
    End Function

    Public Function FreeEventParams(ByVal lEventCode As Integer, ByVal lParam1 As IntPtr, ByVal lParam2 As IntPtr) As Integer Implements IMediaEventEx.FreeEventParams
        Return S_OK
    End Function

    Public Function put_Owner(ByVal hwnd As IntPtr) As Integer Implements IVideoWindow.put_Owner
        If owner IsNot Nothing Then
            RemoveHandler owner.Paint, AddressOf owner_Paint
            owner.Invalidate()
        End If
        owner = Nothing
        If hwnd <> IntPtr.Zero Then
            ' DirectShow's put_Owner accepts any window handle; this stub gives E_INVALIDARG for a
            ' handle that belongs to no Windows Forms control.
            owner = Control.FromHandle(hwnd)
            If owner Is Nothing Then Return E_INVALIDARG
            AddHandler owner.Paint, AddressOf owner_Paint
            owner.Invalidate()
        End If
        Return S_OK
    End Function

    Public Function SetWindowPosition(ByVal left As Integer, ByVal top As Integer, ByVal width As Integer, ByVal height As Integer) As Integer Implements IVideoWindow.SetWindowPosition
        window_rect = New Rectangle(left, top, width, height)
        If owner IsNot Nothing Then owner.Invalidate()
        Return S_OK
    End Function

    Public Function put_Visible(ByVal v As OABool) As Integer Implements IVideoWindow.put_Visible
        visible = (v <> OABool.OAFALSE)
        If owner IsNot Nothing Then owner.Invalidate()
        Return S_OK
    End Function

    Public Function get_WindowState(ByRef state As OABool) As Integer Implements IVideoWindow.get_WindowState
        state = If(visible, OABool.OATRUE, OABool.OAFALSE)
        Return S_OK
    End Function

    Public Function put_WindowState(ByVal state As WindowStateValue) As Integer Implements IVideoWindow.put_WindowState
        Return put_Visible(If(state = WindowStateValue.Normal, OABool.OATRUE, OABool.OAFALSE))
    End Function

    Public Function put_FullScreenMode(ByVal mode As OABool) As Integer Implements IVideoWindow.put_FullScreenMode
        full_screen = (mode <> OABool.OAFALSE)
        If owner IsNot Nothing Then owner.Invalidate()
        Return S_OK
    End Function
End Class
