' Stand-in for the DirectShow interop types the program calls (there is no DirectShow or
' camera here). Only the members the project uses are declared; StubCamera.vb implements them
' with one stand-in capture device.
Namespace Global.DirectShowDefine

    Public Enum OABool As Integer
        OAFALSE = 0
        OATRUE = -1
    End Enum

    Public Enum WindowStateValue As Integer
        Hide = 0
        Normal = 1
        Minimize = 6
        Maximize = 3
    End Enum

    Public Class GUIDString
        Public Class FilterCategory
            Public Const CLSID_VideoInputDeviceCategory As String = "{860BB310-5D01-11D0-BD3B-00A0C911CE86}"
        End Class
    End Class

    ''' <summary>A media type: the sub type and the frame size of a video format.</summary>
    Public Class AMMediaType
        Public formatName As String
        Public width As Integer
        Public height As Integer
        Public bitCount As Integer
    End Class

    Public Interface IBaseFilter
        ReadOnly Property Name() As String
    End Interface

    Public Interface IPin
        ReadOnly Property Name() As String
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
        Function put_WindowStyle(ByVal style As Integer) As Integer
        Function SetWindowPosition(ByVal left As Integer, ByVal top As Integer, ByVal width As Integer, ByVal height As Integer) As Integer
        Function put_Visible(ByVal visible As OABool) As Integer
        Function get_WindowState(ByRef state As OABool) As Integer
        Function put_WindowState(ByVal state As WindowStateValue) As Integer
        Function put_FullScreenMode(ByVal mode As OABool) As Integer
        Function put_MessageDrain(ByVal drain As IntPtr) As Integer
    End Interface

    Public Interface ISampleGrabber
        Function SetOneShot(ByVal oneShot As Boolean) As Integer
        Function SetMediaType(ByVal pmt As AMMediaType) As Integer
        Function GetConnectedMediaType(ByVal pmt As AMMediaType) As Integer
        Function SetBufferSamples(ByVal bufferThem As Boolean) As Integer
        Function GetCurrentBuffer(ByRef bufferSize As Integer, ByVal buffer As IntPtr) As Integer
    End Interface

End Namespace
