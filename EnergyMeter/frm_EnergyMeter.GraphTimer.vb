Imports EnergyMeter.Variables

Imports MCP39Fxxx_Driver.Class_COM

Imports System.IO.Ports
Imports System.Threading
Imports System.Windows.Forms.DataVisualization.Charting



Partial Public Class frm_EnergyMeter
    Inherits System.Windows.Forms.Form


#Region "Timer_ReadRegistersForGraph"

    ''' <summary>
    ''' Polls the meter, updates the labels and charts, and stores one sample into the 60-entry
    ''' buffers. Both buffers are flushed to file when they fill.
    ''' </summary>
    Private Sub tmr_ReadRegistersForGraph_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmr_ReadRegistersForGraph.Tick
        Dim Temp4 As UInteger
        Dim Temp8 As ULong

        Dim Temp2 As UShort                                                                         'uniquement utilisé par voltage et frequence car pas d'overflow
        Dim TempPowerFactor As Integer
        Dim ActivePowerSign As Boolean
        Dim ReactivePowerSign As Boolean
        ' One reading of the clock, so hour, minute and second come from the same instant.
        Dim TickTime As DateTime = DateTime.Now
                
        ' When polling is switched off, the timer is left stopped and nothing is read. Polling
        ' only resumes when the timer is enabled again.
        If Not ReadOutputRegistersInProgress Then
            tmr_ReadRegistersForGraph.Enabled = False
            tmr_ReadRegistersForGraph.Interval = 1000
            Exit Sub
        End If

        ' The timer is stopped while the serial exchanges and UI updates run, so a new tick cannot
        ' start before this one finishes. It is only restarted at the end, so an exception raised
        ' anywhere below leaves it stopped.
        tmr_ReadRegistersForGraph.Enabled = False
        ' This resets the polling period to 1000 ms, so one read cycle runs per second.
        tmr_ReadRegistersForGraph.Interval = 1000

        ' In TwoSec mode every tick stores a sample. In OneSec and half_sec modes a sample is
        ' stored only on ticks where SaveDataArray is True; otherwise the buffers are left
        ' untouched.
        Select Case CsvXlsxSampleRate
            Case SampleRate.TwoSec
                With RawData_Array(IndexRawDataArray)
                    ' Seconds since midnight, 0 to 86399. For example, 13:05:07 gives 13*3600 +
                    ' 5*60 + 7 = 47107.
                    .TimeStampSecToDay = CUInt((TickTime.Hour * 3600) + (TickTime.Minute * 60) + TickTime.Second)               'In seconds : range 86400
                    .TimeStamp = Format(TickTime.Hour, "00") & ":" & Format(TickTime.Minute, "00") & ":" & Format(TickTime.Second, "00")
                End With

                ' The rescaled buffer carries the same timestamp, so both rows at one index
                ' describe the same sample.
                With RescaledData_Array(IndexRawDataArray)
                    .TimeStampSecToDay = RawData_Array(IndexRawDataArray).TimeStampSecToDay
                    .TimeStamp = RawData_Array(IndexRawDataArray).TimeStamp
                End With

            Case SampleRate.OneSec, SampleRate.half_sec
                If SaveDataArray Then
                    With RawData_Array(IndexRawDataArray)
                        .TimeStampSecToDay = CUInt((TickTime.Hour * 3600) + (TickTime.Minute * 60) + TickTime.Second)               'In seconds : range 86400
                        .TimeStamp = Format(TickTime.Hour, "00") & ":" & Format(TickTime.Minute, "00") & ":" & Format(TickTime.Second, "00")
                    End With

                    With RescaledData_Array(IndexRawDataArray)
                        .TimeStampSecToDay = RawData_Array(IndexRawDataArray).TimeStampSecToDay
                        .TimeStamp = RawData_Array(IndexRawDataArray).TimeStamp
                    End With
                End If
        End Select


        '-----------------------Energy_meter_communication-----------------------------------
        'PC read SM_statusWord at 0x0002 :
        '------------------------------------------------------------------------------------------------------
        'Send Slave Add, FCT , RW bit, Add MSB, Add LSB, Byte to read lsb, Byte to read msb
        '=> SM_Status Word requested :
        '|-------------------------------------------------------------------------------
        '|Slave Add |   Fct |RW bit | Add MSB | Add LSB | Byte to read lsb | BYTE to read msb    
        '|     <--48|   0x03|   1   |    00   |    02   |       02         |        00
        '|-------------------------------------------------------------------------------

        ' Energy Meter Reply to SMstatuswOrd reading:
        '|----------------------------------------------------------------------------------------
        '|Slave Add | Fct 0x03 | Byte Count | PAGE <- LSB | 0x00 |0x00| RAM_ SIZE  |     CKSUM    | 
        '|     -->  | 47       |   2        |     x       |  x   |  x |   x  | (LSB)| (MSB) |
        '|--------------------------------------------------------------------------------------

        MCP39Fxxx_Driver.Class_COM.Address = SYSTEM_STATUS_ADD
        ' Reads 28 bytes starting at register address 2. The bytes land in MCP39F511_Array at
        ' indexes equal to their addresses, so the reads below use indexes 2 to 29.
        MCP39Fxxx_Driver.Class_COM.ReadByte = 28
        MCP39Fxxx_Driver.Class_COM.Send_Cmd_ReadData_Request()                                      'Read Energy Meter Status Word register and the output registers

        ' Register bytes arrive low byte first. For example, bytes 0x34, 0x12 give 0x1234.
        Temp2 = CUShort(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(2) + (CUShort(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(3)) << 8))     'Byte_0 [2->7]: Lock Reg,CE,ZCE,MR,Reset_Cal_Reg,Soft_Reset
        'Byte_1 [8->15]:CAL_Styart,Cycle_Start,Emergy_read,Read_Complete,Line_Freq,Line_Lead,IAC,ABC

        ActivePowerSign = False : If (Temp2 And &H10S) > 0 Then ActivePowerSign = True              'bit4 => active power sign

        ' When a sign bit is clear, the matching power is treated as negative below. When it is
        ' set, the power is positive.
        ReactivePowerSign = False : If (Temp2 And &H20S) > 0 Then ReactivePowerSign = True          'bit5 => reactive power sign


        'Read Register Voltage:
        ' MCP39F511 Energy Metering System (EMS) Data Map de la datasheet page 14, Voltfast start at 0A (0x9E). Total size of RAM = 132 (0x84) bytes
        'Energy Meter Reply to voltageRMS reading:
        '|----------------------------------------------------------------------------------
        '|Slave Add | Fct 0x03 | Byte Count |Vrms (msb) |Vrms (lsb) | Vrms (msb)  |Vrms (lbs) | Vrms Fast (lsb)....| 
        '|     -->  | 47       |   2        |     x       |  x   |  x |   x  | (LSB)| (MSB) |
        '|----------------------------------------------------------------------------------

        Temp2 = CUShort(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(6) + (CUShort(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(7)) << 8))

        ' The raw buffer keeps the register integer and the rescaled buffer keeps the value in
        ' volts. For example, a raw 2301 with VoltageDecimals = 1 gives 230.1.
        Select Case CsvXlsxSampleRate
            Case SampleRate.TwoSec
                RawData_Array(IndexRawDataArray).Voltage = Temp2                                                                            ' On stock les données brutes du bus I2C
                RescaledData_Array(IndexRawDataArray).Voltage = Temp2 / (10 ^ VoltageDecimals)                                              ' On stock les données avec la position de la virgule
            Case SampleRate.OneSec, SampleRate.half_sec
                If SaveDataArray Then
                    RawData_Array(IndexRawDataArray).Voltage = Temp2                                                                        ' On stock les données brutes du bus I2C
                    RescaledData_Array(IndexRawDataArray).Voltage = Temp2 / (10 ^ VoltageDecimals)                                          ' On stock les données avec la position de la virgule
                End If
        End Select


        'Prepare for the graphs :
        If CUShort(Temp2 \ (10 ^ VoltageDecimals)) + 50 > chrt_Voltage.ChartAreas(0).AxisY.Maximum Then
            ' The axis maximum only ever grows, to 50 V above the highest whole-volt reading seen,
            ' so the scale stays fixed instead of following each fluctuation. For example, a raw
            ' 2301 with 1 decimal gives 230 + 50 = 280.
            chrt_Voltage.ChartAreas(0).AxisY.Maximum = Temp2 \ (10 ^ VoltageDecimals) + 50                             ' On verrouille la courbe sur le min-max sinon on vois les fluctuations du graphe dans un cadre fixe  
        End If
        chrt_Voltage.Series(0).Points.AddXY(Chart_x_Value, Temp2 / (10 ^ VoltageDecimals))                             ' Add the new y data to the series.      
        ' Keeps a sliding window of the last 25 points.
        If chrt_Voltage.Series(0).Points.Count > MAX_X_VALUE Then
            chrt_Voltage.Series(0).Points.RemoveAt(0)                                                                  ' Remove the data value at the first index.
        End If

        ' Only 0 to 3 decimals are handled. Any other value leaves the label showing its previous
        ' text.
        Select Case VoltageDecimals
            Case 0
                lbl_VoltageRms.Text = (Temp2 / 10 ^ VoltageDecimals).ToString("000")
            Case 1
                lbl_VoltageRms.Text = (Temp2 / 10 ^ VoltageDecimals).ToString("000.0")
            Case 2
                lbl_VoltageRms.Text = (Temp2 / 10 ^ VoltageDecimals).ToString("000.00")
            Case 3
                lbl_VoltageRms.Text = (Temp2 / 10 ^ VoltageDecimals).ToString("000.000")
        End Select
        ' ToString uses the current culture's decimal separator, which may be a comma. The display
        ' expects a dot.
        lbl_VoltageRms.Text = lbl_VoltageRms.Text.Replace(",", ".")                                                         ' Affichage sur la led 7 segments


        'Read Register Frequency:

        Temp2 = CUShort(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(8) + (CUShort(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(9)) << 8))

        ' For example, a raw 50012 with FrequencyDecimals = 3 gives 50.012 Hz, shown as "50.012".
        Select Case CsvXlsxSampleRate                   ' On stock les données avec la position de la virgule
            Case SampleRate.TwoSec
                RawData_Array(IndexRawDataArray).Frequency = Temp2                                                          'raw data directly from the I2C bus
                RescaledData_Array(IndexRawDataArray).Frequency = Temp2 / (10 ^ FrequencyDecimals)                          'floating point
            Case SampleRate.OneSec, SampleRate.half_sec
                If SaveDataArray Then
                    RawData_Array(IndexRawDataArray).Frequency = Temp2              ' Stockage des données raw du bus I2C y compris le décalage de la virgule                                                          
                    RescaledData_Array(IndexRawDataArray).Frequency = Temp2 / (10 ^ FrequencyDecimals)      ' decimals separation and floating point
                End If
        End Select

        Select Case FrequencyDecimals
            Case 0
                lbl_Frequency.Text = (Temp2 / 10 ^ FrequencyDecimals).ToString("00")
            Case 1
                lbl_Frequency.Text = (Temp2 / 10 ^ FrequencyDecimals).ToString("00.0")
            Case 2
                lbl_Frequency.Text = (Temp2 / 10 ^ FrequencyDecimals).ToString("00.00")
            Case 3
                lbl_Frequency.Text = (Temp2 / 10 ^ FrequencyDecimals).ToString("00.000")
        End Select
        lbl_Frequency.Text = lbl_Frequency.Text.Replace(",", ".")                                                   ' Affichage sur la led 7 segments



        'Read Register Power Factor
        'Datasheet de la MCP39F511 page 30

        TempPowerFactor = CUShort(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(12) + (CUShort(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(13)) << 8))
    
        Select Case CsvXlsxSampleRate
            Case SampleRate.TwoSec
                'The formula used to convert the power factor register to a format with a range between -100 and 100 is:
                '          |PF register | * 100
                'PF = -SGN (--------------)
                '          |   32768 |
                RawData_Array(IndexRawDataArray).PowerFactor = TempPowerFactor
                ' TempPowerFactor is never negative here, so CUInt keeps the same value.
                RescaledData_Array(IndexRawDataArray).PowerFactor = CalcPowerFactorForSaveData(CUInt(TempPowerFactor))
            Case SampleRate.OneSec, SampleRate.half_sec
                If SaveDataArray Then
                    RawData_Array(IndexRawDataArray).PowerFactor = TempPowerFactor                                  ' Stockage des données raw du bus I2C                                                  
                    RescaledData_Array(IndexRawDataArray).PowerFactor = CalcPowerFactorForSaveData(CUInt(TempPowerFactor))        'decimals separation and floating point
                End If
        End Select

        lbl_PowerFactor.Text = CalcPowerFactor(TempPowerFactor, True)
        lbl_PowerFactor.Text = lbl_PowerFactor.Text.Replace(",", ".")                                               ' Affichage sur la led 7 segments


        'Read Register Current RMS
        'Datasheet de la MCP39F511 page 29

        Temp4 = CUInt(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(14) + (CUInt(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(15)) << 8) + (CUInt(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(16)) << 16) + (CUInt(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(17)) << 24))

        Select Case CsvXlsxSampleRate
            Case SampleRate.TwoSec
                RawData_Array(IndexRawDataArray).Current = Temp4                                                 'raw data directly from the I2C bus
                RescaledData_Array(IndexRawDataArray).Current = Temp4 / (10 ^ CurrentDecimals)                   's 'decimals separation and floating point
            Case SampleRate.OneSec, SampleRate.half_sec
                If SaveDataArray Then
                    RawData_Array(IndexRawDataArray).Current = Temp4                                                ' Stockage des données raw du bus I2C                                                  
                    RescaledData_Array(IndexRawDataArray).Current = Temp4 / (10 ^ CurrentDecimals)                  'decimals separation and floating point
                End If
        End Select

        ' The axis maximum only grows, to 2 A above the highest whole-amp reading. The whole-amp
        ' part must fit CUShort (0 to 65535) for this conversion.
        If CUShort(Temp4 \ (10 ^ CurrentDecimals)) + 2 > chrt_Current.ChartAreas(0).AxisY.Maximum Then            'Prepare for the graphic courant rms
            chrt_Current.ChartAreas(0).AxisY.Maximum = CUShort(Temp4 \ (10 ^ CurrentDecimals)) + 2                  ' On verrouille la courbe sur le min-max sinon on vois les fluctuations du graphe dans un cadre fixe 
        End If

        ' Chart_x_Value is shared by the voltage, current and power charts. It is only incremented
        ' after all of them have received this tick's point.
        chrt_Current.Series(0).Points.AddXY(Chart_x_Value, Temp4 / (10 ^ CurrentDecimals))      ' Add the new y data to the series.      

        If chrt_Current.Series(0).Points.Count > MAX_X_VALUE Then 'Remove the data value at the first index.
            chrt_Current.Series(0).Points.RemoveAt(0)
        End If

        Select Case CurrentDecimals
            Case 0
                lbl_CurrentRms.Text = (Temp4 / 10 ^ CurrentDecimals).ToString("00")
            Case 1
                lbl_CurrentRms.Text = (Temp4 / 10 ^ CurrentDecimals).ToString("00.0")
            Case 2
                lbl_CurrentRms.Text = (Temp4 / 10 ^ CurrentDecimals).ToString("00.00")
            Case 3
                lbl_CurrentRms.Text = (Temp4 / 10 ^ CurrentDecimals).ToString("00.000")
        End Select
        lbl_CurrentRms.Text = lbl_CurrentRms.Text.Replace(",", ".")

        'Read Register Active Power                                                                                 ' Affichage sur la led 7 segments
        'Datasheet de la MCP39F511 page 28

        Temp4 = CUInt(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(18) + (CUInt(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(19)) << 8) + (CUInt(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(20)) << 16) + (CUInt(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(21)) << 24))

        Select Case CsvXlsxSampleRate
            Case SampleRate.TwoSec
                ' The raw buffer always holds the unsigned magnitude. The sign from the status
                ' word is applied only to the rescaled value.
                RawData_Array(IndexRawDataArray).ActivePower = Temp4                                                 'raw data directly from the I2C bus
                RescaledData_Array(IndexRawDataArray).ActivePower = Temp4 / (10 ^ ActivePowerDecimals)                   's 'decimals separation and floating point
                If Not ActivePowerSign Then                                                                     'If the active power is negative then add a negative sign
                    RescaledData_Array(IndexRawDataArray).ActivePower = Temp4 / (10 ^ ActivePowerDecimals) * -1
                End If
            Case SampleRate.OneSec, SampleRate.half_sec
                If SaveDataArray Then
                    RawData_Array(IndexRawDataArray).ActivePower = Temp4                                                ' Stockage des données raw du bus I2C                                                  
                    RescaledData_Array(IndexRawDataArray).ActivePower = Temp4 / (10 ^ ActivePowerDecimals)                  'decimals separation and floating point
                    If Not ActivePowerSign Then                                                                     'If the active power is negative then add a negative sign
                        RescaledData_Array(IndexRawDataArray).ActivePower = Temp4 / (10 ^ ActivePowerDecimals) * -1
                    End If
                End If
        End Select

        ' The register holds a magnitude, and the direction comes from bit 4 of the status word.
        ' Negative values push the axis minimum down and positive values push the maximum up.
        If Not ActivePowerSign Then
            ' UInteger * -1 widens to Long, so the product is negative rather than overflowing.
            ' The test allows a 100 W margin but the new limit uses 200 W, so the axis is not
            ' re-adjusted on every small change. For example, -1500 W gives a test of -1600 and a
            ' new minimum of -1700.
            If Temp4 * -1 \ (10 ^ ActivePowerDecimals) - 100 < chrt_Power.ChartAreas(0).AxisY.Minimum Then   ' On verrouille la courbe sur le min-max sinon on vois les fluctuations du graphe dans un cadre fixe
                chrt_Power.ChartAreas(0).AxisY.Minimum = Temp4 * -1 \ (10 ^ ActivePowerDecimals) - 200
            End If
            chrt_Power.Series(1).Points.AddXY(Chart_x_Value, Temp4 / (10 ^ ActivePowerDecimals) * -1)   ' Add the new y data to the series.          '[1] -> Active Power
        Else
            ' The whole-watt part must fit a Short (up to 32767) for CShort.
            If CShort(Temp4 \ (10 ^ ActivePowerDecimals)) + 100 > chrt_Power.ChartAreas(0).AxisY.Maximum Then    ' On verrouille la courbe sur le min-max sinon on vois les fluctuations du graphe dans un cadre fixe  
                chrt_Power.ChartAreas(0).AxisY.Maximum = CShort(Temp4 \ (10 ^ ActivePowerDecimals)) + 200
            End If
            chrt_Power.Series(1).Points.AddXY(Chart_x_Value, Temp4 / (10 ^ ActivePowerDecimals))   ' Add the new y data to the series.          '[1] -> Active Power
        End If

      
        ' Six integer digits are zero padded. For example, 1234.5 W with 1 decimal shows as
        ' "001234.5".
        Select Case ActivePowerDecimals
            Case 0
                lbl_ActivePower.Text = (Temp4 / 10 ^ ActivePowerDecimals).ToString("000000")
            Case 1
                lbl_ActivePower.Text = (Temp4 / 10 ^ ActivePowerDecimals).ToString("000000.0")
            Case 2
                    lbl_ActivePower.Text = (Temp4 / 10 ^ ActivePowerDecimals).ToString("000000.00")
            Case 3
                    lbl_ActivePower.Text = (Temp4 / 10 ^ ActivePowerDecimals).ToString("000000.000")
        End Select 
        ' The minus sign is prepended after formatting because Temp4 is unsigned and always
        ' formats as positive.
        If Not ActivePowerSign Then lbl_ActivePower.Text = "-" & lbl_ActivePower.Text                         'If the active power is negative then add a negative sign
        lbl_ActivePower.Text = lbl_ActivePower.Text.Replace(",", ".")                                           ' Affichage sur la led 7 segments


        'Read Register Reactive Power                                                                                  
        'Datasheet de la MCP39F511 page 27

        Temp4 = CUInt(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(22) + (CUInt(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(23)) << 8) + (CUInt(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(24)) << 16) + (CUInt(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(25)) << 24))

        ' The raw buffer keeps the unsigned magnitude, and bit 5 of the status word decides the
        ' sign of the rescaled value.
        Select Case CsvXlsxSampleRate
            Case SampleRate.TwoSec
                RawData_Array(IndexRawDataArray).ReactivePower = Temp4                                               'raw data directly from the I2C bus
                RescaledData_Array(IndexRawDataArray).ReactivePower = Temp4 / (10 ^ ReactivePowerDecimals)           'decimals separation and floating point
                If Not ReactivePowerSign Then                                                                   'Apply a minus sign to the value depending on the lead or lag
                    RescaledData_Array(IndexRawDataArray).ReactivePower = Temp4 / (10 ^ ReactivePowerDecimals) * -1
                End If
            Case SampleRate.OneSec, SampleRate.half_sec
                If SaveDataArray Then
                    RawData_Array(IndexRawDataArray).ReactivePower = Temp4                                              ' Stockage des données raw du bus I2C                                                  
                    RescaledData_Array(IndexRawDataArray).ReactivePower = Temp4 / (10 ^ ReactivePowerDecimals)            'decimals separation and floating point
                    If Not ReactivePowerSign Then                                                                   'Apply a minus sign to the value depending on the lead or lag
                        RescaledData_Array(IndexRawDataArray).ReactivePower = Temp4 / (10 ^ ReactivePowerDecimals) * -1
                    End If
                End If
        End Select

        ' Reactive power is drawn as series 2 of the power chart and shares its Y axis with active
        ' and apparent power.
        If Not ReactivePowerSign Then
            If Temp4 * -1 \ (10 ^ ReactivePowerDecimals) - 100 < chrt_Power.ChartAreas(0).AxisY.Minimum Then ' On verrouille la courbe sur le min-max sinon on vois les fluctuations du graphe dans un cadre fixe
                chrt_Power.ChartAreas(0).AxisY.Minimum = Temp4 * -1 \ (10 ^ ReactivePowerDecimals) - 200
            End If
        chrt_Power.Series(2).Points.AddXY(Chart_x_Value, Temp4 / (10 ^ ReactivePowerDecimals) * -1)   ' Add the new y data to the series.      '[2] -> Reactive Power
        Else
        If CShort(Temp4 \ (10 ^ ReactivePowerDecimals)) + 100 > chrt_Power.ChartAreas(0).AxisY.Maximum Then   ' On verrouille la courbe sur le min-max sinon on vois les fluctuations du graphe dans un cadre fixe
            chrt_Power.ChartAreas(0).AxisY.Maximum = CShort(Temp4 \ (10 ^ ReactivePowerDecimals)) + 200
        End If
        chrt_Power.Series(2).Points.AddXY(Chart_x_Value, Temp4 / (10 ^ ReactivePowerDecimals))  ' Add the new y data to the series.      '[2] -> Reactive Power
        End If

        Select Case ReactivePowerDecimals
            Case 0
                lbl_ReactivePower.Text = (Temp4 / 10 ^ ReactivePowerDecimals).ToString("000000")
            Case 1
                lbl_ReactivePower.Text = (Temp4 / 10 ^ ReactivePowerDecimals).ToString("000000.0")
            Case 2
                lbl_ReactivePower.Text = (Temp4 / 10 ^ ReactivePowerDecimals).ToString("000000.00")
            Case 3
                lbl_ReactivePower.Text = (Temp4 / 10 ^ ReactivePowerDecimals).ToString("000000.000")
        End Select
        ' The sign is prepended after formatting because Temp4 is unsigned.
        If Not ReactivePowerSign Then lbl_ReactivePower.Text = "-" & lbl_ReactivePower.Text             'If the reactive power is negative then add a negative sign
        lbl_ReactivePower.Text = lbl_ReactivePower.Text.Replace(",", ".")                               ' Affichage sur la led 7 segments


        'Read Register Apparent Power                                                          
        'Datasheet de la MCP39F511 page 26

        Temp4 = CUInt(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(26) + (CUInt(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(27)) << 8) + (CUInt(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(28)) << 16) + (CUInt(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(29)) << 24))
    
        ' Apparent power has no sign bit and is always stored as positive.
        Select Case CsvXlsxSampleRate
            Case SampleRate.TwoSec
                RawData_Array(IndexRawDataArray).ApparentPower = Temp4                                          'raw data directly from the I2C bus
                RescaledData_Array(IndexRawDataArray).ApparentPower = Temp4 / (10 ^ ApparentPowerDecimals)      'decimals separation and floating point
            Case SampleRate.OneSec, SampleRate.half_sec
                If SaveDataArray Then
                    RawData_Array(IndexRawDataArray).ApparentPower = Temp4                                      ' Stockage des données raw du bus I2C                                                  
                    RescaledData_Array(IndexRawDataArray).ApparentPower = Temp4 / (10 ^ ApparentPowerDecimals)  'decimals separation and floating point
                End If
        End Select

        'Apis of the chart is limit to resize under 1 scale => -200=>200
        If CShort(Temp4 \ (10 ^ ApparentPowerDecimals)) + 100 > chrt_Power.ChartAreas(0).AxisY.Maximum Then    ' On verrouille la courbe sur le min-max sinon on vois les fluctuations du graphe dans un cadre fixe
            chrt_Power.ChartAreas(0).AxisY.Maximum = CShort(Temp4 \ (10 ^ ApparentPowerDecimals)) + 100
        End If
        ' Series 0 is apparent power, series 1 is active power and series 2 is reactive power.
        chrt_Power.Series(0).Points.AddXY(Chart_x_Value, Temp4 / (10 ^ ApparentPowerDecimals)) ' Add the new y data to the series.          '[0] -> Apparent Power  (Orange Color)

        Select Case ApparentPowerDecimals
            Case 0
                lbl_ApparentPower.Text = (Temp4 / 10 ^ ApparentPowerDecimals).ToString("000000")
            Case 1
                lbl_ApparentPower.Text = (Temp4 / 10 ^ ApparentPowerDecimals).ToString("000000.0")
            Case 2
                lbl_ApparentPower.Text = (Temp4 / 10 ^ ApparentPowerDecimals).ToString("000000.00")
            Case 3
                lbl_ApparentPower.Text = (Temp4 / 10 ^ ApparentPowerDecimals).ToString("000000.000")
        End Select
        lbl_ApparentPower.Text = lbl_ApparentPower.Text.Replace(",", ".")                       ' Affichage sur la led 7 segments

        If chrt_Power.Series(0).Points.Count > MAX_X_VALUE Then
            chrt_Power.Series(0).Points.RemoveAt(0)                      ' Remove the data value at the first index.
        End If
        If chrt_Power.Series(1).Points.Count > MAX_X_VALUE Then chrt_Power.Series(1).Points.RemoveAt(0)
        If chrt_Power.Series(2).Points.Count > MAX_X_VALUE Then chrt_Power.Series(2).Points.RemoveAt(0)

        ' After 25 samples, the X axis scrolls to show the last 25 positions. For example, with
        ' Chart_x_Value = 30 it spans 6 to 31.
        If Chart_x_Value > 24 Then
            chrt_Power.ChartAreas(0).AxisX.Minimum = Chart_x_Value - 24
            chrt_Power.ChartAreas(0).AxisX.Maximum = chrt_Power.ChartAreas(0).AxisX.Minimum + 25
        End If
        Chart_x_Value = Chart_x_Value + 1

        'Read Register ImpActiveEnergy                                                                  

        MCP39Fxxx_Driver.Class_COM.Address = IMPORT_ACTIVE_ENERGY_COUNT_ADD
        MCP39Fxxx_Driver.Class_COM.ReadByte = 32
        MCP39Fxxx_Driver.Class_COM.Send_Cmd_ReadData_Request()

        ' Each byte is widened to ULong before shifting, so the shifts by 32 to 56 bits keep all
        ' eight bytes.
        Temp8 = CULng(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(30) + _
                     (CULng(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(31)) << 8) + _
                     (CULng(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(32)) << 16) + _
                     (CULng(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(33)) << 24) + _
                     (CULng(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(34)) << 32) + _
                     (CULng(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(35)) << 40) + _
                     (CULng(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(36)) << 48) + _
                     (CULng(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(37)) << 56))

        Select Case CsvXlsxSampleRate
            Case SampleRate.TwoSec
                RawData_Array(IndexRawDataArray).ImpActiveEnergy = Temp8              'raw data directly from the I2C bus
                ' Dividing by 3600 turns watt-seconds into watt-hours, and CULng rounds to the
                ' nearest whole unit. For example, 7200000 gives 2000 and 5400 gives 2.
                RescaledData_Array(IndexRawDataArray).ImpActiveEnergy = CULng(Temp8 / 3600)     'Convert the active energy unit from Ws to Wh
            Case SampleRate.OneSec, SampleRate.half_sec
                If SaveDataArray Then
                    RawData_Array(IndexRawDataArray).ImpActiveEnergy = Temp8              ' Stockage des données raw du bus I2C
                    RescaledData_Array(IndexRawDataArray).ImpActiveEnergy = CULng(Temp8 / 3600)     'Convert the active energy unit from Ws to Wh
                End If
        End Select

        'Add the values to the graph
        chrt_Energy.Series(0).Points.Clear()
        chrt_Energy.Series(0).Points.AddXY(1, Temp8 / 3600)  '1 cause 1 bar


        'Read Register ExpActiveEnergy:   
        Temp8 = CULng(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(38) + _
                     (CULng(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(39)) << 8) + _
                     (CULng(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(40)) << 16) + _
                     (CULng(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(41)) << 24) + _
                     (CULng(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(42)) << 32) + _
                     (CULng(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(43)) << 40) + _
                     (CULng(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(44)) << 48) + _
                     (CULng(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(45)) << 56))


        Select Case CsvXlsxSampleRate
            Case SampleRate.TwoSec
                RawData_Array(IndexRawDataArray).ExpActiveEnergy = Temp8                'raw data directly from the I2C bus
                RescaledData_Array(IndexRawDataArray).ExpActiveEnergy = CULng(Temp8 / 3600)       'Convert the active energy unit from Ws to Wh
            Case SampleRate.OneSec, SampleRate.half_sec
                If SaveDataArray Then
                    RawData_Array(IndexRawDataArray).ExpActiveEnergy = Temp8                ' Stockage des données raw du bus I2C
                    RescaledData_Array(IndexRawDataArray).ExpActiveEnergy = CULng(Temp8 / 3600)       'Convert the active energy unit from Ws to Wh
                End If
        End Select

        'Add the values to the graph
        chrt_Energy.Series(1).Points.Clear()
        chrt_Energy.Series(1).Points.AddXY(1, Temp8 / 3600)


        '--------------------------------------------- 
        'Read Register ImpReactiveEnergy: 
        Temp8 = CULng(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(46) + _
                     (CULng(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(47)) << 8) + _
                     (CULng(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(48)) << 16) + _
                     (CULng(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(49)) << 24) + _
                     (CULng(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(50)) << 32) + _
                     (CULng(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(51)) << 40) + _
                     (CULng(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(52)) << 48) + _
                     (CULng(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(53)) << 56))

        Select Case CsvXlsxSampleRate
            Case SampleRate.TwoSec
                RawData_Array(IndexRawDataArray).ImpReactiveEnergy = Temp8              'raw data directly from the I2C bus
                RescaledData_Array(IndexRawDataArray).ImpReactiveEnergy = CULng(Temp8 / 3600)     'Convert the energy unit from s to h
            Case SampleRate.OneSec, SampleRate.half_sec
                If SaveDataArray Then
                    RawData_Array(IndexRawDataArray).ImpReactiveEnergy = Temp8              ' Stockage des données raw du bus I2C
                    RescaledData_Array(IndexRawDataArray).ImpReactiveEnergy = CULng(Temp8 / 3600)     'Convert the energy unit from s to h
                End If
        End Select

        'Add the values to the graph
        chrt_Energy.Series(2).Points.Clear()
        chrt_Energy.Series(2).Points.AddXY(1, Temp8 / 3600)


        '-------------------------------------------
        'Read Register ExpReactiveEnergy: 
        Temp8 = CULng(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(54) + _
                     (CULng(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(55)) << 8) + _
                     (CULng(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(56)) << 16) + _
                     (CULng(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(57)) << 24) + _
                     (CULng(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(58)) << 32) + _
                     (CULng(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(59)) << 40) + _
                     (CULng(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(60)) << 48) + _
                     (CULng(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(61)) << 56))

        Select Case CsvXlsxSampleRate
            Case SampleRate.TwoSec
                RawData_Array(IndexRawDataArray).ExpReactiveEnergy = Temp8              'raw data directly from the I2C bus
                RescaledData_Array(IndexRawDataArray).ExpReactiveEnergy = CULng(Temp8 / 3600)     'Convert the energy unit from s to h
            Case SampleRate.OneSec, SampleRate.half_sec
                If SaveDataArray Then
                    RawData_Array(IndexRawDataArray).ExpReactiveEnergy = Temp8              ' Stockage des données raw du bus I2C
                    RescaledData_Array(IndexRawDataArray).ExpReactiveEnergy = CULng(Temp8 / 3600)     'Convert the energy unit from s to h
                End If
        End Select

        'Add the values to the graph
        chrt_Energy.Series(3).Points.Clear()
        chrt_Energy.Series(3).Points.AddXY(1, Temp8 / 3600)

        '---------------------------------------------- 
        'Save data
        Select Case CsvXlsxSampleRate
            Case SampleRate.TwoSec
                ' The buffers hold 60 entries, indexes 0 to 59. Storing at index 59 wraps the
                ' index to 0 and triggers the file writes. For example, at one stored sample per
                ' second a file is written every 60 seconds.
                If IndexRawDataArray < 59 Then
                    IndexRawDataArray = CSByte(IndexRawDataArray + 1)
                Else
                    IndexRawDataArray = 0
                    ' Bit 0 of CsvXlsxParameters selects CSV and bit 1 selects Excel. A value of 3
                    ' writes both, and 0 writes neither, so the buffers are just overwritten on
                    ' the next pass.
                    If (CsvXlsxParameters And 1) > 0 Then WriteReadFile.WriteCsvFile()                                  'On écrit les 60 lignes dans un fichier Csv
                    If (CsvXlsxParameters And 2) > 0 Then WriteReadFile.WriteXlsxFile()                                 'On écrit les 60 lignes dans un fichier excel
                End If
            Case SampleRate.OneSec, SampleRate.half_sec
                ' In these modes the index only advances on ticks that stored a sample, so every
                ' file row is a sample that was actually recorded.
                If SaveDataArray Then
                    If IndexRawDataArray < 59 Then
                        IndexRawDataArray = CSByte(IndexRawDataArray + 1)
                    Else
                        IndexRawDataArray = 0
                        If (CsvXlsxParameters And 1) > 0 Then WriteReadFile.WriteCsvFile()                              'On écrit les 60 lignes dans un fichier Csv
                        If (CsvXlsxParameters And 2) > 0 Then WriteReadFile.WriteXlsxFile()                             'On écrit les 60 lignes dans un fichier excel
                    End If
                End If
        End Select

        ' The flag is cleared on every tick, so each time it is set it yields exactly one stored
        ' sample.
        SaveDataArray = False

        ' Re-enabling here means the next tick is timed from the end of this one, not from its
        ' start.
        tmr_ReadRegistersForGraph.Enabled = True
        
    End Sub

#End Region
 
End Class
