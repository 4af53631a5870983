Imports System.IO
Imports QuattroWrite36

Public Class StartTests

    ''' <summary>
    ''' The unit is started before the form, so the port scan at start-up finds it on COM3. Only
    ''' that port's label turns light blue, and the form opens in the small operator size.
    ''' </summary>
    <Fact>
    Public Sub StartFindsTheCableWithTheUnit()
        Using b As New Bench
            b.StartUnit()
            b.Start()
            Assert.Equal("COM3 ", b.Ui(Function() b.Form.SerCom.Text))
            Assert.Equal(Color.LightSkyBlue, b.Ui(Function() b.Form.ComLabel3.BackColor))
            Assert.Equal(Color.Gray, b.Ui(Function() b.Form.ComLabel4.BackColor))
            Assert.Equal("Remove battery and connect handset", b.Ui(Function() b.Form.MessageLabel.Text))
            Assert.True(b.Ui(Function() b.Form.mainButton.Enabled))
            Assert.Equal(New Size(295, 356), b.Ui(Function() b.Form.Size))
        End Using
    End Sub

    ''' <summary>
    ''' With no unit, SerCom stays at index 0 and Start stays disabled. Single requires exactly one
    ''' Port log in LOG, and that log records a count of zero.
    ''' </summary>
    <Fact>
    Public Sub StartWithoutTheUnitFindsNoCable()
        Using b As New Bench
            b.Start()
            Assert.Equal(0, b.Ui(Function() b.Form.SerCom.SelectedIndex))
            Assert.Equal("Update cable not found", b.Ui(Function() b.Form.MessageLabel.Text))
            Assert.False(b.Ui(Function() b.Form.mainButton.Enabled))
            Assert.Contains("SerialSet Count = 0", File.ReadAllText(Directory.GetFiles("LOG", "Port*.log").Single))
        End Using
    End Sub

    ''' <summary>
    ''' Even with the unit present, a missing firmware file keeps Start disabled.
    ''' </summary>
    <Fact>
    Public Sub StartWithoutTheFwFileSaysSo()
        Using b As New Bench
            File.Delete(Bench.FwFile)
            b.StartUnit()
            b.Start()
            Assert.Equal("FW File not found", b.Ui(Function() b.Form.MessageLabel.Text))
            Assert.False(b.Ui(Function() b.Form.mainButton.Enabled))
        End Using
    End Sub

    ''' <summary>
    ''' The extra hex file becomes index 1 of fwCombo. After closing, the reloaded FwFileSet still
    ''' holds 0.8.6, yet the second start reopens the combo at index 1 in the engineering size.
    ''' </summary>
    <Fact>
    Public Sub EngineeringLayoutOpensWithTheSavedChoices()
        Using b As New Bench
            File.WriteAllText("D160_HS_0.9.0.hex", "")
            Bench.Settings.Eng = True
            b.StartUnit()
            b.Start()
            Assert.Equal(New Size(698, 730), b.Ui(Function() b.Form.Size))
            Assert.True(b.Ui(Function() b.Form.GroupBox2.Visible))
            Assert.Equal("0022220451", b.Ui(Function() b.Form.IdTextBox.Text))
            b.Ui(Sub() b.Form.fwCombo.SelectedIndex = 1)
            Assert.Equal("D160_HS_0.9.0.hex", b.Ui(Function() b.Form.FwFileName.Text))
            b.Close()
            ' A second start reads what the first one saved.
            Bench.Settings.Reload()
            Assert.Equal("D160_HS_0.8.6.hex", Bench.Settings.FwFileSet)
            b.Start()
            Assert.Equal(1, b.Ui(Function() b.Form.fwCombo.SelectedIndex))
            Assert.Equal(New Size(698, 730), b.Ui(Function() b.Form.Size))
        End Using
    End Sub

End Class
