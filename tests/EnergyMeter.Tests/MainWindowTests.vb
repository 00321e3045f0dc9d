Imports EnergyMeter

''' <summary>
''' The main window as the program starts it: built, shown (which runs its Load) and checked.
''' </summary>
<Collection("Serial link")>
Public Class MainWindowTests

    ''' <summary>
    ''' NewMainWindow shows the window, so its Load has already run.
    ''' </summary>
    <Fact>
    Public Sub LoadFillsTheRegisterTableAndSetsTheDefaults()
        Using form = MeterSession.NewMainWindow()
            Dim grid = form.dgv_AllRegisters
            ' The grid holds 76 registers, from 0x0000 to 0x00E0; the new-row placeholder is
            ' subtracted only when the grid allows adding rows.
            Assert.Equal(76, grid.Rows.Count - If(grid.AllowUserToAddRows, 1, 0))
            Assert.Equal("0x00E0", grid.Rows(75).Cells(0).Value)
            Assert.Equal("0x0000", grid.Rows(0).Cells(0).Value)
            Assert.Equal("Instruction Pointer", grid.Rows(0).Cells(4).Value)
            Assert.Equal("-", form.txt_Vrms.Text)
            Assert.Equal(3, form.cmb_PgaCh0.SelectedIndex)
            Assert.Equal(3, form.cmb_PgaCh1.SelectedIndex)
            Assert.Equal(0, form.cmb_UartSpeed.SelectedIndex)
            Assert.Equal(0, form.cmb_MaxMin1SelectRegister.SelectedIndex)
            Assert.Equal(0, form.cmb_MaxMin2SelectRegister.SelectedIndex)
            ' Load starts each chart with one point, a voltage axis topping at 230 and four energy
            ' series.
            Assert.Equal(1, form.chrt_Voltage.Series(0).Points.Count)
            Assert.Equal(230.0, form.chrt_Voltage.ChartAreas(0).AxisY.Maximum)
            Assert.Equal(4, form.chrt_Energy.Series.Count)
            Assert.False(Project_Modified)
            form.Hide()
        End Using
    End Sub

End Class
