''' <summary>
''' One sample point: coordinates, raw y value, timestamp and index.
''' </summary>
Public Structure CPoint
    Dim x As Double
    Dim y As Double
    Dim y_RealValue As Double '需要保存实际数值的时候使用，初步用在频率测试中，当小信号Cp/D测试时，如果出现90度，显示无穷大；
    Dim PDateTime As DateTime
    Dim PIndex As Long '增加索引功能，利于分析 

End Structure
