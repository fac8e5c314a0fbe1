<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.tmrPollAccelerometer3D = New System.Windows.Forms.Timer(Me.components)
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.FlowLayoutPanel = New System.Windows.Forms.FlowLayoutPanel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtSensorTypeId = New System.Windows.Forms.TextBox()
        Me.txtReportInterval = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtAutoUpdateDataReport = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtSensorCategoryId = New System.Windows.Forms.TextBox()
        Me.picInfo = New System.Windows.Forms.PictureBox()
        Me.txtSensorSensorId = New System.Windows.Forms.TextBox()
        Me.txtSensorSerialNumber = New System.Windows.Forms.TextBox()
        Me.txtSensorModel = New System.Windows.Forms.TextBox()
        Me.txtSensorManufacturer = New System.Windows.Forms.TextBox()
        Me.txtSensorFriendlyName = New System.Windows.Forms.TextBox()
        Me.txtSensorDescription = New System.Windows.Forms.TextBox()
        Me.txtSensorMinimumReportInterval = New System.Windows.Forms.TextBox()
        Me.txtSensorState = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.lblCurrentOrientation = New System.Windows.Forms.Label()
        Me.lblOrientation = New System.Windows.Forms.Label()
        Me.btnActivateSensor = New System.Windows.Forms.Button()
        Me.chkCapture = New System.Windows.Forms.CheckBox()
        Me.lblNotice = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.chkShowBruteXYZValue = New System.Windows.Forms.CheckBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.numAveragingNumbers = New System.Windows.Forms.NumericUpDown()
        Me.chkAverageXYZValues = New System.Windows.Forms.CheckBox()
        Me.btnSetAutoUpdateDataReport = New System.Windows.Forms.Button()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.radMinZ = New System.Windows.Forms.RadioButton()
        Me.radMaxZ = New System.Windows.Forms.RadioButton()
        Me.label3 = New System.Windows.Forms.Label()
        Me.txtAccelZ = New System.Windows.Forms.TextBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.radMinY = New System.Windows.Forms.RadioButton()
        Me.radMaxY = New System.Windows.Forms.RadioButton()
        Me.label2 = New System.Windows.Forms.Label()
        Me.txtAccelY = New System.Windows.Forms.TextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.label1 = New System.Windows.Forms.Label()
        Me.txtAccelX = New System.Windows.Forms.TextBox()
        Me.radMinX = New System.Windows.Forms.RadioButton()
        Me.radMaxX = New System.Windows.Forms.RadioButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblClickToReset = New System.Windows.Forms.Label()
        Me.lblSensorButtonState = New System.Windows.Forms.Label()
        Me.btnSetReportInterval = New System.Windows.Forms.Button()
        Me.chkPollAccelerometerData = New System.Windows.Forms.CheckBox()
        Me.lblMs = New System.Windows.Forms.Label()
        Me.numPollIntervalValue = New System.Windows.Forms.NumericUpDown()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.tmrCaptureOn = New System.Windows.Forms.Timer(Me.components)
        Me.tmrCaptureOff = New System.Windows.Forms.Timer(Me.components)
        Me.TrackBarZ = New FusionTrackBar()
        Me.TrackBarY = New FusionTrackBar()
        Me.TrackBarX = New FusionTrackBar()
        Me.StatusStrip1.SuspendLayout()
        Me.FlowLayoutPanel.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.picInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.numAveragingNumbers, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.numPollIntervalValue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBarZ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBarY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBarX, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 381)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(909, 22)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 2
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.ToolStripStatusLabel1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(894, 17)
        Me.ToolStripStatusLabel1.Spring = True
        Me.ToolStripStatusLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FlowLayoutPanel
        '
        Me.FlowLayoutPanel.AutoSize = True
        Me.FlowLayoutPanel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FlowLayoutPanel.Controls.Add(Me.GroupBox1)
        Me.FlowLayoutPanel.Controls.Add(Me.GroupBox2)
        Me.FlowLayoutPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel.Location = New System.Drawing.Point(0, 0)
        Me.FlowLayoutPanel.Name = "FlowLayoutPanel"
        Me.FlowLayoutPanel.Size = New System.Drawing.Size(909, 381)
        Me.FlowLayoutPanel.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.AutoSize = True
        Me.GroupBox1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.BackgroundImage = Global.AlviRa.SolverenSensors.My.Resources.Resources.SensorInfoPane
        Me.GroupBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtSensorTypeId)
        Me.GroupBox1.Controls.Add(Me.txtReportInterval)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.txtAutoUpdateDataReport)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.txtSensorCategoryId)
        Me.GroupBox1.Controls.Add(Me.picInfo)
        Me.GroupBox1.Controls.Add(Me.txtSensorSensorId)
        Me.GroupBox1.Controls.Add(Me.txtSensorSerialNumber)
        Me.GroupBox1.Controls.Add(Me.txtSensorModel)
        Me.GroupBox1.Controls.Add(Me.txtSensorManufacturer)
        Me.GroupBox1.Controls.Add(Me.txtSensorFriendlyName)
        Me.GroupBox1.Controls.Add(Me.txtSensorDescription)
        Me.GroupBox1.Controls.Add(Me.txtSensorMinimumReportInterval)
        Me.GroupBox1.Controls.Add(Me.txtSensorState)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(3, 3, 3, 6)
        Me.GroupBox1.Size = New System.Drawing.Size(438, 352)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Sensor Information"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(89, 290)
        Me.Label5.Margin = New System.Windows.Forms.Padding(3)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(48, 13)
        Me.Label5.TabIndex = 20
        Me.Label5.Text = "Type ID:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(71, 315)
        Me.Label4.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(66, 13)
        Me.Label4.TabIndex = 22
        Me.Label4.Text = "Category ID:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtSensorTypeId
        '
        Me.txtSensorTypeId.BackColor = System.Drawing.SystemColors.Control
        Me.txtSensorTypeId.Location = New System.Drawing.Point(143, 287)
        Me.txtSensorTypeId.Name = "txtSensorTypeId"
        Me.txtSensorTypeId.ReadOnly = True
        Me.txtSensorTypeId.Size = New System.Drawing.Size(289, 20)
        Me.txtSensorTypeId.TabIndex = 21
        Me.txtSensorTypeId.WordWrap = False
        '
        'txtReportInterval
        '
        Me.txtReportInterval.BackColor = System.Drawing.SystemColors.Control
        Me.txtReportInterval.Location = New System.Drawing.Point(143, 105)
        Me.txtReportInterval.Name = "txtReportInterval"
        Me.txtReportInterval.ReadOnly = True
        Me.txtReportInterval.Size = New System.Drawing.Size(289, 20)
        Me.txtReportInterval.TabIndex = 7
        Me.txtReportInterval.WordWrap = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Location = New System.Drawing.Point(57, 107)
        Me.Label15.Margin = New System.Windows.Forms.Padding(3)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(80, 13)
        Me.Label15.TabIndex = 6
        Me.Label15.Text = "Report Interval:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtAutoUpdateDataReport
        '
        Me.txtAutoUpdateDataReport.BackColor = System.Drawing.SystemColors.Control
        Me.txtAutoUpdateDataReport.Location = New System.Drawing.Point(143, 53)
        Me.txtAutoUpdateDataReport.Name = "txtAutoUpdateDataReport"
        Me.txtAutoUpdateDataReport.ReadOnly = True
        Me.txtAutoUpdateDataReport.Size = New System.Drawing.Size(289, 20)
        Me.txtAutoUpdateDataReport.TabIndex = 3
        Me.txtAutoUpdateDataReport.WordWrap = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Location = New System.Drawing.Point(6, 55)
        Me.Label14.Margin = New System.Windows.Forms.Padding(3)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(131, 13)
        Me.Label14.TabIndex = 2
        Me.Label14.Text = "Auto Update Data Report:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtSensorCategoryId
        '
        Me.txtSensorCategoryId.BackColor = System.Drawing.SystemColors.Control
        Me.txtSensorCategoryId.Location = New System.Drawing.Point(143, 313)
        Me.txtSensorCategoryId.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.txtSensorCategoryId.Name = "txtSensorCategoryId"
        Me.txtSensorCategoryId.ReadOnly = True
        Me.txtSensorCategoryId.Size = New System.Drawing.Size(289, 20)
        Me.txtSensorCategoryId.TabIndex = 23
        Me.txtSensorCategoryId.WordWrap = False
        '
        'picInfo
        '
        Me.picInfo.BackColor = System.Drawing.Color.Transparent
        Me.picInfo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picInfo.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.picInfo.Image = Global.AlviRa.SolverenSensors.My.Resources.Resources.Info
        Me.picInfo.Location = New System.Drawing.Point(3, 298)
        Me.picInfo.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.picInfo.Name = "picInfo"
        Me.picInfo.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.picInfo.Size = New System.Drawing.Size(432, 48)
        Me.picInfo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picInfo.TabIndex = 22
        Me.picInfo.TabStop = False
        '
        'txtSensorSensorId
        '
        Me.txtSensorSensorId.BackColor = System.Drawing.SystemColors.Control
        Me.txtSensorSensorId.Location = New System.Drawing.Point(143, 261)
        Me.txtSensorSensorId.Name = "txtSensorSensorId"
        Me.txtSensorSensorId.ReadOnly = True
        Me.txtSensorSensorId.Size = New System.Drawing.Size(289, 20)
        Me.txtSensorSensorId.TabIndex = 19
        Me.txtSensorSensorId.WordWrap = False
        '
        'txtSensorSerialNumber
        '
        Me.txtSensorSerialNumber.BackColor = System.Drawing.SystemColors.Control
        Me.txtSensorSerialNumber.Location = New System.Drawing.Point(143, 235)
        Me.txtSensorSerialNumber.Name = "txtSensorSerialNumber"
        Me.txtSensorSerialNumber.ReadOnly = True
        Me.txtSensorSerialNumber.Size = New System.Drawing.Size(289, 20)
        Me.txtSensorSerialNumber.TabIndex = 17
        Me.txtSensorSerialNumber.WordWrap = False
        '
        'txtSensorModel
        '
        Me.txtSensorModel.BackColor = System.Drawing.SystemColors.Control
        Me.txtSensorModel.Location = New System.Drawing.Point(143, 209)
        Me.txtSensorModel.Name = "txtSensorModel"
        Me.txtSensorModel.ReadOnly = True
        Me.txtSensorModel.Size = New System.Drawing.Size(289, 20)
        Me.txtSensorModel.TabIndex = 15
        Me.txtSensorModel.WordWrap = False
        '
        'txtSensorManufacturer
        '
        Me.txtSensorManufacturer.BackColor = System.Drawing.SystemColors.Control
        Me.txtSensorManufacturer.Location = New System.Drawing.Point(143, 183)
        Me.txtSensorManufacturer.Name = "txtSensorManufacturer"
        Me.txtSensorManufacturer.ReadOnly = True
        Me.txtSensorManufacturer.Size = New System.Drawing.Size(289, 20)
        Me.txtSensorManufacturer.TabIndex = 13
        Me.txtSensorManufacturer.WordWrap = False
        '
        'txtSensorFriendlyName
        '
        Me.txtSensorFriendlyName.BackColor = System.Drawing.SystemColors.Control
        Me.txtSensorFriendlyName.Location = New System.Drawing.Point(143, 157)
        Me.txtSensorFriendlyName.Name = "txtSensorFriendlyName"
        Me.txtSensorFriendlyName.ReadOnly = True
        Me.txtSensorFriendlyName.Size = New System.Drawing.Size(289, 20)
        Me.txtSensorFriendlyName.TabIndex = 11
        Me.txtSensorFriendlyName.WordWrap = False
        '
        'txtSensorDescription
        '
        Me.txtSensorDescription.BackColor = System.Drawing.SystemColors.Control
        Me.txtSensorDescription.Location = New System.Drawing.Point(143, 131)
        Me.txtSensorDescription.Name = "txtSensorDescription"
        Me.txtSensorDescription.ReadOnly = True
        Me.txtSensorDescription.Size = New System.Drawing.Size(289, 20)
        Me.txtSensorDescription.TabIndex = 9
        Me.txtSensorDescription.WordWrap = False
        '
        'txtSensorMinimumReportInterval
        '
        Me.txtSensorMinimumReportInterval.BackColor = System.Drawing.SystemColors.Control
        Me.txtSensorMinimumReportInterval.Location = New System.Drawing.Point(143, 79)
        Me.txtSensorMinimumReportInterval.Name = "txtSensorMinimumReportInterval"
        Me.txtSensorMinimumReportInterval.ReadOnly = True
        Me.txtSensorMinimumReportInterval.Size = New System.Drawing.Size(289, 20)
        Me.txtSensorMinimumReportInterval.TabIndex = 5
        Me.txtSensorMinimumReportInterval.WordWrap = False
        '
        'txtSensorState
        '
        Me.txtSensorState.BackColor = System.Drawing.SystemColors.Control
        Me.txtSensorState.Location = New System.Drawing.Point(143, 27)
        Me.txtSensorState.Name = "txtSensorState"
        Me.txtSensorState.ReadOnly = True
        Me.txtSensorState.Size = New System.Drawing.Size(289, 20)
        Me.txtSensorState.TabIndex = 1
        Me.txtSensorState.WordWrap = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Location = New System.Drawing.Point(66, 29)
        Me.Label13.Margin = New System.Windows.Forms.Padding(3)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(71, 13)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "Sensor State:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(98, 211)
        Me.Label6.Margin = New System.Windows.Forms.Padding(3)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(39, 13)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "Model:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(61, 237)
        Me.Label7.Margin = New System.Windows.Forms.Padding(3)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(76, 13)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "Serial Number:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(80, 263)
        Me.Label8.Margin = New System.Windows.Forms.Padding(3)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(57, 13)
        Me.Label8.TabIndex = 18
        Me.Label8.Text = "Sensor ID:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(64, 185)
        Me.Label9.Margin = New System.Windows.Forms.Padding(3)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(73, 13)
        Me.Label9.TabIndex = 12
        Me.Label9.Text = "Manufacturer:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(74, 133)
        Me.Label10.Margin = New System.Windows.Forms.Padding(3)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(63, 13)
        Me.Label10.TabIndex = 8
        Me.Label10.Text = "Description:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(60, 159)
        Me.Label11.Margin = New System.Windows.Forms.Padding(3)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(77, 13)
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "Friendly Name:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Location = New System.Drawing.Point(13, 81)
        Me.Label12.Margin = New System.Windows.Forms.Padding(3)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(124, 13)
        Me.Label12.TabIndex = 4
        Me.Label12.Text = "Minimum Report Interval:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.BackgroundImage = Global.AlviRa.SolverenSensors.My.Resources.Resources.AccDataPane
        Me.GroupBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.GroupBox2.Controls.Add(Me.Panel6)
        Me.GroupBox2.Controls.Add(Me.Panel5)
        Me.GroupBox2.Controls.Add(Me.Panel4)
        Me.GroupBox2.Controls.Add(Me.Panel3)
        Me.GroupBox2.Controls.Add(Me.Panel2)
        Me.GroupBox2.Controls.Add(Me.Panel1)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.Location = New System.Drawing.Point(447, 3)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(438, 352)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Accelerometer Data"
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.lblCurrentOrientation)
        Me.Panel6.Controls.Add(Me.lblOrientation)
        Me.Panel6.Controls.Add(Me.btnActivateSensor)
        Me.Panel6.Controls.Add(Me.chkCapture)
        Me.Panel6.Controls.Add(Me.lblNotice)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.Location = New System.Drawing.Point(3, 276)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Padding = New System.Windows.Forms.Padding(0, 0, 0, 3)
        Me.Panel6.Size = New System.Drawing.Size(432, 73)
        Me.Panel6.TabIndex = 10
        '
        'lblCurrentOrientation
        '
        Me.lblCurrentOrientation.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblCurrentOrientation.AutoSize = True
        Me.lblCurrentOrientation.BackColor = System.Drawing.Color.Transparent
        Me.lblCurrentOrientation.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurrentOrientation.Location = New System.Drawing.Point(3, 8)
        Me.lblCurrentOrientation.Name = "lblCurrentOrientation"
        Me.lblCurrentOrientation.Size = New System.Drawing.Size(148, 20)
        Me.lblCurrentOrientation.TabIndex = 5
        Me.lblCurrentOrientation.Text = "Current Orientation:"
        '
        'lblOrientation
        '
        Me.lblOrientation.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblOrientation.AutoSize = True
        Me.lblOrientation.BackColor = System.Drawing.Color.Transparent
        Me.lblOrientation.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOrientation.Location = New System.Drawing.Point(157, 8)
        Me.lblOrientation.Name = "lblOrientation"
        Me.lblOrientation.Size = New System.Drawing.Size(83, 20)
        Me.lblOrientation.TabIndex = 6
        Me.lblOrientation.Text = "Unknown"
        '
        'btnActivateSensor
        '
        Me.btnActivateSensor.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnActivateSensor.BackColor = System.Drawing.Color.Yellow
        Me.btnActivateSensor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnActivateSensor.ForeColor = System.Drawing.Color.Black
        Me.btnActivateSensor.Location = New System.Drawing.Point(335, 12)
        Me.btnActivateSensor.Name = "btnActivateSensor"
        Me.btnActivateSensor.Size = New System.Drawing.Size(94, 55)
        Me.btnActivateSensor.TabIndex = 8
        Me.btnActivateSensor.Text = "Activate the sensor"
        Me.btnActivateSensor.UseVisualStyleBackColor = False
        '
        'chkCapture
        '
        Me.chkCapture.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkCapture.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkCapture.AutoCheck = False
        Me.chkCapture.Font = New System.Drawing.Font("Webdings", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.chkCapture.ForeColor = System.Drawing.Color.Red
        Me.chkCapture.Location = New System.Drawing.Point(335, 12)
        Me.chkCapture.Name = "chkCapture"
        Me.chkCapture.Size = New System.Drawing.Size(94, 55)
        Me.chkCapture.TabIndex = 9
        Me.chkCapture.Text = "="
        Me.chkCapture.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkCapture.UseVisualStyleBackColor = True
        '
        'lblNotice
        '
        Me.lblNotice.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblNotice.BackColor = System.Drawing.Color.Transparent
        Me.lblNotice.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNotice.ForeColor = System.Drawing.Color.DarkGreen
        Me.lblNotice.Location = New System.Drawing.Point(1, 25)
        Me.lblNotice.Margin = New System.Windows.Forms.Padding(3)
        Me.lblNotice.Name = "lblNotice"
        Me.lblNotice.Size = New System.Drawing.Size(326, 45)
        Me.lblNotice.TabIndex = 7
        Me.lblNotice.Text = "The orientation is calculated only when the sensor reports a change in L/P and P/L" & _
    " orientation and the 'Auto Update Data Report' is set to True."
        Me.lblNotice.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.Transparent
        Me.Panel5.Controls.Add(Me.chkShowBruteXYZValue)
        Me.Panel5.Controls.Add(Me.Label16)
        Me.Panel5.Controls.Add(Me.numAveragingNumbers)
        Me.Panel5.Controls.Add(Me.chkAverageXYZValues)
        Me.Panel5.Controls.Add(Me.btnSetAutoUpdateDataReport)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(3, 215)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(432, 61)
        Me.Panel5.TabIndex = 4
        '
        'chkShowBruteXYZValue
        '
        Me.chkShowBruteXYZValue.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkShowBruteXYZValue.Location = New System.Drawing.Point(235, 3)
        Me.chkShowBruteXYZValue.Name = "chkShowBruteXYZValue"
        Me.chkShowBruteXYZValue.Size = New System.Drawing.Size(94, 55)
        Me.chkShowBruteXYZValue.TabIndex = 3
        Me.chkShowBruteXYZValue.Text = "Show Brute X/Y/Z Value"
        Me.chkShowBruteXYZValue.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkShowBruteXYZValue.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(203, 22)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(19, 13)
        Me.Label16.TabIndex = 2
        Me.Label16.Text = "(n)"
        '
        'numAveragingNumbers
        '
        Me.numAveragingNumbers.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numAveragingNumbers.Location = New System.Drawing.Point(103, 8)
        Me.numAveragingNumbers.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.numAveragingNumbers.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.numAveragingNumbers.Name = "numAveragingNumbers"
        Me.numAveragingNumbers.ReadOnly = True
        Me.numAveragingNumbers.Size = New System.Drawing.Size(94, 44)
        Me.numAveragingNumbers.TabIndex = 1
        Me.numAveragingNumbers.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numAveragingNumbers.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'chkAverageXYZValues
        '
        Me.chkAverageXYZValues.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkAverageXYZValues.Location = New System.Drawing.Point(3, 3)
        Me.chkAverageXYZValues.Name = "chkAverageXYZValues"
        Me.chkAverageXYZValues.Size = New System.Drawing.Size(94, 55)
        Me.chkAverageXYZValues.TabIndex = 0
        Me.chkAverageXYZValues.Text = "Average X/Y/Z Values"
        Me.chkAverageXYZValues.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkAverageXYZValues.UseVisualStyleBackColor = True
        '
        'btnSetAutoUpdateDataReport
        '
        Me.btnSetAutoUpdateDataReport.Location = New System.Drawing.Point(335, 3)
        Me.btnSetAutoUpdateDataReport.Name = "btnSetAutoUpdateDataReport"
        Me.btnSetAutoUpdateDataReport.Size = New System.Drawing.Size(94, 55)
        Me.btnSetAutoUpdateDataReport.TabIndex = 4
        Me.btnSetAutoUpdateDataReport.Text = "Set 'Auto Update Data Report' to True"
        Me.btnSetAutoUpdateDataReport.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Transparent
        Me.Panel4.Controls.Add(Me.radMinZ)
        Me.Panel4.Controls.Add(Me.radMaxZ)
        Me.Panel4.Controls.Add(Me.TrackBarZ)
        Me.Panel4.Controls.Add(Me.label3)
        Me.Panel4.Controls.Add(Me.txtAccelZ)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Location = New System.Drawing.Point(3, 169)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(432, 46)
        Me.Panel4.TabIndex = 3
        '
        'radMinZ
        '
        Me.radMinZ.Appearance = System.Windows.Forms.Appearance.Button
        Me.radMinZ.AutoCheck = False
        Me.radMinZ.Image = CType(resources.GetObject("radMinZ.Image"), System.Drawing.Image)
        Me.radMinZ.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.radMinZ.Location = New System.Drawing.Point(79, 7)
        Me.radMinZ.Name = "radMinZ"
        Me.radMinZ.Size = New System.Drawing.Size(45, 32)
        Me.radMinZ.TabIndex = 2
        Me.radMinZ.TabStop = True
        Me.radMinZ.Text = "MIN"
        Me.radMinZ.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.radMinZ.UseVisualStyleBackColor = True
        '
        'radMaxZ
        '
        Me.radMaxZ.Appearance = System.Windows.Forms.Appearance.Button
        Me.radMaxZ.AutoCheck = False
        Me.radMaxZ.Image = CType(resources.GetObject("radMaxZ.Image"), System.Drawing.Image)
        Me.radMaxZ.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.radMaxZ.Location = New System.Drawing.Point(382, 7)
        Me.radMaxZ.Name = "radMaxZ"
        Me.radMaxZ.Size = New System.Drawing.Size(45, 32)
        Me.radMaxZ.TabIndex = 4
        Me.radMaxZ.TabStop = True
        Me.radMaxZ.Text = "MAX"
        Me.radMaxZ.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.radMaxZ.UseVisualStyleBackColor = True
        '
        'label3
        '
        Me.label3.AutoSize = True
        Me.label3.Location = New System.Drawing.Point(3, 17)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(17, 13)
        Me.label3.TabIndex = 0
        Me.label3.Text = "Z:"
        '
        'txtAccelZ
        '
        Me.txtAccelZ.BackColor = System.Drawing.SystemColors.Window
        Me.txtAccelZ.Location = New System.Drawing.Point(23, 14)
        Me.txtAccelZ.Name = "txtAccelZ"
        Me.txtAccelZ.ReadOnly = True
        Me.txtAccelZ.Size = New System.Drawing.Size(50, 20)
        Me.txtAccelZ.TabIndex = 1
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.Controls.Add(Me.radMinY)
        Me.Panel3.Controls.Add(Me.radMaxY)
        Me.Panel3.Controls.Add(Me.TrackBarY)
        Me.Panel3.Controls.Add(Me.label2)
        Me.Panel3.Controls.Add(Me.txtAccelY)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(3, 123)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(432, 46)
        Me.Panel3.TabIndex = 2
        '
        'radMinY
        '
        Me.radMinY.Appearance = System.Windows.Forms.Appearance.Button
        Me.radMinY.AutoCheck = False
        Me.radMinY.Image = CType(resources.GetObject("radMinY.Image"), System.Drawing.Image)
        Me.radMinY.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.radMinY.Location = New System.Drawing.Point(79, 7)
        Me.radMinY.Name = "radMinY"
        Me.radMinY.Size = New System.Drawing.Size(45, 32)
        Me.radMinY.TabIndex = 2
        Me.radMinY.TabStop = True
        Me.radMinY.Text = "MIN"
        Me.radMinY.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.radMinY.UseVisualStyleBackColor = True
        '
        'radMaxY
        '
        Me.radMaxY.Appearance = System.Windows.Forms.Appearance.Button
        Me.radMaxY.AutoCheck = False
        Me.radMaxY.Image = CType(resources.GetObject("radMaxY.Image"), System.Drawing.Image)
        Me.radMaxY.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.radMaxY.Location = New System.Drawing.Point(382, 7)
        Me.radMaxY.Name = "radMaxY"
        Me.radMaxY.Size = New System.Drawing.Size(45, 32)
        Me.radMaxY.TabIndex = 4
        Me.radMaxY.TabStop = True
        Me.radMaxY.Text = "MAX"
        Me.radMaxY.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.radMaxY.UseVisualStyleBackColor = True
        '
        'label2
        '
        Me.label2.AutoSize = True
        Me.label2.Location = New System.Drawing.Point(3, 17)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(17, 13)
        Me.label2.TabIndex = 0
        Me.label2.Text = "Y:"
        '
        'txtAccelY
        '
        Me.txtAccelY.BackColor = System.Drawing.SystemColors.Window
        Me.txtAccelY.Location = New System.Drawing.Point(23, 14)
        Me.txtAccelY.Name = "txtAccelY"
        Me.txtAccelY.ReadOnly = True
        Me.txtAccelY.Size = New System.Drawing.Size(50, 20)
        Me.txtAccelY.TabIndex = 1
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.TrackBarX)
        Me.Panel2.Controls.Add(Me.label1)
        Me.Panel2.Controls.Add(Me.txtAccelX)
        Me.Panel2.Controls.Add(Me.radMinX)
        Me.Panel2.Controls.Add(Me.radMaxX)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(3, 77)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(432, 46)
        Me.Panel2.TabIndex = 1
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.Location = New System.Drawing.Point(3, 17)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(17, 13)
        Me.label1.TabIndex = 0
        Me.label1.Text = "X:"
        '
        'txtAccelX
        '
        Me.txtAccelX.BackColor = System.Drawing.SystemColors.Window
        Me.txtAccelX.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAccelX.Location = New System.Drawing.Point(23, 14)
        Me.txtAccelX.Name = "txtAccelX"
        Me.txtAccelX.ReadOnly = True
        Me.txtAccelX.Size = New System.Drawing.Size(50, 20)
        Me.txtAccelX.TabIndex = 1
        '
        'radMinX
        '
        Me.radMinX.Appearance = System.Windows.Forms.Appearance.Button
        Me.radMinX.AutoCheck = False
        Me.radMinX.Image = Global.AlviRa.SolverenSensors.My.Resources.Resources.Unlocked
        Me.radMinX.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.radMinX.Location = New System.Drawing.Point(79, 7)
        Me.radMinX.Name = "radMinX"
        Me.radMinX.Size = New System.Drawing.Size(45, 32)
        Me.radMinX.TabIndex = 2
        Me.radMinX.TabStop = True
        Me.radMinX.Text = "MIN"
        Me.radMinX.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.radMinX.UseVisualStyleBackColor = True
        '
        'radMaxX
        '
        Me.radMaxX.Appearance = System.Windows.Forms.Appearance.Button
        Me.radMaxX.AutoCheck = False
        Me.radMaxX.Image = CType(resources.GetObject("radMaxX.Image"), System.Drawing.Image)
        Me.radMaxX.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.radMaxX.Location = New System.Drawing.Point(382, 7)
        Me.radMaxX.Name = "radMaxX"
        Me.radMaxX.Size = New System.Drawing.Size(45, 32)
        Me.radMaxX.TabIndex = 4
        Me.radMaxX.TabStop = True
        Me.radMaxX.Text = "MAX"
        Me.radMaxX.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.radMaxX.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.lblClickToReset)
        Me.Panel1.Controls.Add(Me.lblSensorButtonState)
        Me.Panel1.Controls.Add(Me.btnSetReportInterval)
        Me.Panel1.Controls.Add(Me.chkPollAccelerometerData)
        Me.Panel1.Controls.Add(Me.lblMs)
        Me.Panel1.Controls.Add(Me.numPollIntervalValue)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(3, 16)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(432, 61)
        Me.Panel1.TabIndex = 0
        '
        'lblClickToReset
        '
        Me.lblClickToReset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblClickToReset.Location = New System.Drawing.Point(350, 44)
        Me.lblClickToReset.Name = "lblClickToReset"
        Me.lblClickToReset.Size = New System.Drawing.Size(79, 14)
        Me.lblClickToReset.TabIndex = 5
        Me.lblClickToReset.Text = "Click to Reset"
        Me.lblClickToReset.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblClickToReset.Visible = False
        '
        'lblSensorButtonState
        '
        Me.lblSensorButtonState.BackColor = System.Drawing.SystemColors.Control
        Me.lblSensorButtonState.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSensorButtonState.Location = New System.Drawing.Point(350, 3)
        Me.lblSensorButtonState.Name = "lblSensorButtonState"
        Me.lblSensorButtonState.Size = New System.Drawing.Size(77, 41)
        Me.lblSensorButtonState.TabIndex = 4
        Me.lblSensorButtonState.Text = "Hotkey State"
        Me.lblSensorButtonState.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnSetReportInterval
        '
        Me.btnSetReportInterval.Location = New System.Drawing.Point(250, 3)
        Me.btnSetReportInterval.Name = "btnSetReportInterval"
        Me.btnSetReportInterval.Size = New System.Drawing.Size(94, 55)
        Me.btnSetReportInterval.TabIndex = 3
        Me.btnSetReportInterval.Text = "Set 'Report Interval' to (ms)"
        Me.btnSetReportInterval.UseVisualStyleBackColor = True
        '
        'chkPollAccelerometerData
        '
        Me.chkPollAccelerometerData.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkPollAccelerometerData.Location = New System.Drawing.Point(3, 3)
        Me.chkPollAccelerometerData.Name = "chkPollAccelerometerData"
        Me.chkPollAccelerometerData.Size = New System.Drawing.Size(94, 55)
        Me.chkPollAccelerometerData.TabIndex = 0
        Me.chkPollAccelerometerData.Text = "Poll Accelerometer Data with:"
        Me.chkPollAccelerometerData.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkPollAccelerometerData.UseVisualStyleBackColor = True
        '
        'lblMs
        '
        Me.lblMs.Location = New System.Drawing.Point(201, 3)
        Me.lblMs.Name = "lblMs"
        Me.lblMs.Size = New System.Drawing.Size(51, 51)
        Me.lblMs.TabIndex = 2
        Me.lblMs.Text = "ms interval timer"
        Me.lblMs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'numPollIntervalValue
        '
        Me.numPollIntervalValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numPollIntervalValue.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numPollIntervalValue.Location = New System.Drawing.Point(101, 8)
        Me.numPollIntervalValue.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.numPollIntervalValue.Name = "numPollIntervalValue"
        Me.numPollIntervalValue.ReadOnly = True
        Me.numPollIntervalValue.Size = New System.Drawing.Size(94, 44)
        Me.numPollIntervalValue.TabIndex = 1
        Me.numPollIntervalValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "txt"
        Me.SaveFileDialog1.Filter = "Fichiers texte (*.txt)|*.txt|Tous les fichiers (*.*)|*.*"
        Me.SaveFileDialog1.OverwritePrompt = False
        Me.SaveFileDialog1.Title = "Save capture file as"
        '
        'tmrCaptureOn
        '
        Me.tmrCaptureOn.Interval = 1000
        '
        'tmrCaptureOff
        '
        Me.tmrCaptureOff.Interval = 500
        '
        'TrackBarZ
        '
        Me.TrackBarZ.AutoSize = False
        Me.TrackBarZ.Enabled = False
        Me.TrackBarZ.Location = New System.Drawing.Point(130, 3)
        Me.TrackBarZ.Maximum = 255
        Me.TrackBarZ.Minimum = -255
        Me.TrackBarZ.Name = "TrackBarZ"
        Me.TrackBarZ.Size = New System.Drawing.Size(248, 40)
        Me.TrackBarZ.TabIndex = 3
        Me.TrackBarZ.TabStop = False
        Me.TrackBarZ.TickFrequency = 0
        Me.TrackBarZ.TickStyle = System.Windows.Forms.TickStyle.Both
        '
        'TrackBarY
        '
        Me.TrackBarY.AutoSize = False
        Me.TrackBarY.Enabled = False
        Me.TrackBarY.Location = New System.Drawing.Point(130, 3)
        Me.TrackBarY.Maximum = 255
        Me.TrackBarY.Minimum = -255
        Me.TrackBarY.Name = "TrackBarY"
        Me.TrackBarY.Size = New System.Drawing.Size(248, 40)
        Me.TrackBarY.TabIndex = 3
        Me.TrackBarY.TabStop = False
        Me.TrackBarY.TickFrequency = 0
        Me.TrackBarY.TickStyle = System.Windows.Forms.TickStyle.Both
        '
        'TrackBarX
        '
        Me.TrackBarX.AutoSize = False
        Me.TrackBarX.Enabled = False
        Me.TrackBarX.Location = New System.Drawing.Point(130, 3)
        Me.TrackBarX.Maximum = 255
        Me.TrackBarX.Minimum = -255
        Me.TrackBarX.Name = "TrackBarX"
        Me.TrackBarX.Size = New System.Drawing.Size(248, 40)
        Me.TrackBarX.TabIndex = 3
        Me.TrackBarX.TabStop = False
        Me.TrackBarX.TickFrequency = 0
        Me.TrackBarX.TickStyle = System.Windows.Forms.TickStyle.Both
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(909, 403)
        Me.Controls.Add(Me.FlowLayoutPanel)
        Me.Controls.Add(Me.StatusStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Form1"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.FlowLayoutPanel.ResumeLayout(False)
        Me.FlowLayoutPanel.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.picInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.numAveragingNumbers, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        CType(Me.numPollIntervalValue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBarZ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBarY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBarX, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private label1 As System.Windows.Forms.Label
    Private label2 As System.Windows.Forms.Label
    Private label3 As System.Windows.Forms.Label
    Friend WithEvents txtAccelX As System.Windows.Forms.TextBox
    Friend WithEvents txtAccelY As System.Windows.Forms.TextBox
    Friend WithEvents txtAccelZ As System.Windows.Forms.TextBox
    Private WithEvents lblMs As System.Windows.Forms.Label
    Private WithEvents numPollIntervalValue As System.Windows.Forms.NumericUpDown
    Private WithEvents chkPollAccelerometerData As System.Windows.Forms.CheckBox
    Private WithEvents tmrPollAccelerometer3D As System.Windows.Forms.Timer
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Private WithEvents Label12 As System.Windows.Forms.Label
    Private WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtSensorCategoryId As System.Windows.Forms.TextBox
    Friend WithEvents txtSensorTypeId As System.Windows.Forms.TextBox
    Friend WithEvents txtSensorSensorId As System.Windows.Forms.TextBox
    Friend WithEvents txtSensorSerialNumber As System.Windows.Forms.TextBox
    Friend WithEvents txtSensorModel As System.Windows.Forms.TextBox
    Friend WithEvents txtSensorManufacturer As System.Windows.Forms.TextBox
    Friend WithEvents txtSensorFriendlyName As System.Windows.Forms.TextBox
    Friend WithEvents txtSensorDescription As System.Windows.Forms.TextBox
    Friend WithEvents txtSensorMinimumReportInterval As System.Windows.Forms.TextBox
    Friend WithEvents txtSensorState As System.Windows.Forms.TextBox
    Private WithEvents lblOrientation As System.Windows.Forms.Label
    Friend WithEvents txtAutoUpdateDataReport As System.Windows.Forms.TextBox
    Private WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtReportInterval As System.Windows.Forms.TextBox
    Private WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents btnSetReportInterval As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents btnSetAutoUpdateDataReport As System.Windows.Forms.Button
    Friend WithEvents btnActivateSensor As System.Windows.Forms.Button
    Friend WithEvents FlowLayoutPanel As System.Windows.Forms.FlowLayoutPanel
    Private WithEvents chkAverageXYZValues As System.Windows.Forms.CheckBox
    Private WithEvents numAveragingNumbers As System.Windows.Forms.NumericUpDown
    Private WithEvents Label16 As System.Windows.Forms.Label
    Private WithEvents chkShowBruteXYZValue As System.Windows.Forms.CheckBox
    Private WithEvents lblNotice As System.Windows.Forms.Label
    Private WithEvents lblCurrentOrientation As System.Windows.Forms.Label
    Friend WithEvents picInfo As System.Windows.Forms.PictureBox
    Friend WithEvents radMaxX As System.Windows.Forms.RadioButton
    Friend WithEvents radMinX As System.Windows.Forms.RadioButton
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents radMinZ As System.Windows.Forms.RadioButton
    Friend WithEvents radMaxZ As System.Windows.Forms.RadioButton
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents radMinY As System.Windows.Forms.RadioButton
    Friend WithEvents radMaxY As System.Windows.Forms.RadioButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Private WithEvents lblSensorButtonState As System.Windows.Forms.Label
    Private WithEvents lblClickToReset As System.Windows.Forms.Label
    Friend WithEvents TrackBarZ As FusionTrackBar
    Friend WithEvents TrackBarY As FusionTrackBar
    Friend WithEvents TrackBarX As FusionTrackBar
    Private WithEvents chkCapture As System.Windows.Forms.CheckBox
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents tmrCaptureOn As System.Windows.Forms.Timer
    Friend WithEvents tmrCaptureOff As System.Windows.Forms.Timer

End Class
