' Stand-in for the Windows management service (WMI) as the register form reads it: the board's
' serial number and the processor's id, read from this machine's files. GetObject hands on to the
' real GetObject first and answers for a "winmgmts:" moniker only where that fails.
Public Module Wmi

    Public Function GetObject(Optional ByVal PathName As String = Nothing, Optional ByVal [Class] As String = Nothing) As Object
        Try
            Return Interaction.GetObject(PathName, [Class])
        Catch ex As Exception
            If PathName Is Nothing OrElse Not PathName.StartsWith("winmgmts:", StringComparison.OrdinalIgnoreCase) Then Throw
            Return New WmiService
        End Try
    End Function

    Private Function ReadFirstLine(ByVal path As String) As String
        Try
            Return IO.File.ReadAllLines(path)(0).Trim()
        Catch ex As Exception
            Return ""
        End Try
    End Function

    Public Class WmiService
        ''' <summary>The instances of a class, for "Win32_BaseBoard" and "Win32_Processor".</summary>
        Public Function InstancesOf(ByVal className As String) As Object()
            Select Case className.ToLowerInvariant()
                Case "win32_baseboard"
                    Return {New BaseBoard With {.SerialNumber = ReadFirstLine("/sys/class/dmi/id/board_serial")}}
                Case "win32_processor"
                    Return {New Processor With {.ProcessorId = ProcessorIdOf(IO.File.ReadAllText("/proc/cpuinfo"))}}
                Case Else
                    Return New Object() {}
            End Select
        End Function

        ''' <summary>Answers "Select * from Class" queries.</summary>
        Public Function ExecQuery(ByVal query As String) As Object()
            Return InstancesOf(query.Substring(query.LastIndexOf(" ") + 1))
        End Function
    End Class

    Public Class BaseBoard
        Public Property SerialNumber As String
    End Class

    Public Class Processor
        Public Property ProcessorId As String
    End Class

    ''' <summary>The processor's vendor, family, model and stepping as one hex string.</summary>
    Public Function ProcessorIdOf(ByVal cpuinfo As String) As String
        Dim fields As New Dictionary(Of String, String)
        For Each line In cpuinfo.Split(ControlChars.Lf)
            Dim i As Integer = line.IndexOf(":"c)
            If i > 0 AndAlso Not fields.ContainsKey(line.Substring(0, i).Trim()) Then fields(line.Substring(0, i).Trim()) = line.Substring(i + 1).Trim()
        Next
        Dim id As String = ""
        For Each key In {"cpu family", "model", "stepping"}
            If fields.ContainsKey(key) Then id &= Hex(Val(fields(key))).PadLeft(4, "0"c)
        Next
        Return If(fields.ContainsKey("vendor_id"), fields("vendor_id"), "") & id
    End Function
End Module
