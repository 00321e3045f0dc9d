<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_SetDecimals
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_SetDecimals))
        Me.grp_SetDecimals = New System.Windows.Forms.GroupBox()
        Me.cmd_Close = New System.Windows.Forms.Button()
        Me.txt_ReactivePowerDecimals = New System.Windows.Forms.TextBox()
        Me.lbl_ReactivePowerDecimals = New System.Windows.Forms.Label()
        Me.txt_ActivePowerDecimals = New System.Windows.Forms.TextBox()
        Me.lbl_ActivePowerDecimals = New System.Windows.Forms.Label()
        Me.txt_ApparentPowerDecimals = New System.Windows.Forms.TextBox()
        Me.lbl_ApparentPowerDecimals = New System.Windows.Forms.Label()
        Me.txt_PowerFactorDecimals = New System.Windows.Forms.TextBox()
        Me.lbl_PowerFactorDecimals = New System.Windows.Forms.Label()
        Me.txt_FrequencyDecimals = New System.Windows.Forms.TextBox()
        Me.lbl_FrequencyDecimals = New System.Windows.Forms.Label()
        Me.txt_CurrentDecimals = New System.Windows.Forms.TextBox()
        Me.lbl_CurrentDecimals = New System.Windows.Forms.Label()
        Me.txt_VoltageDecimals = New System.Windows.Forms.TextBox()
        Me.lbl_VoltageDecimals = New System.Windows.Forms.Label()
        Me.grp_SetDecimals.SuspendLayout()
        Me.SuspendLayout()
        '
        'grp_SetDecimals
        '
        Me.grp_SetDecimals.Controls.Add(Me.cmd_Close)
        Me.grp_SetDecimals.Controls.Add(Me.txt_ReactivePowerDecimals)
        Me.grp_SetDecimals.Controls.Add(Me.lbl_ReactivePowerDecimals)
        Me.grp_SetDecimals.Controls.Add(Me.txt_ActivePowerDecimals)
        Me.grp_SetDecimals.Controls.Add(Me.lbl_ActivePowerDecimals)
        Me.grp_SetDecimals.Controls.Add(Me.txt_ApparentPowerDecimals)
        Me.grp_SetDecimals.Controls.Add(Me.lbl_ApparentPowerDecimals)
        Me.grp_SetDecimals.Controls.Add(Me.txt_PowerFactorDecimals)
        Me.grp_SetDecimals.Controls.Add(Me.lbl_PowerFactorDecimals)
        Me.grp_SetDecimals.Controls.Add(Me.txt_FrequencyDecimals)
        Me.grp_SetDecimals.Controls.Add(Me.lbl_FrequencyDecimals)
        Me.grp_SetDecimals.Controls.Add(Me.txt_CurrentDecimals)
        Me.grp_SetDecimals.Controls.Add(Me.lbl_CurrentDecimals)
        Me.grp_SetDecimals.Controls.Add(Me.txt_VoltageDecimals)
        Me.grp_SetDecimals.Controls.Add(Me.lbl_VoltageDecimals)
        Me.grp_SetDecimals.Location = New System.Drawing.Point(6, 6)
        Me.grp_SetDecimals.Name = "grp_SetDecimals"
        Me.grp_SetDecimals.Size = New System.Drawing.Size(206, 231)
        Me.grp_SetDecimals.TabIndex = 0
        Me.grp_SetDecimals.TabStop = False
        Me.grp_SetDecimals.Text = "Sets Decimals:"
        '
        'cmd_Close
        '
        Me.cmd_Close.Location = New System.Drawing.Point(128, 200)
        Me.cmd_Close.Name = "cmd_Close"
        Me.cmd_Close.Size = New System.Drawing.Size(68, 23)
        Me.cmd_Close.TabIndex = 113
        Me.cmd_Close.Text = "Close"
        Me.cmd_Close.UseVisualStyleBackColor = True
        '
        'txt_ReactivePowerDecimals
        '
        Me.txt_ReactivePowerDecimals.BackColor = System.Drawing.SystemColors.ControlDark
        Me.txt_ReactivePowerDecimals.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_ReactivePowerDecimals.Location = New System.Drawing.Point(166, 174)
        Me.txt_ReactivePowerDecimals.MaxLength = 1
        Me.txt_ReactivePowerDecimals.Name = "txt_ReactivePowerDecimals"
        Me.txt_ReactivePowerDecimals.Size = New System.Drawing.Size(30, 20)
        Me.txt_ReactivePowerDecimals.TabIndex = 87
        Me.txt_ReactivePowerDecimals.Text = "x"
        Me.txt_ReactivePowerDecimals.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_ReactivePowerDecimals
        '
        Me.lbl_ReactivePowerDecimals.AutoSize = True
        Me.lbl_ReactivePowerDecimals.Location = New System.Drawing.Point(6, 176)
        Me.lbl_ReactivePowerDecimals.Name = "lbl_ReactivePowerDecimals"
        Me.lbl_ReactivePowerDecimals.Size = New System.Drawing.Size(156, 13)
        Me.lbl_ReactivePowerDecimals.TabIndex = 88
        Me.lbl_ReactivePowerDecimals.Text = "Sets Reactive Power Decimals:"
        '
        'txt_ActivePowerDecimals
        '
        Me.txt_ActivePowerDecimals.BackColor = System.Drawing.SystemColors.ControlDark
        Me.txt_ActivePowerDecimals.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_ActivePowerDecimals.Location = New System.Drawing.Point(166, 148)
        Me.txt_ActivePowerDecimals.MaxLength = 1
        Me.txt_ActivePowerDecimals.Name = "txt_ActivePowerDecimals"
        Me.txt_ActivePowerDecimals.Size = New System.Drawing.Size(30, 20)
        Me.txt_ActivePowerDecimals.TabIndex = 85
        Me.txt_ActivePowerDecimals.Text = "x"
        Me.txt_ActivePowerDecimals.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_ActivePowerDecimals
        '
        Me.lbl_ActivePowerDecimals.AutoSize = True
        Me.lbl_ActivePowerDecimals.Location = New System.Drawing.Point(6, 150)
        Me.lbl_ActivePowerDecimals.Name = "lbl_ActivePowerDecimals"
        Me.lbl_ActivePowerDecimals.Size = New System.Drawing.Size(143, 13)
        Me.lbl_ActivePowerDecimals.TabIndex = 86
        Me.lbl_ActivePowerDecimals.Text = "Sets Active Power Decimals:"
        '
        'txt_ApparentPowerDecimals
        '
        Me.txt_ApparentPowerDecimals.BackColor = System.Drawing.SystemColors.ControlDark
        Me.txt_ApparentPowerDecimals.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_ApparentPowerDecimals.Location = New System.Drawing.Point(166, 122)
        Me.txt_ApparentPowerDecimals.MaxLength = 1
        Me.txt_ApparentPowerDecimals.Name = "txt_ApparentPowerDecimals"
        Me.txt_ApparentPowerDecimals.Size = New System.Drawing.Size(30, 20)
        Me.txt_ApparentPowerDecimals.TabIndex = 83
        Me.txt_ApparentPowerDecimals.Text = "x"
        Me.txt_ApparentPowerDecimals.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_ApparentPowerDecimals
        '
        Me.lbl_ApparentPowerDecimals.AutoSize = True
        Me.lbl_ApparentPowerDecimals.Location = New System.Drawing.Point(6, 124)
        Me.lbl_ApparentPowerDecimals.Name = "lbl_ApparentPowerDecimals"
        Me.lbl_ApparentPowerDecimals.Size = New System.Drawing.Size(156, 13)
        Me.lbl_ApparentPowerDecimals.TabIndex = 84
        Me.lbl_ApparentPowerDecimals.Text = "Sets Apparent Power Decimals:"
        '
        'txt_PowerFactorDecimals
        '
        Me.txt_PowerFactorDecimals.BackColor = System.Drawing.SystemColors.ControlDark
        Me.txt_PowerFactorDecimals.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_PowerFactorDecimals.Location = New System.Drawing.Point(166, 96)
        Me.txt_PowerFactorDecimals.MaxLength = 1
        Me.txt_PowerFactorDecimals.Name = "txt_PowerFactorDecimals"
        Me.txt_PowerFactorDecimals.ReadOnly = True
        Me.txt_PowerFactorDecimals.Size = New System.Drawing.Size(30, 20)
        Me.txt_PowerFactorDecimals.TabIndex = 81
        Me.txt_PowerFactorDecimals.Text = "x"
        Me.txt_PowerFactorDecimals.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_PowerFactorDecimals
        '
        Me.lbl_PowerFactorDecimals.AutoSize = True
        Me.lbl_PowerFactorDecimals.Location = New System.Drawing.Point(6, 98)
        Me.lbl_PowerFactorDecimals.Name = "lbl_PowerFactorDecimals"
        Me.lbl_PowerFactorDecimals.Size = New System.Drawing.Size(143, 13)
        Me.lbl_PowerFactorDecimals.TabIndex = 82
        Me.lbl_PowerFactorDecimals.Text = "Sets Power Factor Decimals:"
        '
        'txt_FrequencyDecimals
        '
        Me.txt_FrequencyDecimals.BackColor = System.Drawing.SystemColors.ControlDark
        Me.txt_FrequencyDecimals.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_FrequencyDecimals.Location = New System.Drawing.Point(166, 70)
        Me.txt_FrequencyDecimals.MaxLength = 1
        Me.txt_FrequencyDecimals.Name = "txt_FrequencyDecimals"
        Me.txt_FrequencyDecimals.Size = New System.Drawing.Size(30, 20)
        Me.txt_FrequencyDecimals.TabIndex = 79
        Me.txt_FrequencyDecimals.Text = "x"
        Me.txt_FrequencyDecimals.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_FrequencyDecimals
        '
        Me.lbl_FrequencyDecimals.AutoSize = True
        Me.lbl_FrequencyDecimals.Location = New System.Drawing.Point(6, 72)
        Me.lbl_FrequencyDecimals.Name = "lbl_FrequencyDecimals"
        Me.lbl_FrequencyDecimals.Size = New System.Drawing.Size(130, 13)
        Me.lbl_FrequencyDecimals.TabIndex = 80
        Me.lbl_FrequencyDecimals.Text = "Sets Frequency Decimals:"
        '
        'txt_CurrentDecimals
        '
        Me.txt_CurrentDecimals.BackColor = System.Drawing.SystemColors.ControlDark
        Me.txt_CurrentDecimals.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_CurrentDecimals.Location = New System.Drawing.Point(166, 44)
        Me.txt_CurrentDecimals.MaxLength = 1
        Me.txt_CurrentDecimals.Name = "txt_CurrentDecimals"
        Me.txt_CurrentDecimals.Size = New System.Drawing.Size(30, 20)
        Me.txt_CurrentDecimals.TabIndex = 77
        Me.txt_CurrentDecimals.Text = "x"
        Me.txt_CurrentDecimals.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_CurrentDecimals
        '
        Me.lbl_CurrentDecimals.AutoSize = True
        Me.lbl_CurrentDecimals.Location = New System.Drawing.Point(6, 46)
        Me.lbl_CurrentDecimals.Name = "lbl_CurrentDecimals"
        Me.lbl_CurrentDecimals.Size = New System.Drawing.Size(114, 13)
        Me.lbl_CurrentDecimals.TabIndex = 78
        Me.lbl_CurrentDecimals.Text = "Sets Current Decimals:"
        '
        'txt_VoltageDecimals
        '
        Me.txt_VoltageDecimals.BackColor = System.Drawing.SystemColors.ControlDark
        Me.txt_VoltageDecimals.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_VoltageDecimals.Location = New System.Drawing.Point(166, 18)
        Me.txt_VoltageDecimals.MaxLength = 1
        Me.txt_VoltageDecimals.Name = "txt_VoltageDecimals"
        Me.txt_VoltageDecimals.Size = New System.Drawing.Size(30, 20)
        Me.txt_VoltageDecimals.TabIndex = 75
        Me.txt_VoltageDecimals.Text = "x"
        Me.txt_VoltageDecimals.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_VoltageDecimals
        '
        Me.lbl_VoltageDecimals.AutoSize = True
        Me.lbl_VoltageDecimals.Location = New System.Drawing.Point(6, 20)
        Me.lbl_VoltageDecimals.Name = "lbl_VoltageDecimals"
        Me.lbl_VoltageDecimals.Size = New System.Drawing.Size(116, 13)
        Me.lbl_VoltageDecimals.TabIndex = 76
        Me.lbl_VoltageDecimals.Text = "Sets Voltage Decimals:"
        '
        'frm_SetDecimals
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(216, 241)
        Me.Controls.Add(Me.grp_SetDecimals)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_SetDecimals"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frm_SetDecimals"
        Me.grp_SetDecimals.ResumeLayout(False)
        Me.grp_SetDecimals.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grp_SetDecimals As System.Windows.Forms.GroupBox
    Friend WithEvents txt_PowerFactorDecimals As System.Windows.Forms.TextBox
    Friend WithEvents lbl_PowerFactorDecimals As System.Windows.Forms.Label
    Friend WithEvents txt_FrequencyDecimals As System.Windows.Forms.TextBox
    Friend WithEvents lbl_FrequencyDecimals As System.Windows.Forms.Label
    Friend WithEvents txt_CurrentDecimals As System.Windows.Forms.TextBox
    Friend WithEvents lbl_CurrentDecimals As System.Windows.Forms.Label
    Friend WithEvents txt_VoltageDecimals As System.Windows.Forms.TextBox
    Friend WithEvents lbl_VoltageDecimals As System.Windows.Forms.Label
    Friend WithEvents txt_ApparentPowerDecimals As System.Windows.Forms.TextBox
    Friend WithEvents lbl_ApparentPowerDecimals As System.Windows.Forms.Label
    Friend WithEvents txt_ReactivePowerDecimals As System.Windows.Forms.TextBox
    Friend WithEvents lbl_ReactivePowerDecimals As System.Windows.Forms.Label
    Friend WithEvents txt_ActivePowerDecimals As System.Windows.Forms.TextBox
    Friend WithEvents lbl_ActivePowerDecimals As System.Windows.Forms.Label
    Friend WithEvents cmd_Close As System.Windows.Forms.Button
End Class
