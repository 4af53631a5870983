' Stand-in for the flash utility FL7_119.exe. /I=FILE checks every record of the Intel HEX file and
' keeps the image it writes, as a copy of that file beside this program. /READ=(NAME,START,LENGTH),
' START and LENGTH in hex, writes NAME with a hex dump of that range of the kept image (FF where
' nothing was written). It prints what it did and "ERROR CODE : 0000  Success", or another code and
' the reason. The other switches are accepted as they come.
Module Fl7
    ReadOnly kept As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "FL7_119.image.hex")

    Sub Fail(ByVal code As Integer, ByVal reason As String)
        Console.WriteLine("ERROR CODE : " & code.ToString("0000") & "  " & reason)
        Environment.Exit(code)
    End Sub

    Function Image(ByVal file As String) As Dictionary(Of Integer, Byte)
        Dim img As New Dictionary(Of Integer, Byte)
        Dim base As Integer = 0
        Dim n As Integer = 0
        For Each line In IO.File.ReadAllLines(file).Select(Function(l) l.Trim)
            n += 1
            If line = "" Then Continue For
            Dim r() As Byte = Nothing
            Try
                r = Enumerable.Range(0, line.Length \ 2).Select(Function(i) Convert.ToByte(line.Substring(1 + 2 * i, 2), 16)).ToArray
            Catch ex As Exception
            End Try
            If r Is Nothing OrElse line(0) <> ":"c OrElse line.Length Mod 2 = 0 OrElse r.Length < 5 OrElse r.Length <> r(0) + 5 OrElse (r.Sum(Function(x) CInt(x)) And &HFF) <> 0 Then Fail(2, "Bad record in line " & n)
            Select Case r(3)
                Case 0
                    For i As Integer = 0 To r(0) - 1
                        img(base + r(1) * 256 + r(2) + i) = r(4 + i)
                    Next
                Case 2
                    base = (r(4) * 256 + r(5)) * 16
                Case 4
                    base = (r(4) * 256 + r(5)) * 65536
            End Select
        Next
        Return img
    End Function

    Sub Main(ByVal args() As String)
        For Each arg In args
            If arg.StartsWith("/I=") Then
                Dim file As String = arg.Substring(3)
                If Not IO.File.Exists(file) Then Fail(1, "File not found: " & file)
                Dim img = Image(file)
                IO.File.Copy(file, kept, True)
                Console.WriteLine("Writing " & file & " : " & img.Count & " bytes" & If(img.Count > 0, ", " & img.Keys.Min.ToString("X6") & " - " & img.Keys.Max.ToString("X6"), ""))
            ElseIf arg.StartsWith("/READ=(") Then
                Dim p() As String = arg.Substring(7).TrimEnd(")"c).Split(","c)
                Dim start As Integer = Convert.ToInt32(p(1), 16)
                Dim length As Integer = Convert.ToInt32(p(2), 16)
                Dim img = If(IO.File.Exists(kept), Image(kept), New Dictionary(Of Integer, Byte))
                Using w As New IO.StreamWriter(p(0))
                    For a As Integer = start To start + length - 1 Step 16
                        w.WriteLine(a.ToString("X8") & " : " & String.Join(" ", Enumerable.Range(a, Math.Min(16, start + length - a)).Select(Function(x) If(img.ContainsKey(x), img(x), CByte(&HFF)).ToString("X2"))))
                    Next
                End Using
                Console.WriteLine("Reading " & p(0) & " : " & start.ToString("X6") & " - " & (start + length - 1).ToString("X6"))
            End If
        Next
        Console.WriteLine("ERROR CODE : 0000  Success")
    End Sub
End Module
