Imports Populous.Populous
Imports Populous_Studio_2014

Public Class MapTests
    ' A 128x128 level of little-endian heights, cell X,Y at 2 * (X * 128 + Y), padded to 192136 bytes.
    Public Shared Function WriteLevel(path As String, ParamArray cells As Integer()()) As String
        ' Heights fill only the first 32768 bytes; every byte after them stays zero.
        Dim data(192135) As Byte
        For Each c In cells
            ' Cell 3,5 lands at 2 * (3 * 128 + 5) = 778, low byte first.
            BitConverter.GetBytes(CShort(c(2))).CopyTo(data, 2 * (c(0) * 128 + c(1)))
        Next
        File.WriteAllBytes(path, data)
        Return path
    End Function

    <Fact>
    Public Sub LoadPlacesHeightsAndGenHeightMapGreysThem()
        Dim path = WriteLevel(IO.Path.GetTempFileName(), {3, 5, 1000}, {5, 3, 1024}, {127, 0, 8})
        Dim m As New Map(New Size(128, 128))
        m.Load(path, Map.MapType.DAT)
        ' heights keeps the file's order, index X * 128 + Y, so index 389 is cell 3,5.
        Dim p = m.heights(3 * 128 + 5)
        Assert.Equal({3, 5, 1000}, {p.X, p.Y, CInt(p.Height)})
        Assert.Equal(8, m.heights(127 * 128).Height)
        Dim bmp = m.GenHeightMap()
        ' The expected grey is height divided by 4, capped at 255: 1000 gives 250, 1024 gives 255
        ' rather than 256, 8 gives 2, and an empty cell gives black, with X as the pixel column
        ' and Y as the row.
        Assert.Equal(Color.FromArgb(250, 250, 250), bmp.GetPixel(3, 5))
        Assert.Equal(Color.FromArgb(255, 255, 255), bmp.GetPixel(5, 3))
        Assert.Equal(Color.FromArgb(2, 2, 2), bmp.GetPixel(127, 0))
        Assert.Equal(Color.FromArgb(0, 0, 0), bmp.GetPixel(0, 1))
    End Sub

    <Fact>
    Public Sub SaveWritesALevelThatLoadsBackTheSameHeights()
        Dim m As New Map(New Size(128, 128))
        m.Load(WriteLevel(Path.GetTempFileName(), {5, 7, 321}, {127, 127, 900}), Map.MapType.DAT)
        Dim saved = Path.GetTempFileName()
        m.Save(saved, Map.MapType.DAT)
        ' Save must keep the full padded length, not only the height bytes.
        Assert.Equal(192136, New FileInfo(saved).Length)
        Dim again As New Map(New Size(128, 128))
        again.Load(saved, Map.MapType.DAT)
        Assert.Equal(m.heights.Select(Function(p) p.Height), again.heights.Select(Function(p) p.Height))

        ' Saved over the level it came from, whose objects and players follow the heights, the file stays the same.
        Dim level = File.ReadAllBytes(saved)
        ' Every byte after the heights gets the pattern i Mod 251, so a Save that rewrote or
        ' zeroed them would change the file.
        For i = 32768 To level.Length - 1
            level(i) = CByte(i Mod 251)
        Next
        File.WriteAllBytes(saved, level)
        ' again holds the same heights as this file, so writing them over it must leave every byte
        ' as it was.
        again.Save(saved, Map.MapType.DAT)
        Assert.Equal(level, File.ReadAllBytes(saved))
    End Sub

    <Fact>
    Public Sub MapCheckerMenuItemOpensTheCheckerListingTheLevelsProblemsByGroup()
        ' The checker form loads this level when it opens, so writing it here decides what the
        ' checker lists.
        WriteLevel(Info.InstallPath & "/levels/levl2131.dat", {0, 3, 950}, {3, 3, 250}, {20, 90, 300}, {62, 66, 400}, {127, 0, 5})
        Using form As New TribeCust
            form.Show()
            form.MapCheckerToolStripMenuItem.PerformClick()
        End Using
        ' The test keeps no reference to the checker, so it is found among the open forms, and
        ' exactly one must be open.
        Dim checker = Application.OpenForms.OfType(Of OpenGL_Render)().Single()
        Try
            ' Lets the form load and paint, which is when render fills the list.
            Application.DoEvents()
            Dim listed = From i In checker.ListView1.Items.Cast(Of ListViewItem)() Where i.Group.Name <> "Help" Select i.Group.Name & ": " & i.Text
            Dim edge = "pathfind: 127,0 - Land on edges cause pathfind issues."
            ' Items follow the heights order X * 128 + Y: 0,3 at 950 is only a Land failure, 3,3
            ' lies within 7 of the corner, 62,66 lies within 5 of 64,64, 127,0 sits on row 0 and
            ' on column 127 so it is listed twice, and 20,90 matches no check.
            Assert.Equal({"Land: 0,3 - 950 > 900, Failure.", "CoR: 3,3 - Causes problems online.", "BlastFW: 62,66 - Blast/FWs refuse to fire", edge, edge}, listed)
        Finally
            checker.Close()
        End Try
    End Sub
End Class
