Imports Populous.Populous

' The README's example: start the game, wait for its match to begin, patch it and read it back.
Module Example
    Sub Main()
        Dim game = Process.Start(Info.InstallPath & "\PopTB.exe")
        Dim mem As New memory(game) With {.gameMode = mode.Software}
        Do
            Threading.Thread.Sleep(500)
        Loop Until mem.Speed = 12
        mem.BlockBYRNE()
        Console.WriteLine("BlockBYRNE wrote " & BitConverter.ToString(mem.ReadProcessMemory(&H4AEA3F, 5UI)))
        mem.WriteInt8(&H8A4D04, 1)
        mem.WriteInt8(&H884BFC, memory.GameStatus.Won)
        Console.WriteLine("Joined: " & mem.Joined & ", status: " & mem.DetectGameStatus().ToString())
        game.Kill()
    End Sub
End Module
