''' <summary>
''' Bundles a bitmap with its date, file names, timestamp and integer array.
''' </summary>
Public Structure CaptureStruct
    Dim bmp As Bitmap
    Dim dt As Date
    Dim fname As String
    Dim timestamp As String
    Dim save_fname As String
    Dim arr() As Integer
End Structure
