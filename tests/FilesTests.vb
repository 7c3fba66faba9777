Imports Populous.Populous

Public Class FilesTests
    <Fact>
    Public Sub ReadByteGivesTheRawByteMinusOnePastTheEndAndNothingForAMissingFile()
        Dim path = IO.Path.GetTempFileName()
        ' Four zero bytes make offset 4 one past the end, which must read as -1, while offset 2
        ' returns the 200 just written.
        File.WriteAllBytes(path, New Byte(3) {})
        Dim f As New files
        f.WriteByte(path, 200, 2)
        Assert.Equal(200, f.ReadByte(path, 2))
        Assert.Equal(-1, f.ReadByte(path, 4))
        ' A path that does not exist must give Nothing rather than throw.
        Assert.Null(f.ReadByte(path & ".missing", 0))
    End Sub

    <Fact>
    Public Sub Scan2asciiGivesTheVirtualKeyOfAScanCode()
        Dim f As New files
        Assert.Equal(&H51, f.scan2ascii(&H10))
        Assert.Equal(0, f.scan2ascii(&H54))
    End Sub
End Class
