''' <summary>
''' Lets the user try a new value at EEPROM address 114 on the device, then keep it or restore the
''' previous one. On load, the stored value is saved in avrPVclose and the value from Form1's
''' PvClosePosition is written through TestPvClose, which also starts Timer1. Each tick clears any
''' shown sensor error and reads the error code at address 14, disabling OK while code 1 or 2 is
''' reported. Closing writes avrPVclose back, so a new value stays only after ButtonOk has copied it
''' there. Form1 and its timer stay disabled while this form is open, and any communication error
''' closes the form.
''' </summary>
Public Class FormPvClose

    ''' <summary>
    ''' Value left in the device when the form closes: the stored value from load, or the accepted
    ''' value after OK.
    ''' </summary>
    Dim avrPVclose As UInt32

    Private Sub FormPvClose_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Form1.Enabled = False
        Form1.Timer1.Enabled = False
        AVR_SetAddress(114)
        ' The first read is taken as the low byte and the second as the high byte, the same order
        ' TestPvClose writes them in.
        avrPVclose = AVR_ReadEeprom() + AVR_ReadEeprom() * 256
        ClosePosition.Value = Form1.PvClosePosition.Value
        TestPvClose(Convert.ToInt32(ClosePosition.Value))
        ButtonOk.Enabled = True
    End Sub

    Private Sub FormPvClose_Closing(sender As Object, e As EventArgs) Handles Me.Closing
        If comErr = 0 Then
            ' TestPvClose turns Timer1 back on, so the timer is switched off only after this call.
            TestPvClose(CInt(avrPVclose))
        End If
        Me.Timer1.Enabled = False
        Form1.Enabled = True
        Form1.Timer1.Enabled = True
    End Sub

    Private Sub ButtonTest_Click(sender As Object, e As EventArgs) Handles ButtonTest.Click
        ' A shown error is reset on the device by writing 0 at address 1 before the value is tried
        ' again, as Timer1_Tick also does.
        If LabelPvErr.Text <> "" Then
            AVR_SetAddress(1)
            If comErr = 1 Then
                Me.Close()
                Exit Sub
            End If
            AVR_WriteData(0)
            If comErr = 1 Then
                Me.Close()
                Exit Sub
            End If
            LabelPvErr.Text = ""
        End If
        TestPvClose(Convert.ToInt32(ClosePosition.Value))
    End Sub

    Private Sub ButtonOk_Click(sender As Object, e As EventArgs) Handles ButtonOk.Click
        Form1.PvClosePosition.Value = ClosePosition.Value
        avrPVclose = Convert.ToUInt32(ClosePosition.Value)
        Me.Close()
    End Sub

    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        Me.Close()
    End Sub

    Private Sub TestPvClose(ByVal data As Integer)
        Me.Timer1.Enabled = False
        AVR_SetAddress(114)
        If comErr = 1 Then
            Me.Close()
            Exit Sub
        End If
        ' Writes the value as two bytes, low byte first. For example, 1000 is written as 232 and
        ' then 3, and 3 * 256 + 232 = 1000 on the next load.
        AVR_WriteEeprom(CByte(data And 255))
        If comErr = 1 Then
            Me.Close()
            Exit Sub
        End If
        AVR_WriteEeprom(CByte((data And 65280) >> 8))
        If comErr = 1 Then
            Me.Close()
            Exit Sub
        End If
        AVR_ApplyNewSettings()
        If comErr = 1 Then
            Me.Close()
            Exit Sub
        End If
        Me.Timer1.Enabled = True
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Dim strRead As String
        Dim dataError As String
        ' The timer is restarted only at the end, so an early exit on a communication error leaves
        ' it off.
        Me.Timer1.Enabled = False

        'reset position sensor error
        If LabelPvErr.Text <> "" Then
            AVR_SetAddress(1)
            If comErr = 1 Then
                Me.Close()
                Exit Sub
            End If
            AVR_WriteData(0)
            If comErr = 1 Then
                Me.Close()
                Exit Sub
            End If
            LabelPvErr.Text = ""
        End If

        'check position sensor error
        AVR_SetAddress(0)
        If comErr = 1 Then
            Me.Close()
            Exit Sub
        End If
        strRead = Avr_ReadData()
        If comErr = 1 Then
            Me.Close()
            Exit Sub
        End If
        AVR_SetAddress(14)
        If comErr = 1 Then
            Me.Close()
            Exit Sub
        End If
        strRead = Avr_ReadData()
        If comErr = 1 Then
            Me.Close()
            Exit Sub
        End If

        ' Only the value read from address 14 is tested. Codes 1 and 2 disable OK, 0 clears the
        ' label, and any other code leaves the label as it was with OK enabled.
        dataError = ConvertStrToDec(strRead)
        If (dataError = 0) Then
            LabelPvErr.Text = ""
        End If
        Me.ButtonOk.Enabled = True
        If (dataError = 1) Then
            LabelPvErr.Text = "PV Error 1"
            Me.ButtonOk.Enabled = False
        End If
        If (dataError = 2) Then
            LabelPvErr.Text = "PV Error 2"
            Me.ButtonOk.Enabled = False
        End If
        Me.Timer1.Enabled = True
    End Sub

End Class
