''' <summary>
''' Polls a serial device on each Timer1 tick, reading bytes at addresses 0–4, 6–7, 12–14 and 33 and
''' writing them to the labels. While the form is open, Form1 and its timer are disabled, and both
''' close paths turn them back on. ExitButton is shared between the click handler and the tick
''' handler. A failed read gets one retry before the form closes.
''' </summary>
Public Class FormMonitor
    Public ExitButton As Byte

    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        Dim strTmp As String
        Dim decTmp As Decimal
        Dim decStr As String

        Dim errFlag As Byte = 0

        ' The timer stays off for the whole pass so ticks cannot overlap, and it only restarts at
        ' the end of a complete pass.
        Timer1.Enabled = False
        Form1.Timer1.Enabled = False

ReSend:
        AVR_SetAddress(0)
        ' Every comErr check jumps to endLbl, which decides between retrying and closing.
        If (comErr = 1) Then GoTo endLbl

        'Lee las 2 primeras direcciones
        strTmp = Avr_ReadData
        If (comErr = 1) Then GoTo endLbl
        strTmp &= Avr_ReadData
        If (comErr = 1) Then GoTo endLbl
        ' The two reads are joined into one string and converted as a single value. If Form1's
        ' version text starts with "30", the result is doubled, so 1500 becomes 3000.
        Dim tmpRpm As UInt32 = Convert16StrToDec(strTmp)
        If Form1.TextBoxSoftwareVer.Text.Substring(0, 2) = 30 Then tmpRpm *= 2
        LabelRpm.Text = tmpRpm

        strTmp = Avr_ReadData
        If (comErr = 1) Then GoTo endLbl
        strTmp &= Avr_ReadData
        If (comErr = 1) Then GoTo endLbl
        ' Dividing by 10 gives one decimal place, so a raw 125 shows as "12.5".
        decTmp = Convert16StrToDec(strTmp) / 10
        LabelIgnAngle.Text = Format(decTmp, "0.0")

        strTmp = Avr_ReadData
        If (comErr = 1) Then GoTo endLbl
        LabelPvAngle.Text = ConvertStrToDec(strTmp)

        AVR_SetAddress(6)
        If (comErr = 1) Then GoTo endLbl

        strTmp = Avr_ReadData
        If (comErr = 1) Then GoTo endLbl
        decStr = ConvertStrToDec(strTmp)
        LabelIgnMap.Text = "#" & decStr

        strTmp = Avr_ReadData
        If (comErr = 1) Then GoTo endLbl
        decStr = ConvertStrToDec(strTmp)
        LabelPvMap.Text = "#" & decStr

        ''''''''LblShiftLightMap
        AVR_SetAddress(12)
        If (comErr = 1) Then GoTo endLbl

        strTmp = Avr_ReadData
        If (comErr = 1) Then GoTo endLbl
        decStr = ConvertStrToDec(strTmp)
        ' Values other than 0 or 1 leave the label as it was.
        If decStr = 0 Then
            LabelShiftLight.ForeColor = Color.Blue
            LabelShiftLight.Text = "OFF"
        End If
        If decStr = 1 Then
            LabelShiftLight.ForeColor = Color.Red
            LabelShiftLight.Text = "ON"
        End If

        strTmp = Avr_ReadData
        If (comErr = 1) Then GoTo endLbl
        decStr = ConvertStrToDec(strTmp)
        If decStr = 0 Then LabelRevLimit.Text = ""
        If decStr = 1 Then LabelRevLimit.Text = "REV LIMIT"

        strTmp = Avr_ReadData
        If (comErr = 1) Then GoTo endLbl
        decStr = ConvertStrToDec(strTmp)
        If decStr = 0 Then LabelPvErr.Text = ""
        If decStr = 1 Then LabelPvErr.Text = "PV Error 1"
        If decStr = 2 Then LabelPvErr.Text = "PV Error 2"

        'Lee el valor de la Fuente
        AVR_SetAddress(33)
        If (comErr = 1) Then GoTo endLbl

        strTmp = Avr_ReadData
        If (comErr = 1) Then GoTo endLbl
        decTmp = ConvertStrToDec(strTmp)
        ' The label shows only when characters 4–5 of the device version are at least 32 and the
        ' byte is at least 200.
        If (CDbl(AvrSoftwareVer.Substring(4, 2)) >= 32 And decTmp >= 200) Then
            LabelPowerSupply.Visible = True
        Else
            LabelPowerSupply.Visible = False
        End If

        ' An exit request goes through endLbl like an error. The first time, errFlag becomes 1 and
        ' one more pass runs; the next time it reaches Fin.
        If ExitButton = 1 Then GoTo endLbl
        Timer1.Enabled = True
        Exit Sub
endLbl:
        ' errFlag is not reset at ReSend, so a second failure in the same tick makes it 2 and
        ' closes the form.
        errFlag += 1
        If errFlag < 2 Then
            GoTo ReSend
        Else
            GoTo Fin
        End If

Fin:
        Timer1.Enabled = False
        Form1.Enabled = True
        Form1.Timer1.Enabled = True
        Me.Close()
    End Sub

    Private Sub Button_Exit_Click(sender As System.Object, e As System.EventArgs) Handles Button_Exit.Click
        ExitButton = 1
        ' During a tick the timer is off, so this branch is skipped and the tick handler closes
        ' the form instead.
        If Timer1.Enabled Then
            FT_Purge(ftHandle, 1)
            Timer1.Enabled = False
            Form1.Enabled = True
            Form1.Timer1.Enabled = True
            Me.Close()
        End If
    End Sub

    Private Sub FormMonitor_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ExitButton = 0
        Form1.Enabled = False
        ' This device hides the PV labels.
        If AvrDeviceVerTxt = "PCDI-10T" Then
            LabelPvAngle.Visible = False
            PvLabel.Visible = False
            Label4.Visible = False
            LabelPvErr.Visible = False
            LabelPvMap.Visible = False
            Label9.Visible = False
        End If
    End Sub
End Class
