' Startup for the main form. Load fills the option lists with their switch text, sets the hex
' address and length pairs for the NV areas, puts the window in its compact layout, creates Form2
' and sets State to "IDLE". Shown then reads the saved settings into ENG, PORTWrite and the
' file-name fields, and calls Myset, IdleSet and chkFile in that order. Myset and chkFile both
' branch on those fields, so the settings must be read first. GetExeAppPath gives the base folder
' under which orgFolder, its Data folder and the LOG folder sit.
Imports System.IO
Imports System.IO.Ports
Imports System.Threading

Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    Private Sub Form1_Invalidated(sender As Object, e As System.Windows.Forms.InvalidateEventArgs) Handles Me.Invalidated

    End Sub

    Private Sub Form1_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' Form2 is given this form in its constructor. F2.pInit is only called at the end of Load,
        ' after every list and field has been set.
        F2 = New Form2(Me)

        ' Each list holds its full switch text. Where the first entry is blank, choosing it
        ' selects no switch at all.
        Xtal.Items.Add("/F=10")
        Xtal.Items.Add("/F=20")
        Xtal.SelectedIndex = 0


        Target.Items.Add("SC14428")
        Target.Items.Add("SC14428 EXT FLASH")
        Target.Items.Add("SC1443X")
        Target.Items.Add("SC1443X EXT FLASH")
        Target.Items.Add("SC14480")
        Target.Items.Add("SC14450 EXT FLASH")
        Target.Items.Add("SC14441 QSPI FLASH")
        Target.Items.Add("SC14452 SPI FLASH")
        Target.Items.Add("SC14450 SPI FLASH")


        ' Index 4 is "SC14480", the fifth entry added above.
        Target.SelectedIndex = 4

        Baudrate.Items.Add("9600")
        Baudrate.Items.Add("19200")
        Baudrate.Items.Add("57600")
        Baudrate.Items.Add("115200")
        Baudrate.Items.Add("230400")

        ' Index 4 is "230400".
        Baudrate.SelectedIndex = 4

        UpdateSector.Items.Add("Update whole flash:Chip Erase")
        UpdateSector.Items.Add("Update only sectors containing data")
        UpdateSector.Items.Add("---")
        UpdateSector.Items.Add("Update only sectors containing data (PC START)")
        UpdateSector.SelectedIndex = 0

        NVSTAT.Items.Add("")
        NVSTAT.Items.Add("/NVSTAT=007FE000")
        NVSTAT.Items.Add("/NVSTAT=00002000")
        NVSTAT.SelectedIndex = 1


        NVBNUM.Items.Add("")
        NVBNUM.Items.Add("/NVBNUM=1")
        NVBNUM.Items.Add("/NVBNUM=2")
        NVBNUM.Items.Add("/NVBNUM=3")
        NVBNUM.Items.Add("/NVBNUM=4")
        NVBNUM.SelectedIndex = 2

        NV2_STAT.Items.Add("")
        NV2_STAT.Items.Add("/NV2_STAT=00690000")
        NV2_STAT.SelectedIndex = 1

        NV2_BNUM.Items.Add("")
        NV2_BNUM.Items.Add("/NV2_BNUM=1")
        NV2_BNUM.Items.Add("/NV2_BNUM=2")
        NV2_BNUM.Items.Add("/NV2_BNUM=3")
        NV2_BNUM.Items.Add("/NV2_BNUM=4")
        NV2_BNUM.SelectedIndex = 2


        DebugLog.Items.Add("")
        DebugLog.Items.Add("/DEBUG=1")
        DebugLog.SelectedIndex = 1

        ' These assignments override the ones above. UpdateSector moves from 0 to 1 ("Update only
        ' sectors containing data"). NVSTAT, NVBNUM, NV2_STAT and NV2_BNUM drop back to their
        ' blank entry at index 0. Xtal, Target, Baudrate and DebugLog keep the values they already
        ' had.
        Xtal.SelectedIndex = 0
        Target.SelectedIndex = 4
        Baudrate.SelectedIndex = 4
        UpdateSector.SelectedIndex = 1
        NVSTAT.SelectedIndex = 0
        NVBNUM.SelectedIndex = 0
        NV2_STAT.SelectedIndex = 0
        NV2_BNUM.SelectedIndex = 0
        DebugLog.SelectedIndex = 1

        'initialA0settings
        orgFolder = GetExeAppPath() & "\Data\"

        ' The nvVER, nvADJ, nvREG, nvID and nvOther constants are used as indexes into these
        ' arrays. Slot 0 is cleared.
        nvAddr(0) = ""
        rcvLeng(0) = ""

        ' The address and length pairs are hex and sit back to back: nvOther covers A0000000 plus
        ' 0x10, ending at nvVER (A0000010). nvVER plus 4 ends at nvID (A0000014), nvID plus 5 ends
        ' at nvADJ (A0000019), and nvADJ plus 0x19 (25) ends at nvREG (A0000032). Changing one
        ' length moves the neighbouring boundary.
        nvAddr(nvVER) = "A0000010"
        rcvLeng(nvVER) = "04"

        nvAddr(nvADJ) = "A0000019"
        rcvLeng(nvADJ) = "19"

        nvAddr(nvREG) = "A0000032"
        ' 0x32 plus 0x1C (28) ends the nvREG range at A000004E.
        rcvLeng(nvREG) = "1C"

        nvAddr(nvID) = "A0000014"
        rcvLeng(nvID) = "05"

        nvAddr(nvOther) = "A0000000"
        rcvLeng(nvOther) = "10"

        ' Same compact layout that Myset applies in the non-ENG branch, except that GroupBox1 is
        ' 91 high here and 94 there.
        Me.Size = New System.Drawing.Size(295, 356)
        Me.MaximizedBounds = New Rectangle(100, 100, 295, 356)
        GroupBox1.Size = New System.Drawing.Size(268, 91)
        GroupBox1.Location = New System.Drawing.Point(11, 224)
        GroupBox2.Visible = False

        Label5.Visible = False
        RfIdLabel.Visible = False

        ProgressTimer.Enabled = False

        Timer2.Enabled = False
        ' The 200 ms interval is set now, but Timer2 stays disabled.
        Timer2.Interval = 200

        State = "IDLE"
        F2.pInit()


    End Sub
    Private Sub Form1_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown


        ' These values are read here rather than in Load, and Myset and chkFile below both depend
        ' on them.
        ENG = My.Settings.Eng
        PORTWrite = My.Settings.PortWrite

        FwOnlySet = My.Settings.FwOnlySet

        FwFileSet = My.Settings.FwFileSet
        NvFileSet = My.Settings.NvFileSet
        Myset()
        IdleSet()

        chkFile()
        ' NvKeep is checked whatever chkFile found.
        NvKeep.Checked = True


    End Sub

    ''' <summary>
    ''' Creates the LOG folder if needed. When ENG is False, it checks that the FW file exists and,
    ''' when PORTWrite is set, the NV file too. A missing file shows a red message, disables the
    ''' three send buttons, leaves PortCheckButton enabled and returns before the port is checked.
    ''' ENG mode skips both file checks.
    ''' </summary>
    Private Sub chkFile()

        If Not System.IO.Directory.Exists(orgFolder & "LOG") Then
            System.IO.Directory.CreateDirectory(orgFolder & "LOG")
        End If
        Log1.Checked = True
        If ENG = False Then

            If (System.IO.File.Exists(orgFolder & FwFileSet) = False) Then
                MessageLabel.Font = New Font("Arial", 18)
                MessageLabel.ForeColor = Color.Red
                MessageLabel.Text = "FW File not found"
                mainButton.Enabled = False
                FwSendButton.Enabled = False
                NvSendButton.Enabled = False
                PortCheckButton.Enabled = True
                AutoDetCheck.Enabled = False
                DummyButton.Focus()
                Exit Sub
            End If

            If PORTWrite = True Then
                ' The NV file is required only when PORTWrite is set, which is also when Myset
                ' picks the handset radio.
                If (System.IO.File.Exists(orgFolder & NvFileSet) = False) Then
                    MessageLabel.Font = New Font("Arial", 18)
                    MessageLabel.ForeColor = Color.Red
                    MessageLabel.Text = "NV File not found"
                    mainButton.Enabled = False
                    FwSendButton.Enabled = False
                    NvSendButton.Enabled = False
                    PortCheckButton.Enabled = True
                    DummyButton.Focus()
                    Exit Sub
                End If
            End If

        End If


        ' SerCom index 0 is treated as "no usable port". A nonzero Over16 is shown in the message
        ' instead of the cable text.
        If SerCom.SelectedIndex = 0 Then
            MessageLabel.ForeColor = Color.Red
            If Over16 = 0 Then
                MessageLabel.Font = New Font("Arial", 16)
                MessageLabel.Text = "Update cable not found"
            Else
                MessageLabel.Font = New Font("Arial", 18)
                MessageLabel.Text = "Over 16.  ComPort " & (Over16)
            End If
            mainButton.Enabled = False
            FwSendButton.Enabled = False
            NvSendButton.Enabled = False
            PortCheckButton.Enabled = True
            ' Only this branch forces AutoDetCheck on before disabling it. The missing-FW branch
            ' disables it without changing Checked, and the missing-NV branch leaves it enabled.
            AutoDetCheck.Checked = True
            AutoDetCheck.Enabled = False
            DummyButton.Focus()
        Else
            DispClear()
            ButtonEnb("ENB")
            mainButton.Focus()
        End If

    End Sub
    ''' <summary>
    ''' Clears the progress bars, ResendCount and the display fields, then sets the prompt from the
    ''' selected radio. If neither radio is checked, the earlier message text stays, but in
    ''' WindowText colour.
    ''' </summary>
    Sub IdleSet()


        ProgressBar1.Value = 0

        ProgressBar2.Value = 0
        ResendCount = 0
        orgTypTextBox.Text = ""
        orgSwTextBox.Text = ""
        orgNvTextBox.Text = ""
        UsEuTextBox.Text = ""
        RfIdLabel.Text = ""
        orgMdlTextBox.Text = ""
        MessageLabel.ForeColor = Color.FromKnownColor(KnownColor.WindowText)

        If HsRadio.Checked Then
            MessageLabel.Font = New Font("Arial", 11)
            MessageLabel.Text = "Remove battery and connect handset"
        ElseIf RptRadio.Checked Then
            MessageLabel.Font = New Font("Arial", 9.5)
            MessageLabel.Text = "Remove AC adapter and connect repeater"
        End If
        mainButton.Font = New Font("Arial", 30)
        mainButton.Text = "Start"
        State = "IDLE"

    End Sub
    ''' <summary>
    ''' ENG selects the large layout and restores the user's saved choices. Otherwise the compact
    ''' layout is used, the title comes from the settings, and the ID, checkbox and nation values
    ''' are fixed.
    ''' </summary>
    Private Sub Myset()

        If ENG = True Then

            Me.Size = New System.Drawing.Size(698, 730)
            Me.MaximizedBounds = New Rectangle(50, 50, 698, 730)

            GroupBox1.Location = New System.Drawing.Point(12, 292)
            GroupBox1.Size = New System.Drawing.Size(268, 200)
            GroupBox2.Visible = True
            Label5.Visible = True
            RfIdLabel.Visible = True

            FwFileName.Enabled = True
            NvFileName.Enabled = True
            ' In ENG mode HsRadio follows the PortWrite setting. RptRadio is not set directly.
            HsRadio.Checked = My.Settings.PortWrite
            FwOnlyCheck.Checked = My.Settings.FwOnly
            AutoDetCheck.Checked = My.Settings.AutoDet
            IdTextBox.Text = My.Settings.startIPUI

            ' The list must be filled before an index is set from the settings. If the saved index
            ' is out of range, the fallback selects 0. If the list is empty, that fallback also
            ' fails and is swallowed, leaving nothing selected.
            fwCombo_PullDown()
            Try
                fwCombo.SelectedIndex = My.Settings.FwIndex
            Catch ex As Exception
                Try
                    fwCombo.SelectedIndex = 0
                Catch ex1 As Exception

                End Try
            End Try
            ' Same fill-then-select fallback as the FW list, using the NvIndex setting.
            nvCombo_PullDown()
            Try
                nvCombo.SelectedIndex = My.Settings.NvIndex
            Catch ex As Exception
                Try
                    nvCombo.SelectedIndex = 0
                Catch ex1 As Exception

                End Try
            End Try

        Else
            If PORTWrite Then
                Me.Text = My.Settings.TitlP
                HsRadio.Checked = True
                ' This is equivalent to FwOnlyCheck.Checked = FwOnlySet.
                If FwOnlySet Then
                    FwOnlyCheck.Checked = True
                Else
                    FwOnlyCheck.Checked = False
                End If
            Else
                Me.Text = My.Settings.TitlR
                RptRadio.Checked = True

            End If

            Me.Size = New System.Drawing.Size(295, 356)
            Me.MaximizedBounds = New Rectangle(100, 100, 295, 356)
            GroupBox1.Size = New System.Drawing.Size(268, 94)
            GroupBox1.Location = New System.Drawing.Point(11, 224)
            GroupBox2.Visible = False

            FwFileName.Text = FwFileSet
            NvFileName.Text = NvFileSet

            FwFileName.Enabled = False
            NvFileName.Enabled = False
            Label5.Visible = False
            RfIdLabel.Visible = False
            AutoDetCheck.Checked = True
            IdCheckBox.Checked = False
            IncrCheckBox.Checked = False
            ' A fixed ID of ten "F" characters is set whenever ENG is off, replacing any text
            ' already in IdTextBox.
            IdTextBox.Text = "FFFFFFFFFF"
            Nation0.Checked = True
            AdjCheckBox.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Returns the folder of the entry assembly's file, or "" when there is no entry assembly.
    ''' </summary>
    Public Shared Function GetExeAppPath() As String
        Dim assem As System.Reflection.Assembly = System.Reflection.Assembly.GetEntryAssembly()
        If assem Is Nothing Then
            Return ""
        Else
            Return Path.GetDirectoryName(assem.Location)
        End If
    End Function

End Class
