Imports Populous.Populous
Imports Populous_Studio_2014

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' With parallel runs off, only one test has a game running at a time, so Launched, which matches
''' the test process's children by file name, finds the one this test started.
''' </summary>
Public Class MemoryTests
    Private Shared Function Launch(menuItem As Func(Of TribeCust, ToolStripMenuItem), exe As String) As Process
        Using form As New TribeCust
            form.Show()
            form.Launch_Option_Color.SelectedIndex = 1
            form.CheckBox1.Checked = True
            menuItem(form).PerformClick()
        End Using
        Dim game As Process = Nothing
        ' The game may not show up in /proc right after the click, so the search is retried until
        ' WaitFor's ten seconds run out.
        Assert.True(WaitFor(Function()
                                game = Launched(exe)
                                Return game IsNot Nothing
                            End Function))
        Return game
    End Function

    <Fact>
    Public Sub SoftwareLaunchAppliesChosenTribeAndCamera()
        Dim game = Launch(Function(f) f.SoftwareToolStripMenuItem, "PopTB.exe")
        Try
            ' Tribe and camera bytes are written some time after start, so both are polled
            ' together rather than read once.
            Assert.True(WaitFor(Function() Bytes(game, &H884C88, 1)(0) = tribe.red AndAlso Bytes(game, &H87E33D, 1)(0) = &H96))
            ' The byte that the hardware launch sets must stay 0 in this mode.
            Assert.Equal(0, Bytes(game, &H5177BC, 1)(0))
        Finally
            game.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub HardwareLaunchAppliesTextureOnly()
        Dim game = Launch(Function(f) f.HardwareToolStripMenuItem, "D3DPopTB.exe")
        Try
            Assert.True(WaitFor(Function() Bytes(game, &H5177BC, 1)(0) = &H3F))
            ' Waits a little longer after the texture byte appears, so a late tribe or camera
            ' write would be caught before asserting both stayed 0.
            Threading.Thread.Sleep(300)
            Assert.Equal({0, 0}, {Bytes(game, &H884C88, 1)(0), Bytes(game, &H87E33D, 1)(0)})
        Finally
            game.Kill()
        End Try
    End Sub

    ' Expected bytes from first to last: value inside the ranges (pairs of first and last address), 0 elsewhere.
    Private Shared Function Filled(value As Byte, ParamArray ranges As Integer()) As Byte()
        ' The array spans the first range's start to the last range's end, so ranges must come in
        ' ascending order; e.g. ranges 10,10,12,13 give four bytes, set at 0, 2 and 3.
        Dim b(ranges(ranges.Length - 1) - ranges(0)) As Byte
        For r = 0 To ranges.Length - 1 Step 2
            For a = ranges(r) To ranges(r + 1)
                b(a - ranges(0)) = value
            Next
        Next
        Return b
    End Function

    <Theory>
    <InlineData(mode.Hardware, "D3DPopTB.exe", &H8AD161, &H46871F, &H87D29C, &H8AC664, New Integer() {&H4AB017, &H4AB033, &H4AB060, &H4AB07C, &H4AB0A9, &H4AB0C5})>
    <InlineData(mode.Software, "PopTB.exe", &H8856F9, &H4AEA3F, &H8A4D04, &H884BFC, New Integer() {&H464BCE, &H464BCE, &H464CBF, &H464CCE, &H464CD0, &H464CD1, &H464CED, &H464D09, &H464D36, &H464D52})>
    Public Sub PatchesAndReadsUseTheAddressesOfTheMode(m As mode, exe As String, speed As Integer, byrne As Integer, joined As Integer, status As Integer, resync As Integer())
        Dim game = Process.Start(Info.InstallPath & "\" & exe)
        Try
            Dim mem As New memory(game) With {.gameMode = m}
            ' Polling also covers reads that fail while the new game's memory is not ready yet.
            Assert.True(WaitFor(Function() mem.Speed = 12))
            mem.Speed = 7
            ' Each write is checked through /proc, apart from the library's own reads, at the
            ' address listed for this mode.
            Assert.Equal(7, Bytes(game, speed, 1)(0))

            mem.BlockBYRNE()
            Assert.Equal(New Byte() {&HE9, &HF2, 0, 0, 0}, Bytes(game, byrne, 5))

            mem.BlockResync()
            ' Every byte from the first to the last listed address is compared: &H90 inside the
            ' pairs and 0 in the gaps between them.
            Assert.Equal(Filled(&H90, resync), Bytes(game, resync(0), resync(resync.Length - 1) - resync(0) + 1))

            mem.ChangeResolution(1920, 1080)
            Dim header = New Byte() {&H6A, &H20, &H68, &H38, 4, 0, 0, &H68, &H80, 7, 0, 0}
            ' Each region is &H90 except the 11 bytes right after its first address, e.g. &H410F9B
            ' to &H410FA5 stay 0, so in hardware mode the 12 header bytes cover the start and &H90
            ' follows to the end.
            Dim first = Filled(&H90, &H410F9A, &H410F9A, &H410FA6, &H410FC5)
            Dim second = Filled(&H90, &H457D60, &H457D60, &H457D6C, &H457D86)
            If m = mode.Hardware Then
                header.CopyTo(first, 0)
                header.CopyTo(second, 0)
            Else
                ' In software mode ChangeResolution must leave both regions all zero.
                Array.Clear(first, 0, first.Length)
                Array.Clear(second, 0, second.Length)
            End If
            Assert.Equal(first, Bytes(game, &H410F9A, first.Length))
            Assert.Equal(second, Bytes(game, &H457D60, second.Length))

            ' Joined and DetectGameStatus read the mode's own addresses, so writing the flag and
            ' status there must change what they report.
            Assert.False(mem.Joined)
            mem.WriteInt8(joined, 1)
            Assert.True(mem.Joined)
            mem.WriteInt8(status, memory.GameStatus.Won)
            Assert.Equal(memory.GameStatus.Won, mem.DetectGameStatus())
        Finally
            game.Kill()
        End Try
    End Sub
End Class
