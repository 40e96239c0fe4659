' Stand-in for the DirectShow helper class the program calls: graph, device filter, pins and
' formats of the stand-in camera. Only the members the project uses.
Public Class DirectShowUtility

    Public Structure FORMATINFORMATION
        Public Size As System.Drawing.Size
        Public Index As Integer
    End Structure

    Public Shared Function CreateNewGraph() As DirectShowDefine.IGraphBuilder
        Throw New NotImplementedException("issue 3")
    End Function

    Public Shared Function AddFilter(ByVal graph As DirectShowDefine.IGraphBuilder, ByVal category As String, ByVal name As String, ByVal skip As Integer, ByVal filterName As String) As DirectShowDefine.IBaseFilter
        Throw New NotImplementedException("issue 3")
    End Function

    Public Shared Function FindPin(ByVal filter As DirectShowDefine.IBaseFilter, ByVal name As String) As DirectShowDefine.IPin
        Throw New NotImplementedException("issue 3")
    End Function

    Public Shared Function EnumFormat(ByVal pin As DirectShowDefine.IPin) As Microsoft.VisualBasic.Collection
        Throw New NotImplementedException("issue 3")
    End Function

    Public Shared Function GetFormat(ByVal pin As DirectShowDefine.IPin, ByVal index As Integer) As DirectShowDefine.AMMediaType
        Throw New NotImplementedException("issue 3")
    End Function

    Public Shared Sub SetFormat(ByVal pin As DirectShowDefine.IPin, ByVal mt As DirectShowDefine.AMMediaType)
        Throw New NotImplementedException("issue 3")
    End Sub

    Public Shared Sub DeleteMediaType(ByRef mt As DirectShowDefine.AMMediaType)
        mt = Nothing
    End Sub

End Class
