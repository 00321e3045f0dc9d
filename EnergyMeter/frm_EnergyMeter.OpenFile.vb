' Loads a saved register configuration from an XML file and spreads its values across the form's
' controls. The menu handler first offers to save unsaved changes, then the open dialog lets the
' user pick an .xml file. Once the XML reader has filled the register array, the grid is rebuilt
' from that array. The calibration and design/configuration boxes are then filled by reading fixed
' grid rows, so the grid is the shared store between these steps. File_Open and Project_Modified
' carry the project state between handlers, and a separate routine sets the tooltips for the
' register, status, configuration and event controls.
Imports System.IO
Imports System.IO.Ports
Imports System.Xml
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class frm_EnergyMeter
    Inherits System.Windows.Forms.Form

    'Variabili

    'Regitri di Uscita - OUTPUT

    'Lista Registri
    Public Function UpdateDataGridView() As Boolean
        ' Rebuilds the grid from MCP39F511_Array with one row per element. Clearing first keeps
        ' grid row i equal to array index i, and the file-loading routines below depend on that
        ' because they read fixed row numbers. An empty array leaves an empty grid, and those
        ' later row reads then fail.
        Dim i As Integer

        'Cancello lo storico delle varie righe memorizzate finora all'interno della grid view
        dgv_AllRegisters.Rows.Clear()

        'Scorro tutto l'array dei registri
        For i = 0 To MCP39F511_Array.Length - 1
            'Le memorizzo come nuove righe
            dgv_AllRegisters.Rows.Add()
            ' Columns 0 to 4 hold address, read/write flag, data type, value and friendly name.
            ' All five cells of a row take the element's RowColor, so the whole row is tinted
            ' alike.
            dgv_AllRegisters.Item(0, i).Value = MCP39F511_Array(i).RegAddress
            dgv_AllRegisters.Item(0, i).Style.BackColor = MCP39F511_Array(i).RowColor
            dgv_AllRegisters.Item(1, i).Value = MCP39F511_Array(i).RegReadWrite
            dgv_AllRegisters.Item(1, i).Style.BackColor = MCP39F511_Array(i).RowColor
            dgv_AllRegisters.Item(2, i).Value = MCP39F511_Array(i).RegDataType
            dgv_AllRegisters.Item(2, i).Style.BackColor = MCP39F511_Array(i).RowColor
            dgv_AllRegisters.Item(3, i).Value = MCP39F511_Array(i).RegValue
            dgv_AllRegisters.Item(3, i).Style.BackColor = MCP39F511_Array(i).RowColor
            dgv_AllRegisters.Item(4, i).Value = MCP39F511_Array(i).RegFriendlyName
            dgv_AllRegisters.Item(4, i).Style.BackColor = MCP39F511_Array(i).RowColor
        Next i

        ' Always returns True; callers get no failure signal from it.
        Return True

    End Function

    'Aggiornamento dei registri di calibrazione partendo da file
    Public Function UpdateCalibrationRegistersByFile() As Boolean
        ' Fills calibration boxes 0 to 9 from the value column (3) of grid rows 24 to 33, in
        ' order. Rows 24–27 and 33 are read as unsigned 16-bit, rows 28–30 as signed 32-bit, and
        ' rows 31–32 as signed 16-bit. Each cell must hold a two-character prefix followed by
        ' hexadecimal digits that fit the target width, otherwise Convert throws.
        Dim Converted16Bit As Int16
        Dim TempString As String
        Dim Converted32Bit As Int32
        Dim CheckNegativeNumber As Boolean

        'Conversione dei dati da 16 bit
        TempString = CStr(dgv_AllRegisters.Item(3, 24).Value)
        ' The first two characters are dropped before parsing, so only the digits after the prefix
        ' count. For example, digits "00FF" give 255 in the box.
        TempString = TempString.Remove(0, 2)
        CalibRegTextBox(0).Text = CStr(Convert.ToUInt16(TempString, 16))
        TempString = CStr(dgv_AllRegisters.Item(3, 25).Value)
        TempString = TempString.Remove(0, 2)
        CalibRegTextBox(1).Text = CStr(Convert.ToUInt16(TempString, 16))
        TempString = CStr(dgv_AllRegisters.Item(3, 26).Value)
        TempString = TempString.Remove(0, 2)
        CalibRegTextBox(2).Text = CStr(Convert.ToUInt16(TempString, 16))
        TempString = CStr(dgv_AllRegisters.Item(3, 27).Value)
        TempString = TempString.Remove(0, 2)
        CalibRegTextBox(3).Text = CStr(Convert.ToUInt16(TempString, 16))

        'Conversione dei dati da 32 bit
        TempString = CStr(dgv_AllRegisters.Item(3, 28).Value)
        TempString = TempString.Remove(0, 2)
        ' Convert.ToInt32 with base 16 reads eight digits as two's complement. Digits "FFFFFFFE"
        ' therefore give -2, while "7FFFFFFF" gives 2147483647.
        Converted32Bit = Convert.ToInt32(TempString, 16)
        CalibRegTextBox(4).Text = CStr(Converted32Bit)
        CheckNegativeNumber = (Converted32Bit And &H80000000) > 0
        If CheckNegativeNumber Then
            CalibRegTextBox(4).Text = "-" & CStr(Converted32Bit)
        End If

        ' Row 29 goes to box 5 by the same signed 32-bit steps as row 28.
        TempString = CStr(dgv_AllRegisters.Item(3, 29).Value)
        TempString = TempString.Remove(0, 2)
        Converted32Bit = Convert.ToInt32(TempString, 16)
        CalibRegTextBox(5).Text = CStr(Converted32Bit)
        CheckNegativeNumber = (Converted32Bit And &H80000000) > 0
        If CheckNegativeNumber Then
            CalibRegTextBox(5).Text = "-" & CStr(Converted32Bit)
        End If

        ' Row 30 goes to box 6 by the same signed 32-bit steps.
        TempString = CStr(dgv_AllRegisters.Item(3, 30).Value)
        TempString = TempString.Remove(0, 2)
        Converted32Bit = Convert.ToInt32(TempString, 16)
        CalibRegTextBox(6).Text = CStr(Converted32Bit)
        CheckNegativeNumber = (Converted32Bit And &H80000000) > 0
        If CheckNegativeNumber Then
            CalibRegTextBox(6).Text = "-" & CStr(Converted32Bit)
        End If


        'Conversione dei dati da 16 bit
        TempString = CStr(dgv_AllRegisters.Item(3, 31).Value)
        TempString = TempString.Remove(0, 2)
        ' Signed 16-bit parse, so digits "FFFF" give -1 here, where the unsigned parse for boxes 0
        ' to 3 would show 65535. More than four digits throws OverflowException.
        Converted16Bit = Convert.ToInt16(TempString, 16)
        CalibRegTextBox(7).Text = CStr(Converted16Bit)
        CheckNegativeNumber = (Converted16Bit And &H8000S) > 0
        If CheckNegativeNumber Then
            CalibRegTextBox(7).Text = "-" & CStr(Converted16Bit)
        End If
        TempString = CStr(dgv_AllRegisters.Item(3, 32).Value)
        TempString = TempString.Remove(0, 2)
        ' Row 32 goes to box 8 as a signed 16-bit value, like row 31.
        Converted16Bit = Convert.ToInt16(TempString, 16)
        CalibRegTextBox(8).Text = CStr(Converted16Bit)
        CheckNegativeNumber = (Converted16Bit And &H8000S) > 0
        If CheckNegativeNumber Then
            CalibRegTextBox(8).Text = "-" & CStr(Converted16Bit)
        End If

        TempString = CStr(dgv_AllRegisters.Item(3, 33).Value)
        TempString = TempString.Remove(0, 2)
        ' Row 33 is parsed unsigned again, so "FFFF" shows 65535 in box 9.
        CalibRegTextBox(9).Text = CStr(Convert.ToUInt16(TempString, 16))

        ' Returns True whenever no conversion throws.
        Return True
    End Function

    'Aggiornamento dei registri di design e configurazione partendo da file
    Public Function UpdateDesignConfigurationRegistersByFile() As Boolean
        ' Spreads the design and configuration rows of the grid over the Min/Max combos, the
        ' system and event configuration controls, and design boxes 0 to 10. The rows are not
        ' contiguous: 69 and 70, 34 and 35, 36 to 41, 44 and 75. Every cell again needs a
        ' two-character prefix before its digits.
        Dim Converted As UInt16
        Dim TempString As String

        'Conversione dei dati da 16 bit
        TempString = CStr(dgv_AllRegisters.Item(3, 69).Value)
        TempString = TempString.Remove(0, 2)
        Converted = Convert.ToUInt16(TempString, 16)
        ' Rows 69 and 70 feed the Min/Max pointer selectors 0 and 1 through
        ' UpdateCmbMinMaxRegisters, one unsigned 16-bit value each.
        UpdateCmbMinMaxRegisters(Converted, 0)

        TempString = CStr(dgv_AllRegisters.Item(3, 70).Value)
        TempString = TempString.Remove(0, 2)
        Converted = Convert.ToUInt16(TempString, 16)
        UpdateCmbMinMaxRegisters(Converted, 1)

        'Aggiornamento 
        TempString = CStr(dgv_AllRegisters.Item(3, 34).Value)
        TempString = TempString.Remove(0, 2)

        'Riceve nuovo valore del registro
        TempSystemConfigurationRegister = Convert.ToUInt32(TempString, 2)
        ' Row 34 is parsed in base 2, not 16, so after the prefix the cell must hold only 0 and 1
        ' digits. For example, "101" gives 5. The same value is kept in
        ' TempSystemConfigurationRegister and handed to UpdateSystemConfReg.
        UpdateSystemConfReg(Convert.ToUInt32(TempString, 2))

        'Event configuration register
        TempString = CStr(dgv_AllRegisters.Item(3, 35).Value)
        ' Row 35 is also parsed in base 2. The mask &H1FFF0FFF keeps bits 0–11 and 16–28 and
        ' clears bits 12–15 and 29–31; for example, an all-ones value becomes &H1FFF0FFF. The kept
        ' bits are exactly the ones named on the event checkbox tooltips.
        TempString = TempString.Remove(0, 2)
        'TextBox riconosce solo 29 bit e prensenta alcune incongruenze (durante lettura, ed aggiornamento registro)
        TempEventConfigurationReister = Convert.ToUInt32(TempString, 2) And &H1FFF0FFF

        'Aggiornamento delle combo
        UpdateSystemEventReg(Convert.ToUInt32(TempString, 2) And &H1FFF0FFF)



        'Riconversione dei dati da 32 bit
        'Design converted Registers
        TempString = CStr(dgv_AllRegisters.Item(3, 36).Value)
        TempString = TempString.Remove(0, 2)
        ' Box 0 shows the full 32-bit value, and boxes 1 to 3 show bytes 2, 1 and 0 of it. For
        ' example, digits "01020304" give 16909060, 2, 3 and 4; the top byte gets no box of its
        ' own.
        DesignConfRegTextBox(0).Text = Convert.ToUInt32(TempString, 16)
        DesignConfRegTextBox(1).Text = CByte((Convert.ToUInt32(TempString, 16) And &HFF0000) >> 16)
        DesignConfRegTextBox(2).Text = CByte((Convert.ToUInt32(TempString, 16) And &HFF00) >> 8)
        DesignConfRegTextBox(3).Text = CByte(Convert.ToUInt32(TempString, 16) And &HFF)

        'Riconversione dei dati da registri a 16 bit
        TempString = CStr(dgv_AllRegisters.Item(3, 37).Value)
        TempString = TempString.Remove(0, 2)
        ' Rows 37 and 39 to 41 are parsed as unsigned 32-bit, while rows 38, 44 and 75 use the
        ' 16-bit parse and must fit in four hexadecimal digits.
        DesignConfRegTextBox(4).Text = CStr(Convert.ToUInt32(TempString, 16))

        TempString = CStr(dgv_AllRegisters.Item(3, 38).Value)
        TempString = TempString.Remove(0, 2)
        DesignConfRegTextBox(5).Text = CStr(Convert.ToUInt16(TempString, 16))

        TempString = CStr(dgv_AllRegisters.Item(3, 39).Value)
        TempString = TempString.Remove(0, 2)
        DesignConfRegTextBox(6).Text = CStr(Convert.ToUInt32(TempString, 16))

        TempString = CStr(dgv_AllRegisters.Item(3, 40).Value)
        TempString = TempString.Remove(0, 2)
        DesignConfRegTextBox(7).Text = CStr(Convert.ToUInt32(TempString, 16))

        TempString = CStr(dgv_AllRegisters.Item(3, 41).Value)
        TempString = TempString.Remove(0, 2)
        DesignConfRegTextBox(8).Text = CStr(Convert.ToUInt32(TempString, 16))

        'Riconversione dei dati da registri a 16 bit
        TempString = CStr(dgv_AllRegisters.Item(3, 44).Value)
        TempString = TempString.Remove(0, 2)
        DesignConfRegTextBox(9).Text = CStr(Convert.ToUInt16(TempString, 16))
        ' Row 75 is not adjacent to the other design rows but still feeds box 10, the last design
        ' box.
        TempString = CStr(dgv_AllRegisters.Item(3, 75).Value)
        TempString = TempString.Remove(0, 2)
        DesignConfRegTextBox(10).Text = CStr(Convert.ToUInt16(TempString, 16))

        ' Returns True whenever no parse throws.
        Return True

    End Function

    'Aggiornamento delle crrelazioni tra registri ed input reale
    Private Function UpdateFormCheckBox() As Boolean
        ' Ticks each "write this register" checkbox from a bit mask. Checkbox i of a group is
        ' checked only when bit i of that group's mask is set.
        Dim i As Integer

        'Registri di calibrazione
        For i = 0 To CalibRegCheckBox.Length - 1
            CalibRegCheckBox(i).Checked = False
            ' For example, ChkCalRegValue = 5 (binary 101) ticks calibration boxes 0 and 2 and
            ' clears all the others. Each box is cleared first, so no earlier tick survives.
            If (ChkCalRegValue And (1 << i)) > 0 Then CalibRegCheckBox(i).Checked = True
        Next i

        'Registri di design
        For i = 0 To DesignConfRegCheckBox.Length - 1
            DesignConfRegCheckBox(i).Checked = False
            ' The design/configuration boxes follow ChkDesignConfReg by the same bit-per-index
            ' rule.
            If (ChkDesignConfReg And (1 << i)) > 0 Then DesignConfRegCheckBox(i).Checked = True
        Next i

        For i = 0 To MinMaxConfRegCheckBox.Length - 1
            MinMaxConfRegCheckBox(i).Checked = False
            ' The Min/Max boxes follow ChkMinMaxReg in the same way.
            If (ChkMinMaxReg And (1 << i)) > 0 Then MinMaxConfRegCheckBox(i).Checked = True
        Next i

        ' Always returns True.
        Return True

    End Function

    'Inizializzazione dei tooltips
    Private Function InitializeTooltips() As Boolean
        ' The delays are in milliseconds: a tip stays up 5 s, appears after 1 s of hovering, and
        ' 0.5 s passes when moving between controls. ShowAlways lets tips appear even while the
        ' form is not the active window.
        ToolTips.AutoPopDelay = 5000
        ToolTips.InitialDelay = 1000
        ToolTips.ReshowDelay = 500
        ToolTips.ShowAlways = True

        'Tootips output Reg values
        ToolTips.SetToolTip(OutputRegTextBox(0), "RMS Voltage Output (V)")
        ' Output boxes 0 to 14 get their labels by fixed index, so the order of the
        ' OutputRegTextBox array must match this list.
        ToolTips.SetToolTip(OutputRegTextBox(1), "Line Frequency Output (Hz)")
        ToolTips.SetToolTip(OutputRegTextBox(2), "Power Factor Output")
        ToolTips.SetToolTip(OutputRegTextBox(3), "Current RMS Output (A)")
        ToolTips.SetToolTip(OutputRegTextBox(4), "Active Power Output (W)")
        ToolTips.SetToolTip(OutputRegTextBox(5), "Reactive Power Output (VAR)")
        ToolTips.SetToolTip(OutputRegTextBox(6), "Apparent Power Output (VA)")
        ToolTips.SetToolTip(OutputRegTextBox(7), "Accumulator for Active Energy - Import (W/S)")
        ToolTips.SetToolTip(OutputRegTextBox(8), "Accumulator for Active Energy - Export (W/S)")
        ToolTips.SetToolTip(OutputRegTextBox(9), "Accumulator for Reactive Energy - Import (W/S)")
        ToolTips.SetToolTip(OutputRegTextBox(10), "Accumulator for Reactive Energy - Export (W/S)")
        ToolTips.SetToolTip(OutputRegTextBox(11), "Minimun value saved. Min 1")
        ToolTips.SetToolTip(OutputRegTextBox(12), "Maximun value saved. Min 2")
        ToolTips.SetToolTip(OutputRegTextBox(13), "Minimun value saved. Min 2")
        ToolTips.SetToolTip(OutputRegTextBox(14), "Maximun value saved. Max 2")

        'ToolTip Calibrations Reg values
        ToolTips.SetToolTip(CalibRegTextBox(0), "Gain Calibration Factor for RMS Current")
        ' Calibration box indices here match the indices filled in
        ' UpdateCalibrationRegistersByFile.
        ToolTips.SetToolTip(CalibRegTextBox(1), "Gain Calibration Factor for RMS Voltage")
        ToolTips.SetToolTip(CalibRegTextBox(2), "Gain Calibration Factor for Active Power")
        ToolTips.SetToolTip(CalibRegTextBox(3), "Gain Calibration Factor for Reactive Power")
        ToolTips.SetToolTip(CalibRegTextBox(4), "Offset Calibration Factor for RMS Current")
        ToolTips.SetToolTip(CalibRegTextBox(5), "Offset Calibration Factor for Active Power")
        ToolTips.SetToolTip(CalibRegTextBox(6), "Offset Calibration Factor for Reactive Power")
        ToolTips.SetToolTip(CalibRegTextBox(7), "Offset Calibration Factor for DC Current")
        ToolTips.SetToolTip(CalibRegTextBox(8), "Phase Compensation")
        ToolTips.SetToolTip(CalibRegTextBox(9), "Number of digits for apparent power divisor to match Irms and Vrms resolution")

        'Tool Tips Design And measurment  Config Reg values
        ToolTips.SetToolTip(DesignConfRegTextBox(0), "Scaling factor for Output")
        ' Boxes 1 to 3 are the three bytes split out of grid row 36 in
        ' UpdateDesignConfigurationRegistersByFile.
        ToolTips.SetToolTip(DesignConfRegTextBox(1), "Sets the number of right-bit shifts for the Active and Reactive Power output registers")
        ToolTips.SetToolTip(DesignConfRegTextBox(2), "Sets the number of right-bit shifts for the Current RMS output register")
        ToolTips.SetToolTip(DesignConfRegTextBox(3), "Sets the number of right-bit shifts for the Voltage RMS output register")
        ToolTips.SetToolTip(DesignConfRegTextBox(4), "Target Current to be used during single-point calibration")
        ToolTips.SetToolTip(DesignConfRegTextBox(5), "Target Voltage to be used during single-point calibration")
        ToolTips.SetToolTip(DesignConfRegTextBox(6), "Target Active Power to be used during single-point calibration")
        ToolTips.SetToolTip(DesignConfRegTextBox(7), "Target Reactive Power to be used during single-point calibration")
        ToolTips.SetToolTip(DesignConfRegTextBox(8), "Reference Value for the nominal line frequency")
        ToolTips.SetToolTip(DesignConfRegTextBox(9), "N for 2^N number of line cycles to be used during a single computation cycle")
        ToolTips.SetToolTip(DesignConfRegTextBox(10), "No Load Threshold for Energy Counting")

        'ToolTips System Status Register
        ToolTips.SetToolTip(SystemStatusRegPctBox(0), "Bit (0) - State of Voltage Sag Detection algorithm. This bit is latched and must be cleared")
        ToolTips.SetToolTip(SystemStatusRegPctBox(1), "Bit (1) - State of Voltage Surge Detection algorithm. This bit is latched and must be cleared")
        ToolTips.SetToolTip(SystemStatusRegPctBox(2), "Bit (2) - State of the Overcurrent detection algorithm. An Overcurrent event has occurred in the system")
        ToolTips.SetToolTip(SystemStatusRegPctBox(3), "Bit (3) - State of Overpower detection algorithm. An Overpower event has occurred in the system")
        ToolTips.SetToolTip(SystemStatusRegPctBox(4), "Bit (4) - Sign of Active Power (import/export sign of active power)")
        ToolTips.SetToolTip(SystemStatusRegPctBox(5), "Bit (5) - Sign of Reactive Power")
        ToolTips.SetToolTip(SystemStatusRegPctBox(6), "Bit (6) - State of the Overtemperature Detection Algorithm")
        ' Status picture box index and register bit differ from here on: boxes 7 and 8 describe
        ' bits 10 and 11.
        ToolTips.SetToolTip(SystemStatusRegPctBox(7), "Bit (10) - State of Event1 Detection algorithm. This bit is latched and must be cleared")
        ToolTips.SetToolTip(SystemStatusRegPctBox(8), "Bit (11) - State of Event2 Detection algorithm. This bit is latched and must be cleared")

        'Tool Tips System Configuration
        ToolTips.SetToolTip(SystemConfRegCheckBox(0), "Bit (2) - Internal Voltage Reference Shutdown Control (Default - 0)")
        ToolTips.SetToolTip(SystemConfRegCheckBox(1), "Bit (7) - Temperature-Compensation Enable bit (Default - 0)")
        ToolTips.SetToolTip(SystemConfRegCheckBox(2), "Bit (8) - Single-Wire Enable bit (Default - 0)")
        ToolTips.SetToolTip(SystemConfRegCheckBox(3), "Bit (10) - Disable the Zero Crossing output pin (Default - 0)")
        ToolTips.SetToolTip(SystemConfRegCheckBox(4), "Bit (11) - Zero Crossing Detection Pulse mode (Default - 0)")
        ToolTips.SetToolTip(SystemConfRegCheckBox(5), "Bit (12) - Zero Crossing Detection Output Inverse (Default - 0)")

        'Tooltips Event Configuration
        ToolTips.SetToolTip(SystemEventRegCheckBox(0), "Bit (0) - Test control of the Overcurrent event (Default - 0)")
        ToolTips.SetToolTip(SystemEventRegCheckBox(1), "Bit (1) - Test control of the Overpower event (Default - 0)")
        ToolTips.SetToolTip(SystemEventRegCheckBox(2), "Bit (2) - Test control of the Voltage Sag event (Default - 0)")
        ToolTips.SetToolTip(SystemEventRegCheckBox(3), "Bit (3) - Test control of the Voltage Surge event (Default - 0)")
        ToolTips.SetToolTip(SystemEventRegCheckBox(4), "Bit (4) - Latching control of the Overcurrent event (Default - 0)")
        ToolTips.SetToolTip(SystemEventRegCheckBox(5), "Bit (5) - Latching control of the Overpower event (Default - 0)")
        ToolTips.SetToolTip(SystemEventRegCheckBox(6), "Bit (6) - Latching control of the Voltage Sag event (Default - 0)")
        ToolTips.SetToolTip(SystemEventRegCheckBox(7), "Bit (7) - Latching control of the Voltage Surge event (Default - 0)")
        ToolTips.SetToolTip(SystemEventRegCheckBox(8), "Bit (8) - Reset or clear bit for the Voltage Sag even (Default - 0)")
        ToolTips.SetToolTip(SystemEventRegCheckBox(9), "Bit (9) - Reset or clear bit for the Voltage Surge event (Default - 0)")
        ToolTips.SetToolTip(SystemEventRegCheckBox(10), "Bit (10) - Reset or clear bit for the Overpower event (Default - 0)")
        ToolTips.SetToolTip(SystemEventRegCheckBox(11), "Bit (11) - Reset or clear bit for the Overcurrent event (Default - 0)")
        ' Event checkbox index equals the bit number only for 0 to 11. From index 12 the bit is
        ' index + 4, so boxes 12 to 24 cover bits 16 to 28, matching the mask used when loading
        ' row 35.
        ToolTips.SetToolTip(SystemEventRegCheckBox(12), "Bit (16) - Event pin 1 operation for the Voltage Sag event (Default - 0)")
        ToolTips.SetToolTip(SystemEventRegCheckBox(13), "Bit (17) - Event pin 1 operation for the Voltage Surge event (Default - 0)")
        ToolTips.SetToolTip(SystemEventRegCheckBox(14), "Bit (18) - Event pin 1 operation for the Overcurrent event (Default - 0)")
        ToolTips.SetToolTip(SystemEventRegCheckBox(15), "Bit (19) - Event pin 1 operation for the Overpower event (Default - 0)")
        ToolTips.SetToolTip(SystemEventRegCheckBox(16), "Bit (20) - Event pin 2 operation for the Voltage Sag event (Default - 0)")
        ToolTips.SetToolTip(SystemEventRegCheckBox(17), "Bit (21) - Event pin 2 operation for the Voltage Surge event (Default - 0)")
        ToolTips.SetToolTip(SystemEventRegCheckBox(18), "Bit (22) - Event pin 2 operation for the Overcurrent event (Default - 0)")
        ToolTips.SetToolTip(SystemEventRegCheckBox(19), "Bit (23) - Event pin 2 operation for the Overpower event (Default - 0)")
        ToolTips.SetToolTip(SystemEventRegCheckBox(20), "Bit (24) - Test control of the Overtemperature event (Default - 0)")
        ToolTips.SetToolTip(SystemEventRegCheckBox(21), "Bit (25) - Latching control of the Overtemperature event (Default - 0)")
        ToolTips.SetToolTip(SystemEventRegCheckBox(22), "Bit (26) - Reset or clear bit for the Overtemperature event (Default - 0)")
        ToolTips.SetToolTip(SystemEventRegCheckBox(23), "Bit (27) - Event pin 1 operation for the Overtemperature event (Default - 0)")
        ToolTips.SetToolTip(SystemEventRegCheckBox(24), "Bit (28) - Event pin 2 operation for the Overtemperature event (Default - 0)")

        'Printing real time graph
        ToolTips.SetToolTip(RealTimeGraphPctBox(0), "Start to read data from device")
        ToolTips.SetToolTip(RealTimeGraphPctBox(1), "Stop reading process from device")
        ToolTips.SetToolTip(RealTimeGraphPctBox(2), "Set output files parameters")
        ToolTips.SetToolTip(RealTimeGraphPctBox(3), "Reads data saved into file and visualize them into graphs. Voltage, Current and Power")
        ToolTips.SetToolTip(RealTimeGraphPctBox(4), "Reads data saved into file and visualize them into graphs. Frequency, Power Factor and Energy")
        ToolTips.SetToolTip(RealTimeGraphPctBox(5), "Clears all graphs and reset all data memorized. This command not erase the files saved into the PC")


        'Tooltips tooltips registers values to be written on device
        'Tooltip register CalibRegCheckBox
        Dim i As Integer
        ' Every checkbox of the three write-select groups gets the same tip, whatever the length
        ' of each array.
        For i = 0 To CalibRegCheckBox.Length - 1
            ToolTips.SetToolTip(CalibRegCheckBox(i), "Tick if you want to load this new value into associated register")
        Next i

        'Tooltip register DegisnConfRegCheckBox
        For i = 0 To DesignConfRegCheckBox.Length - 1
            ToolTips.SetToolTip(DesignConfRegCheckBox(i), "Tick if you want to load this new value into associated register")
        Next i

        'Tooltip register MinMaxConfRegCheckBox
        For i = 0 To MinMaxConfRegCheckBox.Length - 1
            ToolTips.SetToolTip(MinMaxConfRegCheckBox(i), "Tick if you want to load this new value into associated register")
        Next i

        'Tooltip Reg SystemConfRegComboBox()
        ToolTips.SetToolTip(SystemConfRegComboBox(0), "Bit (4-3) - Shutdown mode setting for ADCs (Default - 00)")
        ' These combos describe multi-bit fields of the system configuration register, unlike the
        ' single-bit checkboxes above.
        ToolTips.SetToolTip(SystemConfRegComboBox(1), "Bit (6-5) - Reset mode setting for ADCs (Default - 00)")
        ToolTips.SetToolTip(SystemConfRegComboBox(2), "Bit (15-13) - UART Baud Rate bits (Default - 000)")
        ToolTips.SetToolTip(SystemConfRegComboBox(3), "Bit (26-24) - PGA Setting for the voltage channe (Default - 011)")
        ToolTips.SetToolTip(SystemConfRegComboBox(4), "Bit (29-27) - PGA Setting for the current channel (Default - 011)")

        'Tooltip Reg MinMaxConfRegCheckBox
        ToolTips.SetToolTip(MinMaxConfRegComboBox(0), "Select which registers to use to memorize the Min/Max Value of the desired registers. Address Pointer for Min/Max 1")
        ToolTips.SetToolTip(MinMaxConfRegComboBox(1), "Select which registers to use to memorize the Min/Max Value of the desired registers. Address Pointer for Min/Max 2")

        'Tooltips register Vref Callibration
        ToolTips.SetToolTip(txt_VrefCal, "Bit (23-16) - Internal voltage reference temperature coefficient register value")
        ' The Vref calibration text box and its write checkbox get tips here, like the other
        ' register groups.
        ToolTips.SetToolTip(chk_VrefCal, "Tick if you want to load this new value into associated register")

        ' Always returns True.
        Return True
    End Function

    'Apertura file esistente all'interno della cartella "PROJECT"
    Private Sub smnu_OpenFile_Click(sender As Object, e As EventArgs) Handles smnu_OpenFile.Click
        ' Holds the MsgBox result, compared against vbYes, vbCancel and vbNo; any other result
        ' leaves the state unchanged and falls through.
        Dim Answer As Integer

        ' The first prompt offers to save unsaved work before anything is opened. Cancel aborts
        ' the whole command, and No discards the changes by clearing Project_Modified.
        If Project_Modified = True Then
            Answer = MsgBox("The project has been modified! Do you want to save the changes?", CType(MsgBoxStyle.OkCancel + MsgBoxStyle.AbortRetryIgnore + MsgBoxStyle.Question, MsgBoxStyle), "Warnings")

            If Answer = vbYes Then
                Open_SaveFileDialog()
            ElseIf Answer = vbCancel Then
                Exit Sub
            ElseIf Answer = vbNo Then
                Project_Modified = False
            End If
        End If

        ' With no file open, the open dialog is shown directly.
        If File_Open = False Then
            Open_OpenFileDialog()
        Else
            ' With a file already open, the project is asked about again if it is still marked
            ' modified. Only the No branch then goes on to the open dialog, while Yes saves and
            ' stops there.
            If Project_Modified = True Then

                'Domanda se salvare o no gli ultiomi cambiamenti
                Answer = MsgBox("The project has been modified! Do you want to save the changes?", CType(MsgBoxStyle.OkCancel + MsgBoxStyle.AbortRetryIgnore + MsgBoxStyle.Question, MsgBoxStyle), "Warnings")
                If Answer = vbYes Then
                    Open_SaveFileDialog()
                ElseIf Answer = vbCancel Then
                    Exit Sub
                ElseIf Answer = vbNo Then
                    'Chiedo se aprirne un altro
                    Open_OpenFileDialog()
                End If
            Else
                'Apro un nuovo file di configurazione
                Open_OpenFileDialog()
            End If
        End If

    End Sub

    'Apertura del file di configurazione
    Private Function Open_OpenFileDialog() As Boolean

        'Descrizione hte verra riportata sulla window
        ofd_Open_Project.Title = "Open Registers configuration"

        'Riporta in ordine i parametri di configurazione
        ofd_Open_Project.InitialDirectory = Project_Path_Name

        'Filtro di ricerca del file da aprire
        ofd_Open_Project.Filter = "xml files (*.xml) | *.xml"

        ' Specify which file filter is selected in the drop-down list.
        ' Starts at 1 (not zero) for the first entry.
        ofd_Open_Project.FilterIndex = 2

        ' Clearing FileName keeps the dialog from starting with the previously chosen name.
        ofd_Open_Project.FileName = ""
        ' Every result other than OK goes to Failed_OpenFile.
        Select Case ofd_Open_Project.ShowDialog()

            Case Windows.Forms.DialogResult.OK

                'Controllo che il file esista
                If ofd_Open_Project.FileName Is Nothing Then
                    ' A missing name or a non-.xml extension both end in Failed_OpenFile without
                    ' touching the project paths.
                    Failed_OpenFile()
                ElseIf StrComp(Path.GetExtension(ofd_Open_Project.FileName), ".xml", vbTextCompare) = 0 Then
                    ' The extension test uses text comparison, so ".XML" passes too. The directory
                    ' stored here becomes InitialDirectory the next time the dialog opens.
                    Project_Full_Path = ofd_Open_Project.FileName
                    Project_Path_Name = Path.GetDirectoryName(ofd_Open_Project.FileName)
                    Project_File_Name = Path.GetFileName(ofd_Open_Project.FileName)

                    'Controllo lettura file
                    If ReadXmlFileMCP39F511(Project_Full_Path) = True Then
                        'Importante l'ordine, se cambio ordine puo succedere che variano alcune variabili
                        File_Open = True
                        ' The grid must be filled before the two update routines that follow,
                        ' because they read their values from fixed grid rows.
                        UpdateDataGridView()
                        UpdateCalibrationRegistersByFile()
                        UpdateDesignConfigurationRegistersByFile()
                        ' Abort_Event is True only while the checkboxes are rewritten, so any code
                        ' that reads it during the CheckedChanged events raised here sees it set.
                        Abort_Event = True
                        UpdateFormCheckBox()
                        Abort_Event = False
                        Project_Modified = False  'Abilito, se ci saranno cambiamenti sarà aggiornato lo stato
                    Else
                        ' When the XML reader reports failure, the path fields already hold the
                        ' new file, but File_Open and the controls are left as they were.
                        MsgBox("Reading error, file corrupted", CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle), "Error")
                        Failed_OpenFile()
                    End If
                Else
                    Failed_OpenFile()
                End If


            Case Windows.Forms.DialogResult.Cancel
                ' A cancelled dialog takes the same failure path as a bad file.
                Failed_OpenFile()

            Case Else
                Failed_OpenFile()

        End Select

        ' Always returns True, even after Failed_OpenFile, so the caller cannot tell success from
        ' failure by this value.
        Return True
    End Function
End Class
