<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_SetThreshold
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_SetThreshold))
        Me.grp_EventThreashold = New System.Windows.Forms.GroupBox
        Me.cmd_Close = New System.Windows.Forms.Button
        Me.cmd_ReadEventThreshold = New System.Windows.Forms.Button
        Me.cmd_WriteEventThreshold = New System.Windows.Forms.Button
        Me.chk_OverTemperatureLimit = New System.Windows.Forms.CheckBox
        Me.txt_OverTemperatureLimit = New System.Windows.Forms.TextBox
        Me.lbl_OverTemperatureLimit = New System.Windows.Forms.Label
        Me.chk_VoltageSurgeLimit = New System.Windows.Forms.CheckBox
        Me.txt_VoltageSurgeLimit = New System.Windows.Forms.TextBox
        Me.lbl_VoltageSurgeLimit = New System.Windows.Forms.Label
        Me.chk_OverPowerLimit = New System.Windows.Forms.CheckBox
        Me.chk_VoltageSagLimit = New System.Windows.Forms.CheckBox
        Me.chk_OverCurrentLimit = New System.Windows.Forms.CheckBox
        Me.txt_OverPowerLimit = New System.Windows.Forms.TextBox
        Me.lbl_OverPowerLimit = New System.Windows.Forms.Label
        Me.txt_VoltageSagLimit = New System.Windows.Forms.TextBox
        Me.lbl_VoltageSagLimit = New System.Windows.Forms.Label
        Me.txt_OverCurrentLimit = New System.Windows.Forms.TextBox
        Me.lbl_OverCurrentLimit = New System.Windows.Forms.Label
        Me.grp_EventThreashold.SuspendLayout()
        Me.SuspendLayout()
        '
        'grp_EventThreashold
        '
        Me.grp_EventThreashold.Controls.Add(Me.cmd_Close)
        Me.grp_EventThreashold.Controls.Add(Me.cmd_ReadEventThreshold)
        Me.grp_EventThreashold.Controls.Add(Me.cmd_WriteEventThreshold)
        Me.grp_EventThreashold.Controls.Add(Me.chk_OverTemperatureLimit)
        Me.grp_EventThreashold.Controls.Add(Me.txt_OverTemperatureLimit)
        Me.grp_EventThreashold.Controls.Add(Me.lbl_OverTemperatureLimit)
        Me.grp_EventThreashold.Controls.Add(Me.chk_VoltageSurgeLimit)
        Me.grp_EventThreashold.Controls.Add(Me.txt_VoltageSurgeLimit)
        Me.grp_EventThreashold.Controls.Add(Me.lbl_VoltageSurgeLimit)
        Me.grp_EventThreashold.Controls.Add(Me.chk_OverPowerLimit)
        Me.grp_EventThreashold.Controls.Add(Me.chk_VoltageSagLimit)
        Me.grp_EventThreashold.Controls.Add(Me.chk_OverCurrentLimit)
        Me.grp_EventThreashold.Controls.Add(Me.txt_OverPowerLimit)
        Me.grp_EventThreashold.Controls.Add(Me.lbl_OverPowerLimit)
        Me.grp_EventThreashold.Controls.Add(Me.txt_VoltageSagLimit)
        Me.grp_EventThreashold.Controls.Add(Me.lbl_VoltageSagLimit)
        Me.grp_EventThreashold.Controls.Add(Me.txt_OverCurrentLimit)
        Me.grp_EventThreashold.Controls.Add(Me.lbl_OverCurrentLimit)
        Me.grp_EventThreashold.Location = New System.Drawing.Point(6, 6)
        Me.grp_EventThreashold.Name = "grp_EventThreashold"
        Me.grp_EventThreashold.Size = New System.Drawing.Size(261, 209)
        Me.grp_EventThreashold.TabIndex = 0
        Me.grp_EventThreashold.TabStop = False
        Me.grp_EventThreashold.Text = "Set Event Threshold:"
        '
        'cmd_Close
        '
        Me.cmd_Close.Location = New System.Drawing.Point(132, 179)
        Me.cmd_Close.Name = "cmd_Close"
        Me.cmd_Close.Size = New System.Drawing.Size(118, 23)
        Me.cmd_Close.TabIndex = 112
        Me.cmd_Close.Text = "Close"
        Me.cmd_Close.UseVisualStyleBackColor = True
        '
        'cmd_ReadEventThreshold
        '
        Me.cmd_ReadEventThreshold.Location = New System.Drawing.Point(9, 150)
        Me.cmd_ReadEventThreshold.Name = "cmd_ReadEventThreshold"
        Me.cmd_ReadEventThreshold.Size = New System.Drawing.Size(118, 23)
        Me.cmd_ReadEventThreshold.TabIndex = 111
        Me.cmd_ReadEventThreshold.Text = "Read Event threshold"
        Me.cmd_ReadEventThreshold.UseVisualStyleBackColor = True
        '
        'cmd_WriteEventThreshold
        '
        Me.cmd_WriteEventThreshold.Location = New System.Drawing.Point(132, 150)
        Me.cmd_WriteEventThreshold.Name = "cmd_WriteEventThreshold"
        Me.cmd_WriteEventThreshold.Size = New System.Drawing.Size(118, 23)
        Me.cmd_WriteEventThreshold.TabIndex = 110
        Me.cmd_WriteEventThreshold.Text = "Write Event threshold"
        Me.cmd_WriteEventThreshold.UseVisualStyleBackColor = True
        '
        'chk_OverTemperatureLimit
        '
        Me.chk_OverTemperatureLimit.AutoSize = True
        Me.chk_OverTemperatureLimit.Location = New System.Drawing.Point(235, 127)
        Me.chk_OverTemperatureLimit.Name = "chk_OverTemperatureLimit"
        Me.chk_OverTemperatureLimit.Size = New System.Drawing.Size(15, 14)
        Me.chk_OverTemperatureLimit.TabIndex = 81
        Me.chk_OverTemperatureLimit.UseVisualStyleBackColor = True
        '
        'txt_OverTemperatureLimit
        '
        Me.txt_OverTemperatureLimit.BackColor = System.Drawing.SystemColors.ControlDark
        Me.txt_OverTemperatureLimit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_OverTemperatureLimit.Location = New System.Drawing.Point(149, 123)
        Me.txt_OverTemperatureLimit.MaxLength = 4
        Me.txt_OverTemperatureLimit.Name = "txt_OverTemperatureLimit"
        Me.txt_OverTemperatureLimit.Size = New System.Drawing.Size(80, 20)
        Me.txt_OverTemperatureLimit.TabIndex = 80
        Me.txt_OverTemperatureLimit.Text = "xxxx"
        Me.txt_OverTemperatureLimit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_OverTemperatureLimit
        '
        Me.lbl_OverTemperatureLimit.AutoSize = True
        Me.lbl_OverTemperatureLimit.Location = New System.Drawing.Point(6, 125)
        Me.lbl_OverTemperatureLimit.Name = "lbl_OverTemperatureLimit"
        Me.lbl_OverTemperatureLimit.Size = New System.Drawing.Size(117, 13)
        Me.lbl_OverTemperatureLimit.TabIndex = 82
        Me.lbl_OverTemperatureLimit.Text = "OverTemperature Limit:"
        '
        'chk_VoltageSurgeLimit
        '
        Me.chk_VoltageSurgeLimit.AutoSize = True
        Me.chk_VoltageSurgeLimit.Location = New System.Drawing.Point(235, 49)
        Me.chk_VoltageSurgeLimit.Name = "chk_VoltageSurgeLimit"
        Me.chk_VoltageSurgeLimit.Size = New System.Drawing.Size(15, 14)
        Me.chk_VoltageSurgeLimit.TabIndex = 78
        Me.chk_VoltageSurgeLimit.UseVisualStyleBackColor = True
        '
        'txt_VoltageSurgeLimit
        '
        Me.txt_VoltageSurgeLimit.BackColor = System.Drawing.SystemColors.ControlDark
        Me.txt_VoltageSurgeLimit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_VoltageSurgeLimit.Location = New System.Drawing.Point(149, 45)
        Me.txt_VoltageSurgeLimit.MaxLength = 5
        Me.txt_VoltageSurgeLimit.Name = "txt_VoltageSurgeLimit"
        Me.txt_VoltageSurgeLimit.Size = New System.Drawing.Size(80, 20)
        Me.txt_VoltageSurgeLimit.TabIndex = 77
        Me.txt_VoltageSurgeLimit.Text = "xxxxx"
        Me.txt_VoltageSurgeLimit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_VoltageSurgeLimit
        '
        Me.lbl_VoltageSurgeLimit.AutoSize = True
        Me.lbl_VoltageSurgeLimit.Location = New System.Drawing.Point(6, 47)
        Me.lbl_VoltageSurgeLimit.Name = "lbl_VoltageSurgeLimit"
        Me.lbl_VoltageSurgeLimit.Size = New System.Drawing.Size(111, 13)
        Me.lbl_VoltageSurgeLimit.TabIndex = 79
        Me.lbl_VoltageSurgeLimit.Text = "Voltage SURGE Limit:"
        '
        'chk_OverPowerLimit
        '
        Me.chk_OverPowerLimit.AutoSize = True
        Me.chk_OverPowerLimit.Location = New System.Drawing.Point(235, 101)
        Me.chk_OverPowerLimit.Name = "chk_OverPowerLimit"
        Me.chk_OverPowerLimit.Size = New System.Drawing.Size(15, 14)
        Me.chk_OverPowerLimit.TabIndex = 70
        Me.chk_OverPowerLimit.UseVisualStyleBackColor = True
        '
        'chk_VoltageSagLimit
        '
        Me.chk_VoltageSagLimit.AutoSize = True
        Me.chk_VoltageSagLimit.Location = New System.Drawing.Point(235, 23)
        Me.chk_VoltageSagLimit.Name = "chk_VoltageSagLimit"
        Me.chk_VoltageSagLimit.Size = New System.Drawing.Size(15, 14)
        Me.chk_VoltageSagLimit.TabIndex = 68
        Me.chk_VoltageSagLimit.UseVisualStyleBackColor = True
        '
        'chk_OverCurrentLimit
        '
        Me.chk_OverCurrentLimit.AutoSize = True
        Me.chk_OverCurrentLimit.Location = New System.Drawing.Point(235, 75)
        Me.chk_OverCurrentLimit.Name = "chk_OverCurrentLimit"
        Me.chk_OverCurrentLimit.Size = New System.Drawing.Size(15, 14)
        Me.chk_OverCurrentLimit.TabIndex = 66
        Me.chk_OverCurrentLimit.UseVisualStyleBackColor = True
        '
        'txt_OverPowerLimit
        '
        Me.txt_OverPowerLimit.BackColor = System.Drawing.SystemColors.ControlDark
        Me.txt_OverPowerLimit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_OverPowerLimit.Location = New System.Drawing.Point(149, 97)
        Me.txt_OverPowerLimit.MaxLength = 10
        Me.txt_OverPowerLimit.Name = "txt_OverPowerLimit"
        Me.txt_OverPowerLimit.Size = New System.Drawing.Size(80, 20)
        Me.txt_OverPowerLimit.TabIndex = 69
        Me.txt_OverPowerLimit.Text = "xxxxxxxxxx"
        Me.txt_OverPowerLimit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_OverPowerLimit
        '
        Me.lbl_OverPowerLimit.AutoSize = True
        Me.lbl_OverPowerLimit.Location = New System.Drawing.Point(6, 99)
        Me.lbl_OverPowerLimit.Name = "lbl_OverPowerLimit"
        Me.lbl_OverPowerLimit.Size = New System.Drawing.Size(87, 13)
        Me.lbl_OverPowerLimit.TabIndex = 75
        Me.lbl_OverPowerLimit.Text = "OverPower Limit:"
        '
        'txt_VoltageSagLimit
        '
        Me.txt_VoltageSagLimit.BackColor = System.Drawing.SystemColors.ControlDark
        Me.txt_VoltageSagLimit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_VoltageSagLimit.Location = New System.Drawing.Point(149, 19)
        Me.txt_VoltageSagLimit.MaxLength = 5
        Me.txt_VoltageSagLimit.Name = "txt_VoltageSagLimit"
        Me.txt_VoltageSagLimit.Size = New System.Drawing.Size(80, 20)
        Me.txt_VoltageSagLimit.TabIndex = 67
        Me.txt_VoltageSagLimit.Text = "xxxxx"
        Me.txt_VoltageSagLimit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_VoltageSagLimit
        '
        Me.lbl_VoltageSagLimit.AutoSize = True
        Me.lbl_VoltageSagLimit.Location = New System.Drawing.Point(6, 21)
        Me.lbl_VoltageSagLimit.Name = "lbl_VoltageSagLimit"
        Me.lbl_VoltageSagLimit.Size = New System.Drawing.Size(95, 13)
        Me.lbl_VoltageSagLimit.TabIndex = 74
        Me.lbl_VoltageSagLimit.Text = "Voltage SAG Limit:"
        '
        'txt_OverCurrentLimit
        '
        Me.txt_OverCurrentLimit.BackColor = System.Drawing.SystemColors.ControlDark
        Me.txt_OverCurrentLimit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_OverCurrentLimit.Location = New System.Drawing.Point(149, 71)
        Me.txt_OverCurrentLimit.MaxLength = 10
        Me.txt_OverCurrentLimit.Name = "txt_OverCurrentLimit"
        Me.txt_OverCurrentLimit.Size = New System.Drawing.Size(80, 20)
        Me.txt_OverCurrentLimit.TabIndex = 65
        Me.txt_OverCurrentLimit.Text = "xxxxxxxxxx"
        Me.txt_OverCurrentLimit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_OverCurrentLimit
        '
        Me.lbl_OverCurrentLimit.AutoSize = True
        Me.lbl_OverCurrentLimit.Location = New System.Drawing.Point(6, 73)
        Me.lbl_OverCurrentLimit.Name = "lbl_OverCurrentLimit"
        Me.lbl_OverCurrentLimit.Size = New System.Drawing.Size(91, 13)
        Me.lbl_OverCurrentLimit.TabIndex = 73
        Me.lbl_OverCurrentLimit.Text = "OverCurrent Limit:"
        '
        'frm_SetThreshold
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(271, 219)
        Me.Controls.Add(Me.grp_EventThreashold)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_SetThreshold"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frm_SetThreshold"
        Me.grp_EventThreashold.ResumeLayout(False)
        Me.grp_EventThreashold.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grp_EventThreashold As System.Windows.Forms.GroupBox
    Friend WithEvents chk_VoltageSurgeLimit As System.Windows.Forms.CheckBox
    Friend WithEvents txt_VoltageSurgeLimit As System.Windows.Forms.TextBox
    Friend WithEvents lbl_VoltageSurgeLimit As System.Windows.Forms.Label
    Friend WithEvents chk_OverPowerLimit As System.Windows.Forms.CheckBox
    Friend WithEvents chk_VoltageSagLimit As System.Windows.Forms.CheckBox
    Friend WithEvents chk_OverCurrentLimit As System.Windows.Forms.CheckBox
    Friend WithEvents txt_OverPowerLimit As System.Windows.Forms.TextBox
    Friend WithEvents lbl_OverPowerLimit As System.Windows.Forms.Label
    Friend WithEvents txt_VoltageSagLimit As System.Windows.Forms.TextBox
    Friend WithEvents lbl_VoltageSagLimit As System.Windows.Forms.Label
    Friend WithEvents txt_OverCurrentLimit As System.Windows.Forms.TextBox
    Friend WithEvents lbl_OverCurrentLimit As System.Windows.Forms.Label
    Friend WithEvents chk_OverTemperatureLimit As System.Windows.Forms.CheckBox
    Friend WithEvents txt_OverTemperatureLimit As System.Windows.Forms.TextBox
    Friend WithEvents lbl_OverTemperatureLimit As System.Windows.Forms.Label
    Friend WithEvents cmd_ReadEventThreshold As System.Windows.Forms.Button
    Friend WithEvents cmd_WriteEventThreshold As System.Windows.Forms.Button
    Friend WithEvents cmd_Close As System.Windows.Forms.Button
End Class
