' Stand-in for the DirectShow helper class the program calls: graph, device list and device
' filter, the sample grabber filter, pins and formats of the stand-in camera (StubCamera.vb).
' Only the members the project uses.

Public Class DirectShowUtility

    Public Structure FORMATINFORMATION
        Public Size As System.Drawing.Size
    End Structure

    Public Shared Function CreateNewGraph() As IGraphBuilder
        Return New StubGraph()
    End Function

    ''' <summary>The names of the devices of a category, one entry per device (equal names repeat).</summary>
    Public Shared Function EnumDevices(ByVal category As String) As Microsoft.VisualBasic.Collection
        Dim c As New Microsoft.VisualBasic.Collection
        If category = GUIDString.FilterCategory.CLSID_VideoInputDeviceCategory Then
            c.Add(StubCaptureFilter.DeviceName)
        End If
        Return c
    End Function

    ''' <summary>
    ''' Adds the device of the category named name to the graph, skipping skip devices of the same
    ''' name first; Nothing when there is no such device.
    ''' </summary>
    Public Shared Function AddFilter(ByVal graph As IGraphBuilder, ByVal category As String, ByVal name As String, ByVal skip As Integer, ByVal filterName As String) As IBaseFilter
        Dim n As Integer = 0
        For Each device As String In EnumDevices(category)
            If device = name Then
                If n = skip Then
                    Dim f As New StubCaptureFilter()
                    Dim hr As Integer = graph.AddFilter(f, If(filterName = "", name, filterName))
                    If hr < 0 Then Return Nothing
                    Return f
                End If
                n = n + 1
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>Creates the filter of a class id; Nothing for a class that is not installed.</summary>
    Public Shared Function CreateFilter(ByVal clsid As String) As IBaseFilter
        If clsid = GUIDString.CLSID_SampleGrabber Then
            Return New StubSampleGrabber()
        End If
        Return Nothing
    End Function

    Public Shared Function FindPin(ByVal filter As IBaseFilter, ByVal name As String) As IPin
        For Each p As StubPin In CType(filter, StubFilter).Pins
            If p.Name = name Then Return p
        Next
        Return Nothing
    End Function

    Public Shared Function EnumFormat(ByVal pin As IPin) As Microsoft.VisualBasic.Collection
        Dim c As New Microsoft.VisualBasic.Collection
        If TypeOf CType(pin, StubPin).Filter Is StubCaptureFilter Then
            For Each s As System.Drawing.Size In StubCaptureFilter.FrameSizes
                Dim fi As FORMATINFORMATION
                fi.Size = s
                c.Add(fi)
            Next
        End If
        Return c
    End Function

    ''' <summary>The media type of format index of the pin; Nothing for an index out of range.</summary>
    Public Shared Function GetFormat(ByVal pin As IPin, ByVal index As Integer) As AMMediaType
        If Not TypeOf CType(pin, StubPin).Filter Is StubCaptureFilter Then Return Nothing
        If index < 0 Or index > StubCaptureFilter.FrameSizes.GetUpperBound(0) Then Return Nothing
        Return StubCaptureFilter.MediaTypeOf(index)
    End Function

    ''' <summary>Sets the output format of an unconnected pin; Nothing sets its default format.</summary>
    Public Shared Sub SetFormat(ByVal pin As IPin, ByVal mt As AMMediaType)
        Dim p As StubPin = CType(pin, StubPin)
        Dim cap As StubCaptureFilter = TryCast(p.Filter, StubCaptureFilter)
        If p.Peer IsNot Nothing Then Throw New COMException("ピンは接続済みです", VFW_E_ALREADY_CONNECTED)
        If cap Is Nothing Then Throw New COMException("フォーマットを設定できません", E_INVALIDARG)
        If mt Is Nothing Then
            cap.Format = StubCaptureFilter.MediaTypeOf(0)
            Return
        End If
        For i As Integer = 0 To StubCaptureFilter.FrameSizes.GetUpperBound(0)
            Dim f As AMMediaType = StubCaptureFilter.MediaTypeOf(i)
            If f.width = mt.width And f.height = mt.height And f.subType = mt.subType Then
                cap.Format = f
                Return
            End If
        Next
        Throw New COMException("このフォーマットには対応していません", VFW_E_INVALIDMEDIATYPE)
    End Sub

    Public Shared Sub DeleteMediaType(ByRef mt As AMMediaType)
        mt = Nothing
    End Sub

End Class
