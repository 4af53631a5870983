''' <summary>
''' Sets up and drives a serial port on behalf of a Form1 window. It fills Form1's port, speed,
''' data-bit, parity and stop-bit combo boxes, finds COM devices with a WMI query, probes COM1 to
''' COM16, colors one label per port, and selects a port. pInit runs these steps in order:
''' GetUseComNo fills the GetPort table, PortCheck adds open and RTS/CTS results, and PortSelect
''' reads the table. InitEnd keeps PortSet idle until that order is done. Later calls open and close
''' SerialPort1, switch DTR and RTS, mirror DSR and CTS onto Form1's buttons, and send a fixed frame
''' whose reply Form1 reads one second later through Timer2.
''' </summary>
Public Class Form2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' F1 is the Form1 passed to the constructor and is used for combo boxes, buttons and messages,
    ''' while FM1 and FG1 are read from My.Forms.Form1 when the fields initialize and are used only
    ''' for the name-based label and text box lookups.
    ''' </summary>
    Private F1 As Form1                                      ''# Form1での定義をForm2で使うため
    Private FM1 As Form = My.Forms.Form1
    Private FG1 As Control = My.Forms.Form1.GroupBox1
    Public HexUart As String
    Public TxtUart As String
    Public InitEnd As Boolean = False
    Public PortMode As Integer
    Public PortModeExit As Integer = 0
    Public PortCheckMode As Integer = 1
    Public PortSetMode As Integer = 2
    ''' <summary>
    ''' Untyped; holds today's date as text with "/" removed, so GetUseComNo appends to one log file
    ''' per day; the exact text follows the current culture's date format.
    ''' </summary>
    Public GetDayTime
    ''' <summary>
    ''' One row per COM1..COM16 (row = number - 1); column 0 = reported by WMI, 1 = device name
    ''' contains "Silicon", 2 = opened in PortCheck, 3 = CTS followed RTS high then low.
    ''' </summary>
    Private GetPort(15, 3) As Boolean
    Private defPort1 As Boolean
    Private defPort2 As Boolean

    Public Sub New(ByVal mainForm As Form1)                                  ''# Form1から呼ばれるので、FormのNewを再定義
        InitializeComponent()                                                ''# Formを作成
        '' ''# フィールドの初期化を追加する場合、この下に記述する
        F1 = mainForm                                                        ''# Form1の識別。
    End Sub

    Public Sub DataSend1()
        ' シリアルポート内のバッファをクリアする
        Dim sp As System.IO.Ports.SerialPort = SerialPort1
        ' Both buffers are emptied first so leftover bytes cannot mix with the reply that
        ' Timer2_Tick later has Form1 read.
        sp.DiscardInBuffer()
        sp.DiscardOutBuffer()
        ' ストリームにデータを出力する
        Dim b(12) As Byte
        ' All 13 bytes, indices 0 to 12, go out as one fixed frame.
        b(0) = &HAA                     'ヘッダー1
        b(1) = &H55                     'ヘッダー2
        b(2) = &H11                     '容量
        b(3) = &H08                     'コマンド1
        b(4) = &H14                     'コマンド2
        b(5) = &H06                     '長さ
        b(6) = &H2A                     '
        b(7) = &H39                     'キー１
        b(8) = &H39                     'キー２
        b(9) = &H39                     'キー３
        b(10) = &H39                    'キー４
        b(11) = &H0A                    '
        b(12) = &H32                    'チェックサム
        ' SerialPort.Write throws InvalidOperationException if the port is not open, so PortSet or
        ' commOpen must have opened it first.
        SerialPort1.Write(b, 0, b.Length)
        ' Timer2 runs at 1000 ms (set in Form2_Load) and disables itself on its first tick, so
        ' each send triggers exactly one read about a second later.
        Timer2.Enabled = True
    End Sub
    Public Sub pInit()
        ''' 初期化処理

        '' コンボボックスの初期化
        F1.SerCom.Items.Clear()                                   ''コンボボックス内を空に
        ' Index 0 is the "no port" entry, so combo index N is COMN; PortSelect sets GetR + 1 and
        ' PortSet treats index 0 as close.
        F1.SerCom.Items.Add(" --- ")                              ''コンボボックス内に" --- "を追加
        Dim R As Integer
        For R = 1 To 16
            ' Left(R & " ", 2) pads one-digit numbers, giving "COM1 " for R = 1 and "COM16" for R
            ' = 16; PortSet trims the text before using it as a port name.
            F1.SerCom.Items.Add("COM" & Strings.Left(R.ToString & " ", 2))           ''コンボボックス内に"COM???"を追加
        Next R
        F1.SerCom.SelectedIndex = 0                                          ''コンボボックス内のNo0項目を表示

        ''SerSpd
        F1.SerSpd.Items.Add("2400")
        F1.SerSpd.Items.Add("4800")
        F1.SerSpd.Items.Add("9600")
        F1.SerSpd.Items.Add("19200")
        F1.SerSpd.Items.Add("38400")
        F1.SerSpd.Items.Add("57600")
        F1.SerSpd.Items.Add("115200")
        ' Unlike SerCom, the speed list is appended without clearing, so index 2 is "9600" only on
        ' the first call.
        F1.SerSpd.SelectedIndex = 2

        ''SerBit
        F1.SerBit.Items.Add("8")
        F1.SerBit.SelectedIndex = 0

        ''SerPar
        F1.SerPar.Items.Add("None")
        ' PortSet casts this index straight to IO.Ports.Parity, so index 0 must stay Parity.None.
        F1.SerPar.SelectedIndex = 0

        ''SerStop
        F1.SerStop.Items.Add("0")
        F1.SerStop.Items.Add("1")
        ' PortSet casts this index to IO.Ports.StopBits, where "0" maps to None and "1" to One;
        ' index 1 gives one stop bit.
        F1.SerStop.SelectedIndex = 1

        ' Order matters: GetUseComNo clears and fills columns 0 and 1, PortCheck fills 2 and 3,
        ' and PortSelect needs all four.
        Call GetUseComNo()
        Call PortCheck()

        ' Set before PortSelect, so any PortSet run from the selection change below or later does
        ' its work instead of returning early.
        InitEnd = True                                                      ''Form1_LoadからPortSelectが呼ばれたときに
        ''間接的に呼ばれるPortSetを無効にできるようにする
        Call PortSelect()

        Call dtrOff()

        ' statPortClose repaints all four status buttons as "Close" after dtrOff, whatever state
        ' the port is left in.
        Call statPortClose()
    End Sub
    Public Sub GetUseComNo()

        Dim Reject As String
        Dim GetNo As Integer
        Dim GetName As String
        Dim GetSili As Integer
        Dim Counting As Integer

        ' Re-dimensioning resets every cell to False, so each scan starts from an empty table and
        ' earlier results do not survive.
        ReDim GetPort(15, 3)

        ''# IO Log File Open ''' Unicode / Shift JIS
        GetDayTime = Replace(Today, "/", "")
        ' Opened in append mode with the system default ANSI encoding; the LOG folder under
        ' F1.orgFolder must already exist or the constructor throws.
        Dim sw As New System.IO.StreamWriter(F1.orgFolder & "LOG\" & "Port" & GetDayTime & ".log", True, System.Text.Encoding.Default)
        sw.WriteLine(Date.Now)   ''FileHead

        Dim GetSerial
        Dim GetSerialSet
        Dim getCount As Integer
        Dim GetPortNoAry() As Integer
        Dim GetPortNameAry() As String
        Dim SerialName As String
        Dim PortsId As String = "."
        Dim objWMIService As Object
        ' "." selects the local machine's root\cimv2 namespace.
        objWMIService = GetObject("winmgmts:\\" & PortsId & "\root\cimv2")

        ' Takes Plug and Play entities of one fixed device class whose Name matches the LIKE
        ' pattern "%(COM%)", that is, names containing "(COM" and ending in ")".
        GetSerialSet = objWMIService.ExecQuery _
                        ("Select * from Win32_PNPEntity Where " _
                         & "(ClassGuid = '{4D36E978-E325-11CE-BFC1-08002BE10318}') and " _
                         & "(Name like '%(COM%)')")

        ''# Serial USB Cable 接続なしの場合処理をして抜ける
        If GetSerialSet.Count < 1 Then
            ' With no devices the GetPort table stays all False, so PortCheck can only mark opens
            ' and PortSelect falls back to index 0.
            F1.MessageLabel.ForeColor = Color.Red
            F1.MessageLabel.Text = "Update cable not found"
            F1.SerCom.SelectedIndex = 0
            sw.WriteLine("SerialSet Count = " & GetSerialSet.Count)
            sw.Close()
            Exit Sub
        Else
            sw.WriteLine("SerialSet Count = " & GetSerialSet.Count)
        End If
        sw.WriteLine()

        getCount = GetSerialSet.Count
        ReDim GetPortNoAry(getCount - 1)
        ReDim GetPortNameAry(getCount - 1)
        Reject = ""
        F1.TextBox1.Text = ""
        F1.Refresh()
        Counting = 0
        ' Reset before the loop; a Silicon device numbered above 16 overwrites it, so the last
        ' such device in the loop wins.
        F1.Over16 = 0

        For Each GetSerial In GetSerialSet
            sw.WriteLine("Serial.Name = " & GetSerial.Name)

            ' ''# Name の取得 
            SerialName = GetSerial.Name.ToString                    ''# Local1

            ' ''# Name からNoとSiliconの情報を取り出す
            GetNo = 0
            ' Reset for each device because ComNameSplt leaves GetNo and GetName unchanged when
            ' "(COM" is absent; GetSili is always assigned.
            GetName = ""
            'GetSili = 1:YES or 0:NO
            ComNameSplt(SerialName, GetNo, GetName, GetSili)

            ''Com No を記録
            If GetNo > 0 And GetNo <= 16 Then
                ''# 使用済みのポートを検査
                GetPort(GetNo - 1, 0) = True
                ' COM1..COM16 map to rows 0..15 (COM3 to row 2); numbers above 16 are recorded
                ' only in Over16 and only for Silicon devices, and 0 is ignored.
                GetPort(GetNo - 1, 1) = (Not (GetSili = 0))
            ElseIf GetNo > 16 And GetSili = 1 Then
                ''Com No>16を記録 GetSili = 1:YES
                F1.Over16 = GetNo
            End If
            Counting += 1
        Next

        sw.WriteLine()
        sw.Close()                                  ''# Log fileをclose
    End Sub
    ''' <summary>
    ''' Serial Setupに記載されているDevice名からCom No. と Siliconの情報を取り出す
    ''' </summary>
    ''' <param name="Getdat">名前のフルネーム</param>
    ''' <param name="GetNo">COMナンバー</param>
    ''' <param name="GetName">フルネームから余分なネーム部分つまり()以降の文字列を除外</param>
    ''' <param name="GetSili">Silicon  = 1:YES / SILON = 0:NO</param>
    ''' <remarks></remarks>
    Private Sub ComNameSplt(ByVal Getdat As String, ByRef GetNo As Integer, ByRef GetName As String, ByRef GetSili As Integer)
        Dim CheckData As Integer
        ''# Silicon chk
        If Getdat.IndexOf("Silicon") >= 0 Then
            GetSili = 1
        Else
            GetSili = 0
        End If
        ''# COM Numver の取得と検査
        CheckData = InStrRev(Getdat, "(COM", , vbTextCompare)
        ' InStrRev finds the last "(COM" without regard to case and returns its 1-based position,
        ' or 0 when absent. For "USB Serial Port (COM12)" it returns 17: the digits after it give
        ' GetNo 12, and the 16 characters before it, trimmed, give GetName "USB Serial Port".
        If CheckData = 1 Then                                                ''# Com No. in GetData変数を取り出す
            ' Keeps only the digits after "(COM"; Val of an empty string is 0, so a name without
            ' digits gives GetNo 0. When the match is at position 1 there is no leading name, so
            ' GetName stays as it was.
            GetNo = Val(New String(Mid(Getdat, CheckData).Where(Function(c) c Like "[0-9]").ToArray))
        ElseIf CheckData > 1 Then                                            ''# ") COM"の後ろにCom No. が有有場合
            ''# Com No. in GetData変数を取り出す
            GetNo = Val(New String(Mid(Getdat, CheckData).Where(Function(c) c Like "[0-9]").ToArray))
            ''# ") COM"の前にGetName を取り出す
            GetName = Trim(Strings.Left(Getdat, CheckData - 1))
            ') 部分を除去する
            GetName = Trim(GetName.TrimEnd("("c))
        End If
    End Sub
    Public Sub PortCheck()
        Dim R, Index As Integer

        ''Port Closeを灰色表示にしておく
        For R = 1 To 16
            ' All sixteen labels start dark gray; the loop below recolors each one by the outcome
            ' for its port.
            LabelRef(R).BackColor = Color.DarkGray
        Next R

        Dim SerName As String
        SerName = F1.SerCom.SelectedItem
        Try
            ' Closed first because a SerialPort's PortName cannot be changed while it is open.
            SerialPort1.Close()
        Catch ex As Exception
        End Try

        For Index = 1 To 16
            Try
                SerialPort1.PortName = "COM" & Index.ToString
                SerialPort1.Open()
                GetPort(Index - 1, 2) = True                ''# Serial Portのオープンが出来、使用中ではない確認ができた
                F1.RadioButton1.Checked = True

                ''# CTS確認
                SerialPort1.RtsEnable = True                'RTSをHighに
                ' RTS/CTS check: CTS must be high with RTS raised, then low with RTS lowered, so
                ' only a CTS that follows RTS both ways sets column 3. Aqua marks a pass on a
                ' Silicon device, LightSkyBlue a pass on another device, and AliceBlue an open
                ' port that failed the check.
                If SerialPort1.CtsHolding = True Then    'CTSがHighを確認
                    SerialPort1.RtsEnable = False           'RTSをLowに
                    If SerialPort1.CtsHolding = False Then    'CTSがLowを確認
                        GetPort(Index - 1, 3) = True        ''# Port chk はすべて完了
                        If GetPort(Index - 1, 1) = True Then    'Sili = YES
                            LabelRef(Index).BackColor = Color.Aqua
                        Else 'Sili = NO
                            LabelRef(Index).BackColor = Color.LightSkyBlue
                        End If
                    Else
                        LabelRef(Index).BackColor = Color.AliceBlue
                    End If
                Else
                    LabelRef(Index).BackColor = Color.AliceBlue
                End If
            Catch ex As InvalidOperationException
                ' Failure colors by exception type: DarkGreen for InvalidOperationException,
                ' DeepPink for access denied (port held by another process), Gray for IOException,
                ' and DarkGray for anything else.
                LabelRef(Index).BackColor = Color.DarkGreen
            Catch ex As UnauthorizedAccessException
                LabelRef(Index).BackColor = Color.DeepPink
            Catch ex As IO.IOException
                LabelRef(Index).BackColor = Color.Gray
            Catch ex As Exception
                LabelRef(Index).BackColor = Color.DarkGray
            End Try
            ' Runs after every attempt, so the loop ends with SerialPort1 closed and RadioButton1
            ' unchecked.
            commClose()
        Next Index
        ' ''# UM Portclose
        If defPort1 = True Then
        End If
    End Sub
    Public Sub PortSelect()                                                  ''#  PORT設定
        ''# COM全てOKのとき抜ける
        ' ''# Sili == YES の時もぬけ
        Dim GetR As Integer
        ' The first pass needs all four columns, including Silicon, and the lowest such port wins.
        ' If COM5 passes everything except Silicon and COM7 passes everything, COM7 is selected at
        ' index 7.
        For GetR = 0 To 15
            If GetPort(GetR, 0) = True And GetPort(GetR, 1) = True And GetPort(GetR, 2) = True And GetPort(GetR, 3) = True Then
                F1.SerCom.SelectedIndex = GetR + 1
                Exit Sub
            End If
        Next

        ' ''# UM Portclose which is Sili = NO  so Port num is not changed.
        For GetR = 0 To 15
            ' The second pass drops the Silicon requirement; if neither pass matches, the " --- "
            ' entry is selected.
            If GetPort(GetR, 0) = True And GetPort(GetR, 2) = True And GetPort(GetR, 3) = True Then
                F1.SerCom.SelectedIndex = GetR + 1
                Exit Sub
            End If
        Next
        F1.SerCom.SelectedIndex = 0
    End Sub
    Public Sub PortSet()                                                  ''#  PORT設定
        'Form2でInit時で無くてもPortSet()が呼ばれるが、
        'InitEndがFalseの間はPortSetを実行しない
        If InitEnd = False Then
            Exit Sub
        End If
        ' Index 0 is the " --- " entry, so choosing it just closes the port.
        If (F1.SerCom.SelectedIndex = 0) Then                ' "----"が選択された時
            Call commClose()
            Exit Sub
        End If
        Try
            Call commClose()
            SerialPort1.PortName = Trim(F1.SerCom.Text)                       ' ポート名を取得
            ' The text goes through CDec and then ToInt32, so a speed that is not a number raises
            ' an exception that the Catch below reports.
            SerialPort1.BaudRate = Convert.ToInt32(CDec(F1.SerSpd.Text))      ' ボーレートを取得
            SerialPort1.DataBits = Convert.ToInt32(CDec(F1.SerBit.Text))    ' データ長を取得
            SerialPort1.Parity = CType(F1.SerPar.SelectedIndex, IO.Ports.Parity)          ' パリティを取得
            SerialPort1.StopBits = CType(F1.SerStop.SelectedIndex, IO.Ports.StopBits)     ' ストップビットを取得
            ' 接続がすでに開かれていればエラーを表示する
            If (SerialPort1.IsOpen) Then
                Call commClose()
                Call statPortClose()
                F1.SerCom.BackColor = Color.LightGray
                MessageBox.Show("すでに" & SerialPort1.PortName & "は接続されています。", _
                                 "エラー", _
                                 MessageBoxButtons.OK, _
                                 MessageBoxIcon.Hand)
            End If
            ' シリアルポートを開く
            SerialPort1.Open()
            ' RadioButton1 shows that the port is open; commClose clears it on the failure path.
            F1.RadioButton1.Checked = True
            ' The DTR and RTS buttons mirror whatever DtrEnable and RtsEnable values the port
            ' object holds at this point.
            If SerialPort1.DtrEnable = False Then
                F1.DtrButton.BackColor = Color.Gray
                F1.DtrButton.Text = "DTR OFF"
            Else
                F1.DtrButton.BackColor = Color.Aqua
                F1.DtrButton.Text = "DTR ON"
            End If
            If (SerialPort1.RtsEnable) = False Then
                F1.RtsButton.BackColor = Color.Gray
                F1.RtsButton.Text = "RTS OFF"
            Else
                F1.RtsButton.BackColor = Color.Aqua
                F1.RtsButton.Text = "Rts ON"
            End If
            Call DSR_Check()
            Call CTS_Check()
        Catch ex As Exception
            ' シリアルポートを開く際にエラーが発生した場合
            Call commClose()
            Call statPortClose()
            ' On any failure the port is closed, all status buttons show "Close", and the port
            ' combo is grayed.
            F1.SerCom.BackColor = Color.LightGray
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Hand)
        End Try
    End Sub
    Public Sub statPortClose()
        '' ポートを閉じたときのラベル等設定
        F1.DtrButton.BackColor = Color.DarkGray         ' DTRボタン色設定
        F1.DtrButton.Text = "DTR Close"                 ' DTRボタンテキスト設定
        F1.RtsButton.BackColor = Color.DarkGray         ' RTSボタン色設定
        F1.RtsButton.Text = "RTS Close"                 ' RTSボタンテキスト設定
        F1.DsrButton.BackColor = Color.DarkGray         ' DSRボタン色設定
        F1.DsrButton.Text = "Dsr Close"                 ' DSRボタンテキスト設定
        F1.CtsButton.BackColor = Color.DarkGray         ' CTSボタン色設定
        F1.CtsButton.Text = "Cts Close"                 ' CTSボタンテキスト設定
    End Sub
    ' 引数indexからComLabelのLabelを返す
    Private Function LabelRef(ByVal index As Integer) As Label
        ' Looks up "ComLabel1".."ComLabel16" by key among GroupBox1's direct children, so each
        ' label must sit directly in that group box.
        LabelRef = CType(FG1.Controls("ComLabel" & index.ToString), Label)
    End Function
    Private Sub Form2_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Form2起動時初期設定
        Timer1.Enabled = False
        Timer2.Enabled = False

        ' Timers start disabled; DataSend1 turns Timer2 on when a frame is sent.
        Timer1.Interval = 10        ''# 応答確認のintervalは10ms
        Timer2.Interval = 1000      ''# binary mode check count timer
    End Sub
    ''' <summary>
    ''' The radio button is checked before Open and unchecked if Open throws, so it ends up showing
    ''' whether the open succeeded.
    ''' </summary>
    Public Sub commOpen()                           ''' 通信OPEN
        Try
            F1.RadioButton1.Checked = True
            SerialPort1.Open()
        Catch ex As Exception
            F1.RadioButton1.Checked = False
        End Try
    End Sub
    ''' <summary>
    ''' Mirrors commOpen: the radio button is unchecked before Close and rechecked only if Close
    ''' throws.
    ''' </summary>
    Public Sub commClose()                          ''' 通信CLOSE
        Try
            F1.RadioButton1.Checked = False
            SerialPort1.Close()
        Catch ex As Exception
            F1.RadioButton1.Checked = True
        End Try
    End Sub
    ''' <summary>
    ''' On a closed port nothing happens and the DTR button keeps its current text.
    ''' </summary>
    Public Sub dtrOnOff()                           ''' 通信 DTR=OnOff
        If SerialPort1.IsOpen Then                      ''# ポートが開かれていれば
            If SerialPort1.DtrEnable = False Then
                Call dtrOn()
            Else
                Call dtrOff()
            End If
        Else
        End If
    End Sub
    ''' <summary>
    ''' The DTR button changes only when the port is open, but DSR and CTS are refreshed either way,
    ''' so a closed port shows "Close" on both.
    ''' </summary>
    Public Sub dtrOn()                              ''' 通信 DTR=On
        If SerialPort1.IsOpen Then
            SerialPort1.DtrEnable = True
            F1.DtrButton.BackColor = Color.Aqua
            F1.DtrButton.Text = "DTR ON"
        End If
        Call DSR_Check()
        Call CTS_Check()
    End Sub
    Public Sub dtrOff()                             ''' 通信 DTR=0ff
        If SerialPort1.IsOpen Then
            SerialPort1.DtrEnable = False
            F1.DtrButton.BackColor = Color.Gray
            F1.DtrButton.Text = "DTR OFF"
        End If
        Call DSR_Check()
        Call CTS_Check()
    End Sub
    Public Sub rtsOnOff()                           ''' 通信 RTS=OnOff
        If SerialPort1.IsOpen Then                      ''# ポートが開かれていれば
            If SerialPort1.RtsEnable = False Then
                Call rtsOn()
            Else
                Call rtsOff()
            End If
        Else
        End If
    End Sub
    ''' <summary>
    ''' Same pattern as dtrOn: RTS changes only on an open port, followed by an unconditional
    ''' DSR/CTS refresh.
    ''' </summary>
    Public Sub rtsOn()                              ''' 通信 RTS=On
        If SerialPort1.IsOpen Then
            SerialPort1.RtsEnable = True
            F1.RtsButton.BackColor = Color.Aqua
            F1.RtsButton.Text = "RTS ON"
        End If
        Call DSR_Check()
        Call CTS_Check()
    End Sub
    Public Sub rtsOff()                             ''' 通信 RTS=Off
        If SerialPort1.IsOpen Then
            SerialPort1.RtsEnable = False
            F1.RtsButton.BackColor = Color.Gray
            F1.RtsButton.Text = "RTS OFF"
        End If
        Call DSR_Check()
        Call CTS_Check()
    End Sub
    ''' <summary>
    ''' Three display states, as for all four buttons: DarkGray "Close" when the port is shut, Gray
    ''' when the line is low, and Aqua when it is high.
    ''' </summary>
    Public Sub DSR_Check()                           ''' 通信 DSR=チェック
        If SerialPort1.IsOpen Then
            If SerialPort1.DsrHolding = False Then
                F1.DsrButton.BackColor = Color.Gray
                F1.DsrButton.Text = "Dsr False"
            Else
                F1.DsrButton.BackColor = Color.Aqua
                F1.DsrButton.Text = "Dsr True"
            End If
        Else
            F1.DsrButton.BackColor = Color.DarkGray
            F1.DsrButton.Text = "Dsr Close"
        End If
    End Sub
    Public Sub CTS_Check()                           ''' 通信 CTS=チェック
        If SerialPort1.IsOpen Then
            If SerialPort1.CtsHolding = False Then
                F1.CtsButton.BackColor = Color.Gray
                F1.CtsButton.Text = "Cts False"
            Else
                F1.CtsButton.BackColor = Color.Aqua
                F1.CtsButton.Text = "Cts True"
            End If
        Else
            F1.CtsButton.BackColor = Color.DarkGray
            F1.CtsButton.Text = "Cts Close"
        End If
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    ''' <summary>
    ''' Sets TextBoxA1..TextBoxA3, found among Form1's top-level controls, to "OK " and colors
    ''' Com1Label..Com3Label in GroupBox1 aqua.
    ''' </summary>
    Public Sub pText()
        Dim R As Integer
        For R = 1 To 3
            TextBoxRef(R).Text = "OK "
            LabelBoxRef(R).BackColor = Color.Aqua
        Next R
    End Sub
    ' 引数indexからContolをLabelオブジェクトで返す
    Private Function LabelBoxRef(ByVal index As Integer) As Label
        LabelBoxRef = CType(FG1.Controls("Com" & index.ToString & "Label"), Label)
    End Function
    ' 引数indexからTextBoxオブジェクトで返す
    Private Function TextBoxRef(ByVal index As Integer) As TextBox
        TextBoxRef = CType(FM1.Controls("TextBoxA" & index.ToString), TextBox)
    End Function
    ''' <summary>
    ''' Reads through Form1 once and then stops the timer, giving one read per DataSend1 call.
    ''' </summary>
    Public Sub Timer2_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer2.Tick
        F1.ReadReceivedData()
        Timer2.Enabled = False
    End Sub

End Class
