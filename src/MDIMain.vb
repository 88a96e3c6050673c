' Holds the state of an MDI parent window for a measurement run: designer-created menus, toolbar
' buttons, timers, print components and a background worker, plus counters, byte buffers and
' timestamps that go with a DE5000 instance. The fields are shared by every member of the partial
' class rather than passed between methods, and they start in a stopped, paused and unconfigured
' state. The constructor builds the controls through InitializeComponent. Dispose releases the
' designer's component container before the base form frees its own resources.
Imports System
Imports System.Threading
Imports System.ComponentModel
Imports System.Runtime.Serialization.Formatters.Binary

Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Printing

Imports VBExcel = Microsoft.Office.Interop.Excel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MDIMain
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The WithEvents fields stay Nothing until InitializeComponent assigns them, so no member may
    ''' touch a control before the constructor has run.
    ''' </summary>
    Friend WithEvents ContentsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ArrangeIconsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WindowsMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CascadeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TileVerticalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TileHorizontalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintPreviewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents PrintToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents OpenToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintPreviewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SaveAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents EditMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolBarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusBarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsMenu As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A System.Windows.Forms.Timer raises Tick on the UI thread, so its handler can update
    ''' controls directly without marshalling.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents RunToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents DefaultToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StopToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents RealTimeToolStripTextBox As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents PauseToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents MonitorToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents GridToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GraphicToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents MonitorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GridToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GraphicToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents RecordToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RunToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PauseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StopToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintGraphicToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintDataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveGraphicToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveDataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClearRecordToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents HideMenuToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents WMonitorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WGridToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WGraphicToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents ExportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' BackgroundWorker runs DoWork on a pool thread, where controls must not be touched directly.
    ''' ProgressChanged and RunWorkerCompleted are raised back on the thread that started the
    ''' worker, so UI updates belong there.
    ''' </summary>
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents TimerRun As System.Windows.Forms.Timer

    ''' <summary>
    ''' Both flags start True, so the form opens in a stopped and paused state.
    ''' </summary>
    Private TestStop As Boolean = True
    Private TestPause As Boolean = True

    ''' <summary>
    ''' This is a .NET custom numeric format with four fixed decimals, so 1.23456 formats as
    ''' "1.2346" and 2 formats as "2.0000".
    ''' </summary>
    Private FormatStyleMonitorAVG As String = "0.0000"

    Private TIndex As Long = 0 'Data Array Index
    Private DPIndex As Long = 0 ' number of Data Points in the Data Array
    Private GRIndex As Long = 1 'Graph Y index,start index is 1, 0 is Title
    ''' <summary>
    ''' These counters all start at zero. As Long they can pass 2,147,483,647, where an Integer
    ''' counter would overflow.
    ''' </summary>
    Private RdgCount As Long = 0
    Private DCount As Long = 0
    Private QCount As Long = 0
    Private ThetaCount As Long = 0
    Private ZCount As Long = 0

    ''' <summary>
    ''' The DE5000 object is created once with the form and lives as long as the form does, so every
    ''' access works on the same instance.
    ''' </summary>
    Private DUT As New DE5000

    Private TimeOutTime As Long = 500

    ''' <summary>
    ''' Arrays declared without a size are Nothing until assigned, so reading Length or indexing
    ''' them before allocation raises NullReferenceException.
    ''' </summary>
    Private Inbytes() As Byte
    Private TempByte() As Byte
    Private OverBytes() As Byte
    Private inByteLastIndex As Integer
    Private OCount As Integer

    Private STimer As Long

    Private AddOneRecordDatetime As DateTime

    Private LastRecordTimer As Long = 0
    Private LastGetDataTimer As Long = 0
    Private LastDecodingTimer As Long = 0

    Private ReadByteOK As Boolean = False

    Public GridMode As Integer = 0 '0 represents not configure yet; 1 represents configured

    Private PromptSave As Boolean = False

    ''' <summary>
    ''' The StringFormat and control references start as Nothing, and each must be created or
    ''' assigned before it is used.
    ''' </summary>
    Private oStringFormat As StringFormat
    Private oStringFormatComboBox As StringFormat
    Private oButton As Button
    Private oCheckbox As CheckBox
    Private oComboBox As ComboBox

    ''' <summary>
    ''' Int16 holds at most 32,767, and Visual Basic checks integer overflow by default. A running
    ''' width, row position or page number past that limit therefore raises OverflowException
    ''' instead of wrapping.
    ''' </summary>
    Private nTotalWidth As Int16
    Private nRowPos As Int16
    Private NewPage As Boolean
    Private nPageNo As Int16
    Private Header As String = "Header Test"
    Private sUserName As String = "Alex"
    Private Z_Max_str As String = ""
    Private Z_Min_str As String = ""
    Private Z_Avg_str As String = ""


    ''' <summary>
    ''' The Thread reference is Nothing until a Thread is constructed and assigned. A Thread object
    ''' can be started only once, so each new start needs a fresh instance.
    ''' </summary>
    Private trd As Thread
    Private TestSingleBusy As Boolean = False

    Private m_ChildFormNumber As Integer

    ''' <summary>
    ''' InitializeComponent must come first, since it creates and wires every designer control that
    ''' the other members rely on.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose run even if releasing the container throws.
        Try
            ' components may be Nothing, so it is checked before use. When disposing is False the
            ' call comes from finalization, and managed objects such as the container must not be
            ' touched then.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
