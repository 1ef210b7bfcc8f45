Imports System.Windows.Forms.DataVisualization.Charting


''' <summary>
''' Fills and draws the ignition chart. Each of the two ignition maps becomes one line of advance
''' angle over rpm, and the lines are found by the series names set here.
''' </summary>
Module ChartIgnMode

    ''' <summary>
    ''' Run once before any DrawIgnChart call. DrawIgnChart looks up the series "Ign Map #1" and
    ''' "#2", so these names must match exactly.
    ''' </summary>
    Public Sub ChartIgnInit()
        ' Gridlines every 500 RPM, with a label on every second one.
        Form1.ChartIgnMap.ChartAreas(0).AxisX.Interval = 500
        Form1.ChartIgnMap.ChartAreas(0).AxisX.LabelStyle.Interval = 1000
        Form1.ChartIgnMap.ChartAreas(0).AxisX.LineWidth = 2
        Form1.ChartIgnMap.ChartAreas(0).AxisX.MajorGrid.LineDashStyle = ChartDashStyle.Dot
        Form1.ChartIgnMap.ChartAreas(0).AxisX.MajorGrid.LineColor = Color.Silver

        ' Angles start at 0, the angle input Minimum.
        Form1.ChartIgnMap.ChartAreas(0).AxisY.Minimum = 0
        Form1.ChartIgnMap.ChartAreas(0).AxisY.Interval = 1
        Form1.ChartIgnMap.ChartAreas(0).AxisY.LabelStyle.Interval = 5
        Form1.ChartIgnMap.ChartAreas(0).AxisY.LineWidth = 2
        Form1.ChartIgnMap.ChartAreas(0).AxisY.MajorGrid.LineDashStyle = ChartDashStyle.Dot
        Form1.ChartIgnMap.ChartAreas(0).AxisY.MajorGrid.LineColor = Color.Silver

        Form1.ChartIgnMap.Series(0).Name = "Ign Map #1"
        Form1.ChartIgnMap.Series("Ign Map #1").ChartType = SeriesChartType.FastLine
        Form1.ChartIgnMap.Series("Ign Map #1").BorderWidth = 2
        Form1.ChartIgnMap.Series("Ign Map #1").Color = Color.FromArgb(180, Color.Red)

        Form1.ChartIgnMap.Series.Add("Ign Map #2")
        Form1.ChartIgnMap.Series("Ign Map #2").ChartType = SeriesChartType.FastLine
        Form1.ChartIgnMap.Series("Ign Map #2").BorderWidth = 2
        Form1.ChartIgnMap.Series("Ign Map #2").Color = Color.FromArgb(180, Color.DeepSkyBlue)
    End Sub

    ''' <summary>
    ''' Redraws both ignition lines, for NrIgnPointsMap1 and NrIgnPointsMap2 points. As on the PV
    ''' chart, each line runs from 0 RPM to 500 past the higher last breakpoint of the two maps.
    ''' Any failure, such as a map not yet drawn, leaves the lines as they were.
    ''' </summary>
    Public Sub DrawIgnChart()
        Dim RpmMax As UShort
        Dim alpha As NumericUpDown

        Try
            alpha = Form1.Ign1Rpm.Rpm.Item(Form1.NrIgnPointsMap1.Value)
            RpmMax = CUShort(alpha.Value)
            alpha = Form1.Ign2Rpm.Rpm.Item(Form1.NrIgnPointsMap2.Value)
            If alpha.Value > RpmMax Then RpmMax = CUShort(alpha.Value)

            Form1.ChartIgnMap.ChartAreas(0).AxisX.Minimum = 0
            Form1.ChartIgnMap.ChartAreas(0).AxisX.Maximum = RpmMax + 500

            DrawIgnLine("Ign Map #1", Form1.Ign1Rpm, Form1.Ign1Angle, CByte(Form1.NrIgnPointsMap1.Value), RpmMax)
            DrawIgnLine("Ign Map #2", Form1.Ign2Rpm, Form1.Ign2Angle, CByte(Form1.NrIgnPointsMap2.Value), RpmMax)
        Catch

        End Try
    End Sub

    ''' <summary>
    ''' Slot 0 is a lead-in at 0 RPM and slot Points + 1 a tail at RpmMax + 500, both at the angle
    ''' of the nearest breakpoint; the breakpoints fill slots 1 to Points.
    ''' </summary>
    Private Sub DrawIgnLine(ByVal name As String, ByVal rpm As ClassDrawMap, ByVal angle As ClassDrawMap, ByVal Points As Byte, ByVal RpmMax As UShort)
        Dim ChartPointsX(Points + 1) As UShort
        Dim ChartPointsY(Points + 1) As Decimal
        Dim alpha As NumericUpDown

        For x As Byte = 1 To Points
            alpha = rpm.Rpm.Item(x)
            ChartPointsX(x) = CUShort(alpha.Value)
            alpha = angle.Angle.Item(x)
            ChartPointsY(x) = alpha.Value
        Next
        ChartPointsX(Points + 1) = RpmMax + 500
        ChartPointsY(0) = ChartPointsY(1)
        ChartPointsY(Points + 1) = ChartPointsY(Points)

        Form1.ChartIgnMap.Series(name).Points.DataBindXY(ChartPointsX, ChartPointsY)
    End Sub

End Module
