' Declares the controls of the main window, together with the class-level state that the form's
' handlers share. The controls are WithEvents fields, including three Windows Forms timers and a
' BackgroundWorker. Dispose releases the designer's component container and then always hands off
' to the base Form. flashArgs is an Object array addressed through the named index fields Fdir to
' FL7OpText. nvAddr and rcvLeng are parallel String arrays addressed by nvVER to nvOther. The
' constructor calls InitializeComponent before doing anything else.
Imports System.ComponentModel
Imports System.Threading

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose run even if disposing the container throws, so the
        ' form's own handle and base resources are still released.
        Try
            ' disposing is False on the finalizer path, where other managed objects must not be
            ' touched. components can also be Nothing when the form was given no container, so
            ' both checks are needed before calling Dispose.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs last so the base Form tears down after the components it may still reference.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Because these are WithEvents fields, Handles clauses bind to whatever object the field
    ''' currently holds. Assigning a new instance moves the handlers to it, and assigning Nothing
    ''' detaches them.
    ''' </summary>
    Friend WithEvents ProgressTimer As System.Windows.Forms.Timer
    ''' <summary>
    ''' BackgroundWorker runs DoWork on a thread-pool thread, so that handler must not touch these
    ''' controls directly. ProgressChanged and RunWorkerCompleted come back on the UI thread when
    ''' the worker is started from it.
    ''' </summary>
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents FL7Op As System.Windows.Forms.TextBox
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents DebugLog As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents NVBNUM As System.Windows.Forms.ComboBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents NV2_STAT As System.Windows.Forms.ComboBox
    Friend WithEvents NV2_BNUM As System.Windows.Forms.ComboBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents NVSTAT As System.Windows.Forms.ComboBox
    Friend WithEvents SerSpd As System.Windows.Forms.ComboBox
    Friend WithEvents SerStop As System.Windows.Forms.ComboBox
    Friend WithEvents SerPar As System.Windows.Forms.ComboBox
    Friend WithEvents UpdateSector As System.Windows.Forms.ComboBox
    Friend WithEvents Baudrate As System.Windows.Forms.ComboBox
    Friend WithEvents SerBit As System.Windows.Forms.ComboBox
    Friend WithEvents SerCom As System.Windows.Forms.ComboBox
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents PortCheckButton As System.Windows.Forms.Button
    Friend WithEvents ComLabel16 As System.Windows.Forms.Label
    Friend WithEvents ComLabel15 As System.Windows.Forms.Label
    Friend WithEvents ComLabel14 As System.Windows.Forms.Label
    Friend WithEvents ComLabel13 As System.Windows.Forms.Label
    Friend WithEvents ComLabel12 As System.Windows.Forms.Label
    Friend WithEvents ComLabel11 As System.Windows.Forms.Label
    Friend WithEvents ComLabel10 As System.Windows.Forms.Label
    Friend WithEvents Target As System.Windows.Forms.ComboBox
    Friend WithEvents ComLabel9 As System.Windows.Forms.Label
    Friend WithEvents ComLabel8 As System.Windows.Forms.Label
    Friend WithEvents ComLabel7 As System.Windows.Forms.Label
    Friend WithEvents Xtal As System.Windows.Forms.ComboBox
    Friend WithEvents ComLabel6 As System.Windows.Forms.Label
    Friend WithEvents ComLabel4 As System.Windows.Forms.Label
    Friend WithEvents ComLabel5 As System.Windows.Forms.Label
    Friend WithEvents NvSendButton As System.Windows.Forms.Button
    Friend WithEvents ComLabel3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ComLabel2 As System.Windows.Forms.Label
    Friend WithEvents ComLabel1 As System.Windows.Forms.Label
    Friend WithEvents FwSendButton As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents NvFileName As System.Windows.Forms.TextBox
    Friend WithEvents FwFileName As System.Windows.Forms.TextBox
    Friend WithEvents DtrButton As System.Windows.Forms.Button
    Friend WithEvents DsrButton As System.Windows.Forms.Button
    Friend WithEvents RtsButton As System.Windows.Forms.Button
    Friend WithEvents CtsButton As System.Windows.Forms.Button
    Friend WithEvents NvReadButton As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents orgNvTextBox As System.Windows.Forms.TextBox
    Friend WithEvents orgSwTextBox As System.Windows.Forms.TextBox
    Friend WithEvents orgTypTextBox As System.Windows.Forms.TextBox
    Friend WithEvents orgMdlTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents mainButton As System.Windows.Forms.Button
    ''' <summary>
    ''' A Windows Forms timer raises Tick on the UI thread, so a long Tick handler blocks the form.
    ''' The same holds for ProgressTimer and Timer1.
    ''' </summary>
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents rdNvData As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents fwCombo As System.Windows.Forms.ComboBox
    Friend WithEvents nvCombo As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents FwOnlyCheck As System.Windows.Forms.CheckBox
    Friend WithEvents AutoDetCheck As System.Windows.Forms.CheckBox
    Friend WithEvents IdCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents IdTextBox As System.Windows.Forms.TextBox
    Friend WithEvents AdjCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents IncrCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Nation1 As System.Windows.Forms.RadioButton
    Friend WithEvents Nation2 As System.Windows.Forms.RadioButton
    Friend WithEvents Nation0 As System.Windows.Forms.RadioButton
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents USEU As System.Windows.Forms.TextBox
    Friend WithEvents DummyButton As System.Windows.Forms.Button
    Friend WithEvents ProgressBar2 As System.Windows.Forms.ProgressBar
    Friend WithEvents RfIdLabel As System.Windows.Forms.Label
    Friend WithEvents MessageLabel As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents RptRadio As System.Windows.Forms.RadioButton
    Friend WithEvents HsRadio As System.Windows.Forms.RadioButton
    Friend WithEvents BsRadio As System.Windows.Forms.RadioButton
    Friend WithEvents US_HS As System.Windows.Forms.Button
    Friend WithEvents EU_HS As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents UsEuTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TxDevTest As System.Windows.Forms.Button
    Friend WithEvents TxDevAnt As System.Windows.Forms.Button
    Friend WithEvents TxDevSlot As System.Windows.Forms.Button
    Friend WithEvents DialComm1 As System.Windows.Forms.Label
    Friend WithEvents DialComm2 As System.Windows.Forms.Label
    Friend WithEvents DialComm3 As System.Windows.Forms.Label
    Friend WithEvents DialComm4 As System.Windows.Forms.Label
    Friend WithEvents DialComm5 As System.Windows.Forms.Label
    Friend WithEvents TxDevCh As System.Windows.Forms.Button
    Friend WithEvents TxDevData As System.Windows.Forms.Button
    Friend WithEvents Tbr6Mode As System.Windows.Forms.Button
    Friend WithEvents Tbr6Ant As System.Windows.Forms.Button
    Friend WithEvents Tbr6Slot As System.Windows.Forms.Button
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents NvKeep As System.Windows.Forms.RadioButton
    Friend WithEvents NvNew As System.Windows.Forms.RadioButton
    Friend WithEvents RegCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents FwReadButton As System.Windows.Forms.Button
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Log3 As System.Windows.Forms.RadioButton
    Friend WithEvents Log2 As System.Windows.Forms.RadioButton
    Friend WithEvents Log1 As System.Windows.Forms.RadioButton
    Friend WithEvents DumpName As System.Windows.Forms.TextBox
    Friend WithEvents StaAdr As System.Windows.Forms.TextBox
    Friend WithEvents EndAdr As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    ''' <summary>
    ''' Timer1 is a separate Windows Forms timer from Timer2 and ProgressTimer, so each can be
    ''' started and stopped on its own.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer

    ''' <summary>
    ''' Holds Nothing until something assigns it, so code must create or check it before use.
    ''' </summary>
    Dim F2 As Form2

    Dim State As String
    ''' <summary>
    ''' A dynamic byte array that stays Nothing until it is allocated or assigned. Reading its
    ''' Length before then throws.
    ''' </summary>
    Dim rcvData1() As Byte
    ''' <summary>
    ''' Public, so other classes holding this form instance can read or overwrite it.
    ''' </summary>
    Public orgFolder As String
    ''' <summary>
    ''' One trailing As Boolean types all three names. Each starts False.
    ''' </summary>
    Dim ENG, PORTWrite, FwOnlySet As Boolean
    ''' <summary>
    ''' Both are Strings and start as Nothing, not as an empty string.
    ''' </summary>
    Dim FwFileSet, NvFileSet As String
    Dim markerTick As Integer
    ''' <summary>
    ''' Public Integer starting at 0, readable and writable from outside the form.
    ''' </summary>
    Public Over16 As Integer
    Dim FlWriteMode As Boolean

    Private sendCommandName As String
    ''' <summary>
    ''' A VB array bound is the upper index, so this is 14 Object slots, 0 to 13. It has no As
    ''' clause, so slots hold any type and start as Nothing.
    ''' </summary>
    Dim flashArgs(13)

    ''' <summary>
    ''' A class-level Dim without As gives an Object field, not a constant, so these indices can be
    ''' reassigned at run time. Each must stay distinct and within 0 to 13, or it overwrites another
    ''' setting or falls outside flashArgs.
    ''' </summary>
    Dim Fdir = 0
    ''' <summary>
    ''' The index fields cover 0 to 13 with no gaps or repeats, so each flashArgs slot has exactly
    ''' one name.
    ''' </summary>
    Dim FLexe = 1
    Dim FwFile = 2
    Dim SerComSel = 3
    Dim XtalText = 4
    Dim TargetSel = 5
    Dim BaudrateText = 6
    Dim UpdateSect = 7
    Dim NVSTATText = 8
    Dim NVBNUMText = 9
    Dim NV2_STATText = 10
    Dim NV2_BNUMText = 11
    Dim DebugLogText = 12
    ''' <summary>
    ''' 13 is the last valid index of flashArgs. Adding another setting means raising the array
    ''' bound as well.
    ''' </summary>
    Dim FL7OpText = 13

    ''' <summary>
    ''' The single As String types both names, giving two String arrays of six slots each, 0 to 5.
    ''' </summary>
    Dim nvAddr(5), rcvLeng(5) As String
    ''' <summary>
    ''' These Object fields name slots 1 to 5 of nvAddr and rcvLeng. Slot 0 has no name here, so the
    ''' two arrays stay parallel only if both are indexed through the same name.
    ''' </summary>
    Dim nvVER = 1, nvADJ = 2, nvREG = 3, nvID = 4, nvOther = 5
    Dim rdDayTime As String
    Dim NewNV As Byte()
    ''' <summary>
    ''' A two-dimensional byte array, declared but not created. It stays Nothing until an assignment
    ''' gives it its dimensions.
    ''' </summary>
    Dim orgData As Byte(,)

    ''' <summary>
    ''' Starts at 0 and is never reset by anything in this class's declarations. Any retry counting
    ''' depends on whoever updates it clearing it between runs.
    ''' </summary>
    Dim ResendCount As Integer
    ''' <summary>
    ''' All three counters are Integer and start at 0.
    ''' </summary>
    Dim Count02A, Count02R, Count02T As Integer

    ''' <summary>
    ''' InitializeComponent must run before any code touches the control fields, because until
    ''' something assigns them they hold Nothing.
    ''' </summary>
    Public Sub New()

        ' この呼び出しはデザイナで必要です。
        InitializeComponent()

    End Sub

End Class
