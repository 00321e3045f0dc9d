Partial Class frm_EnergyMeter
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ChartArea4 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_EnergyMeter))
        Dim Legend4 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series3 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series4 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend2 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series5 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend3 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series6 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea3 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend5 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series7 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series8 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series9 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Me.tab_SelectDevice = New System.Windows.Forms.TabControl()
        Me.tab_MCP39F511 = New System.Windows.Forms.TabPage()
        Me.Tab_SelectActionMCP39F511 = New System.Windows.Forms.TabControl()
        Me.tab_Registers = New System.Windows.Forms.TabPage()
        Me.grp_MaxMin = New System.Windows.Forms.GroupBox()
        Me.cmd_ResetMinMax = New System.Windows.Forms.Button()
        Me.cmd_WriteMinMaxReg = New System.Windows.Forms.Button()
        Me.cmd_ReadMinMaxReg = New System.Windows.Forms.Button()
        Me.Lbl_MinMax2Read = New System.Windows.Forms.Label()
        Me.Lbl_MinMax1Read = New System.Windows.Forms.Label()
        Me.lbl_Max = New System.Windows.Forms.Label()
        Me.lbl_Min = New System.Windows.Forms.Label()
        Me.txt_Max2 = New System.Windows.Forms.TextBox()
        Me.txt_Max1 = New System.Windows.Forms.TextBox()
        Me.lbl_MinMax2Type = New System.Windows.Forms.Label()
        Me.txt_Min2 = New System.Windows.Forms.TextBox()
        Me.lbl_MinMax1Type = New System.Windows.Forms.Label()
        Me.txt_Min1 = New System.Windows.Forms.TextBox()
        Me.chk_MinMax2 = New System.Windows.Forms.CheckBox()
        Me.lbl_MinMax2 = New System.Windows.Forms.Label()
        Me.cmb_MaxMin2SelectRegister = New System.Windows.Forms.ComboBox()
        Me.chk_MinMax1 = New System.Windows.Forms.CheckBox()
        Me.lbl_MinMax1 = New System.Windows.Forms.Label()
        Me.cmb_MaxMin1SelectRegister = New System.Windows.Forms.ComboBox()
        Me.grp_RegistersTable = New System.Windows.Forms.GroupBox()
        Me.cmd_WriteAll = New System.Windows.Forms.Button()
        Me.cmd_ReadAllRegisters = New System.Windows.Forms.Button()
        Me.dgv_AllRegisters = New System.Windows.Forms.DataGridView()
        Me.col_Address = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_RegType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_DataType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_Value = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_RegisterName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmd_FactoryParameters = New System.Windows.Forms.Button()
        Me.grp_DesignConfigurationRegisters = New System.Windows.Forms.GroupBox()
        Me.chk_NoLoadThreshold = New System.Windows.Forms.CheckBox()
        Me.grp_EventConfigurationRegister = New System.Windows.Forms.GroupBox()
        Me.cmd_SetEventTheshold = New System.Windows.Forms.Button()
        Me.chk_OvertempPin2 = New System.Windows.Forms.CheckBox()
        Me.chk_OvertempPin1 = New System.Windows.Forms.CheckBox()
        Me.chk_OvertempCl = New System.Windows.Forms.CheckBox()
        Me.chk_OvertempLa = New System.Windows.Forms.CheckBox()
        Me.chk_OvertempTst = New System.Windows.Forms.CheckBox()
        Me.chk_OverpowPin2 = New System.Windows.Forms.CheckBox()
        Me.chk_OvercurPin2 = New System.Windows.Forms.CheckBox()
        Me.chk_VsurPin2 = New System.Windows.Forms.CheckBox()
        Me.chk_VsagPin2 = New System.Windows.Forms.CheckBox()
        Me.chk_OverpowPin1 = New System.Windows.Forms.CheckBox()
        Me.chk_OvercurPin1 = New System.Windows.Forms.CheckBox()
        Me.chk_VsurPin1 = New System.Windows.Forms.CheckBox()
        Me.chk_VsagPin1 = New System.Windows.Forms.CheckBox()
        Me.chk_OverpowCl = New System.Windows.Forms.CheckBox()
        Me.chk_OvercurCl = New System.Windows.Forms.CheckBox()
        Me.chk_VsurCl = New System.Windows.Forms.CheckBox()
        Me.chk_VsagCl = New System.Windows.Forms.CheckBox()
        Me.chk_VsurLa = New System.Windows.Forms.CheckBox()
        Me.chk_VsagLa = New System.Windows.Forms.CheckBox()
        Me.chk_OverpowLa = New System.Windows.Forms.CheckBox()
        Me.chk_OvercurLa = New System.Windows.Forms.CheckBox()
        Me.chk_VsurTst = New System.Windows.Forms.CheckBox()
        Me.chk_VsagTst = New System.Windows.Forms.CheckBox()
        Me.chk_OverpowTst = New System.Windows.Forms.CheckBox()
        Me.chk_OvercurTst = New System.Windows.Forms.CheckBox()
        Me.txt_NoLoadThreshold = New System.Windows.Forms.TextBox()
        Me.lbl_NoLoadThreshold = New System.Windows.Forms.Label()
        Me.grp_RangeRegister = New System.Windows.Forms.GroupBox()
        Me.lbl_VoltageRange = New System.Windows.Forms.Label()
        Me.txt_VoltageRange = New System.Windows.Forms.TextBox()
        Me.lbl_CurrentRange = New System.Windows.Forms.Label()
        Me.txt_CurrentRange = New System.Windows.Forms.TextBox()
        Me.lbl_PowerRange = New System.Windows.Forms.Label()
        Me.txt_PowerRange = New System.Windows.Forms.TextBox()
        Me.chk_Range = New System.Windows.Forms.CheckBox()
        Me.txt_Range = New System.Windows.Forms.TextBox()
        Me.lbl_Range = New System.Windows.Forms.Label()
        Me.cmd_ReadDesignConfigurationRegisters = New System.Windows.Forms.Button()
        Me.cmd_WriteDesignConfigurationRegisters = New System.Windows.Forms.Button()
        Me.grp_SystemConfigurationRegister = New System.Windows.Forms.GroupBox()
        Me.chk_VrefCal = New System.Windows.Forms.CheckBox()
        Me.txt_VrefCal = New System.Windows.Forms.TextBox()
        Me.lbl_VrefCal = New System.Windows.Forms.Label()
        Me.grp_SystemConfigurationComboBoxes = New System.Windows.Forms.GroupBox()
        Me.lbl_PgaCh1 = New System.Windows.Forms.Label()
        Me.cmb_PgaCh1 = New System.Windows.Forms.ComboBox()
        Me.lbl_PgaCh0 = New System.Windows.Forms.Label()
        Me.cmb_PgaCh0 = New System.Windows.Forms.ComboBox()
        Me.lbl_UartSpeed = New System.Windows.Forms.Label()
        Me.cmb_UartSpeed = New System.Windows.Forms.ComboBox()
        Me.lbl_AdcReset = New System.Windows.Forms.Label()
        Me.cmb_AdcReset = New System.Windows.Forms.ComboBox()
        Me.lbl_AdcShutdown = New System.Windows.Forms.Label()
        Me.cmb_AdcShutdown = New System.Windows.Forms.ComboBox()
        Me.chk_ZcdInv = New System.Windows.Forms.CheckBox()
        Me.chk_ZcdPuls = New System.Windows.Forms.CheckBox()
        Me.chk_ZcdDisable = New System.Windows.Forms.CheckBox()
        Me.chk_SingleWire = New System.Windows.Forms.CheckBox()
        Me.chk_TempComp = New System.Windows.Forms.CheckBox()
        Me.chk_VrefExt = New System.Windows.Forms.CheckBox()
        Me.chk_AccumulationIntervalParameter = New System.Windows.Forms.CheckBox()
        Me.txt_AccumulationIntervalParameter = New System.Windows.Forms.TextBox()
        Me.lbl_AccumulationIntervalParameter = New System.Windows.Forms.Label()
        Me.chk_LineFrequencyReference = New System.Windows.Forms.CheckBox()
        Me.txt_LineFrequencyReference = New System.Windows.Forms.TextBox()
        Me.lbl_LineFrequencyReference = New System.Windows.Forms.Label()
        Me.chk_CalibrationPowerReactive = New System.Windows.Forms.CheckBox()
        Me.chk_CalibrationPowerActive = New System.Windows.Forms.CheckBox()
        Me.chk_CalibrationVoltage = New System.Windows.Forms.CheckBox()
        Me.chk_CalibrationCurrent = New System.Windows.Forms.CheckBox()
        Me.txt_CalibrationPowerReactive = New System.Windows.Forms.TextBox()
        Me.lbl_CalibrationPowerReactive = New System.Windows.Forms.Label()
        Me.txt_CalibrationPowerActive = New System.Windows.Forms.TextBox()
        Me.lbl_CalibrationPowerActive = New System.Windows.Forms.Label()
        Me.txt_CalibrationVoltage = New System.Windows.Forms.TextBox()
        Me.lbl_CalibrationVoltage = New System.Windows.Forms.Label()
        Me.txt_CalibrationCurrent = New System.Windows.Forms.TextBox()
        Me.lbl_CalibrationCurrent = New System.Windows.Forms.Label()
        Me.grp_CalibrationRegisters = New System.Windows.Forms.GroupBox()
        Me.cmd_ReadCalibrationRegisters = New System.Windows.Forms.Button()
        Me.cmd_WriteCalibrationRegisters = New System.Windows.Forms.Button()
        Me.chk_ApparentPowerDivisor = New System.Windows.Forms.CheckBox()
        Me.chk_PhaseCompensation = New System.Windows.Forms.CheckBox()
        Me.txt_ApparentPowerDivisor = New System.Windows.Forms.TextBox()
        Me.lbl_ApparentPowerDivisor = New System.Windows.Forms.Label()
        Me.txt_PhaseCompensation = New System.Windows.Forms.TextBox()
        Me.lbl_PhaseCompensation = New System.Windows.Forms.Label()
        Me.chk_DcOffsetCurrent = New System.Windows.Forms.CheckBox()
        Me.chk_OffsetReactivePower = New System.Windows.Forms.CheckBox()
        Me.chk_OffsetActivePower = New System.Windows.Forms.CheckBox()
        Me.chk_OffsetCurrentRMS = New System.Windows.Forms.CheckBox()
        Me.chk_GainReactivePower = New System.Windows.Forms.CheckBox()
        Me.chk_GainActivePower = New System.Windows.Forms.CheckBox()
        Me.chk_GainVoltageRMS = New System.Windows.Forms.CheckBox()
        Me.chk_GainCurrentRMS = New System.Windows.Forms.CheckBox()
        Me.txt_DcOffsetCurrent = New System.Windows.Forms.TextBox()
        Me.lbl_DcOffsetCurrent = New System.Windows.Forms.Label()
        Me.txt_OffsetReactivePower = New System.Windows.Forms.TextBox()
        Me.lbl_OffsetReactivePower = New System.Windows.Forms.Label()
        Me.txt_OffsetActivePower = New System.Windows.Forms.TextBox()
        Me.lbl_OffsetActivePower = New System.Windows.Forms.Label()
        Me.txt_OffsetCurrentRMS = New System.Windows.Forms.TextBox()
        Me.lbl_OffsetCurrentRMS = New System.Windows.Forms.Label()
        Me.txt_GainReactivePower = New System.Windows.Forms.TextBox()
        Me.lbl_GainReactivePower = New System.Windows.Forms.Label()
        Me.txt_GainActivePower = New System.Windows.Forms.TextBox()
        Me.lbl_GainActivePower = New System.Windows.Forms.Label()
        Me.txt_GainVoltageRMS = New System.Windows.Forms.TextBox()
        Me.lbl_GainVoltageRMS = New System.Windows.Forms.Label()
        Me.txt_GainCurrentRMS = New System.Windows.Forms.TextBox()
        Me.lbl_GainCurrentRMS = New System.Windows.Forms.Label()
        Me.grp_OutputRegisters = New System.Windows.Forms.GroupBox()
        Me.cmd_SetDecimals = New System.Windows.Forms.Button()
        Me.cmd_StopReadReg = New System.Windows.Forms.Button()
        Me.cmd_StartReadReg = New System.Windows.Forms.Button()
        Me.grp_SystemStatusRegister = New System.Windows.Forms.GroupBox()
        Me.lbl_Event2 = New System.Windows.Forms.Label()
        Me.pct_Event2 = New System.Windows.Forms.PictureBox()
        Me.lbl_Event1 = New System.Windows.Forms.Label()
        Me.pct_Event1 = New System.Windows.Forms.PictureBox()
        Me.lbl_Overtemp = New System.Windows.Forms.Label()
        Me.pct_Overtemp = New System.Windows.Forms.PictureBox()
        Me.lbl_SignPr = New System.Windows.Forms.Label()
        Me.pct_SignPr = New System.Windows.Forms.PictureBox()
        Me.lbl_SignPa = New System.Windows.Forms.Label()
        Me.lbl_Overpow = New System.Windows.Forms.Label()
        Me.lbl_Overcur = New System.Windows.Forms.Label()
        Me.lbl_Vsurge = New System.Windows.Forms.Label()
        Me.lbl_Vsag = New System.Windows.Forms.Label()
        Me.pct_SignPa = New System.Windows.Forms.PictureBox()
        Me.pct_Overpow = New System.Windows.Forms.PictureBox()
        Me.pct_Overcur = New System.Windows.Forms.PictureBox()
        Me.pct_Vsurge = New System.Windows.Forms.PictureBox()
        Me.pct_Vsag = New System.Windows.Forms.PictureBox()
        Me.cmd_StopAndResetEnergyAccumulation = New System.Windows.Forms.Button()
        Me.lbl_ExportReactiveEnergy = New System.Windows.Forms.Label()
        Me.cmd_StartEnergyAccumulation = New System.Windows.Forms.Button()
        Me.txt_ExportReactiveEnergy = New System.Windows.Forms.TextBox()
        Me.lbl_ImportReactiveEnergy = New System.Windows.Forms.Label()
        Me.txt_ImportReactiveEnergy = New System.Windows.Forms.TextBox()
        Me.lbl_ExportActiveEnergy = New System.Windows.Forms.Label()
        Me.txt_ExportActiveEnergy = New System.Windows.Forms.TextBox()
        Me.lbl_ImportActiveEnergy = New System.Windows.Forms.Label()
        Me.txt_ImportActiveEnergy = New System.Windows.Forms.TextBox()
        Me.lbl_Q = New System.Windows.Forms.Label()
        Me.txt_Q = New System.Windows.Forms.TextBox()
        Me.lbl_P = New System.Windows.Forms.Label()
        Me.txt_P = New System.Windows.Forms.TextBox()
        Me.lbl_S = New System.Windows.Forms.Label()
        Me.txt_S = New System.Windows.Forms.TextBox()
        Me.lbl_PF = New System.Windows.Forms.Label()
        Me.txt_PF = New System.Windows.Forms.TextBox()
        Me.lbl_Freq = New System.Windows.Forms.Label()
        Me.txt_Freq = New System.Windows.Forms.TextBox()
        Me.lbl_Irms = New System.Windows.Forms.Label()
        Me.txt_Irms = New System.Windows.Forms.TextBox()
        Me.lbl_Vrms = New System.Windows.Forms.Label()
        Me.txt_Vrms = New System.Windows.Forms.TextBox()
        Me.tab_MCP39F511_Graph = New System.Windows.Forms.TabPage()
        Me.grp_Energy = New System.Windows.Forms.GroupBox()
        Me.chrt_Energy = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.grp_Measure = New System.Windows.Forms.GroupBox()
        Me.pct_RecallCsvData2 = New System.Windows.Forms.PictureBox()
        Me.pct_Trash = New System.Windows.Forms.PictureBox()
        Me.pct_RecallCsvData = New System.Windows.Forms.PictureBox()
        Me.lbl_ReactivePower = New System.Windows.Forms.Label()
        Me.lbl_ActivePower = New System.Windows.Forms.Label()
        Me.lbl_ApparentPower = New System.Windows.Forms.Label()
        Me.lbl_PowerFactor = New System.Windows.Forms.Label()
        Me.lbl_Frequency = New System.Windows.Forms.Label()
        Me.lbl_CurrentRms = New System.Windows.Forms.Label()
        Me.lbl_VoltageRms = New System.Windows.Forms.Label()
        Me.pct_SettingsData = New System.Windows.Forms.PictureBox()
        Me.lbl_Sm = New System.Windows.Forms.Label()
        Me.lbl_Pm = New System.Windows.Forms.Label()
        Me.lbl_Qm = New System.Windows.Forms.Label()
        Me.pct_StopReadData = New System.Windows.Forms.PictureBox()
        Me.pct_StartReadData = New System.Windows.Forms.PictureBox()
        Me.lbl_Q2 = New System.Windows.Forms.Label()
        Me.lbl_P2 = New System.Windows.Forms.Label()
        Me.lbl_S2 = New System.Windows.Forms.Label()
        Me.lbl_Fm = New System.Windows.Forms.Label()
        Me.lbl_Am = New System.Windows.Forms.Label()
        Me.lbl_Vm = New System.Windows.Forms.Label()
        Me.lbl_PF2 = New System.Windows.Forms.Label()
        Me.lbl_req = New System.Windows.Forms.Label()
        Me.lbl_F = New System.Windows.Forms.Label()
        Me.lbl_rms2 = New System.Windows.Forms.Label()
        Me.lbl_I = New System.Windows.Forms.Label()
        Me.lbl_rms = New System.Windows.Forms.Label()
        Me.lbl_V = New System.Windows.Forms.Label()
        Me.grp_VoltageCurrentPower = New System.Windows.Forms.GroupBox()
        Me.chrt_Voltage = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.chrt_Current = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.chrt_Power = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.mnu_EnergyMeter = New System.Windows.Forms.MenuStrip()
        Me.mnu_File = New System.Windows.Forms.ToolStripMenuItem()
        Me.smnu_OpenFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.smnu_SaveFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.smnu_SaveAsFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.smnu_Separator = New System.Windows.Forms.ToolStripSeparator()
        Me.smnu_Exit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_Communications = New System.Windows.Forms.ToolStripMenuItem()
        Me.smnu_OpenCommunication = New System.Windows.Forms.ToolStripMenuItem()
        Me.smnu_CloseCommunication = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmr_ReadOutputRegister = New System.Windows.Forms.Timer(Me.components)
        Me.sfd_Save_Project = New System.Windows.Forms.SaveFileDialog()
        Me.tmr_ReadRegistersForGraph = New System.Windows.Forms.Timer(Me.components)
        Me.ofd_Open_Project = New System.Windows.Forms.OpenFileDialog()
        Me.tmr_SaveTick = New System.Windows.Forms.Timer(Me.components)
        Me.tab_SelectDevice.SuspendLayout()
        Me.tab_MCP39F511.SuspendLayout()
        Me.Tab_SelectActionMCP39F511.SuspendLayout()
        Me.tab_Registers.SuspendLayout()
        Me.grp_MaxMin.SuspendLayout()
        Me.grp_RegistersTable.SuspendLayout()
        CType(Me.dgv_AllRegisters, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_DesignConfigurationRegisters.SuspendLayout()
        Me.grp_EventConfigurationRegister.SuspendLayout()
        Me.grp_RangeRegister.SuspendLayout()
        Me.grp_SystemConfigurationRegister.SuspendLayout()
        Me.grp_SystemConfigurationComboBoxes.SuspendLayout()
        Me.grp_CalibrationRegisters.SuspendLayout()
        Me.grp_OutputRegisters.SuspendLayout()
        Me.grp_SystemStatusRegister.SuspendLayout()
        CType(Me.pct_Event2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pct_Event1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pct_Overtemp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pct_SignPr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pct_SignPa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pct_Overpow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pct_Overcur, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pct_Vsurge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pct_Vsag, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tab_MCP39F511_Graph.SuspendLayout()
        Me.grp_Energy.SuspendLayout()
        CType(Me.chrt_Energy, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_Measure.SuspendLayout()
        CType(Me.pct_RecallCsvData2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pct_Trash, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pct_RecallCsvData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pct_SettingsData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pct_StopReadData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pct_StartReadData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_VoltageCurrentPower.SuspendLayout()
        CType(Me.chrt_Voltage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chrt_Current, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chrt_Power, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mnu_EnergyMeter.SuspendLayout()
        Me.SuspendLayout()
        '
        'tab_SelectDevice
        '
        Me.tab_SelectDevice.Controls.Add(Me.tab_MCP39F511)
        Me.tab_SelectDevice.Location = New System.Drawing.Point(8, 27)
        Me.tab_SelectDevice.Name = "tab_SelectDevice"
        Me.tab_SelectDevice.SelectedIndex = 0
        Me.tab_SelectDevice.Size = New System.Drawing.Size(1280, 763)
        Me.tab_SelectDevice.TabIndex = 0
        '
        'tab_MCP39F511
        '
        Me.tab_MCP39F511.BackColor = System.Drawing.Color.LightGray
        Me.tab_MCP39F511.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.tab_MCP39F511.Controls.Add(Me.Tab_SelectActionMCP39F511)
        Me.tab_MCP39F511.Location = New System.Drawing.Point(4, 22)
        Me.tab_MCP39F511.Name = "tab_MCP39F511"
        Me.tab_MCP39F511.Padding = New System.Windows.Forms.Padding(3)
        Me.tab_MCP39F511.Size = New System.Drawing.Size(1272, 737)
        Me.tab_MCP39F511.TabIndex = 0
        Me.tab_MCP39F511.Text = "MCP39F511"
        '
        'Tab_SelectActionMCP39F511
        '
        Me.Tab_SelectActionMCP39F511.Controls.Add(Me.tab_Registers)
        Me.Tab_SelectActionMCP39F511.Controls.Add(Me.tab_MCP39F511_Graph)
        Me.Tab_SelectActionMCP39F511.Location = New System.Drawing.Point(1, 2)
        Me.Tab_SelectActionMCP39F511.Name = "Tab_SelectActionMCP39F511"
        Me.Tab_SelectActionMCP39F511.SelectedIndex = 0
        Me.Tab_SelectActionMCP39F511.Size = New System.Drawing.Size(1262, 725)
        Me.Tab_SelectActionMCP39F511.TabIndex = 25
        '
        'tab_Registers
        '
        Me.tab_Registers.BackColor = System.Drawing.Color.LightGray
        Me.tab_Registers.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.tab_Registers.Controls.Add(Me.grp_MaxMin)
        Me.tab_Registers.Controls.Add(Me.grp_RegistersTable)
        Me.tab_Registers.Controls.Add(Me.grp_DesignConfigurationRegisters)
        Me.tab_Registers.Controls.Add(Me.grp_CalibrationRegisters)
        Me.tab_Registers.Controls.Add(Me.grp_OutputRegisters)
        Me.tab_Registers.Location = New System.Drawing.Point(4, 22)
        Me.tab_Registers.Name = "tab_Registers"
        Me.tab_Registers.Padding = New System.Windows.Forms.Padding(3)
        Me.tab_Registers.Size = New System.Drawing.Size(1254, 699)
        Me.tab_Registers.TabIndex = 0
        Me.tab_Registers.Text = "Registers"
        '
        'grp_MaxMin
        '
        Me.grp_MaxMin.Controls.Add(Me.cmd_ResetMinMax)
        Me.grp_MaxMin.Controls.Add(Me.cmd_WriteMinMaxReg)
        Me.grp_MaxMin.Controls.Add(Me.cmd_ReadMinMaxReg)
        Me.grp_MaxMin.Controls.Add(Me.Lbl_MinMax2Read)
        Me.grp_MaxMin.Controls.Add(Me.Lbl_MinMax1Read)
        Me.grp_MaxMin.Controls.Add(Me.lbl_Max)
        Me.grp_MaxMin.Controls.Add(Me.lbl_Min)
        Me.grp_MaxMin.Controls.Add(Me.txt_Max2)
        Me.grp_MaxMin.Controls.Add(Me.txt_Max1)
        Me.grp_MaxMin.Controls.Add(Me.lbl_MinMax2Type)
        Me.grp_MaxMin.Controls.Add(Me.txt_Min2)
        Me.grp_MaxMin.Controls.Add(Me.lbl_MinMax1Type)
        Me.grp_MaxMin.Controls.Add(Me.txt_Min1)
        Me.grp_MaxMin.Controls.Add(Me.chk_MinMax2)
        Me.grp_MaxMin.Controls.Add(Me.lbl_MinMax2)
        Me.grp_MaxMin.Controls.Add(Me.cmb_MaxMin2SelectRegister)
        Me.grp_MaxMin.Controls.Add(Me.chk_MinMax1)
        Me.grp_MaxMin.Controls.Add(Me.lbl_MinMax1)
        Me.grp_MaxMin.Controls.Add(Me.cmb_MaxMin1SelectRegister)
        Me.grp_MaxMin.Location = New System.Drawing.Point(516, 213)
        Me.grp_MaxMin.Name = "grp_MaxMin"
        Me.grp_MaxMin.Size = New System.Drawing.Size(302, 198)
        Me.grp_MaxMin.TabIndex = 31
        Me.grp_MaxMin.TabStop = False
        Me.grp_MaxMin.Text = "Min/Max Registers:"
        '
        'cmd_ResetMinMax
        '
        Me.cmd_ResetMinMax.Location = New System.Drawing.Point(223, 143)
        Me.cmd_ResetMinMax.Name = "cmd_ResetMinMax"
        Me.cmd_ResetMinMax.Size = New System.Drawing.Size(70, 49)
        Me.cmd_ResetMinMax.TabIndex = 110
        Me.cmd_ResetMinMax.Text = "Reset Min/Max"
        Me.cmd_ResetMinMax.UseVisualStyleBackColor = True
        '
        'cmd_WriteMinMaxReg
        '
        Me.cmd_WriteMinMaxReg.Location = New System.Drawing.Point(47, 143)
        Me.cmd_WriteMinMaxReg.Name = "cmd_WriteMinMaxReg"
        Me.cmd_WriteMinMaxReg.Size = New System.Drawing.Size(170, 23)
        Me.cmd_WriteMinMaxReg.TabIndex = 109
        Me.cmd_WriteMinMaxReg.Text = "Write Min/Max registers settings"
        Me.cmd_WriteMinMaxReg.UseVisualStyleBackColor = True
        '
        'cmd_ReadMinMaxReg
        '
        Me.cmd_ReadMinMaxReg.Location = New System.Drawing.Point(48, 169)
        Me.cmd_ReadMinMaxReg.Name = "cmd_ReadMinMaxReg"
        Me.cmd_ReadMinMaxReg.Size = New System.Drawing.Size(169, 23)
        Me.cmd_ReadMinMaxReg.TabIndex = 108
        Me.cmd_ReadMinMaxReg.Text = "Read Min/Max registers settings"
        Me.cmd_ReadMinMaxReg.UseVisualStyleBackColor = True
        '
        'Lbl_MinMax2Read
        '
        Me.Lbl_MinMax2Read.AutoSize = True
        Me.Lbl_MinMax2Read.Location = New System.Drawing.Point(223, 120)
        Me.Lbl_MinMax2Read.Name = "Lbl_MinMax2Read"
        Me.Lbl_MinMax2Read.Size = New System.Drawing.Size(58, 13)
        Me.Lbl_MinMax2Read.TabIndex = 107
        Me.Lbl_MinMax2Read.Text = "Min/Max 2"
        '
        'Lbl_MinMax1Read
        '
        Me.Lbl_MinMax1Read.AutoSize = True
        Me.Lbl_MinMax1Read.Location = New System.Drawing.Point(223, 97)
        Me.Lbl_MinMax1Read.Name = "Lbl_MinMax1Read"
        Me.Lbl_MinMax1Read.Size = New System.Drawing.Size(58, 13)
        Me.Lbl_MinMax1Read.TabIndex = 106
        Me.Lbl_MinMax1Read.Text = "Min/Max 1"
        '
        'lbl_Max
        '
        Me.lbl_Max.AutoSize = True
        Me.lbl_Max.Location = New System.Drawing.Point(162, 80)
        Me.lbl_Max.Name = "lbl_Max"
        Me.lbl_Max.Size = New System.Drawing.Size(27, 13)
        Me.lbl_Max.TabIndex = 105
        Me.lbl_Max.Text = "Max"
        '
        'lbl_Min
        '
        Me.lbl_Min.AutoSize = True
        Me.lbl_Min.Location = New System.Drawing.Point(75, 79)
        Me.lbl_Min.Name = "lbl_Min"
        Me.lbl_Min.Size = New System.Drawing.Size(24, 13)
        Me.lbl_Min.TabIndex = 104
        Me.lbl_Min.Text = "Min"
        '
        'txt_Max2
        '
        Me.txt_Max2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txt_Max2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_Max2.Location = New System.Drawing.Point(137, 118)
        Me.txt_Max2.MaxLength = 7
        Me.txt_Max2.Name = "txt_Max2"
        Me.txt_Max2.ReadOnly = True
        Me.txt_Max2.Size = New System.Drawing.Size(80, 20)
        Me.txt_Max2.TabIndex = 102
        Me.txt_Max2.Text = "xxx.xxx"
        Me.txt_Max2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_Max1
        '
        Me.txt_Max1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txt_Max1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_Max1.Location = New System.Drawing.Point(137, 95)
        Me.txt_Max1.MaxLength = 7
        Me.txt_Max1.Name = "txt_Max1"
        Me.txt_Max1.ReadOnly = True
        Me.txt_Max1.Size = New System.Drawing.Size(80, 20)
        Me.txt_Max1.TabIndex = 100
        Me.txt_Max1.Text = "xxx.xxx"
        Me.txt_Max1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_MinMax2Type
        '
        Me.lbl_MinMax2Type.AutoSize = True
        Me.lbl_MinMax2Type.Location = New System.Drawing.Point(8, 120)
        Me.lbl_MinMax2Type.Name = "lbl_MinMax2Type"
        Me.lbl_MinMax2Type.Size = New System.Drawing.Size(33, 13)
        Me.lbl_MinMax2Type.TabIndex = 99
        Me.lbl_MinMax2Type.Text = "Vrms:"
        '
        'txt_Min2
        '
        Me.txt_Min2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txt_Min2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_Min2.Location = New System.Drawing.Point(47, 118)
        Me.txt_Min2.MaxLength = 7
        Me.txt_Min2.Name = "txt_Min2"
        Me.txt_Min2.ReadOnly = True
        Me.txt_Min2.Size = New System.Drawing.Size(80, 20)
        Me.txt_Min2.TabIndex = 98
        Me.txt_Min2.Text = "xxx.xxx"
        Me.txt_Min2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_MinMax1Type
        '
        Me.lbl_MinMax1Type.AutoSize = True
        Me.lbl_MinMax1Type.Location = New System.Drawing.Point(8, 97)
        Me.lbl_MinMax1Type.Name = "lbl_MinMax1Type"
        Me.lbl_MinMax1Type.Size = New System.Drawing.Size(33, 13)
        Me.lbl_MinMax1Type.TabIndex = 97
        Me.lbl_MinMax1Type.Text = "Vrms:"
        '
        'txt_Min1
        '
        Me.txt_Min1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txt_Min1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_Min1.Location = New System.Drawing.Point(47, 95)
        Me.txt_Min1.MaxLength = 7
        Me.txt_Min1.Name = "txt_Min1"
        Me.txt_Min1.ReadOnly = True
        Me.txt_Min1.Size = New System.Drawing.Size(80, 20)
        Me.txt_Min1.TabIndex = 96
        Me.txt_Min1.Text = "xxx.xxx"
        Me.txt_Min1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chk_MinMax2
        '
        Me.chk_MinMax2.AutoSize = True
        Me.chk_MinMax2.Location = New System.Drawing.Point(9, 59)
        Me.chk_MinMax2.Name = "chk_MinMax2"
        Me.chk_MinMax2.Size = New System.Drawing.Size(15, 14)
        Me.chk_MinMax2.TabIndex = 95
        Me.chk_MinMax2.UseVisualStyleBackColor = True
        '
        'lbl_MinMax2
        '
        Me.lbl_MinMax2.AutoSize = True
        Me.lbl_MinMax2.Location = New System.Drawing.Point(222, 59)
        Me.lbl_MinMax2.Name = "lbl_MinMax2"
        Me.lbl_MinMax2.Size = New System.Drawing.Size(77, 13)
        Me.lbl_MinMax2.TabIndex = 94
        Me.lbl_MinMax2.Text = "Min/Max Pnt 2"
        '
        'cmb_MaxMin2SelectRegister
        '
        Me.cmb_MaxMin2SelectRegister.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmb_MaxMin2SelectRegister.DropDownHeight = 100
        Me.cmb_MaxMin2SelectRegister.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_MaxMin2SelectRegister.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_MaxMin2SelectRegister.FormattingEnabled = True
        Me.cmb_MaxMin2SelectRegister.IntegralHeight = False
        Me.cmb_MaxMin2SelectRegister.Items.AddRange(New Object() {"0x0006 Voltage RMS", "0x0008 Line Frequency", "0x000A Analog Input Voltage", "0x000C Power Factor", "0x000E Current RMS", "0x0012 Active Power", "0x0016 Reactive Power", "0x001A Apparent Power", "0x0000 Nothing"})
        Me.cmb_MaxMin2SelectRegister.Location = New System.Drawing.Point(30, 54)
        Me.cmb_MaxMin2SelectRegister.Name = "cmb_MaxMin2SelectRegister"
        Me.cmb_MaxMin2SelectRegister.Size = New System.Drawing.Size(190, 22)
        Me.cmb_MaxMin2SelectRegister.TabIndex = 93
        '
        'chk_MinMax1
        '
        Me.chk_MinMax1.AutoSize = True
        Me.chk_MinMax1.Location = New System.Drawing.Point(9, 33)
        Me.chk_MinMax1.Name = "chk_MinMax1"
        Me.chk_MinMax1.Size = New System.Drawing.Size(15, 14)
        Me.chk_MinMax1.TabIndex = 92
        Me.chk_MinMax1.UseVisualStyleBackColor = True
        '
        'lbl_MinMax1
        '
        Me.lbl_MinMax1.AutoSize = True
        Me.lbl_MinMax1.Location = New System.Drawing.Point(222, 33)
        Me.lbl_MinMax1.Name = "lbl_MinMax1"
        Me.lbl_MinMax1.Size = New System.Drawing.Size(77, 13)
        Me.lbl_MinMax1.TabIndex = 91
        Me.lbl_MinMax1.Text = "Min/Max Pnt 1"
        '
        'cmb_MaxMin1SelectRegister
        '
        Me.cmb_MaxMin1SelectRegister.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmb_MaxMin1SelectRegister.DropDownHeight = 100
        Me.cmb_MaxMin1SelectRegister.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_MaxMin1SelectRegister.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_MaxMin1SelectRegister.FormattingEnabled = True
        Me.cmb_MaxMin1SelectRegister.IntegralHeight = False
        Me.cmb_MaxMin1SelectRegister.Items.AddRange(New Object() {"0x0006 Voltage RMS", "0x0008 Line Frequency", "0x000A Analog Input Voltage", "0x000C Power Factor", "0x000E Current RMS", "0x0012 Active Power", "0x0016 Reactive Power", "0x001A Apparent Power", "0x0000 Nothing"})
        Me.cmb_MaxMin1SelectRegister.Location = New System.Drawing.Point(30, 28)
        Me.cmb_MaxMin1SelectRegister.Name = "cmb_MaxMin1SelectRegister"
        Me.cmb_MaxMin1SelectRegister.Size = New System.Drawing.Size(190, 22)
        Me.cmb_MaxMin1SelectRegister.TabIndex = 2
        '
        'grp_RegistersTable
        '
        Me.grp_RegistersTable.Controls.Add(Me.cmd_WriteAll)
        Me.grp_RegistersTable.Controls.Add(Me.cmd_ReadAllRegisters)
        Me.grp_RegistersTable.Controls.Add(Me.dgv_AllRegisters)
        Me.grp_RegistersTable.Controls.Add(Me.cmd_FactoryParameters)
        Me.grp_RegistersTable.Location = New System.Drawing.Point(824, 6)
        Me.grp_RegistersTable.Name = "grp_RegistersTable"
        Me.grp_RegistersTable.Size = New System.Drawing.Size(423, 405)
        Me.grp_RegistersTable.TabIndex = 28
        Me.grp_RegistersTable.TabStop = False
        Me.grp_RegistersTable.Text = "Registers list:"
        '
        'cmd_WriteAll
        '
        Me.cmd_WriteAll.Location = New System.Drawing.Point(83, 376)
        Me.cmd_WriteAll.Name = "cmd_WriteAll"
        Me.cmd_WriteAll.Size = New System.Drawing.Size(70, 23)
        Me.cmd_WriteAll.TabIndex = 30
        Me.cmd_WriteAll.Text = "Write All"
        Me.cmd_WriteAll.UseVisualStyleBackColor = True
        '
        'cmd_ReadAllRegisters
        '
        Me.cmd_ReadAllRegisters.Location = New System.Drawing.Point(8, 376)
        Me.cmd_ReadAllRegisters.Name = "cmd_ReadAllRegisters"
        Me.cmd_ReadAllRegisters.Size = New System.Drawing.Size(70, 23)
        Me.cmd_ReadAllRegisters.TabIndex = 29
        Me.cmd_ReadAllRegisters.Text = "Read All"
        Me.cmd_ReadAllRegisters.UseVisualStyleBackColor = True
        '
        'dgv_AllRegisters
        '
        Me.dgv_AllRegisters.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_AllRegisters.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.col_Address, Me.col_RegType, Me.col_DataType, Me.col_Value, Me.Col_RegisterName})
        Me.dgv_AllRegisters.Location = New System.Drawing.Point(8, 20)
        Me.dgv_AllRegisters.Name = "dgv_AllRegisters"
        Me.dgv_AllRegisters.RowHeadersWidth = 15
        Me.dgv_AllRegisters.Size = New System.Drawing.Size(407, 350)
        Me.dgv_AllRegisters.TabIndex = 0
        '
        'col_Address
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.White
        Me.col_Address.DefaultCellStyle = DataGridViewCellStyle2
        Me.col_Address.HeaderText = "Address"
        Me.col_Address.Name = "col_Address"
        Me.col_Address.ReadOnly = True
        Me.col_Address.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.col_Address.Width = 50
        '
        'col_RegType
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.col_RegType.DefaultCellStyle = DataGridViewCellStyle3
        Me.col_RegType.HeaderText = "R/W"
        Me.col_RegType.Name = "col_RegType"
        Me.col_RegType.ReadOnly = True
        Me.col_RegType.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.col_RegType.Width = 50
        '
        'col_DataType
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.col_DataType.DefaultCellStyle = DataGridViewCellStyle4
        Me.col_DataType.HeaderText = "Type"
        Me.col_DataType.Name = "col_DataType"
        Me.col_DataType.ReadOnly = True
        Me.col_DataType.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.col_DataType.Width = 50
        '
        'col_Value
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.col_Value.DefaultCellStyle = DataGridViewCellStyle5
        Me.col_Value.HeaderText = "Value"
        Me.col_Value.Name = "col_Value"
        Me.col_Value.ReadOnly = True
        Me.col_Value.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.col_Value.Width = 80
        '
        'Col_RegisterName
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Col_RegisterName.DefaultCellStyle = DataGridViewCellStyle6
        Me.Col_RegisterName.HeaderText = "Name"
        Me.Col_RegisterName.Name = "Col_RegisterName"
        Me.Col_RegisterName.ReadOnly = True
        Me.Col_RegisterName.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Col_RegisterName.Width = 142
        '
        'cmd_FactoryParameters
        '
        Me.cmd_FactoryParameters.Location = New System.Drawing.Point(266, 376)
        Me.cmd_FactoryParameters.Name = "cmd_FactoryParameters"
        Me.cmd_FactoryParameters.Size = New System.Drawing.Size(149, 23)
        Me.cmd_FactoryParameters.TabIndex = 22
        Me.cmd_FactoryParameters.Text = "Reload Factory Parameters"
        Me.cmd_FactoryParameters.UseVisualStyleBackColor = True
        '
        'grp_DesignConfigurationRegisters
        '
        Me.grp_DesignConfigurationRegisters.Controls.Add(Me.chk_NoLoadThreshold)
        Me.grp_DesignConfigurationRegisters.Controls.Add(Me.grp_EventConfigurationRegister)
        Me.grp_DesignConfigurationRegisters.Controls.Add(Me.txt_NoLoadThreshold)
        Me.grp_DesignConfigurationRegisters.Controls.Add(Me.lbl_NoLoadThreshold)
        Me.grp_DesignConfigurationRegisters.Controls.Add(Me.grp_RangeRegister)
        Me.grp_DesignConfigurationRegisters.Controls.Add(Me.cmd_ReadDesignConfigurationRegisters)
        Me.grp_DesignConfigurationRegisters.Controls.Add(Me.cmd_WriteDesignConfigurationRegisters)
        Me.grp_DesignConfigurationRegisters.Controls.Add(Me.grp_SystemConfigurationRegister)
        Me.grp_DesignConfigurationRegisters.Controls.Add(Me.chk_AccumulationIntervalParameter)
        Me.grp_DesignConfigurationRegisters.Controls.Add(Me.txt_AccumulationIntervalParameter)
        Me.grp_DesignConfigurationRegisters.Controls.Add(Me.lbl_AccumulationIntervalParameter)
        Me.grp_DesignConfigurationRegisters.Controls.Add(Me.chk_LineFrequencyReference)
        Me.grp_DesignConfigurationRegisters.Controls.Add(Me.txt_LineFrequencyReference)
        Me.grp_DesignConfigurationRegisters.Controls.Add(Me.lbl_LineFrequencyReference)
        Me.grp_DesignConfigurationRegisters.Controls.Add(Me.chk_CalibrationPowerReactive)
        Me.grp_DesignConfigurationRegisters.Controls.Add(Me.chk_CalibrationPowerActive)
        Me.grp_DesignConfigurationRegisters.Controls.Add(Me.chk_CalibrationVoltage)
        Me.grp_DesignConfigurationRegisters.Controls.Add(Me.chk_CalibrationCurrent)
        Me.grp_DesignConfigurationRegisters.Controls.Add(Me.txt_CalibrationPowerReactive)
        Me.grp_DesignConfigurationRegisters.Controls.Add(Me.lbl_CalibrationPowerReactive)
        Me.grp_DesignConfigurationRegisters.Controls.Add(Me.txt_CalibrationPowerActive)
        Me.grp_DesignConfigurationRegisters.Controls.Add(Me.lbl_CalibrationPowerActive)
        Me.grp_DesignConfigurationRegisters.Controls.Add(Me.txt_CalibrationVoltage)
        Me.grp_DesignConfigurationRegisters.Controls.Add(Me.lbl_CalibrationVoltage)
        Me.grp_DesignConfigurationRegisters.Controls.Add(Me.txt_CalibrationCurrent)
        Me.grp_DesignConfigurationRegisters.Controls.Add(Me.lbl_CalibrationCurrent)
        Me.grp_DesignConfigurationRegisters.Location = New System.Drawing.Point(6, 417)
        Me.grp_DesignConfigurationRegisters.Name = "grp_DesignConfigurationRegisters"
        Me.grp_DesignConfigurationRegisters.Size = New System.Drawing.Size(1242, 275)
        Me.grp_DesignConfigurationRegisters.TabIndex = 27
        Me.grp_DesignConfigurationRegisters.TabStop = False
        Me.grp_DesignConfigurationRegisters.Text = "Design Configuration Registers:"
        '
        'chk_NoLoadThreshold
        '
        Me.chk_NoLoadThreshold.AutoSize = True
        Me.chk_NoLoadThreshold.Location = New System.Drawing.Point(243, 188)
        Me.chk_NoLoadThreshold.Name = "chk_NoLoadThreshold"
        Me.chk_NoLoadThreshold.Size = New System.Drawing.Size(15, 14)
        Me.chk_NoLoadThreshold.TabIndex = 14
        Me.chk_NoLoadThreshold.UseVisualStyleBackColor = True
        '
        'grp_EventConfigurationRegister
        '
        Me.grp_EventConfigurationRegister.Controls.Add(Me.cmd_SetEventTheshold)
        Me.grp_EventConfigurationRegister.Controls.Add(Me.chk_OvertempPin2)
        Me.grp_EventConfigurationRegister.Controls.Add(Me.chk_OvertempPin1)
        Me.grp_EventConfigurationRegister.Controls.Add(Me.chk_OvertempCl)
        Me.grp_EventConfigurationRegister.Controls.Add(Me.chk_OvertempLa)
        Me.grp_EventConfigurationRegister.Controls.Add(Me.chk_OvertempTst)
        Me.grp_EventConfigurationRegister.Controls.Add(Me.chk_OverpowPin2)
        Me.grp_EventConfigurationRegister.Controls.Add(Me.chk_OvercurPin2)
        Me.grp_EventConfigurationRegister.Controls.Add(Me.chk_VsurPin2)
        Me.grp_EventConfigurationRegister.Controls.Add(Me.chk_VsagPin2)
        Me.grp_EventConfigurationRegister.Controls.Add(Me.chk_OverpowPin1)
        Me.grp_EventConfigurationRegister.Controls.Add(Me.chk_OvercurPin1)
        Me.grp_EventConfigurationRegister.Controls.Add(Me.chk_VsurPin1)
        Me.grp_EventConfigurationRegister.Controls.Add(Me.chk_VsagPin1)
        Me.grp_EventConfigurationRegister.Controls.Add(Me.chk_OverpowCl)
        Me.grp_EventConfigurationRegister.Controls.Add(Me.chk_OvercurCl)
        Me.grp_EventConfigurationRegister.Controls.Add(Me.chk_VsurCl)
        Me.grp_EventConfigurationRegister.Controls.Add(Me.chk_VsagCl)
        Me.grp_EventConfigurationRegister.Controls.Add(Me.chk_VsurLa)
        Me.grp_EventConfigurationRegister.Controls.Add(Me.chk_VsagLa)
        Me.grp_EventConfigurationRegister.Controls.Add(Me.chk_OverpowLa)
        Me.grp_EventConfigurationRegister.Controls.Add(Me.chk_OvercurLa)
        Me.grp_EventConfigurationRegister.Controls.Add(Me.chk_VsurTst)
        Me.grp_EventConfigurationRegister.Controls.Add(Me.chk_VsagTst)
        Me.grp_EventConfigurationRegister.Controls.Add(Me.chk_OverpowTst)
        Me.grp_EventConfigurationRegister.Controls.Add(Me.chk_OvercurTst)
        Me.grp_EventConfigurationRegister.Location = New System.Drawing.Point(891, 15)
        Me.grp_EventConfigurationRegister.Name = "grp_EventConfigurationRegister"
        Me.grp_EventConfigurationRegister.Size = New System.Drawing.Size(342, 250)
        Me.grp_EventConfigurationRegister.TabIndex = 89
        Me.grp_EventConfigurationRegister.TabStop = False
        Me.grp_EventConfigurationRegister.Text = "Event onfiguration Registers"
        '
        'cmd_SetEventTheshold
        '
        Me.cmd_SetEventTheshold.Location = New System.Drawing.Point(215, 200)
        Me.cmd_SetEventTheshold.Name = "cmd_SetEventTheshold"
        Me.cmd_SetEventTheshold.Size = New System.Drawing.Size(121, 42)
        Me.cmd_SetEventTheshold.TabIndex = 26
        Me.cmd_SetEventTheshold.Text = "Set Event Threshold"
        Me.cmd_SetEventTheshold.UseVisualStyleBackColor = True
        '
        'chk_OvertempPin2
        '
        Me.chk_OvertempPin2.AutoSize = True
        Me.chk_OvertempPin2.Location = New System.Drawing.Point(10, 50)
        Me.chk_OvertempPin2.Name = "chk_OvertempPin2"
        Me.chk_OvertempPin2.Size = New System.Drawing.Size(113, 17)
        Me.chk_OvertempPin2.TabIndex = 25
        Me.chk_OvertempPin2.Text = "OVERTEMP PIN2"
        Me.chk_OvertempPin2.UseVisualStyleBackColor = True
        '
        'chk_OvertempPin1
        '
        Me.chk_OvertempPin1.AutoSize = True
        Me.chk_OvertempPin1.Location = New System.Drawing.Point(10, 25)
        Me.chk_OvertempPin1.Name = "chk_OvertempPin1"
        Me.chk_OvertempPin1.Size = New System.Drawing.Size(113, 17)
        Me.chk_OvertempPin1.TabIndex = 24
        Me.chk_OvertempPin1.Text = "OVERTEMP PIN1"
        Me.chk_OvertempPin1.UseVisualStyleBackColor = True
        '
        'chk_OvertempCl
        '
        Me.chk_OvertempCl.AutoSize = True
        Me.chk_OvertempCl.Location = New System.Drawing.Point(10, 125)
        Me.chk_OvertempCl.Name = "chk_OvertempCl"
        Me.chk_OvertempCl.Size = New System.Drawing.Size(102, 17)
        Me.chk_OvertempCl.TabIndex = 23
        Me.chk_OvertempCl.Text = "OVERTEMP CL"
        Me.chk_OvertempCl.UseVisualStyleBackColor = True
        '
        'chk_OvertempLa
        '
        Me.chk_OvertempLa.AutoSize = True
        Me.chk_OvertempLa.Location = New System.Drawing.Point(10, 100)
        Me.chk_OvertempLa.Name = "chk_OvertempLa"
        Me.chk_OvertempLa.Size = New System.Drawing.Size(102, 17)
        Me.chk_OvertempLa.TabIndex = 22
        Me.chk_OvertempLa.Text = "OVERTEMP LA"
        Me.chk_OvertempLa.UseVisualStyleBackColor = True
        '
        'chk_OvertempTst
        '
        Me.chk_OvertempTst.AutoSize = True
        Me.chk_OvertempTst.Location = New System.Drawing.Point(10, 75)
        Me.chk_OvertempTst.Name = "chk_OvertempTst"
        Me.chk_OvertempTst.Size = New System.Drawing.Size(110, 17)
        Me.chk_OvertempTst.TabIndex = 21
        Me.chk_OvertempTst.Text = "OVERTEMP TST"
        Me.chk_OvertempTst.UseVisualStyleBackColor = True
        '
        'chk_OverpowPin2
        '
        Me.chk_OverpowPin2.AutoSize = True
        Me.chk_OverpowPin2.Location = New System.Drawing.Point(10, 175)
        Me.chk_OverpowPin2.Name = "chk_OverpowPin2"
        Me.chk_OverpowPin2.Size = New System.Drawing.Size(109, 17)
        Me.chk_OverpowPin2.TabIndex = 20
        Me.chk_OverpowPin2.Text = "OVERPOW PIN2"
        Me.chk_OverpowPin2.UseVisualStyleBackColor = True
        '
        'chk_OvercurPin2
        '
        Me.chk_OvercurPin2.AutoSize = True
        Me.chk_OvercurPin2.Location = New System.Drawing.Point(127, 75)
        Me.chk_OvercurPin2.Name = "chk_OvercurPin2"
        Me.chk_OvercurPin2.Size = New System.Drawing.Size(106, 17)
        Me.chk_OvercurPin2.TabIndex = 19
        Me.chk_OvercurPin2.Text = "OVERCUR PIN2"
        Me.chk_OvercurPin2.UseVisualStyleBackColor = True
        '
        'chk_VsurPin2
        '
        Me.chk_VsurPin2.AutoSize = True
        Me.chk_VsurPin2.Location = New System.Drawing.Point(241, 100)
        Me.chk_VsurPin2.Name = "chk_VsurPin2"
        Me.chk_VsurPin2.Size = New System.Drawing.Size(98, 17)
        Me.chk_VsurPin2.TabIndex = 18
        Me.chk_VsurPin2.Text = "VSURGE PIN2"
        Me.chk_VsurPin2.UseVisualStyleBackColor = True
        '
        'chk_VsagPin2
        '
        Me.chk_VsagPin2.AutoSize = True
        Me.chk_VsagPin2.Location = New System.Drawing.Point(127, 200)
        Me.chk_VsagPin2.Name = "chk_VsagPin2"
        Me.chk_VsagPin2.Size = New System.Drawing.Size(82, 17)
        Me.chk_VsagPin2.TabIndex = 17
        Me.chk_VsagPin2.Text = "VSAG PIN2"
        Me.chk_VsagPin2.UseVisualStyleBackColor = True
        '
        'chk_OverpowPin1
        '
        Me.chk_OverpowPin1.AutoSize = True
        Me.chk_OverpowPin1.Location = New System.Drawing.Point(10, 150)
        Me.chk_OverpowPin1.Name = "chk_OverpowPin1"
        Me.chk_OverpowPin1.Size = New System.Drawing.Size(109, 17)
        Me.chk_OverpowPin1.TabIndex = 16
        Me.chk_OverpowPin1.Text = "OVERPOW PIN1"
        Me.chk_OverpowPin1.UseVisualStyleBackColor = True
        '
        'chk_OvercurPin1
        '
        Me.chk_OvercurPin1.AutoSize = True
        Me.chk_OvercurPin1.Location = New System.Drawing.Point(127, 50)
        Me.chk_OvercurPin1.Name = "chk_OvercurPin1"
        Me.chk_OvercurPin1.Size = New System.Drawing.Size(106, 17)
        Me.chk_OvercurPin1.TabIndex = 15
        Me.chk_OvercurPin1.Text = "OVERCUR PIN1"
        Me.chk_OvercurPin1.UseVisualStyleBackColor = True
        '
        'chk_VsurPin1
        '
        Me.chk_VsurPin1.AutoSize = True
        Me.chk_VsurPin1.Location = New System.Drawing.Point(241, 75)
        Me.chk_VsurPin1.Name = "chk_VsurPin1"
        Me.chk_VsurPin1.Size = New System.Drawing.Size(98, 17)
        Me.chk_VsurPin1.TabIndex = 14
        Me.chk_VsurPin1.Text = "VSURGE PIN1"
        Me.chk_VsurPin1.UseVisualStyleBackColor = True
        '
        'chk_VsagPin1
        '
        Me.chk_VsagPin1.AutoSize = True
        Me.chk_VsagPin1.Location = New System.Drawing.Point(127, 175)
        Me.chk_VsagPin1.Name = "chk_VsagPin1"
        Me.chk_VsagPin1.Size = New System.Drawing.Size(82, 17)
        Me.chk_VsagPin1.TabIndex = 13
        Me.chk_VsagPin1.Text = "VSAG PIN1"
        Me.chk_VsagPin1.UseVisualStyleBackColor = True
        '
        'chk_OverpowCl
        '
        Me.chk_OverpowCl.AutoSize = True
        Me.chk_OverpowCl.Location = New System.Drawing.Point(127, 25)
        Me.chk_OverpowCl.Name = "chk_OverpowCl"
        Me.chk_OverpowCl.Size = New System.Drawing.Size(98, 17)
        Me.chk_OverpowCl.TabIndex = 12
        Me.chk_OverpowCl.Text = "OVERPOW CL"
        Me.chk_OverpowCl.UseVisualStyleBackColor = True
        '
        'chk_OvercurCl
        '
        Me.chk_OvercurCl.AutoSize = True
        Me.chk_OvercurCl.Location = New System.Drawing.Point(127, 150)
        Me.chk_OvercurCl.Name = "chk_OvercurCl"
        Me.chk_OvercurCl.Size = New System.Drawing.Size(95, 17)
        Me.chk_OvercurCl.TabIndex = 11
        Me.chk_OvercurCl.Text = "OVERCUR CL"
        Me.chk_OvercurCl.UseVisualStyleBackColor = True
        '
        'chk_VsurCl
        '
        Me.chk_VsurCl.AutoSize = True
        Me.chk_VsurCl.Location = New System.Drawing.Point(241, 175)
        Me.chk_VsurCl.Name = "chk_VsurCl"
        Me.chk_VsurCl.Size = New System.Drawing.Size(87, 17)
        Me.chk_VsurCl.TabIndex = 10
        Me.chk_VsurCl.Text = "VSURGE CL"
        Me.chk_VsurCl.UseVisualStyleBackColor = True
        '
        'chk_VsagCl
        '
        Me.chk_VsagCl.AutoSize = True
        Me.chk_VsagCl.Location = New System.Drawing.Point(241, 50)
        Me.chk_VsagCl.Name = "chk_VsagCl"
        Me.chk_VsagCl.Size = New System.Drawing.Size(71, 17)
        Me.chk_VsagCl.TabIndex = 9
        Me.chk_VsagCl.Text = "VSAG CL"
        Me.chk_VsagCl.UseVisualStyleBackColor = True
        '
        'chk_VsurLa
        '
        Me.chk_VsurLa.AutoSize = True
        Me.chk_VsurLa.Location = New System.Drawing.Point(241, 150)
        Me.chk_VsurLa.Name = "chk_VsurLa"
        Me.chk_VsurLa.Size = New System.Drawing.Size(87, 17)
        Me.chk_VsurLa.TabIndex = 8
        Me.chk_VsurLa.Text = "VSURGE LA"
        Me.chk_VsurLa.UseVisualStyleBackColor = True
        '
        'chk_VsagLa
        '
        Me.chk_VsagLa.AutoSize = True
        Me.chk_VsagLa.Location = New System.Drawing.Point(241, 25)
        Me.chk_VsagLa.Name = "chk_VsagLa"
        Me.chk_VsagLa.Size = New System.Drawing.Size(71, 17)
        Me.chk_VsagLa.TabIndex = 7
        Me.chk_VsagLa.Text = "VSAG LA"
        Me.chk_VsagLa.UseVisualStyleBackColor = True
        '
        'chk_OverpowLa
        '
        Me.chk_OverpowLa.AutoSize = True
        Me.chk_OverpowLa.Location = New System.Drawing.Point(10, 225)
        Me.chk_OverpowLa.Name = "chk_OverpowLa"
        Me.chk_OverpowLa.Size = New System.Drawing.Size(98, 17)
        Me.chk_OverpowLa.TabIndex = 6
        Me.chk_OverpowLa.Text = "OVERPOW LA"
        Me.chk_OverpowLa.UseVisualStyleBackColor = True
        '
        'chk_OvercurLa
        '
        Me.chk_OvercurLa.AutoSize = True
        Me.chk_OvercurLa.Location = New System.Drawing.Point(127, 125)
        Me.chk_OvercurLa.Name = "chk_OvercurLa"
        Me.chk_OvercurLa.Size = New System.Drawing.Size(95, 17)
        Me.chk_OvercurLa.TabIndex = 5
        Me.chk_OvercurLa.Text = "OVERCUR LA"
        Me.chk_OvercurLa.UseVisualStyleBackColor = True
        '
        'chk_VsurTst
        '
        Me.chk_VsurTst.AutoSize = True
        Me.chk_VsurTst.Location = New System.Drawing.Point(241, 125)
        Me.chk_VsurTst.Name = "chk_VsurTst"
        Me.chk_VsurTst.Size = New System.Drawing.Size(95, 17)
        Me.chk_VsurTst.TabIndex = 4
        Me.chk_VsurTst.Text = "VSURGE TST"
        Me.chk_VsurTst.UseVisualStyleBackColor = True
        '
        'chk_VsagTst
        '
        Me.chk_VsagTst.AutoSize = True
        Me.chk_VsagTst.Location = New System.Drawing.Point(127, 225)
        Me.chk_VsagTst.Name = "chk_VsagTst"
        Me.chk_VsagTst.Size = New System.Drawing.Size(79, 17)
        Me.chk_VsagTst.TabIndex = 3
        Me.chk_VsagTst.Text = "VSAG TST"
        Me.chk_VsagTst.UseVisualStyleBackColor = True
        '
        'chk_OverpowTst
        '
        Me.chk_OverpowTst.AutoSize = True
        Me.chk_OverpowTst.Location = New System.Drawing.Point(10, 200)
        Me.chk_OverpowTst.Name = "chk_OverpowTst"
        Me.chk_OverpowTst.Size = New System.Drawing.Size(106, 17)
        Me.chk_OverpowTst.TabIndex = 2
        Me.chk_OverpowTst.Text = "OVERPOW TST"
        Me.chk_OverpowTst.UseVisualStyleBackColor = True
        '
        'chk_OvercurTst
        '
        Me.chk_OvercurTst.AutoSize = True
        Me.chk_OvercurTst.Location = New System.Drawing.Point(127, 100)
        Me.chk_OvercurTst.Name = "chk_OvercurTst"
        Me.chk_OvercurTst.Size = New System.Drawing.Size(103, 17)
        Me.chk_OvercurTst.TabIndex = 1
        Me.chk_OvercurTst.Text = "OVERCUR TST"
        Me.chk_OvercurTst.UseVisualStyleBackColor = True
        '
        'txt_NoLoadThreshold
        '
        Me.txt_NoLoadThreshold.BackColor = System.Drawing.SystemColors.ControlDark
        Me.txt_NoLoadThreshold.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_NoLoadThreshold.Location = New System.Drawing.Point(157, 184)
        Me.txt_NoLoadThreshold.MaxLength = 11
        Me.txt_NoLoadThreshold.Name = "txt_NoLoadThreshold"
        Me.txt_NoLoadThreshold.Size = New System.Drawing.Size(80, 20)
        Me.txt_NoLoadThreshold.TabIndex = 13
        Me.txt_NoLoadThreshold.Text = "xxxxxxxxxx"
        Me.txt_NoLoadThreshold.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_NoLoadThreshold
        '
        Me.lbl_NoLoadThreshold.AutoSize = True
        Me.lbl_NoLoadThreshold.Location = New System.Drawing.Point(14, 186)
        Me.lbl_NoLoadThreshold.Name = "lbl_NoLoadThreshold"
        Me.lbl_NoLoadThreshold.Size = New System.Drawing.Size(101, 13)
        Me.lbl_NoLoadThreshold.TabIndex = 75
        Me.lbl_NoLoadThreshold.Text = "No Load Threshold:"
        '
        'grp_RangeRegister
        '
        Me.grp_RangeRegister.Controls.Add(Me.lbl_VoltageRange)
        Me.grp_RangeRegister.Controls.Add(Me.txt_VoltageRange)
        Me.grp_RangeRegister.Controls.Add(Me.lbl_CurrentRange)
        Me.grp_RangeRegister.Controls.Add(Me.txt_CurrentRange)
        Me.grp_RangeRegister.Controls.Add(Me.lbl_PowerRange)
        Me.grp_RangeRegister.Controls.Add(Me.txt_PowerRange)
        Me.grp_RangeRegister.Controls.Add(Me.chk_Range)
        Me.grp_RangeRegister.Controls.Add(Me.txt_Range)
        Me.grp_RangeRegister.Controls.Add(Me.lbl_Range)
        Me.grp_RangeRegister.Location = New System.Drawing.Point(263, 15)
        Me.grp_RangeRegister.Name = "grp_RangeRegister"
        Me.grp_RangeRegister.Size = New System.Drawing.Size(181, 120)
        Me.grp_RangeRegister.TabIndex = 88
        Me.grp_RangeRegister.TabStop = False
        '
        'lbl_VoltageRange
        '
        Me.lbl_VoltageRange.AutoSize = True
        Me.lbl_VoltageRange.Location = New System.Drawing.Point(12, 96)
        Me.lbl_VoltageRange.Name = "lbl_VoltageRange"
        Me.lbl_VoltageRange.Size = New System.Drawing.Size(52, 13)
        Me.lbl_VoltageRange.TabIndex = 96
        Me.lbl_VoltageRange.Text = "V-Range:"
        '
        'txt_VoltageRange
        '
        Me.txt_VoltageRange.BackColor = System.Drawing.SystemColors.ControlDark
        Me.txt_VoltageRange.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_VoltageRange.Location = New System.Drawing.Point(71, 94)
        Me.txt_VoltageRange.MaxLength = 3
        Me.txt_VoltageRange.Name = "txt_VoltageRange"
        Me.txt_VoltageRange.Size = New System.Drawing.Size(30, 20)
        Me.txt_VoltageRange.TabIndex = 19
        Me.txt_VoltageRange.Text = "xxx"
        Me.txt_VoltageRange.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_CurrentRange
        '
        Me.lbl_CurrentRange.AutoSize = True
        Me.lbl_CurrentRange.Location = New System.Drawing.Point(12, 70)
        Me.lbl_CurrentRange.Name = "lbl_CurrentRange"
        Me.lbl_CurrentRange.Size = New System.Drawing.Size(48, 13)
        Me.lbl_CurrentRange.TabIndex = 94
        Me.lbl_CurrentRange.Text = "I-Range:"
        '
        'txt_CurrentRange
        '
        Me.txt_CurrentRange.BackColor = System.Drawing.SystemColors.ControlDark
        Me.txt_CurrentRange.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_CurrentRange.Location = New System.Drawing.Point(71, 68)
        Me.txt_CurrentRange.MaxLength = 3
        Me.txt_CurrentRange.Name = "txt_CurrentRange"
        Me.txt_CurrentRange.Size = New System.Drawing.Size(30, 20)
        Me.txt_CurrentRange.TabIndex = 18
        Me.txt_CurrentRange.Text = "xxx"
        Me.txt_CurrentRange.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_PowerRange
        '
        Me.lbl_PowerRange.AutoSize = True
        Me.lbl_PowerRange.Location = New System.Drawing.Point(12, 44)
        Me.lbl_PowerRange.Name = "lbl_PowerRange"
        Me.lbl_PowerRange.Size = New System.Drawing.Size(52, 13)
        Me.lbl_PowerRange.TabIndex = 92
        Me.lbl_PowerRange.Text = "P-Range:"
        '
        'txt_PowerRange
        '
        Me.txt_PowerRange.BackColor = System.Drawing.SystemColors.ControlDark
        Me.txt_PowerRange.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_PowerRange.Location = New System.Drawing.Point(71, 42)
        Me.txt_PowerRange.MaxLength = 3
        Me.txt_PowerRange.Name = "txt_PowerRange"
        Me.txt_PowerRange.Size = New System.Drawing.Size(30, 20)
        Me.txt_PowerRange.TabIndex = 17
        Me.txt_PowerRange.Text = "xxx"
        Me.txt_PowerRange.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chk_Range
        '
        Me.chk_Range.AutoSize = True
        Me.chk_Range.Location = New System.Drawing.Point(157, 20)
        Me.chk_Range.Name = "chk_Range"
        Me.chk_Range.Size = New System.Drawing.Size(15, 14)
        Me.chk_Range.TabIndex = 16
        Me.chk_Range.UseVisualStyleBackColor = True
        '
        'txt_Range
        '
        Me.txt_Range.BackColor = System.Drawing.SystemColors.ControlDark
        Me.txt_Range.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_Range.Location = New System.Drawing.Point(71, 16)
        Me.txt_Range.MaxLength = 6
        Me.txt_Range.Name = "txt_Range"
        Me.txt_Range.ReadOnly = True
        Me.txt_Range.Size = New System.Drawing.Size(80, 20)
        Me.txt_Range.TabIndex = 15
        Me.txt_Range.TabStop = False
        Me.txt_Range.Text = "xxxxxx"
        Me.txt_Range.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_Range
        '
        Me.lbl_Range.AutoSize = True
        Me.lbl_Range.Location = New System.Drawing.Point(12, 18)
        Me.lbl_Range.Name = "lbl_Range"
        Me.lbl_Range.Size = New System.Drawing.Size(42, 13)
        Me.lbl_Range.TabIndex = 88
        Me.lbl_Range.Text = "Range:"
        '
        'cmd_ReadDesignConfigurationRegisters
        '
        Me.cmd_ReadDesignConfigurationRegisters.Location = New System.Drawing.Point(50, 213)
        Me.cmd_ReadDesignConfigurationRegisters.Name = "cmd_ReadDesignConfigurationRegisters"
        Me.cmd_ReadDesignConfigurationRegisters.Size = New System.Drawing.Size(190, 23)
        Me.cmd_ReadDesignConfigurationRegisters.TabIndex = 20
        Me.cmd_ReadDesignConfigurationRegisters.Text = "Read Design Configuration Registers"
        Me.cmd_ReadDesignConfigurationRegisters.UseVisualStyleBackColor = True
        '
        'cmd_WriteDesignConfigurationRegisters
        '
        Me.cmd_WriteDesignConfigurationRegisters.Location = New System.Drawing.Point(246, 213)
        Me.cmd_WriteDesignConfigurationRegisters.Name = "cmd_WriteDesignConfigurationRegisters"
        Me.cmd_WriteDesignConfigurationRegisters.Size = New System.Drawing.Size(190, 23)
        Me.cmd_WriteDesignConfigurationRegisters.TabIndex = 21
        Me.cmd_WriteDesignConfigurationRegisters.Text = "Write Design Configuration Registers"
        Me.cmd_WriteDesignConfigurationRegisters.UseVisualStyleBackColor = True
        '
        'grp_SystemConfigurationRegister
        '
        Me.grp_SystemConfigurationRegister.Controls.Add(Me.chk_VrefCal)
        Me.grp_SystemConfigurationRegister.Controls.Add(Me.txt_VrefCal)
        Me.grp_SystemConfigurationRegister.Controls.Add(Me.lbl_VrefCal)
        Me.grp_SystemConfigurationRegister.Controls.Add(Me.grp_SystemConfigurationComboBoxes)
        Me.grp_SystemConfigurationRegister.Controls.Add(Me.chk_ZcdInv)
        Me.grp_SystemConfigurationRegister.Controls.Add(Me.chk_ZcdPuls)
        Me.grp_SystemConfigurationRegister.Controls.Add(Me.chk_ZcdDisable)
        Me.grp_SystemConfigurationRegister.Controls.Add(Me.chk_SingleWire)
        Me.grp_SystemConfigurationRegister.Controls.Add(Me.chk_TempComp)
        Me.grp_SystemConfigurationRegister.Controls.Add(Me.chk_VrefExt)
        Me.grp_SystemConfigurationRegister.Location = New System.Drawing.Point(450, 15)
        Me.grp_SystemConfigurationRegister.Name = "grp_SystemConfigurationRegister"
        Me.grp_SystemConfigurationRegister.Size = New System.Drawing.Size(435, 250)
        Me.grp_SystemConfigurationRegister.TabIndex = 79
        Me.grp_SystemConfigurationRegister.TabStop = False
        Me.grp_SystemConfigurationRegister.Text = "System Configuration Register:"
        '
        'chk_VrefCal
        '
        Me.chk_VrefCal.AutoSize = True
        Me.chk_VrefCal.Location = New System.Drawing.Point(166, 202)
        Me.chk_VrefCal.Name = "chk_VrefCal"
        Me.chk_VrefCal.Size = New System.Drawing.Size(15, 14)
        Me.chk_VrefCal.TabIndex = 8
        Me.chk_VrefCal.UseVisualStyleBackColor = True
        '
        'txt_VrefCal
        '
        Me.txt_VrefCal.BackColor = System.Drawing.SystemColors.ControlDark
        Me.txt_VrefCal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_VrefCal.Location = New System.Drawing.Point(80, 198)
        Me.txt_VrefCal.MaxLength = 3
        Me.txt_VrefCal.Name = "txt_VrefCal"
        Me.txt_VrefCal.Size = New System.Drawing.Size(80, 20)
        Me.txt_VrefCal.TabIndex = 7
        Me.txt_VrefCal.Text = "xxx"
        Me.txt_VrefCal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_VrefCal
        '
        Me.lbl_VrefCal.AutoSize = True
        Me.lbl_VrefCal.Location = New System.Drawing.Point(10, 200)
        Me.lbl_VrefCal.Name = "lbl_VrefCal"
        Me.lbl_VrefCal.Size = New System.Drawing.Size(64, 13)
        Me.lbl_VrefCal.TabIndex = 86
        Me.lbl_VrefCal.Text = "VREFCALL:"
        '
        'grp_SystemConfigurationComboBoxes
        '
        Me.grp_SystemConfigurationComboBoxes.Controls.Add(Me.lbl_PgaCh1)
        Me.grp_SystemConfigurationComboBoxes.Controls.Add(Me.cmb_PgaCh1)
        Me.grp_SystemConfigurationComboBoxes.Controls.Add(Me.lbl_PgaCh0)
        Me.grp_SystemConfigurationComboBoxes.Controls.Add(Me.cmb_PgaCh0)
        Me.grp_SystemConfigurationComboBoxes.Controls.Add(Me.lbl_UartSpeed)
        Me.grp_SystemConfigurationComboBoxes.Controls.Add(Me.cmb_UartSpeed)
        Me.grp_SystemConfigurationComboBoxes.Controls.Add(Me.lbl_AdcReset)
        Me.grp_SystemConfigurationComboBoxes.Controls.Add(Me.cmb_AdcReset)
        Me.grp_SystemConfigurationComboBoxes.Controls.Add(Me.lbl_AdcShutdown)
        Me.grp_SystemConfigurationComboBoxes.Controls.Add(Me.cmb_AdcShutdown)
        Me.grp_SystemConfigurationComboBoxes.Location = New System.Drawing.Point(130, 15)
        Me.grp_SystemConfigurationComboBoxes.Name = "grp_SystemConfigurationComboBoxes"
        Me.grp_SystemConfigurationComboBoxes.Size = New System.Drawing.Size(297, 172)
        Me.grp_SystemConfigurationComboBoxes.TabIndex = 85
        Me.grp_SystemConfigurationComboBoxes.TabStop = False
        '
        'lbl_PgaCh1
        '
        Me.lbl_PgaCh1.AutoSize = True
        Me.lbl_PgaCh1.Location = New System.Drawing.Point(210, 145)
        Me.lbl_PgaCh1.Name = "lbl_PgaCh1"
        Me.lbl_PgaCh1.Size = New System.Drawing.Size(53, 13)
        Me.lbl_PgaCh1.TabIndex = 98
        Me.lbl_PgaCh1.Text = "PGA CH1"
        '
        'cmb_PgaCh1
        '
        Me.cmb_PgaCh1.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmb_PgaCh1.DropDownHeight = 100
        Me.cmb_PgaCh1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_PgaCh1.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_PgaCh1.FormattingEnabled = True
        Me.cmb_PgaCh1.IntegralHeight = False
        Me.cmb_PgaCh1.Items.AddRange(New Object() {"000 = Gain 1", "001 = Gain 2", "010 = Gain 4", "011 = Gain 8 (Default)", "100 = Gain 16", "101 = Gain 32", "110 = Reserved", "111 = Reserved"})
        Me.cmb_PgaCh1.Location = New System.Drawing.Point(6, 140)
        Me.cmb_PgaCh1.Name = "cmb_PgaCh1"
        Me.cmb_PgaCh1.Size = New System.Drawing.Size(200, 22)
        Me.cmb_PgaCh1.TabIndex = 5
        '
        'lbl_PgaCh0
        '
        Me.lbl_PgaCh0.AutoSize = True
        Me.lbl_PgaCh0.Location = New System.Drawing.Point(210, 115)
        Me.lbl_PgaCh0.Name = "lbl_PgaCh0"
        Me.lbl_PgaCh0.Size = New System.Drawing.Size(53, 13)
        Me.lbl_PgaCh0.TabIndex = 96
        Me.lbl_PgaCh0.Text = "PGA CH0"
        '
        'cmb_PgaCh0
        '
        Me.cmb_PgaCh0.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmb_PgaCh0.DropDownHeight = 100
        Me.cmb_PgaCh0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_PgaCh0.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_PgaCh0.FormattingEnabled = True
        Me.cmb_PgaCh0.IntegralHeight = False
        Me.cmb_PgaCh0.Items.AddRange(New Object() {"000 = Gain 1", "001 = Gain 2", "010 = Gain 4", "011 = Gain 8 (Default)", "100 = Gain 16", "101 = Gain 32", "110 = Reserved", "111 = Reserved"})
        Me.cmb_PgaCh0.Location = New System.Drawing.Point(6, 110)
        Me.cmb_PgaCh0.Name = "cmb_PgaCh0"
        Me.cmb_PgaCh0.Size = New System.Drawing.Size(200, 22)
        Me.cmb_PgaCh0.TabIndex = 4
        '
        'lbl_UartSpeed
        '
        Me.lbl_UartSpeed.AutoSize = True
        Me.lbl_UartSpeed.Location = New System.Drawing.Point(210, 85)
        Me.lbl_UartSpeed.Name = "lbl_UartSpeed"
        Me.lbl_UartSpeed.Size = New System.Drawing.Size(61, 13)
        Me.lbl_UartSpeed.TabIndex = 94
        Me.lbl_UartSpeed.Text = "Uart Speed"
        '
        'cmb_UartSpeed
        '
        Me.cmb_UartSpeed.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmb_UartSpeed.DropDownHeight = 100
        Me.cmb_UartSpeed.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_UartSpeed.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_UartSpeed.FormattingEnabled = True
        Me.cmb_UartSpeed.IntegralHeight = False
        Me.cmb_UartSpeed.Items.AddRange(New Object() {"000 = 115200 (Default)", "001 = 57600", "010 = 38400", "011 = 19200", "100 = 9600", "101 = 4800", "110 = 2400", "111 = 1200"})
        Me.cmb_UartSpeed.Location = New System.Drawing.Point(6, 80)
        Me.cmb_UartSpeed.Name = "cmb_UartSpeed"
        Me.cmb_UartSpeed.Size = New System.Drawing.Size(200, 22)
        Me.cmb_UartSpeed.TabIndex = 3
        '
        'lbl_AdcReset
        '
        Me.lbl_AdcReset.AutoSize = True
        Me.lbl_AdcReset.Location = New System.Drawing.Point(210, 55)
        Me.lbl_AdcReset.Name = "lbl_AdcReset"
        Me.lbl_AdcReset.Size = New System.Drawing.Size(60, 13)
        Me.lbl_AdcReset.TabIndex = 92
        Me.lbl_AdcReset.Text = "ADC Reset"
        '
        'cmb_AdcReset
        '
        Me.cmb_AdcReset.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmb_AdcReset.DropDownHeight = 100
        Me.cmb_AdcReset.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_AdcReset.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_AdcReset.FormattingEnabled = True
        Me.cmb_AdcReset.IntegralHeight = False
        Me.cmb_AdcReset.Items.AddRange(New Object() {"00 No ADC Reset (Default)", "01 I1 ADC Reset", "10 V1 ADC Reset", "11 I1 and V1 Reset"})
        Me.cmb_AdcReset.Location = New System.Drawing.Point(6, 50)
        Me.cmb_AdcReset.Name = "cmb_AdcReset"
        Me.cmb_AdcReset.Size = New System.Drawing.Size(200, 22)
        Me.cmb_AdcReset.TabIndex = 2
        '
        'lbl_AdcShutdown
        '
        Me.lbl_AdcShutdown.AutoSize = True
        Me.lbl_AdcShutdown.Location = New System.Drawing.Point(210, 25)
        Me.lbl_AdcShutdown.Name = "lbl_AdcShutdown"
        Me.lbl_AdcShutdown.Size = New System.Drawing.Size(80, 13)
        Me.lbl_AdcShutdown.TabIndex = 90
        Me.lbl_AdcShutdown.Text = "ADC Shutdown"
        '
        'cmb_AdcShutdown
        '
        Me.cmb_AdcShutdown.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmb_AdcShutdown.DropDownHeight = 100
        Me.cmb_AdcShutdown.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_AdcShutdown.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_AdcShutdown.FormattingEnabled = True
        Me.cmb_AdcShutdown.IntegralHeight = False
        Me.cmb_AdcShutdown.Items.AddRange(New Object() {"00 No ADC Shutdown (Default)", "01 I1 ADC Shutdown", "10 V1 ADC Shutdown", "11 I1 and V1 Shutdown"})
        Me.cmb_AdcShutdown.Location = New System.Drawing.Point(6, 20)
        Me.cmb_AdcShutdown.Name = "cmb_AdcShutdown"
        Me.cmb_AdcShutdown.Size = New System.Drawing.Size(200, 22)
        Me.cmb_AdcShutdown.TabIndex = 1
        '
        'chk_ZcdInv
        '
        Me.chk_ZcdInv.AutoSize = True
        Me.chk_ZcdInv.Location = New System.Drawing.Point(10, 150)
        Me.chk_ZcdInv.Name = "chk_ZcdInv"
        Me.chk_ZcdInv.Size = New System.Drawing.Size(69, 17)
        Me.chk_ZcdInv.TabIndex = 6
        Me.chk_ZcdInv.Text = "ZCD INV"
        Me.chk_ZcdInv.UseVisualStyleBackColor = True
        '
        'chk_ZcdPuls
        '
        Me.chk_ZcdPuls.AutoSize = True
        Me.chk_ZcdPuls.Location = New System.Drawing.Point(10, 125)
        Me.chk_ZcdPuls.Name = "chk_ZcdPuls"
        Me.chk_ZcdPuls.Size = New System.Drawing.Size(79, 17)
        Me.chk_ZcdPuls.TabIndex = 5
        Me.chk_ZcdPuls.Text = "ZCD PULS"
        Me.chk_ZcdPuls.UseVisualStyleBackColor = True
        '
        'chk_ZcdDisable
        '
        Me.chk_ZcdDisable.AutoSize = True
        Me.chk_ZcdDisable.Location = New System.Drawing.Point(10, 100)
        Me.chk_ZcdDisable.Name = "chk_ZcdDisable"
        Me.chk_ZcdDisable.Size = New System.Drawing.Size(117, 17)
        Me.chk_ZcdDisable.TabIndex = 4
        Me.chk_ZcdDisable.Text = "ZCD OUTPUT DIS"
        Me.chk_ZcdDisable.UseVisualStyleBackColor = True
        '
        'chk_SingleWire
        '
        Me.chk_SingleWire.AutoSize = True
        Me.chk_SingleWire.Location = New System.Drawing.Point(10, 75)
        Me.chk_SingleWire.Name = "chk_SingleWire"
        Me.chk_SingleWire.Size = New System.Drawing.Size(97, 17)
        Me.chk_SingleWire.TabIndex = 3
        Me.chk_SingleWire.Text = "SINGLE WIRE"
        Me.chk_SingleWire.UseVisualStyleBackColor = True
        '
        'chk_TempComp
        '
        Me.chk_TempComp.AutoSize = True
        Me.chk_TempComp.Location = New System.Drawing.Point(10, 50)
        Me.chk_TempComp.Name = "chk_TempComp"
        Me.chk_TempComp.Size = New System.Drawing.Size(90, 17)
        Me.chk_TempComp.TabIndex = 2
        Me.chk_TempComp.Text = "TEMP COMP"
        Me.chk_TempComp.UseVisualStyleBackColor = True
        '
        'chk_VrefExt
        '
        Me.chk_VrefExt.AutoSize = True
        Me.chk_VrefExt.Location = New System.Drawing.Point(10, 25)
        Me.chk_VrefExt.Name = "chk_VrefExt"
        Me.chk_VrefExt.Size = New System.Drawing.Size(78, 17)
        Me.chk_VrefExt.TabIndex = 1
        Me.chk_VrefExt.Text = "VREF EXT"
        Me.chk_VrefExt.UseVisualStyleBackColor = True
        '
        'chk_AccumulationIntervalParameter
        '
        Me.chk_AccumulationIntervalParameter.AutoSize = True
        Me.chk_AccumulationIntervalParameter.Location = New System.Drawing.Point(243, 162)
        Me.chk_AccumulationIntervalParameter.Name = "chk_AccumulationIntervalParameter"
        Me.chk_AccumulationIntervalParameter.Size = New System.Drawing.Size(15, 14)
        Me.chk_AccumulationIntervalParameter.TabIndex = 12
        Me.chk_AccumulationIntervalParameter.UseVisualStyleBackColor = True
        '
        'txt_AccumulationIntervalParameter
        '
        Me.txt_AccumulationIntervalParameter.BackColor = System.Drawing.SystemColors.ControlDark
        Me.txt_AccumulationIntervalParameter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_AccumulationIntervalParameter.Location = New System.Drawing.Point(157, 158)
        Me.txt_AccumulationIntervalParameter.MaxLength = 5
        Me.txt_AccumulationIntervalParameter.Name = "txt_AccumulationIntervalParameter"
        Me.txt_AccumulationIntervalParameter.Size = New System.Drawing.Size(80, 20)
        Me.txt_AccumulationIntervalParameter.TabIndex = 11
        Me.txt_AccumulationIntervalParameter.Text = "xxxxx"
        Me.txt_AccumulationIntervalParameter.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_AccumulationIntervalParameter
        '
        Me.lbl_AccumulationIntervalParameter.AutoSize = True
        Me.lbl_AccumulationIntervalParameter.Location = New System.Drawing.Point(14, 160)
        Me.lbl_AccumulationIntervalParameter.Name = "lbl_AccumulationIntervalParameter"
        Me.lbl_AccumulationIntervalParameter.Size = New System.Drawing.Size(112, 13)
        Me.lbl_AccumulationIntervalParameter.TabIndex = 76
        Me.lbl_AccumulationIntervalParameter.Text = "Accumulation Interval:"
        '
        'chk_LineFrequencyReference
        '
        Me.chk_LineFrequencyReference.AutoSize = True
        Me.chk_LineFrequencyReference.Location = New System.Drawing.Point(243, 136)
        Me.chk_LineFrequencyReference.Name = "chk_LineFrequencyReference"
        Me.chk_LineFrequencyReference.Size = New System.Drawing.Size(15, 14)
        Me.chk_LineFrequencyReference.TabIndex = 10
        Me.chk_LineFrequencyReference.UseVisualStyleBackColor = True
        '
        'txt_LineFrequencyReference
        '
        Me.txt_LineFrequencyReference.BackColor = System.Drawing.SystemColors.ControlDark
        Me.txt_LineFrequencyReference.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_LineFrequencyReference.Location = New System.Drawing.Point(157, 132)
        Me.txt_LineFrequencyReference.MaxLength = 10
        Me.txt_LineFrequencyReference.Name = "txt_LineFrequencyReference"
        Me.txt_LineFrequencyReference.Size = New System.Drawing.Size(80, 20)
        Me.txt_LineFrequencyReference.TabIndex = 9
        Me.txt_LineFrequencyReference.Text = "xxxxxxxxxx"
        Me.txt_LineFrequencyReference.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_LineFrequencyReference
        '
        Me.lbl_LineFrequencyReference.AutoSize = True
        Me.lbl_LineFrequencyReference.Location = New System.Drawing.Point(14, 134)
        Me.lbl_LineFrequencyReference.Name = "lbl_LineFrequencyReference"
        Me.lbl_LineFrequencyReference.Size = New System.Drawing.Size(136, 13)
        Me.lbl_LineFrequencyReference.TabIndex = 70
        Me.lbl_LineFrequencyReference.Text = "Line Frequency Reference:"
        '
        'chk_CalibrationPowerReactive
        '
        Me.chk_CalibrationPowerReactive.AutoSize = True
        Me.chk_CalibrationPowerReactive.Location = New System.Drawing.Point(243, 110)
        Me.chk_CalibrationPowerReactive.Name = "chk_CalibrationPowerReactive"
        Me.chk_CalibrationPowerReactive.Size = New System.Drawing.Size(15, 14)
        Me.chk_CalibrationPowerReactive.TabIndex = 8
        Me.chk_CalibrationPowerReactive.UseVisualStyleBackColor = True
        '
        'chk_CalibrationPowerActive
        '
        Me.chk_CalibrationPowerActive.AutoSize = True
        Me.chk_CalibrationPowerActive.Location = New System.Drawing.Point(243, 84)
        Me.chk_CalibrationPowerActive.Name = "chk_CalibrationPowerActive"
        Me.chk_CalibrationPowerActive.Size = New System.Drawing.Size(15, 14)
        Me.chk_CalibrationPowerActive.TabIndex = 6
        Me.chk_CalibrationPowerActive.UseVisualStyleBackColor = True
        '
        'chk_CalibrationVoltage
        '
        Me.chk_CalibrationVoltage.AutoSize = True
        Me.chk_CalibrationVoltage.Location = New System.Drawing.Point(243, 58)
        Me.chk_CalibrationVoltage.Name = "chk_CalibrationVoltage"
        Me.chk_CalibrationVoltage.Size = New System.Drawing.Size(15, 14)
        Me.chk_CalibrationVoltage.TabIndex = 4
        Me.chk_CalibrationVoltage.UseVisualStyleBackColor = True
        '
        'chk_CalibrationCurrent
        '
        Me.chk_CalibrationCurrent.AutoSize = True
        Me.chk_CalibrationCurrent.Location = New System.Drawing.Point(243, 32)
        Me.chk_CalibrationCurrent.Name = "chk_CalibrationCurrent"
        Me.chk_CalibrationCurrent.Size = New System.Drawing.Size(15, 14)
        Me.chk_CalibrationCurrent.TabIndex = 2
        Me.chk_CalibrationCurrent.UseVisualStyleBackColor = True
        '
        'txt_CalibrationPowerReactive
        '
        Me.txt_CalibrationPowerReactive.BackColor = System.Drawing.SystemColors.ControlDark
        Me.txt_CalibrationPowerReactive.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_CalibrationPowerReactive.Location = New System.Drawing.Point(157, 106)
        Me.txt_CalibrationPowerReactive.MaxLength = 10
        Me.txt_CalibrationPowerReactive.Name = "txt_CalibrationPowerReactive"
        Me.txt_CalibrationPowerReactive.Size = New System.Drawing.Size(80, 20)
        Me.txt_CalibrationPowerReactive.TabIndex = 7
        Me.txt_CalibrationPowerReactive.Text = "xxxxxxxxxx"
        Me.txt_CalibrationPowerReactive.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_CalibrationPowerReactive
        '
        Me.lbl_CalibrationPowerReactive.AutoSize = True
        Me.lbl_CalibrationPowerReactive.Location = New System.Drawing.Point(14, 108)
        Me.lbl_CalibrationPowerReactive.Name = "lbl_CalibrationPowerReactive"
        Me.lbl_CalibrationPowerReactive.Size = New System.Drawing.Size(138, 13)
        Me.lbl_CalibrationPowerReactive.TabIndex = 64
        Me.lbl_CalibrationPowerReactive.Text = "Calibration Reactive Power:"
        '
        'txt_CalibrationPowerActive
        '
        Me.txt_CalibrationPowerActive.BackColor = System.Drawing.SystemColors.ControlDark
        Me.txt_CalibrationPowerActive.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_CalibrationPowerActive.Location = New System.Drawing.Point(157, 80)
        Me.txt_CalibrationPowerActive.MaxLength = 10
        Me.txt_CalibrationPowerActive.Name = "txt_CalibrationPowerActive"
        Me.txt_CalibrationPowerActive.Size = New System.Drawing.Size(80, 20)
        Me.txt_CalibrationPowerActive.TabIndex = 5
        Me.txt_CalibrationPowerActive.Text = "xxxxxxxxxx"
        Me.txt_CalibrationPowerActive.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_CalibrationPowerActive
        '
        Me.lbl_CalibrationPowerActive.AutoSize = True
        Me.lbl_CalibrationPowerActive.Location = New System.Drawing.Point(14, 82)
        Me.lbl_CalibrationPowerActive.Name = "lbl_CalibrationPowerActive"
        Me.lbl_CalibrationPowerActive.Size = New System.Drawing.Size(125, 13)
        Me.lbl_CalibrationPowerActive.TabIndex = 62
        Me.lbl_CalibrationPowerActive.Text = "Calibration Active Power:"
        '
        'txt_CalibrationVoltage
        '
        Me.txt_CalibrationVoltage.BackColor = System.Drawing.SystemColors.ControlDark
        Me.txt_CalibrationVoltage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_CalibrationVoltage.Location = New System.Drawing.Point(157, 54)
        Me.txt_CalibrationVoltage.MaxLength = 5
        Me.txt_CalibrationVoltage.Name = "txt_CalibrationVoltage"
        Me.txt_CalibrationVoltage.Size = New System.Drawing.Size(80, 20)
        Me.txt_CalibrationVoltage.TabIndex = 3
        Me.txt_CalibrationVoltage.Text = "xxxxx"
        Me.txt_CalibrationVoltage.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_CalibrationVoltage
        '
        Me.lbl_CalibrationVoltage.AutoSize = True
        Me.lbl_CalibrationVoltage.Location = New System.Drawing.Point(14, 56)
        Me.lbl_CalibrationVoltage.Name = "lbl_CalibrationVoltage"
        Me.lbl_CalibrationVoltage.Size = New System.Drawing.Size(98, 13)
        Me.lbl_CalibrationVoltage.TabIndex = 60
        Me.lbl_CalibrationVoltage.Text = "Calibration Voltage:"
        '
        'txt_CalibrationCurrent
        '
        Me.txt_CalibrationCurrent.BackColor = System.Drawing.SystemColors.ControlDark
        Me.txt_CalibrationCurrent.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_CalibrationCurrent.Location = New System.Drawing.Point(157, 28)
        Me.txt_CalibrationCurrent.MaxLength = 10
        Me.txt_CalibrationCurrent.Name = "txt_CalibrationCurrent"
        Me.txt_CalibrationCurrent.Size = New System.Drawing.Size(80, 20)
        Me.txt_CalibrationCurrent.TabIndex = 1
        Me.txt_CalibrationCurrent.Text = "xxxxxxxxxx"
        Me.txt_CalibrationCurrent.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_CalibrationCurrent
        '
        Me.lbl_CalibrationCurrent.AutoSize = True
        Me.lbl_CalibrationCurrent.Location = New System.Drawing.Point(14, 30)
        Me.lbl_CalibrationCurrent.Name = "lbl_CalibrationCurrent"
        Me.lbl_CalibrationCurrent.Size = New System.Drawing.Size(96, 13)
        Me.lbl_CalibrationCurrent.TabIndex = 58
        Me.lbl_CalibrationCurrent.Text = "Calibration Current:"
        '
        'grp_CalibrationRegisters
        '
        Me.grp_CalibrationRegisters.Controls.Add(Me.cmd_ReadCalibrationRegisters)
        Me.grp_CalibrationRegisters.Controls.Add(Me.cmd_WriteCalibrationRegisters)
        Me.grp_CalibrationRegisters.Controls.Add(Me.chk_ApparentPowerDivisor)
        Me.grp_CalibrationRegisters.Controls.Add(Me.chk_PhaseCompensation)
        Me.grp_CalibrationRegisters.Controls.Add(Me.txt_ApparentPowerDivisor)
        Me.grp_CalibrationRegisters.Controls.Add(Me.lbl_ApparentPowerDivisor)
        Me.grp_CalibrationRegisters.Controls.Add(Me.txt_PhaseCompensation)
        Me.grp_CalibrationRegisters.Controls.Add(Me.lbl_PhaseCompensation)
        Me.grp_CalibrationRegisters.Controls.Add(Me.chk_DcOffsetCurrent)
        Me.grp_CalibrationRegisters.Controls.Add(Me.chk_OffsetReactivePower)
        Me.grp_CalibrationRegisters.Controls.Add(Me.chk_OffsetActivePower)
        Me.grp_CalibrationRegisters.Controls.Add(Me.chk_OffsetCurrentRMS)
        Me.grp_CalibrationRegisters.Controls.Add(Me.chk_GainReactivePower)
        Me.grp_CalibrationRegisters.Controls.Add(Me.chk_GainActivePower)
        Me.grp_CalibrationRegisters.Controls.Add(Me.chk_GainVoltageRMS)
        Me.grp_CalibrationRegisters.Controls.Add(Me.chk_GainCurrentRMS)
        Me.grp_CalibrationRegisters.Controls.Add(Me.txt_DcOffsetCurrent)
        Me.grp_CalibrationRegisters.Controls.Add(Me.lbl_DcOffsetCurrent)
        Me.grp_CalibrationRegisters.Controls.Add(Me.txt_OffsetReactivePower)
        Me.grp_CalibrationRegisters.Controls.Add(Me.lbl_OffsetReactivePower)
        Me.grp_CalibrationRegisters.Controls.Add(Me.txt_OffsetActivePower)
        Me.grp_CalibrationRegisters.Controls.Add(Me.lbl_OffsetActivePower)
        Me.grp_CalibrationRegisters.Controls.Add(Me.txt_OffsetCurrentRMS)
        Me.grp_CalibrationRegisters.Controls.Add(Me.lbl_OffsetCurrentRMS)
        Me.grp_CalibrationRegisters.Controls.Add(Me.txt_GainReactivePower)
        Me.grp_CalibrationRegisters.Controls.Add(Me.lbl_GainReactivePower)
        Me.grp_CalibrationRegisters.Controls.Add(Me.txt_GainActivePower)
        Me.grp_CalibrationRegisters.Controls.Add(Me.lbl_GainActivePower)
        Me.grp_CalibrationRegisters.Controls.Add(Me.txt_GainVoltageRMS)
        Me.grp_CalibrationRegisters.Controls.Add(Me.lbl_GainVoltageRMS)
        Me.grp_CalibrationRegisters.Controls.Add(Me.txt_GainCurrentRMS)
        Me.grp_CalibrationRegisters.Controls.Add(Me.lbl_GainCurrentRMS)
        Me.grp_CalibrationRegisters.Location = New System.Drawing.Point(6, 213)
        Me.grp_CalibrationRegisters.Name = "grp_CalibrationRegisters"
        Me.grp_CalibrationRegisters.Size = New System.Drawing.Size(504, 198)
        Me.grp_CalibrationRegisters.TabIndex = 26
        Me.grp_CalibrationRegisters.TabStop = False
        Me.grp_CalibrationRegisters.Text = "Calibration Registers:"
        '
        'cmd_ReadCalibrationRegisters
        '
        Me.cmd_ReadCalibrationRegisters.Location = New System.Drawing.Point(61, 164)
        Me.cmd_ReadCalibrationRegisters.Name = "cmd_ReadCalibrationRegisters"
        Me.cmd_ReadCalibrationRegisters.Size = New System.Drawing.Size(150, 23)
        Me.cmd_ReadCalibrationRegisters.TabIndex = 21
        Me.cmd_ReadCalibrationRegisters.Text = "Read Calibration Registers"
        Me.cmd_ReadCalibrationRegisters.UseVisualStyleBackColor = True
        '
        'cmd_WriteCalibrationRegisters
        '
        Me.cmd_WriteCalibrationRegisters.Location = New System.Drawing.Point(317, 164)
        Me.cmd_WriteCalibrationRegisters.Name = "cmd_WriteCalibrationRegisters"
        Me.cmd_WriteCalibrationRegisters.Size = New System.Drawing.Size(150, 23)
        Me.cmd_WriteCalibrationRegisters.TabIndex = 22
        Me.cmd_WriteCalibrationRegisters.Text = "Write Calibration Registers"
        Me.cmd_WriteCalibrationRegisters.UseVisualStyleBackColor = True
        '
        'chk_ApparentPowerDivisor
        '
        Me.chk_ApparentPowerDivisor.AutoSize = True
        Me.chk_ApparentPowerDivisor.Location = New System.Drawing.Point(473, 136)
        Me.chk_ApparentPowerDivisor.Name = "chk_ApparentPowerDivisor"
        Me.chk_ApparentPowerDivisor.Size = New System.Drawing.Size(15, 14)
        Me.chk_ApparentPowerDivisor.TabIndex = 20
        Me.chk_ApparentPowerDivisor.UseVisualStyleBackColor = True
        '
        'chk_PhaseCompensation
        '
        Me.chk_PhaseCompensation.AutoSize = True
        Me.chk_PhaseCompensation.Location = New System.Drawing.Point(217, 136)
        Me.chk_PhaseCompensation.Name = "chk_PhaseCompensation"
        Me.chk_PhaseCompensation.Size = New System.Drawing.Size(15, 14)
        Me.chk_PhaseCompensation.TabIndex = 10
        Me.chk_PhaseCompensation.UseVisualStyleBackColor = True
        '
        'txt_ApparentPowerDivisor
        '
        Me.txt_ApparentPowerDivisor.BackColor = System.Drawing.SystemColors.ControlDark
        Me.txt_ApparentPowerDivisor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_ApparentPowerDivisor.Location = New System.Drawing.Point(387, 132)
        Me.txt_ApparentPowerDivisor.MaxLength = 6
        Me.txt_ApparentPowerDivisor.Name = "txt_ApparentPowerDivisor"
        Me.txt_ApparentPowerDivisor.Size = New System.Drawing.Size(80, 20)
        Me.txt_ApparentPowerDivisor.TabIndex = 19
        Me.txt_ApparentPowerDivisor.Text = "xxxxxx"
        Me.txt_ApparentPowerDivisor.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_ApparentPowerDivisor
        '
        Me.lbl_ApparentPowerDivisor.AutoSize = True
        Me.lbl_ApparentPowerDivisor.Location = New System.Drawing.Point(251, 134)
        Me.lbl_ApparentPowerDivisor.Name = "lbl_ApparentPowerDivisor"
        Me.lbl_ApparentPowerDivisor.Size = New System.Drawing.Size(121, 13)
        Me.lbl_ApparentPowerDivisor.TabIndex = 64
        Me.lbl_ApparentPowerDivisor.Text = "Apparent Power Divisor:"
        '
        'txt_PhaseCompensation
        '
        Me.txt_PhaseCompensation.BackColor = System.Drawing.SystemColors.ControlDark
        Me.txt_PhaseCompensation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_PhaseCompensation.Location = New System.Drawing.Point(131, 132)
        Me.txt_PhaseCompensation.MaxLength = 5
        Me.txt_PhaseCompensation.Name = "txt_PhaseCompensation"
        Me.txt_PhaseCompensation.Size = New System.Drawing.Size(80, 20)
        Me.txt_PhaseCompensation.TabIndex = 9
        Me.txt_PhaseCompensation.Text = "xxxxxx"
        Me.txt_PhaseCompensation.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_PhaseCompensation
        '
        Me.lbl_PhaseCompensation.AutoSize = True
        Me.lbl_PhaseCompensation.Location = New System.Drawing.Point(14, 134)
        Me.lbl_PhaseCompensation.Name = "lbl_PhaseCompensation"
        Me.lbl_PhaseCompensation.Size = New System.Drawing.Size(110, 13)
        Me.lbl_PhaseCompensation.TabIndex = 62
        Me.lbl_PhaseCompensation.Text = "Phase Compensation:"
        '
        'chk_DcOffsetCurrent
        '
        Me.chk_DcOffsetCurrent.AutoSize = True
        Me.chk_DcOffsetCurrent.Location = New System.Drawing.Point(473, 110)
        Me.chk_DcOffsetCurrent.Name = "chk_DcOffsetCurrent"
        Me.chk_DcOffsetCurrent.Size = New System.Drawing.Size(15, 14)
        Me.chk_DcOffsetCurrent.TabIndex = 18
        Me.chk_DcOffsetCurrent.UseVisualStyleBackColor = True
        '
        'chk_OffsetReactivePower
        '
        Me.chk_OffsetReactivePower.AutoSize = True
        Me.chk_OffsetReactivePower.Location = New System.Drawing.Point(473, 84)
        Me.chk_OffsetReactivePower.Name = "chk_OffsetReactivePower"
        Me.chk_OffsetReactivePower.Size = New System.Drawing.Size(15, 14)
        Me.chk_OffsetReactivePower.TabIndex = 16
        Me.chk_OffsetReactivePower.UseVisualStyleBackColor = True
        '
        'chk_OffsetActivePower
        '
        Me.chk_OffsetActivePower.AutoSize = True
        Me.chk_OffsetActivePower.Location = New System.Drawing.Point(473, 58)
        Me.chk_OffsetActivePower.Name = "chk_OffsetActivePower"
        Me.chk_OffsetActivePower.Size = New System.Drawing.Size(15, 14)
        Me.chk_OffsetActivePower.TabIndex = 14
        Me.chk_OffsetActivePower.UseVisualStyleBackColor = True
        '
        'chk_OffsetCurrentRMS
        '
        Me.chk_OffsetCurrentRMS.AutoSize = True
        Me.chk_OffsetCurrentRMS.Location = New System.Drawing.Point(473, 32)
        Me.chk_OffsetCurrentRMS.Name = "chk_OffsetCurrentRMS"
        Me.chk_OffsetCurrentRMS.Size = New System.Drawing.Size(15, 14)
        Me.chk_OffsetCurrentRMS.TabIndex = 12
        Me.chk_OffsetCurrentRMS.UseVisualStyleBackColor = True
        '
        'chk_GainReactivePower
        '
        Me.chk_GainReactivePower.AutoSize = True
        Me.chk_GainReactivePower.Location = New System.Drawing.Point(217, 110)
        Me.chk_GainReactivePower.Name = "chk_GainReactivePower"
        Me.chk_GainReactivePower.Size = New System.Drawing.Size(15, 14)
        Me.chk_GainReactivePower.TabIndex = 8
        Me.chk_GainReactivePower.UseVisualStyleBackColor = True
        '
        'chk_GainActivePower
        '
        Me.chk_GainActivePower.AutoSize = True
        Me.chk_GainActivePower.Location = New System.Drawing.Point(217, 84)
        Me.chk_GainActivePower.Name = "chk_GainActivePower"
        Me.chk_GainActivePower.Size = New System.Drawing.Size(15, 14)
        Me.chk_GainActivePower.TabIndex = 6
        Me.chk_GainActivePower.UseVisualStyleBackColor = True
        '
        'chk_GainVoltageRMS
        '
        Me.chk_GainVoltageRMS.AutoSize = True
        Me.chk_GainVoltageRMS.Location = New System.Drawing.Point(217, 58)
        Me.chk_GainVoltageRMS.Name = "chk_GainVoltageRMS"
        Me.chk_GainVoltageRMS.Size = New System.Drawing.Size(15, 14)
        Me.chk_GainVoltageRMS.TabIndex = 4
        Me.chk_GainVoltageRMS.UseVisualStyleBackColor = True
        '
        'chk_GainCurrentRMS
        '
        Me.chk_GainCurrentRMS.AutoSize = True
        Me.chk_GainCurrentRMS.Location = New System.Drawing.Point(217, 32)
        Me.chk_GainCurrentRMS.Name = "chk_GainCurrentRMS"
        Me.chk_GainCurrentRMS.Size = New System.Drawing.Size(15, 14)
        Me.chk_GainCurrentRMS.TabIndex = 2
        Me.chk_GainCurrentRMS.UseVisualStyleBackColor = True
        '
        'txt_DcOffsetCurrent
        '
        Me.txt_DcOffsetCurrent.BackColor = System.Drawing.SystemColors.ControlDark
        Me.txt_DcOffsetCurrent.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_DcOffsetCurrent.Location = New System.Drawing.Point(387, 106)
        Me.txt_DcOffsetCurrent.MaxLength = 6
        Me.txt_DcOffsetCurrent.Name = "txt_DcOffsetCurrent"
        Me.txt_DcOffsetCurrent.Size = New System.Drawing.Size(80, 20)
        Me.txt_DcOffsetCurrent.TabIndex = 17
        Me.txt_DcOffsetCurrent.Text = "xxxxxx"
        Me.txt_DcOffsetCurrent.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_DcOffsetCurrent
        '
        Me.lbl_DcOffsetCurrent.AutoSize = True
        Me.lbl_DcOffsetCurrent.Location = New System.Drawing.Point(251, 108)
        Me.lbl_DcOffsetCurrent.Name = "lbl_DcOffsetCurrent"
        Me.lbl_DcOffsetCurrent.Size = New System.Drawing.Size(93, 13)
        Me.lbl_DcOffsetCurrent.TabIndex = 52
        Me.lbl_DcOffsetCurrent.Text = "DC Offset Current:"
        '
        'txt_OffsetReactivePower
        '
        Me.txt_OffsetReactivePower.BackColor = System.Drawing.SystemColors.ControlDark
        Me.txt_OffsetReactivePower.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_OffsetReactivePower.Location = New System.Drawing.Point(387, 80)
        Me.txt_OffsetReactivePower.MaxLength = 11
        Me.txt_OffsetReactivePower.Name = "txt_OffsetReactivePower"
        Me.txt_OffsetReactivePower.Size = New System.Drawing.Size(80, 20)
        Me.txt_OffsetReactivePower.TabIndex = 15
        Me.txt_OffsetReactivePower.Text = "xxxxxxxxxx"
        Me.txt_OffsetReactivePower.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_OffsetReactivePower
        '
        Me.lbl_OffsetReactivePower.AutoSize = True
        Me.lbl_OffsetReactivePower.Location = New System.Drawing.Point(251, 82)
        Me.lbl_OffsetReactivePower.Name = "lbl_OffsetReactivePower"
        Me.lbl_OffsetReactivePower.Size = New System.Drawing.Size(134, 13)
        Me.lbl_OffsetReactivePower.TabIndex = 50
        Me.lbl_OffsetReactivePower.Text = "AC Offset Reactive Power:"
        '
        'txt_OffsetActivePower
        '
        Me.txt_OffsetActivePower.BackColor = System.Drawing.SystemColors.ControlDark
        Me.txt_OffsetActivePower.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_OffsetActivePower.Location = New System.Drawing.Point(387, 54)
        Me.txt_OffsetActivePower.MaxLength = 11
        Me.txt_OffsetActivePower.Name = "txt_OffsetActivePower"
        Me.txt_OffsetActivePower.Size = New System.Drawing.Size(80, 20)
        Me.txt_OffsetActivePower.TabIndex = 13
        Me.txt_OffsetActivePower.Text = "xxxxxxxxxx"
        Me.txt_OffsetActivePower.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_OffsetActivePower
        '
        Me.lbl_OffsetActivePower.AutoSize = True
        Me.lbl_OffsetActivePower.Location = New System.Drawing.Point(251, 56)
        Me.lbl_OffsetActivePower.Name = "lbl_OffsetActivePower"
        Me.lbl_OffsetActivePower.Size = New System.Drawing.Size(121, 13)
        Me.lbl_OffsetActivePower.TabIndex = 48
        Me.lbl_OffsetActivePower.Text = "AC Offset Active Power:"
        '
        'txt_OffsetCurrentRMS
        '
        Me.txt_OffsetCurrentRMS.BackColor = System.Drawing.SystemColors.ControlDark
        Me.txt_OffsetCurrentRMS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_OffsetCurrentRMS.Location = New System.Drawing.Point(387, 28)
        Me.txt_OffsetCurrentRMS.MaxLength = 11
        Me.txt_OffsetCurrentRMS.Name = "txt_OffsetCurrentRMS"
        Me.txt_OffsetCurrentRMS.Size = New System.Drawing.Size(80, 20)
        Me.txt_OffsetCurrentRMS.TabIndex = 11
        Me.txt_OffsetCurrentRMS.Text = "xxxxxxxxxx"
        Me.txt_OffsetCurrentRMS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_OffsetCurrentRMS
        '
        Me.lbl_OffsetCurrentRMS.AutoSize = True
        Me.lbl_OffsetCurrentRMS.Location = New System.Drawing.Point(251, 30)
        Me.lbl_OffsetCurrentRMS.Name = "lbl_OffsetCurrentRMS"
        Me.lbl_OffsetCurrentRMS.Size = New System.Drawing.Size(119, 13)
        Me.lbl_OffsetCurrentRMS.TabIndex = 46
        Me.lbl_OffsetCurrentRMS.Text = "AC Offset Current RMS:"
        '
        'txt_GainReactivePower
        '
        Me.txt_GainReactivePower.BackColor = System.Drawing.SystemColors.ControlDark
        Me.txt_GainReactivePower.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_GainReactivePower.Location = New System.Drawing.Point(131, 106)
        Me.txt_GainReactivePower.MaxLength = 5
        Me.txt_GainReactivePower.Name = "txt_GainReactivePower"
        Me.txt_GainReactivePower.Size = New System.Drawing.Size(80, 20)
        Me.txt_GainReactivePower.TabIndex = 7
        Me.txt_GainReactivePower.Text = "xxxxx"
        Me.txt_GainReactivePower.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_GainReactivePower
        '
        Me.lbl_GainReactivePower.AutoSize = True
        Me.lbl_GainReactivePower.Location = New System.Drawing.Point(14, 108)
        Me.lbl_GainReactivePower.Name = "lbl_GainReactivePower"
        Me.lbl_GainReactivePower.Size = New System.Drawing.Size(111, 13)
        Me.lbl_GainReactivePower.TabIndex = 44
        Me.lbl_GainReactivePower.Text = "Gain Reactive Power:"
        '
        'txt_GainActivePower
        '
        Me.txt_GainActivePower.BackColor = System.Drawing.SystemColors.ControlDark
        Me.txt_GainActivePower.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_GainActivePower.Location = New System.Drawing.Point(131, 80)
        Me.txt_GainActivePower.MaxLength = 5
        Me.txt_GainActivePower.Name = "txt_GainActivePower"
        Me.txt_GainActivePower.Size = New System.Drawing.Size(80, 20)
        Me.txt_GainActivePower.TabIndex = 5
        Me.txt_GainActivePower.Text = "xxxxx"
        Me.txt_GainActivePower.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_GainActivePower
        '
        Me.lbl_GainActivePower.AutoSize = True
        Me.lbl_GainActivePower.Location = New System.Drawing.Point(14, 82)
        Me.lbl_GainActivePower.Name = "lbl_GainActivePower"
        Me.lbl_GainActivePower.Size = New System.Drawing.Size(98, 13)
        Me.lbl_GainActivePower.TabIndex = 42
        Me.lbl_GainActivePower.Text = "Gain Active Power:"
        '
        'txt_GainVoltageRMS
        '
        Me.txt_GainVoltageRMS.BackColor = System.Drawing.SystemColors.ControlDark
        Me.txt_GainVoltageRMS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_GainVoltageRMS.Location = New System.Drawing.Point(131, 54)
        Me.txt_GainVoltageRMS.MaxLength = 5
        Me.txt_GainVoltageRMS.Name = "txt_GainVoltageRMS"
        Me.txt_GainVoltageRMS.Size = New System.Drawing.Size(80, 20)
        Me.txt_GainVoltageRMS.TabIndex = 3
        Me.txt_GainVoltageRMS.Text = "xxxxx"
        Me.txt_GainVoltageRMS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_GainVoltageRMS
        '
        Me.lbl_GainVoltageRMS.AutoSize = True
        Me.lbl_GainVoltageRMS.Location = New System.Drawing.Point(14, 56)
        Me.lbl_GainVoltageRMS.Name = "lbl_GainVoltageRMS"
        Me.lbl_GainVoltageRMS.Size = New System.Drawing.Size(98, 13)
        Me.lbl_GainVoltageRMS.TabIndex = 40
        Me.lbl_GainVoltageRMS.Text = "Gain Voltage RMS:"
        '
        'txt_GainCurrentRMS
        '
        Me.txt_GainCurrentRMS.BackColor = System.Drawing.SystemColors.ControlDark
        Me.txt_GainCurrentRMS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_GainCurrentRMS.Location = New System.Drawing.Point(131, 28)
        Me.txt_GainCurrentRMS.MaxLength = 5
        Me.txt_GainCurrentRMS.Name = "txt_GainCurrentRMS"
        Me.txt_GainCurrentRMS.Size = New System.Drawing.Size(80, 20)
        Me.txt_GainCurrentRMS.TabIndex = 1
        Me.txt_GainCurrentRMS.Text = "xxxxx"
        Me.txt_GainCurrentRMS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_GainCurrentRMS
        '
        Me.lbl_GainCurrentRMS.AutoSize = True
        Me.lbl_GainCurrentRMS.Location = New System.Drawing.Point(14, 30)
        Me.lbl_GainCurrentRMS.Name = "lbl_GainCurrentRMS"
        Me.lbl_GainCurrentRMS.Size = New System.Drawing.Size(96, 13)
        Me.lbl_GainCurrentRMS.TabIndex = 38
        Me.lbl_GainCurrentRMS.Text = "Gain Current RMS:"
        '
        'grp_OutputRegisters
        '
        Me.grp_OutputRegisters.Controls.Add(Me.cmd_SetDecimals)
        Me.grp_OutputRegisters.Controls.Add(Me.cmd_StopReadReg)
        Me.grp_OutputRegisters.Controls.Add(Me.cmd_StartReadReg)
        Me.grp_OutputRegisters.Controls.Add(Me.grp_SystemStatusRegister)
        Me.grp_OutputRegisters.Controls.Add(Me.cmd_StopAndResetEnergyAccumulation)
        Me.grp_OutputRegisters.Controls.Add(Me.lbl_ExportReactiveEnergy)
        Me.grp_OutputRegisters.Controls.Add(Me.cmd_StartEnergyAccumulation)
        Me.grp_OutputRegisters.Controls.Add(Me.txt_ExportReactiveEnergy)
        Me.grp_OutputRegisters.Controls.Add(Me.lbl_ImportReactiveEnergy)
        Me.grp_OutputRegisters.Controls.Add(Me.txt_ImportReactiveEnergy)
        Me.grp_OutputRegisters.Controls.Add(Me.lbl_ExportActiveEnergy)
        Me.grp_OutputRegisters.Controls.Add(Me.txt_ExportActiveEnergy)
        Me.grp_OutputRegisters.Controls.Add(Me.lbl_ImportActiveEnergy)
        Me.grp_OutputRegisters.Controls.Add(Me.txt_ImportActiveEnergy)
        Me.grp_OutputRegisters.Controls.Add(Me.lbl_Q)
        Me.grp_OutputRegisters.Controls.Add(Me.txt_Q)
        Me.grp_OutputRegisters.Controls.Add(Me.lbl_P)
        Me.grp_OutputRegisters.Controls.Add(Me.txt_P)
        Me.grp_OutputRegisters.Controls.Add(Me.lbl_S)
        Me.grp_OutputRegisters.Controls.Add(Me.txt_S)
        Me.grp_OutputRegisters.Controls.Add(Me.lbl_PF)
        Me.grp_OutputRegisters.Controls.Add(Me.txt_PF)
        Me.grp_OutputRegisters.Controls.Add(Me.lbl_Freq)
        Me.grp_OutputRegisters.Controls.Add(Me.txt_Freq)
        Me.grp_OutputRegisters.Controls.Add(Me.lbl_Irms)
        Me.grp_OutputRegisters.Controls.Add(Me.txt_Irms)
        Me.grp_OutputRegisters.Controls.Add(Me.lbl_Vrms)
        Me.grp_OutputRegisters.Controls.Add(Me.txt_Vrms)
        Me.grp_OutputRegisters.Location = New System.Drawing.Point(6, 6)
        Me.grp_OutputRegisters.Name = "grp_OutputRegisters"
        Me.grp_OutputRegisters.Size = New System.Drawing.Size(812, 201)
        Me.grp_OutputRegisters.TabIndex = 25
        Me.grp_OutputRegisters.TabStop = False
        Me.grp_OutputRegisters.Text = "Output registers:"
        '
        'cmd_SetDecimals
        '
        Me.cmd_SetDecimals.Location = New System.Drawing.Point(163, 170)
        Me.cmd_SetDecimals.Name = "cmd_SetDecimals"
        Me.cmd_SetDecimals.Size = New System.Drawing.Size(95, 23)
        Me.cmd_SetDecimals.TabIndex = 73
        Me.cmd_SetDecimals.Text = "Set the Decimals"
        Me.cmd_SetDecimals.UseVisualStyleBackColor = True
        '
        'cmd_StopReadReg
        '
        Me.cmd_StopReadReg.Location = New System.Drawing.Point(90, 170)
        Me.cmd_StopReadReg.Name = "cmd_StopReadReg"
        Me.cmd_StopReadReg.Size = New System.Drawing.Size(70, 23)
        Me.cmd_StopReadReg.TabIndex = 13
        Me.cmd_StopReadReg.Text = "Stop Read"
        Me.cmd_StopReadReg.UseVisualStyleBackColor = True
        '
        'cmd_StartReadReg
        '
        Me.cmd_StartReadReg.Location = New System.Drawing.Point(17, 170)
        Me.cmd_StartReadReg.Name = "cmd_StartReadReg"
        Me.cmd_StartReadReg.Size = New System.Drawing.Size(70, 23)
        Me.cmd_StartReadReg.TabIndex = 12
        Me.cmd_StartReadReg.Text = "Start Read"
        Me.cmd_StartReadReg.UseVisualStyleBackColor = True
        '
        'grp_SystemStatusRegister
        '
        Me.grp_SystemStatusRegister.Controls.Add(Me.lbl_Event2)
        Me.grp_SystemStatusRegister.Controls.Add(Me.pct_Event2)
        Me.grp_SystemStatusRegister.Controls.Add(Me.lbl_Event1)
        Me.grp_SystemStatusRegister.Controls.Add(Me.pct_Event1)
        Me.grp_SystemStatusRegister.Controls.Add(Me.lbl_Overtemp)
        Me.grp_SystemStatusRegister.Controls.Add(Me.pct_Overtemp)
        Me.grp_SystemStatusRegister.Controls.Add(Me.lbl_SignPr)
        Me.grp_SystemStatusRegister.Controls.Add(Me.pct_SignPr)
        Me.grp_SystemStatusRegister.Controls.Add(Me.lbl_SignPa)
        Me.grp_SystemStatusRegister.Controls.Add(Me.lbl_Overpow)
        Me.grp_SystemStatusRegister.Controls.Add(Me.lbl_Overcur)
        Me.grp_SystemStatusRegister.Controls.Add(Me.lbl_Vsurge)
        Me.grp_SystemStatusRegister.Controls.Add(Me.lbl_Vsag)
        Me.grp_SystemStatusRegister.Controls.Add(Me.pct_SignPa)
        Me.grp_SystemStatusRegister.Controls.Add(Me.pct_Overpow)
        Me.grp_SystemStatusRegister.Controls.Add(Me.pct_Overcur)
        Me.grp_SystemStatusRegister.Controls.Add(Me.pct_Vsurge)
        Me.grp_SystemStatusRegister.Controls.Add(Me.pct_Vsag)
        Me.grp_SystemStatusRegister.Location = New System.Drawing.Point(511, 15)
        Me.grp_SystemStatusRegister.Name = "grp_SystemStatusRegister"
        Me.grp_SystemStatusRegister.Size = New System.Drawing.Size(293, 149)
        Me.grp_SystemStatusRegister.TabIndex = 72
        Me.grp_SystemStatusRegister.TabStop = False
        Me.grp_SystemStatusRegister.Text = "System Status Register:"
        '
        'lbl_Event2
        '
        Me.lbl_Event2.AutoSize = True
        Me.lbl_Event2.Location = New System.Drawing.Point(236, 122)
        Me.lbl_Event2.Name = "lbl_Event2"
        Me.lbl_Event2.Size = New System.Drawing.Size(52, 13)
        Me.lbl_Event2.TabIndex = 83
        Me.lbl_Event2.Text = "EVENT 2"
        '
        'pct_Event2
        '
        Me.pct_Event2.BackgroundImage = CType(resources.GetObject("pct_Event2.BackgroundImage"), System.Drawing.Image)
        Me.pct_Event2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pct_Event2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pct_Event2.InitialImage = Nothing
        Me.pct_Event2.Location = New System.Drawing.Point(204, 116)
        Me.pct_Event2.Name = "pct_Event2"
        Me.pct_Event2.Size = New System.Drawing.Size(26, 26)
        Me.pct_Event2.TabIndex = 82
        Me.pct_Event2.TabStop = False
        '
        'lbl_Event1
        '
        Me.lbl_Event1.AutoSize = True
        Me.lbl_Event1.Location = New System.Drawing.Point(144, 122)
        Me.lbl_Event1.Name = "lbl_Event1"
        Me.lbl_Event1.Size = New System.Drawing.Size(52, 13)
        Me.lbl_Event1.TabIndex = 81
        Me.lbl_Event1.Text = "EVENT 1"
        '
        'pct_Event1
        '
        Me.pct_Event1.BackgroundImage = CType(resources.GetObject("pct_Event1.BackgroundImage"), System.Drawing.Image)
        Me.pct_Event1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pct_Event1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pct_Event1.InitialImage = Nothing
        Me.pct_Event1.Location = New System.Drawing.Point(112, 116)
        Me.pct_Event1.Name = "pct_Event1"
        Me.pct_Event1.Size = New System.Drawing.Size(26, 26)
        Me.pct_Event1.TabIndex = 80
        Me.pct_Event1.TabStop = False
        '
        'lbl_Overtemp
        '
        Me.lbl_Overtemp.AutoSize = True
        Me.lbl_Overtemp.Location = New System.Drawing.Point(144, 90)
        Me.lbl_Overtemp.Name = "lbl_Overtemp"
        Me.lbl_Overtemp.Size = New System.Drawing.Size(67, 13)
        Me.lbl_Overtemp.TabIndex = 79
        Me.lbl_Overtemp.Text = "OVERTEMP"
        '
        'pct_Overtemp
        '
        Me.pct_Overtemp.BackgroundImage = CType(resources.GetObject("pct_Overtemp.BackgroundImage"), System.Drawing.Image)
        Me.pct_Overtemp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pct_Overtemp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pct_Overtemp.InitialImage = Nothing
        Me.pct_Overtemp.Location = New System.Drawing.Point(112, 84)
        Me.pct_Overtemp.Name = "pct_Overtemp"
        Me.pct_Overtemp.Size = New System.Drawing.Size(26, 26)
        Me.pct_Overtemp.TabIndex = 78
        Me.pct_Overtemp.TabStop = False
        '
        'lbl_SignPr
        '
        Me.lbl_SignPr.AutoSize = True
        Me.lbl_SignPr.Location = New System.Drawing.Point(144, 58)
        Me.lbl_SignPr.Name = "lbl_SignPr"
        Me.lbl_SignPr.Size = New System.Drawing.Size(133, 13)
        Me.lbl_SignPr.TabIndex = 77
        Me.lbl_SignPr.Text = "SIGN REACTIVE POWER"
        '
        'pct_SignPr
        '
        Me.pct_SignPr.BackgroundImage = CType(resources.GetObject("pct_SignPr.BackgroundImage"), System.Drawing.Image)
        Me.pct_SignPr.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pct_SignPr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pct_SignPr.InitialImage = Nothing
        Me.pct_SignPr.Location = New System.Drawing.Point(112, 52)
        Me.pct_SignPr.Name = "pct_SignPr"
        Me.pct_SignPr.Size = New System.Drawing.Size(26, 26)
        Me.pct_SignPr.TabIndex = 76
        Me.pct_SignPr.TabStop = False
        '
        'lbl_SignPa
        '
        Me.lbl_SignPa.AutoSize = True
        Me.lbl_SignPa.Location = New System.Drawing.Point(144, 26)
        Me.lbl_SignPa.Name = "lbl_SignPa"
        Me.lbl_SignPa.Size = New System.Drawing.Size(118, 13)
        Me.lbl_SignPa.TabIndex = 75
        Me.lbl_SignPa.Text = "SIGN ACTIVE POWER"
        '
        'lbl_Overpow
        '
        Me.lbl_Overpow.AutoSize = True
        Me.lbl_Overpow.Location = New System.Drawing.Point(42, 122)
        Me.lbl_Overpow.Name = "lbl_Overpow"
        Me.lbl_Overpow.Size = New System.Drawing.Size(63, 13)
        Me.lbl_Overpow.TabIndex = 74
        Me.lbl_Overpow.Text = "OVERPOW"
        '
        'lbl_Overcur
        '
        Me.lbl_Overcur.AutoSize = True
        Me.lbl_Overcur.Location = New System.Drawing.Point(42, 90)
        Me.lbl_Overcur.Name = "lbl_Overcur"
        Me.lbl_Overcur.Size = New System.Drawing.Size(60, 13)
        Me.lbl_Overcur.TabIndex = 73
        Me.lbl_Overcur.Text = "OVERCUR"
        '
        'lbl_Vsurge
        '
        Me.lbl_Vsurge.AutoSize = True
        Me.lbl_Vsurge.Location = New System.Drawing.Point(42, 58)
        Me.lbl_Vsurge.Name = "lbl_Vsurge"
        Me.lbl_Vsurge.Size = New System.Drawing.Size(52, 13)
        Me.lbl_Vsurge.TabIndex = 72
        Me.lbl_Vsurge.Text = "VSURGE"
        '
        'lbl_Vsag
        '
        Me.lbl_Vsag.AutoSize = True
        Me.lbl_Vsag.Location = New System.Drawing.Point(42, 26)
        Me.lbl_Vsag.Name = "lbl_Vsag"
        Me.lbl_Vsag.Size = New System.Drawing.Size(36, 13)
        Me.lbl_Vsag.TabIndex = 71
        Me.lbl_Vsag.Text = "VSAG"
        '
        'pct_SignPa
        '
        Me.pct_SignPa.BackgroundImage = CType(resources.GetObject("pct_SignPa.BackgroundImage"), System.Drawing.Image)
        Me.pct_SignPa.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pct_SignPa.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pct_SignPa.InitialImage = Nothing
        Me.pct_SignPa.Location = New System.Drawing.Point(112, 20)
        Me.pct_SignPa.Name = "pct_SignPa"
        Me.pct_SignPa.Size = New System.Drawing.Size(26, 26)
        Me.pct_SignPa.TabIndex = 4
        Me.pct_SignPa.TabStop = False
        '
        'pct_Overpow
        '
        Me.pct_Overpow.BackgroundImage = CType(resources.GetObject("pct_Overpow.BackgroundImage"), System.Drawing.Image)
        Me.pct_Overpow.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pct_Overpow.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pct_Overpow.InitialImage = Nothing
        Me.pct_Overpow.Location = New System.Drawing.Point(10, 116)
        Me.pct_Overpow.Name = "pct_Overpow"
        Me.pct_Overpow.Size = New System.Drawing.Size(26, 26)
        Me.pct_Overpow.TabIndex = 3
        Me.pct_Overpow.TabStop = False
        '
        'pct_Overcur
        '
        Me.pct_Overcur.BackgroundImage = CType(resources.GetObject("pct_Overcur.BackgroundImage"), System.Drawing.Image)
        Me.pct_Overcur.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pct_Overcur.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pct_Overcur.InitialImage = Nothing
        Me.pct_Overcur.Location = New System.Drawing.Point(10, 84)
        Me.pct_Overcur.Name = "pct_Overcur"
        Me.pct_Overcur.Size = New System.Drawing.Size(26, 26)
        Me.pct_Overcur.TabIndex = 2
        Me.pct_Overcur.TabStop = False
        '
        'pct_Vsurge
        '
        Me.pct_Vsurge.BackgroundImage = CType(resources.GetObject("pct_Vsurge.BackgroundImage"), System.Drawing.Image)
        Me.pct_Vsurge.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pct_Vsurge.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pct_Vsurge.InitialImage = Nothing
        Me.pct_Vsurge.Location = New System.Drawing.Point(10, 52)
        Me.pct_Vsurge.Name = "pct_Vsurge"
        Me.pct_Vsurge.Size = New System.Drawing.Size(26, 26)
        Me.pct_Vsurge.TabIndex = 1
        Me.pct_Vsurge.TabStop = False
        '
        'pct_Vsag
        '
        Me.pct_Vsag.BackgroundImage = CType(resources.GetObject("pct_Vsag.BackgroundImage"), System.Drawing.Image)
        Me.pct_Vsag.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pct_Vsag.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pct_Vsag.InitialImage = Nothing
        Me.pct_Vsag.Location = New System.Drawing.Point(10, 20)
        Me.pct_Vsag.Name = "pct_Vsag"
        Me.pct_Vsag.Size = New System.Drawing.Size(26, 26)
        Me.pct_Vsag.TabIndex = 0
        Me.pct_Vsag.TabStop = False
        '
        'cmd_StopAndResetEnergyAccumulation
        '
        Me.cmd_StopAndResetEnergyAccumulation.Location = New System.Drawing.Point(384, 170)
        Me.cmd_StopAndResetEnergyAccumulation.Name = "cmd_StopAndResetEnergyAccumulation"
        Me.cmd_StopAndResetEnergyAccumulation.Size = New System.Drawing.Size(120, 23)
        Me.cmd_StopAndResetEnergyAccumulation.TabIndex = 15
        Me.cmd_StopAndResetEnergyAccumulation.Text = "Disable Energy Acc."
        Me.cmd_StopAndResetEnergyAccumulation.UseVisualStyleBackColor = True
        '
        'lbl_ExportReactiveEnergy
        '
        Me.lbl_ExportReactiveEnergy.AutoSize = True
        Me.lbl_ExportReactiveEnergy.Location = New System.Drawing.Point(262, 138)
        Me.lbl_ExportReactiveEnergy.Name = "lbl_ExportReactiveEnergy"
        Me.lbl_ExportReactiveEnergy.Size = New System.Drawing.Size(122, 13)
        Me.lbl_ExportReactiveEnergy.TabIndex = 43
        Me.lbl_ExportReactiveEnergy.Text = "Export Reactive Energy:"
        '
        'cmd_StartEnergyAccumulation
        '
        Me.cmd_StartEnergyAccumulation.Location = New System.Drawing.Point(260, 170)
        Me.cmd_StartEnergyAccumulation.Name = "cmd_StartEnergyAccumulation"
        Me.cmd_StartEnergyAccumulation.Size = New System.Drawing.Size(120, 23)
        Me.cmd_StartEnergyAccumulation.TabIndex = 14
        Me.cmd_StartEnergyAccumulation.Text = "Enable Energy Acc."
        Me.cmd_StartEnergyAccumulation.UseVisualStyleBackColor = True
        '
        'txt_ExportReactiveEnergy
        '
        Me.txt_ExportReactiveEnergy.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txt_ExportReactiveEnergy.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_ExportReactiveEnergy.Location = New System.Drawing.Point(384, 136)
        Me.txt_ExportReactiveEnergy.Name = "txt_ExportReactiveEnergy"
        Me.txt_ExportReactiveEnergy.ReadOnly = True
        Me.txt_ExportReactiveEnergy.Size = New System.Drawing.Size(120, 20)
        Me.txt_ExportReactiveEnergy.TabIndex = 11
        Me.txt_ExportReactiveEnergy.Text = "xxxxxxxxxxxxxxxxxxxx"
        Me.txt_ExportReactiveEnergy.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_ImportReactiveEnergy
        '
        Me.lbl_ImportReactiveEnergy.AutoSize = True
        Me.lbl_ImportReactiveEnergy.Location = New System.Drawing.Point(14, 138)
        Me.lbl_ImportReactiveEnergy.Name = "lbl_ImportReactiveEnergy"
        Me.lbl_ImportReactiveEnergy.Size = New System.Drawing.Size(121, 13)
        Me.lbl_ImportReactiveEnergy.TabIndex = 41
        Me.lbl_ImportReactiveEnergy.Text = "Import Reactive Energy:"
        '
        'txt_ImportReactiveEnergy
        '
        Me.txt_ImportReactiveEnergy.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txt_ImportReactiveEnergy.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_ImportReactiveEnergy.Location = New System.Drawing.Point(136, 136)
        Me.txt_ImportReactiveEnergy.Name = "txt_ImportReactiveEnergy"
        Me.txt_ImportReactiveEnergy.ReadOnly = True
        Me.txt_ImportReactiveEnergy.Size = New System.Drawing.Size(120, 20)
        Me.txt_ImportReactiveEnergy.TabIndex = 10
        Me.txt_ImportReactiveEnergy.Text = "xxxxxxxxxxxxxxxxxxxx"
        Me.txt_ImportReactiveEnergy.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_ExportActiveEnergy
        '
        Me.lbl_ExportActiveEnergy.AutoSize = True
        Me.lbl_ExportActiveEnergy.Location = New System.Drawing.Point(262, 102)
        Me.lbl_ExportActiveEnergy.Name = "lbl_ExportActiveEnergy"
        Me.lbl_ExportActiveEnergy.Size = New System.Drawing.Size(109, 13)
        Me.lbl_ExportActiveEnergy.TabIndex = 39
        Me.lbl_ExportActiveEnergy.Text = "Export Active Energy:"
        '
        'txt_ExportActiveEnergy
        '
        Me.txt_ExportActiveEnergy.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txt_ExportActiveEnergy.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_ExportActiveEnergy.Location = New System.Drawing.Point(384, 100)
        Me.txt_ExportActiveEnergy.Name = "txt_ExportActiveEnergy"
        Me.txt_ExportActiveEnergy.ReadOnly = True
        Me.txt_ExportActiveEnergy.Size = New System.Drawing.Size(120, 20)
        Me.txt_ExportActiveEnergy.TabIndex = 9
        Me.txt_ExportActiveEnergy.Text = "xxxxxxxxxxxxxxxxxxxx"
        Me.txt_ExportActiveEnergy.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_ImportActiveEnergy
        '
        Me.lbl_ImportActiveEnergy.AutoSize = True
        Me.lbl_ImportActiveEnergy.Location = New System.Drawing.Point(14, 102)
        Me.lbl_ImportActiveEnergy.Name = "lbl_ImportActiveEnergy"
        Me.lbl_ImportActiveEnergy.Size = New System.Drawing.Size(108, 13)
        Me.lbl_ImportActiveEnergy.TabIndex = 37
        Me.lbl_ImportActiveEnergy.Text = "Import Active Energy:"
        '
        'txt_ImportActiveEnergy
        '
        Me.txt_ImportActiveEnergy.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txt_ImportActiveEnergy.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_ImportActiveEnergy.Location = New System.Drawing.Point(136, 100)
        Me.txt_ImportActiveEnergy.Name = "txt_ImportActiveEnergy"
        Me.txt_ImportActiveEnergy.ReadOnly = True
        Me.txt_ImportActiveEnergy.Size = New System.Drawing.Size(120, 20)
        Me.txt_ImportActiveEnergy.TabIndex = 8
        Me.txt_ImportActiveEnergy.Text = "xxxxxxxxxxxxxxxxxxxx"
        Me.txt_ImportActiveEnergy.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_Q
        '
        Me.lbl_Q.AutoSize = True
        Me.lbl_Q.Location = New System.Drawing.Point(282, 66)
        Me.lbl_Q.Name = "lbl_Q"
        Me.lbl_Q.Size = New System.Drawing.Size(18, 13)
        Me.lbl_Q.TabIndex = 35
        Me.lbl_Q.Text = "Q:"
        '
        'txt_Q
        '
        Me.txt_Q.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txt_Q.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_Q.Location = New System.Drawing.Point(301, 64)
        Me.txt_Q.Name = "txt_Q"
        Me.txt_Q.ReadOnly = True
        Me.txt_Q.Size = New System.Drawing.Size(80, 20)
        Me.txt_Q.TabIndex = 7
        Me.txt_Q.Text = "xxxxx"
        Me.txt_Q.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_P
        '
        Me.lbl_P.AutoSize = True
        Me.lbl_P.Location = New System.Drawing.Point(156, 66)
        Me.lbl_P.Name = "lbl_P"
        Me.lbl_P.Size = New System.Drawing.Size(17, 13)
        Me.lbl_P.TabIndex = 33
        Me.lbl_P.Text = "P:"
        '
        'txt_P
        '
        Me.txt_P.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txt_P.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_P.Location = New System.Drawing.Point(173, 64)
        Me.txt_P.Name = "txt_P"
        Me.txt_P.ReadOnly = True
        Me.txt_P.Size = New System.Drawing.Size(80, 20)
        Me.txt_P.TabIndex = 6
        Me.txt_P.Text = "xxxxx"
        Me.txt_P.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_S
        '
        Me.lbl_S.AutoSize = True
        Me.lbl_S.Location = New System.Drawing.Point(30, 66)
        Me.lbl_S.Name = "lbl_S"
        Me.lbl_S.Size = New System.Drawing.Size(17, 13)
        Me.lbl_S.TabIndex = 31
        Me.lbl_S.Text = "S:"
        '
        'txt_S
        '
        Me.txt_S.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txt_S.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_S.Location = New System.Drawing.Point(47, 64)
        Me.txt_S.Name = "txt_S"
        Me.txt_S.ReadOnly = True
        Me.txt_S.Size = New System.Drawing.Size(80, 20)
        Me.txt_S.TabIndex = 5
        Me.txt_S.Text = "xxxxx"
        Me.txt_S.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_PF
        '
        Me.lbl_PF.AutoSize = True
        Me.lbl_PF.Location = New System.Drawing.Point(399, 30)
        Me.lbl_PF.Name = "lbl_PF"
        Me.lbl_PF.Size = New System.Drawing.Size(23, 13)
        Me.lbl_PF.TabIndex = 29
        Me.lbl_PF.Text = "PF:"
        '
        'txt_PF
        '
        Me.txt_PF.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txt_PF.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_PF.Location = New System.Drawing.Point(422, 28)
        Me.txt_PF.Name = "txt_PF"
        Me.txt_PF.ReadOnly = True
        Me.txt_PF.Size = New System.Drawing.Size(80, 20)
        Me.txt_PF.TabIndex = 4
        Me.txt_PF.Text = "x.xxx"
        Me.txt_PF.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_Freq
        '
        Me.lbl_Freq.AutoSize = True
        Me.lbl_Freq.Location = New System.Drawing.Point(269, 30)
        Me.lbl_Freq.Name = "lbl_Freq"
        Me.lbl_Freq.Size = New System.Drawing.Size(31, 13)
        Me.lbl_Freq.TabIndex = 27
        Me.lbl_Freq.Text = "Freq:"
        '
        'txt_Freq
        '
        Me.txt_Freq.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txt_Freq.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_Freq.Location = New System.Drawing.Point(301, 28)
        Me.txt_Freq.Name = "txt_Freq"
        Me.txt_Freq.ReadOnly = True
        Me.txt_Freq.Size = New System.Drawing.Size(80, 20)
        Me.txt_Freq.TabIndex = 3
        Me.txt_Freq.Text = "xx.xxx"
        Me.txt_Freq.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_Irms
        '
        Me.lbl_Irms.AutoSize = True
        Me.lbl_Irms.Location = New System.Drawing.Point(144, 30)
        Me.lbl_Irms.Name = "lbl_Irms"
        Me.lbl_Irms.Size = New System.Drawing.Size(29, 13)
        Me.lbl_Irms.TabIndex = 25
        Me.lbl_Irms.Text = "Irms:"
        '
        'txt_Irms
        '
        Me.txt_Irms.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txt_Irms.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_Irms.Location = New System.Drawing.Point(173, 28)
        Me.txt_Irms.Name = "txt_Irms"
        Me.txt_Irms.ReadOnly = True
        Me.txt_Irms.Size = New System.Drawing.Size(80, 20)
        Me.txt_Irms.TabIndex = 2
        Me.txt_Irms.Text = "xx.xxx"
        Me.txt_Irms.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_Vrms
        '
        Me.lbl_Vrms.AutoSize = True
        Me.lbl_Vrms.Location = New System.Drawing.Point(14, 30)
        Me.lbl_Vrms.Name = "lbl_Vrms"
        Me.lbl_Vrms.Size = New System.Drawing.Size(33, 13)
        Me.lbl_Vrms.TabIndex = 23
        Me.lbl_Vrms.Text = "Vrms:"
        '
        'txt_Vrms
        '
        Me.txt_Vrms.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txt_Vrms.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_Vrms.Location = New System.Drawing.Point(47, 28)
        Me.txt_Vrms.MaxLength = 7
        Me.txt_Vrms.Name = "txt_Vrms"
        Me.txt_Vrms.ReadOnly = True
        Me.txt_Vrms.Size = New System.Drawing.Size(80, 20)
        Me.txt_Vrms.TabIndex = 1
        Me.txt_Vrms.Text = "xxx.xxx"
        Me.txt_Vrms.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tab_MCP39F511_Graph
        '
        Me.tab_MCP39F511_Graph.BackColor = System.Drawing.Color.Black
        Me.tab_MCP39F511_Graph.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.tab_MCP39F511_Graph.Controls.Add(Me.grp_Energy)
        Me.tab_MCP39F511_Graph.Controls.Add(Me.grp_Measure)
        Me.tab_MCP39F511_Graph.Controls.Add(Me.grp_VoltageCurrentPower)
        Me.tab_MCP39F511_Graph.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tab_MCP39F511_Graph.Location = New System.Drawing.Point(4, 22)
        Me.tab_MCP39F511_Graph.Name = "tab_MCP39F511_Graph"
        Me.tab_MCP39F511_Graph.Padding = New System.Windows.Forms.Padding(3)
        Me.tab_MCP39F511_Graph.Size = New System.Drawing.Size(1254, 699)
        Me.tab_MCP39F511_Graph.TabIndex = 1
        Me.tab_MCP39F511_Graph.Text = "Graphs S1346 Board with MCP39F511"
        '
        'grp_Energy
        '
        Me.grp_Energy.Controls.Add(Me.chrt_Energy)
        Me.grp_Energy.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grp_Energy.ForeColor = System.Drawing.Color.White
        Me.grp_Energy.Location = New System.Drawing.Point(6, 457)
        Me.grp_Energy.Name = "grp_Energy"
        Me.grp_Energy.Size = New System.Drawing.Size(525, 229)
        Me.grp_Energy.TabIndex = 2
        Me.grp_Energy.TabStop = False
        Me.grp_Energy.Text = "Energy:"
        '
        'chrt_Energy
        '
        Me.chrt_Energy.BackColor = System.Drawing.Color.Black
        Me.chrt_Energy.BackImageTransparentColor = System.Drawing.Color.White
        Me.chrt_Energy.BackSecondaryColor = System.Drawing.Color.White
        Me.chrt_Energy.BorderSkin.BackColor = System.Drawing.Color.Gainsboro
        Me.chrt_Energy.BorderSkin.BackSecondaryColor = System.Drawing.Color.White
        ChartArea4.AxisX.IsLabelAutoFit = False
        ChartArea4.AxisX.LabelStyle.ForeColor = System.Drawing.Color.White
        ChartArea4.AxisX.LineColor = System.Drawing.Color.White
        ChartArea4.AxisX.MajorGrid.LineColor = System.Drawing.Color.White
        ChartArea4.AxisX.MajorTickMark.LineColor = System.Drawing.Color.White
        ChartArea4.AxisX.MinorGrid.LineColor = System.Drawing.Color.White
        ChartArea4.AxisX.MinorTickMark.LineColor = System.Drawing.Color.White
        ChartArea4.AxisX.ScaleBreakStyle.LineColor = System.Drawing.Color.White
        ChartArea4.AxisX.TitleForeColor = System.Drawing.Color.White
        ChartArea4.AxisY.LabelStyle.ForeColor = System.Drawing.Color.White
        ChartArea4.AxisY.LineColor = System.Drawing.Color.White
        ChartArea4.AxisY.MajorGrid.LineColor = System.Drawing.Color.White
        ChartArea4.AxisY.MajorTickMark.LineColor = System.Drawing.Color.White
        ChartArea4.AxisY.MinorGrid.LineColor = System.Drawing.Color.White
        ChartArea4.AxisY.MinorTickMark.LineColor = System.Drawing.Color.White
        ChartArea4.AxisY.TitleForeColor = System.Drawing.Color.White
        ChartArea4.BackColor = System.Drawing.Color.Black
        ChartArea4.BackSecondaryColor = System.Drawing.Color.White
        ChartArea4.BorderColor = System.Drawing.Color.White
        ChartArea4.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
        ChartArea4.CursorX.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.NotSet
        ChartArea4.Name = "ChartArea1"
        Me.chrt_Energy.ChartAreas.Add(ChartArea4)
        Legend4.Alignment = System.Drawing.StringAlignment.Center
        Legend4.BackColor = System.Drawing.Color.Black
        Legend4.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Bottom
        Legend4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Legend4.ForeColor = System.Drawing.Color.White
        Legend4.IsTextAutoFit = False
        Legend4.Name = "lgd_Energy"
        Me.chrt_Energy.Legends.Add(Legend4)
        Me.chrt_Energy.Location = New System.Drawing.Point(10, 20)
        Me.chrt_Energy.Name = "chrt_Energy"
        Series1.BackImageTransparentColor = System.Drawing.Color.White
        Series1.BackSecondaryColor = System.Drawing.Color.White
        Series1.BorderWidth = 2
        Series1.ChartArea = "ChartArea1"
        Series1.Color = System.Drawing.Color.Red
        Series1.LabelBackColor = System.Drawing.Color.Red
        Series1.Legend = "lgd_Energy"
        Series1.LegendText = "Import Active Energy"
        Series1.Name = "ser_ImportActiveEnergy"
        Series2.BorderWidth = 2
        Series2.ChartArea = "ChartArea1"
        Series2.Color = System.Drawing.Color.Fuchsia
        Series2.LabelForeColor = System.Drawing.Color.Fuchsia
        Series2.Legend = "lgd_Energy"
        Series2.LegendText = "Export Active Energy"
        Series2.Name = "ser_ExportActiveEnergy"
        Series3.BorderWidth = 2
        Series3.ChartArea = "ChartArea1"
        Series3.Color = System.Drawing.Color.Aqua
        Series3.LabelForeColor = System.Drawing.Color.Aqua
        Series3.Legend = "lgd_Energy"
        Series3.LegendText = "Import Reactive Energy"
        Series3.Name = "ser_ImportReactiveEnergy"
        Series4.ChartArea = "ChartArea1"
        Series4.Color = System.Drawing.Color.Yellow
        Series4.LabelForeColor = System.Drawing.Color.Yellow
        Series4.Legend = "lgd_Energy"
        Series4.LegendText = "Export Reactive Energy"
        Series4.Name = "ser_ExportReactiveEnergy"
        Me.chrt_Energy.Series.Add(Series1)
        Me.chrt_Energy.Series.Add(Series2)
        Me.chrt_Energy.Series.Add(Series3)
        Me.chrt_Energy.Series.Add(Series4)
        Me.chrt_Energy.Size = New System.Drawing.Size(509, 195)
        Me.chrt_Energy.TabIndex = 3
        Me.chrt_Energy.Text = "Chart1"
        '
        'grp_Measure
        '
        Me.grp_Measure.Controls.Add(Me.pct_RecallCsvData2)
        Me.grp_Measure.Controls.Add(Me.pct_Trash)
        Me.grp_Measure.Controls.Add(Me.pct_RecallCsvData)
        Me.grp_Measure.Controls.Add(Me.lbl_ReactivePower)
        Me.grp_Measure.Controls.Add(Me.lbl_ActivePower)
        Me.grp_Measure.Controls.Add(Me.lbl_ApparentPower)
        Me.grp_Measure.Controls.Add(Me.lbl_PowerFactor)
        Me.grp_Measure.Controls.Add(Me.lbl_Frequency)
        Me.grp_Measure.Controls.Add(Me.lbl_CurrentRms)
        Me.grp_Measure.Controls.Add(Me.lbl_VoltageRms)
        Me.grp_Measure.Controls.Add(Me.pct_SettingsData)
        Me.grp_Measure.Controls.Add(Me.lbl_Sm)
        Me.grp_Measure.Controls.Add(Me.lbl_Pm)
        Me.grp_Measure.Controls.Add(Me.lbl_Qm)
        Me.grp_Measure.Controls.Add(Me.pct_StopReadData)
        Me.grp_Measure.Controls.Add(Me.pct_StartReadData)
        Me.grp_Measure.Controls.Add(Me.lbl_Q2)
        Me.grp_Measure.Controls.Add(Me.lbl_P2)
        Me.grp_Measure.Controls.Add(Me.lbl_S2)
        Me.grp_Measure.Controls.Add(Me.lbl_Fm)
        Me.grp_Measure.Controls.Add(Me.lbl_Am)
        Me.grp_Measure.Controls.Add(Me.lbl_Vm)
        Me.grp_Measure.Controls.Add(Me.lbl_PF2)
        Me.grp_Measure.Controls.Add(Me.lbl_req)
        Me.grp_Measure.Controls.Add(Me.lbl_F)
        Me.grp_Measure.Controls.Add(Me.lbl_rms2)
        Me.grp_Measure.Controls.Add(Me.lbl_I)
        Me.grp_Measure.Controls.Add(Me.lbl_rms)
        Me.grp_Measure.Controls.Add(Me.lbl_V)
        Me.grp_Measure.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grp_Measure.ForeColor = System.Drawing.Color.White
        Me.grp_Measure.Location = New System.Drawing.Point(6, 6)
        Me.grp_Measure.Name = "grp_Measure"
        Me.grp_Measure.Size = New System.Drawing.Size(525, 445)
        Me.grp_Measure.TabIndex = 1
        Me.grp_Measure.TabStop = False
        Me.grp_Measure.Text = "Electric measures:"
        '
        'pct_RecallCsvData2
        '
        Me.pct_RecallCsvData2.ErrorImage = Nothing
        Me.pct_RecallCsvData2.Image = My.Resources.Resources.three_bars__2_
        Me.pct_RecallCsvData2.Location = New System.Drawing.Point(396, 141)
        Me.pct_RecallCsvData2.Name = "pct_RecallCsvData2"
        Me.pct_RecallCsvData2.Size = New System.Drawing.Size(48, 48)
        Me.pct_RecallCsvData2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pct_RecallCsvData2.TabIndex = 87
        Me.pct_RecallCsvData2.TabStop = False
        '
        'pct_Trash
        '
        Me.pct_Trash.ErrorImage = Nothing
        Me.pct_Trash.Image = My.Resources.Resources.trash
        Me.pct_Trash.Location = New System.Drawing.Point(396, 83)
        Me.pct_Trash.Name = "pct_Trash"
        Me.pct_Trash.Size = New System.Drawing.Size(48, 48)
        Me.pct_Trash.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pct_Trash.TabIndex = 86
        Me.pct_Trash.TabStop = False
        '
        'pct_RecallCsvData
        '
        Me.pct_RecallCsvData.ErrorImage = Nothing
        Me.pct_RecallCsvData.Image = My.Resources.Resources.three_bars__1_
        Me.pct_RecallCsvData.Location = New System.Drawing.Point(450, 141)
        Me.pct_RecallCsvData.Name = "pct_RecallCsvData"
        Me.pct_RecallCsvData.Size = New System.Drawing.Size(48, 48)
        Me.pct_RecallCsvData.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pct_RecallCsvData.TabIndex = 85
        Me.pct_RecallCsvData.TabStop = False
        '
        'lbl_ReactivePower
        '
        Me.lbl_ReactivePower.BackColor = System.Drawing.Color.Black
        Me.lbl_ReactivePower.Font = New System.Drawing.Font("Transponder AOE", 39.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ReactivePower.ForeColor = System.Drawing.Color.Red
        Me.lbl_ReactivePower.Location = New System.Drawing.Point(61, 364)
        Me.lbl_ReactivePower.Name = "lbl_ReactivePower"
        Me.lbl_ReactivePower.Size = New System.Drawing.Size(300, 69)
        Me.lbl_ReactivePower.TabIndex = 84
        Me.lbl_ReactivePower.Text = "-000000.000"
        Me.lbl_ReactivePower.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbl_ActivePower
        '
        Me.lbl_ActivePower.Font = New System.Drawing.Font("Transponder AOE", 39.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ActivePower.ForeColor = System.Drawing.Color.Red
        Me.lbl_ActivePower.Location = New System.Drawing.Point(56, 306)
        Me.lbl_ActivePower.Name = "lbl_ActivePower"
        Me.lbl_ActivePower.Size = New System.Drawing.Size(305, 69)
        Me.lbl_ActivePower.TabIndex = 83
        Me.lbl_ActivePower.Text = "-000000.000"
        Me.lbl_ActivePower.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbl_ApparentPower
        '
        Me.lbl_ApparentPower.Font = New System.Drawing.Font("Transponder AOE", 39.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ApparentPower.ForeColor = System.Drawing.Color.Red
        Me.lbl_ApparentPower.Location = New System.Drawing.Point(56, 248)
        Me.lbl_ApparentPower.Name = "lbl_ApparentPower"
        Me.lbl_ApparentPower.Size = New System.Drawing.Size(305, 69)
        Me.lbl_ApparentPower.TabIndex = 82
        Me.lbl_ApparentPower.Text = "000000.000"
        Me.lbl_ApparentPower.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbl_PowerFactor
        '
        Me.lbl_PowerFactor.Font = New System.Drawing.Font("Transponder AOE", 39.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_PowerFactor.ForeColor = System.Drawing.Color.Red
        Me.lbl_PowerFactor.Location = New System.Drawing.Point(101, 190)
        Me.lbl_PowerFactor.Name = "lbl_PowerFactor"
        Me.lbl_PowerFactor.Size = New System.Drawing.Size(177, 69)
        Me.lbl_PowerFactor.TabIndex = 81
        Me.lbl_PowerFactor.Text = "-0.000"
        Me.lbl_PowerFactor.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbl_Frequency
        '
        Me.lbl_Frequency.Font = New System.Drawing.Font("Transponder AOE", 39.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Frequency.ForeColor = System.Drawing.Color.Red
        Me.lbl_Frequency.Location = New System.Drawing.Point(101, 132)
        Me.lbl_Frequency.Name = "lbl_Frequency"
        Me.lbl_Frequency.Size = New System.Drawing.Size(177, 69)
        Me.lbl_Frequency.TabIndex = 80
        Me.lbl_Frequency.Text = "00.000"
        Me.lbl_Frequency.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbl_CurrentRms
        '
        Me.lbl_CurrentRms.Font = New System.Drawing.Font("Transponder AOE", 39.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_CurrentRms.ForeColor = System.Drawing.Color.Red
        Me.lbl_CurrentRms.Location = New System.Drawing.Point(91, 74)
        Me.lbl_CurrentRms.Name = "lbl_CurrentRms"
        Me.lbl_CurrentRms.Size = New System.Drawing.Size(187, 69)
        Me.lbl_CurrentRms.TabIndex = 79
        Me.lbl_CurrentRms.Text = "00.000"
        Me.lbl_CurrentRms.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbl_VoltageRms
        '
        Me.lbl_VoltageRms.Font = New System.Drawing.Font("Transponder AOE", 39.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_VoltageRms.ForeColor = System.Drawing.Color.Red
        Me.lbl_VoltageRms.Location = New System.Drawing.Point(91, 16)
        Me.lbl_VoltageRms.Name = "lbl_VoltageRms"
        Me.lbl_VoltageRms.Size = New System.Drawing.Size(187, 69)
        Me.lbl_VoltageRms.TabIndex = 78
        Me.lbl_VoltageRms.Text = "000.000"
        Me.lbl_VoltageRms.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'pct_SettingsData
        '
        Me.pct_SettingsData.ErrorImage = Nothing
        Me.pct_SettingsData.Image = My.Resources.Resources.settings
        Me.pct_SettingsData.Location = New System.Drawing.Point(450, 83)
        Me.pct_SettingsData.Name = "pct_SettingsData"
        Me.pct_SettingsData.Size = New System.Drawing.Size(48, 48)
        Me.pct_SettingsData.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pct_SettingsData.TabIndex = 77
        Me.pct_SettingsData.TabStop = False
        '
        'lbl_Sm
        '
        Me.lbl_Sm.AutoSize = True
        Me.lbl_Sm.BackColor = System.Drawing.Color.Black
        Me.lbl_Sm.Font = New System.Drawing.Font("Arial", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Sm.Location = New System.Drawing.Point(354, 266)
        Me.lbl_Sm.Name = "lbl_Sm"
        Me.lbl_Sm.Size = New System.Drawing.Size(59, 37)
        Me.lbl_Sm.TabIndex = 64
        Me.lbl_Sm.Text = "VA"
        '
        'lbl_Pm
        '
        Me.lbl_Pm.AutoSize = True
        Me.lbl_Pm.BackColor = System.Drawing.Color.Black
        Me.lbl_Pm.Font = New System.Drawing.Font("Arial", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Pm.Location = New System.Drawing.Point(354, 324)
        Me.lbl_Pm.Name = "lbl_Pm"
        Me.lbl_Pm.Size = New System.Drawing.Size(48, 37)
        Me.lbl_Pm.TabIndex = 65
        Me.lbl_Pm.Text = "W"
        '
        'lbl_Qm
        '
        Me.lbl_Qm.AutoSize = True
        Me.lbl_Qm.BackColor = System.Drawing.Color.Black
        Me.lbl_Qm.Font = New System.Drawing.Font("Arial", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Qm.Location = New System.Drawing.Point(354, 381)
        Me.lbl_Qm.Name = "lbl_Qm"
        Me.lbl_Qm.Size = New System.Drawing.Size(81, 37)
        Me.lbl_Qm.TabIndex = 66
        Me.lbl_Qm.Text = "VAR"
        '
        'pct_StopReadData
        '
        Me.pct_StopReadData.ErrorImage = Nothing
        Me.pct_StopReadData.Image = My.Resources.Resources.Refresh2
        Me.pct_StopReadData.Location = New System.Drawing.Point(450, 25)
        Me.pct_StopReadData.Name = "pct_StopReadData"
        Me.pct_StopReadData.Size = New System.Drawing.Size(48, 48)
        Me.pct_StopReadData.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pct_StopReadData.TabIndex = 70
        Me.pct_StopReadData.TabStop = False
        '
        'pct_StartReadData
        '
        Me.pct_StartReadData.ErrorImage = Nothing
        Me.pct_StartReadData.Image = My.Resources.Resources.Refresh
        Me.pct_StartReadData.Location = New System.Drawing.Point(396, 25)
        Me.pct_StartReadData.Name = "pct_StartReadData"
        Me.pct_StartReadData.Size = New System.Drawing.Size(48, 48)
        Me.pct_StartReadData.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pct_StartReadData.TabIndex = 69
        Me.pct_StartReadData.TabStop = False
        '
        'lbl_Q2
        '
        Me.lbl_Q2.AutoSize = True
        Me.lbl_Q2.BackColor = System.Drawing.Color.Black
        Me.lbl_Q2.Font = New System.Drawing.Font("Arial", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Q2.Location = New System.Drawing.Point(11, 381)
        Me.lbl_Q2.Name = "lbl_Q2"
        Me.lbl_Q2.Size = New System.Drawing.Size(41, 37)
        Me.lbl_Q2.TabIndex = 63
        Me.lbl_Q2.Text = "Q"
        '
        'lbl_P2
        '
        Me.lbl_P2.AutoSize = True
        Me.lbl_P2.BackColor = System.Drawing.Color.Black
        Me.lbl_P2.Font = New System.Drawing.Font("Arial", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_P2.Location = New System.Drawing.Point(11, 321)
        Me.lbl_P2.Name = "lbl_P2"
        Me.lbl_P2.Size = New System.Drawing.Size(37, 37)
        Me.lbl_P2.TabIndex = 62
        Me.lbl_P2.Text = "P"
        '
        'lbl_S2
        '
        Me.lbl_S2.AutoSize = True
        Me.lbl_S2.BackColor = System.Drawing.Color.Black
        Me.lbl_S2.Font = New System.Drawing.Font("Arial", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_S2.Location = New System.Drawing.Point(11, 261)
        Me.lbl_S2.Name = "lbl_S2"
        Me.lbl_S2.Size = New System.Drawing.Size(38, 37)
        Me.lbl_S2.TabIndex = 61
        Me.lbl_S2.Text = "S"
        '
        'lbl_Fm
        '
        Me.lbl_Fm.AutoSize = True
        Me.lbl_Fm.BackColor = System.Drawing.Color.Black
        Me.lbl_Fm.Font = New System.Drawing.Font("Arial", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Fm.Location = New System.Drawing.Point(269, 145)
        Me.lbl_Fm.Name = "lbl_Fm"
        Me.lbl_Fm.Size = New System.Drawing.Size(65, 44)
        Me.lbl_Fm.TabIndex = 36
        Me.lbl_Fm.Text = "Hz"
        '
        'lbl_Am
        '
        Me.lbl_Am.AutoSize = True
        Me.lbl_Am.BackColor = System.Drawing.Color.Black
        Me.lbl_Am.Font = New System.Drawing.Font("Arial", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Am.Location = New System.Drawing.Point(269, 87)
        Me.lbl_Am.Name = "lbl_Am"
        Me.lbl_Am.Size = New System.Drawing.Size(47, 44)
        Me.lbl_Am.TabIndex = 35
        Me.lbl_Am.Text = "A"
        '
        'lbl_Vm
        '
        Me.lbl_Vm.AutoSize = True
        Me.lbl_Vm.BackColor = System.Drawing.Color.Black
        Me.lbl_Vm.Font = New System.Drawing.Font("Arial", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Vm.Location = New System.Drawing.Point(269, 29)
        Me.lbl_Vm.Name = "lbl_Vm"
        Me.lbl_Vm.Size = New System.Drawing.Size(45, 44)
        Me.lbl_Vm.TabIndex = 34
        Me.lbl_Vm.Text = "V"
        '
        'lbl_PF2
        '
        Me.lbl_PF2.AutoSize = True
        Me.lbl_PF2.BackColor = System.Drawing.Color.Black
        Me.lbl_PF2.Font = New System.Drawing.Font("Arial", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_PF2.Location = New System.Drawing.Point(11, 205)
        Me.lbl_PF2.Name = "lbl_PF2"
        Me.lbl_PF2.Size = New System.Drawing.Size(57, 37)
        Me.lbl_PF2.TabIndex = 27
        Me.lbl_PF2.Text = "PF"
        '
        'lbl_req
        '
        Me.lbl_req.AutoSize = True
        Me.lbl_req.BackColor = System.Drawing.Color.Black
        Me.lbl_req.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_req.Location = New System.Drawing.Point(30, 165)
        Me.lbl_req.Name = "lbl_req"
        Me.lbl_req.Size = New System.Drawing.Size(34, 19)
        Me.lbl_req.TabIndex = 20
        Me.lbl_req.Text = "req"
        '
        'lbl_F
        '
        Me.lbl_F.AutoSize = True
        Me.lbl_F.BackColor = System.Drawing.Color.Black
        Me.lbl_F.Font = New System.Drawing.Font("Arial", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_F.Location = New System.Drawing.Point(11, 145)
        Me.lbl_F.Name = "lbl_F"
        Me.lbl_F.Size = New System.Drawing.Size(37, 37)
        Me.lbl_F.TabIndex = 19
        Me.lbl_F.Text = "F"
        '
        'lbl_rms2
        '
        Me.lbl_rms2.AutoSize = True
        Me.lbl_rms2.BackColor = System.Drawing.Color.Black
        Me.lbl_rms2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_rms2.Location = New System.Drawing.Point(30, 105)
        Me.lbl_rms2.Name = "lbl_rms2"
        Me.lbl_rms2.Size = New System.Drawing.Size(45, 19)
        Me.lbl_rms2.TabIndex = 12
        Me.lbl_rms2.Text = "RMS"
        '
        'lbl_I
        '
        Me.lbl_I.AutoSize = True
        Me.lbl_I.BackColor = System.Drawing.Color.Black
        Me.lbl_I.Font = New System.Drawing.Font("Arial", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_I.Location = New System.Drawing.Point(11, 85)
        Me.lbl_I.Name = "lbl_I"
        Me.lbl_I.Size = New System.Drawing.Size(25, 37)
        Me.lbl_I.TabIndex = 11
        Me.lbl_I.Text = "I"
        '
        'lbl_rms
        '
        Me.lbl_rms.AutoSize = True
        Me.lbl_rms.BackColor = System.Drawing.Color.Black
        Me.lbl_rms.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_rms.Location = New System.Drawing.Point(30, 45)
        Me.lbl_rms.Name = "lbl_rms"
        Me.lbl_rms.Size = New System.Drawing.Size(45, 19)
        Me.lbl_rms.TabIndex = 4
        Me.lbl_rms.Text = "RMS"
        '
        'lbl_V
        '
        Me.lbl_V.AutoSize = True
        Me.lbl_V.BackColor = System.Drawing.Color.Black
        Me.lbl_V.Font = New System.Drawing.Font("Arial", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_V.Location = New System.Drawing.Point(6, 25)
        Me.lbl_V.Name = "lbl_V"
        Me.lbl_V.Size = New System.Drawing.Size(38, 37)
        Me.lbl_V.TabIndex = 3
        Me.lbl_V.Text = "V"
        '
        'grp_VoltageCurrentPower
        '
        Me.grp_VoltageCurrentPower.Controls.Add(Me.chrt_Voltage)
        Me.grp_VoltageCurrentPower.Controls.Add(Me.chrt_Current)
        Me.grp_VoltageCurrentPower.Controls.Add(Me.chrt_Power)
        Me.grp_VoltageCurrentPower.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grp_VoltageCurrentPower.ForeColor = System.Drawing.Color.White
        Me.grp_VoltageCurrentPower.Location = New System.Drawing.Point(537, 6)
        Me.grp_VoltageCurrentPower.Name = "grp_VoltageCurrentPower"
        Me.grp_VoltageCurrentPower.Size = New System.Drawing.Size(703, 680)
        Me.grp_VoltageCurrentPower.TabIndex = 0
        Me.grp_VoltageCurrentPower.TabStop = False
        Me.grp_VoltageCurrentPower.Text = "Voltage Current and Power:"
        '
        'chrt_Voltage
        '
        Me.chrt_Voltage.BackColor = System.Drawing.Color.Black
        Me.chrt_Voltage.BackImageTransparentColor = System.Drawing.Color.White
        Me.chrt_Voltage.BackSecondaryColor = System.Drawing.Color.White
        Me.chrt_Voltage.BorderSkin.BackColor = System.Drawing.Color.Gainsboro
        Me.chrt_Voltage.BorderSkin.BackSecondaryColor = System.Drawing.Color.White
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
        ChartArea1.InnerPlotPosition.Auto = False
        ChartArea1.InnerPlotPosition.Height = 76.58467!
        ChartArea1.InnerPlotPosition.Width = 94.0!
        ChartArea1.InnerPlotPosition.X = 6.0!
        ChartArea1.InnerPlotPosition.Y = 6.81407!
        ChartArea1.Name = "VoltageArea"
        Me.chrt_Voltage.ChartAreas.Add(ChartArea1)
        Legend2.Alignment = System.Drawing.StringAlignment.Center
        Legend2.BackColor = System.Drawing.Color.Black
        Legend2.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Bottom
        Legend2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Legend2.ForeColor = System.Drawing.Color.White
        Legend2.IsTextAutoFit = False
        Legend2.Name = "lgd_Voltage"
        Me.chrt_Voltage.Legends.Add(Legend2)
        Me.chrt_Voltage.Location = New System.Drawing.Point(13, 16)
        Me.chrt_Voltage.Name = "chrt_Voltage"
        Series5.BorderWidth = 2
        Series5.ChartArea = "VoltageArea"
        Series5.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine
        Series5.Color = System.Drawing.Color.Red
        Series5.IsXValueIndexed = True
        Series5.LabelForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Series5.Legend = "lgd_Voltage"
        Series5.LegendText = "Voltage"
        Series5.Name = "ser_Voltage"
        Series5.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.UInt32
        Me.chrt_Voltage.Series.Add(Series5)
        Me.chrt_Voltage.Size = New System.Drawing.Size(680, 173)
        Me.chrt_Voltage.TabIndex = 4
        Me.chrt_Voltage.Text = "Chart1"
        '
        'chrt_Current
        '
        Me.chrt_Current.BackColor = System.Drawing.Color.Black
        Me.chrt_Current.BackImageTransparentColor = System.Drawing.Color.White
        Me.chrt_Current.BackSecondaryColor = System.Drawing.Color.White
        Me.chrt_Current.BorderSkin.BackColor = System.Drawing.Color.Gainsboro
        Me.chrt_Current.BorderSkin.BackSecondaryColor = System.Drawing.Color.White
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
        ChartArea2.Name = "CurrentArea"
        Me.chrt_Current.ChartAreas.Add(ChartArea2)
        Legend3.Alignment = System.Drawing.StringAlignment.Center
        Legend3.BackColor = System.Drawing.Color.Black
        Legend3.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Bottom
        Legend3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Legend3.ForeColor = System.Drawing.Color.White
        Legend3.IsTextAutoFit = False
        Legend3.Name = "lgd_Current"
        Me.chrt_Current.Legends.Add(Legend3)
        Me.chrt_Current.Location = New System.Drawing.Point(13, 184)
        Me.chrt_Current.Name = "chrt_Current"
        Series6.BorderWidth = 2
        Series6.ChartArea = "CurrentArea"
        Series6.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine
        Series6.Color = System.Drawing.Color.Aqua
        Series6.IsXValueIndexed = True
        Series6.Legend = "lgd_Current"
        Series6.LegendText = "Current"
        Series6.Name = "ser_Current"
        Series6.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.UInt32
        Me.chrt_Current.Series.Add(Series6)
        Me.chrt_Current.Size = New System.Drawing.Size(680, 173)
        Me.chrt_Current.TabIndex = 3
        Me.chrt_Current.Text = "Chart1"
        '
        'chrt_Power
        '
        Me.chrt_Power.BackColor = System.Drawing.Color.Black
        Me.chrt_Power.BackImageTransparentColor = System.Drawing.Color.White
        Me.chrt_Power.BackSecondaryColor = System.Drawing.Color.White
        Me.chrt_Power.BorderSkin.BackColor = System.Drawing.Color.Gainsboro
        Me.chrt_Power.BorderSkin.BackSecondaryColor = System.Drawing.Color.White
        ChartArea3.AxisX.IsLabelAutoFit = False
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
        ChartArea3.InnerPlotPosition.Height = 85.9092!
        ChartArea3.InnerPlotPosition.Width = 94.0!
        ChartArea3.InnerPlotPosition.X = 6.0!
        ChartArea3.InnerPlotPosition.Y = 3.77352!
        ChartArea3.Name = "PowerArea"
        Me.chrt_Power.ChartAreas.Add(ChartArea3)
        Legend5.Alignment = System.Drawing.StringAlignment.Center
        Legend5.BackColor = System.Drawing.Color.Black
        Legend5.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Bottom
        Legend5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Legend5.ForeColor = System.Drawing.Color.White
        Legend5.IsTextAutoFit = False
        Legend5.Name = "lgd_Power"
        Me.chrt_Power.Legends.Add(Legend5)
        Me.chrt_Power.Location = New System.Drawing.Point(13, 350)
        Me.chrt_Power.Name = "chrt_Power"
        Series7.BackImageTransparentColor = System.Drawing.Color.White
        Series7.BackSecondaryColor = System.Drawing.Color.White
        Series7.BorderWidth = 2
        Series7.ChartArea = "PowerArea"
        Series7.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine
        Series7.Color = System.Drawing.Color.Yellow
        Series7.LabelBackColor = System.Drawing.Color.Yellow
        Series7.Legend = "lgd_Power"
        Series7.LegendText = "Apparent Power"
        Series7.Name = "ser_ApparentPower"
        Series8.BorderWidth = 2
        Series8.ChartArea = "PowerArea"
        Series8.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine
        Series8.Color = System.Drawing.Color.Fuchsia
        Series8.LabelForeColor = System.Drawing.Color.Fuchsia
        Series8.Legend = "lgd_Power"
        Series8.LegendText = "Active Power"
        Series8.Name = "ser_ActivePower"
        Series9.BorderWidth = 2
        Series9.ChartArea = "PowerArea"
        Series9.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine
        Series9.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Series9.LabelForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Series9.Legend = "lgd_Power"
        Series9.LegendText = "Reactive Power"
        Series9.Name = "ser_ReactivePower"
        Me.chrt_Power.Series.Add(Series7)
        Me.chrt_Power.Series.Add(Series8)
        Me.chrt_Power.Series.Add(Series9)
        Me.chrt_Power.Size = New System.Drawing.Size(680, 320)
        Me.chrt_Power.TabIndex = 2
        Me.chrt_Power.Text = "Chart1"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 800)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1293, 22)
        Me.StatusStrip1.TabIndex = 26
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'mnu_EnergyMeter
        '
        Me.mnu_EnergyMeter.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_File, Me.mnu_Communications})
        Me.mnu_EnergyMeter.Location = New System.Drawing.Point(0, 0)
        Me.mnu_EnergyMeter.Name = "mnu_EnergyMeter"
        Me.mnu_EnergyMeter.Size = New System.Drawing.Size(1293, 24)
        Me.mnu_EnergyMeter.TabIndex = 27
        Me.mnu_EnergyMeter.Text = "MenuStrip1"
        '
        'mnu_File
        '
        Me.mnu_File.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.smnu_OpenFile, Me.smnu_SaveFile, Me.smnu_SaveAsFile, Me.smnu_Separator, Me.smnu_Exit})
        Me.mnu_File.Name = "mnu_File"
        Me.mnu_File.Size = New System.Drawing.Size(37, 20)
        Me.mnu_File.Text = "File"
        '
        'smnu_OpenFile
        '
        Me.smnu_OpenFile.Name = "smnu_OpenFile"
        Me.smnu_OpenFile.Size = New System.Drawing.Size(114, 22)
        Me.smnu_OpenFile.Text = "Open"
        '
        'smnu_SaveFile
        '
        Me.smnu_SaveFile.Name = "smnu_SaveFile"
        Me.smnu_SaveFile.Size = New System.Drawing.Size(114, 22)
        Me.smnu_SaveFile.Text = "Save"
        '
        'smnu_SaveAsFile
        '
        Me.smnu_SaveAsFile.Name = "smnu_SaveAsFile"
        Me.smnu_SaveAsFile.Size = New System.Drawing.Size(114, 22)
        Me.smnu_SaveAsFile.Text = "Save As"
        '
        'smnu_Separator
        '
        Me.smnu_Separator.Name = "smnu_Separator"
        Me.smnu_Separator.Size = New System.Drawing.Size(111, 6)
        '
        'smnu_Exit
        '
        Me.smnu_Exit.Name = "smnu_Exit"
        Me.smnu_Exit.Size = New System.Drawing.Size(114, 22)
        Me.smnu_Exit.Text = "Exit"
        '
        'mnu_Communications
        '
        Me.mnu_Communications.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.smnu_OpenCommunication, Me.smnu_CloseCommunication})
        Me.mnu_Communications.Name = "mnu_Communications"
        Me.mnu_Communications.Size = New System.Drawing.Size(106, 20)
        Me.mnu_Communications.Text = "Communication"
        '
        'smnu_OpenCommunication
        '
        Me.smnu_OpenCommunication.Name = "smnu_OpenCommunication"
        Me.smnu_OpenCommunication.Size = New System.Drawing.Size(193, 22)
        Me.smnu_OpenCommunication.Text = "Open Communication"
        '
        'smnu_CloseCommunication
        '
        Me.smnu_CloseCommunication.Name = "smnu_CloseCommunication"
        Me.smnu_CloseCommunication.Size = New System.Drawing.Size(193, 22)
        Me.smnu_CloseCommunication.Text = "Close Communication"
        '
        'tmr_ReadOutputRegister
        '
        Me.tmr_ReadOutputRegister.Interval = 1000
        '
        'tmr_ReadRegistersForGraph
        '
        Me.tmr_ReadRegistersForGraph.Interval = 1000
        '
        'tmr_SaveTick
        '
        Me.tmr_SaveTick.Interval = 10000
        '
        'frm_EnergyMeter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1293, 822)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.mnu_EnergyMeter)
        Me.Controls.Add(Me.tab_SelectDevice)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.mnu_EnergyMeter
        Me.Name = "frm_EnergyMeter"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Energy Meter"
        Me.tab_SelectDevice.ResumeLayout(False)
        Me.tab_MCP39F511.ResumeLayout(False)
        Me.Tab_SelectActionMCP39F511.ResumeLayout(False)
        Me.tab_Registers.ResumeLayout(False)
        Me.grp_MaxMin.ResumeLayout(False)
        Me.grp_MaxMin.PerformLayout()
        Me.grp_RegistersTable.ResumeLayout(False)
        CType(Me.dgv_AllRegisters, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_DesignConfigurationRegisters.ResumeLayout(False)
        Me.grp_DesignConfigurationRegisters.PerformLayout()
        Me.grp_EventConfigurationRegister.ResumeLayout(False)
        Me.grp_EventConfigurationRegister.PerformLayout()
        Me.grp_RangeRegister.ResumeLayout(False)
        Me.grp_RangeRegister.PerformLayout()
        Me.grp_SystemConfigurationRegister.ResumeLayout(False)
        Me.grp_SystemConfigurationRegister.PerformLayout()
        Me.grp_SystemConfigurationComboBoxes.ResumeLayout(False)
        Me.grp_SystemConfigurationComboBoxes.PerformLayout()
        Me.grp_CalibrationRegisters.ResumeLayout(False)
        Me.grp_CalibrationRegisters.PerformLayout()
        Me.grp_OutputRegisters.ResumeLayout(False)
        Me.grp_OutputRegisters.PerformLayout()
        Me.grp_SystemStatusRegister.ResumeLayout(False)
        Me.grp_SystemStatusRegister.PerformLayout()
        CType(Me.pct_Event2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pct_Event1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pct_Overtemp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pct_SignPr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pct_SignPa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pct_Overpow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pct_Overcur, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pct_Vsurge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pct_Vsag, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tab_MCP39F511_Graph.ResumeLayout(False)
        Me.grp_Energy.ResumeLayout(False)
        CType(Me.chrt_Energy, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_Measure.ResumeLayout(False)
        Me.grp_Measure.PerformLayout()
        CType(Me.pct_RecallCsvData2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pct_Trash, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pct_RecallCsvData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pct_SettingsData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pct_StopReadData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pct_StartReadData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_VoltageCurrentPower.ResumeLayout(False)
        CType(Me.chrt_Voltage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chrt_Current, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chrt_Power, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mnu_EnergyMeter.ResumeLayout(False)
        Me.mnu_EnergyMeter.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
