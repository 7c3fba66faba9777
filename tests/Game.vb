' Helpers for the tests that patch the stand-in game: find the game that the program launched,
' read its memory through /proc apart from the library, and wait for the patch loop.
Public Module Game
    ''' <summary>The living child of the test process that runs the named file, or Nothing.</summary>
    Public Function Launched(name As String) As Process
        For Each folder In Directory.GetDirectories("/proc")
            Dim stat As String
            Try
                stat = File.ReadAllText(folder & "/stat")
            Catch
                Continue For
            End Try
            Dim fields = stat.Substring(stat.LastIndexOf(")") + 2).Split(" "c)
            If stat.Contains("(" & name & ")") AndAlso fields(0) <> "Z" AndAlso CInt(fields(1)) = Process.GetCurrentProcess().Id Then
                Return Process.GetProcessById(CInt(Path.GetFileName(folder)))
            End If
        Next
        Return Nothing
    End Function

    Public Function Bytes(game As Process, address As Integer, count As Integer) As Byte()
        Dim b(count - 1) As Byte
        Using mem As New FileStream("/proc/" & game.Id & "/mem", FileMode.Open, FileAccess.Read)
            mem.Position = address
            mem.Read(b, 0, count)
        End Using
        Return b
    End Function

    ''' <summary>Polls for up to ten seconds; a failed read of the game's memory counts as not yet.</summary>
    Public Function WaitFor(condition As Func(Of Boolean)) As Boolean
        For i = 1 To 100
            Try
                If condition() Then Return True
            Catch ex As InvalidOperationException
                ' A game that was only just started may not hold its memory yet.
            End Try
            Threading.Thread.Sleep(100)
        Next
        Return False
    End Function
End Module
