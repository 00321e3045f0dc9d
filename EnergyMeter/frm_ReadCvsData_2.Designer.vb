<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_ReadCvsData_2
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
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend3 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series3 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea3 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea4 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend2 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series7 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series4 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series5 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series6 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_ReadCvsData_2))
        Me.grp_DataType = New System.Windows.Forms.GroupBox()
        Me.rdo_RescaledData = New System.Windows.Forms.RadioButton()
        Me.rdo_RawData = New System.Windows.Forms.RadioButton()
        Me.chrt_PowerFactor = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.chrt_Frequency = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.cmd_Trash = New System.Windows.Forms.PictureBox()
        Me.pct_Exit = New System.Windows.Forms.PictureBox()
        Me.pct_ReadCsvFile = New System.Windows.Forms.PictureBox()
        Me.chrt_Energy = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.ofd_CsvFile = New System.Windows.Forms.OpenFileDialog()
        Me.grp_CvsSeparator = New System.Windows.Forms.GroupBox()
        Me.rdo_Backslash = New System.Windows.Forms.RadioButton()
        Me.rdo_Slash = New System.Windows.Forms.RadioButton()
        Me.rdo_Hashtag = New System.Windows.Forms.RadioButton()
        Me.rdo_Semicolon = New System.Windows.Forms.RadioButton()
        Me.rdo_Comma = New System.Windows.Forms.RadioButton()
        Me.grp_DataType.SuspendLayout()
        CType(Me.chrt_PowerFactor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chrt_Frequency, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmd_Trash, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pct_Exit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pct_ReadCsvFile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chrt_Energy, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_CvsSeparator.SuspendLayout()
        Me.SuspendLayout()
        '
        'grp_DataType
        '
        Me.grp_DataType.Controls.Add(Me.rdo_RescaledData)
        Me.grp_DataType.Controls.Add(Me.rdo_RawData)
        Me.grp_DataType.ForeColor = System.Drawing.Color.White
        Me.grp_DataType.Location = New System.Drawing.Point(16, 703)
        Me.grp_DataType.Name = "grp_DataType"
        Me.grp_DataType.Size = New System.Drawing.Size(185, 50)
        Me.grp_DataType.TabIndex = 92
        Me.grp_DataType.TabStop = False
        Me.grp_DataType.Text = "Data type:"
        '
        'rdo_RescaledData
        '
        Me.rdo_RescaledData.AutoSize = True
        Me.rdo_RescaledData.Location = New System.Drawing.Point(87, 20)
        Me.rdo_RescaledData.Name = "rdo_RescaledData"
        Me.rdo_RescaledData.Size = New System.Drawing.Size(94, 17)
        Me.rdo_RescaledData.TabIndex = 1
        Me.rdo_RescaledData.Text = "Rescaled data"
        Me.rdo_RescaledData.UseVisualStyleBackColor = True
        '
        'rdo_RawData
        '
        Me.rdo_RawData.AutoSize = True
        Me.rdo_RawData.Location = New System.Drawing.Point(10, 20)
        Me.rdo_RawData.Name = "rdo_RawData"
        Me.rdo_RawData.Size = New System.Drawing.Size(71, 17)
        Me.rdo_RawData.TabIndex = 0
        Me.rdo_RawData.Text = "Raw data"
        Me.rdo_RawData.UseVisualStyleBackColor = True
        '
        'chrt_PowerFactor
        '
        Me.chrt_PowerFactor.BackColor = System.Drawing.Color.Black
        Me.chrt_PowerFactor.BackImageTransparentColor = System.Drawing.Color.White
        Me.chrt_PowerFactor.BackSecondaryColor = System.Drawing.Color.White
        Me.chrt_PowerFactor.BorderSkin.BackColor = System.Drawing.Color.Gainsboro
        Me.chrt_PowerFactor.BorderSkin.BackSecondaryColor = System.Drawing.Color.White
        ChartArea2.AxisX.LabelStyle.ForeColor = System.Drawing.Color.White
        ChartArea2.AxisX.LineColor = System.Drawing.Color.White
        ChartArea2.AxisX.MajorGrid.LineColor = System.Drawing.Color.White
        ChartArea2.AxisX.MajorTickMark.LineColor = System.Drawing.Color.White
        ChartArea2.AxisX.MinorGrid.LineColor = System.Drawing.Color.White
        ChartArea2.AxisX.MinorTickMark.LineColor = System.Drawing.Color.White
        ChartArea2.AxisX.ScaleBreakStyle.LineColor = System.Drawing.Color.White
        ChartArea2.AxisX.TitleForeColor = System.Drawing.Color.White
        ChartArea2.AxisY.LabelStyle.ForeColor = System.Drawing.Color.White
        ChartArea2.AxisY.LineColor = System.Drawing.Color.White
        ChartArea2.AxisY.MajorGrid.LineColor = System.Drawing.Color.White
        ChartArea2.AxisY.MajorTickMark.LineColor = System.Drawing.Color.White
        ChartArea2.AxisY.MinorGrid.LineColor = System.Drawing.Color.White
        ChartArea2.AxisY.MinorTickMark.LineColor = System.Drawing.Color.White
        ChartArea2.AxisY.TitleForeColor = System.Drawing.Color.White
        ChartArea2.BackColor = System.Drawing.Color.Black
        ChartArea2.BackSecondaryColor = System.Drawing.Color.White
        ChartArea2.BorderColor = System.Drawing.Color.White
        ChartArea2.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
        ChartArea2.CursorX.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.NotSet
        ChartArea2.InnerPlotPosition.Auto = False
        ChartArea2.InnerPlotPosition.Height = 76.58467!
        ChartArea2.InnerPlotPosition.Width = 94.0!
        ChartArea2.InnerPlotPosition.X = 6.0!
        ChartArea2.InnerPlotPosition.Y = 6.81407!
        ChartArea2.Name = "PowerFactorArea"
        Me.chrt_PowerFactor.ChartAreas.Add(ChartArea2)
        Legend3.Alignment = System.Drawing.StringAlignment.Center
        Legend3.BackColor = System.Drawing.Color.Black
        Legend3.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Bottom
        Legend3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Legend3.ForeColor = System.Drawing.Color.White
        Legend3.IsTextAutoFit = False
        Legend3.Name = "lgd_PowerFactor"
        Me.chrt_PowerFactor.Legends.Add(Legend3)
        Me.chrt_PowerFactor.Location = New System.Drawing.Point(8, 219)
        Me.chrt_PowerFactor.Name = "chrt_PowerFactor"
        Series3.BorderWidth = 2
        Series3.ChartArea = "PowerFactorArea"
        Series3.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine
        Series3.Color = System.Drawing.Color.LimeGreen
        Series3.IsXValueIndexed = True
        Series3.LabelBackColor = System.Drawing.Color.LimeGreen
        Series3.LabelForeColor = System.Drawing.Color.LimeGreen
        Series3.Legend = "lgd_PowerFactor"
        Series3.LegendText = "Power Factor"
        Series3.Name = "ser_PowerFactor"
        Series3.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Time
        Me.chrt_PowerFactor.Series.Add(Series3)
        Me.chrt_PowerFactor.Size = New System.Drawing.Size(1244, 200)
        Me.chrt_PowerFactor.TabIndex = 89
        Me.chrt_PowerFactor.Text = "Chart1"
        '
        'chrt_Frequency
        '
        Me.chrt_Frequency.BackColor = System.Drawing.Color.Black
        Me.chrt_Frequency.BackImageTransparentColor = System.Drawing.Color.White
        Me.chrt_Frequency.BackSecondaryColor = System.Drawing.Color.White
        Me.chrt_Frequency.BorderSkin.BackColor = System.Drawing.Color.Gainsboro
        Me.chrt_Frequency.BorderSkin.BackSecondaryColor = System.Drawing.Color.White
        ChartArea3.AxisX.LabelStyle.ForeColor = System.Drawing.Color.White
        ChartArea3.AxisX.LineColor = System.Drawing.Color.White
        ChartArea3.AxisX.MajorGrid.LineColor = System.Drawing.Color.White
        ChartArea3.AxisX.MajorTickMark.LineColor = System.Drawing.Color.White
        ChartArea3.AxisX.MinorGrid.LineColor = System.Drawing.Color.White
        ChartArea3.AxisX.MinorTickMark.LineColor = System.Drawing.Color.White
        ChartArea3.AxisX.ScaleBreakStyle.LineColor = System.Drawing.Color.White
        ChartArea3.AxisX.TitleForeColor = System.Drawing.Color.White
        ChartArea3.AxisY.LabelStyle.ForeColor = System.Drawing.Color.White
        ChartArea3.AxisY.LineColor = System.Drawing.Color.White
        ChartArea3.AxisY.MajorGrid.LineColor = System.Drawing.Color.White
        ChartArea3.AxisY.MajorTickMark.LineColor = System.Drawing.Color.White
        ChartArea3.AxisY.MinorGrid.LineColor = System.Drawing.Color.White
        ChartArea3.AxisY.MinorTickMark.LineColor = System.Drawing.Color.White
        ChartArea3.AxisY.TitleForeColor = System.Drawing.Color.White
        ChartArea3.BackColor = System.Drawing.Color.Black
        ChartArea3.BackSecondaryColor = System.Drawing.Color.White
        ChartArea3.BorderColor = System.Drawing.Color.White
        ChartArea3.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
        ChartArea3.CursorX.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.NotSet
        ChartArea3.InnerPlotPosition.Auto = False
        ChartArea3.InnerPlotPosition.Height = 76.58467!
        ChartArea3.InnerPlotPosition.Width = 94.0!
        ChartArea3.InnerPlotPosition.X = 6.0!
        ChartArea3.InnerPlotPosition.Y = 6.81407!
        ChartArea3.Name = "FrequencyArea"
        ChartArea3.Position.Auto = False
        ChartArea3.Position.Height = 78.9397!
        ChartArea3.Position.Width = 94.0!
        ChartArea3.Position.X = 3.0!
        ChartArea3.Position.Y = 3.0!
        Me.chrt_Frequency.ChartAreas.Add(ChartArea3)
        Legend1.Alignment = System.Drawing.StringAlignment.Center
        Legend1.BackColor = System.Drawing.Color.Black
        Legend1.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Bottom
        Legend1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Legend1.ForeColor = System.Drawing.Color.White
        Legend1.IsTextAutoFit = False
        Legend1.Name = "lgd_Frequency"
        Me.chrt_Frequency.Legends.Add(Legend1)
        Me.chrt_Frequency.Location = New System.Drawing.Point(8, 10)
        Me.chrt_Frequency.Name = "chrt_Frequency"
        Series1.BorderWidth = 2
        Series1.ChartArea = "FrequencyArea"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine
        Series1.Color = System.Drawing.Color.OrangeRed
        Series1.IsXValueIndexed = True
        Series1.LabelBackColor = System.Drawing.Color.OrangeRed
        Series1.LabelForeColor = System.Drawing.Color.OrangeRed
        Series1.Legend = "lgd_Frequency"
        Series1.LegendText = "Frequency"
        Series1.Name = "ser_Frequency"
        Series1.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Time
        Me.chrt_Frequency.Series.Add(Series1)
        Me.chrt_Frequency.Size = New System.Drawing.Size(1244, 200)
        Me.chrt_Frequency.TabIndex = 88
        Me.chrt_Frequency.Text = "Chart1"
        '
        'cmd_Trash
        '
        Me.cmd_Trash.ErrorImage = Nothing
        Me.cmd_Trash.Image = My.Resources.Resources.trash
        Me.cmd_Trash.Location = New System.Drawing.Point(1024, 703)
        Me.cmd_Trash.Name = "cmd_Trash"
        Me.cmd_Trash.Size = New System.Drawing.Size(48, 48)
        Me.cmd_Trash.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.cmd_Trash.TabIndex = 94
        Me.cmd_Trash.TabStop = False
        '
        'pct_Exit
        '
        Me.pct_Exit.ErrorImage = Nothing
        Me.pct_Exit.Image = My.Resources.Resources._exit
        Me.pct_Exit.Location = New System.Drawing.Point(1184, 703)
        Me.pct_Exit.Name = "pct_Exit"
        Me.pct_Exit.Size = New System.Drawing.Size(48, 48)
        Me.pct_Exit.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pct_Exit.TabIndex = 91
        Me.pct_Exit.TabStop = False
        '
        'pct_ReadCsvFile
        '
        Me.pct_ReadCsvFile.ErrorImage = Nothing
        Me.pct_ReadCsvFile.Image = My.Resources.Resources.open_file_icon
        Me.pct_ReadCsvFile.Location = New System.Drawing.Point(1104, 703)
        Me.pct_ReadCsvFile.Name = "pct_ReadCsvFile"
        Me.pct_ReadCsvFile.Size = New System.Drawing.Size(48, 48)
        Me.pct_ReadCsvFile.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pct_ReadCsvFile.TabIndex = 90
        Me.pct_ReadCsvFile.TabStop = False
        '
        'chrt_Energy
        '
        Me.chrt_Energy.BackColor = System.Drawing.Color.Black
        Me.chrt_Energy.BackImageTransparentColor = System.Drawing.Color.White
        Me.chrt_Energy.BackSecondaryColor = System.Drawing.Color.White
        Me.chrt_Energy.BorderSkin.BackColor = System.Drawing.Color.Gainsboro
        Me.chrt_Energy.BorderSkin.BackSecondaryColor = System.Drawing.Color.White
        ChartArea1.AxisX.IsLabelAutoFit = False
        ChartArea1.AxisX.LabelStyle.ForeColor = System.Drawing.Color.White
        ChartArea1.AxisX.LineColor = System.Drawing.Color.White
        ChartArea1.AxisX.MajorGrid.LineColor = System.Drawing.Color.White
        ChartArea1.AxisX.MajorTickMark.LineColor = System.Drawing.Color.White
        ChartArea1.AxisX.MinorGrid.LineColor = System.Drawing.Color.White
        ChartArea1.AxisX.MinorTickMark.LineColor = System.Drawing.Color.White
        ChartArea1.AxisX.ScaleBreakStyle.LineColor = System.Drawing.Color.White
        ChartArea1.AxisX.TitleForeColor = System.Drawing.Color.White
        ChartArea1.AxisY.LabelStyle.ForeColor = System.Drawing.Color.White
        ChartArea1.AxisY.LineColor = System.Drawing.Color.White
        ChartArea1.AxisY.MajorGrid.LineColor = System.Drawing.Color.White
        ChartArea1.AxisY.MajorTickMark.LineColor = System.Drawing.Color.White
        ChartArea1.AxisY.MinorGrid.LineColor = System.Drawing.Color.White
        ChartArea1.AxisY.MinorTickMark.LineColor = System.Drawing.Color.White
        ChartArea1.AxisY.TitleForeColor = System.Drawing.Color.White
        ChartArea1.BackColor = System.Drawing.Color.Black
        ChartArea1.BackSecondaryColor = System.Drawing.Color.White
        ChartArea1.BorderColor = System.Drawing.Color.White
        ChartArea1.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
        ChartArea1.CursorX.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.NotSet
        ChartArea1.Name = "ChartArea1"
        Me.chrt_Energy.ChartAreas.Add(ChartArea1)
        Legend2.Alignment = System.Drawing.StringAlignment.Center
        Legend2.BackColor = System.Drawing.Color.Black
        Legend2.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Bottom
        Legend2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Legend2.ForeColor = System.Drawing.Color.White
        Legend2.IsTextAutoFit = False
        Legend2.Name = "lgd_Energy"
        Me.chrt_Energy.Legends.Add(Legend2)
        Me.chrt_Energy.Location = New System.Drawing.Point(8, 425)
        Me.chrt_Energy.Name = "chrt_Energy"
        Series7.BackImageTransparentColor = System.Drawing.Color.White
        Series7.BackSecondaryColor = System.Drawing.Color.White
        Series7.BorderWidth = 2
        Series7.ChartArea = "ChartArea1"
        Series7.Color = System.Drawing.Color.Red
        Series7.LabelBackColor = System.Drawing.Color.Red
        Series7.Legend = "lgd_Energy"
        Series7.LegendText = "Import Active Energy"
        Series7.Name = "ser_ImportActiveEnergy"
        Series4.BorderWidth = 2
        Series4.ChartArea = "ChartArea1"
        Series4.Color = System.Drawing.Color.Fuchsia
        Series4.LabelForeColor = System.Drawing.Color.Fuchsia
        Series4.Legend = "lgd_Energy"
        Series4.LegendText = "Export Active Energy"
        Series4.Name = "ser_ExportActiveEnergy"
        Series5.BorderWidth = 2
        Series5.ChartArea = "ChartArea1"
        Series5.Color = System.Drawing.Color.Aqua
        Series5.LabelForeColor = System.Drawing.Color.Aqua
        Series5.Legend = "lgd_Energy"
        Series5.LegendText = "Import Reactive Energy"
        Series5.Name = "ser_ImportReactiveEnergy"
        Series6.ChartArea = "ChartArea1"
        Series6.Color = System.Drawing.Color.Yellow
        Series6.LabelForeColor = System.Drawing.Color.Yellow
        Series6.Legend = "lgd_Energy"
        Series6.LegendText = "Export Reactive Energy"
        Series6.Name = "ser_ExportReactiveEnergy"
        Me.chrt_Energy.Series.Add(Series7)
        Me.chrt_Energy.Series.Add(Series4)
        Me.chrt_Energy.Series.Add(Series5)
        Me.chrt_Energy.Series.Add(Series6)
        Me.chrt_Energy.Size = New System.Drawing.Size(1244, 272)
        Me.chrt_Energy.TabIndex = 95
        Me.chrt_Energy.Text = "Chart1"
        '
        'ofd_CsvFile
        '
        Me.ofd_CsvFile.FileName = "file.csv"
        '
        'grp_CvsSeparator
        '
        Me.grp_CvsSeparator.Controls.Add(Me.rdo_Backslash)
        Me.grp_CvsSeparator.Controls.Add(Me.rdo_Slash)
        Me.grp_CvsSeparator.Controls.Add(Me.rdo_Hashtag)
        Me.grp_CvsSeparator.Controls.Add(Me.rdo_Semicolon)
        Me.grp_CvsSeparator.Controls.Add(Me.rdo_Comma)
        Me.grp_CvsSeparator.ForeColor = System.Drawing.Color.White
        Me.grp_CvsSeparator.Location = New System.Drawing.Point(207, 703)
        Me.grp_CvsSeparator.Name = "grp_CvsSeparator"
        Me.grp_CvsSeparator.Size = New System.Drawing.Size(441, 50)
        Me.grp_CvsSeparator.TabIndex = 96
        Me.grp_CvsSeparator.TabStop = False
        Me.grp_CvsSeparator.Text = "CVS file separators:"
        '
        'rdo_Backslash
        '
        Me.rdo_Backslash.AutoSize = True
        Me.rdo_Backslash.Location = New System.Drawing.Point(342, 20)
        Me.rdo_Backslash.Name = "rdo_Backslash"
        Me.rdo_Backslash.Size = New System.Drawing.Size(92, 17)
        Me.rdo_Backslash.TabIndex = 5
        Me.rdo_Backslash.Text = "Backslash ""\"""
        Me.rdo_Backslash.UseVisualStyleBackColor = True
        '
        'rdo_Slash
        '
        Me.rdo_Slash.AutoSize = True
        Me.rdo_Slash.Location = New System.Drawing.Point(270, 20)
        Me.rdo_Slash.Name = "rdo_Slash"
        Me.rdo_Slash.Size = New System.Drawing.Size(69, 17)
        Me.rdo_Slash.TabIndex = 4
        Me.rdo_Slash.Text = "Slash ""/"""
        Me.rdo_Slash.UseVisualStyleBackColor = True
        '
        'rdo_Hashtag
        '
        Me.rdo_Hashtag.AutoSize = True
        Me.rdo_Hashtag.Location = New System.Drawing.Point(182, 20)
        Me.rdo_Hashtag.Name = "rdo_Hashtag"
        Me.rdo_Hashtag.Size = New System.Drawing.Size(85, 17)
        Me.rdo_Hashtag.TabIndex = 3
        Me.rdo_Hashtag.Text = "Hashtag ""#"""
        Me.rdo_Hashtag.UseVisualStyleBackColor = True
        '
        'rdo_Semicolon
        '
        Me.rdo_Semicolon.AutoSize = True
        Me.rdo_Semicolon.Location = New System.Drawing.Point(90, 20)
        Me.rdo_Semicolon.Name = "rdo_Semicolon"
        Me.rdo_Semicolon.Size = New System.Drawing.Size(90, 17)
        Me.rdo_Semicolon.TabIndex = 2
        Me.rdo_Semicolon.Text = "Semicolon "";"""
        Me.rdo_Semicolon.UseVisualStyleBackColor = True
        '
        'rdo_Comma
        '
        Me.rdo_Comma.AutoSize = True
        Me.rdo_Comma.Location = New System.Drawing.Point(10, 20)
        Me.rdo_Comma.Name = "rdo_Comma"
        Me.rdo_Comma.Size = New System.Drawing.Size(76, 17)
        Me.rdo_Comma.TabIndex = 1
        Me.rdo_Comma.Text = "Comma "","""
        Me.rdo_Comma.UseVisualStyleBackColor = True
        '
        'frm_ReadCvsData_2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(1268, 766)
        Me.Controls.Add(Me.grp_CvsSeparator)
        Me.Controls.Add(Me.chrt_Energy)
        Me.Controls.Add(Me.cmd_Trash)
        Me.Controls.Add(Me.grp_DataType)
        Me.Controls.Add(Me.pct_Exit)
        Me.Controls.Add(Me.pct_ReadCsvFile)
        Me.Controls.Add(Me.chrt_PowerFactor)
        Me.Controls.Add(Me.chrt_Frequency)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_ReadCvsData_2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "View Frequency, Power Factor and Energy daily Graph"
        Me.grp_DataType.ResumeLayout(False)
        Me.grp_DataType.PerformLayout()
        CType(Me.chrt_PowerFactor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chrt_Frequency, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmd_Trash, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pct_Exit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pct_ReadCsvFile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chrt_Energy, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_CvsSeparator.ResumeLayout(False)
        Me.grp_CvsSeparator.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmd_Trash As System.Windows.Forms.PictureBox
    Friend WithEvents grp_DataType As System.Windows.Forms.GroupBox
    Friend WithEvents rdo_RescaledData As System.Windows.Forms.RadioButton
    Friend WithEvents rdo_RawData As System.Windows.Forms.RadioButton
    Friend WithEvents pct_Exit As System.Windows.Forms.PictureBox
    Friend WithEvents pct_ReadCsvFile As System.Windows.Forms.PictureBox
    Friend WithEvents chrt_PowerFactor As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents chrt_Frequency As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents chrt_Energy As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents ofd_CsvFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents grp_CvsSeparator As System.Windows.Forms.GroupBox
    Friend WithEvents rdo_Backslash As System.Windows.Forms.RadioButton
    Friend WithEvents rdo_Slash As System.Windows.Forms.RadioButton
    Friend WithEvents rdo_Hashtag As System.Windows.Forms.RadioButton
    Friend WithEvents rdo_Semicolon As System.Windows.Forms.RadioButton
    Friend WithEvents rdo_Comma As System.Windows.Forms.RadioButton

End Class
