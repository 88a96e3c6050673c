<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMonitor
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cboComPort = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnTrigger = New System.Windows.Forms.Button()
        Me.radioManual = New System.Windows.Forms.RadioButton()
        Me.radioTime = New System.Windows.Forms.RadioButton()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.nupdnSecond = New System.Windows.Forms.NumericUpDown()
        Me.nupdnMinute = New System.Windows.Forms.NumericUpDown()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.ColRowName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColMax = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColMin = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAvg = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.chkShowMin = New System.Windows.Forms.CheckBox()
        Me.chkShowMax = New System.Windows.Forms.CheckBox()
        Me.lblReadingUnit = New System.Windows.Forms.Label()
        Me.cboStdUnit = New System.Windows.Forms.ComboBox()
        Me.lblZAVG = New System.Windows.Forms.Label()
        Me.lblZMin = New System.Windows.Forms.Label()
        Me.lblZMax = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblThetaAVG = New System.Windows.Forms.Label()
        Me.lblDAVG = New System.Windows.Forms.Label()
        Me.lblQAVG = New System.Windows.Forms.Label()
        Me.lblThetaMin = New System.Windows.Forms.Label()
        Me.lblDMin = New System.Windows.Forms.Label()
        Me.lblQMin = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.cboLSL = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cboUSL = New System.Windows.Forms.ComboBox()
        Me.txtLSL = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtUSL = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtSTD = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lblThetaMax = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblDMax = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblQMax = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblAVG = New System.Windows.Forms.Label()
        Me.lblMin = New System.Windows.Forms.Label()
        Me.lblMax = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblPriRange = New System.Windows.Forms.Label()
        Me.lblPriAuto = New System.Windows.Forms.Label()
        Me.lblSec5Percent = New System.Windows.Forms.Label()
        Me.lblSec20Percent = New System.Windows.Forms.Label()
        Me.lblSec80Percent = New System.Windows.Forms.Label()
        Me.lblSecDot5Percent = New System.Windows.Forms.Label()
        Me.lblSec1Percent = New System.Windows.Forms.Label()
        Me.lblSec2Percent = New System.Windows.Forms.Label()
        Me.lblSec10Percent = New System.Windows.Forms.Label()
        Me.lblSecDeg = New System.Windows.Forms.Label()
        Me.lblSecF = New System.Windows.Forms.Label()
        Me.lblSecH = New System.Windows.Forms.Label()
        Me.lblSecOHM = New System.Windows.Forms.Label()
        Me.lblSecDQ = New System.Windows.Forms.Label()
        Me.lblSecESR = New System.Windows.Forms.Label()
        Me.lblSecRP = New System.Windows.Forms.Label()
        Me.lblSecHold = New System.Windows.Forms.Label()
        Me.lblSecDot25Percent = New System.Windows.Forms.Label()
        Me.lblSecSorting = New System.Windows.Forms.Label()
        Me.lblPriF = New System.Windows.Forms.Label()
        Me.lblPriH = New System.Windows.Forms.Label()
        Me.lblPriOHM = New System.Windows.Forms.Label()
        Me.lblPriDCR = New System.Windows.Forms.Label()
        Me.lblPriRs = New System.Windows.Forms.Label()
        Me.lblPriRp = New System.Windows.Forms.Label()
        Me.lblPriLs = New System.Windows.Forms.Label()
        Me.lblPriLp = New System.Windows.Forms.Label()
        Me.lblPriCs = New System.Windows.Forms.Label()
        Me.lblPriCp = New System.Windows.Forms.Label()
        Me.lblPriDelta = New System.Windows.Forms.Label()
        Me.lblPriLCR = New System.Windows.Forms.Label()
        Me.lblPri100KHz = New System.Windows.Forms.Label()
        Me.lblPri10KHz = New System.Windows.Forms.Label()
        Me.lblPri1KHz = New System.Windows.Forms.Label()
        Me.lblPri120Hz = New System.Windows.Forms.Label()
        Me.lblPri100Hz = New System.Windows.Forms.Label()
        Me.PicPrimary = New System.Windows.Forms.PictureBox()
        Me.PicSecndary = New System.Windows.Forms.PictureBox()
        Me.lblSecAPO = New System.Windows.Forms.Label()
        Me.lblSecCal = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nupdnSecond, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupdnMinute, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.PicPrimary, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicSecndary, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cboComPort)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.btnTrigger)
        Me.GroupBox1.Controls.Add(Me.radioManual)
        Me.GroupBox1.Controls.Add(Me.radioTime)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.nupdnSecond)
        Me.GroupBox1.Controls.Add(Me.nupdnMinute)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Location = New System.Drawing.Point(3, -3)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.GroupBox1.Size = New System.Drawing.Size(251, 174)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'cboComPort
        '
        Me.cboComPort.FormattingEnabled = True
        Me.cboComPort.Location = New System.Drawing.Point(88, 13)
        Me.cboComPort.Name = "cboComPort"
        Me.cboComPort.Size = New System.Drawing.Size(127, 20)
        Me.cboComPort.TabIndex = 15
        Me.cboComPort.Text = "COM1"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 12)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "COM Port:"
        '
        'btnTrigger
        '
        Me.btnTrigger.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTrigger.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTrigger.Location = New System.Drawing.Point(52, 118)
        Me.btnTrigger.Name = "btnTrigger"
        Me.btnTrigger.Size = New System.Drawing.Size(129, 48)
        Me.btnTrigger.TabIndex = 13
        Me.btnTrigger.Text = "Trigger (F12)"
        Me.btnTrigger.UseVisualStyleBackColor = True
        '
        'radioManual
        '
        Me.radioManual.AutoSize = True
        Me.radioManual.Location = New System.Drawing.Point(15, 96)
        Me.radioManual.Name = "radioManual"
        Me.radioManual.Size = New System.Drawing.Size(92, 16)
        Me.radioManual.TabIndex = 11
        Me.radioManual.Text = "Manual trigger"
        Me.radioManual.UseVisualStyleBackColor = True
        '
        'radioTime
        '
        Me.radioTime.AutoSize = True
        Me.radioTime.Checked = True
        Me.radioTime.Location = New System.Drawing.Point(15, 38)
        Me.radioTime.Name = "radioTime"
        Me.radioTime.Size = New System.Drawing.Size(85, 16)
        Me.radioTime.TabIndex = 10
        Me.radioTime.TabStop = True
        Me.radioTime.Text = "Timer trigger"
        Me.radioTime.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(221, 71)
        Me.Label20.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(24, 12)
        Me.Label20.TabIndex = 4
        Me.Label20.Text = "Sec."
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(139, 71)
        Me.Label19.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(27, 12)
        Me.Label19.TabIndex = 3
        Me.Label19.Text = "Min."
        '
        'nupdnSecond
        '
        Me.nupdnSecond.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.nupdnSecond.Location = New System.Drawing.Point(170, 61)
        Me.nupdnSecond.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.nupdnSecond.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.nupdnSecond.Name = "nupdnSecond"
        Me.nupdnSecond.Size = New System.Drawing.Size(47, 21)
        Me.nupdnSecond.TabIndex = 2
        Me.nupdnSecond.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nupdnSecond.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nupdnMinute
        '
        Me.nupdnMinute.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.nupdnMinute.Location = New System.Drawing.Point(88, 61)
        Me.nupdnMinute.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.nupdnMinute.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.nupdnMinute.Name = "nupdnMinute"
        Me.nupdnMinute.Size = New System.Drawing.Size(47, 21)
        Me.nupdnMinute.TabIndex = 1
        Me.nupdnMinute.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(13, 66)
        Me.Label18.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(71, 12)
        Me.Label18.TabIndex = 0
        Me.Label18.Text = "Time Interval:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.DataGridView1)
        Me.GroupBox2.Controls.Add(Me.chkShowMin)
        Me.GroupBox2.Controls.Add(Me.chkShowMax)
        Me.GroupBox2.Controls.Add(Me.lblReadingUnit)
        Me.GroupBox2.Controls.Add(Me.cboStdUnit)
        Me.GroupBox2.Controls.Add(Me.lblZAVG)
        Me.GroupBox2.Controls.Add(Me.lblZMin)
        Me.GroupBox2.Controls.Add(Me.lblZMax)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.lblThetaAVG)
        Me.GroupBox2.Controls.Add(Me.lblDAVG)
        Me.GroupBox2.Controls.Add(Me.lblQAVG)
        Me.GroupBox2.Controls.Add(Me.lblThetaMin)
        Me.GroupBox2.Controls.Add(Me.lblDMin)
        Me.GroupBox2.Controls.Add(Me.lblQMin)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.cboLSL)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.cboUSL)
        Me.GroupBox2.Controls.Add(Me.txtLSL)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.txtUSL)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.txtSTD)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.lblThetaMax)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.lblDMax)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.lblQMax)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.lblAVG)
        Me.GroupBox2.Controls.Add(Me.lblMin)
        Me.GroupBox2.Controls.Add(Me.lblMax)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Location = New System.Drawing.Point(258, -3)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.GroupBox2.Size = New System.Drawing.Size(336, 174)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeColumns = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView1.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Single
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.ColumnHeadersHeight = 20
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColRowName, Me.ColMax, Me.ColMin, Me.ColAvg})
        Me.DataGridView1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DataGridView1.Location = New System.Drawing.Point(6, 64)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.RowHeadersWidth = 60
        Me.DataGridView1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridView1.RowTemplate.Height = 24
        Me.DataGridView1.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.DataGridView1.Size = New System.Drawing.Size(296, 106)
        Me.DataGridView1.TabIndex = 44
        '
        'ColRowName
        '
        Me.ColRowName.HeaderText = ""
        Me.ColRowName.Name = "ColRowName"
        Me.ColRowName.ReadOnly = True
        Me.ColRowName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColMax
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColMax.DefaultCellStyle = DataGridViewCellStyle2
        Me.ColMax.HeaderText = "MAX"
        Me.ColMax.Name = "ColMax"
        Me.ColMax.ReadOnly = True
        Me.ColMax.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColMin
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColMin.DefaultCellStyle = DataGridViewCellStyle3
        Me.ColMin.HeaderText = "MIN"
        Me.ColMin.Name = "ColMin"
        Me.ColMin.ReadOnly = True
        Me.ColMin.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColAvg
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColAvg.DefaultCellStyle = DataGridViewCellStyle4
        Me.ColAvg.HeaderText = "AVG"
        Me.ColAvg.Name = "ColAvg"
        Me.ColAvg.ReadOnly = True
        Me.ColAvg.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'chkShowMin
        '
        Me.chkShowMin.AutoSize = True
        Me.chkShowMin.Checked = True
        Me.chkShowMin.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkShowMin.Location = New System.Drawing.Point(59, 45)
        Me.chkShowMin.Name = "chkShowMin"
        Me.chkShowMin.Size = New System.Drawing.Size(43, 16)
        Me.chkShowMin.TabIndex = 43
        Me.chkShowMin.Text = "Min"
        Me.chkShowMin.UseVisualStyleBackColor = True
        '
        'chkShowMax
        '
        Me.chkShowMax.AutoSize = True
        Me.chkShowMax.Checked = True
        Me.chkShowMax.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkShowMax.Location = New System.Drawing.Point(6, 45)
        Me.chkShowMax.Name = "chkShowMax"
        Me.chkShowMax.Size = New System.Drawing.Size(45, 16)
        Me.chkShowMax.TabIndex = 42
        Me.chkShowMax.Text = "Max"
        Me.chkShowMax.UseVisualStyleBackColor = True
        '
        'lblReadingUnit
        '
        Me.lblReadingUnit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.lblReadingUnit.Location = New System.Drawing.Point(304, 79)
        Me.lblReadingUnit.Name = "lblReadingUnit"
        Me.lblReadingUnit.Size = New System.Drawing.Size(30, 17)
        Me.lblReadingUnit.TabIndex = 41
        Me.lblReadingUnit.Text = "uF"
        Me.lblReadingUnit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cboStdUnit
        '
        Me.cboStdUnit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboStdUnit.FormattingEnabled = True
        Me.cboStdUnit.ItemHeight = 15
        Me.cboStdUnit.Location = New System.Drawing.Point(116, 14)
        Me.cboStdUnit.Name = "cboStdUnit"
        Me.cboStdUnit.Size = New System.Drawing.Size(56, 23)
        Me.cboStdUnit.TabIndex = 40
        Me.cboStdUnit.Text = "nF"
        '
        'lblZAVG
        '
        Me.lblZAVG.BackColor = System.Drawing.Color.White
        Me.lblZAVG.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblZAVG.Location = New System.Drawing.Point(52, 151)
        Me.lblZAVG.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblZAVG.Name = "lblZAVG"
        Me.lblZAVG.Padding = New System.Windows.Forms.Padding(2)
        Me.lblZAVG.Size = New System.Drawing.Size(70, 18)
        Me.lblZAVG.TabIndex = 39
        '
        'lblZMin
        '
        Me.lblZMin.BackColor = System.Drawing.Color.White
        Me.lblZMin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblZMin.Location = New System.Drawing.Point(200, 151)
        Me.lblZMin.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblZMin.Name = "lblZMin"
        Me.lblZMin.Padding = New System.Windows.Forms.Padding(2)
        Me.lblZMin.Size = New System.Drawing.Size(70, 18)
        Me.lblZMin.TabIndex = 38
        '
        'lblZMax
        '
        Me.lblZMax.BackColor = System.Drawing.Color.White
        Me.lblZMax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblZMax.Location = New System.Drawing.Point(126, 151)
        Me.lblZMax.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblZMax.Name = "lblZMax"
        Me.lblZMax.Padding = New System.Windows.Forms.Padding(2)
        Me.lblZMax.Size = New System.Drawing.Size(70, 18)
        Me.lblZMax.TabIndex = 37
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label11.Location = New System.Drawing.Point(15, 152)
        Me.Label11.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(48, 12)
        Me.Label11.TabIndex = 36
        Me.Label11.Text = " Z Value:"
        '
        'lblThetaAVG
        '
        Me.lblThetaAVG.BackColor = System.Drawing.Color.White
        Me.lblThetaAVG.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblThetaAVG.Location = New System.Drawing.Point(52, 133)
        Me.lblThetaAVG.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblThetaAVG.Name = "lblThetaAVG"
        Me.lblThetaAVG.Padding = New System.Windows.Forms.Padding(2)
        Me.lblThetaAVG.Size = New System.Drawing.Size(70, 18)
        Me.lblThetaAVG.TabIndex = 35
        '
        'lblDAVG
        '
        Me.lblDAVG.BackColor = System.Drawing.Color.White
        Me.lblDAVG.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDAVG.Location = New System.Drawing.Point(52, 115)
        Me.lblDAVG.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblDAVG.Name = "lblDAVG"
        Me.lblDAVG.Padding = New System.Windows.Forms.Padding(2)
        Me.lblDAVG.Size = New System.Drawing.Size(70, 18)
        Me.lblDAVG.TabIndex = 34
        '
        'lblQAVG
        '
        Me.lblQAVG.BackColor = System.Drawing.Color.White
        Me.lblQAVG.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblQAVG.Location = New System.Drawing.Point(52, 97)
        Me.lblQAVG.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblQAVG.Name = "lblQAVG"
        Me.lblQAVG.Padding = New System.Windows.Forms.Padding(2)
        Me.lblQAVG.Size = New System.Drawing.Size(70, 18)
        Me.lblQAVG.TabIndex = 33
        '
        'lblThetaMin
        '
        Me.lblThetaMin.BackColor = System.Drawing.Color.White
        Me.lblThetaMin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblThetaMin.Location = New System.Drawing.Point(200, 133)
        Me.lblThetaMin.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblThetaMin.Name = "lblThetaMin"
        Me.lblThetaMin.Padding = New System.Windows.Forms.Padding(2)
        Me.lblThetaMin.Size = New System.Drawing.Size(70, 18)
        Me.lblThetaMin.TabIndex = 32
        '
        'lblDMin
        '
        Me.lblDMin.BackColor = System.Drawing.Color.White
        Me.lblDMin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDMin.Location = New System.Drawing.Point(200, 115)
        Me.lblDMin.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblDMin.Name = "lblDMin"
        Me.lblDMin.Padding = New System.Windows.Forms.Padding(2)
        Me.lblDMin.Size = New System.Drawing.Size(70, 18)
        Me.lblDMin.TabIndex = 31
        '
        'lblQMin
        '
        Me.lblQMin.BackColor = System.Drawing.Color.White
        Me.lblQMin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblQMin.Location = New System.Drawing.Point(200, 97)
        Me.lblQMin.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblQMin.Name = "lblQMin"
        Me.lblQMin.Padding = New System.Windows.Forms.Padding(2)
        Me.lblQMin.Size = New System.Drawing.Size(70, 18)
        Me.lblQMin.TabIndex = 30
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(317, 39)
        Me.Label17.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(14, 12)
        Me.Label17.TabIndex = 26
        Me.Label17.Text = "%"
        '
        'cboLSL
        '
        Me.cboLSL.FormattingEnabled = True
        Me.cboLSL.Location = New System.Drawing.Point(264, 35)
        Me.cboLSL.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cboLSL.Name = "cboLSL"
        Me.cboLSL.Size = New System.Drawing.Size(52, 20)
        Me.cboLSL.TabIndex = 25
        Me.cboLSL.Text = "-0.25"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(317, 14)
        Me.Label16.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(14, 12)
        Me.Label16.TabIndex = 24
        Me.Label16.Text = "%"
        '
        'cboUSL
        '
        Me.cboUSL.FormattingEnabled = True
        Me.cboUSL.Location = New System.Drawing.Point(264, 10)
        Me.cboUSL.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cboUSL.Name = "cboUSL"
        Me.cboUSL.Size = New System.Drawing.Size(52, 20)
        Me.cboUSL.TabIndex = 23
        Me.cboUSL.Text = "+0.25"
        '
        'txtLSL
        '
        Me.txtLSL.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.txtLSL.Location = New System.Drawing.Point(208, 34)
        Me.txtLSL.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txtLSL.Name = "txtLSL"
        Me.txtLSL.Size = New System.Drawing.Size(55, 21)
        Me.txtLSL.TabIndex = 22
        Me.txtLSL.Text = "1999.9"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(177, 39)
        Me.Label15.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(28, 12)
        Me.Label15.TabIndex = 21
        Me.Label15.Text = "LSL:"
        '
        'txtUSL
        '
        Me.txtUSL.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.txtUSL.Location = New System.Drawing.Point(208, 10)
        Me.txtUSL.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txtUSL.Name = "txtUSL"
        Me.txtUSL.Size = New System.Drawing.Size(55, 21)
        Me.txtUSL.TabIndex = 20
        Me.txtUSL.Text = "1999.9"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(177, 14)
        Me.Label14.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(29, 12)
        Me.Label14.TabIndex = 19
        Me.Label14.Text = "USL:"
        '
        'txtSTD
        '
        Me.txtSTD.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.txtSTD.Location = New System.Drawing.Point(52, 13)
        Me.txtSTD.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txtSTD.Name = "txtSTD"
        Me.txtSTD.Size = New System.Drawing.Size(64, 21)
        Me.txtSTD.TabIndex = 18
        Me.txtSTD.Text = "100"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(6, 18)
        Me.Label13.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(29, 12)
        Me.Label13.TabIndex = 17
        Me.Label13.Text = "STD:"
        '
        'lblThetaMax
        '
        Me.lblThetaMax.BackColor = System.Drawing.Color.White
        Me.lblThetaMax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblThetaMax.Location = New System.Drawing.Point(126, 133)
        Me.lblThetaMax.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblThetaMax.Name = "lblThetaMax"
        Me.lblThetaMax.Padding = New System.Windows.Forms.Padding(2)
        Me.lblThetaMax.Size = New System.Drawing.Size(70, 18)
        Me.lblThetaMax.TabIndex = 16
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label12.Location = New System.Drawing.Point(15, 134)
        Me.Label12.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(50, 12)
        Me.Label12.TabIndex = 15
        Me.Label12.Text = "θ Value:"
        '
        'lblDMax
        '
        Me.lblDMax.BackColor = System.Drawing.Color.White
        Me.lblDMax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDMax.Location = New System.Drawing.Point(126, 115)
        Me.lblDMax.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblDMax.Name = "lblDMax"
        Me.lblDMax.Padding = New System.Windows.Forms.Padding(2)
        Me.lblDMax.Size = New System.Drawing.Size(70, 18)
        Me.lblDMax.TabIndex = 14
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label10.Location = New System.Drawing.Point(15, 116)
        Me.Label10.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Padding = New System.Windows.Forms.Padding(2, 0, 0, 0)
        Me.Label10.Size = New System.Drawing.Size(48, 12)
        Me.Label10.TabIndex = 13
        Me.Label10.Text = "D Value:"
        '
        'lblQMax
        '
        Me.lblQMax.BackColor = System.Drawing.Color.White
        Me.lblQMax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblQMax.Location = New System.Drawing.Point(126, 97)
        Me.lblQMax.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblQMax.Name = "lblQMax"
        Me.lblQMax.Padding = New System.Windows.Forms.Padding(2)
        Me.lblQMax.Size = New System.Drawing.Size(70, 18)
        Me.lblQMax.TabIndex = 12
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label8.Location = New System.Drawing.Point(15, 98)
        Me.Label8.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Padding = New System.Windows.Forms.Padding(2, 0, 0, 0)
        Me.Label8.Size = New System.Drawing.Size(48, 12)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "Q Value:"
        '
        'lblAVG
        '
        Me.lblAVG.BackColor = System.Drawing.Color.White
        Me.lblAVG.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAVG.Location = New System.Drawing.Point(52, 79)
        Me.lblAVG.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblAVG.Name = "lblAVG"
        Me.lblAVG.Padding = New System.Windows.Forms.Padding(2)
        Me.lblAVG.Size = New System.Drawing.Size(70, 18)
        Me.lblAVG.TabIndex = 10
        '
        'lblMin
        '
        Me.lblMin.BackColor = System.Drawing.Color.White
        Me.lblMin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMin.Location = New System.Drawing.Point(200, 79)
        Me.lblMin.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblMin.Name = "lblMin"
        Me.lblMin.Padding = New System.Windows.Forms.Padding(2)
        Me.lblMin.Size = New System.Drawing.Size(70, 18)
        Me.lblMin.TabIndex = 8
        '
        'lblMax
        '
        Me.lblMax.BackColor = System.Drawing.Color.White
        Me.lblMax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMax.Location = New System.Drawing.Point(126, 79)
        Me.lblMax.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblMax.Name = "lblMax"
        Me.lblMax.Padding = New System.Windows.Forms.Padding(2)
        Me.lblMax.Size = New System.Drawing.Size(70, 18)
        Me.lblMax.TabIndex = 6
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label5.Location = New System.Drawing.Point(15, 80)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Padding = New System.Windows.Forms.Padding(2, 0, 0, 0)
        Me.Label5.Size = New System.Drawing.Size(49, 12)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Reading:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label7.Location = New System.Drawing.Point(72, 66)
        Me.Label7.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Padding = New System.Windows.Forms.Padding(2, 0, 0, 0)
        Me.Label7.Size = New System.Drawing.Size(31, 12)
        Me.Label7.TabIndex = 29
        Me.Label7.Text = "AVG"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label6.Location = New System.Drawing.Point(222, 66)
        Me.Label6.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Padding = New System.Windows.Forms.Padding(2, 0, 0, 0)
        Me.Label6.Size = New System.Drawing.Size(26, 12)
        Me.Label6.TabIndex = 28
        Me.Label6.Text = "Min"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label4.Location = New System.Drawing.Point(147, 66)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Padding = New System.Windows.Forms.Padding(2, 0, 0, 0)
        Me.Label4.Size = New System.Drawing.Size(28, 12)
        Me.Label4.TabIndex = 27
        Me.Label4.Text = "Max"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblPriRange)
        Me.Panel1.Controls.Add(Me.lblPriAuto)
        Me.Panel1.Controls.Add(Me.lblSec5Percent)
        Me.Panel1.Controls.Add(Me.lblSec20Percent)
        Me.Panel1.Controls.Add(Me.lblSec80Percent)
        Me.Panel1.Controls.Add(Me.lblSecDot5Percent)
        Me.Panel1.Controls.Add(Me.lblSec1Percent)
        Me.Panel1.Controls.Add(Me.lblSec2Percent)
        Me.Panel1.Controls.Add(Me.lblSec10Percent)
        Me.Panel1.Controls.Add(Me.lblSecDeg)
        Me.Panel1.Controls.Add(Me.lblSecF)
        Me.Panel1.Controls.Add(Me.lblSecH)
        Me.Panel1.Controls.Add(Me.lblSecOHM)
        Me.Panel1.Controls.Add(Me.lblSecDQ)
        Me.Panel1.Controls.Add(Me.lblSecESR)
        Me.Panel1.Controls.Add(Me.lblSecRP)
        Me.Panel1.Controls.Add(Me.lblSecHold)
        Me.Panel1.Controls.Add(Me.lblSecDot25Percent)
        Me.Panel1.Controls.Add(Me.lblSecSorting)
        Me.Panel1.Controls.Add(Me.lblPriF)
        Me.Panel1.Controls.Add(Me.lblPriH)
        Me.Panel1.Controls.Add(Me.lblPriOHM)
        Me.Panel1.Controls.Add(Me.lblPriDCR)
        Me.Panel1.Controls.Add(Me.lblPriRs)
        Me.Panel1.Controls.Add(Me.lblPriRp)
        Me.Panel1.Controls.Add(Me.lblPriLs)
        Me.Panel1.Controls.Add(Me.lblPriLp)
        Me.Panel1.Controls.Add(Me.lblPriCs)
        Me.Panel1.Controls.Add(Me.lblPriCp)
        Me.Panel1.Controls.Add(Me.lblPriDelta)
        Me.Panel1.Controls.Add(Me.lblPriLCR)
        Me.Panel1.Controls.Add(Me.lblPri100KHz)
        Me.Panel1.Controls.Add(Me.lblPri10KHz)
        Me.Panel1.Controls.Add(Me.lblPri1KHz)
        Me.Panel1.Controls.Add(Me.lblPri120Hz)
        Me.Panel1.Controls.Add(Me.lblPri100Hz)
        Me.Panel1.Controls.Add(Me.PicPrimary)
        Me.Panel1.Controls.Add(Me.PicSecndary)
        Me.Panel1.Controls.Add(Me.lblSecAPO)
        Me.Panel1.Controls.Add(Me.lblSecCal)
        Me.Panel1.Location = New System.Drawing.Point(3, 174)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(591, 127)
        Me.Panel1.TabIndex = 133
        '
        'lblPriRange
        '
        Me.lblPriRange.AutoSize = True
        Me.lblPriRange.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPriRange.Location = New System.Drawing.Point(32, 20)
        Me.lblPriRange.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblPriRange.Name = "lblPriRange"
        Me.lblPriRange.Size = New System.Drawing.Size(43, 15)
        Me.lblPriRange.TabIndex = 141
        Me.lblPriRange.Text = "Range"
        '
        'lblPriAuto
        '
        Me.lblPriAuto.AutoSize = True
        Me.lblPriAuto.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPriAuto.Location = New System.Drawing.Point(2, 20)
        Me.lblPriAuto.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblPriAuto.Name = "lblPriAuto"
        Me.lblPriAuto.Size = New System.Drawing.Size(33, 15)
        Me.lblPriAuto.TabIndex = 138
        Me.lblPriAuto.Text = "Auto"
        '
        'lblSec5Percent
        '
        Me.lblSec5Percent.AutoSize = True
        Me.lblSec5Percent.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSec5Percent.Location = New System.Drawing.Point(547, 6)
        Me.lblSec5Percent.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblSec5Percent.Name = "lblSec5Percent"
        Me.lblSec5Percent.Size = New System.Drawing.Size(30, 15)
        Me.lblSec5Percent.TabIndex = 172
        Me.lblSec5Percent.Text = "±5%"
        '
        'lblSec20Percent
        '
        Me.lblSec20Percent.AutoSize = True
        Me.lblSec20Percent.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSec20Percent.Location = New System.Drawing.Point(426, 22)
        Me.lblSec20Percent.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblSec20Percent.Name = "lblSec20Percent"
        Me.lblSec20Percent.Size = New System.Drawing.Size(37, 15)
        Me.lblSec20Percent.TabIndex = 171
        Me.lblSec20Percent.Text = "±20%"
        '
        'lblSec80Percent
        '
        Me.lblSec80Percent.AutoSize = True
        Me.lblSec80Percent.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSec80Percent.Location = New System.Drawing.Point(473, 22)
        Me.lblSec80Percent.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblSec80Percent.Name = "lblSec80Percent"
        Me.lblSec80Percent.Size = New System.Drawing.Size(67, 15)
        Me.lblSec80Percent.TabIndex = 170
        Me.lblSec80Percent.Text = "+80%/-20%"
        '
        'lblSecDot5Percent
        '
        Me.lblSecDot5Percent.AutoSize = True
        Me.lblSecDot5Percent.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSecDot5Percent.Location = New System.Drawing.Point(426, 6)
        Me.lblSecDot5Percent.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblSecDot5Percent.Name = "lblSecDot5Percent"
        Me.lblSecDot5Percent.Size = New System.Drawing.Size(40, 15)
        Me.lblSecDot5Percent.TabIndex = 169
        Me.lblSecDot5Percent.Text = "±0.5%"
        '
        'lblSec1Percent
        '
        Me.lblSec1Percent.AutoSize = True
        Me.lblSec1Percent.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSec1Percent.Location = New System.Drawing.Point(473, 6)
        Me.lblSec1Percent.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblSec1Percent.Name = "lblSec1Percent"
        Me.lblSec1Percent.Size = New System.Drawing.Size(30, 15)
        Me.lblSec1Percent.TabIndex = 168
        Me.lblSec1Percent.Text = "±1%"
        '
        'lblSec2Percent
        '
        Me.lblSec2Percent.AutoSize = True
        Me.lblSec2Percent.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSec2Percent.Location = New System.Drawing.Point(510, 6)
        Me.lblSec2Percent.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblSec2Percent.Name = "lblSec2Percent"
        Me.lblSec2Percent.Size = New System.Drawing.Size(30, 15)
        Me.lblSec2Percent.TabIndex = 167
        Me.lblSec2Percent.Text = "±2%"
        '
        'lblSec10Percent
        '
        Me.lblSec10Percent.AutoSize = True
        Me.lblSec10Percent.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSec10Percent.Location = New System.Drawing.Point(372, 22)
        Me.lblSec10Percent.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblSec10Percent.Name = "lblSec10Percent"
        Me.lblSec10Percent.Size = New System.Drawing.Size(37, 15)
        Me.lblSec10Percent.TabIndex = 166
        Me.lblSec10Percent.Text = "±10%"
        '
        'lblSecDeg
        '
        Me.lblSecDeg.AutoSize = True
        Me.lblSecDeg.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSecDeg.Location = New System.Drawing.Point(555, 46)
        Me.lblSecDeg.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblSecDeg.Name = "lblSecDeg"
        Me.lblSecDeg.Size = New System.Drawing.Size(15, 19)
        Me.lblSecDeg.TabIndex = 163
        Me.lblSecDeg.Text = "°"
        '
        'lblSecF
        '
        Me.lblSecF.AutoSize = True
        Me.lblSecF.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSecF.Location = New System.Drawing.Point(556, 78)
        Me.lblSecF.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblSecF.Name = "lblSecF"
        Me.lblSecF.Size = New System.Drawing.Size(27, 15)
        Me.lblSecF.TabIndex = 162
        Me.lblSecF.Text = "pμF"
        '
        'lblSecH
        '
        Me.lblSecH.AutoSize = True
        Me.lblSecH.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSecH.Location = New System.Drawing.Point(556, 94)
        Me.lblSecH.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblSecH.Name = "lblSecH"
        Me.lblSecH.Size = New System.Drawing.Size(31, 15)
        Me.lblSecH.TabIndex = 161
        Me.lblSecH.Text = "%μH"
        '
        'lblSecOHM
        '
        Me.lblSecOHM.AutoSize = True
        Me.lblSecOHM.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSecOHM.Location = New System.Drawing.Point(556, 64)
        Me.lblSecOHM.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblSecOHM.Name = "lblSecOHM"
        Me.lblSecOHM.Size = New System.Drawing.Size(35, 15)
        Me.lblSecOHM.TabIndex = 160
        Me.lblSecOHM.Text = "MKΩ"
        '
        'lblSecDQ
        '
        Me.lblSecDQ.AutoSize = True
        Me.lblSecDQ.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSecDQ.Location = New System.Drawing.Point(334, 100)
        Me.lblSecDQ.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblSecDQ.Name = "lblSecDQ"
        Me.lblSecDQ.Size = New System.Drawing.Size(30, 15)
        Me.lblSecDQ.TabIndex = 159
        Me.lblSecDQ.Text = "DQθ"
        '
        'lblSecESR
        '
        Me.lblSecESR.AutoSize = True
        Me.lblSecESR.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSecESR.Location = New System.Drawing.Point(335, 70)
        Me.lblSecESR.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblSecESR.Name = "lblSecESR"
        Me.lblSecESR.Size = New System.Drawing.Size(30, 15)
        Me.lblSecESR.TabIndex = 158
        Me.lblSecESR.Text = "ESR"
        '
        'lblSecRP
        '
        Me.lblSecRP.AutoSize = True
        Me.lblSecRP.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSecRP.Location = New System.Drawing.Point(335, 85)
        Me.lblSecRP.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblSecRP.Name = "lblSecRP"
        Me.lblSecRP.Size = New System.Drawing.Size(23, 15)
        Me.lblSecRP.TabIndex = 157
        Me.lblSecRP.Text = "RP"
        '
        'lblSecHold
        '
        Me.lblSecHold.AutoSize = True
        Me.lblSecHold.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSecHold.Location = New System.Drawing.Point(335, 34)
        Me.lblSecHold.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblSecHold.Name = "lblSecHold"
        Me.lblSecHold.Size = New System.Drawing.Size(32, 15)
        Me.lblSecHold.TabIndex = 154
        Me.lblSecHold.Text = "Hold"
        '
        'lblSecDot25Percent
        '
        Me.lblSecDot25Percent.AutoSize = True
        Me.lblSecDot25Percent.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSecDot25Percent.Location = New System.Drawing.Point(372, 6)
        Me.lblSecDot25Percent.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblSecDot25Percent.Name = "lblSecDot25Percent"
        Me.lblSecDot25Percent.Size = New System.Drawing.Size(47, 15)
        Me.lblSecDot25Percent.TabIndex = 153
        Me.lblSecDot25Percent.Text = "±0.25%"
        '
        'lblSecSorting
        '
        Me.lblSecSorting.AutoSize = True
        Me.lblSecSorting.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSecSorting.Location = New System.Drawing.Point(323, 6)
        Me.lblSecSorting.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblSecSorting.Name = "lblSecSorting"
        Me.lblSecSorting.Size = New System.Drawing.Size(48, 15)
        Me.lblSecSorting.TabIndex = 152
        Me.lblSecSorting.Text = "Sorting"
        '
        'lblPriF
        '
        Me.lblPriF.AutoSize = True
        Me.lblPriF.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPriF.Location = New System.Drawing.Point(298, 100)
        Me.lblPriF.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblPriF.Name = "lblPriF"
        Me.lblPriF.Size = New System.Drawing.Size(27, 15)
        Me.lblPriF.TabIndex = 151
        Me.lblPriF.Text = "pμF"
        '
        'lblPriH
        '
        Me.lblPriH.AutoSize = True
        Me.lblPriH.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPriH.Location = New System.Drawing.Point(298, 85)
        Me.lblPriH.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblPriH.Name = "lblPriH"
        Me.lblPriH.Size = New System.Drawing.Size(22, 15)
        Me.lblPriH.TabIndex = 150
        Me.lblPriH.Text = "μH"
        '
        'lblPriOHM
        '
        Me.lblPriOHM.AutoSize = True
        Me.lblPriOHM.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPriOHM.Location = New System.Drawing.Point(298, 70)
        Me.lblPriOHM.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblPriOHM.Name = "lblPriOHM"
        Me.lblPriOHM.Size = New System.Drawing.Size(35, 15)
        Me.lblPriOHM.TabIndex = 149
        Me.lblPriOHM.Text = "MKΩ"
        '
        'lblPriDCR
        '
        Me.lblPriDCR.AutoSize = True
        Me.lblPriDCR.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPriDCR.Location = New System.Drawing.Point(32, 100)
        Me.lblPriDCR.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblPriDCR.Name = "lblPriDCR"
        Me.lblPriDCR.Size = New System.Drawing.Size(31, 15)
        Me.lblPriDCR.TabIndex = 148
        Me.lblPriDCR.Text = "DCR"
        '
        'lblPriRs
        '
        Me.lblPriRs.AutoSize = True
        Me.lblPriRs.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPriRs.Location = New System.Drawing.Point(2, 85)
        Me.lblPriRs.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblPriRs.Name = "lblPriRs"
        Me.lblPriRs.Size = New System.Drawing.Size(22, 15)
        Me.lblPriRs.TabIndex = 147
        Me.lblPriRs.Text = "Rs"
        '
        'lblPriRp
        '
        Me.lblPriRp.AutoSize = True
        Me.lblPriRp.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPriRp.Location = New System.Drawing.Point(32, 85)
        Me.lblPriRp.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblPriRp.Name = "lblPriRp"
        Me.lblPriRp.Size = New System.Drawing.Size(22, 15)
        Me.lblPriRp.TabIndex = 146
        Me.lblPriRp.Text = "Rp"
        '
        'lblPriLs
        '
        Me.lblPriLs.AutoSize = True
        Me.lblPriLs.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPriLs.Location = New System.Drawing.Point(2, 56)
        Me.lblPriLs.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblPriLs.Name = "lblPriLs"
        Me.lblPriLs.Size = New System.Drawing.Size(21, 15)
        Me.lblPriLs.TabIndex = 145
        Me.lblPriLs.Text = "Ls"
        '
        'lblPriLp
        '
        Me.lblPriLp.AutoSize = True
        Me.lblPriLp.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPriLp.Location = New System.Drawing.Point(32, 56)
        Me.lblPriLp.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblPriLp.Name = "lblPriLp"
        Me.lblPriLp.Size = New System.Drawing.Size(21, 15)
        Me.lblPriLp.TabIndex = 144
        Me.lblPriLp.Text = "Lp"
        '
        'lblPriCs
        '
        Me.lblPriCs.AutoSize = True
        Me.lblPriCs.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPriCs.Location = New System.Drawing.Point(2, 70)
        Me.lblPriCs.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblPriCs.Name = "lblPriCs"
        Me.lblPriCs.Size = New System.Drawing.Size(22, 15)
        Me.lblPriCs.TabIndex = 143
        Me.lblPriCs.Text = "Cs"
        '
        'lblPriCp
        '
        Me.lblPriCp.AutoSize = True
        Me.lblPriCp.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPriCp.Location = New System.Drawing.Point(32, 70)
        Me.lblPriCp.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblPriCp.Name = "lblPriCp"
        Me.lblPriCp.Size = New System.Drawing.Size(22, 15)
        Me.lblPriCp.TabIndex = 142
        Me.lblPriCp.Text = "Cp"
        '
        'lblPriDelta
        '
        Me.lblPriDelta.AutoSize = True
        Me.lblPriDelta.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPriDelta.Location = New System.Drawing.Point(32, 34)
        Me.lblPriDelta.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblPriDelta.Name = "lblPriDelta"
        Me.lblPriDelta.Size = New System.Drawing.Size(15, 15)
        Me.lblPriDelta.TabIndex = 140
        Me.lblPriDelta.Text = "Δ"
        '
        'lblPriLCR
        '
        Me.lblPriLCR.AutoSize = True
        Me.lblPriLCR.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPriLCR.Location = New System.Drawing.Point(2, 34)
        Me.lblPriLCR.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblPriLCR.Name = "lblPriLCR"
        Me.lblPriLCR.Size = New System.Drawing.Size(30, 15)
        Me.lblPriLCR.TabIndex = 139
        Me.lblPriLCR.Text = "LCR"
        '
        'lblPri100KHz
        '
        Me.lblPri100KHz.AutoSize = True
        Me.lblPri100KHz.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPri100KHz.Location = New System.Drawing.Point(236, 6)
        Me.lblPri100KHz.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblPri100KHz.Name = "lblPri100KHz"
        Me.lblPri100KHz.Size = New System.Drawing.Size(50, 15)
        Me.lblPri100KHz.TabIndex = 137
        Me.lblPri100KHz.Text = "100KHz"
        '
        'lblPri10KHz
        '
        Me.lblPri10KHz.AutoSize = True
        Me.lblPri10KHz.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPri10KHz.Location = New System.Drawing.Point(176, 6)
        Me.lblPri10KHz.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblPri10KHz.Name = "lblPri10KHz"
        Me.lblPri10KHz.Size = New System.Drawing.Size(43, 15)
        Me.lblPri10KHz.TabIndex = 136
        Me.lblPri10KHz.Text = "10KHz"
        '
        'lblPri1KHz
        '
        Me.lblPri1KHz.AutoSize = True
        Me.lblPri1KHz.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPri1KHz.Location = New System.Drawing.Point(122, 6)
        Me.lblPri1KHz.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblPri1KHz.Name = "lblPri1KHz"
        Me.lblPri1KHz.Size = New System.Drawing.Size(36, 15)
        Me.lblPri1KHz.TabIndex = 135
        Me.lblPri1KHz.Text = "1KHz"
        '
        'lblPri120Hz
        '
        Me.lblPri120Hz.AutoSize = True
        Me.lblPri120Hz.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPri120Hz.Location = New System.Drawing.Point(63, 6)
        Me.lblPri120Hz.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblPri120Hz.Name = "lblPri120Hz"
        Me.lblPri120Hz.Size = New System.Drawing.Size(42, 15)
        Me.lblPri120Hz.TabIndex = 134
        Me.lblPri120Hz.Text = "120Hz"
        '
        'lblPri100Hz
        '
        Me.lblPri100Hz.AutoSize = True
        Me.lblPri100Hz.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPri100Hz.Location = New System.Drawing.Point(2, 6)
        Me.lblPri100Hz.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblPri100Hz.Name = "lblPri100Hz"
        Me.lblPri100Hz.Size = New System.Drawing.Size(42, 15)
        Me.lblPri100Hz.TabIndex = 133
        Me.lblPri100Hz.Text = "100Hz"
        '
        'PicPrimary
        '
        Me.PicPrimary.Location = New System.Drawing.Point(43, 34)
        Me.PicPrimary.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PicPrimary.Name = "PicPrimary"
        Me.PicPrimary.Size = New System.Drawing.Size(259, 85)
        Me.PicPrimary.TabIndex = 164
        Me.PicPrimary.TabStop = False
        '
        'PicSecndary
        '
        Me.PicSecndary.Location = New System.Drawing.Point(375, 44)
        Me.PicSecndary.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PicSecndary.Name = "PicSecndary"
        Me.PicSecndary.Size = New System.Drawing.Size(186, 75)
        Me.PicSecndary.TabIndex = 165
        Me.PicSecndary.TabStop = False
        '
        'lblSecAPO
        '
        Me.lblSecAPO.AutoSize = True
        Me.lblSecAPO.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSecAPO.Location = New System.Drawing.Point(346, 50)
        Me.lblSecAPO.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblSecAPO.Name = "lblSecAPO"
        Me.lblSecAPO.Size = New System.Drawing.Size(32, 15)
        Me.lblSecAPO.TabIndex = 156
        Me.lblSecAPO.Text = "APO"
        '
        'lblSecCal
        '
        Me.lblSecCal.AutoSize = True
        Me.lblSecCal.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSecCal.Location = New System.Drawing.Point(323, 50)
        Me.lblSecCal.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblSecCal.Name = "lblSecCal"
        Me.lblSecCal.Size = New System.Drawing.Size(25, 15)
        Me.lblSecCal.TabIndex = 155
        Me.lblSecCal.Text = "Cal"
        '
        'frmMonitor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(596, 301)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Name = "frmMonitor"
        Me.Text = "Monitor"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nupdnSecond, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdnMinute, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PicPrimary, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicSecndary, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lblMax As System.Windows.Forms.Label
    Friend WithEvents lblThetaMax As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lblDMax As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblQMax As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblAVG As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblMin As System.Windows.Forms.Label
    Friend WithEvents txtSTD As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtLSL As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtUSL As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents cboLSL As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents cboUSL As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents nupdnSecond As System.Windows.Forms.NumericUpDown
    Friend WithEvents nupdnMinute As System.Windows.Forms.NumericUpDown
    Friend WithEvents radioManual As System.Windows.Forms.RadioButton
    Friend WithEvents radioTime As System.Windows.Forms.RadioButton
    Friend WithEvents btnTrigger As System.Windows.Forms.Button
    Friend WithEvents cboComPort As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblThetaAVG As System.Windows.Forms.Label
    Friend WithEvents lblDAVG As System.Windows.Forms.Label
    Friend WithEvents lblQAVG As System.Windows.Forms.Label
    Friend WithEvents lblThetaMin As System.Windows.Forms.Label
    Friend WithEvents lblDMin As System.Windows.Forms.Label
    Friend WithEvents lblQMin As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblSec5Percent As System.Windows.Forms.Label
    Friend WithEvents lblSec20Percent As System.Windows.Forms.Label
    Friend WithEvents lblSec80Percent As System.Windows.Forms.Label
    Friend WithEvents lblSecDot5Percent As System.Windows.Forms.Label
    Friend WithEvents lblSec1Percent As System.Windows.Forms.Label
    Friend WithEvents lblSec2Percent As System.Windows.Forms.Label
    Friend WithEvents lblSec10Percent As System.Windows.Forms.Label
    Friend WithEvents lblSecDeg As System.Windows.Forms.Label
    Friend WithEvents lblSecF As System.Windows.Forms.Label
    Friend WithEvents lblSecH As System.Windows.Forms.Label
    Friend WithEvents lblSecOHM As System.Windows.Forms.Label
    Friend WithEvents lblSecDQ As System.Windows.Forms.Label
    Friend WithEvents lblSecESR As System.Windows.Forms.Label
    Friend WithEvents lblSecRP As System.Windows.Forms.Label
    Friend WithEvents lblSecAPO As System.Windows.Forms.Label
    Friend WithEvents lblSecCal As System.Windows.Forms.Label
    Friend WithEvents lblSecHold As System.Windows.Forms.Label
    Friend WithEvents lblSecDot25Percent As System.Windows.Forms.Label
    Friend WithEvents lblSecSorting As System.Windows.Forms.Label
    Friend WithEvents lblPriF As System.Windows.Forms.Label
    Friend WithEvents lblPriH As System.Windows.Forms.Label
    Friend WithEvents lblPriOHM As System.Windows.Forms.Label
    Friend WithEvents lblPriDCR As System.Windows.Forms.Label
    Friend WithEvents lblPriRs As System.Windows.Forms.Label
    Friend WithEvents lblPriRp As System.Windows.Forms.Label
    Friend WithEvents lblPriLs As System.Windows.Forms.Label
    Friend WithEvents lblPriLp As System.Windows.Forms.Label
    Friend WithEvents lblPriCs As System.Windows.Forms.Label
    Friend WithEvents lblPriCp As System.Windows.Forms.Label
    Friend WithEvents lblPriRange As System.Windows.Forms.Label
    Friend WithEvents lblPriDelta As System.Windows.Forms.Label
    Friend WithEvents lblPriLCR As System.Windows.Forms.Label
    Friend WithEvents lblPriAuto As System.Windows.Forms.Label
    Friend WithEvents lblPri100KHz As System.Windows.Forms.Label
    Friend WithEvents lblPri10KHz As System.Windows.Forms.Label
    Friend WithEvents lblPri1KHz As System.Windows.Forms.Label
    Friend WithEvents lblPri120Hz As System.Windows.Forms.Label
    Friend WithEvents lblPri100Hz As System.Windows.Forms.Label
    Friend WithEvents PicPrimary As System.Windows.Forms.PictureBox
    Friend WithEvents PicSecndary As System.Windows.Forms.PictureBox
    Friend WithEvents lblZAVG As System.Windows.Forms.Label
    Friend WithEvents lblZMin As System.Windows.Forms.Label
    Friend WithEvents lblZMax As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cboStdUnit As System.Windows.Forms.ComboBox
    Friend WithEvents chkShowMin As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowMax As System.Windows.Forms.CheckBox
    Friend WithEvents lblReadingUnit As System.Windows.Forms.Label
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents ColRowName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColMax As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColMin As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColAvg As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
