''' <summary>
''' Stand-in for WMI, compiled in only off Windows, where GetObject("winmgmts:...") has no moniker
''' to bind. modCommSearch's GetObject call binds to this module function instead. The service's
''' ExecQuery answers the serial-port Win32_PNPEntity query with one entity per serial port of
''' this machine: each file or link named COM&lt;n&gt; in the working directory.
''' </summary>
Public Module WmiGetObject
    Public Function GetObject(PathName As String) As Object
        If Not PathName.StartsWith("winmgmts:", StringComparison.OrdinalIgnoreCase) Then
            Throw New NotSupportedException("GetObject: " & PathName)
        End If
        Return New WmiService
    End Function

    Public Class WmiService
        Public Function ExecQuery(strQuery As String) As Object
            Dim colItems As New WmiCollection
            If strQuery.IndexOf("Win32_PNPEntity", StringComparison.OrdinalIgnoreCase) >= 0 Then
                For Each strPath As String In IO.Directory.GetFileSystemEntries(Environment.CurrentDirectory, "COM*")
                    Dim strName As String = IO.Path.GetFileName(strPath)
                    If Text.RegularExpressions.Regex.IsMatch(strName, "^COM[0-9]+$") Then
                        colItems.Add(New WmiEntity With {.Name = "Serial Port (" & strName & ")"})
                    End If
                Next
            End If
            Return colItems
        End Function
    End Class

    Public Class WmiCollection
        Inherits List(Of WmiEntity)
    End Class

    Public Class WmiEntity
        Public Property Name As String
    End Class
End Module
