''' <summary>
''' The main window: the calibration, its map grids and charts, and the device's jobs.
''' </summary>
Public Class Form1

    ''' <summary>
    ''' Each map is a pair of ClassDrawMap objects, one for its rpm row and one for its angle or PV
    ''' row. They hold no inputs until Form1_Load draws them, and DrawIgnChart reads the Ign pairs
    ''' by index through Rpm and Angle.
    ''' </summary>
    Public Ign1Angle As New ClassDrawMap
    Public Ign1Rpm As New ClassDrawMap
    Public Ign2Angle As New ClassDrawMap
    Public Ign2Rpm As New ClassDrawMap
    Public Pv1Angle As New ClassDrawMap
    Public Pv1Rpm As New ClassDrawMap
    Public Pv2Angle As New ClassDrawMap
    Public Pv2Rpm As New ClassDrawMap
    Public Pv3Angle As New ClassDrawMap
    Public Pv3Rpm As New ClassDrawMap
    Public Pv4Angle As New ClassDrawMap
    Public Pv4Rpm As New ClassDrawMap
    Public Pv5Angle As New ClassDrawMap
    Public Pv5Rpm As New ClassDrawMap

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DrawIgnMap(GroupBoxIgnMap1, Ign1Rpm, Ign1Angle)
        DrawIgnMap(GroupBoxIgnMap2, Ign2Rpm, Ign2Angle)
        DrawPvMap(GroupBoxPvMap1, Pv1Rpm, Pv1Angle)
        DrawPvMap(GroupBoxPvMap2, Pv2Rpm, Pv2Angle)
        DrawPvMap(GroupBoxPvMap3, Pv3Rpm, Pv3Angle)
        DrawPvMap(GroupBoxPvMap4, Pv4Rpm, Pv4Angle)
        DrawPvMap(GroupBoxPvMap5, Pv5Rpm, Pv5Angle)
        ' This must come after every grid is drawn, because it hooks only the inputs that exist
        ' while it walks the controls; an input created later would not be taken when left.
        TakeInputText(Me, True)

        ' The inits come first because DrawIgnChart finds its lines by the names ChartIgnInit
        ' gives them; without those names the draw fails inside its Try and the chart stays empty.
        ChartIgnInit()
        ChartPvInit()
        DrawIgnChart()
        DrawPvChart()
    End Sub

    ''' <summary>
    ''' An ignition map gets 10 points from x 62: point labels on top, rpm inputs below them and
    ''' angle inputs at the bottom.
    ''' </summary>
    Private Sub DrawIgnMap(ByVal parent As GroupBox, ByVal rpm As ClassDrawMap, ByVal angle As ClassDrawMap)
        rpm.DrawPointLabel(parent, 62, 16, 10)
        rpm.DrawIgnRpm(parent, 62, 32, 10)
        angle.DrawIgnAngle(parent, 62, 54, 10)
    End Sub

    ''' <summary>
    ''' The same layout with 8 points; the lower row is drawn by DrawPvAngle and is read through Pv,
    ''' not Angle.
    ''' </summary>
    Private Sub DrawPvMap(ByVal parent As GroupBox, ByVal rpm As ClassDrawMap, ByVal pv As ClassDrawMap)
        rpm.DrawPointLabel(parent, 62, 16, 8)
        rpm.DrawIgnRpm(parent, 62, 32, 8)
        pv.DrawPvAngle(parent, 62, 54, 8)
    End Sub

    ''' <summary>
    ''' Both lines share one X axis, whose end comes from the higher last point of the two maps, so
    ''' a change to either count redraws both lines.
    ''' </summary>
    Private Sub IgnPoints_ValueChanged(sender As Object, e As EventArgs) Handles NrIgnPointsMap1.ValueChanged, NrIgnPointsMap2.ValueChanged
        DrawIgnChart()
    End Sub

    Private Sub PvPoints_ValueChanged(sender As Object, e As EventArgs) Handles PvMap1Points.ValueChanged, PvMap2Points.ValueChanged, PvMap3Points.ValueChanged, PvMap4Points.ValueChanged, PvMap5Points.ValueChanged
        DrawPvChart()
    End Sub

    ''' <summary>
    ''' Connect: with no device open, each tick tries to open and identify one; with one open, it
    ''' checks that the device still answers. A failed call closes the link.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        If ftHandle = IntPtr.Zero Then
            ' On failure the handle goes back to Zero so the next tick tries again, and comErr
            ' keeps its old value.
            If FT_Open(0, ftHandle) <> FT_OK Then
                ftHandle = IntPtr.Zero
                Exit Sub
            End If
            ' The 500 ms timeouts make a silent device end a read in half a second. The purge
            ' (mask 1, the receive buffer) keeps stale bytes from being taken as the first answer.
            FT_SetBaudRate(ftHandle, 38400)
            FT_SetTimeouts(ftHandle, 500, 500)
            FT_Purge(ftHandle, 1)
            IdentifyDevice()
        Else
            ' An open device is only probed: setting the address is one command, and its answer,
            ' or the lack of one, sets comErr.
            AVR_SetAddress(DEVICE_VER_ADDR)
        End If
        ' comErr holds the last link call of this tick, from IdentifyDevice or the probe, so a
        ' device that opens but fails to identify is closed too, and the next tick starts again at
        ' FT_Open.
        If comErr = 1 Then
            FT_Close(ftHandle)
            ftHandle = IntPtr.Zero
            LabelDevice.Text = "No device connected"
        End If
    End Sub

    ''' <summary>
    ''' Shows the device code and the software version, which follow one another from DEVICE_VER_ADDR.
    ''' </summary>
    Private Sub IdentifyDevice()
        ' The array is indexed by EEPROM address, so the slots below DEVICE_VER_ADDR stay unused.
        ' One AVR_SetAddress is enough because each read moves the pointer on.
        Dim id(SOFTWARE_VER_ADDR + 2) As Integer

        AVR_SetAddress(DEVICE_VER_ADDR)
        For addr As Integer = DEVICE_VER_ADDR To SOFTWARE_VER_ADDR + 2
            If comErr = 1 Then Exit Sub
            id(addr) = AVR_ReadEeprom()
        Next
        If comErr = 1 Then Exit Sub

        ' The device code is two bytes, low byte first; any code other than the 10T's is taken as
        ' a 10VT.
        If id(DEVICE_VER_ADDR) + id(DEVICE_VER_ADDR + 1) * 256 = DEVICE_CODE_PCDI_10T Then
            AvrDeviceVerTxt = DEVICE_NAME_PCDI_10T
        Else
            AvrDeviceVerTxt = DEVICE_NAME_PCDI_10VT
        End If
        AvrSoftwareVer = Format(id(SOFTWARE_VER_ADDR), "00") & Format(id(SOFTWARE_VER_ADDR + 1), "00") & Format(id(SOFTWARE_VER_ADDR + 2), "00")
        TextBoxSoftwareVer.Text = AvrSoftwareVer
        LabelDevice.Text = AvrDeviceVerTxt
    End Sub

    ''' <summary>
    ''' Shows the device's EEPROM from address 0, as far as its model's calibration goes.
    ''' </summary>
    Private Sub ButtonRead_Click(sender As Object, e As EventArgs) Handles ButtonRead.Click
        Dim dataString As String = ""
        ' lastAddr is a byte count from address 0, so dataString ends up 2 × lastAddr characters
        ' long, with each byte at twice its address.
        Dim lastAddr As UInt16 = LAST_AVR_10VT_ADDR

        If AvrDeviceVerTxt = DEVICE_NAME_PCDI_10T Then lastAddr = LAST_AVR_10T_ADDR
        ' The timer is off during the transfer so that its probe cannot move the shared address
        ' pointer between reads.
        Timer1.Enabled = False
        AVR_SetAddress(0)
        For addr As Integer = 0 To lastAddr - 1
            If comErr = 1 Then Exit For
            dataString &= ConvertDecToStr(AVR_ReadEeprom())
        Next
        If comErr = 1 Then
            MsgBox("The device does not answer.", MsgBoxStyle.OkOnly, "Error!")
        ElseIf AvrDeviceVerTxt = DEVICE_NAME_PCDI_10T Then
            ShowCalibration_PCDI_10T(dataString)
        Else
            ShowCalibration_PCDI_10VT(dataString)
        End If
        TakeInputText(Me)
        Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' Checks that each map's rpm points rise, then writes the calibration from CALIBRATION_ADDR on
    ''' and has the device apply it.
    ''' </summary>
    Private Sub ButtonWrite_Click(sender As Object, e As EventArgs) Handles ButtonWrite.Click
        Dim dataString As String
        Dim refused As New List(Of String)

        ' Every map is checked before any message, so one message names all refused maps. A 10T is
        ' checked for its two ignition maps only.
        If ControlRpmPointsMap1() = 1 Then refused.Add("Ignition map 1")
        If ControlRpmPointsMap2() = 1 Then refused.Add("Ignition map 2")
        If AvrDeviceVerTxt = DEVICE_NAME_PCDI_10T Then
            dataString = CollectCalibration_PCDI_10T()
        Else
            If ControlRpmPointsPv1() = 1 Then refused.Add("PV map 1")
            If ControlRpmPointsPv2() = 1 Then refused.Add("PV map 2")
            If ControlRpmPointsPv3() = 1 Then refused.Add("PV map 3")
            If ControlRpmPointsPv4() = 1 Then refused.Add("PV map 4")
            If ControlRpmPointsPv5() = 1 Then refused.Add("PV map 5")
            dataString = CollectCalibration_PCDI_10VT()
        End If
        If refused.Count > 0 Then
            MsgBox("The rpm points must rise from point to point in: " & String.Join(", ", refused) & ".", MsgBoxStyle.OkOnly, "Error!")
            Exit Sub
        End If

        Timer1.Enabled = False
        AVR_SetAddress(CALIBRATION_ADDR)
        ' dataString starts at address 0, so the bytes for each address sit at addr × 2. Only
        ' addresses from CALIBRATION_ADDR up are written, and the bytes below keep what the device
        ' holds.
        For addr As Integer = CALIBRATION_ADDR To dataString.Length \ 2 - 1
            If comErr = 1 Then Exit For
            AVR_WriteEeprom(ConvertStrToDec(dataString.Substring(addr * 2, 2)))
        Next
        ' The device is asked to apply the settings only after every byte was written without
        ' error.
        If comErr = 0 Then AVR_ApplyNewSettings()
        If comErr = 1 Then MsgBox("The device does not answer.", MsgBoxStyle.OkOnly, "Error!")
        Timer1.Enabled = True
    End Sub

    Private Sub ButtonOpen_Click(sender As Object, e As EventArgs) Handles ButtonOpen.Click
        ' The file is read in the layout of the model identified last, which is the 10VT if none
        ' has been.
        If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        Try
            Dim dataString As String = IO.File.ReadAllText(OpenFileDialog1.FileName)
            If AvrDeviceVerTxt = DEVICE_NAME_PCDI_10T Then
                ConvertOldZee_pcdi10T(dataString)
            Else
                ConvertOldZee_pcdi10VT(dataString)
            End If
        Catch
            MsgBox("The file holds a value that the form cannot take.", MsgBoxStyle.OkOnly, "Error!")
        End Try
        TakeInputText(Me)
    End Sub

    ''' <summary>
    ''' Makes each input's value the number its text shows, within its range, as Windows does when
    ''' the value is next read: Show, ConvertOldZee and a one-keystroke edit set the text, which
    ''' Mono can miss. With onLeave, each input does this instead whenever it is left.
    ''' </summary>
    Private Sub TakeInputText(ByVal parent As Control, Optional ByVal onLeave As Boolean = False)
        ' The search recurses because the inputs sit inside group boxes. With onLeave, each call
        ' adds one more handler, and only Form1_Load passes True.
        For Each c As Control In parent.Controls
            If TypeOf c Is NumericUpDown AndAlso onLeave Then
                AddHandler c.Leave, AddressOf Input_Leave
            ElseIf TypeOf c Is NumericUpDown Then
                Input_Leave(c, EventArgs.Empty)
            End If
            TakeInputText(c, onLeave)
        Next
    End Sub

    Private Sub Input_Leave(sender As Object, e As EventArgs)
        Dim input As NumericUpDown = sender
        Dim value As Decimal
        ' Text that does not parse leaves the value as it is, and a number out of range is
        ' clamped: 95 in an input with maximum 90 gives 90. A changed Value raises ValueChanged,
        ' which redraws a chart for the point-count inputs.
        If Decimal.TryParse(input.Text, value) Then input.Value = Math.Min(Math.Max(value, input.Minimum), input.Maximum)
    End Sub

    Private Sub ButtonMonitor_Click(sender As Object, e As EventArgs) Handles ButtonMonitor.Click
        FormMonitor.Show()
    End Sub

    Private Sub ButtonTestPvOpen_Click(sender As Object, e As EventArgs) Handles ButtonTestPvOpen.Click
        FormPvOpen.Show()
    End Sub

    Private Sub ButtonTestPvClose_Click(sender As Object, e As EventArgs) Handles ButtonTestPvClose.Click
        FormPvClose.Show()
    End Sub

End Class
