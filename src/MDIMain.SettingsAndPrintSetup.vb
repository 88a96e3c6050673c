' Copies the program's options between My.Settings and the in-memory option variables and menu
' check marks, loading them in LoadMySetting and writing them back in SaveMySetting, which both
' use the same keys. Loading also recolours MyChart if it already exists. The print toolbar button
' opens a print dialog, and a confirmed, valid choice starts PrintDocument1. PrintDocument1's
' BeginPrint handler then resets the margins, string formats and page counters for the job, but
' only when Print Data is checked.
Imports System.Data.OleDb
Imports System.IO.File
Imports Microsoft.Win32
Imports System.Runtime.InteropServices

Partial Public Class MDIMain
    Inherits System.Windows.Forms.Form

#Region "Print"
#End Region

    ''' <summary>
    ''' Each key is read by name and converted late-bound to its target's type. One Try covers every
    ''' read, so the first missing key or failed conversion skips all the keys after it, leaves them
    ''' at their previous values and shows the exception text.
    ''' </summary>
    Public Sub LoadMySetting()
        Try
            COMUse = My.Settings("DELCRCOMName")
            ' A saved working folder that no longer exists falls back to My Documents, so the
            ' folder had to exist when loading checked it.
            If (My.Computer.FileSystem.DirectoryExists(My.Settings("OptWorkingFolder"))) Then
                OptWorkingFolder = My.Settings("OptWorkingFolder")
            Else
                OptWorkingFolder = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            End If
            OptDisplayForceColor = My.Settings("DisplayForceColor")
            OptDisplayBackgroundColor = My.Settings("DisplayBackgroundColor")

            optColorMonitorBack = My.Settings("MonitorColorBack")
            optColorMonitorFore = My.Settings("MonitorColorFore")
            optColorMonitorTextBack = My.Settings("MonitorColorTextBack")

            ' These options are stored straight from the menu items' Checked state; the menu items
            ' themselves hold them, with no separate variables.
            SaveGraphicToolStripMenuItem.Checked = My.Settings("SaveGraphic")
            SaveDataToolStripMenuItem.Checked = My.Settings("SaveData")
            PrintGraphicToolStripMenuItem.Checked = My.Settings("PrintGraphic")
            PrintDataToolStripMenuItem.Checked = My.Settings("PrintData")
            optXScaleMin = My.Settings("XScaleMin")
            optXScaleSec = My.Settings("XScaleSec")
            optXScaleRecords = My.Settings("XScaleRecords")
            ' SaveMySetting stores the mode as an integer, so it is cast back to the
            ' MyCanvasII.ScaleMode enum here; a stored 1 becomes the member whose value is 1.
            optXScaleMode = CType(My.Settings("XScaleMode"), MyCanvasII.ScaleMode)

            optYScaleAuto = My.Settings("YScaleAuto")
            optYScaleStart = My.Settings("YScaleStart")
            optYScaleStop = My.Settings("YScaleStop")

            optColorBackground = My.Settings("GraphicColorBackground")
            optColorGridLine = My.Settings("GraphicColorGridLine")
            optColorReadingLine = My.Settings("GraphicColorReadingLine")
            optColorSLLine = My.Settings("GraphicColorSLLine")
            optColorText = My.Settings("GraphicColorText")

            ' The chart is recoloured only when it already exists; otherwise the colours stay in
            ' the option variables. Main and sub grid share one colour, and traces 1 and 2 both
            ' use the SL line colour.
            If (Not MyChart Is Nothing) Then
                MyChart.BackColor = optColorBackground
                MyChart.GridColor_Main = optColorGridLine
                MyChart.GridColor_sub = optColorGridLine
                MyChart.Trace1Color = optColorSLLine
                MyChart.Trace2Color = optColorSLLine
                MyChart.Trace3Color = optColorReadingLine
                MyChart.TextColor = optColorText
            End If
            optColorGridBack = My.Settings("GridColorBack")
            optColorGridGLine = My.Settings("GridColorGridLine")
            optColorGridHFore = My.Settings("GridColorHFore")
            optColorGridHBack = My.Settings("GridColorHBack")
            optColorGridCFore = My.Settings("GridColorCFore")
            optColorGridCBack = My.Settings("GridColorCBack")

            optFieldIndex = My.Settings("FieldIndex")
            optFieldDate = My.Settings("FieldDate")
            optFieldTime = My.Settings("FieldTime")
            optFieldMode = My.Settings("FieldMode")
            optFieldFreq = My.Settings("FieldFreq")
            ' Each key is spelled letter for letter as its MySettings property ("FieldReading"),
            ' here and in SaveMySetting.
            optFieldReading = My.Settings("FieldReading")
            optFieldUnit = My.Settings("FieldUnit")
            optFieldTheta = My.Settings("FieldTheta")
            optFieldQ = My.Settings("FieldQ")
            optFieldD = My.Settings("FieldD")
            optFieldZ = My.Settings("FieldZ")
            optFieldUSL = My.Settings("FieldUSL")
            optFieldLSL = My.Settings("FieldLSL")
            optFieldTol = My.Settings("FieldTol")
            optFieldNgPass = My.Settings("FieldNGPass")
            optFieldRefValue = My.Settings("FieldRefValue")
            optFieldPercent = My.Settings("FieldPercent")
        Catch e As Exception
            ' Any failure above lands here, so the keys after the failing one are not loaded.
            MsgBox(e.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the same keys that LoadMySetting reads. It only assigns values and does not call
    ''' My.Settings.Save.
    ''' </summary>
    Public Sub SaveMySetting()
        Try
            My.Settings("DELCRCOMName") = COMUse
            My.Settings("OptWorkingFolder") = OptWorkingFolder
            My.Settings("DisplayForceColor") = OptDisplayForceColor
            My.Settings("DisplayBackgroundColor") = OptDisplayBackgroundColor
            My.Settings("MonitorColorBack") = optColorMonitorBack
            My.Settings("MonitorColorFore") = optColorMonitorFore
            My.Settings("MonitorColorTextBack") = optColorMonitorTextBack

            My.Settings("SaveGraphic") = SaveGraphicToolStripMenuItem.Checked
            My.Settings("SaveData") = SaveDataToolStripMenuItem.Checked
            My.Settings("PrintGraphic") = PrintGraphicToolStripMenuItem.Checked
            My.Settings("PrintData") = PrintDataToolStripMenuItem.Checked
            ' The enum is stored as an integer, which LoadMySetting casts back with CType.
            My.Settings("XScaleMode") = CInt(optXScaleMode)
            My.Settings("XScaleMin") = optXScaleMin
            My.Settings("XScaleRecords") = optXScaleRecords
            My.Settings("XScaleSec") = optXScaleSec
            My.Settings("YScaleAuto") = optYScaleAuto
            My.Settings("YScaleStart") = optYScaleStart
            My.Settings("YScaleStop") = optYScaleStop

            My.Settings("GraphicColorBackground") = optColorBackground
            My.Settings("GraphicColorGridLine") = optColorGridLine
            My.Settings("GraphicColorReadingLine") = optColorReadingLine
            My.Settings("GraphicColorSLLine") = optColorSLLine
            My.Settings("GraphicColorText") = optColorText


            My.Settings("GridColorBack") = optColorGridBack
            My.Settings("GridColorGridLine") = optColorGridGLine
            My.Settings("GridColorHFore") = optColorGridHFore
            My.Settings("GridColorHBack") = optColorGridHBack
            My.Settings("GridColorCFore") = optColorGridCFore
            My.Settings("GridColorCBack") = optColorGridCBack

            My.Settings("FieldIndex") = optFieldIndex
            My.Settings("FieldDate") = optFieldDate
            My.Settings("FieldTime") = optFieldTime
            My.Settings("FieldMode") = optFieldMode
            My.Settings("FieldFreq") = optFieldFreq
            My.Settings("FieldReading") = optFieldReading
            My.Settings("FieldUnit") = optFieldUnit
            My.Settings("FieldTheta") = optFieldTheta
            My.Settings("FieldQ") = optFieldQ
            My.Settings("FieldD") = optFieldD
            My.Settings("FieldZ") = optFieldZ
            My.Settings("FieldUSL") = optFieldUSL
            My.Settings("FieldLSL") = optFieldLSL
            My.Settings("FieldTol") = optFieldTol
            My.Settings("FieldNGPass") = optFieldNgPass
            My.Settings("FieldRefValue") = optFieldRefValue
            My.Settings("FieldPercent") = optFieldPercent

        Catch e As Exception
            ' One Try covers every assignment, so a failing key leaves the keys after it
            ' unwritten.
            MsgBox(e.ToString)
        End Try
    End Sub

#Region "FileMenu"
    Private Sub PrintToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripButton.Click
        ' The toolbar button only delegates, so all print setup goes through the dialog path.
        PrintWithDialog()
    End Sub
#End Region

#Region "Print"
    ''' <summary>
    ''' Control passes to PrintDocument1, whose BeginPrint handler prepares the job before any page
    ''' is drawn.
    ''' </summary>
    Private Sub PrintWithDialog()
        ' Open the PrintDialog and specify the document being printed.
        PrintDialog1.Document = Me.PrintDocument1
        ' This only allows the Current Page option in the dialog; nothing here reads which range
        ' was chosen.
        PrintDialog1.AllowCurrentPage = True
        Dim dr As DialogResult = PrintDialog1.ShowDialog()

        'If the return value of the ShowDialog method is DialogResult.OK and
        'the PrinterSettings.IsValid property is True, then print the document. 
        If (dr = System.Windows.Forms.DialogResult.OK And PrintDocument1.PrinterSettings.IsValid) Then PrintDocument1.Print()
    End Sub

    ''' <summary>
    ''' This runs once per print job, before the first page. Every value set in the Print Data
    ''' branch is rebuilt for each job, so a second print starts again from page 1, row 0.
    ''' </summary>
    Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint
        'At BeginPrint we use it to set our defaults, and any other preperations you need to do
        If PrintDataToolStripMenuItem.Checked Then
            'set true so the margins will be from the printers hard margin
            'so bascially if you have a printer with 0.25inch hard margins and set OriginAtMargins to true
            'then the DefaultPageSettings.Margins are added to the hard margins so 
            '0.25" + 0.25" -> from the edge of the page
            PrintDocument1.OriginAtMargins = True

            'assign default page settings
            PrintDocument1.DefaultPageSettings.Margins.Left = 25
            ' Margin values are in hundredths of an inch, so 25 is 0.25 inch on the left, right
            ' and top.
            PrintDocument1.DefaultPageSettings.Margins.Right = 25
            PrintDocument1.DefaultPageSettings.Margins.Top = 25
            ' The bottom margin of 50, or 0.5 inch, leaves twice the room of the other sides.
            PrintDocument1.DefaultPageSettings.Margins.Bottom = 50

            'assign our string formats settings
            oStringFormat = New StringFormat
            ' Cell text starts at the near edge, is centred vertically and ends in an ellipsis
            ' when too long.
            oStringFormat.Alignment = StringAlignment.Near
            oStringFormat.LineAlignment = StringAlignment.Center
            oStringFormat.Trimming = StringTrimming.EllipsisCharacter

            oStringFormatComboBox = New StringFormat
            ' The combo box format never wraps and trims long text with an ellipsis; its alignment
            ' is left at the default.
            oStringFormatComboBox.LineAlignment = StringAlignment.Center
            oStringFormatComboBox.FormatFlags = StringFormatFlags.NoWrap
            oStringFormatComboBox.Trimming = StringTrimming.EllipsisCharacter

            'our controls
            oButton = New Button
            oCheckbox = New CheckBox
            oComboBox = New ComboBox

            ' The sum is reset first so widths from an earlier job do not add up. With visible
            ' columns of 100 and 150 and a hidden one of 80, nTotalWidth is 250.
            nTotalWidth = 0
            For Each oColumn As DataGridViewColumn In frmGrid.DataGridView1.Columns
                If oColumn.Visible Then
                    'so the column is visible, sum the total width
                    nTotalWidth += oColumn.Width
                End If
            Next

            'page 1
            nPageNo = 1
            'initialize pages
            NewPage = True
            'initialize print pos of row 
            nRowPos = 0
        Else
            ' With Print Data unchecked, the origin stays at the printable area's edge, and the
            ' margins, formats and counters are not touched.
            PrintDocument1.OriginAtMargins = False
        End If
    End Sub
#End Region


End Class
