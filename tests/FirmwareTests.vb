Imports System.IO
Imports QuattroWrite36

''' <summary>
''' The firmware write and read, run through the command interpreter and flash utility stand-ins.
''' </summary>
Public Class FirmwareTests

    <Fact>
    Public Sub FwWritesTheFirmwareOnly()
        Using b = Bench.Engineering()
            b.Click(b.Form.FwSendButton)
            b.WaitFor(Function() b.Form.mainButton.Text = "NEXT")
            Dim log As String = b.Log()
            Assert.Contains("FL7_119.exe /I=D160_HS_0.8.6.hex /C=3 /F=10 /T=4 /B=230400 /US=1", log)
            ' The 16 bytes are the single data record of the Bench FW file, whose length byte is
            ' 10 hex.
            Assert.Contains("Writing D160_HS_0.8.6.hex : 16 bytes", log)
            Assert.Contains("ＦＷ書き込み成功しました。", log)
            Assert.Equal("Update complete", b.Ui(Function() b.Form.MessageLabel.Text))
            Assert.Equal(1050, b.Ui(Function() b.Form.ProgressBar2.Value))
            Assert.Contains("###   FL7 results Read End", File.ReadAllText(Path.Combine("LOG", "DATA2.log")))
        End Using
    End Sub

    <Fact>
    Public Sub FwFailsOnABadRecord()
        Using b = Bench.Engineering()
            File.AppendAllText(Bench.FwFile, ":0400000011223344FF" & vbLf)
            b.Click(b.Form.FwSendButton)
            b.WaitFor(Function() b.Form.mainButton.Text = "NEXT")
            Assert.Contains("ERROR CODE : 0002  Bad record in line 3", b.Log())
            Assert.Contains("ＦＷ書き込み失敗！！！", b.Log())
            Assert.Equal("Update failed", b.Ui(Function() b.Form.MessageLabel.Text))
        End Using
    End Sub

    <Fact>
    Public Sub StartWithoutAutoDetectionWritesTheFirmwareThenTheNv()
        Using b = Bench.Engineering()
            ' Bench's click toggles the check box as the mouse does, so auto detection is off
            ' before the main button is pressed.
            b.Click(b.Form.AutoDetCheck)
            b.Click(b.Form.mainButton)
            b.WaitFor(Function() b.Form.mainButton.Text = "NEXT")
            Assert.Equal("Update complete", b.Ui(Function() b.Form.MessageLabel.Text))
            Assert.Contains(" PASS  --- Reboot!! ", b.Log())
            ' Only the bytes from offset 4E onward are compared between the Data folder's NV file
            ' and the unit's NV memory.
            Assert.Equal(File.ReadAllBytes(Bench.NvFile).Skip(&H4E), File.ReadAllBytes(Bench.UnitNvFile).Skip(&H4E))
            Assert.Equal(2050, b.Ui(Function() b.Form.ProgressBar2.Value))
        End Using
    End Sub

    <Fact>
    Public Sub StartWithoutAutoDetectionGivesUpWhenNoUnitAnswers()
        Using b As New Bench
            Bench.Settings.Eng = True
            b.StartCable("sleep 600")
            b.Start()
            b.Click(b.Form.AutoDetCheck)
            b.Click(b.Form.mainButton)
            b.WaitFor(Function() b.Form.mainButton.Text = "NEXT", 60)
            Assert.Equal("Update failed(not ver)", b.Ui(Function() b.Form.MessageLabel.Text))
            ' The counted frame carries "*9999" and a line feed, which is 06 bytes. Its sum
            ' 14+06+2A+4×39+0A = 132 ends in 32. Splitting the log on the frame and subtracting
            ' one counts ten sends.
            Assert.Equal(10, b.Log().Split({"T  AA 55 11 08 14 06 2A 39 39 39 39 0A 32"}, StringSplitOptions.None).Length - 1)
        End Using
    End Sub

    <Fact>
    Public Sub FwReadDumpsTheRangeOfTheLog()
        Using b = Bench.Engineering()
            File.AppendAllText(Bench.FwFile, ":02000004006F8B" & vbLf & ":040000001122334452" & vbLf)
            b.Click(b.Form.FwSendButton)
            b.WaitFor(Function() b.Form.mainButton.Text = "NEXT")
            b.Click(b.Form.FwReadButton)
            b.WaitFor(Function() b.Form.MessageLabel.Text = "Read complete")
            b.WaitFor(Function() b.Form.mainButton.Text = "NEXT")
            Dim dump As String() = File.ReadAllLines("BootLog.txt")
            ' The read covers 2000 hex = 8192 bytes at 16 per line, which gives 200 hex = 512
            ' lines. The last line starts at 6F1FF0 and is all FF.
            Assert.Equal(&H200, dump.Length)
            Assert.Equal("006F0000 : 11 22 33 44 FF FF FF FF FF FF FF FF FF FF FF FF", dump(0))
            Assert.StartsWith("006F1FF0 : FF", dump.Last)
            Assert.Contains("FL7_119.exe /READ=(BootLog.txt,6F0000,2000)", b.Log())
        End Using
    End Sub

End Class
