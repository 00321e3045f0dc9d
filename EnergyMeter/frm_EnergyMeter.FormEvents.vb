Imports System.Runtime.Serialization.Formatters.Binary
Imports System.IO.Ports
Imports System.Threading
Imports System.Windows.Forms.DataVisualization.Charting
Imports MCP39Fxxx_Driver
Imports DocumentFormat.OpenXml


Partial Public Class frm_EnergyMeter
    Inherits System.Windows.Forms.Form

#Region "Form Events"
    Private Sub frm_EnergyMeter_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        '' Read the Xml Set up files
        ReadXmlFileCsvXlsx(System.AppDomain.CurrentDomain.BaseDirectory() & "CsvXlsxSettings.xml")
        ' The settings path is built from the executable's folder, so it does not depend on the
        ' current working directory.
        CreateArrayOfObject()
        'Initialize the controls on the form
        InitializeArrayOfObject()

        'Initialize All of the Tooltips
        InitializeTooltips()

        'Create the listing of functions used by Parts Components and Measurements together.
        InitializeMCP39F511Array()

        ' Update the Data Grid 
        UpdateDataGridView()


        ' A VB bound of 60 gives 61 elements, indexes 0 to 60, for both buffers.
        RescaledData_Array = New MCP39F511_RescaledData_Structure(MAX_RAW_DATA_ARRAY) {}
        RawData_Array = New MCP39F511_RawData_Structure(MAX_RAW_DATA_ARRAY) {}
        ' Filling of the raw data buffer starts at its first slot.
        IndexRawDataArray = 0

        ' Digits shown after the decimal point for each quantity, e.g. voltage with 2 gives
        ' 230.45.
        VoltageDecimals = DEFAULT_VOLTAGE_DECIMAL
        CurrentDecimals = DEFAULT_CURRENT_DECIMAL
        FrequencyDecimals = DEFAULT_FREQUENCY_DECIMAL
        PowerFactorDecimals = DEFAULT_POWER_FACTOR_DECIMAL
        ApparentPowerDecimals = DEFAULT_POWER_DECIMAL
        ActivePowerDecimals = DEFAULT_POWER_DECIMAL
        ReactivePowerDecimals = DEFAULT_POWER_DECIMAL

        '' Change The Gain of the Amplifers for more sensitivity default

        cmb_PgaCh0.SelectedIndex = 2
        ' Selecting 2 before 3 ensures the index really changes, so SelectedIndexChanged is raised
        ' even if 3 was already selected.
        cmb_PgaCh1.SelectedIndex = 2

        '' Make a voltage Measurement for loading
        cmb_PgaCh0.SelectedIndex = 3
        ' The final gain selection for both channels is index 3.
        cmb_PgaCh1.SelectedIndex = 3


        '' Set up the Max Min Registers

        cmb_MaxMin1SelectRegister.SelectedIndex = 1
        ' Selecting 1 before 0 ensures the index changes, so SelectedIndexChanged is raised for
        ' register 0 even if it was already selected.
        cmb_MaxMin1SelectRegister.SelectedIndex = 0
        cmb_MaxMin2SelectRegister.SelectedIndex = 1
        cmb_MaxMin2SelectRegister.SelectedIndex = 0


        ' Setup the Chart
        chrt_Voltage.ChartAreas(0).AxisX.Minimum = 0
        ' Setting Minimum and Maximum fixes these axes instead of letting them scale
        ' automatically.
        chrt_Voltage.ChartAreas(0).AxisX.Maximum = MAX_X_VALUE
        chrt_Voltage.ChartAreas(0).AxisY.Minimum = MIN_Y_VALUE_VOLTAGE
        chrt_Voltage.ChartAreas(0).AxisY.Maximum = MAX_Y_VALUE_VOLTAGE

        chrt_Current.ChartAreas(0).AxisX.Minimum = 0
        chrt_Current.ChartAreas(0).AxisX.Maximum = MAX_X_VALUE
        chrt_Current.ChartAreas(0).AxisY.Minimum = -MAX_Y_VALUE_CURRENT
        chrt_Current.ChartAreas(0).AxisY.Maximum = MAX_Y_VALUE_CURRENT

        chrt_Power.ChartAreas(0).AxisX.Minimum = 0
        chrt_Power.ChartAreas(0).AxisX.Maximum = MAX_X_VALUE
        chrt_Power.ChartAreas(0).AxisY.Minimum = -MAX_Y_VALUE_POWER
        chrt_Power.ChartAreas(0).AxisY.Maximum = MAX_Y_VALUE_POWER

        ' Only the energy Y axis is fixed; its X axis keeps automatic scaling.
        chrt_Energy.ChartAreas(0).AxisY.Minimum = 0
        chrt_Energy.ChartAreas(0).AxisY.Maximum = 5


        ' Each series gets a starting point so the charts are not empty before the first reading.
        chrt_Voltage.Series(0).Points.AddXY(0, 0)
        chrt_Current.Series(0).Points.AddXY(0, 0)
        chrt_Power.Series(0).Points.AddXY(0, 0)
        ' All four energy series start at X = 1 rather than 0.
        chrt_Energy.Series(0).Points.AddXY(1, 0)
        chrt_Energy.Series(1).Points.AddXY(1, 0)
        chrt_Energy.Series(2).Points.AddXY(1, 0)
        chrt_Energy.Series(3).Points.AddXY(1, 0)

        ' Cleared last, after the startup selections above, so the project starts in an unmodified
        ' state.
        Project_Modified = False

    End Sub


    ''' <summary>
    ''' Cancel in the save prompt keeps the form open; Yes and No let it close.
    ''' </summary>
    Private Sub frm_EnergyMeter_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        Dim Kariok As Integer

        'If we have made changes and want to close the form, lets check on why that is.
        If Project_Modified = True Then
            Kariok = MsgBox("The project has been modified! Do you want to save the changes?", vbQuestion + vbOKCancel + vbAbortRetryIgnore, "Warnings")

            If Kariok = vbYes Then
                ' Open the saveas Dialog and Save the Modified project.
                Open_SaveFileDialog()
            ElseIf Kariok = vbCancel Then
                e.Cancel = True
            End If
        End If


    End Sub

    Private Sub frm_EnergyMeter_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed


    End Sub

#End Region


End Class
