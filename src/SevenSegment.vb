Public Structure SevenSegment
    Public a As Boolean
    Public b As Boolean
    Public c As Boolean
    Public d As Boolean
    Public e As Boolean
    Public f As Boolean
    Public g As Boolean
    Public dot As Boolean
    ''' <summary>
    ''' Any nonzero byte turns a segment on. The dot is never changed here, so it keeps whatever
    ''' state it had before.
    ''' </summary>
    Public Sub SetSegmentState(ByVal sa As Byte, ByVal sb As Byte, ByVal sc As Byte, ByVal sd As Byte, ByVal se As Byte, ByVal sf As Byte, ByVal sg As Byte)
        a = If(sa <> 0, True, False)
        b = If(sb <> 0, True, False)
        c = If(sc <> 0, True, False)
        d = If(sd <> 0, True, False)
        e = If(se <> 0, True, False)
        f = If(sf <> 0, True, False)
        g = If(sg <> 0, True, False)
    End Sub
End Structure
