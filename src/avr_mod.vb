''' <summary>
''' The link to the device through the FTDI D2XX driver. Each call writes one command with its
''' arguments and reads the device's one-byte answer. One address pointer serves RAM and EEPROM,
''' and every read or write moves it on by one.
''' </summary>
Module avr_mod

    Public Declare Function FT_Open Lib "FTD2XX.DLL" (ByVal intDeviceNumber As Integer, ByRef lngHandle As IntPtr) As Integer
    Public Declare Function FT_Close Lib "FTD2XX.DLL" (ByVal lngHandle As IntPtr) As Integer
    Public Declare Function FT_Read Lib "FTD2XX.DLL" (ByVal lngHandle As IntPtr, ByVal lpvBuffer() As Byte, ByVal lngBufferSize As Integer, ByRef lngBytesReturned As Integer) As Integer
    Public Declare Function FT_Write Lib "FTD2XX.DLL" (ByVal lngHandle As IntPtr, ByVal lpvBuffer() As Byte, ByVal lngBufferSize As Integer, ByRef lngBytesWritten As Integer) As Integer
    Public Declare Function FT_Purge Lib "FTD2XX.DLL" (ByVal lngHandle As IntPtr, ByVal lngMask As Integer) As Integer
    Public Declare Function FT_SetBaudRate Lib "FTD2XX.DLL" (ByVal lngHandle As IntPtr, ByVal lngBaudRate As Integer) As Integer
    Public Declare Function FT_SetTimeouts Lib "FTD2XX.DLL" (ByVal lngHandle As IntPtr, ByVal lngReadTimeout As Integer, ByVal lngWriteTimeout As Integer) As Integer

    Public Const FT_OK As Integer = 0

    ''' <summary>
    ''' The open device, or IntPtr.Zero while none is open.
    ''' </summary>
    Public ftHandle As IntPtr

    ''' <summary>
    ''' 1 when the last link call failed, else 0.
    ''' </summary>
    Public comErr As Byte

    ''' <summary>
    ''' The connected model, DEVICE_NAME_PCDI_10VT until a device says otherwise.
    ''' </summary>
    Public AvrDeviceVerTxt As String = DEVICE_NAME_PCDI_10VT

    ''' <summary>
    ''' The three bytes at SOFTWARE_VER_ADDR, each as two decimal digits: 30, 1, 32 give "300132".
    ''' </summary>
    Public AvrSoftwareVer As String = ""

    ''' <summary>
    ''' Sends one command and returns the answer. No open device, a status other than FT_OK or a
    ''' short read sets comErr to 1.
    ''' </summary>
    Private Function AvrCommand(ByVal ParamArray command() As Byte) As Byte
        Dim answer(0) As Byte
        Dim count As Integer

        comErr = 1
        If ftHandle = IntPtr.Zero Then Return 0
        If FT_Write(ftHandle, command, command.Length, count) <> FT_OK OrElse count <> command.Length Then Return 0
        If FT_Read(ftHandle, answer, 1, count) <> FT_OK OrElse count <> 1 Then Return 0
        comErr = 0
        Return answer(0)
    End Function

    Public Sub AVR_SetAddress(ByVal addr As UInt16)
        AvrCommand(Asc("A"c), addr And 255, addr >> 8)
    End Sub

    ''' <summary>
    ''' The RAM byte at the pointer, as two hex characters.
    ''' </summary>
    Public Function Avr_ReadData() As String
        Return ConvertDecToStr(AvrCommand(Asc("R"c)))
    End Function

    Public Sub AVR_WriteData(ByVal value As Byte)
        AvrCommand(Asc("W"c), value)
    End Sub

    ''' <summary>
    ''' The EEPROM byte at the pointer.
    ''' </summary>
    Public Function AVR_ReadEeprom() As Integer
        Return AvrCommand(Asc("r"c))
    End Function

    Public Sub AVR_WriteEeprom(ByVal value As Byte)
        AvrCommand(Asc("w"c), value)
    End Sub

    ''' <summary>
    ''' The device reloads its settings from EEPROM.
    ''' </summary>
    Public Sub AVR_ApplyNewSettings()
        AvrCommand(Asc("S"c))
    End Sub

End Module
