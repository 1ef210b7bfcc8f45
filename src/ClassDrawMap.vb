''' <summary>
''' Builds one row of numbered inputs inside a GroupBox. The inputs are kept in creation order, left
''' to right.
''' </summary>
Public Class ClassDrawMap

    Const componentWidth As Integer = 55
    Const componentHeight As Integer = 20
    Const componentSpacer As Integer = -1

    ''' <summary>
    ''' Collections are 1-based, so Item(n) is the n-th control in the row. Each Draw call appends
    ''' to them. Drawing twice on one instance leaves Item(1) pointing at the first batch.
    ''' </summary>
    Public Rpm As New Collection
    Public Angle As New Collection
    Public Pv As New Collection

    Public Sub DrawPointLabel(forma As GroupBox, left As Integer, top As Integer, NrOfControls As Integer)
        For count = 0 To NrOfControls - 1
            Dim alpha As New Label
            Dim value As String = ""
            alpha.Font = New System.Drawing.Font(CStr(0), 8)
            alpha.Font = New Font(alpha.Font, FontStyle.Regular)
            alpha.Width = componentWidth
            alpha.Height = 13
            ' A 54 px step with 55 px wide controls means neighbours overlap by one pixel.
            alpha.Left = left + (count * 54)
            alpha.Top = top
            alpha.TextAlign = ContentAlignment.MiddleCenter
            value = CStr(count + 1)
            alpha.Text = value
            forma.Controls.Add(alpha)
        Next
    End Sub

    ''' <summary>
    ''' Ignition advance from 0 to 85 degrees in 0.1 steps. Every cell starts at 15.
    ''' </summary>
    Public Sub DrawIgnAngle(forma As GroupBox, left As Integer, top As Integer, NrOfControls As Integer)
        For count = 0 To NrOfControls - 1
            Dim alpha As New NumericUpDown
            alpha.TextAlign = HorizontalAlignment.Center
            alpha.Font = New System.Drawing.Font(CStr(0), 8)
            alpha.Increment = 0.1D
            alpha.Maximum = 85
            alpha.Minimum = 0
            alpha.DecimalPlaces = 1
            alpha.Width = componentWidth
            alpha.Left = left + (count * 54)
            alpha.Top = top
            alpha.Value = 15
            Angle.Add(alpha)
            forma.Controls.Add(alpha)
            ' The handler is added after Value is set, so filling in the defaults does not trigger
            ' a redraw.
            AddHandler alpha.ValueChanged, AddressOf angleChange

        Next
        Dim beta As New Label
        beta.Top = top
        ' The unit label sits just right of the last control.
        beta.Left = left + (NrOfControls * 54)
        beta.Font = New System.Drawing.Font(CStr(0), 8)
        beta.Width = 30
        beta.Height = 13
        beta.Text = "deg"
        forma.Controls.Add(beta)
    End Sub

    Public Sub DrawIgnRpm(forma As GroupBox, left As Integer, top As Integer, NrOfControls As Integer)
        For count = 0 To NrOfControls - 1
            Dim alpha As New NumericUpDown
            alpha.TextAlign = HorizontalAlignment.Center
            alpha.Font = New System.Drawing.Font(CStr(0), 8)
            alpha.Increment = 100
            alpha.Maximum = 25000
            alpha.Minimum = 100
            alpha.Width = componentWidth
            alpha.Left = left + (count * 54)
            alpha.Top = top
            ' The defaults rise by 1000 per cell: 1000, 2000, and so on. Above 25 controls the
            ' default passes Maximum 25000 and setting Value throws.
            alpha.Value = (1000 + (count * 1000))
            Rpm.Add(alpha)
            forma.Controls.Add(alpha)
            AddHandler alpha.ValueChanged, AddressOf RpmChange
        Next
        Dim beta As New Label
        beta.Top = top
        beta.Left = left + (NrOfControls * 54)
        beta.Font = New System.Drawing.Font(CStr(0), 8)
        beta.Width = 35
        beta.Height = 13
        beta.Text = "RPM"
        forma.Controls.Add(beta)
    End Sub


    ''' <summary>
    ''' Valve opening as a whole percentage from 0 to 100. It shares angleChange, so a PV edit
    ''' redraws both charts.
    ''' </summary>
    Public Sub DrawPvAngle(forma As GroupBox, left As Integer, top As Integer, NrOfControls As Integer)
        For count = 0 To NrOfControls - 1
            Dim alpha As New NumericUpDown
            alpha.TextAlign = HorizontalAlignment.Center
            alpha.Font = New System.Drawing.Font(CStr(0), 8)
            alpha.Increment = 1
            alpha.Maximum = 100
            alpha.Minimum = 0
            alpha.DecimalPlaces = 0
            alpha.Width = componentWidth
            alpha.Height = componentHeight
            alpha.Left = left + (count * 54)
            alpha.Top = top
            alpha.Value = 0
            Pv.Add(alpha)
            forma.Controls.Add(alpha)
            AddHandler alpha.ValueChanged, AddressOf angleChange

        Next
        Dim beta As New Label
        beta.Top = top
        beta.Left = left + (NrOfControls * 54)
        beta.Font = New System.Drawing.Font(CStr(0), 8)
        beta.Width = 30
        beta.Height = 13
        beta.Text = "%"
        forma.Controls.Add(beta)
    End Sub


    ''' <summary>
    ''' DrawIgnChart runs first. If it throws, the empty Catch skips DrawPvChart too, and the PV
    ''' chart keeps its old lines.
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
