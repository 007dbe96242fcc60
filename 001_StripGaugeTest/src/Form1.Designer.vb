<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim MySettings1 As My.MySettings = New My.MySettings()
        Dim MySettings2 As My.MySettings = New My.MySettings()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Label8 = New System.Windows.Forms.Label
        Me.TxtValue = New System.Windows.Forms.TextBox
        Me.trackBarValue = New System.Windows.Forms.TrackBar
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtRedZone = New System.Windows.Forms.TextBox
        Me.TrackBarRedZone = New System.Windows.Forms.TrackBar
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtRange = New System.Windows.Forms.TextBox
        Me.TrackBarRange = New System.Windows.Forms.TrackBar
        Me.txtRangeOffset = New System.Windows.Forms.TextBox
        Me.TrackBarRangeOffset = New System.Windows.Forms.TrackBar
        Me.cmdBackColor = New System.Windows.Forms.Button
        Me.cmdTickColor = New System.Windows.Forms.Button
        Me.cmdPointerColor = New System.Windows.Forms.Button
        Me.cmdRedzone = New System.Windows.Forms.Button
        Me.cmdForecolor = New System.Windows.Forms.Button
        Me.nudSubTickSize = New System.Windows.Forms.NumericUpDown
        Me.Label5 = New System.Windows.Forms.Label
        Me.nudPointerWidth = New System.Windows.Forms.NumericUpDown
        Me.Label15 = New System.Windows.Forms.Label
        Me.nudPointerEnd = New System.Windows.Forms.NumericUpDown
        Me.Label10 = New System.Windows.Forms.Label
        Me.nudPointerStart = New System.Windows.Forms.NumericUpDown
        Me.Label14 = New System.Windows.Forms.Label
        Me.nudTickWidth = New System.Windows.Forms.NumericUpDown
        Me.Label12 = New System.Windows.Forms.Label
        Me.nudTickEnd = New System.Windows.Forms.NumericUpDown
        Me.Label20 = New System.Windows.Forms.Label
        Me.nudTickStart = New System.Windows.Forms.NumericUpDown
        Me.Label4 = New System.Windows.Forms.Label
        Me.nudSubTicks = New System.Windows.Forms.NumericUpDown
        Me.Label21 = New System.Windows.Forms.Label
        Me.nudTickTextTop = New System.Windows.Forms.NumericUpDown
        Me.cmdFont = New System.Windows.Forms.Button
        Me.cmdTickFont = New System.Windows.Forms.Button
        Me.Label9 = New System.Windows.Forms.Label
        Me.nudTickMarks = New System.Windows.Forms.NumericUpDown
        Me.Label7 = New System.Windows.Forms.Label
        Me.chkTransparent = New System.Windows.Forms.CheckBox
        Me.chkRedZoneMarker = New System.Windows.Forms.CheckBox
        Me.nudPanelTop = New System.Windows.Forms.NumericUpDown
        Me.Label1 = New System.Windows.Forms.Label
        Me.nudPanelHeight = New System.Windows.Forms.NumericUpDown
        Me.Label6 = New System.Windows.Forms.Label
        Me.nudPanelWidth = New System.Windows.Forms.NumericUpDown
        Me.Label13 = New System.Windows.Forms.Label
        Me.cmdBackSecondaryColor = New System.Windows.Forms.Button
        Me.cmdRefresh = New System.Windows.Forms.Button
        Me.nudTextTop = New System.Windows.Forms.NumericUpDown
        Me.Label16 = New System.Windows.Forms.Label
        Me.FontDialog1 = New System.Windows.Forms.FontDialog
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.chkTextValue = New System.Windows.Forms.CheckBox
        Me.txtCtrlText = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.cmdPointerImage = New System.Windows.Forms.Button
        Me.lbxPointerEndCap = New System.Windows.Forms.ComboBox
        Me.lbxShading = New System.Windows.Forms.ComboBox
        Me.lbxBorderStyle = New System.Windows.Forms.ComboBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.lbxPointerStyle = New System.Windows.Forms.ComboBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.lbxPatternStyle = New System.Windows.Forms.ComboBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.StripGauge1 = New StripGauge.StripGauge
        Me.StripGauge2 = New StripGauge.StripGauge
        CType(Me.trackBarValue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBarRedZone, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBarRange, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBarRangeOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSubTickSize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPointerWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPointerEnd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPointerStart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudTickWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudTickEnd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudTickStart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSubTicks, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudTickTextTop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudTickMarks, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPanelTop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPanelHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPanelWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudTextTop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(224, 113)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(34, 13)
        Me.Label8.TabIndex = 38
        Me.Label8.Text = "&Value"
        '
        'TxtValue
        '
        Me.TxtValue.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtValue.Location = New System.Drawing.Point(296, 113)
        Me.TxtValue.Name = "TxtValue"
        Me.TxtValue.ReadOnly = True
        Me.TxtValue.Size = New System.Drawing.Size(51, 20)
        Me.TxtValue.TabIndex = 39
        '
        'trackBarValue
        '
        Me.trackBarValue.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.trackBarValue.LargeChange = 100
        Me.trackBarValue.Location = New System.Drawing.Point(224, 129)
        Me.trackBarValue.Maximum = 500
        Me.trackBarValue.Minimum = -50
        Me.trackBarValue.Name = "trackBarValue"
        Me.trackBarValue.Size = New System.Drawing.Size(120, 45)
        Me.trackBarValue.TabIndex = 37
        Me.trackBarValue.TickFrequency = 100
        Me.trackBarValue.Value = 1
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(353, 113)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(55, 13)
        Me.Label3.TabIndex = 42
        Me.Label3.Text = "Red Zone"
        '
        'txtRedZone
        '
        Me.txtRedZone.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRedZone.Location = New System.Drawing.Point(429, 113)
        Me.txtRedZone.Name = "txtRedZone"
        Me.txtRedZone.ReadOnly = True
        Me.txtRedZone.Size = New System.Drawing.Size(51, 20)
        Me.txtRedZone.TabIndex = 43
        '
        'TrackBarRedZone
        '
        Me.TrackBarRedZone.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TrackBarRedZone.LargeChange = 10
        Me.TrackBarRedZone.Location = New System.Drawing.Point(356, 129)
        Me.TrackBarRedZone.Maximum = 500
        Me.TrackBarRedZone.Minimum = -100
        Me.TrackBarRedZone.Name = "TrackBarRedZone"
        Me.TrackBarRedZone.Size = New System.Drawing.Size(124, 45)
        Me.TrackBarRedZone.TabIndex = 41
        Me.TrackBarRedZone.TickFrequency = 100
        Me.TrackBarRedZone.Value = 200
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(224, 177)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(39, 13)
        Me.Label2.TabIndex = 44
        Me.Label2.Text = "&Range"
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(325, 177)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(35, 13)
        Me.Label11.TabIndex = 47
        Me.Label11.Text = "Offset"
        '
        'txtRange
        '
        Me.txtRange.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRange.Location = New System.Drawing.Point(268, 174)
        Me.txtRange.Name = "txtRange"
        Me.txtRange.ReadOnly = True
        Me.txtRange.Size = New System.Drawing.Size(51, 20)
        Me.txtRange.TabIndex = 46
        '
        'TrackBarRange
        '
        Me.TrackBarRange.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TrackBarRange.LargeChange = 100
        Me.TrackBarRange.Location = New System.Drawing.Point(224, 200)
        Me.TrackBarRange.Maximum = 1000
        Me.TrackBarRange.Minimum = -100
        Me.TrackBarRange.Name = "TrackBarRange"
        Me.TrackBarRange.Size = New System.Drawing.Size(89, 45)
        Me.TrackBarRange.TabIndex = 45
        Me.TrackBarRange.TickFrequency = 100
        Me.TrackBarRange.Value = 350
        '
        'txtRangeOffset
        '
        Me.txtRangeOffset.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRangeOffset.Location = New System.Drawing.Point(366, 174)
        Me.txtRangeOffset.Name = "txtRangeOffset"
        Me.txtRangeOffset.ReadOnly = True
        Me.txtRangeOffset.Size = New System.Drawing.Size(57, 20)
        Me.txtRangeOffset.TabIndex = 49
        '
        'TrackBarRangeOffset
        '
        Me.TrackBarRangeOffset.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TrackBarRangeOffset.LargeChange = 10
        Me.TrackBarRangeOffset.Location = New System.Drawing.Point(325, 199)
        Me.TrackBarRangeOffset.Maximum = 100
        Me.TrackBarRangeOffset.Minimum = -100
        Me.TrackBarRangeOffset.Name = "TrackBarRangeOffset"
        Me.TrackBarRangeOffset.Size = New System.Drawing.Size(98, 45)
        Me.TrackBarRangeOffset.TabIndex = 48
        Me.TrackBarRangeOffset.TickFrequency = 50
        Me.TrackBarRangeOffset.Value = 1
        '
        'cmdBackColor
        '
        Me.cmdBackColor.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdBackColor.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cmdBackColor.FlatAppearance.BorderSize = 2
        Me.cmdBackColor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBackColor.Location = New System.Drawing.Point(429, 298)
        Me.cmdBackColor.Name = "cmdBackColor"
        Me.cmdBackColor.Size = New System.Drawing.Size(68, 23)
        Me.cmdBackColor.TabIndex = 83
        Me.cmdBackColor.Text = "BackColor"
        Me.cmdBackColor.UseVisualStyleBackColor = True
        '
        'cmdTickColor
        '
        Me.cmdTickColor.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdTickColor.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cmdTickColor.FlatAppearance.BorderSize = 2
        Me.cmdTickColor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdTickColor.Location = New System.Drawing.Point(429, 273)
        Me.cmdTickColor.Name = "cmdTickColor"
        Me.cmdTickColor.Size = New System.Drawing.Size(68, 23)
        Me.cmdTickColor.TabIndex = 82
        Me.cmdTickColor.Text = "TickMarks"
        Me.cmdTickColor.UseVisualStyleBackColor = True
        '
        'cmdPointerColor
        '
        Me.cmdPointerColor.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdPointerColor.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cmdPointerColor.FlatAppearance.BorderSize = 2
        Me.cmdPointerColor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdPointerColor.Location = New System.Drawing.Point(429, 248)
        Me.cmdPointerColor.Name = "cmdPointerColor"
        Me.cmdPointerColor.Size = New System.Drawing.Size(68, 23)
        Me.cmdPointerColor.TabIndex = 81
        Me.cmdPointerColor.Text = "Pointer"
        Me.cmdPointerColor.UseVisualStyleBackColor = True
        '
        'cmdRedzone
        '
        Me.cmdRedzone.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdRedzone.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cmdRedzone.FlatAppearance.BorderSize = 2
        Me.cmdRedzone.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdRedzone.Location = New System.Drawing.Point(429, 223)
        Me.cmdRedzone.Name = "cmdRedzone"
        Me.cmdRedzone.Size = New System.Drawing.Size(68, 23)
        Me.cmdRedzone.TabIndex = 80
        Me.cmdRedzone.Text = "RedZone"
        Me.cmdRedzone.UseVisualStyleBackColor = True
        '
        'cmdForecolor
        '
        Me.cmdForecolor.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdForecolor.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cmdForecolor.FlatAppearance.BorderSize = 2
        Me.cmdForecolor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdForecolor.Location = New System.Drawing.Point(429, 171)
        Me.cmdForecolor.Name = "cmdForecolor"
        Me.cmdForecolor.Size = New System.Drawing.Size(68, 23)
        Me.cmdForecolor.TabIndex = 79
        Me.cmdForecolor.Text = "Text"
        Me.cmdForecolor.UseVisualStyleBackColor = True
        '
        'nudSubTickSize
        '
        Me.nudSubTickSize.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nudSubTickSize.Location = New System.Drawing.Point(432, 388)
        Me.nudSubTickSize.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.nudSubTickSize.Minimum = New Decimal(New Integer() {200, 0, 0, -2147483648})
        Me.nudSubTickSize.Name = "nudSubTickSize"
        Me.nudSubTickSize.Size = New System.Drawing.Size(52, 20)
        Me.nudSubTickSize.TabIndex = 120
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(426, 371)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(61, 13)
        Me.Label5.TabIndex = 119
        Me.Label5.Text = "S-Tick Size"
        '
        'nudPointerWidth
        '
        Me.nudPointerWidth.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nudPointerWidth.Location = New System.Drawing.Point(368, 299)
        Me.nudPointerWidth.Maximum = New Decimal(New Integer() {101, 0, 0, 0})
        Me.nudPointerWidth.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.nudPointerWidth.Name = "nudPointerWidth"
        Me.nudPointerWidth.Size = New System.Drawing.Size(52, 20)
        Me.nudPointerWidth.TabIndex = 118
        '
        'Label15
        '
        Me.Label15.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(362, 282)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(51, 13)
        Me.Label15.TabIndex = 117
        Me.Label15.Text = "Ptr Width"
        '
        'nudPointerEnd
        '
        Me.nudPointerEnd.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nudPointerEnd.Location = New System.Drawing.Point(302, 299)
        Me.nudPointerEnd.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.nudPointerEnd.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.nudPointerEnd.Name = "nudPointerEnd"
        Me.nudPointerEnd.Size = New System.Drawing.Size(52, 20)
        Me.nudPointerEnd.TabIndex = 116
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(296, 282)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(62, 13)
        Me.Label10.TabIndex = 115
        Me.Label10.Text = "Pointer End"
        '
        'nudPointerStart
        '
        Me.nudPointerStart.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nudPointerStart.Location = New System.Drawing.Point(230, 299)
        Me.nudPointerStart.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.nudPointerStart.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.nudPointerStart.Name = "nudPointerStart"
        Me.nudPointerStart.Size = New System.Drawing.Size(52, 20)
        Me.nudPointerStart.TabIndex = 114
        '
        'Label14
        '
        Me.Label14.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(227, 282)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(65, 13)
        Me.Label14.TabIndex = 113
        Me.Label14.Text = "Pointer Start"
        '
        'nudTickWidth
        '
        Me.nudTickWidth.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nudTickWidth.Location = New System.Drawing.Point(368, 342)
        Me.nudTickWidth.Maximum = New Decimal(New Integer() {101, 0, 0, 0})
        Me.nudTickWidth.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.nudTickWidth.Name = "nudTickWidth"
        Me.nudTickWidth.Size = New System.Drawing.Size(52, 20)
        Me.nudTickWidth.TabIndex = 112
        '
        'Label12
        '
        Me.Label12.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(362, 325)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(59, 13)
        Me.Label12.TabIndex = 111
        Me.Label12.Text = "Tick Width"
        '
        'nudTickEnd
        '
        Me.nudTickEnd.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nudTickEnd.Location = New System.Drawing.Point(302, 342)
        Me.nudTickEnd.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.nudTickEnd.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.nudTickEnd.Name = "nudTickEnd"
        Me.nudTickEnd.Size = New System.Drawing.Size(52, 20)
        Me.nudTickEnd.TabIndex = 110
        '
        'Label20
        '
        Me.Label20.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(296, 325)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(50, 13)
        Me.Label20.TabIndex = 109
        Me.Label20.Text = "Tick End"
        '
        'nudTickStart
        '
        Me.nudTickStart.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nudTickStart.Location = New System.Drawing.Point(230, 342)
        Me.nudTickStart.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.nudTickStart.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.nudTickStart.Name = "nudTickStart"
        Me.nudTickStart.Size = New System.Drawing.Size(52, 20)
        Me.nudTickStart.TabIndex = 108
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(227, 325)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 13)
        Me.Label4.TabIndex = 107
        Me.Label4.Text = "Tick Start"
        '
        'nudSubTicks
        '
        Me.nudSubTicks.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nudSubTicks.Location = New System.Drawing.Point(370, 388)
        Me.nudSubTicks.Name = "nudSubTicks"
        Me.nudSubTicks.Size = New System.Drawing.Size(52, 20)
        Me.nudSubTicks.TabIndex = 106
        '
        'Label21
        '
        Me.Label21.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(364, 371)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(55, 13)
        Me.Label21.TabIndex = 105
        Me.Label21.Text = "Sub-Ticks"
        '
        'nudTickTextTop
        '
        Me.nudTickTextTop.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nudTickTextTop.Location = New System.Drawing.Point(435, 429)
        Me.nudTickTextTop.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.nudTickTextTop.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.nudTickTextTop.Name = "nudTickTextTop"
        Me.nudTickTextTop.Size = New System.Drawing.Size(52, 20)
        Me.nudTickTextTop.TabIndex = 104
        '
        'cmdFont
        '
        Me.cmdFont.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdFont.Location = New System.Drawing.Point(139, 381)
        Me.cmdFont.Name = "cmdFont"
        Me.cmdFont.Size = New System.Drawing.Size(82, 29)
        Me.cmdFont.TabIndex = 103
        Me.cmdFont.Text = "Text Font"
        Me.cmdFont.UseVisualStyleBackColor = True
        '
        'cmdTickFont
        '
        Me.cmdTickFont.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdTickFont.Location = New System.Drawing.Point(139, 416)
        Me.cmdTickFont.Name = "cmdTickFont"
        Me.cmdTickFont.Size = New System.Drawing.Size(82, 31)
        Me.cmdTickFont.TabIndex = 102
        Me.cmdTickFont.Text = "TickFont"
        Me.cmdTickFont.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(429, 410)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(60, 13)
        Me.Label9.TabIndex = 101
        Me.Label9.Text = "Tick T Top"
        '
        'nudTickMarks
        '
        Me.nudTickMarks.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nudTickMarks.Location = New System.Drawing.Point(432, 342)
        Me.nudTickMarks.Name = "nudTickMarks"
        Me.nudTickMarks.Size = New System.Drawing.Size(52, 20)
        Me.nudTickMarks.TabIndex = 123
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(426, 325)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(60, 13)
        Me.Label7.TabIndex = 122
        Me.Label7.Text = "Tick Marks"
        '
        'chkTransparent
        '
        Me.chkTransparent.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkTransparent.Location = New System.Drawing.Point(229, 370)
        Me.chkTransparent.Name = "chkTransparent"
        Me.chkTransparent.Size = New System.Drawing.Size(129, 17)
        Me.chkTransparent.TabIndex = 124
        Me.chkTransparent.Text = "&Transparent Pointer"
        Me.chkTransparent.UseVisualStyleBackColor = True
        '
        'chkRedZoneMarker
        '
        Me.chkRedZoneMarker.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkRedZoneMarker.AutoSize = True
        Me.chkRedZoneMarker.BackColor = System.Drawing.SystemColors.Control
        Me.chkRedZoneMarker.Location = New System.Drawing.Point(230, 397)
        Me.chkRedZoneMarker.Name = "chkRedZoneMarker"
        Me.chkRedZoneMarker.Size = New System.Drawing.Size(94, 17)
        Me.chkRedZoneMarker.TabIndex = 125
        Me.chkRedZoneMarker.Text = "&Zone Warning"
        Me.chkRedZoneMarker.UseVisualStyleBackColor = False
        '
        'nudPanelTop
        '
        Me.nudPanelTop.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nudPanelTop.Location = New System.Drawing.Point(368, 256)
        Me.nudPanelTop.Name = "nudPanelTop"
        Me.nudPanelTop.Size = New System.Drawing.Size(52, 20)
        Me.nudPanelTop.TabIndex = 131
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(362, 239)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 13)
        Me.Label1.TabIndex = 130
        Me.Label1.Text = "Panel Top"
        '
        'nudPanelHeight
        '
        Me.nudPanelHeight.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nudPanelHeight.Location = New System.Drawing.Point(302, 256)
        Me.nudPanelHeight.Name = "nudPanelHeight"
        Me.nudPanelHeight.Size = New System.Drawing.Size(52, 20)
        Me.nudPanelHeight.TabIndex = 129
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(296, 239)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(68, 13)
        Me.Label6.TabIndex = 128
        Me.Label6.Text = "Panel Height"
        '
        'nudPanelWidth
        '
        Me.nudPanelWidth.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nudPanelWidth.Location = New System.Drawing.Point(230, 256)
        Me.nudPanelWidth.Name = "nudPanelWidth"
        Me.nudPanelWidth.Size = New System.Drawing.Size(52, 20)
        Me.nudPanelWidth.TabIndex = 127
        '
        'Label13
        '
        Me.Label13.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(227, 239)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(65, 13)
        Me.Label13.TabIndex = 126
        Me.Label13.Text = "Panel Width"
        '
        'cmdBackSecondaryColor
        '
        Me.cmdBackSecondaryColor.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdBackSecondaryColor.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cmdBackSecondaryColor.FlatAppearance.BorderSize = 2
        Me.cmdBackSecondaryColor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBackSecondaryColor.Location = New System.Drawing.Point(429, 197)
        Me.cmdBackSecondaryColor.Name = "cmdBackSecondaryColor"
        Me.cmdBackSecondaryColor.Size = New System.Drawing.Size(68, 23)
        Me.cmdBackSecondaryColor.TabIndex = 132
        Me.cmdBackSecondaryColor.Text = "Shading"
        Me.cmdBackSecondaryColor.UseVisualStyleBackColor = True
        '
        'cmdRefresh
        '
        Me.cmdRefresh.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdRefresh.Location = New System.Drawing.Point(375, 457)
        Me.cmdRefresh.Name = "cmdRefresh"
        Me.cmdRefresh.Size = New System.Drawing.Size(116, 30)
        Me.cmdRefresh.TabIndex = 133
        Me.cmdRefresh.Text = "&Refresh"
        Me.cmdRefresh.UseVisualStyleBackColor = True
        '
        'nudTextTop
        '
        Me.nudTextTop.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nudTextTop.Location = New System.Drawing.Point(371, 430)
        Me.nudTextTop.Name = "nudTextTop"
        Me.nudTextTop.Size = New System.Drawing.Size(52, 20)
        Me.nudTextTop.TabIndex = 135
        '
        'Label16
        '
        Me.Label16.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(365, 411)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(50, 13)
        Me.Label16.TabIndex = 134
        Me.Label16.Text = "Text Top"
        '
        'Label17
        '
        Me.Label17.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(132, 163)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(84, 13)
        Me.Label17.TabIndex = 138
        Me.Label17.Text = "Pointer End Cap"
        '
        'Label18
        '
        Me.Label18.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(132, 250)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(72, 13)
        Me.Label18.TabIndex = 139
        Me.Label18.Text = "Shading Style"
        '
        'chkTextValue
        '
        Me.chkTextValue.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkTextValue.Location = New System.Drawing.Point(230, 425)
        Me.chkTextValue.Name = "chkTextValue"
        Me.chkTextValue.Size = New System.Drawing.Size(100, 17)
        Me.chkTextValue.TabIndex = 141
        Me.chkTextValue.Text = "&Value as Text"
        Me.chkTextValue.UseVisualStyleBackColor = True
        '
        'txtCtrlText
        '
        Me.txtCtrlText.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCtrlText.Location = New System.Drawing.Point(230, 452)
        Me.txtCtrlText.Name = "txtCtrlText"
        Me.txtCtrlText.Size = New System.Drawing.Size(124, 20)
        Me.txtCtrlText.TabIndex = 142
        '
        'Label19
        '
        Me.Label19.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(139, 456)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(64, 13)
        Me.Label19.TabIndex = 143
        Me.Label19.Text = "&Control Text"
        '
        'cmdPointerImage
        '
        Me.cmdPointerImage.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdPointerImage.Location = New System.Drawing.Point(139, 342)
        Me.cmdPointerImage.Name = "cmdPointerImage"
        Me.cmdPointerImage.Size = New System.Drawing.Size(82, 33)
        Me.cmdPointerImage.TabIndex = 144
        Me.cmdPointerImage.Text = "Pointer Image"
        Me.cmdPointerImage.UseVisualStyleBackColor = True
        '
        'lbxPointerEndCap
        '
        Me.lbxPointerEndCap.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbxPointerEndCap.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lbxPointerEndCap.FormattingEnabled = True
        Me.lbxPointerEndCap.Location = New System.Drawing.Point(139, 178)
        Me.lbxPointerEndCap.Name = "lbxPointerEndCap"
        Me.lbxPointerEndCap.Size = New System.Drawing.Size(82, 21)
        Me.lbxPointerEndCap.TabIndex = 146
        '
        'lbxShading
        '
        Me.lbxShading.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbxShading.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lbxShading.FormattingEnabled = True
        Me.lbxShading.Location = New System.Drawing.Point(139, 266)
        Me.lbxShading.Name = "lbxShading"
        Me.lbxShading.Size = New System.Drawing.Size(82, 21)
        Me.lbxShading.TabIndex = 147
        '
        'lbxBorderStyle
        '
        Me.lbxBorderStyle.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbxBorderStyle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lbxBorderStyle.FormattingEnabled = True
        Me.lbxBorderStyle.Location = New System.Drawing.Point(139, 311)
        Me.lbxBorderStyle.Name = "lbxBorderStyle"
        Me.lbxBorderStyle.Size = New System.Drawing.Size(82, 21)
        Me.lbxBorderStyle.TabIndex = 149
        '
        'Label22
        '
        Me.Label22.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(132, 295)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(61, 13)
        Me.Label22.TabIndex = 148
        Me.Label22.Text = "BorderStyle"
        '
        'lbxPointerStyle
        '
        Me.lbxPointerStyle.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbxPointerStyle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lbxPointerStyle.FormattingEnabled = True
        Me.lbxPointerStyle.Location = New System.Drawing.Point(139, 135)
        Me.lbxPointerStyle.Name = "lbxPointerStyle"
        Me.lbxPointerStyle.Size = New System.Drawing.Size(82, 21)
        Me.lbxPointerStyle.TabIndex = 152
        '
        'Label23
        '
        Me.Label23.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(134, 120)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(66, 13)
        Me.Label23.TabIndex = 151
        Me.Label23.Text = "Pointer Style"
        '
        'lbxPatternStyle
        '
        Me.lbxPatternStyle.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbxPatternStyle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lbxPatternStyle.FormattingEnabled = True
        Me.lbxPatternStyle.Location = New System.Drawing.Point(139, 223)
        Me.lbxPatternStyle.Name = "lbxPatternStyle"
        Me.lbxPatternStyle.Size = New System.Drawing.Size(82, 21)
        Me.lbxPatternStyle.TabIndex = 154
        '
        'Label24
        '
        Me.Label24.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(132, 207)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(65, 13)
        Me.Label24.TabIndex = 153
        Me.Label24.Text = "Strip Pattern"
        '
        'StripGauge1
        '
        Me.StripGauge1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StripGauge1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        MySettings1.BackColor = System.Drawing.SystemColors.Control
        MySettings1.BackSecondaryColor = System.Drawing.Color.Gray
        MySettings1.BorderStyle = StripGauge.StripGauge.BorderType.Thin
        MySettings1.BorderType = StripGauge.StripGauge.BorderType.Thin
        MySettings1.ForeColor = System.Drawing.SystemColors.ControlText
        MySettings1.PanelSize = New System.Drawing.Size(80, 80)
        MySettings1.PanelTop = 0
        MySettings1.PointerColor = System.Drawing.Color.Orange
        MySettings1.PointerEnd = 70
        MySettings1.PointerEndCap = System.Drawing.Drawing2D.LineCap.Flat
        MySettings1.PointerPattern = System.Drawing.Drawing2D.HatchStyle.Horizontal
        MySettings1.PointerStart = 40
        MySettings1.PointerStyle = StripGauge.StripGauge.PointerStyleType.Line
        MySettings1.PointerWidth = 2
        MySettings1.Range = 100.0!
        MySettings1.RangeOffset = 0.0!
        MySettings1.RedZone = 0.0!
        MySettings1.RedZoneColor = System.Drawing.Color.Red
        MySettings1.RedZoneMarker = False
        MySettings1.SettingsKey = ""
        MySettings1.Shading = StripGauge.StripGauge.ShadingType.CenterEdge
        MySettings1.SubTicks = 0
        MySettings1.SubTickSize = 50
        MySettings1.Text = "StripGauge1"
        MySettings1.TextFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        MySettings1.TextTop = 100
        MySettings1.TextValue = True
        MySettings1.TickColor = System.Drawing.Color.MediumBlue
        MySettings1.TickEnd = 100
        MySettings1.TickMarks = 10
        MySettings1.TickStart = 80
        MySettings1.TickTextFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        MySettings1.TickTextTop = 20
        MySettings1.TickWidth = 2
        Me.StripGauge1.BackSecondaryColor = MySettings1.BackSecondaryColor
        Me.StripGauge1.BorderStyle = My.MySettings.Default.BorderStyle
        MySettings2.BackColor = System.Drawing.SystemColors.Control
        MySettings2.BackSecondaryColor = System.Drawing.Color.Gray
        MySettings2.BorderStyle = StripGauge.StripGauge.BorderType.Thin
        MySettings2.BorderType = StripGauge.StripGauge.BorderType.Thin
        MySettings2.ForeColor = System.Drawing.SystemColors.ControlText
        MySettings2.PanelSize = New System.Drawing.Size(80, 80)
        MySettings2.PanelTop = 0
        MySettings2.PointerColor = System.Drawing.Color.Orange
        MySettings2.PointerEnd = 70
        MySettings2.PointerEndCap = System.Drawing.Drawing2D.LineCap.Flat
        MySettings2.PointerPattern = System.Drawing.Drawing2D.HatchStyle.Horizontal
        MySettings2.PointerStart = 40
        MySettings2.PointerStyle = StripGauge.StripGauge.PointerStyleType.Line
        MySettings2.PointerWidth = 2
        MySettings2.Range = 100.0!
        MySettings2.RangeOffset = 0.0!
        MySettings2.RedZone = 0.0!
        MySettings2.RedZoneColor = System.Drawing.Color.Red
        MySettings2.RedZoneMarker = False
        MySettings2.SettingsKey = ""
        MySettings2.Shading = StripGauge.StripGauge.ShadingType.CenterEdge
        MySettings2.SubTicks = 0
        MySettings2.SubTickSize = 50
        MySettings2.Text = "StripGauge1"
        MySettings2.TextFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        MySettings2.TextTop = 100
        MySettings2.TextValue = True
        MySettings2.TickColor = System.Drawing.Color.MediumBlue
        MySettings2.TickEnd = 100
        MySettings2.TickMarks = 10
        MySettings2.TickStart = 80
        MySettings2.TickTextFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        MySettings2.TickTextTop = 20
        MySettings2.TickWidth = 2
        Me.StripGauge1.DataBindings.Add(New System.Windows.Forms.Binding("Font", MySettings2, "TextFont", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.StripGauge1.DataBindings.Add(New System.Windows.Forms.Binding("ForeColor", MySettings2, "ForeColor", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.StripGauge1.DataBindings.Add(New System.Windows.Forms.Binding("PanelSize", MySettings2, "PanelSize", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.StripGauge1.DataBindings.Add(New System.Windows.Forms.Binding("PanelTop", MySettings2, "PanelTop", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.StripGauge1.DataBindings.Add(New System.Windows.Forms.Binding("PointerColor", MySettings2, "PointerColor", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.StripGauge1.DataBindings.Add(New System.Windows.Forms.Binding("PointerEnd", MySettings2, "PointerEnd", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.StripGauge1.DataBindings.Add(New System.Windows.Forms.Binding("PointerStart", MySettings2, "PointerStart", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.StripGauge1.DataBindings.Add(New System.Windows.Forms.Binding("PointerEndCap", MySettings2, "PointerEndCap", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.StripGauge1.DataBindings.Add(New System.Windows.Forms.Binding("PointerWidth", MySettings2, "PointerWidth", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.StripGauge1.DataBindings.Add(New System.Windows.Forms.Binding("Range", MySettings2, "Range", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.StripGauge1.DataBindings.Add(New System.Windows.Forms.Binding("RangeOffset", MySettings2, "RangeOffset", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.StripGauge1.DataBindings.Add(New System.Windows.Forms.Binding("RedZone", MySettings2, "RedZone", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.StripGauge1.DataBindings.Add(New System.Windows.Forms.Binding("RedZoneColor", MySettings2, "RedZoneColor", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.StripGauge1.DataBindings.Add(New System.Windows.Forms.Binding("RedZoneMarker", MySettings2, "RedZoneMarker", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.StripGauge1.DataBindings.Add(New System.Windows.Forms.Binding("BackSecondaryColor", MySettings2, "BackSecondaryColor", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.StripGauge1.DataBindings.Add(New System.Windows.Forms.Binding("SubTicks", MySettings2, "SubTicks", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.StripGauge1.DataBindings.Add(New System.Windows.Forms.Binding("SubTickSize", MySettings2, "SubTickSize", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.StripGauge1.DataBindings.Add(New System.Windows.Forms.Binding("Text", MySettings2, "Text", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.StripGauge1.DataBindings.Add(New System.Windows.Forms.Binding("TextTop", MySettings2, "TextTop", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.StripGauge1.DataBindings.Add(New System.Windows.Forms.Binding("TextValue", MySettings2, "TextValue", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.StripGauge1.DataBindings.Add(New System.Windows.Forms.Binding("TickColor", MySettings2, "TickColor", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.StripGauge1.DataBindings.Add(New System.Windows.Forms.Binding("TickEnd", MySettings2, "TickEnd", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.StripGauge1.DataBindings.Add(New System.Windows.Forms.Binding("TickMarks", MySettings2, "TickMarks", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.StripGauge1.DataBindings.Add(New System.Windows.Forms.Binding("TickStart", MySettings2, "TickStart", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.StripGauge1.DataBindings.Add(New System.Windows.Forms.Binding("TickTextFont", MySettings2, "TickTextFont", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.StripGauge1.DataBindings.Add(New System.Windows.Forms.Binding("TickTextTop", MySettings2, "TickTextTop", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.StripGauge1.DataBindings.Add(New System.Windows.Forms.Binding("TickWidth", MySettings2, "TickWidth", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.StripGauge1.DataBindings.Add(New System.Windows.Forms.Binding("BorderStyle", My.MySettings.Default, "BorderStyle", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.StripGauge1.DataBindings.Add(New System.Windows.Forms.Binding("PointerPattern", My.MySettings.Default, "PointerPattern", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.StripGauge1.DataBindings.Add(New System.Windows.Forms.Binding("PointerStyle", My.MySettings.Default, "PointerStyle", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.StripGauge1.DataBindings.Add(New System.Windows.Forms.Binding("Shading", My.MySettings.Default, "Shading", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.StripGauge1.Font = MySettings1.TextFont
        Me.StripGauge1.ForeColor = MySettings1.ForeColor
        Me.StripGauge1.GaugeStyle = StripGauge.StripGauge.StripGaugeStyle.Horizontal
        Me.StripGauge1.Location = New System.Drawing.Point(5, 7)
        Me.StripGauge1.Name = "StripGauge1"
        Me.StripGauge1.PanelSize = MySettings1.PanelSize
        Me.StripGauge1.PanelTop = MySettings1.PanelTop
        Me.StripGauge1.PointerBitmap = CType(resources.GetObject("StripGauge1.PointerBitmap"), System.Drawing.Bitmap)
        Me.StripGauge1.PointerColor = MySettings1.PointerColor
        Me.StripGauge1.PointerEnd = MySettings1.PointerEnd
        Me.StripGauge1.PointerEndCap = MySettings1.PointerEndCap
        Me.StripGauge1.PointerPattern = My.MySettings.Default.PointerPattern
        Me.StripGauge1.PointerStart = MySettings1.PointerStart
        Me.StripGauge1.PointerStyle = My.MySettings.Default.PointerStyle
        Me.StripGauge1.PointerWidth = MySettings1.PointerWidth
        Me.StripGauge1.Range = MySettings1.Range
        Me.StripGauge1.RangeOffset = MySettings1.RangeOffset
        Me.StripGauge1.RedZone = MySettings1.RedZone
        Me.StripGauge1.RedZoneColor = MySettings1.RedZoneColor
        Me.StripGauge1.RedZoneMarker = MySettings1.RedZoneMarker
        Me.StripGauge1.Shading = My.MySettings.Default.Shading
        Me.StripGauge1.Size = New System.Drawing.Size(475, 100)
        Me.StripGauge1.SubTicks = MySettings1.SubTicks
        Me.StripGauge1.SubTickSize = MySettings1.SubTickSize
        Me.StripGauge1.TabIndex = 150
        Me.StripGauge1.Text = MySettings1.Text
        Me.StripGauge1.TextTop = MySettings1.TextTop
        Me.StripGauge1.TextValue = MySettings1.TextValue
        Me.StripGauge1.TickColor = MySettings1.TickColor
        Me.StripGauge1.TickEnd = MySettings1.TickEnd
        Me.StripGauge1.TickMarks = MySettings1.TickMarks
        Me.StripGauge1.TickStart = MySettings1.TickStart
        Me.StripGauge1.TickTextFont = MySettings1.TickTextFont
        Me.StripGauge1.TickTextTop = MySettings1.TickTextTop
        Me.StripGauge1.TickWidth = MySettings1.TickWidth
        '
        'StripGauge2
        '
        Me.StripGauge2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StripGauge2.BorderStyle = StripGauge.StripGauge.BorderType.Thin
        Me.StripGauge2.GaugeStyle = StripGauge.StripGauge.StripGaugeStyle.Vertical
        Me.StripGauge2.Location = New System.Drawing.Point(4, 113)
        Me.StripGauge2.Name = "StripGauge2"
        Me.StripGauge2.PointerBitmap = CType(resources.GetObject("StripGauge2.PointerBitmap"), System.Drawing.Bitmap)
        Me.StripGauge2.PointerPattern = System.Drawing.Drawing2D.HatchStyle.Horizontal
        Me.StripGauge2.Shading = StripGauge.StripGauge.ShadingType.CenterEdge
        Me.StripGauge2.Size = New System.Drawing.Size(124, 374)
        Me.StripGauge2.TabIndex = 145
        Me.StripGauge2.Text = "StripGauge2"
        Me.StripGauge2.TickColor = System.Drawing.Color.MediumBlue
        Me.StripGauge2.TickTextFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(503, 490)
        Me.Controls.Add(Me.lbxPatternStyle)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.lbxPointerStyle)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.StripGauge1)
        Me.Controls.Add(Me.lbxBorderStyle)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.lbxShading)
        Me.Controls.Add(Me.lbxPointerEndCap)
        Me.Controls.Add(Me.StripGauge2)
        Me.Controls.Add(Me.cmdPointerImage)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.txtCtrlText)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.nudTextTop)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.cmdRefresh)
        Me.Controls.Add(Me.cmdBackSecondaryColor)
        Me.Controls.Add(Me.nudPanelTop)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.nudPanelHeight)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.nudPanelWidth)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.chkRedZoneMarker)
        Me.Controls.Add(Me.chkTransparent)
        Me.Controls.Add(Me.nudTickMarks)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.nudSubTickSize)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.nudPointerWidth)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.nudPointerEnd)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.nudPointerStart)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.nudTickWidth)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.nudTickEnd)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.nudTickStart)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.nudSubTicks)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.nudTickTextTop)
        Me.Controls.Add(Me.cmdFont)
        Me.Controls.Add(Me.cmdTickFont)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.cmdBackColor)
        Me.Controls.Add(Me.cmdTickColor)
        Me.Controls.Add(Me.cmdPointerColor)
        Me.Controls.Add(Me.cmdRedzone)
        Me.Controls.Add(Me.cmdForecolor)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.txtRange)
        Me.Controls.Add(Me.TrackBarRange)
        Me.Controls.Add(Me.txtRangeOffset)
        Me.Controls.Add(Me.TrackBarRangeOffset)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtRedZone)
        Me.Controls.Add(Me.TrackBarRedZone)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TxtValue)
        Me.Controls.Add(Me.trackBarValue)
        Me.Controls.Add(Me.chkTextValue)
        Me.Name = "Form1"
        Me.Text = "StripGauge Test"
        CType(Me.trackBarValue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBarRedZone, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBarRange, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBarRangeOffset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSubTickSize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPointerWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPointerEnd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPointerStart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudTickWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudTickEnd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudTickStart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSubTicks, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudTickTextTop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudTickMarks, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPanelTop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPanelHeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPanelWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudTextTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents Label8 As System.Windows.Forms.Label
    Private WithEvents TxtValue As System.Windows.Forms.TextBox
    Friend WithEvents trackBarValue As System.Windows.Forms.TrackBar
    Private WithEvents Label3 As System.Windows.Forms.Label
    Private WithEvents txtRedZone As System.Windows.Forms.TextBox
    Friend WithEvents TrackBarRedZone As System.Windows.Forms.TrackBar
    Private WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents Label11 As System.Windows.Forms.Label
    Private WithEvents txtRange As System.Windows.Forms.TextBox
    Friend WithEvents TrackBarRange As System.Windows.Forms.TrackBar
    Private WithEvents txtRangeOffset As System.Windows.Forms.TextBox
    Friend WithEvents TrackBarRangeOffset As System.Windows.Forms.TrackBar
    Friend WithEvents cmdBackColor As System.Windows.Forms.Button
    Friend WithEvents cmdTickColor As System.Windows.Forms.Button
    Friend WithEvents cmdPointerColor As System.Windows.Forms.Button
    Friend WithEvents cmdRedzone As System.Windows.Forms.Button
    Friend WithEvents cmdForecolor As System.Windows.Forms.Button
    Friend WithEvents nudSubTickSize As System.Windows.Forms.NumericUpDown
    Private WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents nudPointerWidth As System.Windows.Forms.NumericUpDown
    Private WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents nudPointerEnd As System.Windows.Forms.NumericUpDown
    Private WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents nudPointerStart As System.Windows.Forms.NumericUpDown
    Private WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents nudTickWidth As System.Windows.Forms.NumericUpDown
    Private WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents nudTickEnd As System.Windows.Forms.NumericUpDown
    Private WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents nudTickStart As System.Windows.Forms.NumericUpDown
    Private WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents nudSubTicks As System.Windows.Forms.NumericUpDown
    Private WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents nudTickTextTop As System.Windows.Forms.NumericUpDown
    Private WithEvents cmdFont As System.Windows.Forms.Button
    Friend WithEvents cmdTickFont As System.Windows.Forms.Button
    Private WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents nudTickMarks As System.Windows.Forms.NumericUpDown
    Private WithEvents Label7 As System.Windows.Forms.Label
    Private WithEvents chkTransparent As System.Windows.Forms.CheckBox
    Friend WithEvents chkRedZoneMarker As System.Windows.Forms.CheckBox
    Friend WithEvents nudPanelTop As System.Windows.Forms.NumericUpDown
    Private WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents nudPanelHeight As System.Windows.Forms.NumericUpDown
    Private WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents nudPanelWidth As System.Windows.Forms.NumericUpDown
    Private WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cmdBackSecondaryColor As System.Windows.Forms.Button
    Friend WithEvents cmdRefresh As System.Windows.Forms.Button
    Friend WithEvents nudTextTop As System.Windows.Forms.NumericUpDown
    Private WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Private WithEvents Label17 As System.Windows.Forms.Label
    Private WithEvents Label18 As System.Windows.Forms.Label
    Private WithEvents chkTextValue As System.Windows.Forms.CheckBox
    Friend WithEvents txtCtrlText As System.Windows.Forms.TextBox
    Private WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents cmdPointerImage As System.Windows.Forms.Button
    Friend WithEvents StripGauge2 As StripGauge.StripGauge
    Friend WithEvents lbxPointerEndCap As System.Windows.Forms.ComboBox
    Friend WithEvents lbxShading As System.Windows.Forms.ComboBox
    Friend WithEvents lbxBorderStyle As System.Windows.Forms.ComboBox
    Private WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents StripGauge1 As StripGauge.StripGauge
    Friend WithEvents lbxPointerStyle As System.Windows.Forms.ComboBox
    Private WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents lbxPatternStyle As System.Windows.Forms.ComboBox
    Private WithEvents Label24 As System.Windows.Forms.Label

End Class
