' Stores one parsed meter reading as a value type. It holds a function letter taken from the mode
' or the unit, the raw mode and unit text, the main value with its unit multiplier and scaled
' base-unit value, and four secondary parameters, each paired with a flag saying whether its text
' parsed. SetValue fills the fields from strings and Clear resets them. SetValue leaves a field
' unchanged when a mode, unit or number is not recognised, so calling Clear first stops an earlier
' reading's values from surviving.
Option Explicit On
Public Structure LCRReading
    Public MFunction As String
    Public MMode As String
    Public ReadingUnit As String
    Public ReadingValue As Double
    Public ReadingRealValue As Double
    Public ReadingMultiple As Double
    Public Reading_Theta As Double
    Public Reading_Q As Double
    Public Reading_D As Double
    Public Reading_Z As Double
    Public ReadingValue_isNumeric As Boolean
    Public Reading_Theta_isNumeric As Boolean
    Public Reading_Q_isNumeric As Boolean
    Public Reading_D_isNumeric As Boolean
    Public Reading_Z_isNumeric As Boolean
    ''' <summary>
    ''' Strings become empty here, whereas a newly declared structure holds Nothing in them.
    ''' </summary>
    Public Sub Clear()
        MFunction = ""
        MMode = ""
        ReadingUnit = ""
        ReadingValue = 0
        ReadingRealValue = 0
        ReadingMultiple = 0
        Reading_Theta = 0
        Reading_Q = 0
        Reading_D = 0
        Reading_Z = 0
        ReadingValue_isNumeric = False
        Reading_Theta_isNumeric = False
        Reading_Q_isNumeric = False
        Reading_D_isNumeric = False
        Reading_Z_isNumeric = False
    End Sub
    Public Sub SetValue(ByVal Mode As String, _
                         ByVal Reading As String, _
                         ByVal Unit As String, _
                         Optional ByVal Theta As String = "", _
                         Optional ByVal Q As String = "", _
                         Optional ByVal D As String = "", _
                         Optional ByVal Z As String = "")
        ' The mode decides the function first, so Lp and Ls both become L; matching uses the
        ' trimmed text, while MMode keeps it untrimmed.
        Select Case Trim(Mode)
            Case "L", "Lp", "Ls"
                MFunction = "L"
            Case "C", "Cp", "Cs"
                MFunction = "C"
            Case "R", "Rp", "Rs"
                MFunction = "R"
            Case "DCR"
                MFunction = "DCR"
            ' Only an unrecognised mode falls back to the unit, and a unit outside these lists
            ' leaves MFunction as it was.
            Case Else
                Select Case Trim(Unit)
                    Case "None"
                        MFunction = ""
                    Case "OHM", "KOHM", "MOHM"
                        MFunction = "R"
                    Case "uH", "mH", "KH", "kH"
                        MFunction = "L"
                    Case "pF", "nF", "uF", "mF"
                        MFunction = "C"
                End Select
        End Select
        MMode = Mode
        ReadingUnit = Unit
        ' An unlisted unit leaves the previous multiplier in place.
        Select Case Trim(Unit)
            Case "None"
                ReadingMultiple = 1
            Case "OHM"
                ReadingMultiple = 1
            Case "KOHM"
                ReadingMultiple = 1000
            Case "MOHM"
                ReadingMultiple = 1000000.0#
            Case "uH"
                ReadingMultiple = 0.000001#
            Case "mH"
                ReadingMultiple = 0.001
            Case "KH", "kH"
                ReadingMultiple = 1000
            Case "pF"
                ReadingMultiple = 0.000000000001#
            Case "nF"
                ReadingMultiple = 0.000000001#
            Case "uF"
                ReadingMultiple = 0.000001#
            Case "mF"
                ReadingMultiple = 0.001
        End Select
        Try
            ' NumberStyles.Any with the current culture accepts signs, exponents, thousands
            ' separators and currency symbols; on failure the exception comes before assignment,
            ' so ReadingValue and ReadingRealValue keep their old contents.
            ReadingValue = Double.Parse(Reading, _
                                        Globalization.NumberStyles.Any)
            ' For example, Reading "4.7" with Unit "KOHM" gives 4.7 × 1000 = 4700, and "10" with
            ' "nF" gives 1E-08.
            ReadingRealValue = ReadingValue * ReadingMultiple
            ReadingValue_isNumeric = True
        Catch ex As Exception
            ReadingValue_isNumeric = False
        End Try
        Try
            ' Omitted secondary parameters default to an empty string, which does not parse, so
            ' their flags turn False and the old number stays; check each flag before using its
            ' value.
            Reading_Theta = Double.Parse(Theta, _
                                         Globalization.NumberStyles.Any)
            Reading_Theta_isNumeric = True
        Catch ex As Exception
            Reading_Theta_isNumeric = False
        End Try
        Try
            Reading_Q = Double.Parse(Q, _
                                         Globalization.NumberStyles.Any)
            Reading_Q_isNumeric = True
        Catch ex As Exception
            Reading_Q_isNumeric = False
        End Try
        Try
            Reading_D = Double.Parse(D, _
                                         Globalization.NumberStyles.Any)
            Reading_D_isNumeric = True
        Catch ex As Exception
            Reading_D_isNumeric = False
        End Try
        Try
            Reading_Z = Double.Parse(Z, _
                                         Globalization.NumberStyles.Any)
            Reading_Z_isNumeric = True
        Catch ex As Exception
            Reading_Z_isNumeric = False
        End Try
    End Sub
End Structure
