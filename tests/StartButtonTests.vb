Imports System.IO
Imports QuattroWrite36

''' <summary>
''' The Start button in the operator's layout: waiting for the unit's boot byte, then the whole
''' update.
''' </summary>
Public Class StartButtonTests

    ''' <summary>
    ''' Each round resets the unit's NV memory to 4096 zero bytes, so the comparison shows what the
    ''' update wrote. Bytes below 4Eh are left out. The second click on NEXT returns the button to
    ''' Start with the handset prompt, so the next unit can follow.
    ''' </summary>
    <Fact>
    Public Sub StartDetectsTheUnitAndUpdatesItThenTheNextOne()
        Using b As New Bench
            b.StartUnit()
            b.Start()
            For Each unit In {1, 2}
                File.WriteAllBytes(Bench.UnitNvFile, New Byte(4095) {})
                b.Click(b.Form.mainButton)
                b.WaitFor(Function() b.Form.mainButton.Text = "NEXT")
                Assert.Equal("Update complete", b.Ui(Function() b.Form.MessageLabel.Text))
                Assert.Equal(File.ReadAllBytes(Bench.NvFile).Skip(&H4E), File.ReadAllBytes(Bench.UnitNvFile).Skip(&H4E))
                b.Click(b.Form.mainButton)
                Assert.Equal("Start", b.Ui(Function() b.Form.mainButton.Text))
                Assert.Equal("Remove battery and connect handset", b.Ui(Function() b.Form.MessageLabel.Text))
            Next
        End Using
    End Sub

    ''' <summary>
    ''' The unit refuses the read, so the button only ends at an enabled NEXT with a failure
    ''' message. The log names the registration step.
    ''' </summary>
    <Fact>
    Public Sub StartEndsAtNextWhenTheUnitRefusesARead()
        Using b As New Bench
            ' A unit whose NV memory ends at 40h refuses the registration read.
            File.WriteAllBytes(Bench.UnitNvFile, New Byte(63) {})
            b.StartUnit()
            b.Start()
            b.Click(b.Form.mainButton)
            b.WaitFor(Function() b.Form.mainButton.Text = "NEXT" And b.Form.mainButton.Enabled)
            Assert.Equal("Update failed", b.Ui(Function() b.Form.MessageLabel.Text))
            Assert.Contains("NG  *** REGIST", b.Log())
            b.Click(b.Form.mainButton)
            Assert.Equal("Start", b.Ui(Function() b.Form.mainButton.Text))
        End Using
    End Sub

    ''' <summary>
    ''' The button is still waiting a second after the press. A second press gives up: the button
    ''' goes to NEXT and RadioButton1 is cleared.
    ''' </summary>
    <Fact>
    Public Sub StartWaitsForTheBootByteUntilPressedAgain()
        Using b As New Bench
            b.StartCable("sleep 600")
            b.Start()
            b.Click(b.Form.mainButton)
            Assert.Equal("Waiting for handset", b.Ui(Function() b.Form.mainButton.Text))
            Assert.Equal("Insert handset battery", b.Ui(Function() b.Form.MessageLabel.Text))
            Threading.Thread.Sleep(1000)
            Assert.Equal("Waiting for handset", b.Ui(Function() b.Form.mainButton.Text))
            b.Click(b.Form.mainButton)
            Assert.Equal("NEXT", b.Ui(Function() b.Form.mainButton.Text))
            Assert.False(b.Ui(Function() b.Form.RadioButton1.Checked))
        End Using
    End Sub

    ''' <summary>
    ''' With auto-detection switched off in the engineering layout, whatever the peer sends is shown
    ''' line by line in TextBox1. The test waits until the expected line appears.
    ''' </summary>
    <Theory>
    <InlineData("unit", "2")>
    <InlineData("sleep 600", "  --")>
    Public Sub WithoutAutoDetectionTheLogShowsWhatArrives(ByVal peer As String, ByVal line As String)
        Using b As New Bench
            Bench.Settings.Eng = True
            If peer = "unit" Then b.StartUnit() Else b.StartCable(peer)
            b.Start()
            b.Click(b.Form.AutoDetCheck)
            b.WaitFor(Function() b.Form.TextBox1.Lines.Contains(line))
        End Using
    End Sub

End Class
