''' <summary>
''' Groups a font with a fill color and a border color.
''' </summary>
Public Structure ComposeStringStruct
    Dim font As System.Drawing.Font
    Dim color As System.Drawing.Color
    Dim border_color As System.Drawing.Color
End Structure
