' Draws the five PV maps as line series on one chart, reading the RPM and percentage inputs that
' ClassDrawMap builds on Form1. ChartPvInit styles the axes and creates the five named series, so
' it must run once before DrawPvChart. DrawPvChart first finds the highest RPM in the last used
' column of all five maps, then uses that value to set one shared X-axis end. It then builds each
' table's X/Y point arrays and binds them to the matching series.
Imports System.Windows.Forms.DataVisualization.Charting


Module ChartPvMode

    ''' <summary>
    ''' Sets fixed axis scales and styles, renames the designer's first series, and adds four more.
    ''' Each series gets its own colour, so up to five maps can be told apart on the same chart.
    ''' </summary>
    Public Sub ChartPvInit()
        Form1.ChartPvMap.ChartAreas(0).AxisX.Interval = 500
        Form1.ChartPvMap.ChartAreas(0).AxisX.LabelStyle.Interval = 1000
        Form1.ChartPvMap.ChartAreas(0).AxisX.LineWidth = 2
        Form1.ChartPvMap.ChartAreas(0).AxisX.MajorGrid.LineDashStyle = ChartDashStyle.Dot
        Form1.ChartPvMap.ChartAreas(0).AxisX.MajorGrid.LineColor = Color.Silver

        ' The Y range of 0 to 100 matches the 0–100 range of the percentage inputs that
        ' DrawPvAngle creates.
        Form1.ChartPvMap.ChartAreas(0).AxisY.Maximum = 100
        Form1.ChartPvMap.ChartAreas(0).AxisY.Interval = 5
        Form1.ChartPvMap.ChartAreas(0).AxisY.LabelStyle.Interval = 10
        Form1.ChartPvMap.ChartAreas(0).AxisY.LineWidth = 2
        Form1.ChartPvMap.ChartAreas(0).AxisY.MajorGrid.LineDashStyle = ChartDashStyle.Dot
        Form1.ChartPvMap.ChartAreas(0).AxisY.MajorGrid.LineColor = Color.Silver


        ' The first series is renamed so that all five can be looked up by name, both below and in
        ' DrawPvChart.
        Form1.ChartPvMap.Series(0).Name = "PV Map #1"
        Form1.ChartPvMap.Series("PV Map #1").ChartType = SeriesChartType.FastLine
        Form1.ChartPvMap.Series("PV Map #1").BorderWidth = 2
        ' An alpha of 180 makes the lines partly see-through, so overlapping maps stay visible.
        Form1.ChartPvMap.Series("PV Map #1").Color = Color.FromArgb(180, Color.Red)

        ' Chart series names must be unique, so calling this method a second time fails here with
        ' an exception.
        Form1.ChartPvMap.Series.Add("PV Map #2")
        Form1.ChartPvMap.Series("PV Map #2").ChartType = SeriesChartType.FastLine
        Form1.ChartPvMap.Series("PV Map #2").BorderWidth = 2
        Form1.ChartPvMap.Series("PV Map #2").Color = Color.FromArgb(180, Color.Orange)

        Form1.ChartPvMap.Series.Add("PV Map #3")
        Form1.ChartPvMap.Series("PV Map #3").ChartType = SeriesChartType.FastLine
        Form1.ChartPvMap.Series("PV Map #3").BorderWidth = 2
        Form1.ChartPvMap.Series("PV Map #3").Color = Color.FromArgb(180, Color.LimeGreen)

        Form1.ChartPvMap.Series.Add("PV Map #4")
        Form1.ChartPvMap.Series("PV Map #4").ChartType = SeriesChartType.FastLine
        Form1.ChartPvMap.Series("PV Map #4").BorderWidth = 2
        Form1.ChartPvMap.Series("PV Map #4").Color = Color.FromArgb(180, Color.Magenta)

        Form1.ChartPvMap.Series.Add("PV Map #5")
        Form1.ChartPvMap.Series("PV Map #5").ChartType = SeriesChartType.FastLine
        Form1.ChartPvMap.Series("PV Map #5").BorderWidth = 2
        Form1.ChartPvMap.Series("PV Map #5").Color = Color.FromArgb(180, Color.DeepSkyBlue)
    End Sub

    Public Sub DrawPvChart()
        ' Starts at 0 and only ever grows; it ends up as the largest last-column RPM across all
        ' five tables.
        Dim RpmMax As UShort = 0
        Dim map As ClassDrawMap
        Dim input As NumericUpDown
        Dim ChartPointsY() As Decimal
        Dim ChartPointsX() As UShort
        Dim Points As Byte

        ' If any step throws, the catch below swallows it, and the series from that point on keep
        ' their previous points.
        Try
            map = Form1.Pv1Rpm
            ' VB Collections are 1-based, so using the point count as the index returns the
            ' rightmost RPM input that is in use for this table.
            input = map.Rpm.Item(Form1.PvMap1Points.Value)
            If input.Value > RpmMax Then RpmMax = CUShort(input.Value)

            map = Form1.Pv2Rpm
            input = map.Rpm.Item(Form1.PvMap2Points.Value)
            If input.Value > RpmMax Then RpmMax = CUShort(input.Value)

            map = Form1.Pv3Rpm
            input = map.Rpm.Item(Form1.PvMap3Points.Value)
            If input.Value > RpmMax Then RpmMax = CUShort(input.Value)

            map = Form1.Pv4Rpm
            input = map.Rpm.Item(Form1.PvMap4Points.Value)
            If input.Value > RpmMax Then RpmMax = CUShort(input.Value)

            map = Form1.Pv5Rpm
            input = map.Rpm.Item(Form1.PvMap5Points.Value)
            If input.Value > RpmMax Then RpmMax = CUShort(input.Value)

            'Draw Table #1
            ReDim ChartPointsY(CInt(Form1.PvMap1Points.Value + 1))
            ReDim ChartPointsX(CInt(Form1.PvMap1Points.Value + 1))

            map = Form1.Pv1Rpm
            Points = CByte(Form1.PvMap1Points.Value)
            ' The loop starts at 1 because slot 0 is the added start point and because the
            ' Collection itself is 1-based.
            For x As Byte = 1 To Points
                input = map.Rpm.Item(x)
                ChartPointsX(x) = CUShort(input.Value)
            Next
            ChartPointsX(0) = 0
            ' For example, with 3 points at 1000/2000/3000 RPM and RpmMax = 6000, X becomes {0,
            ' 1000, 2000, 3000, 6500}. Every table shares this same end value, so all the lines
            ' stop at the same place.
            ChartPointsX(CInt(Form1.PvMap1Points.Value + 1)) = RpmMax + 500

            ' All five tables set these same bounds, so the axis always runs from 0 to RpmMax +
            ' 500.
            Form1.ChartPvMap.ChartAreas(0).AxisX.Minimum = ChartPointsX(0)
            Form1.ChartPvMap.ChartAreas(0).AxisX.Maximum = RpmMax + 500

            map = Form1.Pv1Angle
            Points = CByte(Form1.PvMap1Points.Value)
            For x As Byte = 1 To Points
                input = map.Pv.Item(x)
                ChartPointsY(x) = input.Value
            Next
            ' Copying the first and last real values into the padded ends draws flat segments.
            ' With Y values {20, 35, 50}, the array becomes {20, 20, 35, 50, 50}.
            ChartPointsY(0) = ChartPointsY(1)
            ChartPointsY(CInt(Form1.PvMap1Points.Value + 1)) = ChartPointsY(CInt(Form1.PvMap1Points.Value))

            ' DataBindXY pairs the two arrays by index, so they must stay the same length. The
            ' ReDim calls above keep them that way.
            Form1.ChartPvMap.Series("PV Map #1").Points.DataBindXY(ChartPointsX, ChartPointsY)

            'Draw Table #2
            ReDim Preserve ChartPointsY(CInt(Form1.PvMap2Points.Value + 1))
            ReDim Preserve ChartPointsX(CInt(Form1.PvMap2Points.Value + 1))

            map = Form1.Pv2Rpm
            Points = CByte(Form1.PvMap2Points.Value)
            For x As Byte = 1 To Points
                input = map.Rpm.Item(x)
                ChartPointsX(x) = CUShort(input.Value)
            Next
            ChartPointsX(0) = 0
            ChartPointsX(CInt(Form1.PvMap2Points.Value + 1)) = RpmMax + 500

            Form1.ChartPvMap.ChartAreas(0).AxisX.Minimum = ChartPointsX(0)
            Form1.ChartPvMap.ChartAreas(0).AxisX.Maximum = RpmMax + 500

            map = Form1.Pv2Angle
            Points = CByte(Form1.PvMap2Points.Value)
            For x As Byte = 1 To Points
                input = map.Pv.Item(x)
                ChartPointsY(x) = input.Value
            Next
            ChartPointsY(0) = ChartPointsY(1)
            ChartPointsY(CInt(Form1.PvMap2Points.Value + 1)) = ChartPointsY(CInt(Form1.PvMap2Points.Value))

            Form1.ChartPvMap.Series("PV Map #2").Points.DataBindXY(ChartPointsX, ChartPointsY)

            'Draw Table #3
            ReDim Preserve ChartPointsY(CInt(Form1.PvMap3Points.Value + 1))
            ReDim Preserve ChartPointsX(CInt(Form1.PvMap3Points.Value + 1))

            map = Form1.Pv3Rpm
            Points = CByte(Form1.PvMap3Points.Value)
            For x As Byte = 1 To Points
                input = map.Rpm.Item(x)
                ChartPointsX(x) = CUShort(input.Value)
            Next
            ChartPointsX(0) = 0
            ChartPointsX(CInt(Form1.PvMap3Points.Value + 1)) = RpmMax + 500

            Form1.ChartPvMap.ChartAreas(0).AxisX.Minimum = ChartPointsX(0)
            Form1.ChartPvMap.ChartAreas(0).AxisX.Maximum = RpmMax + 500

            map = Form1.Pv3Angle
            Points = CByte(Form1.PvMap3Points.Value)
            For x As Byte = 1 To Points
                input = map.Pv.Item(x)
                ChartPointsY(x) = input.Value
            Next
            ChartPointsY(0) = ChartPointsY(1)
            ChartPointsY(CInt(Form1.PvMap3Points.Value + 1)) = ChartPointsY(CInt(Form1.PvMap3Points.Value))

            Form1.ChartPvMap.Series("PV Map #3").Points.DataBindXY(ChartPointsX, ChartPointsY)

            'Draw Table #4
            ReDim Preserve ChartPointsY(CInt(Form1.PvMap4Points.Value + 1))
            ReDim Preserve ChartPointsX(CInt(Form1.PvMap4Points.Value + 1))

            map = Form1.Pv4Rpm
            Points = CByte(Form1.PvMap4Points.Value)
            For x As Byte = 1 To Points
                input = map.Rpm.Item(x)
                ChartPointsX(x) = CUShort(input.Value)
            Next
            ChartPointsX(0) = 0
            ChartPointsX(CInt(Form1.PvMap4Points.Value + 1)) = RpmMax + 500

            Form1.ChartPvMap.ChartAreas(0).AxisX.Minimum = ChartPointsX(0)
            Form1.ChartPvMap.ChartAreas(0).AxisX.Maximum = RpmMax + 500

            map = Form1.Pv4Angle
            Points = CByte(Form1.PvMap4Points.Value)
            For x As Byte = 1 To Points
                input = map.Pv.Item(x)
                ChartPointsY(x) = input.Value
            Next
            ChartPointsY(0) = ChartPointsY(1)
            ChartPointsY(CInt(Form1.PvMap4Points.Value + 1)) = ChartPointsY(CInt(Form1.PvMap4Points.Value))

            Form1.ChartPvMap.Series("PV Map #4").Points.DataBindXY(ChartPointsX, ChartPointsY)


            'Draw Table #5
            ReDim Preserve ChartPointsY(CInt(Form1.PvMap5Points.Value + 1))
            ReDim Preserve ChartPointsX(CInt(Form1.PvMap5Points.Value + 1))

            map = Form1.Pv5Rpm
            Points = CByte(Form1.PvMap5Points.Value)
            For x As Byte = 1 To Points
                input = map.Rpm.Item(x)
                ChartPointsX(x) = CUShort(input.Value)
            Next
            ChartPointsX(0) = 0
            ChartPointsX(CInt(Form1.PvMap5Points.Value + 1)) = RpmMax + 500

            Form1.ChartPvMap.ChartAreas(0).AxisX.Minimum = ChartPointsX(0)
            Form1.ChartPvMap.ChartAreas(0).AxisX.Maximum = RpmMax + 500

            map = Form1.Pv5Angle
            Points = CByte(Form1.PvMap5Points.Value)
            For x As Byte = 1 To Points
                input = map.Pv.Item(x)
                ChartPointsY(x) = input.Value
            Next
            ChartPointsY(0) = ChartPointsY(1)
            ChartPointsY(CInt(Form1.PvMap5Points.Value + 1)) = ChartPointsY(CInt(Form1.PvMap5Points.Value))

            ' This is the last table; its X bounds are the same as those set for the earlier four.
            Form1.ChartPvMap.Series("PV Map #5").Points.DataBindXY(ChartPointsX, ChartPointsY)

        Catch

        End Try
    End Sub

End Module
