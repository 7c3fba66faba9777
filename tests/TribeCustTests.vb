Imports Populous.Populous
Imports Populous_Studio_2014

Public Class TribeCustTests
    ''' <summary>
    ''' Palette files live in the install's data folder, and these tests overwrite them.
    ''' </summary>
    Private Shared ReadOnly Data As String = Info.InstallPath & "/data/"

    Private Shared Function RGB(r As Integer, g As Integer, b As Integer) As colors.RGB
        Return New colors.RGB With {.R = r, .G = g, .B = b}
    End Function

    ' A 1024-byte palette file: eight entries of R, G, B, 0 each for blue, green, yellow and red at 864.
    Private Shared Function Palette(ParamArray blocks As colors.RGB()) As Byte()
        ' Colour i sits at 864 + 4 * i, so blue fills 864..895, green 896..927, yellow 928..959
        ' and red 960..991; each entry's fourth byte and everything outside that span stay 0.
        Dim b(1023) As Byte
        For i = 0 To 31
            ' i \ 8 picks the block, so the four arguments must come in blue, green, yellow, red
            ' order.
            Dim c = blocks(i \ 8)
            b(864 + 4 * i) = c.R
            b(865 + 4 * i) = c.G
            b(866 + 4 * i) = c.B
        Next
        Return b
    End Function

    Private Shared ReadOnly Blue As colors.RGB = RGB(10, 20, 200), Green As colors.RGB = RGB(30, 180, 40),
        Yellow As colors.RGB = RGB(220, 210, 50), Red As colors.RGB = RGB(190, 60, 70)

    <Fact>
    Public Sub LoadShowsThePaletteColoursAndAChannelChangeRecoloursPreviewAndSwatch()
        ' The form reads pal0-0.dat when it is shown, so the file must be written before that.
        File.WriteAllBytes(Data & "pal0-0.dat", Palette(Blue, Green, Yellow, Red))
        Using form As New TribeCust
            form.Show()
            ' Blue's red and blue channels are read from the number boxes and its green from the
            ' slider, so both kinds of control must hold the file's values.
            Assert.Equal({10, 20, 200}, {CInt(form.Blue_Red_NumBox.Value), form.Blue_Green_Slider.Value, CInt(form.Blue_Blue_NumBox.Value)})
            Assert.Equal(Color.FromArgb(30, 180, 40), form.Green_Tribe_Icon.BackColor)
            Assert.Equal(Color.FromArgb(220, 210, 50), form.Yellow_Tribe_Icon.BackColor)

            form.Red_Green_NumBox.Value = 100
            ' Setting the number box must also move its slider and recolour the swatch and the
            ' preview.
            Assert.Equal(100, form.Red_Green_Slider.Value)
            Assert.Equal(Color.FromArgb(190, 100, 70), form.Red_Tribe_Icon.BackColor)
            Dim preview = CType(form.Red_Shaman_Picture.Image, Bitmap)
            ' Pixel 35,39 of the preview takes the new colour, while the bottom-left corner stays
            ' fully transparent.
            Assert.Equal(Color.FromArgb(190, 100, 70).ToArgb(), preview.GetPixel(35, 39).ToArgb())
            Assert.Equal(0, preview.GetPixel(0, preview.Height - 1).A)
        End Using
    End Sub

    <Fact>
    Public Sub SaveWritesAllPaletteFilesAndGetTribeColorReadsThemBack()
        ' Thirty-six files, pal0-0 to pal0-z; all start zeroed except pal0-0, so after the save
        ' each must hold the same edited palette.
        Dim names = "0123456789abcdefghijklmnopqrstuvwxyz".Select(Function(k) Data & "pal0-" & k & ".dat").ToArray()
        For Each name In names
            File.WriteAllBytes(name, New Byte(1023) {})
        Next
        File.WriteAllBytes(names(0), Palette(Blue, Green, Yellow, Red))
        Using form As New TribeCust
            form.Show()
            form.Green_Blue_NumBox.Value = 77
            form.SaveToolStripMenuItem.PerformClick()
        End Using
        ' Only green's blue channel changes, from 40 to 77.
        Dim expected = Palette(Blue, RGB(30, 180, 77), Yellow, Red)
        For Each name In names
            Assert.Equal(expected, File.ReadAllBytes(name))
        Next
        Dim c As New colors
        For Each t In {tribe.blue, tribe.green, tribe.yellow, tribe.red}
            Dim got As colors.RGB = c.GetTribeColor(t)
            ' The array follows the tribe values 0 to 3 as blue, red, yellow, green, unlike the
            ' file's blue, green, yellow, red order.
            Dim want = {Blue, Red, Yellow, RGB(30, 180, 77)}(t)
            Assert.Equal({want.R, want.G, want.B}, {got.R, got.G, got.B})
        Next
    End Sub

    <Fact>
    Public Sub SetFailsWhenAPaletteFileIsMissing()
        Dim missing = Data & "pal0-q.dat"
        ' Removing one of the 36 files is enough for Set to report failure.
        File.Delete(missing)
        Try
            Assert.False(CBool(New colors().Set(Blue, Red, Yellow, Green)))
        Finally
            ' A zeroed file is put back even when the assertion fails, so the folder again holds
            ' every palette file.
            File.WriteAllBytes(missing, New Byte(1023) {})
        End Try
    End Sub
End Class
