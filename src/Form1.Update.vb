' Runs a device update from the form. The main button either starts an auto-detect wait or goes
' straight to a firmware write. The firmware buttons fill the shared flashArgs array and hand it
' to BackgroundWorker1, setting FlWriteMode True for a write and False for a read just before the
' worker starts. The parameter buttons read or write NV data over the serial link in 32-byte
' blocks. The string field State carries the flow between clicks ("IDLE", "FwWrite", "NvWrite",
' "Next"). NvWrite must pass the *9999 and *9001 handshakes and four reads in order, and any
' failure jumps to one shared failure block.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only State = "IDLE" starts a run; any other state sends the form back through IdleSet.
    ''' Timer1 is stopped first in both cases, and assigning an empty SelectedText deletes whatever
    ''' text is selected in the log box.
    ''' </summary>
    Private Sub mainButton_Click(sender As System.Object, e As System.EventArgs) Handles mainButton.Click
        Timer1.Enabled = False
        TextBox1.SelectedText = ""
        If State = "IDLE" Then
            ' main button function Disable
            ButtonEnb("DIS")
            ' The day string is built from Date.Today converted with the current culture's date
            ' format, with its slashes removed. NvWrite uses it as the log file name, so the NV
            ' button path reuses whatever value the last main-button run left here.
            rdDayTime = Replace(Date.Today, "/", "")
            DispClear()
            mainStart()
        Else
            IdleSet()
        End If
    End Sub
    ''' <summary>
    ''' In auto-detect mode this method is a toggle keyed on Timer2. If Timer2 is off, it opens the
    ''' port, prompts for the device, resets the counters and starts Timer2. If Timer2 is already
    ''' on, a second call stops the wait, closes the port and moves to "Next". Without auto-detect
    ''' it goes directly to FwSend.
    ''' </summary>
    Private Sub mainStart()
        SerSpd.SelectedIndex = 2
        If FwOnlyCheck.Checked Then
            ' The firmware-only range is 1050. A run that includes parameters gets 2050, leaving
            ' the 1050 to 2050 span that NvWrite fills during its block writes.
            ProgressBar2.Maximum = 1050
        Else
            ProgressBar2.Maximum = 2050
        End If
        If AutoDetCheck.Checked Then
            '' Auto detection mode
            If Timer2.Enabled = False Then
                TextBox1.Text = ""
                If F2.SerialPort1.IsOpen = False Then
                    SerPrtOpen()
                End If
                F2.dtrOn()
                F2.rtsOn()
                Threading.Thread.Sleep(100)
                MessageLabel.ForeColor = System.Drawing.Color.FromKnownColor(KnownColor.WindowText)
                ' If neither radio is checked, the button and label keep their previous text while
                ' the wait still starts.
                If HsRadio.Checked Then
                    mainButton.Font = New System.Drawing.Font("Arial", 18)
                    mainButton.Text = "Waiting for handset"
                    MessageLabel.Font = New System.Drawing.Font("Arial", 18)
                    MessageLabel.Text = "Insert handset battery"
                ElseIf RptRadio.Checked Then
                    mainButton.Font = New System.Drawing.Font("Arial", 18)
                    mainButton.Text = "Waiting for repeater"
                    MessageLabel.Font = New System.Drawing.Font("Arial", 18)
                    MessageLabel.Text = "Connect AC adapter"
                End If
                Me.Refresh()
                DummyButton.Focus()
                ' The three counters, markerTick and ProgressBar1 are cleared at the start of
                ' every wait, so nothing carries over from the previous device.
                Count02A = 0
                Count02R = 0
                Count02T = 0
                markerTick = 0
                ProgressBar1.Value = 0
                Timer2.Enabled = True
                mainButton.Enabled = True
            Else
                If F2.SerialPort1.IsOpen = True Then
                    F2.dtrOff()
                    F2.rtsOff()
                    SerPrtClose()
                End If
                mainButton.Font = New System.Drawing.Font("Arial", 30)
                mainButton.Text = "NEXT"
                Timer2.Enabled = False
                State = "Next"
                ButtonEnb("ENB")
            End If
        Else

            '' Non auto detection
            FwSend()
        End If

    End Sub

    Private Sub FwSendButton_Click(sender As System.Object, e As System.EventArgs) Handles FwSendButton.Click
        ' FwOnlyCheck stays checked after this click, so a later mainStart also takes the 1050
        ' firmware-only maximum.
        State = "FwWrite"
        FwOnlyCheck.Checked = True
        DispClear()
        FwSend()
    End Sub
    Private Sub FwSend()
        ' RunWorkerAsync throws if the worker is still running. flashArgs is also the same array the
        ' running worker was given, so refilling it now could change its arguments.
        If (BackgroundWorker1.IsBusy) Then Exit Sub
        FwSendButton.Enabled = False
        ProgressTimer.Enabled = False
        MessageLabel.Font = New System.Drawing.Font("Arial", 16)
        MessageLabel.ForeColor = System.Drawing.Color.FromKnownColor(KnownColor.WindowText)
        MessageLabel.Text = "Updating firmware..."
        ProgressBar1.Value = 0
        Me.Refresh()
        ' Each slot is addressed by an index field, such as Fdir or FLexe, and the worker receives
        ' the whole array. Combo-box entries are stored as SelectedIndex numbers, while text
        ' fields are trimmed first.
        flashArgs(Fdir) = orgFolder
        flashArgs(FLexe) = "FL7_119.exe"
        flashArgs(FwFile) = Trim(FwFileName.Text)
        flashArgs(SerComSel) = SerCom.SelectedIndex
        flashArgs(XtalText) = Trim(Xtal.Text)
        flashArgs(TargetSel) = Target.SelectedIndex
        flashArgs(BaudrateText) = Trim(Baudrate.Text)
        flashArgs(UpdateSect) = UpdateSector.SelectedIndex
        flashArgs(NVSTATText) = Trim(NVSTAT.Text)
        flashArgs(NVBNUMText) = Trim(NVBNUM.Text)
        flashArgs(NV2_STATText) = Trim(NV2_STAT.Text)
        flashArgs(NV2_BNUMText) = Trim(NV2_BNUM.Text)
        flashArgs(DebugLogText) = Trim(DebugLog.Text)
        flashArgs(FL7OpText) = Trim(FL7Op.Text)
        ProgressTimer.Enabled = True
        F2.dtrOff()
        F2.rtsOff()
        Threading.Thread.Sleep(50)
        SerPrtClose()

        ' The log line is assembled from the same flashArgs values the worker receives, so the two
        ' always match. Empty option fields still leave their separating spaces in the line.
        TextBox1.SelectedText = flashArgs(FLexe) & " /I=" & flashArgs(FwFile) & " /C=" & flashArgs(SerComSel) & " " & flashArgs(XtalText) & " /T=" & flashArgs(TargetSel) & " /B=" & flashArgs(BaudrateText) & " /US=" & flashArgs(UpdateSect) & " " & flashArgs(NVSTATText) & " " & flashArgs(NVBNUMText) & " " & flashArgs(NV2_STATText) & " " & flashArgs(NV2_BNUMText) & " " & flashArgs(DebugLogText) & " /P=wr32(FF4840, 30b)" & " /P=wr32(FF4842, 10c)" & " " & flashArgs(FL7OpText) & vbCrLf
        FlWriteMode = True

        BackgroundWorker1.RunWorkerAsync(flashArgs)


    End Sub

    Private Sub FwReadButton_Click(sender As System.Object, e As System.EventArgs) Handles FwReadButton.Click
        Timer1.Enabled = False
        ProgressBar1.Value = 0
        ProgressBar2.Value = 0
        ProgressBar1.Refresh()
        ProgressBar2.Refresh()
        FwRead()
    End Sub
    Private Sub FwRead()
        ' A read always forces BsRadio and NvNew to checked, overriding the user's choice before
        ' the arguments are built.
        BsRadio.Checked = True
        NvNew.Checked = True
        'New230612
        If (BackgroundWorker1.IsBusy) Then Exit Sub
        FwSendButton.Enabled = False
        ProgressTimer.Enabled = False
        MessageLabel.Font = New System.Drawing.Font("Arial", 16)
        MessageLabel.ForeColor = System.Drawing.Color.FromKnownColor(KnownColor.WindowText)
        MessageLabel.Text = "Reading firmware..."
        ProgressBar1.Value = 0
        Me.Refresh()

        flashArgs(Fdir) = orgFolder
        flashArgs(FLexe) = "FL7_119.exe"
        flashArgs(FwFile) = Trim(DumpName.Text) + "," + Trim(StaAdr.Text) + "," + Trim(EndAdr.Text)
        flashArgs(SerComSel) = SerCom.SelectedIndex
        flashArgs(XtalText) = Trim(Xtal.Text)
        flashArgs(TargetSel) = Target.SelectedIndex
        flashArgs(BaudrateText) = Trim(Baudrate.Text)
        flashArgs(UpdateSect) = UpdateSector.SelectedIndex
        flashArgs(NVSTATText) = Trim(NVSTAT.Text)
        flashArgs(NVBNUMText) = Trim(NVBNUM.Text)
        flashArgs(NV2_STATText) = Trim(NV2_STAT.Text)
        flashArgs(NV2_BNUMText) = Trim(NV2_BNUM.Text)
        flashArgs(DebugLogText) = Trim(DebugLog.Text)
        flashArgs(FL7OpText) = Trim(FL7Op.Text)
        ProgressTimer.Enabled = True
        F2.dtrOff()
        F2.rtsOff()
        Threading.Thread.Sleep(50)
        SerPrtClose()

        TextBox1.SelectedText = flashArgs(FLexe) & " /READ=(" & flashArgs(FwFile) & ")" & " /C=" & flashArgs(SerComSel) & " " & flashArgs(XtalText) & " /T=" & flashArgs(TargetSel) & " /B=" & flashArgs(BaudrateText) & " /US=" & flashArgs(UpdateSect) & " " & flashArgs(NVSTATText) & " " & flashArgs(NVBNUMText) & " " & flashArgs(NV2_STATText) & " " & flashArgs(NV2_BNUMText) & " " & flashArgs(DebugLogText) & " /P=wr32(FF4840, 30b)" & " /P=wr32(FF4842, 10c)" & " " & flashArgs(FL7OpText) & vbCrLf
        FlWriteMode = False

        BackgroundWorker1.RunWorkerAsync(flashArgs)


    End Sub
    Private Sub NvSendButton_Click(sender As System.Object, e As System.EventArgs) Handles NvSendButton.Click
        State = "NvWrite"
        DispClear()
        ' The maximum is raised to 2050 because NvWrite sets ProgressBar2 as high as 2050. A
        ' maximum left at 1050 by a firmware-only run would make that assignment throw.
        ProgressBar2.Maximum = 2050
        NvWrite()
    End Sub
    Private Sub NvReadButton_Click(sender As System.Object, e As System.EventArgs) Handles NvReadButton.Click
        DispClear()
        USEU.Text = ""
        NvRead()
    End Sub
    ''' <summary>
    ''' Called at the start of every Send9999, so the five DialComm fields are emptied and the six
    ''' controls disabled before each handshake.
    ''' </summary>
    Private Sub DialComInit()
        DialComm1.Text = ""
        DialComm2.Text = ""
        DialComm3.Text = ""
        DialComm4.Text = ""
        DialComm5.Text = ""
        TxDevCh.Enabled = False
        TxDevData.Enabled = False
        TxDevSlot.Enabled = False
        TxDevAnt.Enabled = False
        Tbr6Slot.Enabled = False
        Tbr6Ant.Enabled = False
    End Sub
    ''' <summary>
    ''' SerSpd is set to index 3 here, which overrides the index 6 that callers set just before. So
    ''' *9999 always goes out at index 3. Only this handshake shows "Update failed" on the label
    ''' when it fails.
    ''' </summary>
    Private Function Send9999() As Boolean
        DialComInit()
        SerSpd.SelectedIndex = 3
        If msgSend("*9999") Then
            TextBox1.SelectedText = "PASS  Command Read *9999" & vbCrLf
            TextBox1.SelectedText = vbCrLf
        Else
            TextBox1.SelectedText = "NG  *99991  " + vbCrLf
            MessageLabel.Font = New System.Drawing.Font("Arial", 10)
            MessageLabel.ForeColor = System.Drawing.Color.Red
            MessageLabel.Text = "Update failed"
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Unlike Send9999, a failure here only writes an NG line to the log; the caller decides what
    ''' the failure means.
    ''' </summary>
    Private Function Send9001() As Boolean
        If msgSend("*9001") Then
            TextBox1.SelectedText = "PASS  Command Read *9001" & vbCrLf
            TextBox1.SelectedText = vbCrLf
        Else
            TextBox1.SelectedText = "NG  *9001  " + vbCrLf
            Return False
        End If
        Return True
    End Function
    Private Sub DialComRead()
        MessageLabel.Font = New System.Drawing.Font("Arial", 10)
        MessageLabel.ForeColor = System.Drawing.Color.FromKnownColor(KnownColor.WindowText)
        MessageLabel.Text = "Read Org parameter"
        MessageLabel.Refresh()
        orgNvTextBox.Text = ""
        orgSwTextBox.Text = ""
        UsEuTextBox.Text = ""
        orgTypTextBox.Text = ""
        orgMdlTextBox.Text = ""
        ProgressBar1.Value = 2
        ProgressBar1.Refresh()
        SerSpd.SelectedIndex = 6 '' CommandMode with FastSPD
        ' The result of Send9999 is not checked here, so NvRead continues to the *9001 step and
        ' the dump even after a failed handshake.
        Send9999()

    End Sub
    Private Sub DialComwrite()
        Send9001()
        ' Setting index 6 after *9001 means everything that follows, the NV reads and writes, uses
        ' index 6.
        SerSpd.SelectedIndex = 6 '' CommandMode with FastSPD
    End Sub
    Private Sub NvRead()
        DialComRead()
        DialComwrite()

        Dim row As Double
        TextBox1.SelectedText = "NV DATA READ   Baudrate 115200" + vbCrLf
        rdNvData.SelectedText = vbCrLf
        rdNvData.SelectedText = "           00 01 02 03 04 05 06 07 08 09 0A 0B 0C 0D 0E 0F"
        rdNvData.SelectedText = vbCrLf


        ' The loop runs from row 0 up to and including the hex value in TextBox2. For example, "F"
        ' gives 16 rows with addresses A0000000 through A00000F0: row 15 gives 15*16 = 240 = F0,
        ' padded to "00F0".
        For row = 0 To Val("&H" + TextBox2.Text)
            rdNvData.SelectedText = vbCrLf
            rdNvData.SelectedText = "A000" + Microsoft.VisualBasic.Right("000" + Hex(row * 16), 4) + " : "

            ' The address is stored in nvAddr(nvOther) just before commSend is called with that
            ' same index.
            nvAddr(nvOther) = "A000" + Microsoft.VisualBasic.Right("000" + Hex(row * 16), 4)
            If commSend(nvOther) Then
                TextBox1.SelectedText = "PASS  --- Other" + vbCrLf
                TextBox1.SelectedText = vbCrLf
            Else
                TextBox1.SelectedText = "NG  *** Other  " + vbCrLf
                ' The first failed row ends the dump, and no later rows are requested.
                Exit Sub
            End If
        Next row

    End Sub
    Private Sub NvWrite()
        TextBox1.Text = ""
        MessageLabel.Font = New System.Drawing.Font("Arial", 10)
        MessageLabel.ForeColor = System.Drawing.Color.FromKnownColor(KnownColor.WindowText)
        MessageLabel.Text = ""
        orgMdlTextBox.Text = ""
        orgTypTextBox.Text = ""
        orgSwTextBox.Text = ""
        orgNvTextBox.Text = ""
        UsEuTextBox.Text = ""
        RfIdLabel.Text = ""
        mainButton.Font = New System.Drawing.Font("Arial", 20)
        mainButton.Text = "Updating Handset"

        ' The log file is opened in append mode with the system default encoding. orgFolder is
        ' joined without a separator, so it has to end with a backslash.
        Dim sLogFile As New System.IO.StreamWriter(orgFolder + "LOG\" + rdDayTime + ".log", True, System.Text.Encoding.Default)
        sLogFile.WriteLine(Date.Now & "  " & System.Diagnostics.Process.GetCurrentProcess.ProcessName)

        MessageLabel.Font = New System.Drawing.Font("Arial", 15)
        MessageLabel.ForeColor = System.Drawing.Color.FromKnownColor(KnownColor.WindowText)
        MessageLabel.Text = "Updating parameters..."
        MessageLabel.Refresh()
        ProgressBar1.Value = 2
        ProgressBar1.Refresh()

        ' On a missing NV file, the log gets a message and a blank line and is closed before the
        ' early exit. No command has been sent to the device at that point.
        If (IO.File.Exists(orgFolder + NvFileName.Text) = False) Then ''New230612
            MessageLabel.Font = New System.Drawing.Font("Arial", 18)
            MessageLabel.ForeColor = System.Drawing.Color.Red
            MessageLabel.Text = "NV File Not found"
            MessageLabel.Refresh()
            sLogFile.WriteLine("NV File Not found")
            sLogFile.WriteLine()
            sLogFile.Close()
            Exit Sub
        End If
        sLogFile.Close()

        ''*99
        Dim NewNVfile As New System.IO.FileStream(orgFolder + NvFileName.Text, IO.FileMode.Open, IO.FileAccess.Read)

        ' ReDim sizes NewNV to exactly the file length, and one Read call then fills it.
        ReDim NewNV(NewNVfile.Length - 1)
        ' The guard keeps Value within Maximum, since ProgressBar throws if Value is set above
        ' Maximum.
        If ProgressBar1.Value <= ProgressBar1.Maximum - 3 Then ProgressBar1.Value += 3
        ProgressBar1.Refresh()

        Dim nvLength As Integer = NewNV.Length
        ' NewNV is a byte array containing the new NV
        NewNVfile.Read(NewNV, 0, NewNV.Length)
        NewNVfile.Close()


        '*1234 to prevent error
        ReDim orgData(nvLength - 1, 1)
        ''*99999
        MessageLabel.Font = New System.Drawing.Font("Arial", 15)
        MessageLabel.Text = "Updating parameters..."
        MessageLabel.Refresh()
        SerSpd.SelectedIndex = 6 '' CommandMode with FastSPD
        sendCommandName = "*9999"
        ' Each step must pass before the next one runs: *9999, *9001, Ver, ADJ, Regist and ID, in
        ' that order. sendCommandName records which step is current when a failure jumps to
        ' NvFailed.
        If Not Send9999() Then GoTo NvFailed
        '''' 9001 command and Baud rate change
        sendCommandName = "*9001"
        If Not Send9001() Then GoTo NvFailed
        SerSpd.SelectedIndex = 6
        TextBox1.SelectedText = "NV DATA READ   Baudrate 115200" + vbCrLf
        sendCommandName = "Read Ver"
        If commSend(nvVER) Then
            TextBox1.SelectedText = "PASS  --- Read Ver" + vbCrLf
            TextBox1.SelectedText = vbCrLf
        Else
            TextBox1.SelectedText = "NG  *** Ver  " + vbCrLf
            GoTo NvFailed
        End If
        sendCommandName = "Read ADJ"
        If commSend(nvADJ) Then
            TextBox1.SelectedText = "PASS  --- Read Adjust Data" + vbCrLf
            TextBox1.SelectedText = vbCrLf
        Else
            TextBox1.SelectedText = "NG  *** ADJ  " + vbCrLf
            GoTo NvFailed
        End If
        sendCommandName = "Regist"
        If commSend(nvREG) Then
            TextBox1.SelectedText = "PASS  --- Read Regist Data" + vbCrLf
            TextBox1.SelectedText = vbCrLf
        Else
            TextBox1.SelectedText = "NG  *** REGIST  " + vbCrLf
            GoTo NvFailed
        End If
        sendCommandName = "ID"
        If commSend(nvID) Then
            TextBox1.SelectedText = "PASS  --- Read ID" + vbCrLf
            TextBox1.SelectedText = vbCrLf
        Else
            TextBox1.SelectedText = "NG  *** ID  " + vbCrLf
            GoTo NvFailed
        End If

        'to change NV09 value by the selected nation
        If Nation1.Checked Then
            ' Byte &H28 of the loaded image is overwritten from the radio buttons: Nation1 gives 0
            ' and Nation2 gives 1. If neither is checked, the value from the file is kept.
            NewNV(&H28) = 0
        ElseIf Nation2.Checked Then
            NewNV(&H28) = 1
        End If

        ' Any received bytes still unread from the earlier reads are dropped before the block
        ' writes begin.
        F2.SerialPort1.DiscardInBuffer()

        '*991 writing to new
        ''''' send 0xa0 command with step by 32byte by streamwrite

        sendCommandName = "NV Write"
        MessageLabel.Font = New System.Drawing.Font("Arial", 15)
        MessageLabel.Text = "Updating parameters..."
        MessageLabel.Refresh()
        ' One 32-byte buffer is reused for every block, and Array.Copy refills it each pass.
        Dim nvSendData(31) As Byte
        Dim block As Integer = 0
        ResendCount = 0
        Do
            ' The block address is "A0" plus six hex digits of the byte offset. Example: block = 3
            ' gives offset 96, so "A0000060".
            Dim blockAddress As String = "A0" & Microsoft.VisualBasic.Right("00000" + Hex(block * 32), 6)

            Array.Copy(NewNV, block * 32, nvSendData, 0, 32)
            ' A failed block is retried at the same offset. ResendCount goes from 0 up to 4, so
            ' the fifth consecutive failure of one block aborts the run. A success resets the
            ' count, so each block gets its own retries.
            If nvSend(blockAddress, nvSendData) Then
                '*Progress bar
                block = block + 1
                ResendCount = 0
                ' ProgressBar1 runs from 0 to 100 in step with the bytes sent. For example, with a
                ' 4096-byte file, all 128 blocks give 128*32*100/4096 = 100.
                ProgressBar1.Value = Int(((block * 32 * 100) / nvLength))
                ' The parameter phase fills ProgressBar2 from 1050 to 2050. Example: with a
                ' 4096-byte file, block = 64 means 2048 bytes sent, giving 50 on ProgressBar1 and
                ' 1550 here.
                ProgressBar2.Value = Int(((block * 32 * 100) / nvLength)) * 10 + 1050
                ProgressBar1.Refresh()
                ProgressBar2.Refresh()
            Else
                If ResendCount > 3 Then
                    TextBox1.SelectedText = "NG  *** Write NV  " + vbCrLf
                    GoTo NvFailed
                Else

                    ResendCount = ResendCount + 1
                End If
            End If
        Loop While block * 32 < nvLength
        MessageLabel.Font = New System.Drawing.Font("Arial", 18)
        MessageLabel.ForeColor = System.Drawing.Color.FromKnownColor(KnownColor.WindowText)
        MessageLabel.Text = "Update complete"

        ''9000 reset
        sendCommandName = "Reboot"
        Send29999()

        '********
        If IncrCheckBox.Checked Then
            ' The ID is advanced as a hex number, and any result that would be a multiple of 8 is
            ' skipped. For example, ...6 becomes ...7, but ...7 becomes ...9 because 7+1 = 8. The
            ' result is zero-padded to 10 digits and saved to My.Settings.startIPUI as the next
            ' start value.
            If (Val("&h" + IdTextBox.Text) + 1) Mod 8 = 0 Then
                IdTextBox.Text = Microsoft.VisualBasic.Right("000000000" + Hex(Val("&h" + IdTextBox.Text) + 2), 10)
            Else
                IdTextBox.Text = Microsoft.VisualBasic.Right("000000000" + Hex(Val("&h" + IdTextBox.Text) + 1), 10)
            End If
            My.Settings.startIPUI = IdTextBox.Text
        Else
            ' Without auto-increment, IdCheckBox is cleared after each successful write.
            IdCheckBox.Checked = False
        End If
        ' The success path and the failure path both end the same way: AdjCheckBox cleared, NEXT
        ' on the button, State "Next", buttons re-enabled and the port reopened.
        AdjCheckBox.Checked = False
        mainButton.Font = New System.Drawing.Font("Arial", 30)
        mainButton.Text = "NEXT"
        State = "Next"
        ButtonEnb("ENB")
        SerPrtOpen()
        F2.dtrOff()
        F2.rtsOff()
        Exit Sub

' A failed handshake, read or block write ends the run here.
NvFailed:
        MessageLabel.Font = New System.Drawing.Font("Arial", 18)
        MessageLabel.ForeColor = System.Drawing.Color.Red
        MessageLabel.Text = "Update failed"
        AdjCheckBox.Checked = False
        mainButton.Font = New System.Drawing.Font("Arial", 30)
        mainButton.Text = "NEXT"
        State = "Next"
        ButtonEnb("ENB")
        SerPrtOpen()
        F2.dtrOff()
        F2.rtsOff()
    End Sub

End Class
