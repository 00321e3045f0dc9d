<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_COM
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_COM))
        Me.SerialPort = New System.IO.Ports.SerialPort(Me.components)
        Me.fra_Find_Com = New System.Windows.Forms.GroupBox()
        Me.fra_CMD_Type = New System.Windows.Forms.GroupBox()
        Me.txt_CMD_Type = New System.Windows.Forms.TextBox()
        Me.fra_Logger = New System.Windows.Forms.GroupBox()
        Me.rch_Logger = New System.Windows.Forms.RichTextBox()
        Me.fra_Device = New System.Windows.Forms.GroupBox()
        Me.txt_BitStop = New System.Windows.Forms.TextBox()
        Me.lbl_BitStop = New System.Windows.Forms.Label()
        Me.txt_Device_ID = New System.Windows.Forms.TextBox()
        Me.lbl_ID = New System.Windows.Forms.Label()
        Me.txt_BitParity = New System.Windows.Forms.TextBox()
        Me.lbl_BitParity = New System.Windows.Forms.Label()
        Me.txt_DataLength = New System.Windows.Forms.TextBox()
        Me.lbl_dataLength = New System.Windows.Forms.Label()
        Me.txt_BaudRate = New System.Windows.Forms.TextBox()
        Me.lbl_BaudRate = New System.Windows.Forms.Label()
        Me.txt_DeviceFW = New System.Windows.Forms.TextBox()
        Me.txt_DeviceName = New System.Windows.Forms.TextBox()
        Me.lbl_DeviceFW = New System.Windows.Forms.Label()
        Me.lbl_DeviceName = New System.Windows.Forms.Label()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.line1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.fra_SelectCom = New System.Windows.Forms.GroupBox()
        Me.lbl_TimeOut = New System.Windows.Forms.Label()
        Me.txt_TimeOut = New System.Windows.Forms.TextBox()
        Me.cmd_AutoCOM = New System.Windows.Forms.Button()
        Me.cmd_CloseCOM = New System.Windows.Forms.Button()
        Me.cmd_StopLogger = New System.Windows.Forms.Button()
        Me.cmd_StartLogger = New System.Windows.Forms.Button()
        Me.cmd_OpenCOM = New System.Windows.Forms.Button()
        Me.cmb_SelectCom = New System.Windows.Forms.ComboBox()
        Me.fra_Find_Com.SuspendLayout()
        Me.fra_CMD_Type.SuspendLayout()
        Me.fra_Logger.SuspendLayout()
        Me.fra_Device.SuspendLayout()
        Me.fra_SelectCom.SuspendLayout()
        Me.SuspendLayout()
        '
        'SerialPort
        '
        Me.SerialPort.BaudRate = 115200
        Me.SerialPort.WriteBufferSize = 4096
        '
        'fra_Find_Com
        '
        Me.fra_Find_Com.Controls.Add(Me.fra_CMD_Type)
        Me.fra_Find_Com.Controls.Add(Me.fra_Logger)
        Me.fra_Find_Com.Controls.Add(Me.fra_Device)
        Me.fra_Find_Com.Controls.Add(Me.fra_SelectCom)
        Me.fra_Find_Com.Location = New System.Drawing.Point(5, 1)
        Me.fra_Find_Com.Name = "fra_Find_Com"
        Me.fra_Find_Com.Size = New System.Drawing.Size(1005, 356)
        Me.fra_Find_Com.TabIndex = 0
        Me.fra_Find_Com.TabStop = False
        '
        'fra_CMD_Type
        '
        Me.fra_CMD_Type.Controls.Add(Me.txt_CMD_Type)
        Me.fra_CMD_Type.Location = New System.Drawing.Point(480, 10)
        Me.fra_CMD_Type.Name = "fra_CMD_Type"
        Me.fra_CMD_Type.Size = New System.Drawing.Size(517, 124)
        Me.fra_CMD_Type.TabIndex = 4
        Me.fra_CMD_Type.TabStop = False
        Me.fra_CMD_Type.Text = "Cmd Type:"
        '
        'txt_CMD_Type
        '
        Me.txt_CMD_Type.BackColor = System.Drawing.Color.Black
        Me.txt_CMD_Type.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_CMD_Type.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_CMD_Type.ForeColor = System.Drawing.Color.Cyan
        Me.txt_CMD_Type.Location = New System.Drawing.Point(7, 18)
        Me.txt_CMD_Type.Multiline = True
        Me.txt_CMD_Type.Name = "txt_CMD_Type"
        Me.txt_CMD_Type.ReadOnly = True
        Me.txt_CMD_Type.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txt_CMD_Type.Size = New System.Drawing.Size(502, 99)
        Me.txt_CMD_Type.TabIndex = 1
        '
        'fra_Logger
        '
        Me.fra_Logger.Controls.Add(Me.rch_Logger)
        Me.fra_Logger.Location = New System.Drawing.Point(9, 140)
        Me.fra_Logger.Name = "fra_Logger"
        Me.fra_Logger.Size = New System.Drawing.Size(988, 207)
        Me.fra_Logger.TabIndex = 3
        Me.fra_Logger.TabStop = False
        Me.fra_Logger.Text = "Logger:"
        '
        'rch_Logger
        '
        Me.rch_Logger.BackColor = System.Drawing.Color.Black
        Me.rch_Logger.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.rch_Logger.Enabled = False
        Me.rch_Logger.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rch_Logger.Location = New System.Drawing.Point(6, 18)
        Me.rch_Logger.Name = "rch_Logger"
        Me.rch_Logger.ReadOnly = True
        Me.rch_Logger.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.rch_Logger.Size = New System.Drawing.Size(974, 180)
        Me.rch_Logger.TabIndex = 0
        Me.rch_Logger.Text = ""
        '
        'fra_Device
        '
        Me.fra_Device.Controls.Add(Me.txt_BitStop)
        Me.fra_Device.Controls.Add(Me.lbl_BitStop)
        Me.fra_Device.Controls.Add(Me.txt_Device_ID)
        Me.fra_Device.Controls.Add(Me.lbl_ID)
        Me.fra_Device.Controls.Add(Me.txt_BitParity)
        Me.fra_Device.Controls.Add(Me.lbl_BitParity)
        Me.fra_Device.Controls.Add(Me.txt_DataLength)
        Me.fra_Device.Controls.Add(Me.lbl_dataLength)
        Me.fra_Device.Controls.Add(Me.txt_BaudRate)
        Me.fra_Device.Controls.Add(Me.lbl_BaudRate)
        Me.fra_Device.Controls.Add(Me.txt_DeviceFW)
        Me.fra_Device.Controls.Add(Me.txt_DeviceName)
        Me.fra_Device.Controls.Add(Me.lbl_DeviceFW)
        Me.fra_Device.Controls.Add(Me.lbl_DeviceName)
        Me.fra_Device.Controls.Add(Me.ShapeContainer1)
        Me.fra_Device.Location = New System.Drawing.Point(250, 10)
        Me.fra_Device.Name = "fra_Device"
        Me.fra_Device.Size = New System.Drawing.Size(225, 124)
        Me.fra_Device.TabIndex = 2
        Me.fra_Device.TabStop = False
        Me.fra_Device.Text = "Connected Device:"
        '
        'txt_BitStop
        '
        Me.txt_BitStop.BackColor = System.Drawing.Color.LightGray
        Me.txt_BitStop.Location = New System.Drawing.Point(193, 97)
        Me.txt_BitStop.Name = "txt_BitStop"
        Me.txt_BitStop.ReadOnly = True
        Me.txt_BitStop.Size = New System.Drawing.Size(26, 20)
        Me.txt_BitStop.TabIndex = 14
        Me.txt_BitStop.Text = "1"
        Me.txt_BitStop.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_BitStop
        '
        Me.lbl_BitStop.AutoSize = True
        Me.lbl_BitStop.Location = New System.Drawing.Point(140, 100)
        Me.lbl_BitStop.Name = "lbl_BitStop"
        Me.lbl_BitStop.Size = New System.Drawing.Size(47, 13)
        Me.lbl_BitStop.TabIndex = 13
        Me.lbl_BitStop.Text = "Stop Bit:"
        '
        'txt_Device_ID
        '
        Me.txt_Device_ID.BackColor = System.Drawing.Color.LightGray
        Me.txt_Device_ID.Location = New System.Drawing.Point(178, 40)
        Me.txt_Device_ID.Name = "txt_Device_ID"
        Me.txt_Device_ID.ReadOnly = True
        Me.txt_Device_ID.Size = New System.Drawing.Size(40, 20)
        Me.txt_Device_ID.TabIndex = 12
        Me.txt_Device_ID.Text = "255"
        Me.txt_Device_ID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_ID
        '
        Me.lbl_ID.AutoSize = True
        Me.lbl_ID.Location = New System.Drawing.Point(155, 43)
        Me.lbl_ID.Name = "lbl_ID"
        Me.lbl_ID.Size = New System.Drawing.Size(21, 13)
        Me.lbl_ID.TabIndex = 11
        Me.lbl_ID.Text = "ID:"
        '
        'txt_BitParity
        '
        Me.txt_BitParity.BackColor = System.Drawing.Color.LightGray
        Me.txt_BitParity.Location = New System.Drawing.Point(193, 71)
        Me.txt_BitParity.Name = "txt_BitParity"
        Me.txt_BitParity.ReadOnly = True
        Me.txt_BitParity.Size = New System.Drawing.Size(26, 20)
        Me.txt_BitParity.TabIndex = 10
        Me.txt_BitParity.Text = "0"
        Me.txt_BitParity.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_BitParity
        '
        Me.lbl_BitParity.AutoSize = True
        Me.lbl_BitParity.Location = New System.Drawing.Point(140, 74)
        Me.lbl_BitParity.Name = "lbl_BitParity"
        Me.lbl_BitParity.Size = New System.Drawing.Size(51, 13)
        Me.lbl_BitParity.TabIndex = 9
        Me.lbl_BitParity.Text = "Parity Bit:"
        '
        'txt_DataLength
        '
        Me.txt_DataLength.BackColor = System.Drawing.Color.LightGray
        Me.txt_DataLength.Location = New System.Drawing.Point(76, 97)
        Me.txt_DataLength.Name = "txt_DataLength"
        Me.txt_DataLength.ReadOnly = True
        Me.txt_DataLength.Size = New System.Drawing.Size(26, 20)
        Me.txt_DataLength.TabIndex = 8
        Me.txt_DataLength.Text = "8"
        Me.txt_DataLength.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_dataLength
        '
        Me.lbl_dataLength.AutoSize = True
        Me.lbl_dataLength.Location = New System.Drawing.Point(6, 100)
        Me.lbl_dataLength.Name = "lbl_dataLength"
        Me.lbl_dataLength.Size = New System.Drawing.Size(69, 13)
        Me.lbl_dataLength.TabIndex = 7
        Me.lbl_dataLength.Text = "Data Length:"
        '
        'txt_BaudRate
        '
        Me.txt_BaudRate.BackColor = System.Drawing.Color.LightGray
        Me.txt_BaudRate.Location = New System.Drawing.Point(76, 71)
        Me.txt_BaudRate.Name = "txt_BaudRate"
        Me.txt_BaudRate.ReadOnly = True
        Me.txt_BaudRate.Size = New System.Drawing.Size(45, 20)
        Me.txt_BaudRate.TabIndex = 5
        Me.txt_BaudRate.Text = "115200"
        Me.txt_BaudRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_BaudRate
        '
        Me.lbl_BaudRate.AutoSize = True
        Me.lbl_BaudRate.Location = New System.Drawing.Point(6, 74)
        Me.lbl_BaudRate.Name = "lbl_BaudRate"
        Me.lbl_BaudRate.Size = New System.Drawing.Size(61, 13)
        Me.lbl_BaudRate.TabIndex = 4
        Me.lbl_BaudRate.Text = "Baud Rate:"
        '
        'txt_DeviceFW
        '
        Me.txt_DeviceFW.BackColor = System.Drawing.Color.LightGray
        Me.txt_DeviceFW.Location = New System.Drawing.Point(85, 40)
        Me.txt_DeviceFW.Name = "txt_DeviceFW"
        Me.txt_DeviceFW.ReadOnly = True
        Me.txt_DeviceFW.Size = New System.Drawing.Size(40, 20)
        Me.txt_DeviceFW.TabIndex = 3
        Me.txt_DeviceFW.Text = "1.0.0"
        Me.txt_DeviceFW.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_DeviceName
        '
        Me.txt_DeviceName.BackColor = System.Drawing.Color.LightGray
        Me.txt_DeviceName.Location = New System.Drawing.Point(85, 14)
        Me.txt_DeviceName.Name = "txt_DeviceName"
        Me.txt_DeviceName.ReadOnly = True
        Me.txt_DeviceName.Size = New System.Drawing.Size(133, 20)
        Me.txt_DeviceName.TabIndex = 2
        Me.txt_DeviceName.Text = "Mini Bus"
        Me.txt_DeviceName.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_DeviceFW
        '
        Me.lbl_DeviceFW.AutoSize = True
        Me.lbl_DeviceFW.Location = New System.Drawing.Point(5, 43)
        Me.lbl_DeviceFW.Name = "lbl_DeviceFW"
        Me.lbl_DeviceFW.Size = New System.Drawing.Size(64, 13)
        Me.lbl_DeviceFW.TabIndex = 1
        Me.lbl_DeviceFW.Text = "Device FW:"
        '
        'lbl_DeviceName
        '
        Me.lbl_DeviceName.AutoSize = True
        Me.lbl_DeviceName.Location = New System.Drawing.Point(5, 18)
        Me.lbl_DeviceName.Name = "lbl_DeviceName"
        Me.lbl_DeviceName.Size = New System.Drawing.Size(75, 13)
        Me.lbl_DeviceName.TabIndex = 0
        Me.lbl_DeviceName.Text = "Device Name:"
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(3, 16)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.line1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(219, 105)
        Me.ShapeContainer1.TabIndex = 6
        Me.ShapeContainer1.TabStop = False
        '
        'line1
        '
        Me.line1.Name = "line1"
        Me.line1.X1 = 3
        Me.line1.X2 = 215
        Me.line1.Y1 = 50
        Me.line1.Y2 = 50
        '
        'fra_SelectCom
        '
        Me.fra_SelectCom.Controls.Add(Me.lbl_TimeOut)
        Me.fra_SelectCom.Controls.Add(Me.txt_TimeOut)
        Me.fra_SelectCom.Controls.Add(Me.cmd_AutoCOM)
        Me.fra_SelectCom.Controls.Add(Me.cmd_CloseCOM)
        Me.fra_SelectCom.Controls.Add(Me.cmd_StopLogger)
        Me.fra_SelectCom.Controls.Add(Me.cmd_StartLogger)
        Me.fra_SelectCom.Controls.Add(Me.cmd_OpenCOM)
        Me.fra_SelectCom.Controls.Add(Me.cmb_SelectCom)
        Me.fra_SelectCom.Location = New System.Drawing.Point(9, 10)
        Me.fra_SelectCom.Name = "fra_SelectCom"
        Me.fra_SelectCom.Size = New System.Drawing.Size(235, 124)
        Me.fra_SelectCom.TabIndex = 1
        Me.fra_SelectCom.TabStop = False
        Me.fra_SelectCom.Text = "Select Com:"
        '
        'lbl_TimeOut
        '
        Me.lbl_TimeOut.AutoSize = True
        Me.lbl_TimeOut.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_TimeOut.Location = New System.Drawing.Point(135, 48)
        Me.lbl_TimeOut.Name = "lbl_TimeOut"
        Me.lbl_TimeOut.Size = New System.Drawing.Size(50, 13)
        Me.lbl_TimeOut.TabIndex = 10
        Me.lbl_TimeOut.Text = "TimeOut:"
        '
        'txt_TimeOut
        '
        Me.txt_TimeOut.Location = New System.Drawing.Point(189, 45)
        Me.txt_TimeOut.MaxLength = 5
        Me.txt_TimeOut.Name = "txt_TimeOut"
        Me.txt_TimeOut.Size = New System.Drawing.Size(40, 20)
        Me.txt_TimeOut.TabIndex = 9
        Me.txt_TimeOut.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmd_AutoCOM
        '
        Me.cmd_AutoCOM.Location = New System.Drawing.Point(6, 95)
        Me.cmd_AutoCOM.Name = "cmd_AutoCOM"
        Me.cmd_AutoCOM.Size = New System.Drawing.Size(110, 22)
        Me.cmd_AutoCOM.TabIndex = 6
        Me.cmd_AutoCOM.Text = "Auto Find Device"
        Me.cmd_AutoCOM.UseVisualStyleBackColor = True
        '
        'cmd_CloseCOM
        '
        Me.cmd_CloseCOM.Enabled = False
        Me.cmd_CloseCOM.Location = New System.Drawing.Point(6, 70)
        Me.cmd_CloseCOM.Name = "cmd_CloseCOM"
        Me.cmd_CloseCOM.Size = New System.Drawing.Size(110, 22)
        Me.cmd_CloseCOM.TabIndex = 5
        Me.cmd_CloseCOM.Text = "Close Device"
        Me.cmd_CloseCOM.UseVisualStyleBackColor = True
        '
        'cmd_StopLogger
        '
        Me.cmd_StopLogger.Enabled = False
        Me.cmd_StopLogger.Location = New System.Drawing.Point(120, 95)
        Me.cmd_StopLogger.Name = "cmd_StopLogger"
        Me.cmd_StopLogger.Size = New System.Drawing.Size(110, 22)
        Me.cmd_StopLogger.TabIndex = 4
        Me.cmd_StopLogger.Text = "Stop Logger"
        Me.cmd_StopLogger.UseVisualStyleBackColor = True
        '
        'cmd_StartLogger
        '
        Me.cmd_StartLogger.Location = New System.Drawing.Point(120, 70)
        Me.cmd_StartLogger.Name = "cmd_StartLogger"
        Me.cmd_StartLogger.Size = New System.Drawing.Size(110, 22)
        Me.cmd_StartLogger.TabIndex = 3
        Me.cmd_StartLogger.Text = "Start Logger"
        Me.cmd_StartLogger.UseVisualStyleBackColor = True
        '
        'cmd_OpenCOM
        '
        Me.cmd_OpenCOM.Location = New System.Drawing.Point(6, 45)
        Me.cmd_OpenCOM.Name = "cmd_OpenCOM"
        Me.cmd_OpenCOM.Size = New System.Drawing.Size(110, 22)
        Me.cmd_OpenCOM.TabIndex = 2
        Me.cmd_OpenCOM.Text = "Open Device"
        Me.cmd_OpenCOM.UseVisualStyleBackColor = True
        '
        'cmb_SelectCom
        '
        Me.cmb_SelectCom.FormattingEnabled = True
        Me.cmb_SelectCom.Location = New System.Drawing.Point(6, 19)
        Me.cmb_SelectCom.Name = "cmb_SelectCom"
        Me.cmb_SelectCom.Size = New System.Drawing.Size(110, 21)
        Me.cmb_SelectCom.TabIndex = 1
        '
        'frm_COM
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1016, 366)
        Me.Controls.Add(Me.fra_Find_Com)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_COM"
        Me.Text = "MCP39Fxxx Driver"
        Me.fra_Find_Com.ResumeLayout(False)
        Me.fra_CMD_Type.ResumeLayout(False)
        Me.fra_CMD_Type.PerformLayout()
        Me.fra_Logger.ResumeLayout(False)
        Me.fra_Device.ResumeLayout(False)
        Me.fra_Device.PerformLayout()
        Me.fra_SelectCom.ResumeLayout(False)
        Me.fra_SelectCom.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SerialPort As System.IO.Ports.SerialPort
    Friend WithEvents fra_Find_Com As System.Windows.Forms.GroupBox
    Friend WithEvents fra_Logger As System.Windows.Forms.GroupBox
    Friend WithEvents fra_Device As System.Windows.Forms.GroupBox
    Friend WithEvents txt_DataLength As System.Windows.Forms.TextBox
    Friend WithEvents lbl_dataLength As System.Windows.Forms.Label
    Friend WithEvents txt_BaudRate As System.Windows.Forms.TextBox
    Friend WithEvents lbl_BaudRate As System.Windows.Forms.Label
    Friend WithEvents txt_DeviceFW As System.Windows.Forms.TextBox
    Friend WithEvents txt_DeviceName As System.Windows.Forms.TextBox
    Friend WithEvents lbl_DeviceFW As System.Windows.Forms.Label
    Friend WithEvents lbl_DeviceName As System.Windows.Forms.Label
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents line1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents fra_SelectCom As System.Windows.Forms.GroupBox
    Friend WithEvents cmd_StopLogger As System.Windows.Forms.Button
    Friend WithEvents cmd_StartLogger As System.Windows.Forms.Button
    Friend WithEvents cmd_OpenCOM As System.Windows.Forms.Button
    Friend WithEvents cmb_SelectCom As System.Windows.Forms.ComboBox
    Friend WithEvents cmd_AutoCOM As System.Windows.Forms.Button
    Friend WithEvents cmd_CloseCOM As System.Windows.Forms.Button
    Friend WithEvents txt_BitStop As System.Windows.Forms.TextBox
    Friend WithEvents lbl_BitStop As System.Windows.Forms.Label
    Friend WithEvents txt_Device_ID As System.Windows.Forms.TextBox
    Friend WithEvents lbl_ID As System.Windows.Forms.Label
    Friend WithEvents txt_BitParity As System.Windows.Forms.TextBox
    Friend WithEvents lbl_BitParity As System.Windows.Forms.Label
    Friend WithEvents fra_CMD_Type As System.Windows.Forms.GroupBox
    Friend WithEvents txt_CMD_Type As System.Windows.Forms.TextBox
    Friend WithEvents rch_Logger As System.Windows.Forms.RichTextBox
    Friend WithEvents lbl_TimeOut As System.Windows.Forms.Label
    Friend WithEvents txt_TimeOut As System.Windows.Forms.TextBox
End Class
