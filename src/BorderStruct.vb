''' <summary>
''' Groups a border's flag, color and integer width.
''' </summary>
Public Structure BorderStruct
    Dim flag As Boolean
    Dim color As Color
    Dim width As Integer
End Structure
