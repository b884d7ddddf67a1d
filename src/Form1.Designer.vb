<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.ButtonRelay1 = New System.Windows.Forms.Button()
        Me.ButtonRelay2 = New System.Windows.Forms.Button()
        Me.ButtonRelay3 = New System.Windows.Forms.Button()
        Me.ButtonRelay4 = New System.Windows.Forms.Button()
        Me.ButtonRelay5 = New System.Windows.Forms.Button()
        Me.ButtonRelay6 = New System.Windows.Forms.Button()
        Me.ButtonRelay7 = New System.Windows.Forms.Button()
        Me.ButtonRelay8 = New System.Windows.Forms.Button()
        Me.ButtonAllOn = New System.Windows.Forms.Button()
        Me.ButtonAllOff = New System.Windows.Forms.Button()
        Me.Button01010101 = New System.Windows.Forms.Button()
        Me.Button10101010 = New System.Windows.Forms.Button()
        Me.ComboBoxPortSelect = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LabelFWVer = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.LabelTemperature = New System.Windows.Forms.Label()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.RadioButton5 = New System.Windows.Forms.RadioButton()
        Me.RadioButton6 = New System.Windows.Forms.RadioButton()
        Me.RadioButton7 = New System.Windows.Forms.RadioButton()
        Me.RadioButton8 = New System.Windows.Forms.RadioButton()
        Me.ComboBoxMode = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.LabelCoilVol = New System.Windows.Forms.Label()
        Me.LabelHumidity = New System.Windows.Forms.Label()
        Me.LabelLight = New System.Windows.Forms.Label()
        Me.LabelHumidityValue = New System.Windows.Forms.Label()
        Me.LabelLightValue = New System.Windows.Forms.Label()
        Me.LabelTemperatureValue = New System.Windows.Forms.Label()
        Me.LabelCoilVolValue = New System.Windows.Forms.Label()
        Me.LabelFWVerValue = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'ButtonRelay1
        '
        Me.ButtonRelay1.Location = New System.Drawing.Point(12, 30)
        Me.ButtonRelay1.Name = "ButtonRelay1"
        Me.ButtonRelay1.Size = New System.Drawing.Size(75, 21)
        Me.ButtonRelay1.TabIndex = 0
        Me.ButtonRelay1.Text = "Relay 1"
        Me.ButtonRelay1.UseVisualStyleBackColor = True
        '
        'ButtonRelay2
        '
        Me.ButtonRelay2.Location = New System.Drawing.Point(12, 57)
        Me.ButtonRelay2.Name = "ButtonRelay2"
        Me.ButtonRelay2.Size = New System.Drawing.Size(75, 21)
        Me.ButtonRelay2.TabIndex = 1
        Me.ButtonRelay2.Text = "Relay 2"
        Me.ButtonRelay2.UseVisualStyleBackColor = True
        '
        'ButtonRelay3
        '
        Me.ButtonRelay3.Location = New System.Drawing.Point(12, 84)
        Me.ButtonRelay3.Name = "ButtonRelay3"
        Me.ButtonRelay3.Size = New System.Drawing.Size(75, 21)
        Me.ButtonRelay3.TabIndex = 2
        Me.ButtonRelay3.Text = "Relay 3"
        Me.ButtonRelay3.UseVisualStyleBackColor = True
        '
        'ButtonRelay4
        '
        Me.ButtonRelay4.Location = New System.Drawing.Point(12, 111)
        Me.ButtonRelay4.Name = "ButtonRelay4"
        Me.ButtonRelay4.Size = New System.Drawing.Size(75, 21)
        Me.ButtonRelay4.TabIndex = 3
        Me.ButtonRelay4.Text = "Relay 4"
        Me.ButtonRelay4.UseVisualStyleBackColor = True
        '
        'ButtonRelay5
        '
        Me.ButtonRelay5.Location = New System.Drawing.Point(12, 138)
        Me.ButtonRelay5.Name = "ButtonRelay5"
        Me.ButtonRelay5.Size = New System.Drawing.Size(75, 21)
        Me.ButtonRelay5.TabIndex = 4
        Me.ButtonRelay5.Text = "Relay 5"
        Me.ButtonRelay5.UseVisualStyleBackColor = True
        '
        'ButtonRelay6
        '
        Me.ButtonRelay6.Location = New System.Drawing.Point(12, 164)
        Me.ButtonRelay6.Name = "ButtonRelay6"
        Me.ButtonRelay6.Size = New System.Drawing.Size(75, 21)
        Me.ButtonRelay6.TabIndex = 5
        Me.ButtonRelay6.Text = "Relay 6"
        Me.ButtonRelay6.UseVisualStyleBackColor = True
        '
        'ButtonRelay7
        '
        Me.ButtonRelay7.Location = New System.Drawing.Point(12, 191)
        Me.ButtonRelay7.Name = "ButtonRelay7"
        Me.ButtonRelay7.Size = New System.Drawing.Size(75, 21)
        Me.ButtonRelay7.TabIndex = 6
        Me.ButtonRelay7.Text = "Relay 7"
        Me.ButtonRelay7.UseVisualStyleBackColor = True
        '
        'ButtonRelay8
        '
        Me.ButtonRelay8.Location = New System.Drawing.Point(12, 218)
        Me.ButtonRelay8.Name = "ButtonRelay8"
        Me.ButtonRelay8.Size = New System.Drawing.Size(75, 21)
        Me.ButtonRelay8.TabIndex = 7
        Me.ButtonRelay8.Text = "Relay 8"
        Me.ButtonRelay8.UseVisualStyleBackColor = True
        '
        'ButtonAllOn
        '
        Me.ButtonAllOn.Location = New System.Drawing.Point(12, 264)
        Me.ButtonAllOn.Name = "ButtonAllOn"
        Me.ButtonAllOn.Size = New System.Drawing.Size(75, 21)
        Me.ButtonAllOn.TabIndex = 8
        Me.ButtonAllOn.Text = "All On"
        Me.ButtonAllOn.UseVisualStyleBackColor = True
        '
        'ButtonAllOff
        '
        Me.ButtonAllOff.Location = New System.Drawing.Point(95, 264)
        Me.ButtonAllOff.Name = "ButtonAllOff"
        Me.ButtonAllOff.Size = New System.Drawing.Size(75, 21)
        Me.ButtonAllOff.TabIndex = 9
        Me.ButtonAllOff.Text = "All Off"
        Me.ButtonAllOff.UseVisualStyleBackColor = True
        '
        'Button01010101
        '
        Me.Button01010101.Location = New System.Drawing.Point(195, 264)
        Me.Button01010101.Name = "Button01010101"
        Me.Button01010101.Size = New System.Drawing.Size(75, 21)
        Me.Button01010101.TabIndex = 10
        Me.Button01010101.Text = "01010101"
        Me.Button01010101.UseVisualStyleBackColor = True
        '
        'Button10101010
        '
        Me.Button10101010.Location = New System.Drawing.Point(281, 264)
        Me.Button10101010.Name = "Button10101010"
        Me.Button10101010.Size = New System.Drawing.Size(75, 21)
        Me.Button10101010.TabIndex = 11
        Me.Button10101010.Text = "10101010"
        Me.Button10101010.UseVisualStyleBackColor = True
        '
        'ComboBoxPortSelect
        '
        Me.ComboBoxPortSelect.FormattingEnabled = True
        Me.ComboBoxPortSelect.Location = New System.Drawing.Point(250, 31)
        Me.ComboBoxPortSelect.Name = "ComboBoxPortSelect"
        Me.ComboBoxPortSelect.Size = New System.Drawing.Size(121, 20)
        Me.ComboBoxPortSelect.TabIndex = 12
        Me.ComboBoxPortSelect.Text = "Select Comm Port"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(195, 34)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 12)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "Port"
        '
        'LabelFWVer
        '
        Me.LabelFWVer.AutoSize = True
        Me.LabelFWVer.Location = New System.Drawing.Point(195, 115)
        Me.LabelFWVer.Name = "LabelFWVer"
        Me.LabelFWVer.Size = New System.Drawing.Size(41, 12)
        Me.LabelFWVer.TabIndex = 16
        Me.LabelFWVer.Text = "FMVer:"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 500
        '
        'LabelTemperature
        '
        Me.LabelTemperature.AutoSize = True
        Me.LabelTemperature.Location = New System.Drawing.Point(195, 168)
        Me.LabelTemperature.Name = "LabelTemperature"
        Me.LabelTemperature.Size = New System.Drawing.Size(77, 12)
        Me.LabelTemperature.TabIndex = 19
        Me.LabelTemperature.Text = "Temperature:"
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoCheck = False
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(111, 32)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(59, 16)
        Me.RadioButton1.TabIndex = 20
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Input1"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoCheck = False
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(111, 59)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(59, 16)
        Me.RadioButton2.TabIndex = 21
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "Input2"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoCheck = False
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(111, 86)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(59, 16)
        Me.RadioButton3.TabIndex = 22
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "Input3"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoCheck = False
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Location = New System.Drawing.Point(111, 113)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(59, 16)
        Me.RadioButton4.TabIndex = 23
        Me.RadioButton4.TabStop = True
        Me.RadioButton4.Text = "Input4"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'RadioButton5
        '
        Me.RadioButton5.AutoCheck = False
        Me.RadioButton5.AutoSize = True
        Me.RadioButton5.Location = New System.Drawing.Point(111, 140)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(59, 16)
        Me.RadioButton5.TabIndex = 24
        Me.RadioButton5.TabStop = True
        Me.RadioButton5.Text = "Input5"
        Me.RadioButton5.UseVisualStyleBackColor = True
        '
        'RadioButton6
        '
        Me.RadioButton6.AutoCheck = False
        Me.RadioButton6.AutoSize = True
        Me.RadioButton6.Location = New System.Drawing.Point(111, 166)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(59, 16)
        Me.RadioButton6.TabIndex = 25
        Me.RadioButton6.TabStop = True
        Me.RadioButton6.Text = "Input6"
        Me.RadioButton6.UseVisualStyleBackColor = True
        '
        'RadioButton7
        '
        Me.RadioButton7.AutoCheck = False
        Me.RadioButton7.AutoSize = True
        Me.RadioButton7.Location = New System.Drawing.Point(111, 193)
        Me.RadioButton7.Name = "RadioButton7"
        Me.RadioButton7.Size = New System.Drawing.Size(59, 16)
        Me.RadioButton7.TabIndex = 26
        Me.RadioButton7.TabStop = True
        Me.RadioButton7.Text = "Input7"
        Me.RadioButton7.UseVisualStyleBackColor = True
        '
        'RadioButton8
        '
        Me.RadioButton8.AutoCheck = False
        Me.RadioButton8.AutoSize = True
        Me.RadioButton8.Location = New System.Drawing.Point(111, 220)
        Me.RadioButton8.Name = "RadioButton8"
        Me.RadioButton8.Size = New System.Drawing.Size(59, 16)
        Me.RadioButton8.TabIndex = 27
        Me.RadioButton8.TabStop = True
        Me.RadioButton8.Text = "Input8"
        Me.RadioButton8.UseVisualStyleBackColor = True
        '
        'ComboBoxMode
        '
        Me.ComboBoxMode.FormattingEnabled = True
        Me.ComboBoxMode.Items.AddRange(New Object() {"Manual", "Auto"})
        Me.ComboBoxMode.Location = New System.Drawing.Point(281, 68)
        Me.ComboBoxMode.Name = "ComboBoxMode"
        Me.ComboBoxMode.Size = New System.Drawing.Size(90, 20)
        Me.ComboBoxMode.TabIndex = 28
        Me.ComboBoxMode.Text = "Select Mode"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(195, 71)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(77, 12)
        Me.Label3.TabIndex = 29
        Me.Label3.Text = "Working Mode"
        '
        'Timer2
        '
        Me.Timer2.Enabled = True
        Me.Timer2.Interval = 700
        '
        'LabelCoilVol
        '
        Me.LabelCoilVol.AutoSize = True
        Me.LabelCoilVol.Location = New System.Drawing.Point(195, 142)
        Me.LabelCoilVol.Name = "LabelCoilVol"
        Me.LabelCoilVol.Size = New System.Drawing.Size(83, 12)
        Me.LabelCoilVol.TabIndex = 30
        Me.LabelCoilVol.Text = "Coil Voltage:"
        '
        'LabelHumidity
        '
        Me.LabelHumidity.AutoSize = True
        Me.LabelHumidity.Location = New System.Drawing.Point(195, 195)
        Me.LabelHumidity.Name = "LabelHumidity"
        Me.LabelHumidity.Size = New System.Drawing.Size(59, 12)
        Me.LabelHumidity.TabIndex = 31
        Me.LabelHumidity.Text = "Humidity:"
        '
        'LabelLight
        '
        Me.LabelLight.AutoSize = True
        Me.LabelLight.Location = New System.Drawing.Point(195, 222)
        Me.LabelLight.Name = "LabelLight"
        Me.LabelLight.Size = New System.Drawing.Size(41, 12)
        Me.LabelLight.TabIndex = 32
        Me.LabelLight.Text = "Light:"
        '
        'LabelHumidityValue
        '
        Me.LabelHumidityValue.AutoSize = True
        Me.LabelHumidityValue.Location = New System.Drawing.Point(301, 195)
        Me.LabelHumidityValue.Name = "LabelHumidityValue"
        Me.LabelHumidityValue.Size = New System.Drawing.Size(83, 12)
        Me.LabelHumidityValue.TabIndex = 33
        Me.LabelHumidityValue.Text = "HumidityValue"
        '
        'LabelLightValue
        '
        Me.LabelLightValue.AutoSize = True
        Me.LabelLightValue.Location = New System.Drawing.Point(301, 222)
        Me.LabelLightValue.Name = "LabelLightValue"
        Me.LabelLightValue.Size = New System.Drawing.Size(65, 12)
        Me.LabelLightValue.TabIndex = 34
        Me.LabelLightValue.Text = "LightValue"
        '
        'LabelTemperatureValue
        '
        Me.LabelTemperatureValue.AutoSize = True
        Me.LabelTemperatureValue.Location = New System.Drawing.Point(301, 168)
        Me.LabelTemperatureValue.Name = "LabelTemperatureValue"
        Me.LabelTemperatureValue.Size = New System.Drawing.Size(101, 12)
        Me.LabelTemperatureValue.TabIndex = 35
        Me.LabelTemperatureValue.Text = "TemperatureValue"
        '
        'LabelCoilVolValue
        '
        Me.LabelCoilVolValue.AutoSize = True
        Me.LabelCoilVolValue.Location = New System.Drawing.Point(301, 142)
        Me.LabelCoilVolValue.Name = "LabelCoilVolValue"
        Me.LabelCoilVolValue.Size = New System.Drawing.Size(77, 12)
        Me.LabelCoilVolValue.TabIndex = 36
        Me.LabelCoilVolValue.Text = "CoilVolValue"
        '
        'LabelFWVerValue
        '
        Me.LabelFWVerValue.AutoSize = True
        Me.LabelFWVerValue.Location = New System.Drawing.Point(301, 115)
        Me.LabelFWVerValue.Name = "LabelFWVerValue"
        Me.LabelFWVerValue.Size = New System.Drawing.Size(65, 12)
        Me.LabelFWVerValue.TabIndex = 37
        Me.LabelFWVerValue.Text = "FWVerValue"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(383, 311)
        Me.Controls.Add(Me.LabelFWVerValue)
        Me.Controls.Add(Me.LabelCoilVolValue)
        Me.Controls.Add(Me.LabelTemperatureValue)
        Me.Controls.Add(Me.LabelLightValue)
        Me.Controls.Add(Me.LabelHumidityValue)
        Me.Controls.Add(Me.LabelLight)
        Me.Controls.Add(Me.LabelHumidity)
        Me.Controls.Add(Me.LabelCoilVol)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ComboBoxMode)
        Me.Controls.Add(Me.RadioButton8)
        Me.Controls.Add(Me.RadioButton7)
        Me.Controls.Add(Me.RadioButton6)
        Me.Controls.Add(Me.RadioButton5)
        Me.Controls.Add(Me.RadioButton4)
        Me.Controls.Add(Me.RadioButton3)
        Me.Controls.Add(Me.RadioButton2)
        Me.Controls.Add(Me.RadioButton1)
        Me.Controls.Add(Me.LabelTemperature)
        Me.Controls.Add(Me.LabelFWVer)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ComboBoxPortSelect)
        Me.Controls.Add(Me.Button10101010)
        Me.Controls.Add(Me.Button01010101)
        Me.Controls.Add(Me.ButtonAllOff)
        Me.Controls.Add(Me.ButtonAllOn)
        Me.Controls.Add(Me.ButtonRelay8)
        Me.Controls.Add(Me.ButtonRelay7)
        Me.Controls.Add(Me.ButtonRelay6)
        Me.Controls.Add(Me.ButtonRelay5)
        Me.Controls.Add(Me.ButtonRelay4)
        Me.Controls.Add(Me.ButtonRelay3)
        Me.Controls.Add(Me.ButtonRelay2)
        Me.Controls.Add(Me.ButtonRelay1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.Text = "TSIR34x"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonRelay1 As System.Windows.Forms.Button
    Friend WithEvents ButtonRelay2 As System.Windows.Forms.Button
    Friend WithEvents ButtonRelay3 As System.Windows.Forms.Button
    Friend WithEvents ButtonRelay4 As System.Windows.Forms.Button
    Friend WithEvents ButtonRelay5 As System.Windows.Forms.Button
    Friend WithEvents ButtonRelay6 As System.Windows.Forms.Button
    Friend WithEvents ButtonRelay7 As System.Windows.Forms.Button
    Friend WithEvents ButtonRelay8 As System.Windows.Forms.Button
    Friend WithEvents ButtonAllOn As System.Windows.Forms.Button
    Friend WithEvents ButtonAllOff As System.Windows.Forms.Button
    Friend WithEvents Button01010101 As System.Windows.Forms.Button
    Friend WithEvents Button10101010 As System.Windows.Forms.Button
    Friend WithEvents ComboBoxPortSelect As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LabelFWVer As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents LabelTemperature As System.Windows.Forms.Label
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton7 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton8 As System.Windows.Forms.RadioButton
    Friend WithEvents ComboBoxMode As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents LabelCoilVol As System.Windows.Forms.Label
    Friend WithEvents LabelHumidity As System.Windows.Forms.Label
    Friend WithEvents LabelLight As System.Windows.Forms.Label
    Friend WithEvents LabelHumidityValue As System.Windows.Forms.Label
    Friend WithEvents LabelLightValue As System.Windows.Forms.Label
    Friend WithEvents LabelTemperatureValue As System.Windows.Forms.Label
    Friend WithEvents LabelCoilVolValue As System.Windows.Forms.Label
    Friend WithEvents LabelFWVerValue As System.Windows.Forms.Label

End Class
