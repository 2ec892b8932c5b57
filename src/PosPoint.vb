''' <summary>
''' A panel's saved position in FmSegGraph (from Location.X/Y, written back to Left/Top).
''' </summary>
Public Structure PosPoint
    Public x As Integer
    Public y As Integer
End Structure
