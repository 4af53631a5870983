Imports System.IO
Imports QuattroWrite36

''' <summary>
''' The engineering layout's port, file and preset controls.
''' </summary>
Public Class PanelTests

    ''' <summary>
    ''' Index 0 of SerCom unchecks RadioButton1, so the port check starts from a state that it has
    ''' to undo. Clicking PortCheckButton scans again and lands back on COM3. It also colours that
    ''' port's label, checks RadioButton1 again and restores the handset prompt.
    ''' </summary>
    <Fact>
    Public Sub PortScanFindsTheCableAgain()
        Using b = Bench.Engineering()
            b.Ui(Sub() b.Form.SerCom.SelectedIndex = 0)
            Assert.False(b.Ui(Function() b.Form.RadioButton1.Checked))
            b.Click(b.Form.PortCheckButton)
            ' The selected text carries a trailing space, so the expected value includes it.
            Assert.Equal("COM3 ", b.Ui(Function() b.Form.SerCom.Text))
            Assert.Equal(Color.LightSkyBlue, b.Ui(Function() b.Form.ComLabel3.BackColor))
            Assert.True(b.Ui(Function() b.Form.RadioButton1.Checked))
            Assert.Equal("Remove battery and connect handset", b.Ui(Function() b.Form.MessageLabel.Text))
        End Using
    End Sub

    ''' <summary>
    ''' Each modem-line button reports a line that the cable feeds back. DSR follows DTR, and CTS
    ''' follows RTS.
    ''' </summary>
    <Fact>
    Public Sub ModemLineButtonsShowTheCablesLoopBack()
        Using b = Bench.Engineering()
            b.Click(b.Form.DtrButton)
            Assert.Equal({"DTR ON", "Dsr True", "Cts False"}, b.Ui(Function() {b.Form.DtrButton.Text, b.Form.DsrButton.Text, b.Form.CtsButton.Text}))
            b.Click(b.Form.RtsButton)
            Assert.Equal({"RTS ON", "Cts True"}, b.Ui(Function() {b.Form.RtsButton.Text, b.Form.CtsButton.Text}))
            ' DTR goes off while RTS stays on. Clicking CTS and DSR then reads both lines again:
            ' DSR has dropped with DTR, and CTS still shows True.
            b.Click(b.Form.DtrButton)
            b.Click(b.Form.CtsButton)
            b.Click(b.Form.DsrButton)
            Assert.Equal({"DTR OFF", "Dsr False", "Cts True"}, b.Ui(Function() {b.Form.DtrButton.Text, b.Form.DsrButton.Text, b.Form.CtsButton.Text}))
        End Using
    End Sub

    <Fact>
    Public Sub ChangingTheSpeedOrPortReopensThePort()
        Using b = Bench.Engineering()
            ' Before any change the DTR button reads "DTR Close". A new speed reopens the port,
            ' which resets both DTR and RTS to OFF.
            Assert.Equal("DTR Close", b.Ui(Function() b.Form.DtrButton.Text))
            b.Ui(Sub() b.Form.SerSpd.SelectedIndex = 6)
            Assert.Equal({"DTR OFF", "RTS OFF"}, b.Ui(Function() {b.Form.DtrButton.Text, b.Form.RtsButton.Text}))
            ' Port index 0 clears RadioButton1 and disables the main button. Index 3 brings both
            ' back, so the check runs on every port change.
            b.Ui(Sub() b.Form.SerCom.SelectedIndex = 0)
            Assert.False(b.Ui(Function() b.Form.RadioButton1.Checked Or b.Form.mainButton.Enabled))
            b.Ui(Sub() b.Form.SerCom.SelectedIndex = 3)
            Assert.True(b.Ui(Function() b.Form.RadioButton1.Checked And b.Form.mainButton.Enabled))
        End Using
    End Sub

    <Fact>
    Public Sub FileListsShowTheDataFolderFilteredByDevice()
        Using b = Bench.Engineering()
            ' The five empty files sit in the working folder beside the files already there.
            ' notes.txt never appears in the expected lists.
            For Each name In {"D160_RP_1.hex", "D160_BS_1.hex", "notes.txt", "D160_HS_NV_01_UART.bin", "D100_RP_NV.bin"}
                File.WriteAllText(name, "")
            Next
            Dim lists As Func(Of String()) = Function()
                                                 ' The test opens and closes each drop-down before
                                                 ' reading the items, so each list is read after
                                                 ' opening its drop-down. Sorting the combined names
                                                 ' means the assertion does not depend on which combo
                                                 ' holds a name or in what order.
                                                 b.Form.fwCombo.DroppedDown = True
                                                 b.Form.fwCombo.DroppedDown = False
                                                 b.Form.nvCombo.DroppedDown = True
                                                 b.Form.nvCombo.DroppedDown = False
                                                 Return b.Form.fwCombo.Items.Cast(Of String).Concat(b.Form.nvCombo.Items.Cast(Of String)).OrderBy(Function(n) n).ToArray
                                             End Function
            Assert.Equal({"D160_HS_0.8.6.hex", "D160_HS_NV_00.29_UART.bin", "D160_HS_NV_01_UART.bin"}, b.Ui(lists))
            ' In the repeater layout the RP files and the D100 NV file appear. The HS NV files
            ' stay listed and the HS hex file drops out.
            b.Ui(Sub() b.Form.RptRadio.Checked = True)
            Assert.Equal({"D100_RP_NV.bin", "D160_HS_NV_00.29_UART.bin", "D160_HS_NV_01_UART.bin", "D160_RP_1.hex"}, b.Ui(lists))
            ' Clearing CheckBox1 widens the two lists to six names in total.
            b.Ui(Sub() b.Form.CheckBox1.Checked = False)
            Assert.Equal(6, b.Ui(lists).Length)
            b.Ui(Sub()
                     ' Choosing an item in either combo copies its name into the matching
                     ' file-name box.
                     b.Form.fwCombo.SelectedItem = "D160_BS_1.hex"
                     b.Form.nvCombo.SelectedItem = "D100_RP_NV.bin"
                 End Sub)
            Assert.Equal({"D160_BS_1.hex", "D100_RP_NV.bin"}, b.Ui(Function() {b.Form.FwFileName.Text, b.Form.NvFileName.Text}))
        End Using
    End Sub

    <Fact>
    Public Sub DeviceRadiosSetTheFlashParameters()
        Using b = Bench.Engineering()
            ' String.Join puts a space after every field, including empty ones. For the handset,
            ' the four empty NV fields give five spaces between "1" and "510".
            Dim flash As Func(Of String) = Function() String.Join(" ", b.Form.Target.Text, b.Form.UpdateSector.SelectedIndex, b.Form.NVSTAT.Text, b.Form.NVBNUM.Text, b.Form.NV2_STAT.Text, b.Form.NV2_BNUM.Text, b.Form.ProgressTimer.Interval)
            Assert.Equal("SC14480 1     510", b.Ui(flash))
            b.Ui(Sub() b.Form.RptRadio.Checked = True)
            ' The repeater switches target, sector and timer interval, and fills only the first NV
            ' pair. It also forces firmware-only and hides the NV send controls.
            Assert.Equal("SC14452 SPI FLASH 0 /NVSTAT=00002000 /NVBNUM=2   620", b.Ui(flash))
            Assert.Equal("Remove AC adapter and connect repeater", b.Ui(Function() b.Form.MessageLabel.Text))
            Assert.True(b.Ui(Function() b.Form.FwOnlyCheck.Checked And Not b.Form.FwOnlyCheck.Enabled And Not b.Form.NvSendButton.Enabled And Not b.Form.NvFileName.Visible))
            b.Ui(Sub() b.Form.BsRadio.Checked = True)
            ' The base station adds the second NV pair and disables US_HS.
            Assert.Equal("SC14452 SPI FLASH 0 /NVSTAT=00002000 /NVBNUM=2 /NV2_STAT=00690000 /NV2_BNUM=2 620", b.Ui(flash))
            Assert.False(b.Ui(Function() b.Form.US_HS.Enabled))
            ' NvNew empties all four NV fields. NvKeep restores them.
            b.Ui(Sub() b.Form.NvNew.Checked = True)
            Assert.Equal("SC14452 SPI FLASH 0     620", b.Ui(flash))
            b.Ui(Sub() b.Form.NvKeep.Checked = True)
            Assert.Equal("SC14452 SPI FLASH 0 /NVSTAT=00002000 /NVBNUM=2 /NV2_STAT=00690000 /NV2_BNUM=2 620", b.Ui(flash))
            ' Going back to the handset restores its flash values and releases the firmware-only
            ' lock.
            b.Ui(Sub() b.Form.HsRadio.Checked = True)
            Assert.Equal("SC14480 1     510", b.Ui(flash))
            Assert.True(b.Ui(Function() Not b.Form.FwOnlyCheck.Checked And b.Form.NvSendButton.Enabled And b.Form.NvFileName.Visible))
        End Using
    End Sub

    <Fact>
    Public Sub LogRadiosFillTheDumpRange()
        Using b = Bench.Engineering()
            ' Each log radio sets a dump file name and both address fields together.
            Dim range As Func(Of String) = Function() String.Join(" ", b.Form.DumpName.Text, b.Form.StaAdr.Text, b.Form.EndAdr.Text)
            Assert.Equal("BootLog.txt 6F0000 2000", b.Ui(range))
            b.Ui(Sub() b.Form.Log2.Checked = True)
            Assert.Equal("SystemLog.txt 700000 2000", b.Ui(range))
            b.Ui(Sub() b.Form.Log3.Checked = True)
            Assert.Equal("AllLog.txt 0 800000", b.Ui(range))
        End Using
    End Sub

    <Fact>
    Public Sub FwOnlyAndIncrementFollowTheOperator()
        Using b = Bench.Engineering()
            ' A click on FwOnlyCheck is written to the settings at once. It also hides the NV file
            ' name.
            b.Click(b.Form.FwOnlyCheck)
            Assert.True(Bench.Settings.FwOnly)
            Assert.False(b.Ui(Function() b.Form.NvFileName.Visible))
            ' IncrCheckBox drags IdCheckBox along in both directions.
            b.Ui(Sub() b.Form.IncrCheckBox.Checked = True)
            Assert.True(b.Ui(Function() b.Form.IdCheckBox.Checked))
            b.Ui(Sub() b.Form.IncrCheckBox.Checked = False)
            Assert.False(b.Ui(Function() b.Form.IdCheckBox.Checked))
        End Using
    End Sub

End Class
