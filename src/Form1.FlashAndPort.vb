' Runs an external flash utility through the command shell on a BackgroundWorker, logs when its
' output starts and finishes, and acts on that output back on the form. The command line is built
' from an array passed to the worker, and orgFolder, FlWriteMode and F2's serial port are shared
' by most handlers here. After a successful full update, the completion handler polls the device
' over serial until it answers, changes the port speed and hands over to NvWrite. All other
' outcomes end at ShowNext, which re-enables the controls and reopens the port. The remaining
' handlers rebuild the file lists from orgFolder on each drop-down, push serial settings to
' F2.PortSet, and enable or disable the controls as a group.
Imports System.IO
Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object,
                                      ByVal e As System.ComponentModel.DoWorkEventArgs _
                                      ) Handles BackgroundWorker1.DoWork

        ' Each index constant picks one piece of the command line out of the array that was passed
        ' to RunWorkerAsync.
        Dim args As Array
        args = e.Argument

        Dim myProcessStartInfo As New System.Diagnostics.ProcessStartInfo

        Dim dataLog As StreamWriter

        ' ComSpec names the command interpreter, and "/c" makes it run the built command and then
        ' exit. Only standard output is redirected, so that the utility's text can be captured.
        myProcessStartInfo.FileName = System.Environment.GetEnvironmentVariable("ComSpec")
        myProcessStartInfo.RedirectStandardInput = False
        myProcessStartInfo.RedirectStandardOutput = True
        myProcessStartInfo.UseShellExecute = False
        myProcessStartInfo.CreateNoWindow = True


        ' Changing the process's current directory makes any relative paths in the arguments
        ' resolve against orgFolder. It also affects every later file call in the process that
        ' uses a bare name.
        ChDir(orgFolder)


        ' Write mode passes the file with /I=, and read mode passes it as /READ=(file); every
        ' other switch is the same. Values such as XtalText are appended with no switch name, so
        ' they must carry their own switch text.
        If FlWriteMode = True Then
            myProcessStartInfo.Arguments = "/c " & args(FLexe) & " /I=" & args(FwFile) & " /C=" & args(SerComSel) & " " & args(XtalText) & " /T=" & args(TargetSel) & " /B=" & args(BaudrateText) & " /US=" & args(UpdateSect) & " " & args(NVSTATText) & " " & args(NVBNUMText) & " " & args(NV2_STATText) & " " & args(NV2_BNUMText) & " " & args(DebugLogText) & " /P=wr32(FF4840, 30b)" & " /P=wr32(FF4842, 10c)" & " " & args(FL7OpText)

        Else
            myProcessStartInfo.Arguments = "/c " & args(FLexe) & " /READ=(" & args(FwFile) & ")" & " /C=" & args(SerComSel) & " " & args(XtalText) & " /T=" & args(TargetSel) & " /B=" & args(BaudrateText) & " /US=" & args(UpdateSect) & " " & args(NVSTATText) & " " & args(NVBNUMText) & " " & args(NV2_STATText) & " " & args(NV2_BNUMText) & " " & args(DebugLogText) & " /P=wr32(FF4840, 30b)" & " /P=wr32(FF4842, 10c)" & " " & args(FL7OpText)
        End If

        Dim flashProcess = Process.Start(myProcessStartInfo)

        ' Opens the log in append mode with the system default encoding. The path is joined by
        ' plain concatenation, so orgFolder must end with a separator.
        dataLog = New StreamWriter(orgFolder & "LOG\DATA2.log", True, System.Text.Encoding.Default)
        dataLog.Write(vbCrLf)
        dataLog.WriteLine("###   FL7 results   " & F2.SerialPort1.BaudRate)
        dataLog.WriteLine(Date.Now)
        ' ReadToEnd blocks until the utility closes its output, so the two log entries bracket the
        ' run. Reading before WaitForExit keeps the child from stalling on a full output pipe.
        Dim output As String = flashProcess.StandardOutput.ReadToEnd()
        dataLog.WriteLine("###   FL7 results Read End   " & F2.SerialPort1.BaudRate)
        dataLog.WriteLine(Date.Now)
        dataLog.Close()

        ' This value reaches RunWorkerCompleted as e.Result.
        e.Result = output

        flashProcess.WaitForExit()

    End Sub

    ''' <summary>
    ''' Handles the three outcomes of the worker: an exception, output containing the success text,
    ''' or any other output.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object,
        ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs _
        ) Handles BackgroundWorker1.RunWorkerCompleted


        Dim dataLog As StreamWriter
        dataLog = New StreamWriter(orgFolder & "LOG\DATA2.log", True, System.Text.Encoding.Default)
        dataLog.Write(vbCrLf)
        dataLog.WriteLine("###   BackgroundWorker1.RunWorkerCompleted   " & F2.SerialPort1.BaudRate)
        dataLog.WriteLine(Date.Now)
        dataLog.Write(vbCrLf)
        dataLog.Close()

        Dim n As Integer = 0

        ' When DoWork threw, reading e.Result would throw again, so the jump skips everything that
        ' touches it.
        If e.Error IsNot Nothing Then 'エラーチェック
            'エラーの後処理
            MessageLabel.Font = New Font("Arial", 10)
            TextBox1.SelectedText = "書き込みエラー:" & e.Error.Message & vbCrLf
            MessageLabel.Text = "Update failed"
            MessageLabel.Refresh()
            ProgressTimer.Enabled = False
            GoTo ShowNext
        End If

        Dim result As String = e.Result.ToString

        ' The full utility output is appended to rdNvData whether or not the run succeeded.
        rdNvData.SelectedText = result

        ' Success is decided only by this case-insensitive substring, double space included. Any
        ' other text, such as a nonzero code, goes to the failure branch.
        If InStr(1, result, "ERROR CODE : 0000  Success", vbTextCompare) > 0 Then

            TextBox1.SelectedText = result & vbCrLf
            ProgressBar1.Value = 100
            ProgressBar2.Value = 1050
            ProgressTimer.Enabled = False

            TextBox1.SelectedText = vbCrLf
            TextBox1.SelectedText = "ＦＷ書き込み成功しました。" & vbCrLf

            ' Unchecked means a full update. Assigning SerSpd.SelectedIndex raises
            ' SerSpd_SelectedIndexChanged, which calls F2.PortSet, so the port is reconfigured
            ' before polling starts.
            If FwOnlyCheck.Checked = False Then
                '通信速度設定 19200
                SerSpd.SelectedIndex = 3


                ProgressBar1.Value = 2
                ProgressBar1.Refresh()

                ' This loop runs on the UI thread. Because Sleep stops message handling, the
                ' explicit Refresh calls are what keep the bar and label repainting during the
                ' roughly ten seconds it can take.
                Do
                    ' The bar advances by 2 on each poll and is capped at Maximum, because a
                    ' larger Value would throw.
                    If ProgressBar1.Value < ProgressBar1.Maximum Then
                        ProgressBar1.Value = ProgressBar1.Value + 2
                    End If
                    ProgressBar1.Refresh()

                    If rcvDataChk0("11", "*9999") = True Then
                        Threading.Thread.Sleep(500)

                        ' As at the start of the wait, this index change reconfigures the port
                        ' through SerSpd_SelectedIndexChanged before NvWrite runs.
                        SerSpd.SelectedIndex = 6
                        NvWrite()

                        ' Returns without running the block at ShowNext, so buttons, State and
                        ' Timer1 are left as set before NvWrite.
                        Exit Sub
                    End If
                    ' Polls are one second apart, and n counts the unanswered ones.
                    Threading.Thread.Sleep(1000)
                    n = n + 1

                    ' After 10 unanswered polls this falls through to ShowNext like the other
                    ' outcomes.
                    If n >= 10 Then

                        MessageLabel.ForeColor = Color.Red
                        MessageLabel.Font = New Font("Arial", 18)
                        MessageLabel.Text = "Update failed(not ver)"
                        MessageLabel.Refresh()

                        Exit Do
                    End If
                Loop
            Else
                '書き込み時にはシリパラもCPU解除の確認もしない
                If FlWriteMode = False Then
                    MessageLabel.ForeColor = Color.FromKnownColor(KnownColor.WindowText)
                    MessageLabel.Font = New Font("Arial", 18)
                    MessageLabel.Text = "Read complete"
                    ' Opens DumpName.Text in WordPad. This relies on "wordpad" being resolvable by
                    ' the shell.
                    System.Diagnostics.Process.Start("wordpad", DumpName.Text)
                    MessageLabel.Refresh()

                Else
                    MessageLabel.ForeColor = Color.FromKnownColor(KnownColor.WindowText)
                    MessageLabel.Font = New Font("Arial", 18)
                    MessageLabel.Text = "Update complete"

                    MessageLabel.Refresh()

                End If
            End If
        Else
            ' On failure the output goes to TextBox1 and the bar is reset to 0.
            TextBox1.SelectedText = result & vbCrLf
            MessageLabel.Font = New Font("Arial", 18)
            MessageLabel.ForeColor = Color.Red
            MessageLabel.Text = "Update failed"
            MessageLabel.Refresh()
            ProgressBar1.Value = 0
            TextBox1.SelectedText = vbCrLf
            ProgressTimer.Enabled = False

            TextBox1.SelectedText = "ＦＷ書き込み失敗！！！" & vbCrLf
        End If

' Reached from the error, failure, timeout and no-NV-write paths.
ShowNext:
        mainButton.Font = New Font("Arial", 30)
        mainButton.Text = "NEXT"
        State = "Next"
        ButtonEnb("ENB")

        ' SerPrtOpen reopens the port through F2.commOpen before the DTR and RTS lines are set.
        SerPrtOpen()

        F2.dtrOff()
        F2.rtsOff()
        ' ButtonEnb("ENB") above has just set AutoDetCheck.Checked to True, and this test reads
        ' that value.
        If AutoDetCheck.Checked = False Then
            Timer1.Enabled = True
        Else
            Timer1.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' While the flash utility runs, ProgressBar1 steps up to its Maximum and ProgressBar2 follows at
    ''' ten times it, the firmware's part of ProgressBar2 that the success path completes at 1050.
    ''' </summary>
    Private Sub ProgressTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProgressTimer.Tick
        ' PerformStep adds Step and stops at Maximum. ProgressBar2's Maximum must be at least ten
        ' times ProgressBar1's, or this assignment throws.
        ProgressBar1.PerformStep()
        ProgressBar2.Value = ProgressBar1.Value * 10
    End Sub

    ''' <summary>
    ''' Takes the bytes available right now and passes them to AddData through Invoke, which runs
    ''' AddData on the form's thread and waits for it to finish.
    ''' </summary>
    Public Sub ReadReceivedData()

        Dim addDataCall = New AddDataDelegate(AddressOf AddData)

        Dim BuffLen As Integer = F2.SerialPort1.BytesToRead()
        ' When BuffLen is 0 this is an empty array, and it is still passed to AddData.
        Dim InByte() As Byte = New Byte(BuffLen - 1) {}

        ' Read's returned count is not checked, so any part of InByte it leaves unfilled stays
        ' zero.
        F2.SerialPort1.ReadTimeout = 1000
        ' Mono's Read waits for data even when asked for none, so it runs only when some arrived.
        If BuffLen > 0 Then F2.SerialPort1.Read(InByte, 0, BuffLen)
        Invoke(addDataCall, New Object() {InByte})

    End Sub

    Public Sub AddData(ByVal str As Array)
        ' Clone of a byte array copies the values, so rcvData1 stays unchanged if str is later
        ' altered.
        rcvData1 = str.Clone()

        Hex2Char(str, "R")

    End Sub

    Private Sub fwCombo_DropDownClosed(sender As Object, e As System.EventArgs) Handles fwCombo.DropDownClosed
        mainButton.Focus()
    End Sub

    Private Sub fwCombo_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles fwCombo.SelectedIndexChanged
        ' FileInfo.Length throws if the chosen file has left orgFolder, and then neither the name
        ' nor the index below is saved.
        Dim fInfo As New System.IO.FileInfo(orgFolder & fwCombo.Text)
        Dim fSize As Long = fInfo.Length

        FwFileName.Text = fwCombo.Text

        My.Settings.FwIndex = fwCombo.SelectedIndex

        mainButton.Focus()

    End Sub

    Private Sub nvCombo_DropDownClosed(sender As Object, e As System.EventArgs) Handles nvCombo.DropDownClosed
        mainButton.Focus()
    End Sub

    Private Sub nvCombo_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles nvCombo.SelectedIndexChanged
        Dim fInfo As New System.IO.FileInfo(orgFolder & nvCombo.Text)
        Dim fSize As Long = fInfo.Length

        NvFileName.Text = nvCombo.Text

        My.Settings.NvIndex = nvCombo.SelectedIndex
        mainButton.Focus()

    End Sub

    Private Sub fwCombo_DropDown(sender As Object, e As System.EventArgs) Handles fwCombo.DropDown

        fwCombo_PullDown()


    End Sub

    ''' <summary>
    ''' The list is rebuilt on every drop-down, so it shows the folder as it is at that moment. An
    ''' empty or one-character orgFolder leaves the list empty.
    ''' </summary>
    Private Sub fwCombo_PullDown()

        fwCombo.Items.Clear()

        If orgFolder.Length > 1 Then
            Dim FName As String
            Dim sf As String
            For Each sf In System.IO.Directory.GetFiles(orgFolder)
                FName = System.IO.Path.GetFileName(sf)
                ' The extension test ignores case, but IndexOf is case-sensitive. With HsRadio
                ' set, "A_HS_1.hex" is listed and "a_hs_1.hex" is not.
                If UCase(Microsoft.VisualBasic.Right(FName, 4)) = ".HEX" Then
                    If CheckBox1.Checked = True Then
                        If FName.IndexOf("_HS_", 0) >= 0 And HsRadio.Checked = True Then
                            fwCombo.Items.Add(FName)

                        ElseIf FName.IndexOf("_RP_", 0) >= 0 And RptRadio.Checked = True Then
                            fwCombo.Items.Add(FName)

                        ElseIf FName.IndexOf("_BS_", 0) >= 0 And BsRadio.Checked = True Then
                            fwCombo.Items.Add(FName)
                        End If
                    Else
                        fwCombo.Items.Add(FName)
                    End If
                End If
            Next
        End If

    End Sub

    Private Sub nvCombo_DropDown(sender As Object, e As System.EventArgs) Handles nvCombo.DropDown

        nvCombo_PullDown()
    End Sub

    ''' <summary>
    ''' Lists .BIN files. Only when CheckBox1 and HsRadio are both checked must a name contain
    ''' "_HS_NV" and "_UART.": "X_HS_NV_UART.bin" is listed, but "X_HS_NV_SPI.bin" is not.
    ''' </summary>
    Private Sub nvCombo_PullDown()

        nvCombo.Items.Clear()

        If orgFolder.Length > 1 Then
            Dim FName As String
            Dim sf As String
            For Each sf In System.IO.Directory.GetFiles(orgFolder)
                FName = System.IO.Path.GetFileName(sf)
                If UCase(Microsoft.VisualBasic.Right(FName, 4)) = ".BIN" Then
                    If CheckBox1.Checked = True And HsRadio.Checked = True Then
                        If FName.IndexOf("_HS_NV", 0) >= 0 And FName.IndexOf("_UART.", 0) >= 0 Then
                            nvCombo.Items.Add(FName)
                        End If
                    Else
                        nvCombo.Items.Add(FName)
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Any string other than "ENB" or "DIS" changes nothing. Disabling moves focus to DummyButton,
    ''' because a disabled control cannot keep focus.
    ''' </summary>
    Private Sub ButtonEnb(ByVal ENBorDIS As String)

        Select Case ENBorDIS
            Case "ENB"
                mainButton.Enabled = True
                FwSendButton.Enabled = True
                NvSendButton.Enabled = True
                PortCheckButton.Enabled = True
                AutoDetCheck.Enabled = True
                ' Setting Checked from code does not raise Click, so My.Settings.AutoDet is not
                ' updated here.
                AutoDetCheck.Checked = True
                mainButton.Focus()
            Case "DIS"
                mainButton.Enabled = False
                FwSendButton.Enabled = False
                NvSendButton.Enabled = False
                PortCheckButton.Enabled = False
                AutoDetCheck.Enabled = False
                DummyButton.Focus()

        End Select

    End Sub

    Private Sub DispClear()
        TextBox1.Text = ""
        rdNvData.Text = ""
    End Sub


    ''' <summary>
    ''' One handler serves four serial-setting combos. Before F2.InitEnd is set, it only moves
    ''' focus, so filling the combos at startup does not reconfigure the port.
    ''' </summary>
    Private Sub SerPortSet_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SerStop.SelectedIndexChanged, SerPar.SelectedIndexChanged, SerBit.SelectedIndexChanged, SerCom.SelectedIndexChanged

        If F2.InitEnd = True Then
            F2.PortSet()

            ' With ENG set, an open port enables everything. A closed port leaves only
            ' PortCheckButton usable, so the user can retry.
            If F2.SerialPort1.IsOpen = True And ENG = True Then
                DispClear()
                ButtonEnb("ENB")
                mainButton.Focus()
            ElseIf ENG = True Then
                mainButton.Enabled = False
                FwSendButton.Enabled = False
                NvSendButton.Enabled = False
                PortCheckButton.Enabled = True
                AutoDetCheck.Checked = True
                AutoDetCheck.Enabled = False
                DummyButton.Focus()
            End If
        Else
            PortCheckButton.Focus()
        End If

    End Sub

    Private Sub SerCom_DropDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SerCom.DropDown

        SerCom.BackColor = Color.White

    End Sub


    ''' <summary>
    ''' Unlike the other settings, speed changes reach F2.PortSet with no InitEnd check. The
    ''' completion handler relies on this when it assigns SerSpd.SelectedIndex.
    ''' </summary>
    Private Sub SerSpd_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SerSpd.SelectedIndexChanged

        F2.PortSet()
        PortCheckButton.Focus()

    End Sub


    Private Sub PortCheckButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PortCheckButton.Click

        If F2.InitEnd = True Then

            'メッセージ消去
            MessageLabel.ForeColor = Color.FromKnownColor(KnownColor.WindowText)
            MessageLabel.Text = ""
            ' If the index actually changes, this raises SerPortSet_SelectedIndexChanged, and
            ' F2.PortSet runs before the F2 port steps that follow.
            SerCom.SelectedIndex = 0
            SerCom.BackColor = Color.White
            F2.GetUseComNo()
            F2.PortCheck()

            F2.PortSelect()
            F2.dtrOff()
            F2.rtsOff()
            F2.statPortClose()

            IdleSet()
            chkFile()


        End If
    End Sub

    Private Sub DropDownClosed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SerSpd.DropDownClosed, SerStop.DropDownClosed, SerPar.DropDownClosed, SerBit.DropDownClosed, SerCom.DropDownClosed
        PortCheckButton.Focus()

    End Sub

    Private Sub SerPrtOpen()
        F2.commOpen()
    End Sub

    Private Sub SerPrtClose()

        F2.commClose()

    End Sub



    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As System.EventArgs)

    End Sub


    ''' <summary>
    ''' Writes both files to the current directory, which DoWork's ChDir may have switched to
    ''' orgFolder. The False argument overwrites any existing files.
    ''' </summary>
    Private Sub testFileWrite_Click(sender As System.Object, e As System.EventArgs)
        Dim w As IO.StreamWriter

        w = New IO.StreamWriter("test01.txt", False, System.Text.Encoding.Default)
        w.Write("改行コードなし１")
        w.Write("改行コードなし２")

        w.Close()


        w = New IO.StreamWriter("test02.txt", False, System.Text.Encoding.Default)

        w.WriteLine("改行コード付き１")
        w.WriteLine("改行コード付き２")

        w.Close()


        Console.WriteLine(DateTime.Now)

        ' DateTime.Kind プロパティ
        Console.WriteLine(CInt(DateTime.Now.Kind))

        ' 本日
        Console.WriteLine(DateTime.Today)

        ' 現在の時刻（経過時間）
        Dim dtmNow As DateTime = DateTime.Now
        Dim tsTimeOfDay As TimeSpan = dtmNow.TimeOfDay
        Console.WriteLine(tsTimeOfDay)


    End Sub

    Private Sub DtrButton_Click(sender As System.Object, e As System.EventArgs) Handles DtrButton.Click

        F2.dtrOnOff()

    End Sub

    Private Sub rtsButton_Click(sender As System.Object, e As System.EventArgs) Handles RtsButton.Click
        F2.rtsOnOff()
    End Sub

    Private Sub DsrButton_Click(sender As System.Object, e As System.EventArgs) Handles DsrButton.Click
        F2.DSR_Check()
    End Sub

    Private Sub CtsButton_Click(sender As System.Object, e As System.EventArgs) Handles CtsButton.Click
        F2.CTS_Check()
    End Sub

    ''' <summary>
    ''' A new Byte array already starts at zero, so TestNv.bin is written as 4096 zero bytes.
    ''' FileMode.Create replaces any existing file.
    ''' </summary>
    Private Sub MakeByteFile_Click(sender As System.Object, e As System.EventArgs)

        Dim bw As System.IO.BinaryWriter '書き込み用のオブジェクト

        Dim bData(4095) As Byte

        For n As Integer = 0 To 4095
            bData(n) = 0
        Next

        bw = New System.IO.BinaryWriter(
                New System.IO.FileStream("TestNv.bin", System.IO.FileMode.Create))
        bw.Write(bData)
        bw.Close()

    End Sub

    Private Sub rdNvData_DoubleClick(sender As System.Object, e As System.EventArgs) Handles rdNvData.DoubleClick
        rdNvData.Clear()
    End Sub

    ''' <summary>
    ''' Click fires after Checked has toggled, so the saved value is the new state.
    ''' </summary>
    Private Sub FwOnlyCheck_Click(sender As System.Object, e As System.EventArgs) Handles FwOnlyCheck.Click
        My.Settings.FwOnly = FwOnlyCheck.Checked
    End Sub

    Private Sub AutoDetCheck_Click(sender As System.Object, e As System.EventArgs) Handles AutoDetCheck.Click
        My.Settings.AutoDet = AutoDetCheck.Checked
    End Sub

    ''' <summary>
    ''' IdCheckBox follows IncrCheckBox in both directions.
    ''' </summary>
    Private Sub IncrCheckBox_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles IncrCheckBox.CheckedChanged

        If IncrCheckBox.Checked = True Then
            IdCheckBox.Checked = True
        Else
            IdCheckBox.Checked = False
        End If

    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs)

        ' Reads the text as hex, adds 1, and left-pads to 10 hex digits. For example, "00000000FF"
        ' gives 255 + 1 = 256, Hex gives "100", and Right keeps "0000000100".
        IdTextBox.Text = Microsoft.VisualBasic.Right("000000000" & Microsoft.VisualBasic.Hex(Microsoft.VisualBasic.Val("&h" & IdTextBox.Text) + 1), 10)

    End Sub

End Class
