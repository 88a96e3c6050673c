<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOption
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
        Me.OptionalTabControl = New System.Windows.Forms.TabControl
        Me.GeneralTabPage = New System.Windows.Forms.TabPage
        Me.txtWorkingFolder = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnWorkingFolder = New System.Windows.Forms.Button
        Me.MonitorTabPage = New System.Windows.Forms.TabPage
        Me.lblColorMonitorTextBack = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.lblColorMonitorBack = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.lblColorMonitorFore = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.lblDisplayBackgroundColor = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblDisplayForceColor = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.GridTabPage = New System.Windows.Forms.TabPage
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.lblShowfield = New System.Windows.Forms.Label
        Me.chkRPercent = New System.Windows.Forms.CheckBox
        Me.chkRRef = New System.Windows.Forms.CheckBox
        Me.chkSNGPass = New System.Windows.Forms.CheckBox
        Me.chkSTol = New System.Windows.Forms.CheckBox
        Me.chkNUSL = New System.Windows.Forms.CheckBox
        Me.chkND = New System.Windows.Forms.CheckBox
        Me.chkNQ = New System.Windows.Forms.CheckBox
        Me.chkNTheta = New System.Windows.Forms.CheckBox
        Me.chkNLSL = New System.Windows.Forms.CheckBox
        Me.chkCUnit = New System.Windows.Forms.CheckBox
        Me.chkCReading = New System.Windows.Forms.CheckBox
        Me.chkCFreq = New System.Windows.Forms.CheckBox
        Me.chkCMode = New System.Windows.Forms.CheckBox
        Me.chkCTime = New System.Windows.Forms.CheckBox
        Me.chkCDate = New System.Windows.Forms.CheckBox
        Me.chkCIndex = New System.Windows.Forms.CheckBox
        Me.lblColorGridGLine = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.lblColorGridCFore = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.lblColorGridHBack = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.lblColorGridHFore = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.lblColorGridBack = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.lblColorGridCBack = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.GraphicTabPage = New System.Windows.Forms.TabPage
        Me.lblColorText = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.lblColorSLLine = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.lblColorReadingLine = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.lblColorGridLine = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.lblColorBackground = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.chkYScaleAuto = New System.Windows.Forms.CheckBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtXScaleRecords = New System.Windows.Forms.TextBox
        Me.radXScaleIndex = New System.Windows.Forms.RadioButton
        Me.radXScaleTime = New System.Windows.Forms.RadioButton
        Me.txtYScaleStop = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtYScaleStart = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtXScaleSec = New System.Windows.Forms.TextBox
        Me.txtXScaleMin = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.btnDefault = New System.Windows.Forms.Button
        Me.chkNZ = New System.Windows.Forms.CheckBox
        Me.OptionalTabControl.SuspendLayout()
        Me.GeneralTabPage.SuspendLayout()
        Me.MonitorTabPage.SuspendLayout()
        Me.GridTabPage.SuspendLayout()
        Me.GraphicTabPage.SuspendLayout()
        Me.SuspendLayout()
        '
        'OptionalTabControl
        '
        Me.OptionalTabControl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OptionalTabControl.Controls.Add(Me.GeneralTabPage)
        Me.OptionalTabControl.Controls.Add(Me.MonitorTabPage)
        Me.OptionalTabControl.Controls.Add(Me.GridTabPage)
        Me.OptionalTabControl.Controls.Add(Me.GraphicTabPage)
        Me.OptionalTabControl.Location = New System.Drawing.Point(2, 0)
        Me.OptionalTabControl.Name = "OptionalTabControl"
        Me.OptionalTabControl.SelectedIndex = 0
        Me.OptionalTabControl.Size = New System.Drawing.Size(589, 244)
        Me.OptionalTabControl.TabIndex = 0
        '
        'GeneralTabPage
        '
        Me.GeneralTabPage.Controls.Add(Me.txtWorkingFolder)
        Me.GeneralTabPage.Controls.Add(Me.Label1)
        Me.GeneralTabPage.Controls.Add(Me.btnWorkingFolder)
        Me.GeneralTabPage.Location = New System.Drawing.Point(4, 22)
        Me.GeneralTabPage.Name = "GeneralTabPage"
        Me.GeneralTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.GeneralTabPage.Size = New System.Drawing.Size(581, 218)
        Me.GeneralTabPage.TabIndex = 0
        Me.GeneralTabPage.Text = "General"
        Me.GeneralTabPage.UseVisualStyleBackColor = True
        '
        'txtWorkingFolder
        '
        Me.txtWorkingFolder.Location = New System.Drawing.Point(95, 12)
        Me.txtWorkingFolder.Name = "txtWorkingFolder"
        Me.txtWorkingFolder.Size = New System.Drawing.Size(400, 22)
        Me.txtWorkingFolder.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(83, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Working Folder:"
        '
        'btnWorkingFolder
        '
        Me.btnWorkingFolder.Location = New System.Drawing.Point(500, 10)
        Me.btnWorkingFolder.Name = "btnWorkingFolder"
        Me.btnWorkingFolder.Size = New System.Drawing.Size(34, 22)
        Me.btnWorkingFolder.TabIndex = 0
        Me.btnWorkingFolder.Text = "..."
        Me.btnWorkingFolder.UseVisualStyleBackColor = True
        '
        'MonitorTabPage
        '
        Me.MonitorTabPage.Controls.Add(Me.lblColorMonitorTextBack)
        Me.MonitorTabPage.Controls.Add(Me.Label20)
        Me.MonitorTabPage.Controls.Add(Me.lblColorMonitorBack)
        Me.MonitorTabPage.Controls.Add(Me.Label13)
        Me.MonitorTabPage.Controls.Add(Me.lblColorMonitorFore)
        Me.MonitorTabPage.Controls.Add(Me.Label18)
        Me.MonitorTabPage.Controls.Add(Me.lblDisplayBackgroundColor)
        Me.MonitorTabPage.Controls.Add(Me.Label4)
        Me.MonitorTabPage.Controls.Add(Me.lblDisplayForceColor)
        Me.MonitorTabPage.Controls.Add(Me.Label2)
        Me.MonitorTabPage.Location = New System.Drawing.Point(4, 22)
        Me.MonitorTabPage.Name = "MonitorTabPage"
        Me.MonitorTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.MonitorTabPage.Size = New System.Drawing.Size(581, 218)
        Me.MonitorTabPage.TabIndex = 1
        Me.MonitorTabPage.Text = "Monitor"
        Me.MonitorTabPage.UseVisualStyleBackColor = True
        '
        'lblColorMonitorTextBack
        '
        Me.lblColorMonitorTextBack.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblColorMonitorTextBack.Location = New System.Drawing.Point(151, 56)
        Me.lblColorMonitorTextBack.Name = "lblColorMonitorTextBack"
        Me.lblColorMonitorTextBack.Size = New System.Drawing.Size(119, 19)
        Me.lblColorMonitorTextBack.TabIndex = 9
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(11, 59)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(89, 12)
        Me.Label20.TabIndex = 8
        Me.Label20.Text = "Input Field Color:"
        '
        'lblColorMonitorBack
        '
        Me.lblColorMonitorBack.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblColorMonitorBack.Location = New System.Drawing.Point(151, 31)
        Me.lblColorMonitorBack.Name = "lblColorMonitorBack"
        Me.lblColorMonitorBack.Size = New System.Drawing.Size(119, 19)
        Me.lblColorMonitorBack.TabIndex = 7
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(11, 34)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(96, 12)
        Me.Label13.TabIndex = 6
        Me.Label13.Text = "Background Color:"
        '
        'lblColorMonitorFore
        '
        Me.lblColorMonitorFore.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblColorMonitorFore.Location = New System.Drawing.Point(151, 6)
        Me.lblColorMonitorFore.Name = "lblColorMonitorFore"
        Me.lblColorMonitorFore.Size = New System.Drawing.Size(119, 19)
        Me.lblColorMonitorFore.TabIndex = 5
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(11, 9)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(59, 12)
        Me.Label18.TabIndex = 4
        Me.Label18.Text = "Fore Color:"
        '
        'lblDisplayBackgroundColor
        '
        Me.lblDisplayBackgroundColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDisplayBackgroundColor.Location = New System.Drawing.Point(151, 106)
        Me.lblDisplayBackgroundColor.Name = "lblDisplayBackgroundColor"
        Me.lblDisplayBackgroundColor.Size = New System.Drawing.Size(119, 19)
        Me.lblDisplayBackgroundColor.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(11, 109)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(134, 12)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Display Background Color:"
        '
        'lblDisplayForceColor
        '
        Me.lblDisplayForceColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDisplayForceColor.Location = New System.Drawing.Point(151, 81)
        Me.lblDisplayForceColor.Name = "lblDisplayForceColor"
        Me.lblDisplayForceColor.Size = New System.Drawing.Size(119, 19)
        Me.lblDisplayForceColor.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(11, 84)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(97, 12)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Display Fore Color:"
        '
        'GridTabPage
        '
        Me.GridTabPage.Controls.Add(Me.chkNZ)
        Me.GridTabPage.Controls.Add(Me.Label24)
        Me.GridTabPage.Controls.Add(Me.Label22)
        Me.GridTabPage.Controls.Add(Me.Label19)
        Me.GridTabPage.Controls.Add(Me.Label9)
        Me.GridTabPage.Controls.Add(Me.lblShowfield)
        Me.GridTabPage.Controls.Add(Me.chkRPercent)
        Me.GridTabPage.Controls.Add(Me.chkRRef)
        Me.GridTabPage.Controls.Add(Me.chkSNGPass)
        Me.GridTabPage.Controls.Add(Me.chkSTol)
        Me.GridTabPage.Controls.Add(Me.chkNUSL)
        Me.GridTabPage.Controls.Add(Me.chkND)
        Me.GridTabPage.Controls.Add(Me.chkNQ)
        Me.GridTabPage.Controls.Add(Me.chkNTheta)
        Me.GridTabPage.Controls.Add(Me.chkNLSL)
        Me.GridTabPage.Controls.Add(Me.chkCUnit)
        Me.GridTabPage.Controls.Add(Me.chkCReading)
        Me.GridTabPage.Controls.Add(Me.chkCFreq)
        Me.GridTabPage.Controls.Add(Me.chkCMode)
        Me.GridTabPage.Controls.Add(Me.chkCTime)
        Me.GridTabPage.Controls.Add(Me.chkCDate)
        Me.GridTabPage.Controls.Add(Me.chkCIndex)
        Me.GridTabPage.Controls.Add(Me.lblColorGridGLine)
        Me.GridTabPage.Controls.Add(Me.Label29)
        Me.GridTabPage.Controls.Add(Me.lblColorGridCFore)
        Me.GridTabPage.Controls.Add(Me.Label16)
        Me.GridTabPage.Controls.Add(Me.lblColorGridHBack)
        Me.GridTabPage.Controls.Add(Me.Label21)
        Me.GridTabPage.Controls.Add(Me.lblColorGridHFore)
        Me.GridTabPage.Controls.Add(Me.Label23)
        Me.GridTabPage.Controls.Add(Me.lblColorGridBack)
        Me.GridTabPage.Controls.Add(Me.Label25)
        Me.GridTabPage.Controls.Add(Me.lblColorGridCBack)
        Me.GridTabPage.Controls.Add(Me.Label27)
        Me.GridTabPage.Location = New System.Drawing.Point(4, 22)
        Me.GridTabPage.Name = "GridTabPage"
        Me.GridTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.GridTabPage.Size = New System.Drawing.Size(581, 218)
        Me.GridTabPage.TabIndex = 2
        Me.GridTabPage.Text = "Grid"
        Me.GridTabPage.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.ForeColor = System.Drawing.Color.Navy
        Me.Label24.Location = New System.Drawing.Point(289, 167)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(106, 12)
        Me.Label24.TabIndex = 44
        Me.Label24.Text = "Relative Mode Fields:"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.ForeColor = System.Drawing.Color.Navy
        Me.Label22.Location = New System.Drawing.Point(289, 131)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(102, 12)
        Me.Label22.TabIndex = 43
        Me.Label22.Text = "Sorting Mode Fields:"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.ForeColor = System.Drawing.Color.Navy
        Me.Label19.Location = New System.Drawing.Point(289, 77)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(103, 12)
        Me.Label19.TabIndex = 42
        Me.Label19.Text = "Normal Mode Fields:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.Navy
        Me.Label9.Location = New System.Drawing.Point(289, 19)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(82, 12)
        Me.Label9.TabIndex = 41
        Me.Label9.Text = "Common Fields:"
        '
        'lblShowfield
        '
        Me.lblShowfield.AutoSize = True
        Me.lblShowfield.Location = New System.Drawing.Point(289, 6)
        Me.lblShowfield.Name = "lblShowfield"
        Me.lblShowfield.Size = New System.Drawing.Size(64, 12)
        Me.lblShowfield.TabIndex = 40
        Me.lblShowfield.Text = "Show Fields:"
        '
        'chkRPercent
        '
        Me.chkRPercent.AutoSize = True
        Me.chkRPercent.Checked = True
        Me.chkRPercent.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkRPercent.Location = New System.Drawing.Point(370, 182)
        Me.chkRPercent.Name = "chkRPercent"
        Me.chkRPercent.Size = New System.Drawing.Size(33, 16)
        Me.chkRPercent.TabIndex = 39
        Me.chkRPercent.Text = "%"
        Me.chkRPercent.UseVisualStyleBackColor = True
        '
        'chkRRef
        '
        Me.chkRRef.AutoSize = True
        Me.chkRRef.Checked = True
        Me.chkRRef.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkRRef.Location = New System.Drawing.Point(289, 182)
        Me.chkRRef.Name = "chkRRef"
        Me.chkRRef.Size = New System.Drawing.Size(74, 16)
        Me.chkRRef.TabIndex = 38
        Me.chkRRef.Text = "Ref. Value"
        Me.chkRRef.UseVisualStyleBackColor = True
        '
        'chkSNGPass
        '
        Me.chkSNGPass.AutoSize = True
        Me.chkSNGPass.Checked = True
        Me.chkSNGPass.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSNGPass.Location = New System.Drawing.Point(370, 145)
        Me.chkSNGPass.Name = "chkSNGPass"
        Me.chkSNGPass.Size = New System.Drawing.Size(68, 16)
        Me.chkSNGPass.TabIndex = 35
        Me.chkSNGPass.Text = "NG / Pass"
        Me.chkSNGPass.UseVisualStyleBackColor = True
        '
        'chkSTol
        '
        Me.chkSTol.AutoSize = True
        Me.chkSTol.Checked = True
        Me.chkSTol.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSTol.Location = New System.Drawing.Point(289, 145)
        Me.chkSTol.Name = "chkSTol"
        Me.chkSTol.Size = New System.Drawing.Size(40, 16)
        Me.chkSTol.TabIndex = 34
        Me.chkSTol.Text = "Tol"
        Me.chkSTol.UseVisualStyleBackColor = True
        '
        'chkNUSL
        '
        Me.chkNUSL.AutoSize = True
        Me.chkNUSL.Checked = True
        Me.chkNUSL.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkNUSL.Location = New System.Drawing.Point(289, 108)
        Me.chkNUSL.Name = "chkNUSL"
        Me.chkNUSL.Size = New System.Drawing.Size(45, 16)
        Me.chkNUSL.TabIndex = 33
        Me.chkNUSL.Text = "USL"
        Me.chkNUSL.UseVisualStyleBackColor = True
        '
        'chkND
        '
        Me.chkND.AutoSize = True
        Me.chkND.Checked = True
        Me.chkND.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkND.Location = New System.Drawing.Point(445, 92)
        Me.chkND.Name = "chkND"
        Me.chkND.Size = New System.Drawing.Size(62, 16)
        Me.chkND.TabIndex = 32
        Me.chkND.Text = "D Value"
        Me.chkND.UseVisualStyleBackColor = True
        '
        'chkNQ
        '
        Me.chkNQ.AutoSize = True
        Me.chkNQ.Checked = True
        Me.chkNQ.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkNQ.Location = New System.Drawing.Point(370, 92)
        Me.chkNQ.Name = "chkNQ"
        Me.chkNQ.Size = New System.Drawing.Size(62, 16)
        Me.chkNQ.TabIndex = 31
        Me.chkNQ.Text = "Q Value"
        Me.chkNQ.UseVisualStyleBackColor = True
        '
        'chkNTheta
        '
        Me.chkNTheta.AutoSize = True
        Me.chkNTheta.Checked = True
        Me.chkNTheta.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkNTheta.Location = New System.Drawing.Point(289, 92)
        Me.chkNTheta.Name = "chkNTheta"
        Me.chkNTheta.Size = New System.Drawing.Size(66, 16)
        Me.chkNTheta.TabIndex = 30
        Me.chkNTheta.Text = "θ Value"
        Me.chkNTheta.UseVisualStyleBackColor = True
        '
        'chkNLSL
        '
        Me.chkNLSL.AutoSize = True
        Me.chkNLSL.Checked = True
        Me.chkNLSL.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkNLSL.Location = New System.Drawing.Point(370, 108)
        Me.chkNLSL.Name = "chkNLSL"
        Me.chkNLSL.Size = New System.Drawing.Size(44, 16)
        Me.chkNLSL.TabIndex = 29
        Me.chkNLSL.Text = "LSL"
        Me.chkNLSL.UseVisualStyleBackColor = True
        '
        'chkCUnit
        '
        Me.chkCUnit.AutoSize = True
        Me.chkCUnit.Checked = True
        Me.chkCUnit.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCUnit.Location = New System.Drawing.Point(445, 50)
        Me.chkCUnit.Name = "chkCUnit"
        Me.chkCUnit.Size = New System.Drawing.Size(44, 16)
        Me.chkCUnit.TabIndex = 28
        Me.chkCUnit.Text = "Unit"
        Me.chkCUnit.UseVisualStyleBackColor = True
        '
        'chkCReading
        '
        Me.chkCReading.AutoSize = True
        Me.chkCReading.Checked = True
        Me.chkCReading.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCReading.Location = New System.Drawing.Point(370, 50)
        Me.chkCReading.Name = "chkCReading"
        Me.chkCReading.Size = New System.Drawing.Size(63, 16)
        Me.chkCReading.TabIndex = 27
        Me.chkCReading.Text = "Reading"
        Me.chkCReading.UseVisualStyleBackColor = True
        '
        'chkCFreq
        '
        Me.chkCFreq.AutoSize = True
        Me.chkCFreq.Checked = True
        Me.chkCFreq.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCFreq.Location = New System.Drawing.Point(289, 50)
        Me.chkCFreq.Name = "chkCFreq"
        Me.chkCFreq.Size = New System.Drawing.Size(48, 16)
        Me.chkCFreq.TabIndex = 26
        Me.chkCFreq.Text = "Freq."
        Me.chkCFreq.UseVisualStyleBackColor = True
        '
        'chkCMode
        '
        Me.chkCMode.AutoSize = True
        Me.chkCMode.Checked = True
        Me.chkCMode.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCMode.Location = New System.Drawing.Point(518, 34)
        Me.chkCMode.Name = "chkCMode"
        Me.chkCMode.Size = New System.Drawing.Size(51, 16)
        Me.chkCMode.TabIndex = 25
        Me.chkCMode.Text = "Mode"
        Me.chkCMode.UseVisualStyleBackColor = True
        '
        'chkCTime
        '
        Me.chkCTime.AutoSize = True
        Me.chkCTime.Checked = True
        Me.chkCTime.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCTime.Location = New System.Drawing.Point(445, 34)
        Me.chkCTime.Name = "chkCTime"
        Me.chkCTime.Size = New System.Drawing.Size(48, 16)
        Me.chkCTime.TabIndex = 24
        Me.chkCTime.Text = "Time"
        Me.chkCTime.UseVisualStyleBackColor = True
        '
        'chkCDate
        '
        Me.chkCDate.AutoSize = True
        Me.chkCDate.Checked = True
        Me.chkCDate.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCDate.Location = New System.Drawing.Point(370, 33)
        Me.chkCDate.Name = "chkCDate"
        Me.chkCDate.Size = New System.Drawing.Size(45, 16)
        Me.chkCDate.TabIndex = 23
        Me.chkCDate.Text = "Date"
        Me.chkCDate.UseVisualStyleBackColor = True
        '
        'chkCIndex
        '
        Me.chkCIndex.AutoSize = True
        Me.chkCIndex.Checked = True
        Me.chkCIndex.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCIndex.Location = New System.Drawing.Point(289, 33)
        Me.chkCIndex.Name = "chkCIndex"
        Me.chkCIndex.Size = New System.Drawing.Size(51, 16)
        Me.chkCIndex.TabIndex = 22
        Me.chkCIndex.Text = "Index"
        Me.chkCIndex.UseVisualStyleBackColor = True
        '
        'lblColorGridGLine
        '
        Me.lblColorGridGLine.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblColorGridGLine.Location = New System.Drawing.Point(151, 31)
        Me.lblColorGridGLine.Name = "lblColorGridGLine"
        Me.lblColorGridGLine.Size = New System.Drawing.Size(119, 19)
        Me.lblColorGridGLine.TabIndex = 21
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(11, 34)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(83, 12)
        Me.Label29.TabIndex = 20
        Me.Label29.Text = "Grid Line Color:"
        '
        'lblColorGridCFore
        '
        Me.lblColorGridCFore.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblColorGridCFore.Location = New System.Drawing.Point(151, 106)
        Me.lblColorGridCFore.Name = "lblColorGridCFore"
        Me.lblColorGridCFore.Size = New System.Drawing.Size(119, 19)
        Me.lblColorGridCFore.TabIndex = 19
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(11, 109)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(81, 12)
        Me.Label16.TabIndex = 18
        Me.Label16.Text = "Cell Fore Color:"
        '
        'lblColorGridHBack
        '
        Me.lblColorGridHBack.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblColorGridHBack.Location = New System.Drawing.Point(151, 81)
        Me.lblColorGridHBack.Name = "lblColorGridHBack"
        Me.lblColorGridHBack.Size = New System.Drawing.Size(119, 19)
        Me.lblColorGridHBack.TabIndex = 17
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(11, 84)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(132, 12)
        Me.Label21.TabIndex = 16
        Me.Label21.Text = "Header Background Color:"
        '
        'lblColorGridHFore
        '
        Me.lblColorGridHFore.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblColorGridHFore.Location = New System.Drawing.Point(151, 56)
        Me.lblColorGridHFore.Name = "lblColorGridHFore"
        Me.lblColorGridHFore.Size = New System.Drawing.Size(119, 19)
        Me.lblColorGridHFore.TabIndex = 15
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(11, 59)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(95, 12)
        Me.Label23.TabIndex = 14
        Me.Label23.Text = "Header Fore Color:"
        '
        'lblColorGridBack
        '
        Me.lblColorGridBack.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblColorGridBack.Location = New System.Drawing.Point(151, 6)
        Me.lblColorGridBack.Name = "lblColorGridBack"
        Me.lblColorGridBack.Size = New System.Drawing.Size(119, 19)
        Me.lblColorGridBack.TabIndex = 13
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(11, 9)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(96, 12)
        Me.Label25.TabIndex = 12
        Me.Label25.Text = "Background Color:"
        '
        'lblColorGridCBack
        '
        Me.lblColorGridCBack.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblColorGridCBack.Location = New System.Drawing.Point(151, 131)
        Me.lblColorGridCBack.Name = "lblColorGridCBack"
        Me.lblColorGridCBack.Size = New System.Drawing.Size(119, 19)
        Me.lblColorGridCBack.TabIndex = 11
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(11, 134)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(118, 12)
        Me.Label27.TabIndex = 10
        Me.Label27.Text = "Cell Background Color:"
        '
        'GraphicTabPage
        '
        Me.GraphicTabPage.Controls.Add(Me.lblColorText)
        Me.GraphicTabPage.Controls.Add(Me.Label11)
        Me.GraphicTabPage.Controls.Add(Me.lblColorSLLine)
        Me.GraphicTabPage.Controls.Add(Me.Label15)
        Me.GraphicTabPage.Controls.Add(Me.lblColorReadingLine)
        Me.GraphicTabPage.Controls.Add(Me.Label17)
        Me.GraphicTabPage.Controls.Add(Me.lblColorGridLine)
        Me.GraphicTabPage.Controls.Add(Me.Label12)
        Me.GraphicTabPage.Controls.Add(Me.lblColorBackground)
        Me.GraphicTabPage.Controls.Add(Me.Label14)
        Me.GraphicTabPage.Controls.Add(Me.chkYScaleAuto)
        Me.GraphicTabPage.Controls.Add(Me.Label10)
        Me.GraphicTabPage.Controls.Add(Me.txtXScaleRecords)
        Me.GraphicTabPage.Controls.Add(Me.radXScaleIndex)
        Me.GraphicTabPage.Controls.Add(Me.radXScaleTime)
        Me.GraphicTabPage.Controls.Add(Me.txtYScaleStop)
        Me.GraphicTabPage.Controls.Add(Me.Label8)
        Me.GraphicTabPage.Controls.Add(Me.txtYScaleStart)
        Me.GraphicTabPage.Controls.Add(Me.Label7)
        Me.GraphicTabPage.Controls.Add(Me.txtXScaleSec)
        Me.GraphicTabPage.Controls.Add(Me.txtXScaleMin)
        Me.GraphicTabPage.Controls.Add(Me.Label6)
        Me.GraphicTabPage.Controls.Add(Me.Label5)
        Me.GraphicTabPage.Controls.Add(Me.Label3)
        Me.GraphicTabPage.Location = New System.Drawing.Point(4, 22)
        Me.GraphicTabPage.Name = "GraphicTabPage"
        Me.GraphicTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.GraphicTabPage.Size = New System.Drawing.Size(581, 218)
        Me.GraphicTabPage.TabIndex = 3
        Me.GraphicTabPage.Text = "Graphic"
        Me.GraphicTabPage.UseVisualStyleBackColor = True
        '
        'lblColorText
        '
        Me.lblColorText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblColorText.Location = New System.Drawing.Point(401, 106)
        Me.lblColorText.Name = "lblColorText"
        Me.lblColorText.Size = New System.Drawing.Size(119, 19)
        Me.lblColorText.TabIndex = 25
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(261, 109)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(59, 12)
        Me.Label11.TabIndex = 24
        Me.Label11.Text = "Text Color:"
        '
        'lblColorSLLine
        '
        Me.lblColorSLLine.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblColorSLLine.Location = New System.Drawing.Point(401, 81)
        Me.lblColorSLLine.Name = "lblColorSLLine"
        Me.lblColorSLLine.Size = New System.Drawing.Size(119, 19)
        Me.lblColorSLLine.TabIndex = 23
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(261, 84)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(71, 12)
        Me.Label15.TabIndex = 22
        Me.Label15.Text = "SL line Color:"
        '
        'lblColorReadingLine
        '
        Me.lblColorReadingLine.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblColorReadingLine.Location = New System.Drawing.Point(401, 56)
        Me.lblColorReadingLine.Name = "lblColorReadingLine"
        Me.lblColorReadingLine.Size = New System.Drawing.Size(119, 19)
        Me.lblColorReadingLine.TabIndex = 21
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(261, 59)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(97, 12)
        Me.Label17.TabIndex = 20
        Me.Label17.Text = "Reading line Color:"
        '
        'lblColorGridLine
        '
        Me.lblColorGridLine.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblColorGridLine.Location = New System.Drawing.Point(401, 31)
        Me.lblColorGridLine.Name = "lblColorGridLine"
        Me.lblColorGridLine.Size = New System.Drawing.Size(119, 19)
        Me.lblColorGridLine.TabIndex = 19
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(261, 34)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(59, 12)
        Me.Label12.TabIndex = 18
        Me.Label12.Text = "Grid Color:"
        '
        'lblColorBackground
        '
        Me.lblColorBackground.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblColorBackground.Location = New System.Drawing.Point(401, 6)
        Me.lblColorBackground.Name = "lblColorBackground"
        Me.lblColorBackground.Size = New System.Drawing.Size(119, 19)
        Me.lblColorBackground.TabIndex = 17
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(261, 9)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(96, 12)
        Me.Label14.TabIndex = 16
        Me.Label14.Text = "Background Color:"
        '
        'chkYScaleAuto
        '
        Me.chkYScaleAuto.AutoSize = True
        Me.chkYScaleAuto.Location = New System.Drawing.Point(17, 115)
        Me.chkYScaleAuto.Name = "chkYScaleAuto"
        Me.chkYScaleAuto.Size = New System.Drawing.Size(115, 16)
        Me.chkYScaleAuto.TabIndex = 15
        Me.chkYScaleAuto.Text = "Auto-scaling Y axis"
        Me.chkYScaleAuto.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(70, 84)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(39, 12)
        Me.Label10.TabIndex = 13
        Me.Label10.Text = "records"
        '
        'txtXScaleRecords
        '
        Me.txtXScaleRecords.Location = New System.Drawing.Point(17, 79)
        Me.txtXScaleRecords.Name = "txtXScaleRecords"
        Me.txtXScaleRecords.Size = New System.Drawing.Size(47, 22)
        Me.txtXScaleRecords.TabIndex = 12
        '
        'radXScaleIndex
        '
        Me.radXScaleIndex.AutoSize = True
        Me.radXScaleIndex.Location = New System.Drawing.Point(17, 57)
        Me.radXScaleIndex.Name = "radXScaleIndex"
        Me.radXScaleIndex.Size = New System.Drawing.Size(136, 16)
        Me.radXScaleIndex.TabIndex = 11
        Me.radXScaleIndex.TabStop = True
        Me.radXScaleIndex.Text = "X axix by Record Index"
        Me.radXScaleIndex.UseVisualStyleBackColor = True
        '
        'radXScaleTime
        '
        Me.radXScaleTime.AutoSize = True
        Me.radXScaleTime.Checked = True
        Me.radXScaleTime.Location = New System.Drawing.Point(17, 7)
        Me.radXScaleTime.Name = "radXScaleTime"
        Me.radXScaleTime.Size = New System.Drawing.Size(94, 16)
        Me.radXScaleTime.TabIndex = 10
        Me.radXScaleTime.TabStop = True
        Me.radXScaleTime.Text = "X axis by Time"
        Me.radXScaleTime.UseVisualStyleBackColor = True
        '
        'txtYScaleStop
        '
        Me.txtYScaleStop.Location = New System.Drawing.Point(159, 138)
        Me.txtYScaleStop.Name = "txtYScaleStop"
        Me.txtYScaleStop.Size = New System.Drawing.Size(62, 22)
        Me.txtYScaleStop.TabIndex = 8
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(135, 143)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(18, 12)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "To"
        '
        'txtYScaleStart
        '
        Me.txtYScaleStart.Location = New System.Drawing.Point(71, 138)
        Me.txtYScaleStart.Name = "txtYScaleStart"
        Me.txtYScaleStart.Size = New System.Drawing.Size(62, 22)
        Me.txtYScaleStart.TabIndex = 6
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(17, 143)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(47, 12)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "Y Scales:"
        '
        'txtXScaleSec
        '
        Me.txtXScaleSec.Location = New System.Drawing.Point(159, 29)
        Me.txtXScaleSec.Name = "txtXScaleSec"
        Me.txtXScaleSec.Size = New System.Drawing.Size(38, 22)
        Me.txtXScaleSec.TabIndex = 4
        '
        'txtXScaleMin
        '
        Me.txtXScaleMin.Location = New System.Drawing.Point(95, 29)
        Me.txtXScaleMin.Name = "txtXScaleMin"
        Me.txtXScaleMin.Size = New System.Drawing.Size(38, 22)
        Me.txtXScaleMin.TabIndex = 3
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(197, 34)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(22, 12)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "sec."
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(133, 34)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(26, 12)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "min."
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(17, 34)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(50, 12)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "X Scales :"
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(201, 248)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 36)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(282, 248)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 36)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnDefault
        '
        Me.btnDefault.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDefault.Location = New System.Drawing.Point(363, 248)
        Me.btnDefault.Name = "btnDefault"
        Me.btnDefault.Size = New System.Drawing.Size(75, 36)
        Me.btnDefault.TabIndex = 3
        Me.btnDefault.Text = "Default"
        Me.btnDefault.UseVisualStyleBackColor = True
        '
        'chkNZ
        '
        Me.chkNZ.AutoSize = True
        Me.chkNZ.Checked = True
        Me.chkNZ.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkNZ.Location = New System.Drawing.Point(518, 92)
        Me.chkNZ.Name = "chkNZ"
        Me.chkNZ.Size = New System.Drawing.Size(61, 16)
        Me.chkNZ.TabIndex = 45
        Me.chkNZ.Text = "Z Value"
        Me.chkNZ.UseVisualStyleBackColor = True
        '
        'frmOption
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(593, 287)
        Me.Controls.Add(Me.btnDefault)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.OptionalTabControl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.Name = "frmOption"
        Me.Text = "frmOption"
        Me.OptionalTabControl.ResumeLayout(False)
        Me.GeneralTabPage.ResumeLayout(False)
        Me.GeneralTabPage.PerformLayout()
        Me.MonitorTabPage.ResumeLayout(False)
        Me.MonitorTabPage.PerformLayout()
        Me.GridTabPage.ResumeLayout(False)
        Me.GridTabPage.PerformLayout()
        Me.GraphicTabPage.ResumeLayout(False)
        Me.GraphicTabPage.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OptionalTabControl As System.Windows.Forms.TabControl
    Friend WithEvents GeneralTabPage As System.Windows.Forms.TabPage
    Friend WithEvents btnWorkingFolder As System.Windows.Forms.Button
    Friend WithEvents MonitorTabPage As System.Windows.Forms.TabPage
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents GridTabPage As System.Windows.Forms.TabPage
    Friend WithEvents GraphicTabPage As System.Windows.Forms.TabPage
    Friend WithEvents txtWorkingFolder As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblDisplayForceColor As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblDisplayBackgroundColor As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtYScaleStop As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtYScaleStart As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtXScaleSec As System.Windows.Forms.TextBox
    Friend WithEvents txtXScaleMin As System.Windows.Forms.TextBox
    Friend WithEvents radXScaleIndex As System.Windows.Forms.RadioButton
    Friend WithEvents radXScaleTime As System.Windows.Forms.RadioButton
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtXScaleRecords As System.Windows.Forms.TextBox
    Friend WithEvents chkYScaleAuto As System.Windows.Forms.CheckBox
    Friend WithEvents lblColorGridLine As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lblColorBackground As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lblColorSLLine As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents lblColorReadingLine As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents lblColorText As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lblColorMonitorTextBack As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents lblColorMonitorBack As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents lblColorMonitorFore As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents lblColorGridGLine As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents lblColorGridCFore As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents lblColorGridHBack As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents lblColorGridHFore As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents lblColorGridBack As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents lblColorGridCBack As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents btnDefault As System.Windows.Forms.Button
    Friend WithEvents chkCTime As System.Windows.Forms.CheckBox
    Friend WithEvents chkCDate As System.Windows.Forms.CheckBox
    Friend WithEvents chkCIndex As System.Windows.Forms.CheckBox
    Friend WithEvents chkRPercent As System.Windows.Forms.CheckBox
    Friend WithEvents chkRRef As System.Windows.Forms.CheckBox
    Friend WithEvents chkSNGPass As System.Windows.Forms.CheckBox
    Friend WithEvents chkSTol As System.Windows.Forms.CheckBox
    Friend WithEvents chkNUSL As System.Windows.Forms.CheckBox
    Friend WithEvents chkND As System.Windows.Forms.CheckBox
    Friend WithEvents chkNQ As System.Windows.Forms.CheckBox
    Friend WithEvents chkNTheta As System.Windows.Forms.CheckBox
    Friend WithEvents chkNLSL As System.Windows.Forms.CheckBox
    Friend WithEvents chkCUnit As System.Windows.Forms.CheckBox
    Friend WithEvents chkCReading As System.Windows.Forms.CheckBox
    Friend WithEvents chkCFreq As System.Windows.Forms.CheckBox
    Friend WithEvents chkCMode As System.Windows.Forms.CheckBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblShowfield As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents chkNZ As System.Windows.Forms.CheckBox
End Class
