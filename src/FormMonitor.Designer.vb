<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMonitor
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.LabelShiftLight = New System.Windows.Forms.Label()
        Me.Labe10 = New System.Windows.Forms.Label()
        Me.LabelPvErr = New System.Windows.Forms.Label()
        Me.LabelRevLimit = New System.Windows.Forms.Label()
        Me.LabelPvMap = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.LabelIgnMap = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.LabelPvAngle = New System.Windows.Forms.Label()
        Me.LabelIgnAngle = New System.Windows.Forms.Label()
        Me.LabelRpm = New System.Windows.Forms.Label()
        Me.PvLabel = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button_Exit = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.LabelPowerSupply = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'LabelShiftLight
        '
        Me.LabelShiftLight.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelShiftLight.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.LabelShiftLight.ForeColor = System.Drawing.Color.Blue
        Me.LabelShiftLight.Location = New System.Drawing.Point(119, 185)
        Me.LabelShiftLight.Name = "LabelShiftLight"
        Me.LabelShiftLight.Size = New System.Drawing.Size(80, 22)
        Me.LabelShiftLight.TabIndex = 82
        '
        'Labe10
        '
        Me.Labe10.AutoSize = True
        Me.Labe10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Labe10.Location = New System.Drawing.Point(38, 189)
        Me.Labe10.Name = "Labe10"
        Me.Labe10.Size = New System.Drawing.Size(75, 16)
        Me.Labe10.TabIndex = 81
        Me.Labe10.Text = "Shift light:"
        '
        'LabelPvErr
        '
        Me.LabelPvErr.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelPvErr.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.LabelPvErr.ForeColor = System.Drawing.Color.Red
        Me.LabelPvErr.Location = New System.Drawing.Point(242, 103)
        Me.LabelPvErr.Name = "LabelPvErr"
        Me.LabelPvErr.Size = New System.Drawing.Size(85, 22)
        Me.LabelPvErr.TabIndex = 80
        Me.LabelPvErr.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelRevLimit
        '
        Me.LabelRevLimit.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelRevLimit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.LabelRevLimit.ForeColor = System.Drawing.Color.Red
        Me.LabelRevLimit.Location = New System.Drawing.Point(242, 43)
        Me.LabelRevLimit.Name = "LabelRevLimit"
        Me.LabelRevLimit.Size = New System.Drawing.Size(85, 22)
        Me.LabelRevLimit.TabIndex = 79
        Me.LabelRevLimit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelPvMap
        '
        Me.LabelPvMap.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelPvMap.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.LabelPvMap.ForeColor = System.Drawing.Color.Blue
        Me.LabelPvMap.Location = New System.Drawing.Point(119, 163)
        Me.LabelPvMap.Name = "LabelPvMap"
        Me.LabelPvMap.Size = New System.Drawing.Size(80, 22)
        Me.LabelPvMap.TabIndex = 78
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label9.Location = New System.Drawing.Point(47, 167)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(66, 16)
        Me.Label9.TabIndex = 77
        Me.Label9.Text = "PV map:"
        '
        'LabelIgnMap
        '
        Me.LabelIgnMap.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelIgnMap.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.LabelIgnMap.ForeColor = System.Drawing.Color.Blue
        Me.LabelIgnMap.Location = New System.Drawing.Point(119, 141)
        Me.LabelIgnMap.Name = "LabelIgnMap"
        Me.LabelIgnMap.Size = New System.Drawing.Size(80, 22)
        Me.LabelIgnMap.TabIndex = 76
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label6.Location = New System.Drawing.Point(42, 145)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(71, 16)
        Me.Label6.TabIndex = 75
        Me.Label6.Text = "Ign. map:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label5.Location = New System.Drawing.Point(205, 76)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(40, 17)
        Me.Label5.TabIndex = 74
        Me.Label5.Text = "[deg]"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.Location = New System.Drawing.Point(205, 106)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(28, 17)
        Me.Label4.TabIndex = 73
        Me.Label4.Text = "[%]"
        '
        'LabelPvAngle
        '
        Me.LabelPvAngle.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelPvAngle.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelPvAngle.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.LabelPvAngle.ForeColor = System.Drawing.Color.Blue
        Me.LabelPvAngle.Location = New System.Drawing.Point(119, 95)
        Me.LabelPvAngle.Name = "LabelPvAngle"
        Me.LabelPvAngle.Size = New System.Drawing.Size(80, 30)
        Me.LabelPvAngle.TabIndex = 72
        Me.LabelPvAngle.Text = "0"
        Me.LabelPvAngle.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelIgnAngle
        '
        Me.LabelIgnAngle.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelIgnAngle.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelIgnAngle.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.LabelIgnAngle.ForeColor = System.Drawing.Color.Blue
        Me.LabelIgnAngle.Location = New System.Drawing.Point(119, 65)
        Me.LabelIgnAngle.Name = "LabelIgnAngle"
        Me.LabelIgnAngle.Size = New System.Drawing.Size(80, 30)
        Me.LabelIgnAngle.TabIndex = 71
        Me.LabelIgnAngle.Text = "0"
        Me.LabelIgnAngle.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelRpm
        '
        Me.LabelRpm.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelRpm.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelRpm.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.LabelRpm.ForeColor = System.Drawing.Color.Blue
        Me.LabelRpm.Location = New System.Drawing.Point(119, 35)
        Me.LabelRpm.Name = "LabelRpm"
        Me.LabelRpm.Size = New System.Drawing.Size(80, 30)
        Me.LabelRpm.TabIndex = 70
        Me.LabelRpm.Text = "0"
        Me.LabelRpm.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PvLabel
        '
        Me.PvLabel.AutoSize = True
        Me.PvLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.PvLabel.Location = New System.Drawing.Point(73, 100)
        Me.PvLabel.Name = "PvLabel"
        Me.PvLabel.Size = New System.Drawing.Size(40, 24)
        Me.PvLabel.TabIndex = 69
        Me.PvLabel.Text = "PV:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label2.Location = New System.Drawing.Point(34, 70)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(79, 24)
        Me.Label2.TabIndex = 68
        Me.Label2.Text = "ANGLE:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.Location = New System.Drawing.Point(57, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 24)
        Me.Label1.TabIndex = 67
        Me.Label1.Text = "RPM:"
        '
        'Button_Exit
        '
        Me.Button_Exit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button_Exit.Location = New System.Drawing.Point(242, 218)
        Me.Button_Exit.Name = "Button_Exit"
        Me.Button_Exit.Size = New System.Drawing.Size(88, 23)
        Me.Button_Exit.TabIndex = 66
        Me.Button_Exit.Text = "Exit"
        Me.Button_Exit.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'LabelPowerSupply
        '
        Me.LabelPowerSupply.AutoSize = True
        Me.LabelPowerSupply.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.LabelPowerSupply.ForeColor = System.Drawing.Color.Red
        Me.LabelPowerSupply.Location = New System.Drawing.Point(58, 9)
        Me.LabelPowerSupply.Name = "LabelPowerSupply"
        Me.LabelPowerSupply.Size = New System.Drawing.Size(238, 16)
        Me.LabelPowerSupply.TabIndex = 86
        Me.LabelPowerSupply.Text = "POWER SUPPLY IS TOO HIGH !!!"
        Me.LabelPowerSupply.Visible = False
        '
        'FormMonitor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(364, 276)
        Me.ControlBox = False
        Me.Controls.Add(Me.LabelPowerSupply)
        Me.Controls.Add(Me.LabelShiftLight)
        Me.Controls.Add(Me.Labe10)
        Me.Controls.Add(Me.LabelPvErr)
        Me.Controls.Add(Me.LabelRevLimit)
        Me.Controls.Add(Me.LabelPvMap)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.LabelIgnMap)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.LabelPvAngle)
        Me.Controls.Add(Me.LabelIgnAngle)
        Me.Controls.Add(Me.LabelRpm)
        Me.Controls.Add(Me.PvLabel)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button_Exit)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "FormMonitor"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Monitor - JALVEZO Performance Ignition Systems"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelShiftLight As System.Windows.Forms.Label
    Friend WithEvents Labe10 As System.Windows.Forms.Label
    Friend WithEvents LabelPvErr As System.Windows.Forms.Label
    Friend WithEvents LabelRevLimit As System.Windows.Forms.Label
    Friend WithEvents LabelPvMap As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents LabelIgnMap As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LabelPvAngle As System.Windows.Forms.Label
    Friend WithEvents LabelIgnAngle As System.Windows.Forms.Label
    Friend WithEvents LabelRpm As System.Windows.Forms.Label
    Friend WithEvents PvLabel As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button_Exit As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents LabelPowerSupply As System.Windows.Forms.Label
End Class
