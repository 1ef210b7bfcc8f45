''' <summary>
''' Hex strings as the device and the calibration string hold them: two hex characters a byte, in
''' address order, so a 16-bit value is written low byte first. And the tag lookup of old .zee
''' files, one "tag:value" a line.
''' </summary>
Module convert_mod

    ''' <summary>
    ''' Set to 1 by GetDataPosition when a tag is missing. ConvertOldZee_* clear it before parsing.
    ''' </summary>
    Public dataError As Byte

    ''' <summary>
    ''' One byte as two hex characters: 232 gives "E8". A value outside 0-255 throws.
    ''' </summary>
    Public Function ConvertDecToStr(ByVal value As Byte) As String
        Return Hex(value).PadLeft(2, "0"c)
    End Function

    ''' <summary>
    ''' Two hex characters as a number: "E8" gives 232.
    ''' </summary>
    Public Function ConvertStrToDec(ByVal str As String) As Integer
        Return Convert.ToInt32(str, 16)
    End Function

    ''' <summary>
    ''' A 16-bit value, low byte first: 1000 gives "E803", -25 gives "E7FF".
    ''' </summary>
    Public Function Convert16DecToStr(ByVal value As Integer) As String
        Return ConvertDecToStr(value And 255) & ConvertDecToStr((value >> 8) And 255)
    End Function

    ''' <summary>
    ''' Four hex characters, low byte first, as an unsigned number: "E803" gives 1000.
    ''' </summary>
    Public Function Convert16StrToDec(ByVal str As String) As Integer
        Return ConvertStrToDec(str.Substring(0, 2)) + ConvertStrToDec(str.Substring(2, 2)) * 256
    End Function

    ''' <summary>
    ''' The same as a signed number: "E7FF" gives -25.
    ''' </summary>
    Public Function Convert16StrToSignedDec(ByVal str As String) As Integer
        Dim value As Integer = Convert16StrToDec(str)
        If value >= 32768 Then value -= 65536
        Return value
    End Function

    ''' <summary>
    ''' The position just after the (n+1)-th occurrence of tag. Where there is none, dataError is
    ''' set and the end of the text is returned, so the value read there is empty.
    ''' </summary>
    Public Function GetDataPosition(ByVal dataString As String, ByVal tag As String, ByVal n As Integer) As Integer
        Dim pos As Integer = 0
        For i As Integer = 0 To n
            pos = dataString.IndexOf(tag, pos, StringComparison.Ordinal)
            If pos < 0 Then
                dataError = 1
                Return dataString.Length
            End If
            pos += tag.Length
        Next
        Return pos
    End Function

    ''' <summary>
    ''' The number of characters from pos to the end of its line.
    ''' </summary>
    Public Function GetDataLength(ByVal dataString As String, ByVal pos As Integer) As Integer
        Dim lineEnd As Integer = dataString.IndexOfAny(New Char() {ControlChars.Cr, ControlChars.Lf}, pos)
        If lineEnd < 0 Then lineEnd = dataString.Length
        Return lineEnd - pos
    End Function

End Module
