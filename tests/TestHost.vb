Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program's own windows on a device file that each test makes, and answers the
''' message boxes and the file dialog that they show.
''' </summary>
Friend Module TestHost

    Public ReadOnly DeviceFile As String = IO.Path.Combine(IO.Path.GetTempPath(), "pcdi-tests-" & Diagnostics.Process.GetCurrentProcess().Id & ".hex")
    Public Const RAM As Integer = 512

    ''' <summary>
    ''' A PCDI-10VT at software 30.1.32 holding a calibration that the form can show. As Collect
    ''' writes it, slot 0 of each map block repeats map 1.
    ''' </summary>
    Public Function NewDevice() As Byte()
        Dim m(RAM + 63) As Byte
        Dim bytes As New Dictionary(Of Integer, Integer) From {
            {0, DEVICE_CODE_PCDI_10VT}, {3, 30}, {4, 1}, {5, 32}, {STATIC_ANGLE_ADDR, 120}, {REV_LIMIT_ADDR, 125},
            {DELAY_COMP_ADDR, 5}, {PULSE_PER_REV_ADDR, 1}, {SETTING_NR_ADDR, 1}, {SHIFT_LIGHT_ADDR, 100}, {QUICK_SHIFT_ADDR, 8},
            {IGN_MAP_SW_ADDR, 1}, {ADVANCE_ADDR, &HE7}, {ADVANCE_ADDR + 1, &HFF}, {PV_SETTING_NR_ADDR, 1}, {PV_CLOSE_ADDR, 240},
            {PV_OPEN_ADDR, &HF8}, {PV_OPEN_ADDR + 1, 2}, {DIF_ANGLE_ADDR, 5}, {POWERUP_ADDR, 1}, {PV_MAP_SW_ADDR, 1}}
        For Each b In bytes
            m(b.Key) = b.Value
        Next
        For slot = 0 To 2
            For i = 0 To 9
                m(ANGLE_ADDR + slot * 20 + i * 2) = 100 + Math.Max(slot, 1) * 10 + i   ' 11.0 degrees and up
                m(REV_ADDR + slot * 10 + i) = 10 + i * 10 + Math.Max(slot, 1)         ' rising rpm / 100
            Next
            m(NR_IGN_POINTS_ADDR + slot) = 10
        Next
        For slot = 0 To 5
            m(PV_NR_POINTS_ADDR + slot) = 8
            For i = 0 To 7
                m(PV_ANGLE_ADDR + slot * 8 + i) = i * 10 + Math.Max(slot, 1)
                m(PV_REV_ADDR + slot * 8 + i) = 40 + i * 10 + Math.Max(slot, 1)
            Next
        Next
        Return m
    End Function

    Public Sub WriteDevice(ByVal memory As Byte())
        IO.File.WriteAllText(DeviceFile, String.Join(" ", memory.Select(Function(b) b.ToString("X2"))))
    End Sub

    Public Function ReadDevice() As Byte()
        Dim hex As String = String.Concat(IO.File.ReadAllText(DeviceFile).Where(Function(c) Not Char.IsWhiteSpace(c)))
        Return Enumerable.Range(0, hex.Length \ 2).Select(Function(i) Convert.ToByte(hex.Substring(i * 2, 2), 16)).ToArray()
    End Function

    Public Function Word(ByVal memory As Byte(), ByVal addr As Integer) As Integer
        Return memory(addr) + memory(addr + 1) * 256
    End Function

    ''' <summary>
    ''' Starts the main window anew on a device that holds memory, or with no device, and waits
    ''' until Timer1 has connected.
    ''' </summary>
    Public Function StartForm(ByVal memory As Byte()) As Form1
        Environment.SetEnvironmentVariable("PCDI_DEVICE", DeviceFile)
        If memory Is Nothing Then IO.File.Delete(DeviceFile) Else WriteDevice(memory)
        With Global.PCDI_10VT.My.MyProject.Forms
            .FormMonitor = Nothing : .FormPvOpen = Nothing : .FormPvClose = Nothing : .Form1 = Nothing
            If ftHandle <> IntPtr.Zero Then FT_Close(ftHandle)
            ftHandle = IntPtr.Zero
            AvrDeviceVerTxt = DEVICE_NAME_PCDI_10VT
            .Form1.Timer1.Interval = 20
            .Form1.Show()
            Assert.True(Pump(Function() memory Is Nothing OrElse .Form1.LabelDevice.Text.StartsWith("PCDI")))
            Return .Form1
        End With
    End Function

    ''' <summary>
    ''' Runs the window's events until done is true, for at most the given seconds.
    ''' </summary>
    Public Function Pump(ByVal done As Func(Of Boolean), Optional ByVal seconds As Double = 5) As Boolean
        Dim timeout As Date = Date.Now.AddSeconds(seconds)
        Do
            Application.DoEvents()
            If done() Then Return True
            Threading.Thread.Sleep(5)
        Loop While Date.Now < timeout
        Return False
    End Function

    ''' <summary>
    ''' Runs action as the user would answer its dialogs: a file dialog gets fileName and Open,
    ''' a message box OK. Returns the messages shown.
    ''' </summary>
    Public Function Answer(ByVal action As Action, Optional ByVal fileName As String = "") As List(Of String)
        Dim messages As New List(Of String)
        Dim answering As New Timer With {.Interval = 20}
        AddHandler answering.Tick,
            Sub()
                For Each dialog As Form In Application.OpenForms.Cast(Of Form).ToList()
                    If dialog.GetType().Name = "MessageBoxForm" Then
                        messages.Add(dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dialog))
                        dialog.Close()
                    ElseIf dialog.GetType().Name = "DialogForm" Then
                        Dim label As Control = dialog.Controls.OfType(Of Label).First(Function(c) c.Text = "File name:")
                        dialog.Controls.OfType(Of ComboBox).OrderBy(Function(c) Math.Abs(c.Top - label.Top)).First().Text = fileName
                        dialog.Controls.OfType(Of Button).First(Function(c) c.Text = "Open").PerformClick()
                    End If
                Next
            End Sub
        answering.Start()
        action()
        Pump(Function() False = Application.OpenForms.Cast(Of Form).Any(Function(f) f.Modal))
        answering.Dispose()
        Return messages
    End Function

End Module
