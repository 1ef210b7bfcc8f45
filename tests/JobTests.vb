Imports System.Windows.Forms.DataVisualization.Charting

''' <summary>
''' One test for each of the program's jobs, run through its own windows as a user runs them,
''' then the rules and error paths that each job rests on.
''' </summary>
Public Class JobTests

    Private Shared Function Cell(ByVal map As Microsoft.VisualBasic.Collection, ByVal n As Integer) As NumericUpDown
        Return map(n)
    End Function

    Private Shared Function Line(ByVal chart As Chart, ByVal name As String) As DataPointCollection
        Return chart.Series(name).Points
    End Function

    <Fact>
    Public Sub Start_ShowsInputsGridsAndBothChartsWithLines()
        Dim form As Form1 = StartForm(Nothing)

        Assert.Equal("No device connected", form.LabelDevice.Text)
        For Each map In {form.Ign1Rpm, form.Ign2Rpm}
            Assert.Equal(10, map.Rpm.Count)
        Next
        For Each map In {form.Ign1Angle, form.Ign2Angle}
            Assert.Equal(10, map.Angle.Count)
        Next
        For Each map In {form.Pv1Rpm, form.Pv2Rpm, form.Pv3Rpm, form.Pv4Rpm, form.Pv5Rpm}
            Assert.Equal(8, map.Rpm.Count)
        Next
        For Each map In {form.Pv1Angle, form.Pv2Angle, form.Pv3Angle, form.Pv4Angle, form.Pv5Angle}
            Assert.Equal(8, map.Pv.Count)
        Next
        ' Lead-in at 0 RPM, the points, and a tail 500 past the highest last point.
        Assert.Equal(12, Line(form.ChartIgnMap, "Ign Map #2").Count)
        Assert.Equal(10500, Line(form.ChartIgnMap, "Ign Map #1")(11).XValue)
        Assert.Equal(10, Line(form.ChartPvMap, "PV Map #5").Count)
        Assert.Equal(8500, Line(form.ChartPvMap, "PV Map #1")(9).XValue)
    End Sub

    <Fact>
    Public Sub EditMaps_CellAndPointCountChangesRedrawTheirLines()
        Dim form As Form1 = StartForm(Nothing)

        Cell(form.Ign2Angle.Angle, 3).Value = 22.5D
        Assert.Equal(22.5, Line(form.ChartIgnMap, "Ign Map #2")(3).YValues(0))
        form.NrIgnPointsMap1.Value = 4
        Assert.Equal(6, Line(form.ChartIgnMap, "Ign Map #1").Count)
        ' The axis still ends past the higher last point, now on map 2.
        Assert.Equal(10500, Line(form.ChartIgnMap, "Ign Map #1")(5).XValue)

        Cell(form.Pv4Angle.Pv, 8).Value = 90
        Assert.Equal(90, Line(form.ChartPvMap, "PV Map #4")(9).YValues(0))
        Cell(form.Pv3Rpm.Rpm, 2).Value = 2500
        Assert.Equal(2500, Line(form.ChartPvMap, "PV Map #3")(2).XValue)
        form.PvMap2Points.Value = 3
        Assert.Equal(5, Line(form.ChartPvMap, "PV Map #2").Count)
    End Sub

    Private Shared Function ZeeText(ByVal advance As String, ByVal triggerMode As String) As String
        Dim lines As New List(Of String) From {"05:12.5", "06:11000", "07:40", "08:2", "09:2"}
        For i = 0 To 9
            lines.AddRange({"0a:" & (10 + i), "0b:" & (20 + i), "0c:" & (1500 + i * 1000), "0d:" & (1200 + i * 1200)})
        Next
        lines.AddRange({"0e:9", "0e:8", "0f:9000", "10:60", "11:1", "12:" & advance, "13:2", "14:250", "15:700", "16:4", "17:1"})
        For k = 0 To 4
            lines.Add("18:" & (8 - k))
            For i = 0 To 7
                lines.Add(Hex(&H19 + k).ToLower() & ":" & (i * 10 + k))
                lines.Add(Hex(&H1E + k).ToLower() & ":" & (2000 + i * 500 + k * 100))
            Next
        Next
        lines.Add("23:" & triggerMode)
        Return String.Join(vbCrLf, lines)
    End Function

    Private Shared Function OpenZee(ByVal form As Form1, ByVal text As String) As List(Of String)
        Dim file As String = IO.Path.ChangeExtension(DeviceFile, ".zee")
        IO.File.WriteAllText(file, text)
        Return Answer(AddressOf form.ButtonOpen.PerformClick, file)
    End Function

    <Fact>
    Public Sub OpenZee_FillsTheForm()
        Dim form As Form1 = StartForm(Nothing)

        Assert.Empty(OpenZee(form, ZeeText("-1.5", "1")))
        Assert.Equal(12.5D, form.StaticAngle.Value)
        Assert.Equal(11000, form.RevLimit.Value)
        Assert.Equal(-1.5D, form.Advance.Value)
        Assert.Equal(8, form.NrIgnPointsMap2.Value)
        Assert.Equal(29, Cell(form.Ign2Angle.Angle, 10).Value)
        Assert.Equal(10500, Cell(form.Ign1Rpm.Rpm, 10).Value)
        Assert.Equal(700, form.PvOpenPosition.Value)
        Assert.Equal(4, form.PvMap5Points.Value)
        Assert.Equal(74, Cell(form.Pv5Angle.Pv, 8).Value)
        Assert.Equal(5900, Cell(form.Pv5Rpm.Rpm, 8).Value)
        Assert.True(form.PowerUpTest.Checked)
        Assert.True(form.TriggerMode_2.Checked)
        ' The chart follows the point count read from the file.
        Assert.Equal(6, Line(form.ChartPvMap, "PV Map #5").Count)
    End Sub

    <Fact>
    Public Sub OpenZee_OnPcdi10T_TakesTriggerModeFromItsOwnTag()
        Dim device As Byte() = NewDevice()
        device(0) = DEVICE_CODE_PCDI_10T
        Dim form As Form1 = StartForm(device)
        Assert.Equal("PCDI-10T", form.LabelDevice.Text)

        Assert.Empty(OpenZee(form, ZeeText("-1.5", "0")))
        Assert.Equal(-1.5D, form.Advance.Value)
        Assert.False(form.TriggerMode_2.Checked)
    End Sub

    <Fact>
    Public Sub OpenZee_MissingTagOrBadValue_EndsInAMessage()
        Dim form As Form1 = StartForm(Nothing)

        Assert.Equal({"Data error!"}, OpenZee(form, ZeeText("-1.5", "1").Replace("16:4", "")))
        Assert.Equal({"The file holds a value that the form cannot take."}, OpenZee(form, ZeeText("-1.5", "1").Replace("0b:25", "0b:95")))
        Assert.Equal({"The file holds a value that the form cannot take."}, OpenZee(form, ZeeText("-1.5", "1").Replace("0a:", "0x:")))
    End Sub

    <Fact>
    Public Sub Connect_IdentifiesTheDeviceAndNoticesWhenItGoesAndComes()
        Dim form As Form1 = StartForm(Nothing)
        Assert.False(Pump(Function() form.LabelDevice.Text <> "No device connected", 0.2))

        WriteDevice(NewDevice())
        Assert.True(Pump(Function() form.LabelDevice.Text = "PCDI-10VT"))
        Assert.Equal("300132", form.TextBoxSoftwareVer.Text)
        Assert.Equal("300132", AvrSoftwareVer)

        IO.File.Delete(DeviceFile)
        Assert.True(Pump(Function() form.LabelDevice.Text = "No device connected"))
        Assert.Equal(IntPtr.Zero, ftHandle)
    End Sub

    <Fact>
    Public Sub Read_ShowsTheCalibrationHeldInTheDevice()
        Dim form As Form1 = StartForm(NewDevice())

        Assert.Empty(Answer(AddressOf form.ButtonRead.PerformClick))
        Assert.Equal(12D, form.StaticAngle.Value)
        Assert.Equal(12500, form.RevLimit.Value)
        Assert.Equal(50, form.DelayComp.Value)
        Assert.Equal(80, form.ShiftKillTime.Value)
        Assert.Equal(-2.5D, form.Advance.Value)
        Assert.Equal(11.9D, Cell(form.Ign1Angle.Angle, 10).Value)
        Assert.Equal(12.9D, Cell(form.Ign2Angle.Angle, 10).Value)
        Assert.Equal(10200, Cell(form.Ign2Rpm.Rpm, 10).Value)
        Assert.Equal(240, form.PvClosePosition.Value)
        Assert.Equal(760, form.PvOpenPosition.Value)
        Assert.Equal(5, form.PvDeviation.Value)
        Assert.Equal(75, Cell(form.Pv5Angle.Pv, 8).Value)
        Assert.Equal(11500, Cell(form.Pv5Rpm.Rpm, 8).Value)
        Assert.True(form.IgnMapSw.Checked)
        Assert.True(form.TriggerMode_2.Checked)
        Assert.True(form.PvMapSw.Checked)
        Assert.True(form.Timer1.Enabled)
    End Sub

    <Fact>
    Public Sub Read_Pcdi10T_TakesItsShorterLayout()
        Dim device As Byte() = NewDevice()
        device(0) = DEVICE_CODE_PCDI_10T
        device(TRIGGER_MODE_10T_ADDR) = 1
        Dim form As Form1 = StartForm(device)

        Assert.Empty(Answer(AddressOf form.ButtonRead.PerformClick))
        Assert.Equal(-2.5D, form.Advance.Value)
        Assert.False(form.TriggerMode_2.Checked)
        ' Its PV fields are not read.
        Assert.Equal(0, form.PvDeviation.Value)
    End Sub

    <Fact>
    Public Sub Read_ValueOutOfRangeOrNoDevice_EndsInAMessage()
        Dim device As Byte() = NewDevice()
        device(REV_ADDR + 10) = 251
        Dim form As Form1 = StartForm(device)
        Assert.Equal({"Some data points exceeds limits."}, Answer(AddressOf form.ButtonRead.PerformClick))

        IO.File.Delete(DeviceFile)
        Assert.Equal({"The device does not answer."}, Answer(AddressOf form.ButtonRead.PerformClick))
    End Sub

    <Fact>
    Public Sub Write_SendsTheEditedCalibrationAndLeavesTheBytesBelowIt()
        Dim device As Byte() = NewDevice()
        device(2) = &H5A
        Dim form As Form1 = StartForm(device)
        Answer(AddressOf form.ButtonRead.PerformClick)

        form.RevLimit.Value = 13000
        form.Advance.Value = -3.5D
        form.PvOpenPosition.Value = 900
        Cell(form.Ign2Angle.Angle, 1).Value = 30
        Cell(form.Pv3Rpm.Rpm, 8).Value = 20000
        form.TriggerMode_2.Checked = False
        Assert.Empty(Answer(AddressOf form.ButtonWrite.PerformClick))

        Dim written As Byte() = ReadDevice()
        Assert.Equal(device.Take(CALIBRATION_ADDR), written.Take(CALIBRATION_ADDR))
        Assert.Equal(130, written(REV_LIMIT_ADDR))
        Assert.Equal(-35 And &HFFFF, Word(written, ADVANCE_ADDR))
        Assert.Equal(900, Word(written, PV_OPEN_ADDR))
        Assert.Equal(300, Word(written, ANGLE_ADDR + 40))
        Assert.Equal(200, written(PV_REV_ADDR + 8 * 3 + 7))
        Assert.Equal(1, written(TRIGGER_MODE_ADDR))
        ' What was read comes back unchanged.
        Assert.Equal(device.Skip(CALIBRATION_ADDR).Take(REV_LIMIT_ADDR - CALIBRATION_ADDR), written.Skip(CALIBRATION_ADDR).Take(REV_LIMIT_ADDR - CALIBRATION_ADDR))
        Assert.Equal(device(DIF_ANGLE_ADDR), written(DIF_ANGLE_ADDR))
        Assert.Equal(device.Skip(PV_ANGLE_ADDR + 8).Take(40), written.Skip(PV_ANGLE_ADDR + 8).Take(40))
    End Sub

    <Fact>
    Public Sub Write_MapWhoseRpmDoesNotRise_IsRefusedAndNothingIsWritten()
        Dim form As Form1 = StartForm(NewDevice())
        Answer(AddressOf form.ButtonRead.PerformClick)
        form.RevLimit.Value = 13000
        Cell(form.Pv2Rpm.Rpm, 5).Value = Cell(form.Pv2Rpm.Rpm, 4).Value

        Assert.Equal({"The rpm points must rise from point to point in: PV map 2."}, Answer(AddressOf form.ButtonWrite.PerformClick))
        Assert.Equal(NewDevice(), ReadDevice())

        ' Points past the map's count are not checked.
        form.PvMap2Points.Value = 4
        Assert.Empty(Answer(AddressOf form.ButtonWrite.PerformClick))
        Assert.Equal(130, ReadDevice()(REV_LIMIT_ADDR))
    End Sub

    Private Shared Function OpenMonitor(ByVal form As Form1, ByVal device As Byte()) As FormMonitor
        device(RAM + 0) = &HB8 : device(RAM + 1) = &HB                 ' 3000 rpm, doubled on software 30
        device(RAM + 2) = 245 : device(RAM + 4) = 45                   ' 24.5 degrees, 45 %
        device(RAM + 6) = 2 : device(RAM + 7) = 3
        device(RAM + 12) = 1 : device(RAM + 13) = 1 : device(RAM + 14) = 2
        WriteDevice(device)
        form.ButtonMonitor.PerformClick()
        Dim monitor As FormMonitor = Global.PCDI_10VT.My.MyProject.Forms.FormMonitor
        Assert.True(Pump(Function() monitor.LabelRpm.Text = "6000"))
        Return monitor
    End Function

    <Fact>
    Public Sub Monitor_ShowsTheLiveValuesAndFollowsThem()
        Dim device As Byte() = NewDevice()
        Dim form As Form1 = StartForm(device)
        Dim monitor As FormMonitor = OpenMonitor(form, device)

        Assert.False(form.Enabled)
        Assert.Equal("24.5", monitor.LabelIgnAngle.Text)
        Assert.Equal("45", monitor.LabelPvAngle.Text)
        Assert.Equal("#2", monitor.LabelIgnMap.Text)
        Assert.Equal("#3", monitor.LabelPvMap.Text)
        Assert.Equal("ON", monitor.LabelShiftLight.Text)
        Assert.Equal("REV LIMIT", monitor.LabelRevLimit.Text)
        Assert.Equal("PV Error 2", monitor.LabelPvErr.Text)
        Assert.True(monitor.LabelPvAngle.Visible)

        device(RAM + 1) = 9
        device(RAM + 12) = 0
        WriteDevice(device)
        Assert.True(Pump(Function() monitor.LabelRpm.Text = "4976"))
        Assert.True(Pump(Function() monitor.LabelShiftLight.Text = "OFF"))

        monitor.Button_Exit.PerformClick()
        Assert.True(monitor.IsDisposed)
        Assert.True(form.Enabled)
        Assert.True(form.Timer1.Enabled)
    End Sub

    <Fact>
    Public Sub Monitor_OnPcdi10T_HidesThePvValues_AndClosesWhenTheLinkFails()
        Dim device As Byte() = NewDevice()
        device(0) = DEVICE_CODE_PCDI_10T
        Dim form As Form1 = StartForm(device)
        Dim monitor As FormMonitor = OpenMonitor(form, device)
        Assert.False(monitor.LabelPvAngle.Visible)
        Assert.False(monitor.LabelPvErr.Visible)

        IO.File.Delete(DeviceFile)
        Assert.True(Pump(Function() monitor.IsDisposed))
        Assert.True(form.Enabled)
    End Sub

    ''' <summary>
    ''' The PV position tests, open and close alike: Test writes the trial position, OK keeps it in
    ''' the form and the device, Cancel restores the device's own, and a PV error disables OK.
    ''' </summary>
    Private Shared Sub TestPvPosition(ByVal openValve As Boolean)
        Dim addr As Integer = If(openValve, PV_OPEN_ADDR, PV_CLOSE_ADDR)
        Dim form As Form1 = StartForm(NewDevice())
        Dim input As NumericUpDown = If(openValve, form.PvOpenPosition, form.PvClosePosition)
        Dim dialog As Form = Nothing
        Dim show As Action =
            Sub()
                If openValve Then form.ButtonTestPvOpen.PerformClick() Else form.ButtonTestPvClose.PerformClick()
                dialog = If(openValve, CType(Global.PCDI_10VT.My.MyProject.Forms.FormPvOpen, Form), Global.PCDI_10VT.My.MyProject.Forms.FormPvClose)
            End Sub
        Dim press As Action(Of String) = Sub(name) CType(dialog.Controls(name), Button).PerformClick()

        input.Value = 500
        show()
        Assert.Equal(500, Word(ReadDevice(), addr))
        Assert.Equal(If(openValve, 100, 0), ReadDevice()(RAM))
        Assert.False(form.Enabled)
        CType(dialog.Controls(If(openValve, "OpenPosition", "ClosePosition")), NumericUpDown).Value = 520
        press("ButtonTest")
        Assert.Equal(520, Word(ReadDevice(), addr))
        press("ButtonOk")
        Assert.Equal(520, input.Value)
        Assert.Equal(520, Word(ReadDevice(), addr))
        Assert.Equal(0, ReadDevice()(RAM))
        Assert.True(form.Enabled)

        input.Value = 300
        show()
        Assert.Equal(300, Word(ReadDevice(), addr))
        press("ButtonCancel")
        Assert.Equal(520, Word(ReadDevice(), addr))
        Assert.Equal(300, input.Value)

        show()
        Dim device As Byte() = ReadDevice()
        device(RAM + 14) = 1
        WriteDevice(device)
        Assert.True(Pump(Function() dialog.Controls("LabelPvErr").Text = "PV Error 1"))
        Assert.False(dialog.Controls("ButtonOk").Enabled)
        press("ButtonCancel")
    End Sub

    <Fact>
    Public Sub PvOpenTest_WritesTheTrialAndKeepsOrRestoresIt()
        TestPvPosition(True)
    End Sub

    <Fact>
    Public Sub PvCloseTest_WritesTheTrialAndKeepsOrRestoresIt()
        TestPvPosition(False)
    End Sub

End Class
