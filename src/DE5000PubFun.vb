' Holds program-wide state that other code reads and writes directly: number format strings, the
' latest secondary parameters of the device under test, a reference reading, row positions, chart
' traces, display colours, field-visibility switches, tolerance limits, timing values and running
' logging statistics. Only fields are declared, so no call order is enforced. Initialized values
' exist from the first access to the module, and the rest hold type defaults until assigned.
Option Explicit On
Friend Module DE5000PubFun

#Region "Declare"
    Public FormatStyleValue As String = "0.0###"
    Public FormatStylePoint As String = "0"
    Public DUT_D_Value As Double
    Public DUT_Q_Value As Double
    Public DUT_Theta_Value As Double
    Public DUT_Z_Value As Double
    ''' <summary>
    ''' LCRReading is a structure, so assigning this field to a variable, or from one, copies the
    ''' whole reading instead of sharing it.
    ''' </summary>
    Public DUTStdValue As LCRReading
    ''' <summary>
    ''' The five row indices are the distinct values 0 to 4, and any change should keep them
    ''' distinct.
    ''' </summary>
    Public MRowQ As Integer = 1
    Public MRowD As Integer = 2
    Public MRowTheta As Integer = 3
    Public MRowZ As Integer = 4
    Public MRowReading As Integer = 0
    Public COMUse As String
    Public TraceReading() As CPoint
    Public TraceUSL() As CPoint
    Public TraceLSL() As CPoint
    Public MyChart As MyCanvasII
    Public GridHeaderMode As Integer
    Public OptWorkingFolder As String

    Public optXScaleMode As LCR.MyCanvasII.ScaleMode = MyCanvasII.ScaleMode.Datetime
    Public optXScaleMin As Integer = 0
    Public optXScaleSec As Integer = 20
    Public optXScaleRecords As Integer = 20
    Public optYScaleAuto As Boolean = True
    Public optYScaleStart As Double = 45
    Public optYScaleStop As Double = 55
    Public optColorMonitorBack As Color = SystemColors.Control
    Public optColorMonitorFore As Color = SystemColors.WindowText
    Public optColorMonitorTextBack As Color = SystemColors.Window
    ''' <summary>
    ''' Colours without an initializer start as Color.Empty rather than a visible colour.
    ''' </summary>
    Public optColorBackground As Color
    Public optColorGridLine As Color
    Public optColorReadingLine As Color
    Public optColorSLLine As Color
    Public optColorText As Color
    Public optColorGridBack As Color
    Public optColorGridGLine As Color
    Public optColorGridHFore As Color
    Public optColorGridHBack As Color
    Public optColorGridCFore As Color
    Public optColorGridCBack As Color
    Public OptDisplayForceColor As Color
    Public OptDisplayBackgroundColor As Color
    ''' <summary>
    ''' This form instance is created when the module is first accessed, not when it is needed.
    ''' </summary>
    Public frmMonitorLayout As frmMonitor = New frmMonitor
    Public optFieldIndex As Boolean
    Public optFieldDate As Boolean
    Public optFieldTime As Boolean
    Public optFieldMode As Boolean
    Public optFieldFreq As Boolean
    Public optFieldReading As Boolean
    Public optFieldUnit As Boolean
    Public optFieldTheta As Boolean
    Public optFieldQ As Boolean
    Public optFieldD As Boolean
    Public optFieldZ As Boolean
    Public optFieldUSL As Boolean
    Public optFieldLSL As Boolean
    Public optFieldTol As Boolean
    Public optFieldNgPass As Boolean
    Public optFieldRefValue As Boolean
    Public optFieldPercent As Boolean

    Public AbsolutelyMax As Double = 1.0E+100
    Public AbsolutelyMin As Double = -1.0E+100
    ''' <summary>
    ''' The default limits agree with a reference of 100 and a band of 0.25 percent: 100 × (1 +
    ''' 0.25/100) = 100.25 and 100 × (1 − 0.25/100) = 99.75.
    ''' </summary>
    Public DUTUSLPercent As Double = 0.25
    Public DUTLSLPercent As Double = -0.25
    Public DUTUSLValue As Double = 100.25
    Public DUTLSLValue As Double = 99.75

    Public DelayForTrigger As Long = 500
    Public TTimeSpan As Double = 0


    Public TStartDateTime As Date
    Public Ports() As String
    Public LogCurrentReading As LCRReading
    Public LogLastReading As LCRReading
    '----------For logging------------
    Public LogValue_Max As Double
    Public LogValue_Min As Double
    Public LogValue_AVG As Double
    Public LogValue_Sum As Double
    Public LogD_Max As Double
    Public LogD_Min As Double
    Public LogD_AVG As Double
    Public LogD_Sum As Double
    Public LogQ_Max As Double
    Public LogQ_Min As Double
    Public LogQ_AVG As Double
    Public LogQ_Sum As Double
    Public LogTheta_Max As Double
    Public LogTheta_Min As Double
    Public LogTheta_AVG As Double
    Public LogTheta_Sum As Double
    Public LogZ_Max As Double
    Public LogZ_Min As Double
    Public LogZ_AVG As Double
    Public LogZ_Sum As Double

#End Region ' *** Declares ***


End Module
