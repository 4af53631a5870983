' Stand-in for the unit (a handset, repeater or base station) at the end of the update cable:
' run behind socat's pty, it takes the program's frames on standard input and answers on standard
' output. Command line: NVFILE MODEL TYPE FWVERSION; NVFILE holds its 4096 bytes of NV memory.
' At its start and after ***29999 it is in boot mode and sends 02 about every 100 ms until a frame
' arrives.
Module Unit
    Dim args() As String = Environment.GetCommandLineArgs().Skip(1).ToArray
    Dim boot As Boolean = True
    Dim output As IO.Stream = Console.OpenStandardOutput()

    ' Frame: AA 55 11 08 14 LEN DATA SUM, SUM the low byte of the sum from 14 to the last DATA byte.
    Sub Send(ByVal data() As Byte)
        Dim b() As Byte = New Byte() {&HAA, &H55, &H11, &H8, &H14, data.Length}.Concat(data).ToArray
        b = b.Concat({CByte(b.Skip(4).Sum(Function(x) CInt(x)) And &HFF)}).ToArray
        SyncLock output
            output.Write(b, 0, b.Length)
            output.Flush()
        End SyncLock
    End Sub

    Function Answer(ByVal data() As Byte) As Byte()
        Dim nv() As Byte = IO.File.ReadAllBytes(args(0))
        Dim cmd As String = Text.Encoding.ASCII.GetString(data)
        Dim off As Integer = If(data.Length > 4 AndAlso data(0) = &HA0, data(1) * 65536 + data(2) * 256 + data(3), -1)
        If off >= 0 And data.Length = 5 AndAlso off + data(4) <= nv.Length Then
            Return data.Take(4).Concat(nv.Skip(off).Take(data(4))).ToArray
        ElseIf off >= 0 And data.Length = 36 AndAlso off + 32 <= nv.Length Then
            Array.Copy(data, 4, nv, off, 32)
            IO.File.WriteAllBytes(args(0), nv)
            Return data.Take(4).ToArray
        ElseIf cmd = "*9999" & vbLf Then
            Return Text.Encoding.ASCII.GetBytes(String.Join(",", "*9999", args(1), args(2), args(3), BitConverter.ToString(nv, &H10, 4).Replace("-", ""), BitConverter.ToString(nv, &H28, 1)) & vbLf)
        ElseIf cmd = "***29999" & vbLf Then
            boot = True
            Return data
        ElseIf {"*9001" & vbLf, "*99412" & vbLf}.Contains(cmd) Or (cmd.EndsWith(vbLf) And {"*9304", "*9301", "**4120079262"}.Any(Function(c) cmd.StartsWith(c))) Then
            Return data
        End If
        Return Text.Encoding.ASCII.GetBytes("NG" & vbLf)
    End Function

    Sub Main()
        If Not IO.File.Exists(args(0)) Then IO.File.WriteAllBytes(args(0), Enumerable.Repeat(CByte(&HFF), 4096).ToArray)
        Dim bootByte As New Threading.Thread(Sub()
                                                 Do
                                                     If boot Then
                                                         SyncLock output
                                                             output.WriteByte(2)
                                                             output.Flush()
                                                         End SyncLock
                                                     End If
                                                     Threading.Thread.Sleep(100)
                                                 Loop
                                             End Sub)
        bootByte.IsBackground = True
        bootByte.Start()
        Dim input As IO.Stream = Console.OpenStandardInput()
        Dim buf As New List(Of Byte)
        Do
            Dim c As Integer = input.ReadByte()
            If c < 0 Then Exit Do
            buf.Add(c)
            If buf(0) <> &HAA Or (buf.Count > 1 AndAlso buf(1) <> &H55) Then
                buf.RemoveAt(0)
            ElseIf buf.Count > 6 AndAlso buf.Count = 7 + buf(5) Then
                Dim data() As Byte = buf.Skip(6).Take(buf(5)).ToArray
                Dim sumOk As Boolean = (buf.Skip(4).Take(2 + buf(5)).Sum(Function(x) CInt(x)) And &HFF) = buf.Last
                buf.Clear()
                boot = False
                Send(If(sumOk, Answer(data), Text.Encoding.ASCII.GetBytes("NG" & vbLf)))
            End If
        Loop
    End Sub
End Module
