''' <summary>
''' Translates a device calibration between Form1's controls and a flat character string in which
''' each byte of the device image takes two characters at twice its address. It serves the two
''' device codes defined below. The Show procedures decode such a string into the form, the Collect
''' functions rebuild the same layout from the form, and the ConvertOldZee procedures fill the form
''' from a tagged text format read through GetDataPosition and GetDataLength. Each multi-map table
''' starts with a block that Collect fills with a copy of map 1, so map 1 sits one block past the
''' base address and map 2 two blocks past it. The ControlRpmPoints functions report whether the rpm
''' points in use are strictly increasing.
''' </summary>
Module device_mod


    Public Const DEVICE_NAME_PCDI_10VT As String = "PCDI-10VT"
    ''' <summary>
    ''' Written as the first two bytes of the string by CollectCalibration_PCDI_10VT, at
    ''' DEVICE_VER_ADDR.
    ''' </summary>
    Public Const DEVICE_CODE_PCDI_10VT As UInt16 = &H6F

    Public Const DEVICE_NAME_PCDI_10T As String = "PCDI-10T"
    ''' <summary>
    ''' Written as the first two bytes of the string by CollectCalibration_PCDI_10T.
    ''' </summary>
    Public Const DEVICE_CODE_PCDI_10T As UInt16 = &H70

    Public Const DESCRIPTION_ADDR As UInt16 = &H1F0

    ''' <summary>
    ''' Equals STATIC_ANGLE_ADDR: the Collect functions write a 9-byte header (device code plus zero
    ''' bytes 2 to 8), so calibration values start at byte 9.
    ''' </summary>
    Public Const CALIBRATION_ADDR As UInt16 = &H9
    Public Const DEVICE_VER_ADDR As UInt16 = &H0
    ''' <summary>
    ''' Falls inside the zero-filled header bytes 2 to 8 that the Collect functions write.
    ''' </summary>
    Public Const SOFTWARE_VER_ADDR As UInt16 = &H3


    ''' <summary>
    ''' Each address is a byte offset; in the strings it starts at character address * 2, and one
    ''' byte spans two characters. The addresses follow each other with no gaps, which matches the
    ''' append order in the Collect functions.
    ''' </summary>
    Public Const STATIC_ANGLE_ADDR As UInt16 = &H9       '1 byte
    Public Const REV_LIMIT_ADDR As UInt16 = &HB          '2 byte
    Public Const DELAY_COMP_ADDR As UInt16 = &HC         '1 byte
    Public Const PULSE_PER_REV_ADDR As UInt16 = &HD      '1 byte
    Public Const SETTING_NR_ADDR As UInt16 = &HE         '1 byte
    ''' <summary>
    ''' Sixty bytes hold three blocks of ten two-byte values: block 0 at &amp;HF is the copy of map
    ''' 1, map 1 is at &amp;HF + 20 and map 2 is at &amp;HF + 40. The last block ends at byte 74,
    ''' just before REV_ADDR.
    ''' </summary>
    Public Const ANGLE_ADDR As UInt16 = &HF              'reserved 60 byte
    ''' <summary>
    ''' Thirty bytes hold three blocks of ten one-byte values: the copy at &amp;H4B (75), map 1 at
    ''' 85 and map 2 at 95. The table ends at byte 104, just before NR_IGN_POINTS_ADDR.
    ''' </summary>
    Public Const REV_ADDR As UInt16 = &H4B               'rev * 100 reserved 30 byte
    ''' <summary>
    ''' Reads and writes use three bytes here: the copy at +0, then the map 1 count at +1 and the
    ''' map 2 count at +2, which is why SHIFT_LIGHT_ADDR is &amp;H6C.
    ''' </summary>
    Public Const NR_IGN_POINTS_ADDR As UInt16 = &H69     '1 byte 
    Public Const SHIFT_LIGHT_ADDR As UInt16 = &H6C       '1 byte * 100
    Public Const QUICK_SHIFT_ADDR As UInt16 = &H6D       '1 byte
    Public Const IGN_MAP_SW_ADDR As UInt16 = &H6E        '1 byte
    Public Const ADVANCE_ADDR As UInt16 = &H6F           '2 byte
    Public Const PV_SETTING_NR_ADDR As UInt16 = &H71     '1 byte
    Public Const PV_CLOSE_ADDR As UInt16 = &H72          '2 byte 
    Public Const PV_OPEN_ADDR As UInt16 = &H74           '2 byte
    Public Const DIF_ANGLE_ADDR As UInt16 = &H76         '1 byte
    Public Const POWERUP_ADDR As UInt16 = &H77           '1 byte
    ''' <summary>
    ''' Six bytes: the copy of the map 1 count at +0, then the counts for maps 1 to 5 at +1 to +5.
    ''' </summary>
    Public Const PV_NR_POINTS_ADDR As UInt16 = &H78      'reserved 6 byte
    ''' <summary>
    ''' Forty-eight bytes hold six blocks of eight one-byte values; block 0 is the copy and map k
    ''' starts at &amp;H7E + 8k.
    ''' </summary>
    Public Const PV_ANGLE_ADDR As UInt16 = &H7E          'reserved 48 byte
    ''' <summary>
    ''' Same six-by-eight layout as PV_ANGLE_ADDR, from byte 174 to byte 221.
    ''' </summary>
    Public Const PV_REV_ADDR As UInt16 = &HAE            'rev * 100 reserved 48 byte
    Public Const TRIGGER_MODE_ADDR As UInt16 = &HDE      '1 byte
    Public Const PV_MAP_SW_ADDR As UInt16 = &HDF         '1 byte

    ''' <summary>
    ''' The 10T layout stops after ADVANCE (bytes 111 and 112), so its trigger byte takes address
    ''' &amp;H71, which the 10VT layout uses for PV_SETTING_NR_ADDR.
    ''' </summary>
    Public Const TRIGGER_MODE_10T_ADDR As UInt16 = &H71  '1 byte
    Public Const LAST_AVR_10T_ADDR As UInt16 = &H72      '1 byte 
    Public Const LAST_AVR_10VT_ADDR As UInt16 = &HE0     '1 byte


    ''' <summary>
    ''' Fills Angle(1) to Angle(NrOfControls) from consecutive two-byte values. Byte addr + 2j
    ''' starts at character (addr + 2j) * 2, four characters are read, and the result is divided by
    ''' 10. Example: Ign1Angle uses addr = &amp;HF + 20 = 35, so j = 3 reads characters 82 to 85,
    ''' and a raw 125 shows as 12.5. A value outside the control's Minimum/Maximum makes
    ''' NumericUpDown.Value throw ArgumentOutOfRangeException, which the Show callers catch.
    ''' </summary>
    Private Sub ShowAngleArray(ByVal array As ClassDrawMap, ByVal NrOfControls As Integer, ByVal addr As UInt16, ByVal dString As String)
        Dim numControl As NumericUpDown

        With array
            For j As Byte = 0 To NrOfControls - 1 Step 1
                numControl = .Angle(j + 1)  'array index from 1
                numControl.Value = Convert16StrToDec(dString.Substring((addr + j * 2) * 2, 4)) / 10
            Next
        End With
    End Sub

    ''' <summary>
    ''' One byte per point, multiplied by 100. Example: Ign2Rpm uses addr = &amp;H4B + 20 = 95, so j
    ''' = 0 reads characters 190 and 191, and a raw 45 shows as 4500.
    ''' </summary>
    Private Sub ShowRpmArray(ByVal array As ClassDrawMap, ByVal NrOfControls As Integer, ByVal addr As UInt16, ByVal dString As String)
        Dim numControl As NumericUpDown

        With array
            For j As Byte = 0 To NrOfControls - 1 Step 1
                numControl = .Rpm(j + 1)  'array index from 1
                numControl.Value = ConvertStrToDec(dString.Substring((addr + j) * 2, 2)) * 100  'è un byte x 100 giri
            Next
        End With
    End Sub

    ''' <summary>
    ''' One byte per point, shown without scaling. Example: Pv3Angle uses addr = &amp;H7E + 24 =
    ''' 150, so j = 2 reads characters 304 and 305.
    ''' </summary>
    Private Sub ShowPercentArray(ByVal array As ClassDrawMap, ByVal NrOfControls As Integer, ByVal addr As UInt16, ByVal dString As String)
        Dim numControl As NumericUpDown

        With array
            For j As Byte = 0 To NrOfControls - 1 Step 1
                numControl = .Pv(j + 1)  'array index from 1
                numControl.Value = ConvertStrToDec(dString.Substring((addr + j) * 2, 2))
            Next
        End With
    End Sub

    ''' <summary>
    ''' Needs the whole image from byte 0 up to PV_MAP_SW_ADDR, which is 224 bytes or 448
    ''' characters; a shorter string makes Substring throw. Controls are filled in address order, so
    ''' on failure the ones already set keep their new values, the rest keep their old ones, and a
    ''' single message is shown.
    ''' </summary>
    Public Sub ShowCalibration_PCDI_10VT(ByVal dataString As String)

        Try

            ' Unsigned 16-bit value in tenths: a raw 105 shows as 10.5.
            Form1.StaticAngle.Text = Convert16StrToDec(dataString.Substring(STATIC_ANGLE_ADDR * 2, 4)) / 10
            ' Rev limit is stored in hundreds (raw 120 shows as 12000); the delay compensation on
            ' the next line is stored in tens.
            Form1.RevLimit.Text = ConvertStrToDec(dataString.Substring(REV_LIMIT_ADDR * 2, 2)) * 100
            Form1.DelayComp.Text = ConvertStrToDec(dataString.Substring(DELAY_COMP_ADDR * 2, 2)) * 10
            Form1.PulsesPerRev.Text = ConvertStrToDec(dataString.Substring(PULSE_PER_REV_ADDR * 2, 2))
            Form1.IgnMap.Text = ConvertStrToDec(dataString.Substring(SETTING_NR_ADDR * 2, 2))

            ' Reads from block 1 (ANGLE_ADDR + 20 bytes) and block 2 (+40). Block 0 holds the copy
            ' of map 1 that Collect writes first, and it is never read back.
            ShowAngleArray(Form1.Ign1Angle, 10, ANGLE_ADDR + 10 * 2, dataString)
            ShowAngleArray(Form1.Ign2Angle, 10, ANGLE_ADDR + 10 * 2 * 2, dataString)  '2 byte angle

            ' Same scheme with one-byte entries: map 1 at REV_ADDR + 10 and map 2 at REV_ADDR +
            ' 20.
            ShowRpmArray(Form1.Ign1Rpm, 10, REV_ADDR + 10, dataString)
            ShowRpmArray(Form1.Ign2Rpm, 10, REV_ADDR + 10 * 2, dataString) 'è 1 byte rpm


            ' Offsets +1 and +2 pick the two real counts and skip the copy at +0.
            Form1.NrIgnPointsMap1.Text = ConvertStrToDec(dataString.Substring((NR_IGN_POINTS_ADDR + 1) * 2, 2))
            Form1.NrIgnPointsMap2.Text = ConvertStrToDec(dataString.Substring((NR_IGN_POINTS_ADDR + 2) * 2, 2))
            Form1.ShiftLight.Text = ConvertStrToDec(dataString.Substring(SHIFT_LIGHT_ADDR * 2, 2)) * 100
            Form1.ShiftKillTime.Text = ConvertStrToDec(dataString.Substring(QUICK_SHIFT_ADDR * 2, 2)) * 10
            ' Any nonzero byte becomes True through VB's integer-to-Boolean conversion; zero
            ' becomes False.
            Form1.IgnMapSw.Checked = ConvertStrToDec(dataString.Substring(IGN_MAP_SW_ADDR * 2, 2))
            ' Read as a signed 16-bit value, unlike the static angle, so negative advances
            ' survive: a raw -25 shows as -2.5.
            Form1.Advance.Text = Convert16StrToSignedDec(dataString.Substring(ADVANCE_ADDR * 2, 4)) / 10
            Form1.PvMap.Text = ConvertStrToDec(dataString.Substring(PV_SETTING_NR_ADDR * 2, 2))
            ' Close and open positions are two-byte values shown as stored, with no scaling.
            Form1.PvClosePosition.Text = Convert16StrToDec(dataString.Substring(PV_CLOSE_ADDR * 2, 4))
            Form1.PvOpenPosition.Text = Convert16StrToDec(dataString.Substring(PV_OPEN_ADDR * 2, 4))
            Form1.PvDeviation.Text = ConvertStrToDec(dataString.Substring(DIF_ANGLE_ADDR * 2, 2))
            Form1.PowerUpTest.Checked = ConvertStrToDec(dataString.Substring(POWERUP_ADDR * 2, 2))
            ' Counts for maps 1 to 5 at PV_NR_POINTS_ADDR + 1 to + 5; the copy at + 0 is skipped.
            Form1.PvMap1Points.Text = ConvertStrToDec(dataString.Substring((PV_NR_POINTS_ADDR + 1) * 2, 2))
            Form1.PvMap2Points.Text = ConvertStrToDec(dataString.Substring((PV_NR_POINTS_ADDR + 2) * 2, 2))
            Form1.PvMap3Points.Text = ConvertStrToDec(dataString.Substring((PV_NR_POINTS_ADDR + 3) * 2, 2))
            Form1.PvMap4Points.Text = ConvertStrToDec(dataString.Substring((PV_NR_POINTS_ADDR + 4) * 2, 2))
            Form1.PvMap5Points.Text = ConvertStrToDec(dataString.Substring((PV_NR_POINTS_ADDR + 5) * 2, 2))

            ' Map k starts at PV_ANGLE_ADDR + 8k, and block 0 (the copy) is skipped.
            ShowPercentArray(Form1.Pv1Angle, 8, PV_ANGLE_ADDR + 8, dataString)
            ShowPercentArray(Form1.Pv2Angle, 8, PV_ANGLE_ADDR + 8 * 2, dataString)
            ShowPercentArray(Form1.Pv3Angle, 8, PV_ANGLE_ADDR + 8 * 3, dataString)
            ShowPercentArray(Form1.Pv4Angle, 8, PV_ANGLE_ADDR + 8 * 4, dataString)
            ShowPercentArray(Form1.Pv5Angle, 8, PV_ANGLE_ADDR + 8 * 5, dataString)

            ' Same block layout as the angles, based on PV_REV_ADDR and scaled by 100.
            ShowRpmArray(Form1.Pv1Rpm, 8, PV_REV_ADDR + 8, dataString)
            ShowRpmArray(Form1.Pv2Rpm, 8, PV_REV_ADDR + 8 * 2, dataString)
            ShowRpmArray(Form1.Pv3Rpm, 8, PV_REV_ADDR + 8 * 3, dataString)
            ShowRpmArray(Form1.Pv4Rpm, 8, PV_REV_ADDR + 8 * 4, dataString)
            ShowRpmArray(Form1.Pv5Rpm, 8, PV_REV_ADDR + 8 * 5, dataString)

            ' Inverted: a raw 0 checks the box and a raw 1 clears it. Collect writes 1 - (Checked
            ' And 1), so the value round-trips.
            Form1.TriggerMode_2.Checked = 1 - ConvertStrToDec(dataString.Substring(TRIGGER_MODE_ADDR * 2, 2))
            Form1.PvMapSw.Checked = ConvertStrToDec(dataString.Substring(PV_MAP_SW_ADDR * 2, 2))

        Catch
            ' Reached for any exception in the Try block, whether an out-of-range control value or
            ' a string too short for Substring.
            MsgBox("Some data points exceeds limits.", MsgBoxStyle.OkOnly, "Error!")

        End Try

    End Sub

    ''' <summary>
    ''' Decodes the shorter 10T image: the same fields as the 10VT up to ADVANCE, then the trigger
    ''' byte at &amp;H71. The string needs 114 bytes, or 228 characters. The PV controls are not
    ''' touched and keep whatever they held before.
    ''' </summary>
    Public Sub ShowCalibration_PCDI_10T(ByVal dataString As String)

        Try

            Form1.StaticAngle.Text = Convert16StrToDec(dataString.Substring(STATIC_ANGLE_ADDR * 2, 4)) / 10
            Form1.RevLimit.Text = ConvertStrToDec(dataString.Substring(REV_LIMIT_ADDR * 2, 2)) * 100
            Form1.DelayComp.Text = ConvertStrToDec(dataString.Substring(DELAY_COMP_ADDR * 2, 2)) * 10
            Form1.PulsesPerRev.Text = ConvertStrToDec(dataString.Substring(PULSE_PER_REV_ADDR * 2, 2))
            Form1.IgnMap.Text = ConvertStrToDec(dataString.Substring(SETTING_NR_ADDR * 2, 2))

            ShowAngleArray(Form1.Ign1Angle, 10, ANGLE_ADDR + 10 * 2, dataString)
            ShowAngleArray(Form1.Ign2Angle, 10, ANGLE_ADDR + 10 * 2 * 2, dataString)  '2 byte angle

            ShowRpmArray(Form1.Ign1Rpm, 10, REV_ADDR + 10, dataString)
            ShowRpmArray(Form1.Ign2Rpm, 10, REV_ADDR + 10 * 2, dataString) 'è 1 byte rpm

            Form1.NrIgnPointsMap1.Text = ConvertStrToDec(dataString.Substring((NR_IGN_POINTS_ADDR + 1) * 2, 2))
            Form1.NrIgnPointsMap2.Text = ConvertStrToDec(dataString.Substring((NR_IGN_POINTS_ADDR + 2) * 2, 2))
            Form1.ShiftLight.Text = ConvertStrToDec(dataString.Substring(SHIFT_LIGHT_ADDR * 2, 2)) * 100
            Form1.ShiftKillTime.Text = ConvertStrToDec(dataString.Substring(QUICK_SHIFT_ADDR * 2, 2)) * 10
            Form1.IgnMapSw.Checked = ConvertStrToDec(dataString.Substring(IGN_MAP_SW_ADDR * 2, 2))
            Form1.Advance.Text = Convert16StrToSignedDec(dataString.Substring(ADVANCE_ADDR * 2, 4)) / 10

            ' Uses the 10T trigger address but the same inversion as the 10VT: a raw 0 means
            ' checked.
            Form1.TriggerMode_2.Checked = 1 - ConvertStrToDec(dataString.Substring(TRIGGER_MODE_10T_ADDR * 2, 2))

        Catch
            MsgBox("Some data points exceeds limits.", MsgBoxStyle.OkOnly, "Error!")

        End Try

    End Sub

    ''' <summary>
    ''' Builds the 10VT image one byte at a time, in strict address order. The append order itself
    ''' is the layout, so inserting, dropping or reordering any append shifts every later address
    ''' against the constants and against ShowCalibration_PCDI_10VT. The result is 224 bytes, or 448
    ''' characters. There is no Try, so an OverflowException from CByte or CShort reaches the
    ''' caller.
    ''' </summary>
    Public Function CollectCalibration_PCDI_10VT() As String
        Dim numControl As NumericUpDown
        ' Bytes 0 and 1 hold the device code.
        Dim str As String = Convert16DecToStr(DEVICE_CODE_PCDI_10VT)

        ' Bytes 2 to 8 are zero-filled, so the static angle lands at byte 9, which is
        ' STATIC_ANGLE_ADDR.
        str = str & "00"
        str = str & "00000000"
        str = str & "0000"

        ' Stored in tenths: 10.5 is written as 105 in two bytes (bytes 9 and 10).
        str = str & Convert16DecToStr(Form1.StaticAngle.Value * 10)  'static angle
        ' The rev limit is divided by 100 to fit one byte at byte 11 (12000 becomes 120). Delay
        ' compensation (/10), PPR and map number follow at bytes 12 to 14.
        str = str & ConvertDecToStr(Form1.RevLimit.Value / 100)     'Rev Limit
        str = str & ConvertDecToStr(Form1.DelayComp.Value / 10)      'IGN Delay compensation
        str = str & ConvertDecToStr(Form1.PulsesPerRev.Value)        'PPR
        str = str & ConvertDecToStr(Form1.IgnMap.Value)
        ' The first angle block, at ANGLE_ADDR, is a copy of map 1. Writing it pushes the real map
        ' 1 to ANGLE_ADDR + 20, where ShowAngleArray reads it.
        With Form1.Ign1Angle
            For i As Byte = 0 To 10 - 1 Step 1
                numControl = .Angle(i + 1)                  'array index from 1
                str = str & Convert16DecToStr(numControl.Value * 10)

            Next
        End With

        ' Map 1 at bytes 35 to 54.
        With Form1.Ign1Angle
            For i As Byte = 0 To 10 - 1 Step 1
                numControl = .Angle(i + 1)                  'array index from 1
                str = str & Convert16DecToStr(numControl.Value * 10)
            Next
        End With

        ' Map 2 at bytes 55 to 74, ending just before REV_ADDR (75).
        With Form1.Ign2Angle
            For i As Byte = 0 To 10 - 1 Step 1
                numControl = .Angle(i + 1)                  'array index from 1
                str = str & Convert16DecToStr(numControl.Value * 10)
            Next
        End With

        ' Copy block for the rpm table, at bytes 75 to 84.
        With Form1.Ign1Rpm
            For i As Byte = 0 To 10 - 1 Step 1
                numControl = .Rpm(i + 1)                  'array index from 1
                ' CByte rounds the quotient to the nearest whole number, with halves going to the
                ' even number, and throws OverflowException above 255. So 4550 becomes 46, 4450
                ' becomes 44, and an rpm above roughly 25,500 aborts the whole collection.
                str = str & ConvertDecToStr(CByte(numControl.Value / 100))
            Next
        End With

        ' Map 1 rpm at REV_ADDR + 10 (bytes 85 to 94).
        With Form1.Ign1Rpm
            For i As Byte = 0 To 10 - 1 Step 1
                numControl = .Rpm(i + 1)                  'array index from 1
                str = str & ConvertDecToStr(CByte(numControl.Value / 100))
            Next
        End With

        ' Map 2 rpm at REV_ADDR + 20 (bytes 95 to 104).
        With Form1.Ign2Rpm
            For i As Byte = 0 To 10 - 1 Step 1
                numControl = .Rpm(i + 1)                  'array index from 1
                str = str & ConvertDecToStr(CByte(numControl.Value / 100))
            Next
        End With

        ' Three bytes at 105 to 107: the copy of the map 1 count, the map 1 count and the map 2
        ' count.
        str = str & ConvertDecToStr(Form1.NrIgnPointsMap1.Value)
        str = str & ConvertDecToStr(Form1.NrIgnPointsMap1.Value)
        str = str & ConvertDecToStr(Form1.NrIgnPointsMap2.Value)

        ' The shift light is divided by 100 into byte 108, and the kill time on the next line is
        ' divided by 10 into byte 109; each goes through CByte, with the same rounding and
        ' overflow as the rpm points.
        str = str & ConvertDecToStr(CByte(Form1.ShiftLight.Value / 100))
        str = str & ConvertDecToStr(CByte(Form1.ShiftKillTime.Value / 10))
        ' Checked converts to -1 for True and 0 for False, so And 1 yields exactly 1 or 0.
        str = str & ConvertDecToStr(Form1.IgnMapSw.Checked And 1)
        ' Advance in tenths, written as two bytes at 111 and 112 and read back as signed.
        str = str & Convert16DecToStr(Form1.Advance.Value * 10)
        ' Byte 113. The close and open positions follow as two-byte values at 114 to 117; CShort
        ' throws above 32767.
        str = str & ConvertDecToStr(CByte(Form1.PvMap.Value))
        str = str & Convert16DecToStr(CShort(Form1.PvClosePosition.Value))
        str = str & Convert16DecToStr(CShort(Form1.PvOpenPosition.Value))
        ' Deviation at byte 118; the power-up test flag follows at byte 119.
        str = str & ConvertDecToStr(CByte(Form1.PvDeviation.Value))
        str = str & ConvertDecToStr(Form1.PowerUpTest.Checked And 1)
        ' Bytes 120 to 125: the copy of the map 1 count, then the counts for maps 1 to 5.
        str = str & ConvertDecToStr(CByte(Form1.PvMap1Points.Value))
        str = str & ConvertDecToStr(CByte(Form1.PvMap1Points.Value))
        str = str & ConvertDecToStr(CByte(Form1.PvMap2Points.Value))
        str = str & ConvertDecToStr(CByte(Form1.PvMap3Points.Value))
        str = str & ConvertDecToStr(CByte(Form1.PvMap4Points.Value))
        str = str & ConvertDecToStr(CByte(Form1.PvMap5Points.Value))

        ' Copy block for the PV angle table, at bytes 126 to 133.
        With Form1.Pv1Angle
            For i As Byte = 0 To 8 - 1 Step 1
                numControl = .Pv(i + 1)  'array index from 1
                ' Written unscaled, matching ShowPercentArray.
                str = str & ConvertDecToStr(numControl.Value)
            Next
        End With
        ' Map 1 at PV_ANGLE_ADDR + 8; maps 2 to 5 follow in eight-byte steps, up to byte 173.
        With Form1.Pv1Angle
            For i As Byte = 0 To 8 - 1 Step 1
                numControl = .Pv(i + 1)  'array index from 1
                str = str & ConvertDecToStr(numControl.Value)
            Next
        End With
        With Form1.Pv2Angle
            For i As Byte = 0 To 8 - 1 Step 1
                numControl = .Pv(i + 1)  'array index from 1
                str = str & ConvertDecToStr(numControl.Value)
            Next
        End With
        With Form1.Pv3Angle
            For i As Byte = 0 To 8 - 1 Step 1
                numControl = .Pv(i + 1)  'array index from 1
                str = str & ConvertDecToStr(numControl.Value)
            Next
        End With
        With Form1.Pv4Angle

            For i As Byte = 0 To 8 - 1 Step 1
                numControl = .Pv(i + 1)  'array index from 1
                str = str & ConvertDecToStr(numControl.Value)
            Next
        End With
        With Form1.Pv5Angle
            For i As Byte = 0 To 8 - 1 Step 1
                numControl = .Pv(i + 1)  'array index from 1
                str = str & ConvertDecToStr(numControl.Value)
            Next
        End With
        ' Copy block for the PV rpm table, at bytes 174 to 181.
        With Form1.Pv1Rpm
            For i As Byte = 0 To 8 - 1 Step 1
                numControl = .Rpm(i + 1)  'array index from 1
                str = str & ConvertDecToStr(CByte(numControl.Value / 100))
            Next
        End With
        ' Map 1 at PV_REV_ADDR + 8; with maps 2 to 5 the table ends at byte 221.
        With Form1.Pv1Rpm
            For i As Byte = 0 To 8 - 1 Step 1
                numControl = .Rpm(i + 1)  'array index from 1
                str = str & ConvertDecToStr(CByte(numControl.Value / 100))
            Next
        End With

        With Form1.Pv2Rpm
            For i As Byte = 0 To 8 - 1 Step 1
                numControl = .Rpm(i + 1)  'array index from 1
                str = str & ConvertDecToStr(CByte(numControl.Value / 100))
            Next
        End With
        With Form1.Pv3Rpm
            For i As Byte = 0 To 8 - 1 Step 1
                numControl = .Rpm(i + 1)  'array index from 1
                str = str & ConvertDecToStr(CByte(numControl.Value / 100))
            Next
        End With
        With Form1.Pv4Rpm
            For i As Byte = 0 To 8 - 1 Step 1
                numControl = .Rpm(i + 1)  'array index from 1
                str = str & ConvertDecToStr(CByte(numControl.Value / 100))
            Next
        End With
        With Form1.Pv5Rpm
            For i As Byte = 0 To 8 - 1 Step 1
                numControl = .Rpm(i + 1)  'array index from 1
                str = str & ConvertDecToStr(CByte(numControl.Value / 100))
            Next
        End With

        ' Byte 222 (TRIGGER_MODE_ADDR), inverted to match the decoding in
        ' ShowCalibration_PCDI_10VT.
        str = str & ConvertDecToStr(1 - (Form1.TriggerMode_2.Checked And 1))
        ' Byte 223 (PV_MAP_SW_ADDR), the last byte, which brings the string to 448 characters.
        str = str & ConvertDecToStr(Form1.PvMapSw.Checked And 1)

        Return str
    End Function

    ''' <summary>
    ''' Builds the 10T image with the same header and the same fields as the 10VT up to ADVANCE
    ''' (bytes 0 to 112), then the trigger byte. The result is 114 bytes, or 228 characters,
    ''' matching ShowCalibration_PCDI_10T. As in the 10VT version, each map table starts with a copy
    ''' of map 1, and CByte overflow is not caught.
    ''' </summary>
    Public Function CollectCalibration_PCDI_10T() As String
        Dim numControl As NumericUpDown
        Dim str As String = Convert16DecToStr(DEVICE_CODE_PCDI_10T)

        str = str & "00"
        str = str & "00000000"
        str = str & "0000"

        str = str & Convert16DecToStr(Form1.StaticAngle.Value * 10)  'static angle
        str = str & ConvertDecToStr(Form1.RevLimit.Value / 100)     'Rev Limit
        str = str & ConvertDecToStr(Form1.DelayComp.Value / 10)      'IGN Delay compensation
        str = str & ConvertDecToStr(Form1.PulsesPerRev.Value)        'PPR
        str = str & ConvertDecToStr(Form1.IgnMap.Value)
        With Form1.Ign1Angle
            For i As Byte = 0 To 10 - 1 Step 1
                numControl = .Angle(i + 1)                  'array index from 1
                str = str & Convert16DecToStr(numControl.Value * 10)

            Next
        End With

        With Form1.Ign1Angle
            For i As Byte = 0 To 10 - 1 Step 1
                numControl = .Angle(i + 1)                  'array index from 1
                str = str & Convert16DecToStr(numControl.Value * 10)
            Next
        End With

        With Form1.Ign2Angle
            For i As Byte = 0 To 10 - 1 Step 1
                numControl = .Angle(i + 1)                  'array index from 1
                str = str & Convert16DecToStr(numControl.Value * 10)
            Next
        End With

        With Form1.Ign1Rpm
            For i As Byte = 0 To 10 - 1 Step 1
                numControl = .Rpm(i + 1)                  'array index from 1
                str = str & ConvertDecToStr(CByte(numControl.Value / 100))
            Next
        End With

        With Form1.Ign1Rpm
            For i As Byte = 0 To 10 - 1 Step 1
                numControl = .Rpm(i + 1)                  'array index from 1
                str = str & ConvertDecToStr(CByte(numControl.Value / 100))
            Next
        End With

        With Form1.Ign2Rpm
            For i As Byte = 0 To 10 - 1 Step 1
                numControl = .Rpm(i + 1)                  'array index from 1
                str = str & ConvertDecToStr(CByte(numControl.Value / 100))
            Next
        End With

        str = str & ConvertDecToStr(Form1.NrIgnPointsMap1.Value)
        str = str & ConvertDecToStr(Form1.NrIgnPointsMap1.Value)
        str = str & ConvertDecToStr(Form1.NrIgnPointsMap2.Value)

        str = str & ConvertDecToStr(CByte(Form1.ShiftLight.Value / 100))
        str = str & ConvertDecToStr(CByte(Form1.ShiftKillTime.Value / 10))
        str = str & ConvertDecToStr(Form1.IgnMapSw.Checked And 1)
        str = str & Convert16DecToStr(Form1.Advance.Value * 10)

        ' Byte 113, which is TRIGGER_MODE_10T_ADDR, inverted as in the 10VT layout.
        str = str & ConvertDecToStr(1 - (Form1.TriggerMode_2.Checked And 1))

        Return str
    End Function


    'convert old zee file pcdi-10VT
    Public Sub ConvertOldZee_pcdi10VT(ByVal dataString As String)
        ' Fills the form from the old tagged text. For each field, GetDataPosition finds the value
        ' for a two-character tag, its third argument selects which of several values under the
        ' same tag is wanted, GetDataLength gives the span, and the Substring text is assigned
        ' unchanged.
        Dim idata As UInteger
        Dim len As UInteger


        ' Reset so that the check at the end only reflects this conversion.
        dataError = 0

        idata = GetDataPosition(dataString, "05:", 0)                  'idata si riferisce al carattere :
        len = GetDataLength(dataString, idata)
        ' Taken as text with none of the scaling the Show procedures apply (×100, ×10, /10), so
        ' the numbers in this format are used exactly as written.
        Form1.StaticAngle.Text = dataString.Substring(idata, len)

        idata = GetDataPosition(dataString, "06:", 0)
        len = GetDataLength(dataString, idata)
        Form1.RevLimit.Text = dataString.Substring(idata, len)

        idata = GetDataPosition(dataString, "07:", 0)
        len = GetDataLength(dataString, idata)
        Form1.DelayComp.Text = dataString.Substring(idata, len)

        idata = GetDataPosition(dataString, "08:", 0)
        len = GetDataLength(dataString, idata)
        Form1.PulsesPerRev.Text = dataString.Substring(idata, len)

        idata = GetDataPosition(dataString, "09:", 0)
        len = GetDataLength(dataString, idata)
        Form1.IgnMap.Text = dataString.Substring(idata, len)

        With Form1.Ign1Angle
            For i As Byte = 0 To 10 - 1 Step 1
                ' Index i picks the i-th of the ten values under tag 0a.
                idata = GetDataPosition(dataString, "0a:", i)
                len = GetDataLength(dataString, idata)

                Dim numControl As NumericUpDown = .Angle(i + 1)  'array index from 1
                ' The string goes to the Decimal Value through VB's implicit conversion.
                ' Non-numeric text or a number outside the control's range throws, and nothing in
                ' this method catches it.
                numControl.Value = dataString.Substring(idata, len)
            Next
        End With

        With Form1.Ign2Angle
            For i As Byte = 0 To 10 - 1 Step 1
                idata = GetDataPosition(dataString, "0b:", i)
                len = GetDataLength(dataString, idata)

                Dim numControl As NumericUpDown = .Angle(i + 1)  'array index from 1
                numControl.Value = dataString.Substring(idata, len)
            Next
        End With

        With Form1.Ign1Rpm
            For i As Byte = 0 To 10 - 1 Step 1
                idata = GetDataPosition(dataString, "0c:", i)
                len = GetDataLength(dataString, idata)

                Dim numControl As NumericUpDown = .Rpm(i + 1)  'array index from 1
                numControl.Value = dataString.Substring(idata, len)
            Next
        End With


        With Form1.Ign2Rpm
            For i As Byte = 0 To 10 - 1 Step 1
                idata = GetDataPosition(dataString, "0d:", i)
                len = GetDataLength(dataString, idata)

                Dim numControl As NumericUpDown = .Rpm(i + 1)  'array index from 1
                numControl.Value = dataString.Substring(idata, len)
            Next
        End With


        ' Tag 0e carries both point counts: index 0 for map 1 and index 1 for map 2.
        idata = GetDataPosition(dataString, "0e:", 0)
        len = GetDataLength(dataString, idata)
        Form1.NrIgnPointsMap1.Text = dataString.Substring(idata, len)

        idata = GetDataPosition(dataString, "0e:", 1)
        len = GetDataLength(dataString, idata)
        Form1.NrIgnPointsMap2.Text = dataString.Substring(idata, len)


        idata = GetDataPosition(dataString, "0f:", 0)
        len = GetDataLength(dataString, idata)
        Form1.ShiftLight.Text = dataString.Substring(idata, len)

        idata = GetDataPosition(dataString, "10:", 0)
        len = GetDataLength(dataString, idata)
        Form1.ShiftKillTime.Text = dataString.Substring(idata, len)

        idata = GetDataPosition(dataString, "11:", 0)
        len = GetDataLength(dataString, idata)
        ' String-to-Boolean conversion accepts numeric text ("0" is False, any other number is
        ' True) as well as "True" and "False".
        Form1.IgnMapSw.Checked = dataString.Substring(idata, len)

        idata = GetDataPosition(dataString, "12:", 0)
        len = GetDataLength(dataString, idata)
        Form1.Advance.Text = dataString.Substring(idata, len)

        idata = GetDataPosition(dataString, "13:", 0)
        len = GetDataLength(dataString, idata)
        Form1.PvMap.Text = dataString.Substring(idata, len)

        idata = GetDataPosition(dataString, "14:", 0)
        len = GetDataLength(dataString, idata)
        Form1.PvClosePosition.Text = dataString.Substring(idata, len)

        idata = GetDataPosition(dataString, "15:", 0)
        len = GetDataLength(dataString, idata)
        Form1.PvOpenPosition.Text = dataString.Substring(idata, len)

        idata = GetDataPosition(dataString, "16:", 0)
        len = GetDataLength(dataString, idata)
        Form1.PvDeviation.Text = dataString.Substring(idata, len)

        idata = GetDataPosition(dataString, "17:", 0)
        len = GetDataLength(dataString, idata)
        Form1.PowerUpTest.Checked = dataString.Substring(idata, len)


        ' The five values under tag 18 go, in order, to the five PV point-count controls.
        For i As Byte = 0 To 5 - 1 Step 1
            idata = GetDataPosition(dataString, "18:", i)
            len = GetDataLength(dataString, idata)
            If i = 0 Then
                Form1.PvMap1Points.Text = dataString.Substring(idata, len)
            End If

            If i = 1 Then
                Form1.PvMap2Points.Text = dataString.Substring(idata, len)
            End If

            If i = 2 Then
                Form1.PvMap3Points.Text = dataString.Substring(idata, len)
            End If

            If i = 3 Then
                Form1.PvMap4Points.Text = dataString.Substring(idata, len)
            End If

            If i = 4 Then
                Form1.PvMap5Points.Text = dataString.Substring(idata, len)
            End If

        Next

        With Form1.Pv1Angle
            For i As Byte = 0 To 8 - 1 Step 1
                ' Tags 19 to 1d hold the eight PV angle points for maps 1 to 5 in turn.
                idata = GetDataPosition(dataString, "19:", i)
                len = GetDataLength(dataString, idata)
                Dim numControl As NumericUpDown = .Pv(i + 1)  'array index from 1
                numControl.Value = dataString.Substring(idata, len)
            Next
        End With


        With Form1.Pv2Angle
            For i As Byte = 0 To 8 - 1 Step 1
                idata = GetDataPosition(dataString, "1a:", i)
                len = GetDataLength(dataString, idata)
                Dim numControl As NumericUpDown = .Pv(i + 1)  'array index from 1
                numControl.Value = dataString.Substring(idata, len)
            Next
        End With

        With Form1.Pv3Angle
            For i As Byte = 0 To 8 - 1 Step 1
                idata = GetDataPosition(dataString, "1b:", i)
                len = GetDataLength(dataString, idata)
                Dim numControl As NumericUpDown = .Pv(i + 1)  'array index from 1
                numControl.Value = dataString.Substring(idata, len)
            Next
        End With

        With Form1.Pv4Angle
            For i As Byte = 0 To 8 - 1 Step 1
                idata = GetDataPosition(dataString, "1c:", i)
                len = GetDataLength(dataString, idata)
                Dim numControl As NumericUpDown = .Pv(i + 1)  'array index from 1
                numControl.Value = dataString.Substring(idata, len)
            Next
        End With

        With Form1.Pv5Angle
            For i As Byte = 0 To 8 - 1 Step 1
                idata = GetDataPosition(dataString, "1d:", i)
                len = GetDataLength(dataString, idata)
                Dim numControl As NumericUpDown = .Pv(i + 1)  'array index from 1
                numControl.Value = dataString.Substring(idata, len)
            Next
        End With

        With Form1.Pv1Rpm
            For i As Byte = 0 To 8 - 1 Step 1
                ' Tags 1e to 22 hold the eight PV rpm points for maps 1 to 5 in turn.
                idata = GetDataPosition(dataString, "1e:", i)
                len = GetDataLength(dataString, idata)
                Dim numControl As NumericUpDown = .Rpm(i + 1)  'array index from 1
                numControl.Value = dataString.Substring(idata, len)
            Next
        End With

        With Form1.Pv2Rpm
            For i As Byte = 0 To 8 - 1 Step 1
                idata = GetDataPosition(dataString, "1f:", i)
                len = GetDataLength(dataString, idata)
                Dim numControl As NumericUpDown = .Rpm(i + 1)  'array index from 1
                numControl.Value = dataString.Substring(idata, len)
            Next
        End With

        With Form1.Pv3Rpm
            For i As Byte = 0 To 8 - 1 Step 1
                idata = GetDataPosition(dataString, "20:", i)
                len = GetDataLength(dataString, idata)
                Dim numControl As NumericUpDown = .Rpm(i + 1)  'array index from 1
                numControl.Value = dataString.Substring(idata, len)
            Next
        End With

        With Form1.Pv4Rpm
            For i As Byte = 0 To 8 - 1 Step 1
                idata = GetDataPosition(dataString, "21:", i)
                len = GetDataLength(dataString, idata)
                Dim numControl As NumericUpDown = .Rpm(i + 1)  'array index from 1
                numControl.Value = dataString.Substring(idata, len)
            Next
        End With

        With Form1.Pv5Rpm
            For i As Byte = 0 To 8 - 1 Step 1
                idata = GetDataPosition(dataString, "22:", i)
                len = GetDataLength(dataString, idata)
                Dim numControl As NumericUpDown = .Rpm(i + 1)  'array index from 1
                numControl.Value = dataString.Substring(idata, len)
            Next
        End With

        idata = GetDataPosition(dataString, "23:", 0)
        len = GetDataLength(dataString, idata)
        ' Assigned directly, without the 1 - x inversion used for the binary layout.
        Form1.TriggerMode_2.Checked = dataString.Substring(idata, len)

        ' Checked only after every control has been written, so the form is already updated when
        ' the message appears.
        If dataError = 1 Then
            MsgBox("Data error!", MsgBoxStyle.OkOnly, "Error!")
        End If

    End Sub


    'convert old zee file pcdi-10T
    Public Sub ConvertOldZee_pcdi10T(ByVal dataString As String)
        ' Reads the same tags as the 10VT converter from 05 to 12, then tag 23 for the trigger
        ' mode. The PV controls are left untouched.
        Dim idata As UInteger
        Dim len As UInteger


        ' Reset so the check at the end only reflects this conversion.
        dataError = 0

        idata = GetDataPosition(dataString, "05:", 0)                  'idata si riferisce al carattere :
        len = GetDataLength(dataString, idata)
        Form1.StaticAngle.Text = dataString.Substring(idata, len)

        idata = GetDataPosition(dataString, "06:", 0)
        len = GetDataLength(dataString, idata)
        Form1.RevLimit.Text = dataString.Substring(idata, len)

        idata = GetDataPosition(dataString, "07:", 0)
        len = GetDataLength(dataString, idata)
        Form1.DelayComp.Text = dataString.Substring(idata, len)

        idata = GetDataPosition(dataString, "08:", 0)
        len = GetDataLength(dataString, idata)
        Form1.PulsesPerRev.Text = dataString.Substring(idata, len)

        idata = GetDataPosition(dataString, "09:", 0)
        len = GetDataLength(dataString, idata)
        Form1.IgnMap.Text = dataString.Substring(idata, len)

        With Form1.Ign1Angle
            For i As Byte = 0 To 10 - 1 Step 1
                idata = GetDataPosition(dataString, "0a:", i)
                len = GetDataLength(dataString, idata)

                Dim numControl As NumericUpDown = .Angle(i + 1)  'array index from 1
                numControl.Value = dataString.Substring(idata, len)
            Next
        End With

        With Form1.Ign2Angle
            For i As Byte = 0 To 10 - 1 Step 1
                idata = GetDataPosition(dataString, "0b:", i)
                len = GetDataLength(dataString, idata)

                Dim numControl As NumericUpDown = .Angle(i + 1)  'array index from 1
                numControl.Value = dataString.Substring(idata, len)
            Next
        End With

        With Form1.Ign1Rpm
            For i As Byte = 0 To 10 - 1 Step 1
                idata = GetDataPosition(dataString, "0c:", i)
                len = GetDataLength(dataString, idata)

                Dim numControl As NumericUpDown = .Rpm(i + 1)  'array index from 1
                numControl.Value = dataString.Substring(idata, len)
            Next
        End With


        With Form1.Ign2Rpm
            For i As Byte = 0 To 10 - 1 Step 1
                idata = GetDataPosition(dataString, "0d:", i)
                len = GetDataLength(dataString, idata)

                Dim numControl As NumericUpDown = .Rpm(i + 1)  'array index from 1
                numControl.Value = dataString.Substring(idata, len)
            Next
        End With


        idata = GetDataPosition(dataString, "0e:", 0)
        len = GetDataLength(dataString, idata)
        Form1.NrIgnPointsMap1.Text = dataString.Substring(idata, len)

        idata = GetDataPosition(dataString, "0e:", 1)
        len = GetDataLength(dataString, idata)
        Form1.NrIgnPointsMap2.Text = dataString.Substring(idata, len)


        idata = GetDataPosition(dataString, "0f:", 0)
        len = GetDataLength(dataString, idata)
        Form1.ShiftLight.Text = dataString.Substring(idata, len)

        idata = GetDataPosition(dataString, "10:", 0)
        len = GetDataLength(dataString, idata)
        Form1.ShiftKillTime.Text = dataString.Substring(idata, len)

        idata = GetDataPosition(dataString, "11:", 0)
        len = GetDataLength(dataString, idata)
        Form1.IgnMapSw.Checked = dataString.Substring(idata, len)

        idata = GetDataPosition(dataString, "12:", 0)
        len = GetDataLength(dataString, idata)
        Form1.Advance.Text = dataString.Substring(idata, len)

        ' Same tag and the same uninverted assignment as in the 10VT converter.
        idata = GetDataPosition(dataString, "23:", 0)
        len = GetDataLength(dataString, idata)
        Form1.TriggerMode_2.Checked = dataString.Substring(idata, len)

        ' The flag is tested only after all fields are written.
        If dataError = 1 Then
            MsgBox("Data error!", MsgBoxStyle.OkOnly, "Error!")
        End If

    End Sub


    ''' <summary>
    ''' Returns 1 when the first NrIgnPointsMap1 rpm points of map 1 are not strictly increasing,
    ''' otherwise 0. Example: with 3 points set to 1000, 2000 and 2000, the pair (2, 3) fails and
    ''' the result is 1. No return type is declared, so callers receive the Byte boxed as Object.
    ''' </summary>
    Public Function ControlRpmPointsMap1()
        Dim i As Byte
        Dim valRpm1 As Integer
        Dim valRpm2 As Integer
        Dim result As Byte = 0

        With Form1.Ign1Rpm
            ' Compares the pairs (1,2) to (N-1,N), reading Rpm(1) to Rpm(N). With N = 1 the loop
            ' does not run and the result is 0. N must not exceed the 10 controls in the array.
            For i = 1 To (Form1.NrIgnPointsMap1.Value - 1)
                Dim numControl As NumericUpDown = .Rpm(i)
                valRpm1 = numControl.Value
                numControl = .Rpm(i + 1)
                valRpm2 = numControl.Value
                ' Equal neighbours count as a failure, not just descending ones.
                If valRpm1 >= valRpm2 Then
                    result = 1
                    Exit For
                End If
            Next
        End With

        Return result
    End Function

    ''' <summary>
    ''' Same check as ControlRpmPointsMap1, for map 2, using NrIgnPointsMap2 as the point count.
    ''' </summary>
    Public Function ControlRpmPointsMap2()
        Dim i As Byte
        Dim valRpm1 As Integer
        Dim valRpm2 As Integer
        Dim result As Byte = 0

        With Form1.Ign2Rpm
            For i = 1 To (Form1.NrIgnPointsMap2.Value - 1)
                Dim numControl As NumericUpDown = .Rpm(i)
                valRpm1 = numControl.Value
                numControl = .Rpm(i + 1)
                valRpm2 = numControl.Value
                If valRpm1 >= valRpm2 Then
                    result = 1
                    Exit For
                End If
            Next
        End With

        Return result
    End Function

    ''' <summary>
    ''' Same strictly-increasing check on Pv1Rpm, limited to PvMap1Points points; N must not exceed
    ''' its 8 controls.
    ''' </summary>
    Public Function ControlRpmPointsPv1()
        Dim i As Byte
        Dim valRpm1 As Integer
        Dim valRpm2 As Integer
        Dim result As Byte = 0

        With Form1.Pv1Rpm
            For i = 1 To (Form1.PvMap1Points.Value - 1)
                Dim numControl As NumericUpDown = .Rpm(i)
                valRpm1 = numControl.Value
                numControl = .Rpm(i + 1)
                valRpm2 = numControl.Value
                If valRpm1 >= valRpm2 Then
                    result = 1
                    Exit For
                End If
            Next
        End With

        Return result
    End Function

    ''' <summary>
    ''' Same check on Pv2Rpm, using PvMap2Points as the point count.
    ''' </summary>
    Public Function ControlRpmPointsPv2()
        Dim i As Byte
        Dim valRpm1 As Integer
        Dim valRpm2 As Integer
        Dim result As Byte = 0

        With Form1.Pv2Rpm
            For i = 1 To (Form1.PvMap2Points.Value - 1)
                Dim numControl As NumericUpDown = .Rpm(i)
                valRpm1 = numControl.Value
                numControl = .Rpm(i + 1)
                valRpm2 = numControl.Value
                If valRpm1 >= valRpm2 Then
                    result = 1
                    Exit For
                End If
            Next
        End With

        Return result
    End Function

    ''' <summary>
    ''' Same check on Pv3Rpm, using PvMap3Points as the point count.
    ''' </summary>
    Public Function ControlRpmPointsPv3()
        Dim i As Byte
        Dim valRpm1 As Integer
        Dim valRpm2 As Integer
        Dim result As Byte = 0

        With Form1.Pv3Rpm
            For i = 1 To (Form1.PvMap3Points.Value - 1)
                Dim numControl As NumericUpDown = .Rpm(i)
                valRpm1 = numControl.Value
                numControl = .Rpm(i + 1)
                valRpm2 = numControl.Value
                If valRpm1 >= valRpm2 Then
                    result = 1
                    Exit For
                End If
            Next
        End With

        Return result
    End Function

    ''' <summary>
    ''' Same check on Pv4Rpm, using PvMap4Points as the point count.
    ''' </summary>
    Public Function ControlRpmPointsPv4()
        Dim i As Byte
        Dim valRpm1 As Integer
        Dim valRpm2 As Integer
        Dim result As Byte = 0

        With Form1.Pv4Rpm
            For i = 1 To (Form1.PvMap4Points.Value - 1)
                Dim numControl As NumericUpDown = .Rpm(i)
                valRpm1 = numControl.Value
                numControl = .Rpm(i + 1)
                valRpm2 = numControl.Value
                If valRpm1 >= valRpm2 Then
                    result = 1
                    Exit For
                End If
            Next
        End With

        Return result
    End Function

    ''' <summary>
    ''' Same check on Pv5Rpm, using PvMap5Points as the point count; it stops at the first pair that
    ''' is not increasing.
    ''' </summary>
    Public Function ControlRpmPointsPv5()
        Dim i As Byte
        Dim valRpm1 As Integer
        Dim valRpm2 As Integer
        Dim result As Byte = 0

        With Form1.Pv5Rpm
            For i = 1 To (Form1.PvMap5Points.Value - 1)
                Dim numControl As NumericUpDown = .Rpm(i)
                valRpm1 = numControl.Value
                numControl = .Rpm(i + 1)
                valRpm2 = numControl.Value
                If valRpm1 >= valRpm2 Then
                    result = 1
                    Exit For
                End If
            Next
        End With

        Return result
    End Function




End Module
