Namespace My
    
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "9.0.0.0"),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase
        
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()),MySettings)
        
#Region "My.Settings Auto-Save Functionality"
#If _MyType = "WindowsForms" Then
    Private Shared addedHandler As Boolean

    Private Shared addedHandlerLockObject As New Object

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
        If My.Application.SaveMySettingsOnExit Then
            My.Settings.Save()
        End If
    End Sub
#End If
#End Region
        
        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                
#If _MyType = "WindowsForms" Then
               If Not addedHandler Then
                    SyncLock addedHandlerLockObject
                        If Not addedHandler Then
                            AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                            addedHandler = True
                        End If
                    End SyncLock
                End If
#End If
                Return defaultInstance
            End Get
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("COM11")>  _
        Public Property DELCRCOMName() As String
            Get
                Return CType(Me("DELCRCOMName"),String)
            End Get
            Set
                Me("DELCRCOMName") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("47")>  _
        Public Property ComponentSTDValue() As String
            Get
                Return CType(Me("ComponentSTDValue"),String)
            End Get
            Set
                Me("ComponentSTDValue") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("+5")>  _
        Public Property ComponentUSLPercent() As String
            Get
                Return CType(Me("ComponentUSLPercent"),String)
            End Get
            Set
                Me("ComponentUSLPercent") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-5")>  _
        Public Property ComponentLSLPercent() As String
            Get
                Return CType(Me("ComponentLSLPercent"),String)
            End Get
            Set
                Me("ComponentLSLPercent") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property DelayForTriggerMin() As Decimal
            Get
                Return CType(Me("DelayForTriggerMin"),Decimal)
            End Get
            Set
                Me("DelayForTriggerMin") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property DelayForTriggerSec() As Decimal
            Get
                Return CType(Me("DelayForTriggerSec"),Decimal)
            End Get
            Set
                Me("DelayForTriggerSec") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property OptWorkingFolder() As String
            Get
                Return CType(Me("OptWorkingFolder"),String)
            End Get
            Set
                Me("OptWorkingFolder") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("White")>  _
        Public Property DisplayForceColor() As Global.System.Drawing.Color
            Get
                Return CType(Me("DisplayForceColor"),Global.System.Drawing.Color)
            End Get
            Set
                Me("DisplayForceColor") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("64, 0, 64")>  _
        Public Property DisplayBackgroundColor() As Global.System.Drawing.Color
            Get
                Return CType(Me("DisplayBackgroundColor"),Global.System.Drawing.Color)
            End Get
            Set
                Me("DisplayBackgroundColor") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property SaveGraphic() As Boolean
            Get
                Return CType(Me("SaveGraphic"),Boolean)
            End Get
            Set
                Me("SaveGraphic") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property SaveData() As Boolean
            Get
                Return CType(Me("SaveData"),Boolean)
            End Get
            Set
                Me("SaveData") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property PrintGraphic() As Boolean
            Get
                Return CType(Me("PrintGraphic"),Boolean)
            End Get
            Set
                Me("PrintGraphic") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property PrintData() As Boolean
            Get
                Return CType(Me("PrintData"),Boolean)
            End Get
            Set
                Me("PrintData") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property XScaleMin() As Integer
            Get
                Return CType(Me("XScaleMin"),Integer)
            End Get
            Set
                Me("XScaleMin") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("20")>  _
        Public Property XScaleSec() As Integer
            Get
                Return CType(Me("XScaleSec"),Integer)
            End Get
            Set
                Me("XScaleSec") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property XScaleMode() As Integer
            Get
                Return CType(Me("XScaleMode"),Integer)
            End Get
            Set
                Me("XScaleMode") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("20")>  _
        Public Property XScaleRecords() As Integer
            Get
                Return CType(Me("XScaleRecords"),Integer)
            End Get
            Set
                Me("XScaleRecords") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property YScaleAuto() As Boolean
            Get
                Return CType(Me("YScaleAuto"),Boolean)
            End Get
            Set
                Me("YScaleAuto") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("45")>  _
        Public Property YScaleStart() As Double
            Get
                Return CType(Me("YScaleStart"),Double)
            End Get
            Set
                Me("YScaleStart") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("55")>  _
        Public Property YScaleStop() As Double
            Get
                Return CType(Me("YScaleStop"),Double)
            End Get
            Set
                Me("YScaleStop") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("White")>  _
        Public Property GraphicColorBackground() As Global.System.Drawing.Color
            Get
                Return CType(Me("GraphicColorBackground"),Global.System.Drawing.Color)
            End Get
            Set
                Me("GraphicColorBackground") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("128, 64, 0")>  _
        Public Property GraphicColorGridLine() As Global.System.Drawing.Color
            Get
                Return CType(Me("GraphicColorGridLine"),Global.System.Drawing.Color)
            End Get
            Set
                Me("GraphicColorGridLine") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Navy")>  _
        Public Property GraphicColorReadingLine() As Global.System.Drawing.Color
            Get
                Return CType(Me("GraphicColorReadingLine"),Global.System.Drawing.Color)
            End Get
            Set
                Me("GraphicColorReadingLine") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Red")>  _
        Public Property GraphicColorSLLine() As Global.System.Drawing.Color
            Get
                Return CType(Me("GraphicColorSLLine"),Global.System.Drawing.Color)
            End Get
            Set
                Me("GraphicColorSLLine") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("64, 0, 0")>  _
        Public Property GraphicColorText() As Global.System.Drawing.Color
            Get
                Return CType(Me("GraphicColorText"),Global.System.Drawing.Color)
            End Get
            Set
                Me("GraphicColorText") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0, 0, 64")>  _
        Public Property MonitorColorBack() As Global.System.Drawing.Color
            Get
                Return CType(Me("MonitorColorBack"),Global.System.Drawing.Color)
            End Get
            Set
                Me("MonitorColorBack") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("White")>  _
        Public Property MonitorColorFore() As Global.System.Drawing.Color
            Get
                Return CType(Me("MonitorColorFore"),Global.System.Drawing.Color)
            End Get
            Set
                Me("MonitorColorFore") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Maroon")>  _
        Public Property MonitorColorTextBack() As Global.System.Drawing.Color
            Get
                Return CType(Me("MonitorColorTextBack"),Global.System.Drawing.Color)
            End Get
            Set
                Me("MonitorColorTextBack") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("192, 255, 255")>  _
        Public Property GridColorBack() As Global.System.Drawing.Color
            Get
                Return CType(Me("GridColorBack"),Global.System.Drawing.Color)
            End Get
            Set
                Me("GridColorBack") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("192, 64, 0")>  _
        Public Property GridColorGridLine() As Global.System.Drawing.Color
            Get
                Return CType(Me("GridColorGridLine"),Global.System.Drawing.Color)
            End Get
            Set
                Me("GridColorGridLine") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("White")>  _
        Public Property GridColorHFore() As Global.System.Drawing.Color
            Get
                Return CType(Me("GridColorHFore"),Global.System.Drawing.Color)
            End Get
            Set
                Me("GridColorHFore") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("192, 64, 0")>  _
        Public Property GridColorHBack() As Global.System.Drawing.Color
            Get
                Return CType(Me("GridColorHBack"),Global.System.Drawing.Color)
            End Get
            Set
                Me("GridColorHBack") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Maroon")>  _
        Public Property GridColorCFore() As Global.System.Drawing.Color
            Get
                Return CType(Me("GridColorCFore"),Global.System.Drawing.Color)
            End Get
            Set
                Me("GridColorCFore") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("192, 255, 255")>  _
        Public Property GridColorCBack() As Global.System.Drawing.Color
            Get
                Return CType(Me("GridColorCBack"),Global.System.Drawing.Color)
            End Get
            Set
                Me("GridColorCBack") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property TimerTrigger() As Boolean
            Get
                Return CType(Me("TimerTrigger"),Boolean)
            End Get
            Set
                Me("TimerTrigger") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ManualTrigger() As Boolean
            Get
                Return CType(Me("ManualTrigger"),Boolean)
            End Get
            Set
                Me("ManualTrigger") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property FieldIndex() As Boolean
            Get
                Return CType(Me("FieldIndex"),Boolean)
            End Get
            Set
                Me("FieldIndex") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property FieldDate() As Boolean
            Get
                Return CType(Me("FieldDate"),Boolean)
            End Get
            Set
                Me("FieldDate") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property FieldTime() As Boolean
            Get
                Return CType(Me("FieldTime"),Boolean)
            End Get
            Set
                Me("FieldTime") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property FieldMode() As Boolean
            Get
                Return CType(Me("FieldMode"),Boolean)
            End Get
            Set
                Me("FieldMode") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property FieldFreq() As Boolean
            Get
                Return CType(Me("FieldFreq"),Boolean)
            End Get
            Set
                Me("FieldFreq") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property FieldReading() As Boolean
            Get
                Return CType(Me("FieldReading"),Boolean)
            End Get
            Set
                Me("FieldReading") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property FieldUnit() As Boolean
            Get
                Return CType(Me("FieldUnit"),Boolean)
            End Get
            Set
                Me("FieldUnit") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property FieldTheta() As Boolean
            Get
                Return CType(Me("FieldTheta"),Boolean)
            End Get
            Set
                Me("FieldTheta") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property FieldQ() As Boolean
            Get
                Return CType(Me("FieldQ"),Boolean)
            End Get
            Set
                Me("FieldQ") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property FieldD() As Boolean
            Get
                Return CType(Me("FieldD"),Boolean)
            End Get
            Set
                Me("FieldD") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property FieldZ() As Boolean
            Get
                Return CType(Me("FieldZ"),Boolean)
            End Get
            Set
                Me("FieldZ") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property FieldUSL() As Boolean
            Get
                Return CType(Me("FieldUSL"),Boolean)
            End Get
            Set
                Me("FieldUSL") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property FieldLSL() As Boolean
            Get
                Return CType(Me("FieldLSL"),Boolean)
            End Get
            Set
                Me("FieldLSL") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property FieldTol() As Boolean
            Get
                Return CType(Me("FieldTol"),Boolean)
            End Get
            Set
                Me("FieldTol") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property FieldNGPass() As Boolean
            Get
                Return CType(Me("FieldNGPass"),Boolean)
            End Get
            Set
                Me("FieldNGPass") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property FieldRefValue() As Boolean
            Get
                Return CType(Me("FieldRefValue"),Boolean)
            End Get
            Set
                Me("FieldRefValue") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property FieldPercent() As Boolean
            Get
                Return CType(Me("FieldPercent"),Boolean)
            End Get
            Set
                Me("FieldPercent") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("uF")>  _
        Public Property DutStdUnit() As String
            Get
                Return CType(Me("DutStdUnit"),String)
            End Get
            Set
                Me("DutStdUnit") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property MonitorMax() As Boolean
            Get
                Return CType(Me("MonitorMax"),Boolean)
            End Get
            Set
                Me("MonitorMax") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property MonitorMin() As Boolean
            Get
                Return CType(Me("MonitorMin"),Boolean)
            End Get
            Set
                Me("MonitorMin") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property MonitorMaxVisible() As Boolean
            Get
                Return CType(Me("MonitorMaxVisible"),Boolean)
            End Get
            Set
                Me("MonitorMaxVisible") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property MonitorMinVisible() As Boolean
            Get
                Return CType(Me("MonitorMinVisible"),Boolean)
            End Get
            Set
                Me("MonitorMinVisible") = value
            End Set
        End Property
    End Class
End Namespace

Namespace My
    
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Friend Module MySettingsProperty
        
        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>  _
        Friend ReadOnly Property Settings() As Global.LCR.My.MySettings
            Get
                Return Global.LCR.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
