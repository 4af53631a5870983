Imports System.IO
Imports QuattroWrite36

''' <summary>
''' The commands that talk to the unit stand-in over the cable in the engineering layout.
''' </summary>
Public Class UnitTests

    ''' <summary>
    ''' The unit's own NV memory: 10h-13h its NV version, 14h-18h its ID, 28h its U/E byte.
    ''' </summary>
    Private Shared ReadOnly UnitNv As Byte() = Enumerable.Range(0, 4096).Select(Function(i) CByte((i * 13 + 5) And 255)).ToArray

    ''' <summary>
    ''' The NV version shown is bytes 10h-13h in hex. With byte i = (i*13+5) And 255, that is
    ''' D5E2EFFC, and the U/E byte at 28h is 0D.
    ''' </summary>
    <Fact>
    Public Sub VersionShowsWhatTheUnitAnswers()
        Using b = Bench.Engineering(UnitNv)
            b.Click(b.Form.Button1)
            Assert.Equal("D160", b.Ui(Function() b.Form.orgMdlTextBox.Text))
            Assert.Equal("HS", b.Ui(Function() b.Form.orgTypTextBox.Text))
            Assert.Equal("0.8.6", b.Ui(Function() b.Form.orgSwTextBox.Text))
            Assert.Equal(BitConverter.ToString(UnitNv, &H10, 4).Replace("-", ""), b.Ui(Function() b.Form.orgNvTextBox.Text))
            Assert.Equal(BitConverter.ToString(UnitNv, &H28, 1), b.Ui(Function() b.Form.UsEuTextBox.Text))
            Assert.Contains("PASS  Command Read *9999", b.Log())
        End Using
    End Sub

    ''' <summary>
    ''' The NV file is written, but the 58 bytes from 14h to 4Dh are taken from the unit, and
    ''' Nation1 puts 0 at 28h. The ID label shows the unit's bytes 14h-18h, 091623303D. The one
    ''' non-Port log names the running process.
    ''' </summary>
    <Fact>
    Public Sub NvSendKeepsTheUnitsAdjustmentRegistrationAndId()
        Using b = Bench.Engineering(UnitNv)
            b.Ui(Sub() b.Form.Nation1.Checked = True)
            b.Click(b.Form.NvSendButton)
            Assert.Equal("Update complete", b.Ui(Function() b.Form.MessageLabel.Text))
            Assert.Equal("NEXT", b.Ui(Function() b.Form.mainButton.Text))
            Dim expected As Byte() = File.ReadAllBytes(Bench.NvFile)
            Array.Copy(UnitNv, &H14, expected, &H14, &H4E - &H14)
            expected(&H28) = 0
            Assert.Equal(expected, File.ReadAllBytes(Bench.UnitNvFile))
            Assert.Equal(BitConverter.ToString(UnitNv, &H14, 5).Replace("-", ""), b.Ui(Function() b.Form.RfIdLabel.Text))
            Assert.Equal(2050, b.Ui(Function() b.Form.ProgressBar2.Value))
            Assert.Contains(" PASS  --- Reboot!! ", b.Log())
            Assert.Contains(Process.GetCurrentProcess.ProcessName, File.ReadAllText(Directory.GetFiles("LOG", "*.log").Single(Function(f) Not f.Contains("Port"))))
        End Using
    End Sub

    ''' <summary>
    ''' An NV send after a firmware-only run still brings ProgressBar2 to the same 2050 as a plain
    ''' NV send.
    ''' </summary>
    <Fact>
    Public Sub NvSendAfterAFirmwareOnlyStartFillsTheWholeBar()
        Using b = Bench.Engineering(UnitNv)
            b.Click(b.Form.FwOnlyCheck)
            b.Click(b.Form.mainButton)
            b.WaitFor(Function() b.Form.mainButton.Text = "NEXT")
            b.Click(b.Form.FwOnlyCheck)
            b.Click(b.Form.NvSendButton)
            Assert.Equal("Update complete", b.Ui(Function() b.Form.MessageLabel.Text))
            Assert.Equal(2050, b.Ui(Function() b.Form.ProgressBar2.Value))
        End Using
    End Sub

    ''' <summary>
    ''' With adjustment and registration checked, the unit's 14h-4Dh bytes are not kept. Instead the
    ''' ID 7 is written at 14h as five bytes, and Nation2 puts 1 at 28h.
    ''' </summary>
    <Fact>
    Public Sub NvSendClearsAndWritesTheIdAndStepsIt()
        Using b = Bench.Engineering(UnitNv)
            b.Ui(Sub()
                     b.Form.AdjCheckBox.Checked = True
                     b.Form.RegCheckBox.Checked = True
                     b.Form.IncrCheckBox.Checked = True
                     b.Form.Nation2.Checked = True
                     b.Form.IdTextBox.Text = "0000000007"
                 End Sub)
            Assert.True(b.Ui(Function() b.Form.IdCheckBox.Checked))
            b.Click(b.Form.NvSendButton)
            Dim expected As Byte() = File.ReadAllBytes(Bench.NvFile)
            Array.Copy(New Byte() {0, 0, 0, 0, 7}, 0, expected, &H14, 5)
            expected(&H28) = 1
            Assert.Equal(expected, File.ReadAllBytes(Bench.UnitNvFile))
            ' An ID that is a multiple of 8 is skipped.
            Assert.Equal("0000000009", b.Ui(Function() b.Form.IdTextBox.Text))
            Assert.Equal("0000000009", Bench.Settings.startIPUI)
            Assert.False(b.Ui(Function() b.Form.AdjCheckBox.Checked))
        End Using
    End Sub

    <Fact>
    Public Sub NvSendWithoutTheNvFileSaysSo()
        Using b = Bench.Engineering(UnitNv)
            ' Without the NV file nothing is sent, so the unit's memory is byte for byte
            ' unchanged.
            File.Delete(Bench.NvFile)
            b.Click(b.Form.NvSendButton)
            Assert.Equal("NV File Not found", b.Ui(Function() b.Form.MessageLabel.Text))
            Assert.Equal(UnitNv, File.ReadAllBytes(Bench.UnitNvFile))
        End Using
    End Sub

    <Fact>
    Public Sub NvSendFailsAfterTheResendsWhenTheUnitRefusesABlock()
        Using b = Bench.Engineering(UnitNv)
            ' The unit's memory ends at 4096 bytes, so it refuses the blocks beyond.
            File.WriteAllBytes(Bench.NvFile, New Byte(8191) {})
            b.Click(b.Form.NvSendButton)
            Assert.Equal("Update failed", b.Ui(Function() b.Form.MessageLabel.Text))
            Assert.Equal("NEXT", b.Ui(Function() b.Form.mainButton.Text))
            Dim log As String = b.Log()
            ' Splitting the log on the block's send line and subtracting one counts its sends:
            ' that block is sent five times before the write is given up. No reboot follows.
            Assert.Equal(5, log.Split({"T  AA 55 11 08 14 24 A0 00 10 00"}, StringSplitOptions.None).Length - 1)
            Assert.Contains("NG  *** Write NV", log)
            Assert.DoesNotContain("Reboot", log)
        End Using
    End Sub

    <Fact>
    Public Sub NvReadShowsTheUnitsRows()
        Using b = Bench.Engineering(UnitNv)
            b.Click(b.Form.NvReadButton)
            Dim rows As String = b.Ui(Function() b.Form.rdNvData.Text)
            ' The read shows exactly four 16-byte rows, 0 to 3Fh, each prefixed with its address.
            ' No row at 40h appears.
            For row = 0 To 3
                Assert.Contains("A00000" & row & "0 : " & BitConverter.ToString(UnitNv, row * 16, 16).Replace("-", " "), rows)
            Next
            Assert.DoesNotContain("A0000040", rows)
            Assert.Equal(BitConverter.ToString(UnitNv, &H28, 1), b.Ui(Function() b.Form.USEU.Text))
        End Using
    End Sub

    <Fact>
    Public Sub TestModesEnableTheirButtonsOnceAccepted()
        Using b = Bench.Engineering(UnitNv)
            b.Click(b.Form.TxDevTest)
            Assert.True(b.Ui(Function() b.Form.TxDevCh.Enabled And b.Form.TxDevData.Enabled And b.Form.TxDevSlot.Enabled And b.Form.TxDevAnt.Enabled))
            For Each button In {b.Form.TxDevCh, b.Form.TxDevSlot, b.Form.TxDevAnt, b.Form.TxDevData}
                b.Click(button)
            Next
            b.Click(b.Form.Tbr6Mode)
            Assert.True(b.Ui(Function() b.Form.Tbr6Slot.Enabled And b.Form.Tbr6Ant.Enabled))
            b.Click(b.Form.Tbr6Ant)
            b.Click(b.Form.Tbr6Slot)
            Dim log As String = b.Log()
            ' Each mode and change line must end the log line, which rules out an appended " Error
            ' ".
            For Each line In {" Tx Deviation Text Mode ", " Tx Deviation Channel Change ", " Tx Deviation Slot Change ", " Tx Deviation Antenna Change ", " Tx Deviation Data Change ", " TBR6 Text Mode ", " TBR6 Antenna Change ", " TBR6 Slot Change "}
                Assert.Contains(line & vbCrLf, log)
            Next
            Assert.DoesNotContain("Error", log)
        End Using
    End Sub

    <Fact>
    Public Sub TestModeRefusedLeavesItsButtonsDisabled()
        Using b = Bench.Engineering(UnitNv)
            ' Version leaves the speed that the test modes use, so the port is not opened again.
            b.Click(b.Form.Button1)
            ' With the unit stopped, both test modes log an error and their buttons stay disabled.
            b.StopUnit()
            b.Click(b.Form.TxDevTest)
            b.Click(b.Form.Tbr6Mode)
            Assert.False(b.Ui(Function() b.Form.TxDevCh.Enabled Or b.Form.Tbr6Slot.Enabled))
            Assert.Contains(" Tx Deviation Text Mode  Error ", b.Log())
            Assert.Contains(" TBR6 Text Mode  Error ", b.Log())
        End Using
    End Sub

    <Fact>
    Public Sub UsAndEuSendTheirRepeaterCommands()
        Using b = Bench.Engineering(UnitNv)
            ' US and EU each send one repeater command. The unit's echo of it, with a trailing LF,
            ' shows up in the log as received bytes.
            b.Click(b.Form.US_HS)
            b.Click(b.Form.EU_HS)
            For Each repeaterCommand In {"**4120079262000000", "**4120079262000001"}
                ' The unit echoes the command.
                Assert.Contains("R  AA 55 11 08 14 13 " & BitConverter.ToString(Text.Encoding.ASCII.GetBytes(repeaterCommand & vbLf)).Replace("-", " "), b.Log())
            Next
        End Using
    End Sub

End Class
