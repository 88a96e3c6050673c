''' <summary>
''' Holds on/off states for the seven segments a to g plus a decimal point; SetSegmentState sets
''' each segment true when its byte is non-zero and leaves dot unchanged.
''' </summary>
Public Structure SevenSegment
    Public a As Boolean
    Public b As Boolean
    Public c As Boolean
    Public d As Boolean
    Public e As Boolean
    Public f As Boolean
    Public g As Boolean
    Public dot As Boolean
    Public Sub SetSegmentState(ByVal sa As Byte, ByVal sb As Byte, ByVal sc As Byte, ByVal sd As Byte, ByVal se As Byte, ByVal sf As Byte, ByVal sg As Byte)
        a = sa <> 0
        b = sb <> 0
        c = sc <> 0
        d = sd <> 0
        e = se <> 0
        f = sf <> 0
        g = sg <> 0
    End Sub
End Structure
