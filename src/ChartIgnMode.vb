Imports System.Windows.Forms.DataVisualization.Charting


''' <summary>
''' Fills and draws the ignition chart: one line of angle over rpm for each ignition map, found by
''' the series names set here.
''' </summary>
Module ChartIgnMode

    ''' <summary>
    ''' Run once before any DrawIgnChart call, which looks up the series "Ign Map #1" and "#2".
    ''' </summary>
    Public Sub ChartIgnInit()
        ' Gridlines every 500 RPM and every degree, with a label on every second and fifth one.
        With Form1.ChartIgnMap.ChartAreas(0).AxisX
            .Interval = 500
            .LabelStyle.Interval = 1000
            .LineWidth = 2
            .MajorGrid.LineDashStyle = ChartDashStyle.Dot
            .MajorGrid.LineColor = Color.Silver
        End With
        With Form1.ChartIgnMap.ChartAreas(0).AxisY
            .Minimum = 0
            .Interval = 1
            .LabelStyle.Interval = 5
            .LineWidth = 2
            .MajorGrid.LineDashStyle = ChartDashStyle.Dot
            .MajorGrid.LineColor = Color.Silver
        End With

        Form1.ChartIgnMap.Series(0).Name = "Ign Map #1"
        Form1.ChartIgnMap.Series.Add("Ign Map #2")
        For Each line As Series In Form1.ChartIgnMap.Series
            line.ChartType = SeriesChartType.FastLine
            line.BorderWidth = 2
        Next
        Form1.ChartIgnMap.Series("Ign Map #1").Color = Color.FromArgb(180, Color.Red)
        Form1.ChartIgnMap.Series("Ign Map #2").Color = Color.FromArgb(180, Color.DeepSkyBlue)
    End Sub

    ''' <summary>
    ''' Redraws both lines, for NrIgnPointsMap1 and NrIgnPointsMap2 points. As on the PV chart,
    ''' each runs from 0 RPM to 500 past the higher last point of the two maps. Any failure, such
    ''' as a map not yet drawn, leaves the lines as they were.
    ''' </summary>
    Public Sub DrawIgnChart()
        Dim RpmMax As UShort
        Dim input As NumericUpDown

        Try
            input = Form1.Ign1Rpm.Rpm.Item(Form1.NrIgnPointsMap1.Value)
            RpmMax = CUShort(input.Value)
            input = Form1.Ign2Rpm.Rpm.Item(Form1.NrIgnPointsMap2.Value)
            If input.Value > RpmMax Then RpmMax = CUShort(input.Value)

            Form1.ChartIgnMap.ChartAreas(0).AxisX.Minimum = 0
            Form1.ChartIgnMap.ChartAreas(0).AxisX.Maximum = RpmMax + 500
            DrawIgnLine("Ign Map #1", Form1.Ign1Rpm, Form1.Ign1Angle, CByte(Form1.NrIgnPointsMap1.Value), RpmMax)
            DrawIgnLine("Ign Map #2", Form1.Ign2Rpm, Form1.Ign2Angle, CByte(Form1.NrIgnPointsMap2.Value), RpmMax)
        Catch

        End Try
    End Sub

    ''' <summary>
    ''' Slot 0 is a lead-in at 0 RPM and slot Points + 1 a tail at RpmMax + 500, at the angles of the
    ''' first and last points, which fill slots 1 to Points.
    ''' </summary>
    Private Sub DrawIgnLine(ByVal name As String, ByVal rpm As ClassDrawMap, ByVal angle As ClassDrawMap, ByVal Points As Byte, ByVal RpmMax As UShort)
        Dim ChartPointsX(Points + 1) As UShort
        Dim ChartPointsY(Points + 1) As Decimal
        Dim input As NumericUpDown

        For x As Byte = 1 To Points
            input = rpm.Rpm.Item(x)
            ChartPointsX(x) = CUShort(input.Value)
            input = angle.Angle.Item(x)
            ChartPointsY(x) = input.Value
        Next
        ChartPointsX(Points + 1) = RpmMax + 500
        ChartPointsY(0) = ChartPointsY(1)
        ChartPointsY(Points + 1) = ChartPointsY(Points)

        Form1.ChartIgnMap.Series(name).Points.DataBindXY(ChartPointsX, ChartPointsY)
    End Sub

End Module
