''' <summary>
''' The hex conversions, the .zee tag lookup and the device link that the jobs rest on.
''' </summary>
Public Class RuleTests

    <Fact>
    Public Sub HexConversions_AreLowByteFirstAndSigned()
        Assert.Equal(1000, Convert16StrToDec("E803"))
        Assert.Equal(65511, Convert16StrToDec("E7FF"))
        Assert.Equal(-25, Convert16StrToSignedDec("E7FF"))
        Assert.Equal(25, Convert16StrToSignedDec("1900"))
        Assert.Equal("E803", Convert16DecToStr(1000))
        Assert.Equal("E7FF", Convert16DecToStr(-25))
        Assert.Equal(232, ConvertStrToDec("E8"))
        Assert.Equal("E8", ConvertDecToStr(232))
        Assert.Equal("05", ConvertDecToStr(5))
        Dim tooBig As Integer = 256
        Assert.Throws(Of OverflowException)(Function() ConvertDecToStr(tooBig))
    End Sub

    <Fact>
    Public Sub TagLookup_FindsTheNthValueAndFlagsAMissingTag()
        Dim text As String = "0e:9" & vbCrLf & "0e:10" & vbCrLf & "12:-2.5"
        dataError = 0

        Dim pos As Integer = GetDataPosition(text, "0e:", 1)
        Assert.Equal("10", text.Substring(pos, GetDataLength(text, pos)))
        pos = GetDataPosition(text, "12:", 0)
        Assert.Equal("-2.5", text.Substring(pos, GetDataLength(text, pos)))
        Assert.Equal(0, dataError)

        pos = GetDataPosition(text, "0e:", 2)
        Assert.Equal(1, dataError)
        Assert.Equal("", text.Substring(pos, GetDataLength(text, pos)))
    End Sub

    <Fact>
    Public Sub Link_MovesOnePointerOverEepromAndRam_AndFailsWithoutADevice()
        StartForm(NewDevice())

        AVR_SetAddress(PV_CLOSE_ADDR)
        AVR_WriteEeprom(&H34)
        AVR_WriteEeprom(&H12)
        AVR_SetAddress(PV_CLOSE_ADDR)
        Assert.Equal(&H1234, AVR_ReadEeprom() + AVR_ReadEeprom() * 256)
        AVR_SetAddress(14)
        AVR_WriteData(2)
        AVR_SetAddress(13)
        Assert.Equal("00", Avr_ReadData())
        Assert.Equal("02", Avr_ReadData())
        AVR_ApplyNewSettings()
        Assert.Equal(0, comErr)
        Assert.Equal(&H1234, Word(ReadDevice(), PV_CLOSE_ADDR))
        Assert.Equal(2, ReadDevice()(RAM + 14))

        IO.File.Delete(DeviceFile)
        AVR_SetAddress(0)
        Assert.Equal(1, comErr)

        FT_Close(ftHandle)
        ftHandle = IntPtr.Zero
        WriteDevice(NewDevice())
        AVR_ReadEeprom()
        Assert.Equal(1, comErr)
    End Sub

End Class
