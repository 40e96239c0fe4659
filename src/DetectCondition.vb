''' <summary>
''' Holds a named rectangle by x, y, width and height, plus flags, level, precision, two point sums,
''' check values and layer index.
''' </summary>
Public Structure DetectCondition
    Dim width As Integer
    Dim height As Integer
    Dim x As Integer
    Dim y As Integer
    Dim name As String
    Dim enabled_flag As Boolean
    Dim intensity_flag As Boolean
    Dim level As Integer
    Dim precision As Integer
    Dim point_sum As Integer
    Dim point_sum_detect As Integer
    Dim check_value() As Integer
    Dim layer_index As Integer
End Structure
