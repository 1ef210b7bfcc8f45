Imports System.Windows.Forms.DataVisualization.Charting

''' <summary>
''' One test for each of the program's jobs, run through its own windows as a user runs them,
''' then the error paths and model differences that the jobs rest on: the hex conversions, the
''' .zee tag lookup and the device link run through them all.
''' </summary>
Public Class JobTests

    ''' <summary>
    ''' Microsoft.VisualBasic.Collection is 1-based, so n = 1 is a map's first point.
    ''' </summary>
    Private Shared Function Cell(ByVal map As Microsoft.VisualBasic.Collection, ByVal n As Integer) As NumericUpDown
        Return map(n)
    End Function

    ''' <summary>
    ''' The returned points begin with the lead-in at 0 RPM, so index n is the map's nth point.
    ''' </summary>
    Private Shared Function Line(ByVal chart As Chart, ByVal name As String) As DataPointCollection
        Return chart.Series(name).Points
    End Function

    <Fact>
    Public Sub Start_ShowsTheGridsAndBothChartsWithLines()
        Dim form As Form1 = StartForm(Nothing)

        Assert.Equal("No device connected", form.LabelDevice.Text)
        Assert.Equal(10, form.Ign2Rpm.Rpm.Count)
        Assert.Equal(10, form.Ign2Angle.Angle.Count)
        Assert.Equal(8, form.Pv5Rpm.Rpm.Count)
        Assert.Equal(8, form.Pv5Angle.Pv.Count)
        ' A lead-in at 0 RPM, the points, and a tail 500 past the highest last point.
        Assert.Equal(12, Line(form.ChartIgnMap, "Ign Map #2").Count)
        ' Slot 11 is the tail of a 10-point map, at the higher last rpm of the two maps plus 500,
        ' so that rpm is 10000.
        Assert.Equal(10500, Line(form.ChartIgnMap, "Ign Map #1")(11).XValue)
        ' 8 PV points plus the lead-in and the tail give 10.
        Assert.Equal(10, Line(form.ChartPvMap, "PV Map #5").Count)
    End Sub

    <Fact>
    Public Sub EditMaps_CellAndPointCountChangesRedrawTheirLines()
        Dim device As Byte() = NewDevice()
        device(NR_IGN_POINTS_ADDR + 1) = 7
        Dim form As Form1 = StartForm(device)
        Answer(AddressOf form.ButtonRead.PerformClick)

        ' Point 3 is at index 3 of the line because slot 0 is the lead-in.
        Cell(form.Ign2Angle.Angle, 3).Value = 22.5D
        Assert.Equal(22.5, Line(form.ChartIgnMap, "Ign Map #2")(3).YValues(0))
        ' A one-keystroke edit of the 7 points read, taken when the box is left.
        form.NrIgnPointsMap1.Focus()
        ' Only the text changes here. Moving the focus away fires Leave, and Input_Leave then sets
        ' the value, which redraws the line.
        form.NrIgnPointsMap1.Text = "5"
        form.ButtonWrite.Focus()
        ' 5 points plus the lead-in and the tail give 7.
        Assert.Equal(7, Line(form.ChartIgnMap, "Ign Map #1").Count)
        Cell(form.Pv3Rpm.Rpm, 2).Value = 2500
        Assert.Equal(2500, Line(form.ChartPvMap, "PV Map #3")(2).XValue)
        form.PvMap2Points.Value = 3
        ' 3 points plus the lead-in and the tail give 5.
        Assert.Equal(5, Line(form.ChartPvMap, "PV Map #2").Count)
    End Sub

    ''' <summary>
    ''' Opens an old file that holds every tag, with replace changed to replacement.
    ''' </summary>
    Private Shared Function OpenZee(ByVal form As Form1, ByVal replace As String, ByVal replacement As String) As List(Of String)
        ' Each tag is found by its occurrence, once per point or map. The second 0e entry, 8,
        ' gives map 2 its point count.
        Dim lines As New List(Of String) From {"05:12.5", "06:11000", "07:40", "08:2", "09:2", "0e:9", "0e:8", "0f:9000",
                                               "10:60", "11:1", "12:-1.5", "13:2", "14:250", "15:700", "16:4", "17:1", "23:1"}
        ' Ten points for each of 0a to 0d. Point 10 holds 29 under 0b and 1500 + 9000 = 10500
        ' under 0c, the values expected for map 2's angle and map 1's rpm.
        For i = 0 To 9
            lines.AddRange({"0a:" & (10 + i), "0b:" & (20 + i), "0c:" & (1500 + i * 1000), "0d:" & (1200 + i * 1200)})
        Next
        ' For PV map k + 1 there is a count of 8 - k under tag 18, then eight values under 19 + k
        ' and eight rpms under 1e + k. Map 5 (k = 4) gets 4 points, and its point 8 holds 74 and
        ' 2000 + 3500 + 400 = 5900.
        For k = 0 To 4
            lines.Add("18:" & (8 - k))
            For i = 0 To 7
                lines.Add(Hex(&H19 + k).ToLower() & ":" & (i * 10 + k))
                lines.Add(Hex(&H1E + k).ToLower() & ":" & (2000 + i * 500 + k * 100))
            Next
        Next
        Dim file As String = IO.Path.ChangeExtension(DeviceFile, ".zee")
        ' The replacement drops or alters one entry; replacing an entry with itself leaves the
        ' file whole.
        IO.File.WriteAllText(file, String.Join(vbCrLf, lines).Replace(replace, replacement))
        ' Answer returns the texts of the messages that the click raised, and is empty when there
        ' were none.
        Return Answer(AddressOf form.ButtonOpen.PerformClick, file)
    End Function

    <Fact>
    Public Sub OpenZee_FillsTheForm()
        Dim form As Form1 = StartForm(Nothing)

        Assert.Empty(OpenZee(form, "23:1", "23:1"))
        Assert.Equal(12.5D, form.StaticAngle.Value)
        Assert.Equal(-1.5D, form.Advance.Value)
        ' This is the second 0e entry, not the first.
        Assert.Equal(8, form.NrIgnPointsMap2.Value)
        Assert.Equal(29, Cell(form.Ign2Angle.Angle, 10).Value)
        Assert.Equal(10500, Cell(form.Ign1Rpm.Rpm, 10).Value)
        Assert.Equal(700, form.PvOpenPosition.Value)
        Assert.Equal(74, Cell(form.Pv5Angle.Pv, 8).Value)
        Assert.Equal(5900, Cell(form.Pv5Rpm.Rpm, 8).Value)
        ' Tag 23 set to 1 selects trigger mode 2.
        Assert.True(form.TriggerMode_2.Checked)
        ' The chart follows the point count read from the file.
        Assert.Equal(6, Line(form.ChartPvMap, "PV Map #5").Count)
    End Sub

    <Fact>
    Public Sub OpenZee_MissingTagOrBadValue_EndsInAMessage()
        Dim form As Form1 = StartForm(Nothing)
        Dim cannotTake = {"The file holds a value that the form cannot take."}

        ' Without the only 16 entry, GetDataPosition sets dataError, and the open ends in the data
        ' error message.
        Assert.Equal({"Data error!"}, OpenZee(form, "16:4", ""))
        ' Point 6 of map 2's angles becomes 95, outside the input's range. NumericUpDown throws on
        ' such a value, so the open ends in the catch's message.
        Assert.Equal(cannotTake, OpenZee(form, "0b:25", "0b:95"))
        ' With every 0a tag renamed, the open ends in the catch's message instead of the data
        ' error one.
        Assert.Equal(cannotTake, OpenZee(form, "0a:", "0x:"))
    End Sub

    <Fact>
    Public Sub Connect_IdentifiesTheDeviceAndNoticesWhenItGoesAndComes()
        Dim form As Form1 = StartForm(Nothing)
        ' There is no device yet, so nothing is identified within the short limit.
        Assert.False(Pump(Function() form.LabelDevice.Text <> "No device connected", 0.2))

        ' Once the device exists, the next tick opens and identifies it.
        WriteDevice(NewDevice())
        Assert.True(Pump(Function() form.LabelDevice.Text = "PCDI-10VT"))
        Assert.Equal("300132", form.TextBoxSoftwareVer.Text)

        ' Without the device, the tick's probe fails and the link is closed.
        IO.File.Delete(DeviceFile)
        Assert.True(Pump(Function() form.LabelDevice.Text = "No device connected"))
    End Sub

    <Fact>
    Public Sub Read_ShowsTheCalibrationHeldInTheDevice()
        Dim form As Form1 = StartForm(NewDevice())

        Assert.Empty(Answer(AddressOf form.ButtonRead.PerformClick))
        Assert.Equal(12D, form.StaticAngle.Value)
        Assert.Equal(50, form.DelayComp.Value)
        Assert.Equal(80, form.ShiftKillTime.Value)
        Assert.Equal(-2.5D, form.Advance.Value)
        Assert.Equal(11.9D, Cell(form.Ign1Angle.Angle, 10).Value)
        Assert.Equal(10200, Cell(form.Ign2Rpm.Rpm, 10).Value)
        Assert.Equal(240, form.PvClosePosition.Value)
        Assert.Equal(5, form.PvDeviation.Value)
        Assert.Equal(75, Cell(form.Pv5Angle.Pv, 8).Value)
        Assert.Equal(11500, Cell(form.Pv5Rpm.Rpm, 8).Value)
        Assert.True(form.TriggerMode_2.Checked)
        Assert.True(form.PvMapSw.Checked)
    End Sub

    <Fact>
    Public Sub Read_ValueOutOfRangeOrNoDevice_EndsInAMessage()
        Dim device As Byte() = NewDevice()
        ' One rpm byte above its input's range ends the read in the limits message.
        device(REV_ADDR + 10) = 251
        Dim form As Form1 = StartForm(device)
        Assert.Equal({"Some data points exceeds limits."}, Answer(AddressOf form.ButtonRead.PerformClick))

        IO.File.Delete(DeviceFile)
        ' A read with no device ends in the no-answer message and shows nothing.
        Assert.Equal({"The device does not answer."}, Answer(AddressOf form.ButtonRead.PerformClick))
    End Sub

    <Fact>
    Public Sub Write_SendsTheEditedCalibrationAndLeavesTheBytesBelowIt()
        Dim device As Byte() = NewDevice()
        ' This byte lies below the calibration, and the write must leave it as it is.
        device(2) = &H5A
        Dim form As Form1 = StartForm(device)
        Answer(AddressOf form.ButtonRead.PerformClick)

        form.Advance.Value = -3.5D
        form.PvOpenPosition.Value = 900
        Cell(form.Ign2Angle.Angle, 1).Value = 30
        Cell(form.Pv3Rpm.Rpm, 8).Value = 20000
        Assert.Empty(Answer(AddressOf form.ButtonWrite.PerformClick))

        ' What was read comes back as it was, trigger mode 2 included (stored as 0).
        Array.Copy(New Byte() {&HDD, &HFF}, 0, device, ADVANCE_ADDR, 2)
        ' 900 is &H384, stored low byte first.
        Array.Copy(New Byte() {&H84, 3}, 0, device, PV_OPEN_ADDR, 2)
        ' 30 degrees in tenths is 300, which is &H12C.
        Array.Copy(New Byte() {&H2C, 1}, 0, device, ANGLE_ADDR + 40, 2)
        ' 20000 rpm is stored in one byte as 200, that is, in hundreds.
        device(PV_REV_ADDR + 8 * 3 + 7) = 200
        ' The whole image must match, so byte 2 and every value that was not edited come back
        ' unchanged.
        Assert.Equal(device, ReadDevice())
    End Sub

    <Fact>
    Public Sub Write_MapWhoseRpmDoesNotRise_IsRefusedAndNothingIsWritten()
        Dim form As Form1 = StartForm(NewDevice())
        Answer(AddressOf form.ButtonRead.PerformClick)
        form.RevLimit.Value = 13000
        ' An rpm equal to the one before it does not rise, so PV map 2 is refused.
        Cell(form.Pv2Rpm.Rpm, 5).Value = Cell(form.Pv2Rpm.Rpm, 4).Value

        Assert.Equal({"The rpm points must rise from point to point in: PV map 2."}, Answer(AddressOf form.ButtonWrite.PerformClick))
        ' A refusal writes nothing, not even the rev limit edited above.
        Assert.Equal(NewDevice(), ReadDevice())

        ' Points past the map's count are not checked.
        form.PvMap2Points.Value = 4
        Assert.Empty(Answer(AddressOf form.ButtonWrite.PerformClick))
        ' 13000 rpm is stored as 130.
        Assert.Equal(130, ReadDevice()(REV_LIMIT_ADDR))
    End Sub

    Private Shared Function OpenMonitor(ByVal form As Form1, ByVal device As Byte()) As FormMonitor
        ' 3000 rpm (doubled on software 30), 24.5 degrees, 45 %, maps 2 and 3, shift light, rev
        ' limit and PV error 2.
        Array.Copy(New Byte() {&HB8, &HB, 245, 0, 45, 0, 2, 3, 0, 0, 0, 0, 1, 1, 2}, 0, device, RAM, 15)
        WriteDevice(device)
        form.ButtonMonitor.PerformClick()
        ' My.Forms gives the default instance, which is the one that ButtonMonitor showed.
        Dim monitor As FormMonitor = Global.PCDI_10VT.My.MyProject.Forms.FormMonitor
        Assert.True(Pump(Function() monitor.LabelRpm.Text = "6000"))
        Return monitor
    End Function

    <Fact>
    Public Sub Monitor_ShowsTheLiveValuesAndFollowsThem()
        Dim device As Byte() = NewDevice()
        Dim form As Form1 = StartForm(device)
        Dim monitor As FormMonitor = OpenMonitor(form, device)

        ' The main window stays disabled while the monitor is open.
        Assert.False(form.Enabled)
        Assert.Equal({"24.5", "45", "#2", "#3", "ON", "REV LIMIT", "PV Error 2"},
                     {monitor.LabelIgnAngle.Text, monitor.LabelPvAngle.Text, monitor.LabelIgnMap.Text, monitor.LabelPvMap.Text,
                      monitor.LabelShiftLight.Text, monitor.LabelRevLimit.Text, monitor.LabelPvErr.Text})
        Assert.True(monitor.LabelPvAngle.Visible)

        device(RAM + 1) = 9
        WriteDevice(device)
        ' With byte 1 at 9 the rpm is &H9B8 = 2488, shown doubled as 4976.
        Assert.True(Pump(Function() monitor.LabelRpm.Text = "4976"))

        monitor.Button_Exit.PerformClick()
        Assert.True(monitor.IsDisposed)
        ' Exit re-enables the main window and its connect timer.
        Assert.True(form.Enabled)
        Assert.True(form.Timer1.Enabled)
    End Sub

    <Fact>
    Public Sub Pcdi10T_ReadsOpensAndMonitorsInItsOwnLayout()
        Dim device As Byte() = NewDevice()
        device(0) = DEVICE_CODE_PCDI_10T
        device(TRIGGER_MODE_10T_ADDR) = 1
        Dim form As Form1 = StartForm(device)
        ' The device code written into byte 0 makes the start identify a 10T.
        Assert.Equal("PCDI-10T", form.LabelDevice.Text)

        Assert.Empty(Answer(AddressOf form.ButtonRead.PerformClick))
        Assert.Equal(-2.5D, form.Advance.Value)
        Assert.False(form.TriggerMode_2.Checked)
        ' The 10T layout has no PV deviation, so it reads as 0.
        Assert.Equal(0, form.PvDeviation.Value)

        ' The trigger mode comes from its own tag, not from the advance before it.
        Assert.Empty(OpenZee(form, "23:1", "23:0"))
        Assert.Equal(-1.5D, form.Advance.Value)
        Assert.False(form.TriggerMode_2.Checked)

        Dim monitor As FormMonitor = OpenMonitor(form, device)
        ' A 10T has no PV angle to show.
        Assert.False(monitor.LabelPvAngle.Visible)
        IO.File.Delete(DeviceFile)
        ' Losing the device while monitoring closes the monitor and re-enables the main window.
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
        ' Buttons are found by name among the dialog's direct controls.
        Dim press As Action(Of String) = Sub(name) CType(dialog.Controls(name), Button).PerformClick()

        input.Value = 500
        show()
        ' Opening the dialog writes the form's position to the device at once, and sets RAM byte 0
        ' to 100 for the open test and 0 for the close test.
        Assert.Equal(500, Word(ReadDevice(), addr))
        Assert.Equal(If(openValve, 100, 0), ReadDevice()(RAM))
        CType(dialog.Controls(If(openValve, "OpenPosition", "ClosePosition")), NumericUpDown).Value = 520
        ' The trial position reaches the device only when Test is pressed.
        press("ButtonTest")
        Assert.Equal(520, Word(ReadDevice(), addr))
        ' OK keeps the trial in the form and the device, and sets RAM byte 0 back to 0.
        press("ButtonOk")
        Assert.Equal(520, input.Value)
        Assert.Equal(520, Word(ReadDevice(), addr))
        Assert.Equal(0, ReadDevice()(RAM))
        Assert.True(form.Enabled)

        input.Value = 300
        show()
        Assert.Equal(300, Word(ReadDevice(), addr))
        ' Cancel restores the 520 that the device held before, not the form's 300.
        press("ButtonCancel")
        Assert.Equal(520, Word(ReadDevice(), addr))

        show()
        Dim device As Byte() = ReadDevice()
        ' PV error 1 in the device's RAM shows in the dialog and disables OK.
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
