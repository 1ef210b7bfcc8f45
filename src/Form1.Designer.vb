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
        Me.components = New System.ComponentModel.Container()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Me.ButtonOpen = New System.Windows.Forms.Button()
        Me.ButtonRead = New System.Windows.Forms.Button()
        Me.ButtonWrite = New System.Windows.Forms.Button()
        Me.ButtonMonitor = New System.Windows.Forms.Button()
        Me.LabelDevice = New System.Windows.Forms.Label()
        Me.LabelSoftwareVer = New System.Windows.Forms.Label()
        Me.TextBoxSoftwareVer = New System.Windows.Forms.TextBox()
        Me.GroupBoxIgnition = New System.Windows.Forms.GroupBox()
        Me.LabelStaticAngle = New System.Windows.Forms.Label()
        Me.StaticAngle = New System.Windows.Forms.NumericUpDown()
        Me.LabelUnitStaticAngle = New System.Windows.Forms.Label()
        Me.LabelRevLimit = New System.Windows.Forms.Label()
        Me.RevLimit = New System.Windows.Forms.NumericUpDown()
        Me.LabelUnitRevLimit = New System.Windows.Forms.Label()
        Me.LabelDelayComp = New System.Windows.Forms.Label()
        Me.DelayComp = New System.Windows.Forms.NumericUpDown()
        Me.LabelUnitDelayComp = New System.Windows.Forms.Label()
        Me.LabelPulsesPerRev = New System.Windows.Forms.Label()
        Me.PulsesPerRev = New System.Windows.Forms.NumericUpDown()
        Me.LabelIgnMap = New System.Windows.Forms.Label()
        Me.IgnMap = New System.Windows.Forms.NumericUpDown()
        Me.LabelAdvance = New System.Windows.Forms.Label()
        Me.Advance = New System.Windows.Forms.NumericUpDown()
        Me.LabelUnitAdvance = New System.Windows.Forms.Label()
        Me.LabelShiftLight = New System.Windows.Forms.Label()
        Me.ShiftLight = New System.Windows.Forms.NumericUpDown()
        Me.LabelUnitShiftLight = New System.Windows.Forms.Label()
        Me.LabelShiftKillTime = New System.Windows.Forms.Label()
        Me.ShiftKillTime = New System.Windows.Forms.NumericUpDown()
        Me.LabelUnitShiftKillTime = New System.Windows.Forms.Label()
        Me.IgnMapSw = New System.Windows.Forms.CheckBox()
        Me.TriggerMode_2 = New System.Windows.Forms.CheckBox()
        Me.GroupBoxPv = New System.Windows.Forms.GroupBox()
        Me.LabelPvMap = New System.Windows.Forms.Label()
        Me.PvMap = New System.Windows.Forms.NumericUpDown()
        Me.LabelPvClosePosition = New System.Windows.Forms.Label()
        Me.PvClosePosition = New System.Windows.Forms.NumericUpDown()
        Me.LabelPvOpenPosition = New System.Windows.Forms.Label()
        Me.PvOpenPosition = New System.Windows.Forms.NumericUpDown()
        Me.LabelPvDeviation = New System.Windows.Forms.Label()
        Me.PvDeviation = New System.Windows.Forms.NumericUpDown()
        Me.ButtonTestPvClose = New System.Windows.Forms.Button()
        Me.ButtonTestPvOpen = New System.Windows.Forms.Button()
        Me.PvMapSw = New System.Windows.Forms.CheckBox()
        Me.PowerUpTest = New System.Windows.Forms.CheckBox()
        Me.GroupBoxIgnMap1 = New System.Windows.Forms.GroupBox()
        Me.LabelIgnPoints1 = New System.Windows.Forms.Label()
        Me.NrIgnPointsMap1 = New System.Windows.Forms.NumericUpDown()
        Me.GroupBoxIgnMap2 = New System.Windows.Forms.GroupBox()
        Me.LabelIgnPoints2 = New System.Windows.Forms.Label()
        Me.NrIgnPointsMap2 = New System.Windows.Forms.NumericUpDown()
        Me.GroupBoxPvMap1 = New System.Windows.Forms.GroupBox()
        Me.LabelPvPoints1 = New System.Windows.Forms.Label()
        Me.PvMap1Points = New System.Windows.Forms.NumericUpDown()
        Me.GroupBoxPvMap2 = New System.Windows.Forms.GroupBox()
        Me.LabelPvPoints2 = New System.Windows.Forms.Label()
        Me.PvMap2Points = New System.Windows.Forms.NumericUpDown()
        Me.GroupBoxPvMap3 = New System.Windows.Forms.GroupBox()
        Me.LabelPvPoints3 = New System.Windows.Forms.Label()
        Me.PvMap3Points = New System.Windows.Forms.NumericUpDown()
        Me.GroupBoxPvMap4 = New System.Windows.Forms.GroupBox()
        Me.LabelPvPoints4 = New System.Windows.Forms.Label()
        Me.PvMap4Points = New System.Windows.Forms.NumericUpDown()
        Me.GroupBoxPvMap5 = New System.Windows.Forms.GroupBox()
        Me.LabelPvPoints5 = New System.Windows.Forms.Label()
        Me.PvMap5Points = New System.Windows.Forms.NumericUpDown()
        Me.ChartIgnMap = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.ChartPvMap = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.GroupBoxIgnition.SuspendLayout()
        Me.GroupBoxPv.SuspendLayout()
        Me.GroupBoxIgnMap1.SuspendLayout()
        Me.GroupBoxIgnMap2.SuspendLayout()
        Me.GroupBoxPvMap1.SuspendLayout()
        Me.GroupBoxPvMap2.SuspendLayout()
        Me.GroupBoxPvMap3.SuspendLayout()
        Me.GroupBoxPvMap4.SuspendLayout()
        Me.GroupBoxPvMap5.SuspendLayout()
        CType(Me.StaticAngle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RevLimit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DelayComp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PulsesPerRev, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IgnMap, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Advance, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ShiftLight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ShiftKillTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PvMap, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PvClosePosition, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PvOpenPosition, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PvDeviation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NrIgnPointsMap1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NrIgnPointsMap2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PvMap1Points, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PvMap2Points, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PvMap3Points, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PvMap4Points, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PvMap5Points, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ButtonOpen
        '
        Me.ButtonOpen.Location = New System.Drawing.Point(10, 10)
        Me.ButtonOpen.Name = "ButtonOpen"
        Me.ButtonOpen.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOpen.Text = "Open"
        Me.ButtonOpen.UseVisualStyleBackColor = True
        '
        'ButtonRead
        '
        Me.ButtonRead.Location = New System.Drawing.Point(91, 10)
        Me.ButtonRead.Name = "ButtonRead"
        Me.ButtonRead.Size = New System.Drawing.Size(75, 23)
        Me.ButtonRead.Text = "Read"
        Me.ButtonRead.UseVisualStyleBackColor = True
        '
        'ButtonWrite
        '
        Me.ButtonWrite.Location = New System.Drawing.Point(172, 10)
        Me.ButtonWrite.Name = "ButtonWrite"
        Me.ButtonWrite.Size = New System.Drawing.Size(75, 23)
        Me.ButtonWrite.Text = "Write"
        Me.ButtonWrite.UseVisualStyleBackColor = True
        '
        'ButtonMonitor
        '
        Me.ButtonMonitor.Location = New System.Drawing.Point(253, 10)
        Me.ButtonMonitor.Name = "ButtonMonitor"
        Me.ButtonMonitor.Size = New System.Drawing.Size(75, 23)
        Me.ButtonMonitor.Text = "Monitor"
        Me.ButtonMonitor.UseVisualStyleBackColor = True
        '
        'LabelDevice
        '
        Me.LabelDevice.Location = New System.Drawing.Point(345, 15)
        Me.LabelDevice.Name = "LabelDevice"
        Me.LabelDevice.Size = New System.Drawing.Size(180, 13)
        Me.LabelDevice.Text = "No device connected"
        '
        'LabelSoftwareVer
        '
        Me.LabelSoftwareVer.AutoSize = True
        Me.LabelSoftwareVer.Location = New System.Drawing.Point(540, 15)
        Me.LabelSoftwareVer.Name = "LabelSoftwareVer"
        Me.LabelSoftwareVer.Size = New System.Drawing.Size(119, 13)
        Me.LabelSoftwareVer.Text = "Software version:"
        '
        'TextBoxSoftwareVer
        '
        Me.TextBoxSoftwareVer.Location = New System.Drawing.Point(640, 11)
        Me.TextBoxSoftwareVer.Name = "TextBoxSoftwareVer"
        Me.TextBoxSoftwareVer.ReadOnly = True
        Me.TextBoxSoftwareVer.Size = New System.Drawing.Size(70, 20)
        Me.TextBoxSoftwareVer.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBoxIgnition
        '
        Me.GroupBoxIgnition.Controls.Add(Me.LabelStaticAngle)
        Me.GroupBoxIgnition.Controls.Add(Me.StaticAngle)
        Me.GroupBoxIgnition.Controls.Add(Me.LabelUnitStaticAngle)
        Me.GroupBoxIgnition.Controls.Add(Me.LabelRevLimit)
        Me.GroupBoxIgnition.Controls.Add(Me.RevLimit)
        Me.GroupBoxIgnition.Controls.Add(Me.LabelUnitRevLimit)
        Me.GroupBoxIgnition.Controls.Add(Me.LabelDelayComp)
        Me.GroupBoxIgnition.Controls.Add(Me.DelayComp)
        Me.GroupBoxIgnition.Controls.Add(Me.LabelUnitDelayComp)
        Me.GroupBoxIgnition.Controls.Add(Me.LabelPulsesPerRev)
        Me.GroupBoxIgnition.Controls.Add(Me.PulsesPerRev)
        Me.GroupBoxIgnition.Controls.Add(Me.LabelIgnMap)
        Me.GroupBoxIgnition.Controls.Add(Me.IgnMap)
        Me.GroupBoxIgnition.Controls.Add(Me.LabelAdvance)
        Me.GroupBoxIgnition.Controls.Add(Me.Advance)
        Me.GroupBoxIgnition.Controls.Add(Me.LabelUnitAdvance)
        Me.GroupBoxIgnition.Controls.Add(Me.LabelShiftLight)
        Me.GroupBoxIgnition.Controls.Add(Me.ShiftLight)
        Me.GroupBoxIgnition.Controls.Add(Me.LabelUnitShiftLight)
        Me.GroupBoxIgnition.Controls.Add(Me.LabelShiftKillTime)
        Me.GroupBoxIgnition.Controls.Add(Me.ShiftKillTime)
        Me.GroupBoxIgnition.Controls.Add(Me.LabelUnitShiftKillTime)
        Me.GroupBoxIgnition.Controls.Add(Me.IgnMapSw)
        Me.GroupBoxIgnition.Controls.Add(Me.TriggerMode_2)
        Me.GroupBoxIgnition.Location = New System.Drawing.Point(10, 42)
        Me.GroupBoxIgnition.Name = "GroupBoxIgnition"
        Me.GroupBoxIgnition.Size = New System.Drawing.Size(290, 290)
        Me.GroupBoxIgnition.Text = "Ignition"
        '
        'LabelStaticAngle
        '
        Me.LabelStaticAngle.AutoSize = True
        Me.LabelStaticAngle.Location = New System.Drawing.Point(8, 23)
        Me.LabelStaticAngle.Name = "LabelStaticAngle"
        Me.LabelStaticAngle.Size = New System.Drawing.Size(84, 13)
        Me.LabelStaticAngle.Text = "Static angle"
        '
        'StaticAngle
        '
        Me.StaticAngle.Location = New System.Drawing.Point(160, 20)
        Me.StaticAngle.DecimalPlaces = 1
        Me.StaticAngle.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.StaticAngle.Maximum = New Decimal(New Integer() {900, 0, 0, 65536})
        Me.StaticAngle.Name = "StaticAngle"
        Me.StaticAngle.Size = New System.Drawing.Size(70, 20)
        Me.StaticAngle.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.StaticAngle.Value = New Decimal(New Integer() {100, 0, 0, 65536})
        '
        'LabelUnitStaticAngle
        '
        Me.LabelUnitStaticAngle.AutoSize = True
        Me.LabelUnitStaticAngle.Location = New System.Drawing.Point(236, 23)
        Me.LabelUnitStaticAngle.Name = "LabelUnitStaticAngle"
        Me.LabelUnitStaticAngle.Size = New System.Drawing.Size(21, 13)
        Me.LabelUnitStaticAngle.Text = "deg"
        '
        'LabelRevLimit
        '
        Me.LabelRevLimit.AutoSize = True
        Me.LabelRevLimit.Location = New System.Drawing.Point(8, 49)
        Me.LabelRevLimit.Name = "LabelRevLimit"
        Me.LabelRevLimit.Size = New System.Drawing.Size(63, 13)
        Me.LabelRevLimit.Text = "Rev limit"
        '
        'RevLimit
        '
        Me.RevLimit.Location = New System.Drawing.Point(160, 46)
        Me.RevLimit.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.RevLimit.Maximum = New Decimal(New Integer() {25000, 0, 0, 0})
        Me.RevLimit.Minimum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.RevLimit.Name = "RevLimit"
        Me.RevLimit.Size = New System.Drawing.Size(70, 20)
        Me.RevLimit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.RevLimit.Value = New Decimal(New Integer() {12000, 0, 0, 0})
        '
        'LabelUnitRevLimit
        '
        Me.LabelUnitRevLimit.AutoSize = True
        Me.LabelUnitRevLimit.Location = New System.Drawing.Point(236, 49)
        Me.LabelUnitRevLimit.Name = "LabelUnitRevLimit"
        Me.LabelUnitRevLimit.Size = New System.Drawing.Size(21, 13)
        Me.LabelUnitRevLimit.Text = "RPM"
        '
        'LabelDelayComp
        '
        Me.LabelDelayComp.AutoSize = True
        Me.LabelDelayComp.Location = New System.Drawing.Point(8, 75)
        Me.LabelDelayComp.Name = "LabelDelayComp"
        Me.LabelDelayComp.Size = New System.Drawing.Size(126, 13)
        Me.LabelDelayComp.Text = "Delay compensation"
        '
        'DelayComp
        '
        Me.DelayComp.Location = New System.Drawing.Point(160, 72)
        Me.DelayComp.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.DelayComp.Maximum = New Decimal(New Integer() {2550, 0, 0, 0})
        Me.DelayComp.Name = "DelayComp"
        Me.DelayComp.Size = New System.Drawing.Size(70, 20)
        Me.DelayComp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LabelUnitDelayComp
        '
        Me.LabelUnitDelayComp.AutoSize = True
        Me.LabelUnitDelayComp.Location = New System.Drawing.Point(236, 75)
        Me.LabelUnitDelayComp.Name = "LabelUnitDelayComp"
        Me.LabelUnitDelayComp.Size = New System.Drawing.Size(14, 13)
        Me.LabelUnitDelayComp.Text = "us"
        '
        'LabelPulsesPerRev
        '
        Me.LabelPulsesPerRev.AutoSize = True
        Me.LabelPulsesPerRev.Location = New System.Drawing.Point(8, 101)
        Me.LabelPulsesPerRev.Name = "LabelPulsesPerRev"
        Me.LabelPulsesPerRev.Size = New System.Drawing.Size(147, 13)
        Me.LabelPulsesPerRev.Text = "Pulses per revolution"
        '
        'PulsesPerRev
        '
        Me.PulsesPerRev.Location = New System.Drawing.Point(160, 98)
        Me.PulsesPerRev.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.PulsesPerRev.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.PulsesPerRev.Name = "PulsesPerRev"
        Me.PulsesPerRev.Size = New System.Drawing.Size(70, 20)
        Me.PulsesPerRev.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.PulsesPerRev.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'LabelIgnMap
        '
        Me.LabelIgnMap.AutoSize = True
        Me.LabelIgnMap.Location = New System.Drawing.Point(8, 127)
        Me.LabelIgnMap.Name = "LabelIgnMap"
        Me.LabelIgnMap.Size = New System.Drawing.Size(84, 13)
        Me.LabelIgnMap.Text = "Ignition map"
        '
        'IgnMap
        '
        Me.IgnMap.Location = New System.Drawing.Point(160, 124)
        Me.IgnMap.Maximum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.IgnMap.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.IgnMap.Name = "IgnMap"
        Me.IgnMap.Size = New System.Drawing.Size(70, 20)
        Me.IgnMap.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.IgnMap.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'LabelAdvance
        '
        Me.LabelAdvance.AutoSize = True
        Me.LabelAdvance.Location = New System.Drawing.Point(8, 153)
        Me.LabelAdvance.Name = "LabelAdvance"
        Me.LabelAdvance.Size = New System.Drawing.Size(49, 13)
        Me.LabelAdvance.Text = "Advance"
        '
        'Advance
        '
        Me.Advance.Location = New System.Drawing.Point(160, 150)
        Me.Advance.DecimalPlaces = 1
        Me.Advance.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.Advance.Maximum = New Decimal(New Integer() {200, 0, 0, 65536})
        Me.Advance.Minimum = New Decimal(New Integer() {200, 0, 0, -2147418112})
        Me.Advance.Name = "Advance"
        Me.Advance.Size = New System.Drawing.Size(70, 20)
        Me.Advance.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LabelUnitAdvance
        '
        Me.LabelUnitAdvance.AutoSize = True
        Me.LabelUnitAdvance.Location = New System.Drawing.Point(236, 153)
        Me.LabelUnitAdvance.Name = "LabelUnitAdvance"
        Me.LabelUnitAdvance.Size = New System.Drawing.Size(21, 13)
        Me.LabelUnitAdvance.Text = "deg"
        '
        'LabelShiftLight
        '
        Me.LabelShiftLight.AutoSize = True
        Me.LabelShiftLight.Location = New System.Drawing.Point(8, 179)
        Me.LabelShiftLight.Name = "LabelShiftLight"
        Me.LabelShiftLight.Size = New System.Drawing.Size(77, 13)
        Me.LabelShiftLight.Text = "Shift light"
        '
        'ShiftLight
        '
        Me.ShiftLight.Location = New System.Drawing.Point(160, 176)
        Me.ShiftLight.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.ShiftLight.Maximum = New Decimal(New Integer() {25000, 0, 0, 0})
        Me.ShiftLight.Name = "ShiftLight"
        Me.ShiftLight.Size = New System.Drawing.Size(70, 20)
        Me.ShiftLight.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ShiftLight.Value = New Decimal(New Integer() {10000, 0, 0, 0})
        '
        'LabelUnitShiftLight
        '
        Me.LabelUnitShiftLight.AutoSize = True
        Me.LabelUnitShiftLight.Location = New System.Drawing.Point(236, 179)
        Me.LabelUnitShiftLight.Name = "LabelUnitShiftLight"
        Me.LabelUnitShiftLight.Size = New System.Drawing.Size(21, 13)
        Me.LabelUnitShiftLight.Text = "RPM"
        '
        'LabelShiftKillTime
        '
        Me.LabelShiftKillTime.AutoSize = True
        Me.LabelShiftKillTime.Location = New System.Drawing.Point(8, 205)
        Me.LabelShiftKillTime.Name = "LabelShiftKillTime"
        Me.LabelShiftKillTime.Size = New System.Drawing.Size(105, 13)
        Me.LabelShiftKillTime.Text = "Shift kill time"
        '
        'ShiftKillTime
        '
        Me.ShiftKillTime.Location = New System.Drawing.Point(160, 202)
        Me.ShiftKillTime.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.ShiftKillTime.Maximum = New Decimal(New Integer() {2550, 0, 0, 0})
        Me.ShiftKillTime.Name = "ShiftKillTime"
        Me.ShiftKillTime.Size = New System.Drawing.Size(70, 20)
        Me.ShiftKillTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LabelUnitShiftKillTime
        '
        Me.LabelUnitShiftKillTime.AutoSize = True
        Me.LabelUnitShiftKillTime.Location = New System.Drawing.Point(236, 205)
        Me.LabelUnitShiftKillTime.Name = "LabelUnitShiftKillTime"
        Me.LabelUnitShiftKillTime.Size = New System.Drawing.Size(14, 13)
        Me.LabelUnitShiftKillTime.Text = "ms"
        '
        'IgnMapSw
        '
        Me.IgnMapSw.AutoSize = True
        Me.IgnMapSw.Location = New System.Drawing.Point(11, 228)
        Me.IgnMapSw.Name = "IgnMapSw"
        Me.IgnMapSw.Size = New System.Drawing.Size(153, 17)
        Me.IgnMapSw.Text = "Ignition map switch"
        Me.IgnMapSw.UseVisualStyleBackColor = True
        '
        'TriggerMode_2
        '
        Me.TriggerMode_2.AutoSize = True
        Me.TriggerMode_2.Location = New System.Drawing.Point(11, 254)
        Me.TriggerMode_2.Name = "TriggerMode_2"
        Me.TriggerMode_2.Size = New System.Drawing.Size(118, 17)
        Me.TriggerMode_2.Text = "Trigger mode 2"
        Me.TriggerMode_2.UseVisualStyleBackColor = True
        '
        'GroupBoxPv
        '
        Me.GroupBoxPv.Controls.Add(Me.LabelPvMap)
        Me.GroupBoxPv.Controls.Add(Me.PvMap)
        Me.GroupBoxPv.Controls.Add(Me.LabelPvClosePosition)
        Me.GroupBoxPv.Controls.Add(Me.PvClosePosition)
        Me.GroupBoxPv.Controls.Add(Me.LabelPvOpenPosition)
        Me.GroupBoxPv.Controls.Add(Me.PvOpenPosition)
        Me.GroupBoxPv.Controls.Add(Me.LabelPvDeviation)
        Me.GroupBoxPv.Controls.Add(Me.PvDeviation)
        Me.GroupBoxPv.Controls.Add(Me.ButtonTestPvClose)
        Me.GroupBoxPv.Controls.Add(Me.ButtonTestPvOpen)
        Me.GroupBoxPv.Controls.Add(Me.PvMapSw)
        Me.GroupBoxPv.Controls.Add(Me.PowerUpTest)
        Me.GroupBoxPv.Location = New System.Drawing.Point(10, 338)
        Me.GroupBoxPv.Name = "GroupBoxPv"
        Me.GroupBoxPv.Size = New System.Drawing.Size(290, 180)
        Me.GroupBoxPv.Text = "Power valve"
        '
        'LabelPvMap
        '
        Me.LabelPvMap.AutoSize = True
        Me.LabelPvMap.Location = New System.Drawing.Point(8, 23)
        Me.LabelPvMap.Name = "LabelPvMap"
        Me.LabelPvMap.Size = New System.Drawing.Size(42, 13)
        Me.LabelPvMap.Text = "PV map"
        '
        'PvMap
        '
        Me.PvMap.Location = New System.Drawing.Point(160, 20)
        Me.PvMap.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.PvMap.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.PvMap.Name = "PvMap"
        Me.PvMap.Size = New System.Drawing.Size(70, 20)
        Me.PvMap.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.PvMap.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'LabelPvClosePosition
        '
        Me.LabelPvClosePosition.AutoSize = True
        Me.LabelPvClosePosition.Location = New System.Drawing.Point(8, 49)
        Me.LabelPvClosePosition.Name = "LabelPvClosePosition"
        Me.LabelPvClosePosition.Size = New System.Drawing.Size(119, 13)
        Me.LabelPvClosePosition.Text = "PV close position"
        '
        'PvClosePosition
        '
        Me.PvClosePosition.Location = New System.Drawing.Point(160, 46)
        Me.PvClosePosition.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.PvClosePosition.Name = "PvClosePosition"
        Me.PvClosePosition.Size = New System.Drawing.Size(70, 20)
        Me.PvClosePosition.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.PvClosePosition.Value = New Decimal(New Integer() {240, 0, 0, 0})
        '
        'LabelPvOpenPosition
        '
        Me.LabelPvOpenPosition.AutoSize = True
        Me.LabelPvOpenPosition.Location = New System.Drawing.Point(8, 75)
        Me.LabelPvOpenPosition.Name = "LabelPvOpenPosition"
        Me.LabelPvOpenPosition.Size = New System.Drawing.Size(112, 13)
        Me.LabelPvOpenPosition.Text = "PV open position"
        '
        'PvOpenPosition
        '
        Me.PvOpenPosition.Location = New System.Drawing.Point(160, 72)
        Me.PvOpenPosition.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.PvOpenPosition.Name = "PvOpenPosition"
        Me.PvOpenPosition.Size = New System.Drawing.Size(70, 20)
        Me.PvOpenPosition.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.PvOpenPosition.Value = New Decimal(New Integer() {760, 0, 0, 0})
        '
        'LabelPvDeviation
        '
        Me.LabelPvDeviation.AutoSize = True
        Me.LabelPvDeviation.Location = New System.Drawing.Point(8, 101)
        Me.LabelPvDeviation.Name = "LabelPvDeviation"
        Me.LabelPvDeviation.Size = New System.Drawing.Size(84, 13)
        Me.LabelPvDeviation.Text = "PV deviation"
        '
        'PvDeviation
        '
        Me.PvDeviation.Location = New System.Drawing.Point(160, 98)
        Me.PvDeviation.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.PvDeviation.Name = "PvDeviation"
        Me.PvDeviation.Size = New System.Drawing.Size(70, 20)
        Me.PvDeviation.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ButtonTestPvClose
        '
        Me.ButtonTestPvClose.Location = New System.Drawing.Point(236, 45)
        Me.ButtonTestPvClose.Name = "ButtonTestPvClose"
        Me.ButtonTestPvClose.Size = New System.Drawing.Size(45, 23)
        Me.ButtonTestPvClose.Text = "Test"
        Me.ButtonTestPvClose.UseVisualStyleBackColor = True
        '
        'ButtonTestPvOpen
        '
        Me.ButtonTestPvOpen.Location = New System.Drawing.Point(236, 71)
        Me.ButtonTestPvOpen.Name = "ButtonTestPvOpen"
        Me.ButtonTestPvOpen.Size = New System.Drawing.Size(45, 23)
        Me.ButtonTestPvOpen.Text = "Test"
        Me.ButtonTestPvOpen.UseVisualStyleBackColor = True
        '
        'PvMapSw
        '
        Me.PvMapSw.AutoSize = True
        Me.PvMapSw.Location = New System.Drawing.Point(11, 124)
        Me.PvMapSw.Name = "PvMapSw"
        Me.PvMapSw.Size = New System.Drawing.Size(111, 17)
        Me.PvMapSw.Text = "PV map switch"
        Me.PvMapSw.UseVisualStyleBackColor = True
        '
        'PowerUpTest
        '
        Me.PowerUpTest.AutoSize = True
        Me.PowerUpTest.Location = New System.Drawing.Point(11, 150)
        Me.PowerUpTest.Name = "PowerUpTest"
        Me.PowerUpTest.Size = New System.Drawing.Size(111, 17)
        Me.PowerUpTest.Text = "Power-up test"
        Me.PowerUpTest.UseVisualStyleBackColor = True
        '
        'GroupBoxIgnMap1
        '
        Me.GroupBoxIgnMap1.Controls.Add(Me.LabelIgnPoints1)
        Me.GroupBoxIgnMap1.Controls.Add(Me.NrIgnPointsMap1)
        Me.GroupBoxIgnMap1.Location = New System.Drawing.Point(310, 42)
        Me.GroupBoxIgnMap1.Name = "GroupBoxIgnMap1"
        Me.GroupBoxIgnMap1.Size = New System.Drawing.Size(650, 82)
        Me.GroupBoxIgnMap1.Text = "Ignition map 1"
        '
        'LabelIgnPoints1
        '
        Me.LabelIgnPoints1.AutoSize = True
        Me.LabelIgnPoints1.Location = New System.Drawing.Point(8, 16)
        Me.LabelIgnPoints1.Name = "LabelIgnPoints1"
        Me.LabelIgnPoints1.Size = New System.Drawing.Size(42, 13)
        Me.LabelIgnPoints1.Text = "Points"
        '
        'NrIgnPointsMap1
        '
        Me.NrIgnPointsMap1.Location = New System.Drawing.Point(8, 32)
        Me.NrIgnPointsMap1.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NrIgnPointsMap1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NrIgnPointsMap1.Name = "NrIgnPointsMap1"
        Me.NrIgnPointsMap1.Size = New System.Drawing.Size(45, 20)
        Me.NrIgnPointsMap1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NrIgnPointsMap1.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'GroupBoxIgnMap2
        '
        Me.GroupBoxIgnMap2.Controls.Add(Me.LabelIgnPoints2)
        Me.GroupBoxIgnMap2.Controls.Add(Me.NrIgnPointsMap2)
        Me.GroupBoxIgnMap2.Location = New System.Drawing.Point(310, 128)
        Me.GroupBoxIgnMap2.Name = "GroupBoxIgnMap2"
        Me.GroupBoxIgnMap2.Size = New System.Drawing.Size(650, 82)
        Me.GroupBoxIgnMap2.Text = "Ignition map 2"
        '
        'LabelIgnPoints2
        '
        Me.LabelIgnPoints2.AutoSize = True
        Me.LabelIgnPoints2.Location = New System.Drawing.Point(8, 16)
        Me.LabelIgnPoints2.Name = "LabelIgnPoints2"
        Me.LabelIgnPoints2.Size = New System.Drawing.Size(42, 13)
        Me.LabelIgnPoints2.Text = "Points"
        '
        'NrIgnPointsMap2
        '
        Me.NrIgnPointsMap2.Location = New System.Drawing.Point(8, 32)
        Me.NrIgnPointsMap2.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NrIgnPointsMap2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NrIgnPointsMap2.Name = "NrIgnPointsMap2"
        Me.NrIgnPointsMap2.Size = New System.Drawing.Size(45, 20)
        Me.NrIgnPointsMap2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NrIgnPointsMap2.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'GroupBoxPvMap1
        '
        Me.GroupBoxPvMap1.Controls.Add(Me.LabelPvPoints1)
        Me.GroupBoxPvMap1.Controls.Add(Me.PvMap1Points)
        Me.GroupBoxPvMap1.Location = New System.Drawing.Point(310, 214)
        Me.GroupBoxPvMap1.Name = "GroupBoxPvMap1"
        Me.GroupBoxPvMap1.Size = New System.Drawing.Size(530, 82)
        Me.GroupBoxPvMap1.Text = "PV map 1"
        '
        'LabelPvPoints1
        '
        Me.LabelPvPoints1.AutoSize = True
        Me.LabelPvPoints1.Location = New System.Drawing.Point(8, 16)
        Me.LabelPvPoints1.Name = "LabelPvPoints1"
        Me.LabelPvPoints1.Size = New System.Drawing.Size(42, 13)
        Me.LabelPvPoints1.Text = "Points"
        '
        'PvMap1Points
        '
        Me.PvMap1Points.Location = New System.Drawing.Point(8, 32)
        Me.PvMap1Points.Maximum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.PvMap1Points.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.PvMap1Points.Name = "PvMap1Points"
        Me.PvMap1Points.Size = New System.Drawing.Size(45, 20)
        Me.PvMap1Points.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.PvMap1Points.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'GroupBoxPvMap2
        '
        Me.GroupBoxPvMap2.Controls.Add(Me.LabelPvPoints2)
        Me.GroupBoxPvMap2.Controls.Add(Me.PvMap2Points)
        Me.GroupBoxPvMap2.Location = New System.Drawing.Point(310, 300)
        Me.GroupBoxPvMap2.Name = "GroupBoxPvMap2"
        Me.GroupBoxPvMap2.Size = New System.Drawing.Size(530, 82)
        Me.GroupBoxPvMap2.Text = "PV map 2"
        '
        'LabelPvPoints2
        '
        Me.LabelPvPoints2.AutoSize = True
        Me.LabelPvPoints2.Location = New System.Drawing.Point(8, 16)
        Me.LabelPvPoints2.Name = "LabelPvPoints2"
        Me.LabelPvPoints2.Size = New System.Drawing.Size(42, 13)
        Me.LabelPvPoints2.Text = "Points"
        '
        'PvMap2Points
        '
        Me.PvMap2Points.Location = New System.Drawing.Point(8, 32)
        Me.PvMap2Points.Maximum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.PvMap2Points.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.PvMap2Points.Name = "PvMap2Points"
        Me.PvMap2Points.Size = New System.Drawing.Size(45, 20)
        Me.PvMap2Points.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.PvMap2Points.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'GroupBoxPvMap3
        '
        Me.GroupBoxPvMap3.Controls.Add(Me.LabelPvPoints3)
        Me.GroupBoxPvMap3.Controls.Add(Me.PvMap3Points)
        Me.GroupBoxPvMap3.Location = New System.Drawing.Point(310, 386)
        Me.GroupBoxPvMap3.Name = "GroupBoxPvMap3"
        Me.GroupBoxPvMap3.Size = New System.Drawing.Size(530, 82)
        Me.GroupBoxPvMap3.Text = "PV map 3"
        '
        'LabelPvPoints3
        '
        Me.LabelPvPoints3.AutoSize = True
        Me.LabelPvPoints3.Location = New System.Drawing.Point(8, 16)
        Me.LabelPvPoints3.Name = "LabelPvPoints3"
        Me.LabelPvPoints3.Size = New System.Drawing.Size(42, 13)
        Me.LabelPvPoints3.Text = "Points"
        '
        'PvMap3Points
        '
        Me.PvMap3Points.Location = New System.Drawing.Point(8, 32)
        Me.PvMap3Points.Maximum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.PvMap3Points.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.PvMap3Points.Name = "PvMap3Points"
        Me.PvMap3Points.Size = New System.Drawing.Size(45, 20)
        Me.PvMap3Points.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.PvMap3Points.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'GroupBoxPvMap4
        '
        Me.GroupBoxPvMap4.Controls.Add(Me.LabelPvPoints4)
        Me.GroupBoxPvMap4.Controls.Add(Me.PvMap4Points)
        Me.GroupBoxPvMap4.Location = New System.Drawing.Point(310, 472)
        Me.GroupBoxPvMap4.Name = "GroupBoxPvMap4"
        Me.GroupBoxPvMap4.Size = New System.Drawing.Size(530, 82)
        Me.GroupBoxPvMap4.Text = "PV map 4"
        '
        'LabelPvPoints4
        '
        Me.LabelPvPoints4.AutoSize = True
        Me.LabelPvPoints4.Location = New System.Drawing.Point(8, 16)
        Me.LabelPvPoints4.Name = "LabelPvPoints4"
        Me.LabelPvPoints4.Size = New System.Drawing.Size(42, 13)
        Me.LabelPvPoints4.Text = "Points"
        '
        'PvMap4Points
        '
        Me.PvMap4Points.Location = New System.Drawing.Point(8, 32)
        Me.PvMap4Points.Maximum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.PvMap4Points.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.PvMap4Points.Name = "PvMap4Points"
        Me.PvMap4Points.Size = New System.Drawing.Size(45, 20)
        Me.PvMap4Points.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.PvMap4Points.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'GroupBoxPvMap5
        '
        Me.GroupBoxPvMap5.Controls.Add(Me.LabelPvPoints5)
        Me.GroupBoxPvMap5.Controls.Add(Me.PvMap5Points)
        Me.GroupBoxPvMap5.Location = New System.Drawing.Point(310, 558)
        Me.GroupBoxPvMap5.Name = "GroupBoxPvMap5"
        Me.GroupBoxPvMap5.Size = New System.Drawing.Size(530, 82)
        Me.GroupBoxPvMap5.Text = "PV map 5"
        '
        'LabelPvPoints5
        '
        Me.LabelPvPoints5.AutoSize = True
        Me.LabelPvPoints5.Location = New System.Drawing.Point(8, 16)
        Me.LabelPvPoints5.Name = "LabelPvPoints5"
        Me.LabelPvPoints5.Size = New System.Drawing.Size(42, 13)
        Me.LabelPvPoints5.Text = "Points"
        '
        'PvMap5Points
        '
        Me.PvMap5Points.Location = New System.Drawing.Point(8, 32)
        Me.PvMap5Points.Maximum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.PvMap5Points.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.PvMap5Points.Name = "PvMap5Points"
        Me.PvMap5Points.Size = New System.Drawing.Size(45, 20)
        Me.PvMap5Points.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.PvMap5Points.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'ChartIgnMap
        '
        Me.ChartIgnMap.ChartAreas.Add(ChartArea1)
        Me.ChartIgnMap.Location = New System.Drawing.Point(968, 42)
        Me.ChartIgnMap.Name = "ChartIgnMap"
        Me.ChartIgnMap.Series.Add(Series1)
        Me.ChartIgnMap.Size = New System.Drawing.Size(312, 294)
        '
        'ChartPvMap
        '
        Me.ChartPvMap.ChartAreas.Add(ChartArea2)
        Me.ChartPvMap.Location = New System.Drawing.Point(848, 342)
        Me.ChartPvMap.Name = "ChartPvMap"
        Me.ChartPvMap.Series.Add(Series2)
        Me.ChartPvMap.Size = New System.Drawing.Size(432, 302)
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "Old calibration (*.zee)|*.zee|All files (*.*)|*.*"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1290, 654)
        Me.Controls.Add(Me.ButtonOpen)
        Me.Controls.Add(Me.ButtonRead)
        Me.Controls.Add(Me.ButtonWrite)
        Me.Controls.Add(Me.ButtonMonitor)
        Me.Controls.Add(Me.LabelDevice)
        Me.Controls.Add(Me.LabelSoftwareVer)
        Me.Controls.Add(Me.TextBoxSoftwareVer)
        Me.Controls.Add(Me.GroupBoxIgnition)
        Me.Controls.Add(Me.GroupBoxPv)
        Me.Controls.Add(Me.GroupBoxIgnMap1)
        Me.Controls.Add(Me.GroupBoxIgnMap2)
        Me.Controls.Add(Me.GroupBoxPvMap1)
        Me.Controls.Add(Me.GroupBoxPvMap2)
        Me.Controls.Add(Me.GroupBoxPvMap3)
        Me.Controls.Add(Me.GroupBoxPvMap4)
        Me.Controls.Add(Me.GroupBoxPvMap5)
        Me.Controls.Add(Me.ChartIgnMap)
        Me.Controls.Add(Me.ChartPvMap)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PCDI-10VT / PCDI-10T"
        Me.GroupBoxIgnition.ResumeLayout(False)
        Me.GroupBoxIgnition.PerformLayout()
        Me.GroupBoxPv.ResumeLayout(False)
        Me.GroupBoxPv.PerformLayout()
        Me.GroupBoxIgnMap1.ResumeLayout(False)
        Me.GroupBoxIgnMap1.PerformLayout()
        Me.GroupBoxIgnMap2.ResumeLayout(False)
        Me.GroupBoxIgnMap2.PerformLayout()
        Me.GroupBoxPvMap1.ResumeLayout(False)
        Me.GroupBoxPvMap1.PerformLayout()
        Me.GroupBoxPvMap2.ResumeLayout(False)
        Me.GroupBoxPvMap2.PerformLayout()
        Me.GroupBoxPvMap3.ResumeLayout(False)
        Me.GroupBoxPvMap3.PerformLayout()
        Me.GroupBoxPvMap4.ResumeLayout(False)
        Me.GroupBoxPvMap4.PerformLayout()
        Me.GroupBoxPvMap5.ResumeLayout(False)
        Me.GroupBoxPvMap5.PerformLayout()
        CType(Me.StaticAngle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RevLimit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DelayComp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PulsesPerRev, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IgnMap, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Advance, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ShiftLight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ShiftKillTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PvMap, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PvClosePosition, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PvOpenPosition, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PvDeviation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NrIgnPointsMap1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NrIgnPointsMap2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PvMap1Points, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PvMap2Points, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PvMap3Points, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PvMap4Points, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PvMap5Points, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonOpen As System.Windows.Forms.Button
    Friend WithEvents ButtonRead As System.Windows.Forms.Button
    Friend WithEvents ButtonWrite As System.Windows.Forms.Button
    Friend WithEvents ButtonMonitor As System.Windows.Forms.Button
    Friend WithEvents LabelDevice As System.Windows.Forms.Label
    Friend WithEvents LabelSoftwareVer As System.Windows.Forms.Label
    Friend WithEvents TextBoxSoftwareVer As System.Windows.Forms.TextBox
    Friend WithEvents GroupBoxIgnition As System.Windows.Forms.GroupBox
    Friend WithEvents LabelStaticAngle As System.Windows.Forms.Label
    Friend WithEvents StaticAngle As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelUnitStaticAngle As System.Windows.Forms.Label
    Friend WithEvents LabelRevLimit As System.Windows.Forms.Label
    Friend WithEvents RevLimit As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelUnitRevLimit As System.Windows.Forms.Label
    Friend WithEvents LabelDelayComp As System.Windows.Forms.Label
    Friend WithEvents DelayComp As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelUnitDelayComp As System.Windows.Forms.Label
    Friend WithEvents LabelPulsesPerRev As System.Windows.Forms.Label
    Friend WithEvents PulsesPerRev As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelIgnMap As System.Windows.Forms.Label
    Friend WithEvents IgnMap As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelAdvance As System.Windows.Forms.Label
    Friend WithEvents Advance As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelUnitAdvance As System.Windows.Forms.Label
    Friend WithEvents LabelShiftLight As System.Windows.Forms.Label
    Friend WithEvents ShiftLight As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelUnitShiftLight As System.Windows.Forms.Label
    Friend WithEvents LabelShiftKillTime As System.Windows.Forms.Label
    Friend WithEvents ShiftKillTime As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelUnitShiftKillTime As System.Windows.Forms.Label
    Friend WithEvents IgnMapSw As System.Windows.Forms.CheckBox
    Friend WithEvents TriggerMode_2 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBoxPv As System.Windows.Forms.GroupBox
    Friend WithEvents LabelPvMap As System.Windows.Forms.Label
    Friend WithEvents PvMap As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelPvClosePosition As System.Windows.Forms.Label
    Friend WithEvents PvClosePosition As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelPvOpenPosition As System.Windows.Forms.Label
    Friend WithEvents PvOpenPosition As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelPvDeviation As System.Windows.Forms.Label
    Friend WithEvents PvDeviation As System.Windows.Forms.NumericUpDown
    Friend WithEvents ButtonTestPvClose As System.Windows.Forms.Button
    Friend WithEvents ButtonTestPvOpen As System.Windows.Forms.Button
    Friend WithEvents PvMapSw As System.Windows.Forms.CheckBox
    Friend WithEvents PowerUpTest As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBoxIgnMap1 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelIgnPoints1 As System.Windows.Forms.Label
    Friend WithEvents NrIgnPointsMap1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBoxIgnMap2 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelIgnPoints2 As System.Windows.Forms.Label
    Friend WithEvents NrIgnPointsMap2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBoxPvMap1 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelPvPoints1 As System.Windows.Forms.Label
    Friend WithEvents PvMap1Points As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBoxPvMap2 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelPvPoints2 As System.Windows.Forms.Label
    Friend WithEvents PvMap2Points As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBoxPvMap3 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelPvPoints3 As System.Windows.Forms.Label
    Friend WithEvents PvMap3Points As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBoxPvMap4 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelPvPoints4 As System.Windows.Forms.Label
    Friend WithEvents PvMap4Points As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBoxPvMap5 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelPvPoints5 As System.Windows.Forms.Label
    Friend WithEvents PvMap5Points As System.Windows.Forms.NumericUpDown
    Friend WithEvents ChartIgnMap As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents ChartPvMap As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
End Class
