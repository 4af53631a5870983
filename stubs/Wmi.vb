' Stand-in for WMI, which Mono lacks: compiled into the program when it is not built on Windows.
' GetObject("winmgmts:...") gives a service whose ExecQuery lists, as Win32_PNPEntity would, one
' serial port for each COMn entry in the current folder, the names that Mono's SerialPort opens.
Public Module Wmi

    Public Class PnpEntity
        Public Name As String
    End Class

    Public Class Service
        Public Function ExecQuery(ByVal query As String) As List(Of PnpEntity)
            Return System.IO.Directory.GetFileSystemEntries(".", "COM*").Select(Function(f) System.IO.Path.GetFileName(f)) _
                .Where(Function(n) IsNumeric(Mid(n, 4))) _
                .Select(Function(n) New PnpEntity With {.Name = "Serial port (" & n & ")"}).ToList
        End Function
    End Class

    Public Function GetObject(ByVal path As String) As Object
        Return New Service
    End Function

End Module
