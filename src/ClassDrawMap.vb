''' <summary>
''' Builds rows of NumericUpDown inputs and labels inside a GroupBox for one map, and keeps each
''' input in a 1-based Collection by kind (Rpm, Angle or Pv). Controls in a row are laid out left to
''' right, 54 pixels apart. A unit label goes after the last control. Every input's ValueChanged
''' event redraws both the ignition chart and the PV chart. DrawPvChart reads these collections by
''' index, using a different instance for the RPM row and for the PV row.
''' </summary>
Public Class ClassDrawMap

    Const componentWidth As Integer = 55
    Const componentHeight As Integer = 20
    ''' <summary>
    ''' The step between controls is componentWidth + componentSpacer = 54, so the control at index
    ''' count sits at left + count*54.
    ''' </summary>
    Const componentSpacer As Integer = -1

    ''' <summary>
    ''' Each collection holds the controls in the order they were created, so Item(1) is the
    ''' leftmost input.
    ''' </summary>
    Public Rpm As New Collection
    Public Angle As New Collection
    Public Pv As New Collection

    Public Sub DrawPointLabel(parent As GroupBox, left As Integer, top As Integer, NrOfControls As Integer)
        For count = 0 To NrOfControls - 1
            Dim pointLabel As New Label
            ' The font is then rebuilt with a Regular style, based on the font created on this
            ' line.
            pointLabel.Font = New System.Drawing.Font(CStr(0), 8)
            pointLabel.Font = New Font(pointLabel.Font, FontStyle.Regular)
            pointLabel.Width = componentWidth
            pointLabel.Height = 13
            ' With a spacer of -1, neighbours overlap by one pixel.
            pointLabel.Left = left + (count * (componentWidth + componentSpacer))
            pointLabel.Top = top
            pointLabel.TextAlign = ContentAlignment.MiddleCenter
            ' Labels are numbered from 1, which matches the 1-based Collection indexes used when
            ' reading the inputs.
            pointLabel.Text = CStr(count + 1)
            parent.Controls.Add(pointLabel)
        Next
    End Sub

    Public Sub DrawIgnAngle(parent As GroupBox, left As Integer, top As Integer, NrOfControls As Integer)
        For count = 0 To NrOfControls - 1
            Dim input As New NumericUpDown
            input.TextAlign = HorizontalAlignment.Center
            input.Font = New System.Drawing.Font(CStr(0), 8)
            input.Increment = 0.1D
            input.Maximum = 85
            input.Minimum = 0
            input.DecimalPlaces = 1
            input.Width = componentWidth
            input.Left = left + (count * (componentWidth + componentSpacer))
            input.Top = top
            input.Value = 15
            Angle.Add(input)
            parent.Controls.Add(input)
            ' The handler is attached only after Value is set, so filling in the default value
            ' does not trigger a redraw for every control as it is created.
            AddHandler input.ValueChanged, AddressOf angleChange

        Next
        Dim unitLabel As New Label
        unitLabel.Top = top
        ' The unit label takes the slot right after the last control. With NrOfControls = 8, it
        ' sits at left + 432.
        unitLabel.Left = left + (NrOfControls * (componentWidth + componentSpacer))
        unitLabel.Font = New System.Drawing.Font(CStr(0), 8)
        unitLabel.Width = 30
        unitLabel.Height = 13
        unitLabel.Text = "deg"
        parent.Controls.Add(unitLabel)
    End Sub

    Public Sub DrawIgnRpm(parent As GroupBox, left As Integer, top As Integer, NrOfControls As Integer)
        For count = 0 To NrOfControls - 1
            Dim input As New NumericUpDown
            input.TextAlign = HorizontalAlignment.Center
            input.Font = New System.Drawing.Font(CStr(0), 8)
            input.Increment = 100
            input.Maximum = 25000
            input.Minimum = 100
            input.Width = componentWidth
            input.Left = left + (count * (componentWidth + componentSpacer))
            input.Top = top
            ' The default values rise in 1000 RPM steps: index 0 gives 1000 and index 4 gives
            ' 5000. This keeps the starting row in ascending order.
            input.Value = (1000 + (count * 1000))
            Rpm.Add(input)
            parent.Controls.Add(input)
            AddHandler input.ValueChanged, AddressOf RpmChange
        Next
        Dim unitLabel As New Label
        unitLabel.Top = top
        unitLabel.Left = left + (NrOfControls * (componentWidth + componentSpacer))
        unitLabel.Font = New System.Drawing.Font(CStr(0), 8)
        unitLabel.Width = 35
        unitLabel.Height = 13
        unitLabel.Text = "RPM"
        parent.Controls.Add(unitLabel)
    End Sub


    Public Sub DrawPvAngle(parent As GroupBox, left As Integer, top As Integer, NrOfControls As Integer)
        For count = 0 To NrOfControls - 1
            Dim input As New NumericUpDown
            input.TextAlign = HorizontalAlignment.Center
            input.Font = New System.Drawing.Font(CStr(0), 8)
            input.Increment = 1
            input.Maximum = 100
            input.Minimum = 0
            input.DecimalPlaces = 0
            input.Width = componentWidth
            input.Height = componentHeight
            input.Left = left + (count * (componentWidth + componentSpacer))
            input.Top = top
            input.Value = 0
            Pv.Add(input)
            parent.Controls.Add(input)
            ' PV inputs share the angleChange handler, so any PV edit also redraws both charts.
            AddHandler input.ValueChanged, AddressOf angleChange

        Next
        Dim unitLabel As New Label
        unitLabel.Top = top
        unitLabel.Left = left + (NrOfControls * (componentWidth + componentSpacer))
        unitLabel.Font = New System.Drawing.Font(CStr(0), 8)
        unitLabel.Width = 30
        unitLabel.Height = 13
        unitLabel.Text = "%"
        parent.Controls.Add(unitLabel)
    End Sub


    ''' <summary>
    ''' RpmChange and angleChange both redraw the ignition chart and then the PV chart. Any
    ''' exception from either redraw is ignored here.
    ''' </summary>
    Private Sub RpmChange(sender As Object, e As EventArgs)
        Try
            Call DrawIgnChart()
            Call DrawPvChart()
        Catch

        End Try
    End Sub

    Private Sub angleChange(sender As Object, e As EventArgs)
        Try
            Call DrawIgnChart()
            Call DrawPvChart()
        Catch

        End Try
    End Sub

End Class
