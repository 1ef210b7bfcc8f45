Imports System.Windows.Forms.DataVisualization.Charting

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

    Private components As System.ComponentModel.IContainer

    ' The map group boxes get their grids from ClassDrawMap in Load.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components) With {.Interval = 1000, .Enabled = True}
        Me.OpenFileDialog1 = New OpenFileDialog With {.Filter = "Old calibration (*.zee)|*.zee|All files (*.*)|*.*"}

        Me.ButtonOpen = New Button With {.Text = "Open", .Location = New Point(10, 10)}
        Me.ButtonRead = New Button With {.Text = "Read", .Location = New Point(91, 10)}
        Me.ButtonWrite = New Button With {.Text = "Write", .Location = New Point(172, 10)}
        Me.ButtonMonitor = New Button With {.Text = "Monitor", .Location = New Point(253, 10)}
        Me.LabelDevice = New Label With {.Text = "No device connected", .Location = New Point(345, 15), .AutoSize = True}
        Me.TextBoxSoftwareVer = New TextBox With {.Location = New Point(640, 11), .Size = New Size(70, 20), .ReadOnly = True}

        Me.GroupBoxIgnition = New GroupBox With {.Text = "Ignition", .Location = New Point(10, 42), .Size = New Size(290, 290)}
        Me.StaticAngle = New NumericUpDown With {.DecimalPlaces = 1, .Increment = 0.1D, .Maximum = 90, .Value = 10}
        Me.RevLimit = New NumericUpDown With {.Increment = 100, .Maximum = 25000, .Minimum = 1000, .Value = 12000}
        Me.DelayComp = New NumericUpDown With {.Increment = 10, .Maximum = 2550}
        Me.PulsesPerRev = New NumericUpDown With {.Maximum = 255, .Minimum = 1}
        Me.IgnMap = New NumericUpDown With {.Maximum = 2, .Minimum = 1}
        Me.Advance = New NumericUpDown With {.DecimalPlaces = 1, .Increment = 0.1D, .Maximum = 20, .Minimum = -20}
        Me.ShiftLight = New NumericUpDown With {.Increment = 100, .Maximum = 25000, .Value = 10000}
        Me.ShiftKillTime = New NumericUpDown With {.Increment = 10, .Maximum = 2550}
        Me.IgnMapSw = New CheckBox With {.Text = "Ignition map switch", .AutoSize = True}
        Me.TriggerMode_2 = New CheckBox With {.Text = "Trigger mode 2", .AutoSize = True}
        AddRow(Me.GroupBoxIgnition, 0, "Static angle (deg)", Me.StaticAngle)
        AddRow(Me.GroupBoxIgnition, 1, "Rev limit (RPM)", Me.RevLimit)
        AddRow(Me.GroupBoxIgnition, 2, "Delay compensation (us)", Me.DelayComp)
        AddRow(Me.GroupBoxIgnition, 3, "Pulses per revolution", Me.PulsesPerRev)
        AddRow(Me.GroupBoxIgnition, 4, "Ignition map", Me.IgnMap)
        AddRow(Me.GroupBoxIgnition, 5, "Advance (deg)", Me.Advance)
        AddRow(Me.GroupBoxIgnition, 6, "Shift light (RPM)", Me.ShiftLight)
        AddRow(Me.GroupBoxIgnition, 7, "Shift kill time (ms)", Me.ShiftKillTime)
        AddRow(Me.GroupBoxIgnition, 8, Nothing, Me.IgnMapSw)
        AddRow(Me.GroupBoxIgnition, 9, Nothing, Me.TriggerMode_2)

        Me.GroupBoxPv = New GroupBox With {.Text = "Power valve", .Location = New Point(10, 338), .Size = New Size(290, 180)}
        Me.PvMap = New NumericUpDown With {.Maximum = 5, .Minimum = 1}
        Me.PvClosePosition = New NumericUpDown With {.Maximum = 1000, .Value = 240}
        Me.PvOpenPosition = New NumericUpDown With {.Maximum = 1000, .Value = 760}
        Me.PvDeviation = New NumericUpDown With {.Maximum = 255}
        Me.PvMapSw = New CheckBox With {.Text = "PV map switch", .AutoSize = True}
        Me.PowerUpTest = New CheckBox With {.Text = "Power-up test", .AutoSize = True}
        Me.ButtonTestPvClose = New Button With {.Text = "Test", .Location = New Point(236, 45), .Size = New Size(45, 23)}
        Me.ButtonTestPvOpen = New Button With {.Text = "Test", .Location = New Point(236, 71), .Size = New Size(45, 23)}
        Me.GroupBoxPv.Controls.AddRange({Me.ButtonTestPvClose, Me.ButtonTestPvOpen})
        AddRow(Me.GroupBoxPv, 0, "PV map", Me.PvMap)
        AddRow(Me.GroupBoxPv, 1, "PV close position", Me.PvClosePosition)
        AddRow(Me.GroupBoxPv, 2, "PV open position", Me.PvOpenPosition)
        AddRow(Me.GroupBoxPv, 3, "PV deviation", Me.PvDeviation)
        AddRow(Me.GroupBoxPv, 4, Nothing, Me.PvMapSw)
        AddRow(Me.GroupBoxPv, 5, Nothing, Me.PowerUpTest)

        Me.GroupBoxIgnMap1 = New GroupBox With {.Text = "Ignition map 1", .Location = New Point(310, 42), .Size = New Size(650, 82)}
        Me.GroupBoxIgnMap2 = New GroupBox With {.Text = "Ignition map 2", .Location = New Point(310, 128), .Size = New Size(650, 82)}
        Me.GroupBoxPvMap1 = New GroupBox With {.Text = "PV map 1", .Location = New Point(310, 214), .Size = New Size(530, 82)}
        Me.GroupBoxPvMap2 = New GroupBox With {.Text = "PV map 2", .Location = New Point(310, 300), .Size = New Size(530, 82)}
        Me.GroupBoxPvMap3 = New GroupBox With {.Text = "PV map 3", .Location = New Point(310, 386), .Size = New Size(530, 82)}
        Me.GroupBoxPvMap4 = New GroupBox With {.Text = "PV map 4", .Location = New Point(310, 472), .Size = New Size(530, 82)}
        Me.GroupBoxPvMap5 = New GroupBox With {.Text = "PV map 5", .Location = New Point(310, 558), .Size = New Size(530, 82)}
        Me.NrIgnPointsMap1 = New NumericUpDown With {.Maximum = 10, .Minimum = 1, .Value = 10}
        Me.NrIgnPointsMap2 = New NumericUpDown With {.Maximum = 10, .Minimum = 1, .Value = 10}
        Me.PvMap1Points = New NumericUpDown With {.Maximum = 8, .Minimum = 1, .Value = 8}
        Me.PvMap2Points = New NumericUpDown With {.Maximum = 8, .Minimum = 1, .Value = 8}
        Me.PvMap3Points = New NumericUpDown With {.Maximum = 8, .Minimum = 1, .Value = 8}
        Me.PvMap4Points = New NumericUpDown With {.Maximum = 8, .Minimum = 1, .Value = 8}
        Me.PvMap5Points = New NumericUpDown With {.Maximum = 8, .Minimum = 1, .Value = 8}
        AddPoints(Me.GroupBoxIgnMap1, Me.NrIgnPointsMap1)
        AddPoints(Me.GroupBoxIgnMap2, Me.NrIgnPointsMap2)
        AddPoints(Me.GroupBoxPvMap1, Me.PvMap1Points)
        AddPoints(Me.GroupBoxPvMap2, Me.PvMap2Points)
        AddPoints(Me.GroupBoxPvMap3, Me.PvMap3Points)
        AddPoints(Me.GroupBoxPvMap4, Me.PvMap4Points)
        AddPoints(Me.GroupBoxPvMap5, Me.PvMap5Points)

        Me.ChartIgnMap = New Chart With {.Location = New Point(968, 42), .Size = New Size(312, 294)}
        Me.ChartIgnMap.ChartAreas.Add(New ChartArea())
        Me.ChartIgnMap.Series.Add(New Series())
        Me.ChartPvMap = New Chart With {.Location = New Point(848, 342), .Size = New Size(432, 302)}
        Me.ChartPvMap.ChartAreas.Add(New ChartArea())
        Me.ChartPvMap.Series.Add(New Series())

        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1290, 654)
        Me.Controls.AddRange({Me.ButtonOpen, Me.ButtonRead, Me.ButtonWrite, Me.ButtonMonitor, Me.LabelDevice,
                              New Label With {.Text = "Software version:", .Location = New Point(540, 15), .AutoSize = True},
                              Me.TextBoxSoftwareVer, Me.GroupBoxIgnition, Me.GroupBoxPv, Me.GroupBoxIgnMap1, Me.GroupBoxIgnMap2,
                              Me.GroupBoxPvMap1, Me.GroupBoxPvMap2, Me.GroupBoxPvMap3, Me.GroupBoxPvMap4, Me.GroupBoxPvMap5,
                              Me.ChartIgnMap, Me.ChartPvMap})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PCDI-10VT / PCDI-10T"
    End Sub

    ''' <summary>
    ''' Puts input on line row of group, with its caption left of it; a check box is its own caption.
    ''' </summary>
    Private Sub AddRow(ByVal group As GroupBox, ByVal row As Integer, ByVal caption As String, ByVal input As Control)
        If caption Is Nothing Then
            input.Location = New Point(11, 20 + 26 * row)
        Else
            group.Controls.Add(New Label With {.Text = caption, .Location = New Point(8, 23 + 26 * row), .AutoSize = True})
            input.Location = New Point(160, 20 + 26 * row)
            input.Width = 70
        End If
        group.Controls.Add(input)
    End Sub

    ''' <summary>
    ''' Puts a map's point count at the left of its group box, under the caption "Points".
    ''' </summary>
    Private Sub AddPoints(ByVal group As GroupBox, ByVal input As NumericUpDown)
        group.Controls.Add(New Label With {.Text = "Points", .Location = New Point(8, 16), .AutoSize = True})
        input.Location = New Point(8, 32)
        input.Width = 45
        group.Controls.Add(input)
    End Sub

    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents ButtonOpen, ButtonRead, ButtonWrite, ButtonMonitor, ButtonTestPvClose, ButtonTestPvOpen As Button
    Friend WithEvents LabelDevice As Label
    Friend WithEvents TextBoxSoftwareVer As TextBox
    Friend WithEvents GroupBoxIgnition, GroupBoxPv, GroupBoxIgnMap1, GroupBoxIgnMap2 As GroupBox
    Friend WithEvents GroupBoxPvMap1, GroupBoxPvMap2, GroupBoxPvMap3, GroupBoxPvMap4, GroupBoxPvMap5 As GroupBox
    Friend WithEvents StaticAngle, RevLimit, DelayComp, PulsesPerRev, IgnMap, Advance, ShiftLight, ShiftKillTime As NumericUpDown
    Friend WithEvents PvMap, PvClosePosition, PvOpenPosition, PvDeviation As NumericUpDown
    Friend WithEvents NrIgnPointsMap1, NrIgnPointsMap2, PvMap1Points, PvMap2Points, PvMap3Points, PvMap4Points, PvMap5Points As NumericUpDown
    Friend WithEvents IgnMapSw, TriggerMode_2, PvMapSw, PowerUpTest As CheckBox
    Friend WithEvents ChartIgnMap, ChartPvMap As Chart
End Class
