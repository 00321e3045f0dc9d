<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_SettingsDataOutput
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_SettingsDataOutput))
        Me.grp_Settings = New System.Windows.Forms.GroupBox()
        Me.grp_DataType = New System.Windows.Forms.GroupBox()
        Me.rdo_RescaledFormat = New System.Windows.Forms.RadioButton()
        Me.rdo_RawFormat = New System.Windows.Forms.RadioButton()
        Me.grp_SampleRate = New System.Windows.Forms.GroupBox()
        Me.rdo_Sample60Sec = New System.Windows.Forms.RadioButton()
        Me.rdo_Sample10Sec = New System.Windows.Forms.RadioButton()
        Me.rdo_SampleSec = New System.Windows.Forms.RadioButton()
        Me.lbl_Path = New System.Windows.Forms.Label()
        Me.cmd_SelectPath = New System.Windows.Forms.Button()
        Me.cmd_OK = New System.Windows.Forms.Button()
        Me.grp_CsvSeparator = New System.Windows.Forms.GroupBox()
        Me.rdo_Backslash = New System.Windows.Forms.RadioButton()
        Me.rdo_Slash = New System.Windows.Forms.RadioButton()
        Me.rdo_Hashtag = New System.Windows.Forms.RadioButton()
        Me.rdo_Semicolon = New System.Windows.Forms.RadioButton()
        Me.rdo_Comma = New System.Windows.Forms.RadioButton()
        Me.grp_CsvParameters = New System.Windows.Forms.GroupBox()
        Me.chk_ExpReactiveEnergy = New System.Windows.Forms.CheckBox()
        Me.chk_ExpActiveEnergy = New System.Windows.Forms.CheckBox()
        Me.chk_ImpReactiveEnergy = New System.Windows.Forms.CheckBox()
        Me.chk_ImpActiveEnergy = New System.Windows.Forms.CheckBox()
        Me.chk_Q = New System.Windows.Forms.CheckBox()
        Me.chk_P = New System.Windows.Forms.CheckBox()
        Me.chk_S = New System.Windows.Forms.CheckBox()
        Me.chk_PowerFactor = New System.Windows.Forms.CheckBox()
        Me.chk_Freq = New System.Windows.Forms.CheckBox()
        Me.chk_Current = New System.Windows.Forms.CheckBox()
        Me.chk_Voltage = New System.Windows.Forms.CheckBox()
        Me.chk_XlsFormat = New System.Windows.Forms.CheckBox()
        Me.chk_CsvFormat = New System.Windows.Forms.CheckBox()
        Me.ofd_OpenCsv = New System.Windows.Forms.OpenFileDialog()
        Me.grp_Settings.SuspendLayout()
        Me.grp_DataType.SuspendLayout()
        Me.grp_SampleRate.SuspendLayout()
        Me.grp_CsvSeparator.SuspendLayout()
        Me.grp_CsvParameters.SuspendLayout()
        Me.SuspendLayout()
        '
        'grp_Settings
        '
        Me.grp_Settings.Controls.Add(Me.grp_DataType)
        Me.grp_Settings.Controls.Add(Me.grp_SampleRate)
        Me.grp_Settings.Controls.Add(Me.lbl_Path)
        Me.grp_Settings.Controls.Add(Me.cmd_SelectPath)
        Me.grp_Settings.Controls.Add(Me.cmd_OK)
        Me.grp_Settings.Controls.Add(Me.grp_CsvSeparator)
        Me.grp_Settings.Controls.Add(Me.grp_CsvParameters)
        Me.grp_Settings.Controls.Add(Me.chk_XlsFormat)
        Me.grp_Settings.Controls.Add(Me.chk_CsvFormat)
        Me.grp_Settings.Location = New System.Drawing.Point(6, 1)
        Me.grp_Settings.Name = "grp_Settings"
        Me.grp_Settings.Size = New System.Drawing.Size(476, 277)
        Me.grp_Settings.TabIndex = 1
        Me.grp_Settings.TabStop = False
        '
        'grp_DataType
        '
        Me.grp_DataType.Controls.Add(Me.rdo_RescaledFormat)
        Me.grp_DataType.Controls.Add(Me.rdo_RawFormat)
        Me.grp_DataType.Location = New System.Drawing.Point(297, 170)
        Me.grp_DataType.Name = "grp_DataType"
        Me.grp_DataType.Size = New System.Drawing.Size(173, 47)
        Me.grp_DataType.TabIndex = 8
        Me.grp_DataType.TabStop = False
        Me.grp_DataType.Text = "Data types:"
        '
        'rdo_RescaledFormat
        '
        Me.rdo_RescaledFormat.AutoSize = True
        Me.rdo_RescaledFormat.Location = New System.Drawing.Point(77, 20)
        Me.rdo_RescaledFormat.Name = "rdo_RescaledFormat"
        Me.rdo_RescaledFormat.Size = New System.Drawing.Size(94, 17)
        Me.rdo_RescaledFormat.TabIndex = 8
        Me.rdo_RescaledFormat.TabStop = True
        Me.rdo_RescaledFormat.Text = "Rescaled data"
        Me.rdo_RescaledFormat.UseVisualStyleBackColor = True
        '
        'rdo_RawFormat
        '
        Me.rdo_RawFormat.AutoSize = True
        Me.rdo_RawFormat.Location = New System.Drawing.Point(7, 20)
        Me.rdo_RawFormat.Name = "rdo_RawFormat"
        Me.rdo_RawFormat.Size = New System.Drawing.Size(71, 17)
        Me.rdo_RawFormat.TabIndex = 7
        Me.rdo_RawFormat.TabStop = True
        Me.rdo_RawFormat.Text = "Raw data"
        Me.rdo_RawFormat.UseVisualStyleBackColor = True
        '
        'grp_SampleRate
        '
        Me.grp_SampleRate.Controls.Add(Me.rdo_Sample60Sec)
        Me.grp_SampleRate.Controls.Add(Me.rdo_Sample10Sec)
        Me.grp_SampleRate.Controls.Add(Me.rdo_SampleSec)
        Me.grp_SampleRate.Location = New System.Drawing.Point(10, 170)
        Me.grp_SampleRate.Name = "grp_SampleRate"
        Me.grp_SampleRate.Size = New System.Drawing.Size(283, 47)
        Me.grp_SampleRate.TabIndex = 7
        Me.grp_SampleRate.TabStop = False
        Me.grp_SampleRate.Text = "Sample Rate:"
        '
        'rdo_Sample60Sec
        '
        Me.rdo_Sample60Sec.AutoSize = True
        Me.rdo_Sample60Sec.Location = New System.Drawing.Point(185, 20)
        Me.rdo_Sample60Sec.Name = "rdo_Sample60Sec"
        Me.rdo_Sample60Sec.Size = New System.Drawing.Size(96, 17)
        Me.rdo_Sample60Sec.TabIndex = 9
        Me.rdo_Sample60Sec.TabStop = True
        Me.rdo_Sample60Sec.Text = "Sample/60Sec"
        Me.rdo_Sample60Sec.UseVisualStyleBackColor = True
        '
        'rdo_Sample10Sec
        '
        Me.rdo_Sample10Sec.AutoSize = True
        Me.rdo_Sample10Sec.Location = New System.Drawing.Point(90, 20)
        Me.rdo_Sample10Sec.Name = "rdo_Sample10Sec"
        Me.rdo_Sample10Sec.Size = New System.Drawing.Size(96, 17)
        Me.rdo_Sample10Sec.TabIndex = 8
        Me.rdo_Sample10Sec.TabStop = True
        Me.rdo_Sample10Sec.Text = "Sample/10Sec"
        Me.rdo_Sample10Sec.UseVisualStyleBackColor = True
        '
        'rdo_SampleSec
        '
        Me.rdo_SampleSec.AutoSize = True
        Me.rdo_SampleSec.Location = New System.Drawing.Point(7, 20)
        Me.rdo_SampleSec.Name = "rdo_SampleSec"
        Me.rdo_SampleSec.Size = New System.Drawing.Size(84, 17)
        Me.rdo_SampleSec.TabIndex = 7
        Me.rdo_SampleSec.TabStop = True
        Me.rdo_SampleSec.Text = "Sample/Sec"
        Me.rdo_SampleSec.UseVisualStyleBackColor = True
        '
        'lbl_Path
        '
        Me.lbl_Path.AutoSize = True
        Me.lbl_Path.Location = New System.Drawing.Point(98, 252)
        Me.lbl_Path.Name = "lbl_Path"
        Me.lbl_Path.Size = New System.Drawing.Size(29, 13)
        Me.lbl_Path.TabIndex = 6
        Me.lbl_Path.Text = "Path"
        '
        'cmd_SelectPath
        '
        Me.cmd_SelectPath.Location = New System.Drawing.Point(10, 246)
        Me.cmd_SelectPath.Name = "cmd_SelectPath"
        Me.cmd_SelectPath.Size = New System.Drawing.Size(82, 24)
        Me.cmd_SelectPath.TabIndex = 5
        Me.cmd_SelectPath.Text = "Path selection"
        Me.cmd_SelectPath.UseVisualStyleBackColor = True
        '
        'cmd_OK
        '
        Me.cmd_OK.Location = New System.Drawing.Point(386, 246)
        Me.cmd_OK.Name = "cmd_OK"
        Me.cmd_OK.Size = New System.Drawing.Size(82, 24)
        Me.cmd_OK.TabIndex = 4
        Me.cmd_OK.Text = "OK"
        Me.cmd_OK.UseVisualStyleBackColor = True
        '
        'grp_CsvSeparator
        '
        Me.grp_CsvSeparator.Controls.Add(Me.rdo_Backslash)
        Me.grp_CsvSeparator.Controls.Add(Me.rdo_Slash)
        Me.grp_CsvSeparator.Controls.Add(Me.rdo_Hashtag)
        Me.grp_CsvSeparator.Controls.Add(Me.rdo_Semicolon)
        Me.grp_CsvSeparator.Controls.Add(Me.rdo_Comma)
        Me.grp_CsvSeparator.Location = New System.Drawing.Point(10, 40)
        Me.grp_CsvSeparator.Name = "grp_CsvSeparator"
        Me.grp_CsvSeparator.Size = New System.Drawing.Size(133, 124)
        Me.grp_CsvSeparator.TabIndex = 3
        Me.grp_CsvSeparator.TabStop = False
        Me.grp_CsvSeparator.Text = "Selects CSV separator:"
        '
        'rdo_Backslash
        '
        Me.rdo_Backslash.AutoSize = True
        Me.rdo_Backslash.Location = New System.Drawing.Point(10, 100)
        Me.rdo_Backslash.Name = "rdo_Backslash"
        Me.rdo_Backslash.Size = New System.Drawing.Size(92, 17)
        Me.rdo_Backslash.TabIndex = 7
        Me.rdo_Backslash.TabStop = True
        Me.rdo_Backslash.Text = "Backslash ""\"""
        Me.rdo_Backslash.UseVisualStyleBackColor = True
        '
        'rdo_Slash
        '
        Me.rdo_Slash.AutoSize = True
        Me.rdo_Slash.Location = New System.Drawing.Point(10, 80)
        Me.rdo_Slash.Name = "rdo_Slash"
        Me.rdo_Slash.Size = New System.Drawing.Size(69, 17)
        Me.rdo_Slash.TabIndex = 6
        Me.rdo_Slash.TabStop = True
        Me.rdo_Slash.Text = "Slash ""/"""
        Me.rdo_Slash.UseVisualStyleBackColor = True
        '
        'rdo_Hashtag
        '
        Me.rdo_Hashtag.AutoSize = True
        Me.rdo_Hashtag.Location = New System.Drawing.Point(10, 60)
        Me.rdo_Hashtag.Name = "rdo_Hashtag"
        Me.rdo_Hashtag.Size = New System.Drawing.Size(85, 17)
        Me.rdo_Hashtag.TabIndex = 5
        Me.rdo_Hashtag.TabStop = True
        Me.rdo_Hashtag.Text = "Hashtag ""#"""
        Me.rdo_Hashtag.UseVisualStyleBackColor = True
        '
        'rdo_Semicolon
        '
        Me.rdo_Semicolon.AutoSize = True
        Me.rdo_Semicolon.Location = New System.Drawing.Point(10, 40)
        Me.rdo_Semicolon.Name = "rdo_Semicolon"
        Me.rdo_Semicolon.Size = New System.Drawing.Size(90, 17)
        Me.rdo_Semicolon.TabIndex = 4
        Me.rdo_Semicolon.TabStop = True
        Me.rdo_Semicolon.Text = "Semicolon "";"""
        Me.rdo_Semicolon.UseVisualStyleBackColor = True
        '
        'rdo_Comma
        '
        Me.rdo_Comma.AutoSize = True
        Me.rdo_Comma.Location = New System.Drawing.Point(10, 20)
        Me.rdo_Comma.Name = "rdo_Comma"
        Me.rdo_Comma.Size = New System.Drawing.Size(76, 17)
        Me.rdo_Comma.TabIndex = 3
        Me.rdo_Comma.TabStop = True
        Me.rdo_Comma.Text = "Comma "","""
        Me.rdo_Comma.UseVisualStyleBackColor = True
        '
        'grp_CsvParameters
        '
        Me.grp_CsvParameters.Controls.Add(Me.chk_ExpReactiveEnergy)
        Me.grp_CsvParameters.Controls.Add(Me.chk_ExpActiveEnergy)
        Me.grp_CsvParameters.Controls.Add(Me.chk_ImpReactiveEnergy)
        Me.grp_CsvParameters.Controls.Add(Me.chk_ImpActiveEnergy)
        Me.grp_CsvParameters.Controls.Add(Me.chk_Q)
        Me.grp_CsvParameters.Controls.Add(Me.chk_P)
        Me.grp_CsvParameters.Controls.Add(Me.chk_S)
        Me.grp_CsvParameters.Controls.Add(Me.chk_PowerFactor)
        Me.grp_CsvParameters.Controls.Add(Me.chk_Freq)
        Me.grp_CsvParameters.Controls.Add(Me.chk_Current)
        Me.grp_CsvParameters.Controls.Add(Me.chk_Voltage)
        Me.grp_CsvParameters.Location = New System.Drawing.Point(150, 20)
        Me.grp_CsvParameters.Name = "grp_CsvParameters"
        Me.grp_CsvParameters.Size = New System.Drawing.Size(318, 145)
        Me.grp_CsvParameters.TabIndex = 2
        Me.grp_CsvParameters.TabStop = False
        Me.grp_CsvParameters.Text = "Selects parameters to save:"
        '
        'chk_ExpReactiveEnergy
        '
        Me.chk_ExpReactiveEnergy.AutoSize = True
        Me.chk_ExpReactiveEnergy.Location = New System.Drawing.Point(160, 120)
        Me.chk_ExpReactiveEnergy.Name = "chk_ExpReactiveEnergy"
        Me.chk_ExpReactiveEnergy.Size = New System.Drawing.Size(137, 17)
        Me.chk_ExpReactiveEnergy.TabIndex = 10
        Me.chk_ExpReactiveEnergy.Text = "Export Reactive energy"
        Me.chk_ExpReactiveEnergy.UseVisualStyleBackColor = True
        '
        'chk_ExpActiveEnergy
        '
        Me.chk_ExpActiveEnergy.AutoSize = True
        Me.chk_ExpActiveEnergy.Location = New System.Drawing.Point(160, 100)
        Me.chk_ExpActiveEnergy.Name = "chk_ExpActiveEnergy"
        Me.chk_ExpActiveEnergy.Size = New System.Drawing.Size(123, 17)
        Me.chk_ExpActiveEnergy.TabIndex = 9
        Me.chk_ExpActiveEnergy.Text = "Export active energy"
        Me.chk_ExpActiveEnergy.UseVisualStyleBackColor = True
        '
        'chk_ImpReactiveEnergy
        '
        Me.chk_ImpReactiveEnergy.AutoSize = True
        Me.chk_ImpReactiveEnergy.Location = New System.Drawing.Point(10, 120)
        Me.chk_ImpReactiveEnergy.Name = "chk_ImpReactiveEnergy"
        Me.chk_ImpReactiveEnergy.Size = New System.Drawing.Size(136, 17)
        Me.chk_ImpReactiveEnergy.TabIndex = 8
        Me.chk_ImpReactiveEnergy.Text = "Import Reactive energy"
        Me.chk_ImpReactiveEnergy.UseVisualStyleBackColor = True
        '
        'chk_ImpActiveEnergy
        '
        Me.chk_ImpActiveEnergy.AutoSize = True
        Me.chk_ImpActiveEnergy.Location = New System.Drawing.Point(10, 100)
        Me.chk_ImpActiveEnergy.Name = "chk_ImpActiveEnergy"
        Me.chk_ImpActiveEnergy.Size = New System.Drawing.Size(122, 17)
        Me.chk_ImpActiveEnergy.TabIndex = 7
        Me.chk_ImpActiveEnergy.Text = "Import active energy"
        Me.chk_ImpActiveEnergy.UseVisualStyleBackColor = True
        '
        'chk_Q
        '
        Me.chk_Q.AutoSize = True
        Me.chk_Q.Location = New System.Drawing.Point(160, 60)
        Me.chk_Q.Name = "chk_Q"
        Me.chk_Q.Size = New System.Drawing.Size(102, 17)
        Me.chk_Q.TabIndex = 6
        Me.chk_Q.Text = "Reactive Power"
        Me.chk_Q.UseVisualStyleBackColor = True
        '
        'chk_P
        '
        Me.chk_P.AutoSize = True
        Me.chk_P.Location = New System.Drawing.Point(160, 40)
        Me.chk_P.Name = "chk_P"
        Me.chk_P.Size = New System.Drawing.Size(89, 17)
        Me.chk_P.TabIndex = 5
        Me.chk_P.Text = "Active Power"
        Me.chk_P.UseVisualStyleBackColor = True
        '
        'chk_S
        '
        Me.chk_S.AutoSize = True
        Me.chk_S.Location = New System.Drawing.Point(160, 20)
        Me.chk_S.Name = "chk_S"
        Me.chk_S.Size = New System.Drawing.Size(102, 17)
        Me.chk_S.TabIndex = 4
        Me.chk_S.Text = "Apparent Power"
        Me.chk_S.UseVisualStyleBackColor = True
        '
        'chk_PowerFactor
        '
        Me.chk_PowerFactor.AutoSize = True
        Me.chk_PowerFactor.Location = New System.Drawing.Point(10, 80)
        Me.chk_PowerFactor.Name = "chk_PowerFactor"
        Me.chk_PowerFactor.Size = New System.Drawing.Size(86, 17)
        Me.chk_PowerFactor.TabIndex = 3
        Me.chk_PowerFactor.Text = "PowerFactor"
        Me.chk_PowerFactor.UseVisualStyleBackColor = True
        '
        'chk_Freq
        '
        Me.chk_Freq.AutoSize = True
        Me.chk_Freq.Location = New System.Drawing.Point(10, 60)
        Me.chk_Freq.Name = "chk_Freq"
        Me.chk_Freq.Size = New System.Drawing.Size(76, 17)
        Me.chk_Freq.TabIndex = 2
        Me.chk_Freq.Text = "Frequency"
        Me.chk_Freq.UseVisualStyleBackColor = True
        '
        'chk_Current
        '
        Me.chk_Current.AutoSize = True
        Me.chk_Current.Location = New System.Drawing.Point(10, 40)
        Me.chk_Current.Name = "chk_Current"
        Me.chk_Current.Size = New System.Drawing.Size(60, 17)
        Me.chk_Current.TabIndex = 1
        Me.chk_Current.Text = "Current"
        Me.chk_Current.UseVisualStyleBackColor = True
        '
        'chk_Voltage
        '
        Me.chk_Voltage.AutoSize = True
        Me.chk_Voltage.Location = New System.Drawing.Point(10, 20)
        Me.chk_Voltage.Name = "chk_Voltage"
        Me.chk_Voltage.Size = New System.Drawing.Size(62, 17)
        Me.chk_Voltage.TabIndex = 0
        Me.chk_Voltage.Text = "Voltage"
        Me.chk_Voltage.UseVisualStyleBackColor = True
        '
        'chk_XlsFormat
        '
        Me.chk_XlsFormat.AutoSize = True
        Me.chk_XlsFormat.Location = New System.Drawing.Point(10, 223)
        Me.chk_XlsFormat.Name = "chk_XlsFormat"
        Me.chk_XlsFormat.Size = New System.Drawing.Size(140, 17)
        Me.chk_XlsFormat.TabIndex = 1
        Me.chk_XlsFormat.Text = "Save file in XLSX format"
        Me.chk_XlsFormat.UseVisualStyleBackColor = True
        '
        'chk_CsvFormat
        '
        Me.chk_CsvFormat.AutoSize = True
        Me.chk_CsvFormat.Location = New System.Drawing.Point(10, 20)
        Me.chk_CsvFormat.Name = "chk_CsvFormat"
        Me.chk_CsvFormat.Size = New System.Drawing.Size(134, 17)
        Me.chk_CsvFormat.TabIndex = 0
        Me.chk_CsvFormat.Text = "Save file in CSV format"
        Me.chk_CsvFormat.UseVisualStyleBackColor = True
        '
        'ofd_OpenCsv
        '
        Me.ofd_OpenCsv.CheckFileExists = False
        Me.ofd_OpenCsv.FileName = "Prova"
        '
        'frm_SettingsDataOutput
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(488, 284)
        Me.Controls.Add(Me.grp_Settings)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_SettingsDataOutput"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Data output settings"
        Me.grp_Settings.ResumeLayout(False)
        Me.grp_Settings.PerformLayout()
        Me.grp_DataType.ResumeLayout(False)
        Me.grp_DataType.PerformLayout()
        Me.grp_SampleRate.ResumeLayout(False)
        Me.grp_SampleRate.PerformLayout()
        Me.grp_CsvSeparator.ResumeLayout(False)
        Me.grp_CsvSeparator.PerformLayout()
        Me.grp_CsvParameters.ResumeLayout(False)
        Me.grp_CsvParameters.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grp_Settings As System.Windows.Forms.GroupBox
    Friend WithEvents grp_CsvParameters As System.Windows.Forms.GroupBox
    Friend WithEvents chk_XlsFormat As System.Windows.Forms.CheckBox
    Friend WithEvents chk_CsvFormat As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Voltage As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Current As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Freq As System.Windows.Forms.CheckBox
    Friend WithEvents chk_PowerFactor As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Q As System.Windows.Forms.CheckBox
    Friend WithEvents chk_P As System.Windows.Forms.CheckBox
    Friend WithEvents chk_S As System.Windows.Forms.CheckBox
    Friend WithEvents chk_ImpActiveEnergy As System.Windows.Forms.CheckBox
    Friend WithEvents chk_ExpReactiveEnergy As System.Windows.Forms.CheckBox
    Friend WithEvents chk_ExpActiveEnergy As System.Windows.Forms.CheckBox
    Friend WithEvents chk_ImpReactiveEnergy As System.Windows.Forms.CheckBox
    Friend WithEvents grp_CsvSeparator As System.Windows.Forms.GroupBox
    Friend WithEvents rdo_Hashtag As System.Windows.Forms.RadioButton
    Friend WithEvents rdo_Semicolon As System.Windows.Forms.RadioButton
    Friend WithEvents rdo_Comma As System.Windows.Forms.RadioButton
    Friend WithEvents rdo_Backslash As System.Windows.Forms.RadioButton
    Friend WithEvents rdo_Slash As System.Windows.Forms.RadioButton
    Friend WithEvents lbl_Path As System.Windows.Forms.Label
    Friend WithEvents cmd_SelectPath As System.Windows.Forms.Button
    Friend WithEvents cmd_OK As System.Windows.Forms.Button
    Friend WithEvents grp_SampleRate As System.Windows.Forms.GroupBox
    Friend WithEvents rdo_Sample60Sec As System.Windows.Forms.RadioButton
    Friend WithEvents rdo_Sample10Sec As System.Windows.Forms.RadioButton
    Friend WithEvents rdo_SampleSec As System.Windows.Forms.RadioButton
    Friend WithEvents ofd_OpenCsv As System.Windows.Forms.OpenFileDialog
    Friend WithEvents grp_DataType As System.Windows.Forms.GroupBox
    Friend WithEvents rdo_RescaledFormat As System.Windows.Forms.RadioButton
    Friend WithEvents rdo_RawFormat As System.Windows.Forms.RadioButton
End Class
