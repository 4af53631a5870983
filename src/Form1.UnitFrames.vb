Imports System.ComponentModel
Imports System.IO.Ports

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sends data in the unit's frame, AA 55 11 08 14 LEN DATA SUM, SUM being the low byte of the
    ''' sum from 14 to the last DATA byte. Returns the DATA of the whole answer that starts at the
    ''' first AA 55 received within about 1 s, and its byte after 55 in kind; Nothing on timeout, a
    ''' bad sum or a port error, each logged with sendCommandName.
    ''' </summary>
    Private Function frameSend(ByVal data() As Byte, Optional ByRef kind As Byte = 0) As Byte()
        Dim b() As Byte = New Byte() {&HAA, &H55, &H11, &H8, &H14, data.Length}.Concat(data).Concat(New Byte() {0}).ToArray
        b(b.Length - 1) = b.Skip(4).Sum(Function(x) CInt(x)) And &HFF
        Dim rcv As New List(Of Byte)
        Dim limit As Date = Date.Now.AddSeconds(1)
        Try
            F2.SerialPort1.DiscardInBuffer()
            F2.SerialPort1.Write(b, 0, b.Length)
            Hex2Char(b, "T")
            Do
                Threading.Thread.Sleep(10)
                ReadReceivedData()
                rcv.AddRange(rcvData1)
                For p As Integer = 0 To rcv.Count - 7
                    If rcv(p) = &HAA And rcv(p + 1) = &H55 Then
                        If rcv.Count < p + 7 + rcv(p + 5) Then Exit For
                        If (rcv.Skip(p + 4).Take(2 + rcv(p + 5)).Sum(Function(x) CInt(x)) And &HFF) <> rcv(p + 6 + rcv(p + 5)) Then
                            TextBox1.SelectedText = "NG  " & sendCommandName & "  sum error" & vbCrLf
                            Return Nothing
                        End If
                        kind = rcv(p + 2)
                        Return rcv.Skip(p + 6).Take(rcv(p + 5)).ToArray
                    End If
                Next
            Loop While Date.Now < limit
            TextBox1.SelectedText = "NG  " & sendCommandName & "  no answer" & vbCrLf
        Catch ex As Exception
            TextBox1.SelectedText = "NG  " & sendCommandName & "  " & ex.Message & vbCrLf
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' "A0000010" gives the bytes A0 00 00 10.
    ''' </summary>
    Private Function hexBytes(ByVal text As String) As Byte()
        Return Enumerable.Range(0, Len(text) \ 2).Select(Function(i) Convert.ToByte(Mid(text, i * 2 + 1, 2), 16)).ToArray
    End Function

    ''' <summary>
    ''' Sends the command text and LF. True when the answer echoes it; the answer to *9999 goes on
    ''' with the unit's model, type, FW version, NV version and U/E, comma-separated.
    ''' </summary>
    Private Function msgSend(ByVal command As String) As Boolean
        Dim d() As Byte = frameSend(System.Text.Encoding.ASCII.GetBytes(command & vbLf))
        If d Is Nothing Then Return False
        Dim v() As String = Split(System.Text.Encoding.ASCII.GetString(d).TrimEnd(vbLf), ",")
        If v(0) <> command Then
            TextBox1.SelectedText = "NG  " & sendCommandName & "  " & v(0) & vbCrLf
            Return False
        End If
        If UBound(v) = 5 Then
            orgMdlTextBox.Text = v(1)
            orgTypTextBox.Text = v(2)
            orgSwTextBox.Text = v(3)
            orgNvTextBox.Text = v(4)
            UsEuTextBox.Text = v(5)
        End If
        Return True
    End Function

    ''' <summary>
    ''' Sends as msgSend does; True when the answer's byte after 55 is the hex text check.
    ''' </summary>
    Private Function rcvDataChk0(ByVal check As String, ByVal command As String) As Boolean
        Dim kind As Byte
        Return frameSend(System.Text.Encoding.ASCII.GetBytes(command & vbLf), kind) IsNot Nothing AndAlso kind = Convert.ToByte(check, 16)
    End Function

    ''' <summary>
    ''' Reads rcvLeng(index) bytes of NV at nvAddr(index); the answer is the address and the bytes.
    ''' </summary>
    Private Function commSend(ByVal index As Integer) As Boolean
        Dim d() As Byte = frameSend(hexBytes(nvAddr(index) & rcvLeng(index)))
        Dim leng As Integer = Convert.ToInt32(rcvLeng(index), 16)
        If d Is Nothing OrElse d.Length <> 4 + leng OrElse BitConverter.ToString(d, 0, 4).Replace("-", "") <> nvAddr(index) Then Return False
        Dim off As Integer = Convert.ToInt64(nvAddr(index), 16) - &HA0000000L
        Dim rd() As Byte = d.Skip(4).ToArray
        If index = nvOther Then
            rdNvData.SelectedText = BitConverter.ToString(rd).Replace("-", " ")
            If off <= &H28 And &H28 < off + leng Then USEU.Text = BitConverter.ToString(rd, &H28 - off, 1)
            Return True
        End If
        For i As Integer = 0 To leng - 1
            orgData(off + i, 0) = rd(i)
        Next
        If index = nvVER Then orgNvTextBox.Text = BitConverter.ToString(rd).Replace("-", "")
        If index = nvID Then
            RfIdLabel.Text = BitConverter.ToString(rd).Replace("-", "")
            If IdCheckBox.Checked Then rd = hexBytes(IdTextBox.Text)
        End If
        If (index = nvADJ And Not AdjCheckBox.Checked) Or (index = nvREG And Not RegCheckBox.Checked) Or index = nvID Then
            rd.CopyTo(NewNV, off)
        End If
        Return True
    End Function

    ''' <summary>
    ''' Writes 32 bytes of NV at the hex address; True when the answer echoes the address.
    ''' </summary>
    Private Function nvSend(ByVal address As String, ByVal data() As Byte) As Boolean
        Dim d() As Byte = frameSend(hexBytes(address).Concat(data).ToArray)
        Return d IsNot Nothing AndAlso d.Length >= 4 AndAlso BitConverter.ToString(d, 0, 4).Replace("-", "") = address
    End Function

    ''' <summary>
    ''' Logs the bytes as hex behind R (received) or T (sent).
    ''' </summary>
    Private Sub Hex2Char(ByVal str As Array, ByVal direction As String)
        If str.Length > 0 Then TextBox1.SelectedText = direction & "  " & BitConverter.ToString(str).Replace("-", " ") & vbCrLf
    End Sub

End Class
