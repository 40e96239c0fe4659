' Stand-in for the DirectShow interop types the program calls (there is no DirectShow or
' camera here). Only the members the project uses are declared; StubCamera.vb implements them
' with one stand-in capture device.
Namespace Global.DirectShowDefine

    Public Enum OABool As Integer
        OAFALSE = 0
        OATRUE = -1
    End Enum

    Public Enum WindowStateValue As Integer
        Normal = 1
    End Enum

    Public Class GUIDString
        Public Const CLSID_SampleGrabber As String = "{C1F400A0-3F08-11D3-9F0B-006008039E37}"
        Public Class FilterCategory
            Public Const CLSID_VideoInputDeviceCategory As String = "{860BB310-5D01-11D0-BD3B-00A0C911CE86}"
        End Class
        Public Class MediaType
            Public Const MEDIATYPE_Video As String = "{73646976-0000-0010-8000-00AA00389B71}"
        End Class
        Public Class MediaSubType
            Public Const MEDIASUBTYPE_RGB24 As String = "{E436EB7D-524F-11CE-9F53-0020AF0BA770}"
        End Class
    End Class

    ''' <summary>A media type: major and sub type and the frame size of a video format.</summary>
    Public Class AMMediaType
        Public majorType As String
        Public subType As String
        Public width As Integer
        Public height As Integer
        Public bitCount As Integer
    End Class

    Public Interface IBaseFilter
    End Interface

    Public Interface IPin
    End Interface

    Public Interface IGraphBuilder
        Function AddFilter(ByVal filter As IBaseFilter, ByVal name As String) As Integer
        Function Connect(ByVal pinOut As IPin, ByVal pinIn As IPin) As Integer
        Function Render(ByVal pinOut As IPin) As Integer
    End Interface

    Public Interface IMediaControl
        Function Run() As Integer
        Function [Stop]() As Integer
    End Interface

    Public Interface IMediaEventEx
        Function SetNotifyWindow(ByVal hwnd As IntPtr, ByVal lMsg As Integer, ByVal lInstanceData As IntPtr) As Integer
        Function GetEvent(ByRef lEventCode As Integer, ByRef lParam1 As IntPtr, ByRef lParam2 As IntPtr, ByVal msTimeout As Integer) As Integer
        Function FreeEventParams(ByVal lEventCode As Integer, ByVal lParam1 As IntPtr, ByVal lParam2 As IntPtr) As Integer
    End Interface

    Public Interface IVideoWindow
        Function put_Owner(ByVal owner As IntPtr) As Integer
        Function SetWindowPosition(ByVal left As Integer, ByVal top As Integer, ByVal width As Integer, ByVal height As Integer) As Integer
        Function put_Visible(ByVal visible As OABool) As Integer
        Function get_WindowState(ByRef state As OABool) As Integer
        Function put_WindowState(ByVal state As WindowStateValue) As Integer
        Function put_FullScreenMode(ByVal mode As OABool) As Integer
    End Interface

    ''' <summary>
    ''' GetCurrentBuffer with buffer = IntPtr.Zero sets bufferSize to width*height*3 and returns 0;
    ''' otherwise it copies the current frame there: 24-bit RGB, bottom-up rows, stride width*3.
    ''' GetConnectedMediaType fills width, height and bitCount (24) of the connected type.
    ''' </summary>
    Public Interface ISampleGrabber
        Function SetMediaType(ByVal pmt As AMMediaType) As Integer
        Function GetConnectedMediaType(ByVal pmt As AMMediaType) As Integer
        Function SetBufferSamples(ByVal bufferThem As Boolean) As Integer
        Function GetCurrentBuffer(ByRef bufferSize As Integer, ByVal buffer As IntPtr) As Integer
    End Interface

End Namespace
