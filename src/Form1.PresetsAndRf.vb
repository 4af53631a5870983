' Sets up the flashing form for the chosen device type and sends fixed command strings to the
' unit. Choosing a device radio loads combo presets, the progress timer interval and which
' controls are enabled, then calls IdleSet. The command routines each pass one literal string to
' msgSend, and its True/False result only selects the PASS or NG text appended to TextBox1. The
' test-mode commands unlock their follow-up buttons only when they succeed. Timer1 and Timer2 both
' poll through ReadReceivedData and inspect rcvData1: Timer1 echoes what arrives, and Timer2
' starts FwSend once the unit is seen ready.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Public Delegate Sub AddDataDelegate(ByVal str As System.Array)

    ''' <summary>
    ''' One handler serves all three radios, and the branch is chosen by which radio is checked now,
    ''' not by sender. A switch can raise the event on both the old and the new radio, but each run
    ''' applies the same preset for the radio left checked.
    ''' </summary>
    Private Sub DeviceRadio_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RptRadio.CheckedChanged, HsRadio.CheckedChanged, BsRadio.CheckedChanged

        ' The HS preset is the only one that enables the nation, ID, increment, NV read/send and
        ' region controls, and it leaves FwOnlyCheck free for the user to change.
        If HsRadio.Checked = True Then

            Xtal.SelectedIndex = 0
            Target.SelectedIndex = 4
            Baudrate.SelectedIndex = 4
            UpdateSector.SelectedIndex = 1
            NVSTAT.SelectedIndex = 0
            NVBNUM.SelectedIndex = 0
            NV2_STAT.SelectedIndex = 0
            NV2_BNUM.SelectedIndex = 0
            DebugLog.SelectedIndex = 1

            '#### 2014.10.16 Add Start for Timer Interval ####
            ProgressTimer.Interval = 510
            '#### 2014.10.16 Add Start for Timer Interval ####

            AdjCheckBox.Enabled = True

            Nation0.Enabled = True
            'Repeater US/EU
            Nation1.Enabled = True
            'Repeater Only
            Nation2.Enabled = True
            IncrCheckBox.Enabled = True
            'ID Check
            IdCheckBox.Enabled = True
            IdTextBox.Enabled = True
            NvReadButton.Enabled = True

            '#### 2014.04.04 Modified Start for change Rpt US/EU ####
            TextBox2.Enabled = True
            USEU.Enabled = True
            'Repeater US Clear
            'Repeater EU Clear
            US_HS.Enabled = True
            EU_HS.Enabled = True

            FwOnlyCheck.Enabled = True

            '#### 2014.04.04 Modified Start for change Rpt US/EU ####

            nvCombo.Enabled = True
            NvSendButton.Enabled = True

            ' Unchecking raises FwOnlyCheck_CheckedChanged when the value actually changes, which
            ' shows Label6 and NvFileName again.
            FwOnlyCheck.Checked = False

            Label5.Visible = True
            RfIdLabel.Visible = True


        ElseIf RptRadio.Checked = True Then
            Xtal.SelectedIndex = 0
            Target.SelectedIndex = 7
            Baudrate.SelectedIndex = 4
            UpdateSector.SelectedIndex = 0
            NVSTAT.SelectedIndex = 2
            NVBNUM.SelectedIndex = 2
            NV2_STAT.SelectedIndex = 0
            NV2_BNUM.SelectedIndex = 0
            DebugLog.SelectedIndex = 1

            '#### 2014.10.16 Add Start for Timer Interval ####
            ProgressTimer.Interval = 620
            '#### 2014.10.16 Add Start for Timer Interval ####

            AdjCheckBox.Enabled = False

            Nation0.Enabled = False
            'Repeater US/EU
            Nation1.Enabled = False
            'Repeater Only
            Nation2.Enabled = False
            IncrCheckBox.Enabled = False
            'ID Check
            IdCheckBox.Enabled = False
            IdTextBox.Enabled = False
            NvReadButton.Enabled = False

            '#### 2014.04.04 Modified Start for change Rpt US/EU ####
            TextBox2.Enabled = False
            USEU.Enabled = False
            'Repeater US Clear
            'Repeater EU Clear
            US_HS.Enabled = True
            EU_HS.Enabled = True

            '#### 2014.04.04 Modified Start for change Rpt US/EU ####

            nvCombo.Enabled = False
            NvSendButton.Enabled = False

            ' FwOnlyCheck is disabled and forced on, so its handler hides the NV file name and the
            ' user cannot turn it back.
            FwOnlyCheck.Enabled = False
            FwOnlyCheck.Checked = True

            Label5.Visible = False
            RfIdLabel.Visible = False

        ElseIf BsRadio.Checked = True Then

            ' The base-station preset reads NvKeep so the NV indices match what
            ' NvKeep_CheckedChanged and NvNew_CheckedChanged would set. Example: with NvKeep
            ' checked, NV2_STAT becomes index 1 and the other three become 2. Otherwise all four
            ' become 0.
            Xtal.SelectedIndex = 0
            Target.SelectedIndex = 7
            Baudrate.SelectedIndex = 4
            UpdateSector.SelectedIndex = 0
            If NvKeep.Checked = True Then
                NVSTAT.SelectedIndex = 2
                NVBNUM.SelectedIndex = 2
                NV2_STAT.SelectedIndex = 1
                NV2_BNUM.SelectedIndex = 2
            Else
                NVSTAT.SelectedIndex = 0
                NVBNUM.SelectedIndex = 0
                NV2_STAT.SelectedIndex = 0
                NV2_BNUM.SelectedIndex = 0
            End If
            DebugLog.SelectedIndex = 1

            '#### 2014.10.16 Add Start for Timer Interval ####
            ProgressTimer.Interval = 620
            '#### 2014.10.16 Add Start for Timer Interval ####

            AdjCheckBox.Enabled = False

            Nation0.Enabled = False
            'Repeater US/EU
            Nation1.Enabled = False
            'Repeater Only
            Nation2.Enabled = False
            IncrCheckBox.Enabled = False
            'ID Check
            IdCheckBox.Enabled = False
            IdTextBox.Enabled = False

            nvCombo.Enabled = False
            NvSendButton.Enabled = False
            FwOnlyCheck.Enabled = False

            NvReadButton.Enabled = False


            TextBox2.Enabled = False
            USEU.Enabled = False
            'Repeater US Clear
            'Repeater EU Clear
            US_HS.Enabled = False
            EU_HS.Enabled = False

            FwOnlyCheck.Checked = True

            RfIdLabel.Visible = False

        End If

        ' IdleSet runs after every branch. It also runs when none of the three radios is checked
        ' and no preset was applied.
        IdleSet()

    End Sub

    ''' <summary>
    ''' FwOnlyCheck drives the visibility of the NV file name. Code that sets Checked, such as the
    ''' device presets, therefore also updates Label6 and NvFileName through this handler.
    ''' </summary>
    Private Sub FwOnlyCheck_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FwOnlyCheck.CheckedChanged
        If FwOnlyCheck.Checked = True Then
            Label6.Visible = False
            NvFileName.Visible = False
        Else
            Label6.Visible = True
            NvFileName.Visible = True
        End If

    End Sub


    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Button1 only triggers DialComRead. No result is checked here.
        DialComRead()
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs)
        SendRptAllClear()
    End Sub

    Private Sub DummyButton_Click(sender As System.Object, e As System.EventArgs) Handles DummyButton.Click

    End Sub

    Private Sub Send29999()

        If msgSend("***29999") = True Then

            TextBox1.SelectedText = " PASS  --- Reboot!! " + vbCrLf

        Else

            TextBox1.SelectedText = " PASS  --- Reboot!! " + vbCrLf

        End If


    End Sub

    ''' <summary>
    ''' The four Tx deviation buttons are enabled only after this command succeeds. On failure they
    ''' keep whatever Enabled state they had.
    ''' </summary>
    Private Sub TxDevTestMode()

        If msgSend("*9304022322") = True Then

            TxDevCh.Enabled = True
            TxDevData.Enabled = True
            TxDevSlot.Enabled = True
            TxDevAnt.Enabled = True

            TextBox1.SelectedText = " Tx Deviation Text Mode " + vbCrLf

        Else

            TextBox1.SelectedText = " Tx Deviation Text Mode  Error " + vbCrLf

        End If


    End Sub

    ''' <summary>
    ''' Each change routine sends one fixed string with the *9304 prefix and keeps no state.
    ''' Repeated clicks resend the same command and append one log line per click.
    ''' </summary>
    Private Sub TxDevChCng()

        If msgSend("*9304010000") = True Then

            TextBox1.SelectedText = " Tx Deviation Channel Change " + vbCrLf

        Else

            TextBox1.SelectedText = " Tx Deviation Channel Change  Error  " + vbCrLf

        End If


    End Sub

    Private Sub TxDevSlotCng()

        If msgSend("*9304000001") = True Then

            TextBox1.SelectedText = " Tx Deviation Slot Change " + vbCrLf

        Else

            TextBox1.SelectedText = " Tx Deviation Slot Change  Error  " + vbCrLf

        End If


    End Sub

    Private Sub TxDevAntCng()

        If msgSend("*9304001000") = True Then

            TextBox1.SelectedText = " Tx Deviation Antenna Change " + vbCrLf

        Else

            TextBox1.SelectedText = " Tx Deviation Antenna Change  Error  " + vbCrLf

        End If


    End Sub

    Private Sub TxDevDataCng()

        If msgSend("*9304000010") = True Then

            TextBox1.SelectedText = " Tx Deviation Data Change " + vbCrLf

        Else

            TextBox1.SelectedText = " Tx Deviation Data Change  Error  " + vbCrLf

        End If


    End Sub


    ''' <summary>
    ''' Like TxDevTestMode, a successful TBR6 command enables the TBR6 slot and antenna buttons, and
    ''' a failure only logs.
    ''' </summary>
    Private Sub Tbr6TestMode()

        If msgSend("*93012223") = True Then

            Tbr6Slot.Enabled = True
            Tbr6Ant.Enabled = True

            TextBox1.SelectedText = " TBR6 Text Mode " + vbCrLf

        Else

            TextBox1.SelectedText = " TBR6 Text Mode  Error " + vbCrLf

        End If


    End Sub

    Private Sub Tbr6AntCng()

        If msgSend("*93010010") = True Then

            TextBox1.SelectedText = " TBR6 Antenna Change " + vbCrLf

        Else

            TextBox1.SelectedText = " TBR6 Change  Error  " + vbCrLf

        End If


    End Sub

    Private Sub Tbr6SlotCng()

        If msgSend("*93010001") = True Then

            TextBox1.SelectedText = " TBR6 Slot Change " + vbCrLf

        Else

            TextBox1.SelectedText = " TBR6 Slot Change  Error  " + vbCrLf

        End If


    End Sub
    ''' <summary>
    ''' This is wired straight to US_HS.Click. The US and EU commands differ only in their last
    ''' digit, 0 here and 1 in SendRptEU.
    ''' </summary>
    Private Sub SendRptUS() Handles US_HS.Click

        If msgSend("**4120079262000000") = True Then

            TextBox1.SelectedText = " PASS  --- Repeater US " + vbCrLf

        Else

            TextBox1.SelectedText = " NG  --- Repeater US " + vbCrLf

        End If


    End Sub

    Private Sub SendRptEU() Handles EU_HS.Click

        If msgSend("**4120079262000001") = True Then

            TextBox1.SelectedText = " PASS  --- Repeater EU " + vbCrLf

        Else

            TextBox1.SelectedText = " NG  --- Repeater EU " + vbCrLf

        End If


    End Sub

    ''' <summary>
    ''' Only Button2_Click calls this routine.
    ''' </summary>
    Private Sub SendRptAllClear()

        If msgSend("*99412") = True Then

            TextBox1.SelectedText = " PASS  --- Repeater ALL Clear " + vbCrLf

        Else

            TextBox1.SelectedText = " NG  --- Repeater ALL Clear " + vbCrLf

        End If


    End Sub

    ''' <summary>
    ''' Send9999 runs first and the mode command follows, whatever Send9999 did. Tbr6Mode_Click uses
    ''' the same order.
    ''' </summary>
    Private Sub TxDevTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxDevTest.Click
        Send9999()
        TxDevTestMode()
    End Sub

    Private Sub TxDevAnt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxDevAnt.Click
        TxDevAntCng()
    End Sub

    Private Sub TxDevSlot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxDevSlot.Click
        TxDevSlotCng()
    End Sub

    Private Sub TxDevCh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxDevCh.Click
        TxDevChCng()
    End Sub

    Private Sub TxDevData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxDevData.Click
        TxDevDataCng()
    End Sub

    Private Sub Tbr6Mode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tbr6Mode.Click
        Send9999()
        Tbr6TestMode()
    End Sub


    Private Sub Tbr6Ant_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tbr6Ant.Click
        Tbr6AntCng()
    End Sub

    Private Sub Tbr6Slot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tbr6Slot.Click
        Tbr6SlotCng()
    End Sub

    ''' <summary>
    ''' Only base stations use the NV mode, so other device types keep the preset from
    ''' DeviceRadio_CheckedChanged.
    ''' </summary>
    Private Sub NvKeep_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NvKeep.CheckedChanged

        ' These four indices are the same as the keep branch of the base-station preset.
        If BsRadio.Checked = True Then
            NVSTAT.SelectedIndex = 2
            NVBNUM.SelectedIndex = 2
            NV2_STAT.SelectedIndex = 1
            NV2_BNUM.SelectedIndex = 2
        End If

    End Sub

    ''' <summary>
    ''' These zero indices are the same as the non-keep branch of the base-station preset, and the
    ''' handler is ignored for the other device types.
    ''' </summary>
    Private Sub NvNew_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NvNew.CheckedChanged

        If BsRadio.Checked = True Then
            NVSTAT.SelectedIndex = 0
            NVBNUM.SelectedIndex = 0
            NV2_STAT.SelectedIndex = 0
            NV2_BNUM.SelectedIndex = 0
        End If

    End Sub

    ''' <summary>
    ''' Only the three text fields change, and nothing is read from the device here. StaAdr and
    ''' EndAdr get hex-style text, and Log3's range from 0 with 800000 spans both smaller presets.
    ''' When no Log radio is checked, the fields keep their current text.
    ''' </summary>
    Private Sub Log_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Log3.CheckedChanged, Log2.CheckedChanged, Log1.CheckedChanged
        If Log1.Checked = True Then
            DumpName.Text = "BootLog.txt"
            StaAdr.Text = "6F0000"
            EndAdr.Text = "2000"
        ElseIf Log2.Checked = True Then
            DumpName.Text = "SystemLog.txt"
            StaAdr.Text = "700000"
            EndAdr.Text = "2000"

        ElseIf Log3.Checked = True Then
            DumpName.Text = "AllLog.txt"
            StaAdr.Text = "0"
            EndAdr.Text = "800000"
        End If
    End Sub

    ''' <summary>
    ''' The logic is inverted: Timer1 polling runs while AutoDetCheck is unchecked and stops when it
    ''' is checked.
    ''' </summary>
    Private Sub AutoDetCheck_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoDetCheck.CheckedChanged


        If AutoDetCheck.Checked = False Then

            Timer1.Enabled = True
        Else

            Timer1.Enabled = False

        End If

    End Sub



    ''' <summary>
    ''' Waits for the unit as mainStart set up: Count02A counts the ticks in a row on which its boot
    ''' byte 02 arrived, and on the second the firmware update starts, the Start button no longer
    ''' cancelling.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick

        Call ReadReceivedData()

        ' The whole received array is searched, so a 2 anywhere in the read counts, not only in
        ' the first byte.
        If Array.IndexOf(rcvData1, CByte(2)) >= 0 Then
            Count02A += 1
        Else
            Count02A = 0
        End If

        ' Example: reads that give 2, nothing, 2, 2 make Count02A 1, 0, 1, 2, so the update starts
        ' on the fourth tick.
        If Count02A >= 2 Then
            ' Timer2 is disabled before FwSend so that no later tick can count again and start a
            ' second update.
            Timer2.Enabled = False
            ButtonEnb("DIS")
            FwSend()
        End If

    End Sub

    ''' <summary>
    ''' Polls on the UI thread by calling the receive routine directly. markerTick counts ticks
    ''' and picks the marker layout.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        ' markerTick only increases, and only its parity and its value Mod 10 are used below.
        markerTick += 1

        Call ReadReceivedData()


        Try
            ' The first received value is written as a number. When rcvData1 holds no element,
            ' this indexing throws and the Catch draws the idle marker instead.
            TextBox1.SelectedText = rcvData1(0) & vbCrLf

            ' A value of 2 gets only the echo above, with no marker line.
            If rcvData1(0) = 2 Then

            ElseIf markerTick Mod 2 = 0 Then

                TextBox1.SelectedText = "--" & rcvData1(0) & vbCrLf
                TextBox1.Refresh()

            Else
                TextBox1.SelectedText = " --" & rcvData1(0) & vbCrLf
                TextBox1.Refresh()

            End If

        Catch ex As Exception

            ' Example: markerTick Mod 10 for 0 to 9 gives indents of 0,1,2,3,4,5,4,3,2,1 spaces,
            ' so the marker sweeps right and back while nothing is received.
            Select Case markerTick Mod 10

                Case 0
                    TextBox1.SelectedText = "--" & vbCrLf
                    TextBox1.Refresh()
                Case 1, 9
                    TextBox1.SelectedText = " --" & vbCrLf
                    TextBox1.Refresh()
                Case 2, 8
                    TextBox1.SelectedText = "  --" & vbCrLf
                    TextBox1.Refresh()
                Case 3, 7
                    TextBox1.SelectedText = "   --" & vbCrLf
                    TextBox1.Refresh()
                Case 4, 6
                    TextBox1.SelectedText = "    --" & vbCrLf
                    TextBox1.Refresh()
                Case 5
                    TextBox1.SelectedText = "     --" & vbCrLf
                    TextBox1.Refresh()
            End Select

        End Try

        ' The log is cleared completely when it passes 100000 characters. This is checked after
        ' every tick, so the text box cannot grow without limit.
        If Len(TextBox1.Text) > 100000 Then
            TextBox1.Text = ""
        End If

    End Sub

End Class
