Imports Populous.Populous
Imports Populous.Populous.colors
Imports System.Drawing
Imports System.Diagnostics

Public Class TribeCust

    ''' <summary>
    ''' Working copy of each tribe's colour. The ValueChanged handlers update it and Save writes all
    ''' four.
    ''' </summary>
    Dim blue As New Populous.Populous.colors.RGB
    Dim red As New Populous.Populous.colors.RGB
    Dim yellow As New Populous.Populous.colors.RGB
    Dim green As New Populous.Populous.colors.RGB

    ''' <summary>
    ''' Index 0 selects Blue, the first launch combo item. NumericUpDown raises ValueChanged only
    ''' when the value actually changes, so a loaded channel of 0 leaves its box untouched and that
    ''' channel redraws nothing. A channel above 255 would throw, because every box has Maximum 255.
    ''' </summary>
    Private Sub Form1_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        'Primary Launch Method
        Launch_Option_Color.SelectedIndex = 0

        Dim BC As New colors
        blue = BC.GetTribeColor(tribe.blue)
        Blue_Red_NumBox.Value = blue.R
        Blue_Green_NumBox.Value = blue.G
        Blue_Blue_NumBox.Value = blue.B
        red = BC.GetTribeColor(tribe.red)
        Red_Red_NumBox.Value = red.R
        Red_Green_NumBox.Value = red.G
        Red_Blue_NumBox.Value = red.B
        yellow = BC.GetTribeColor(tribe.yellow)
        Yellow_Red_NumBox.Value = yellow.R
        Yellow_Green_NumBox.Value = yellow.G
        Yellow_Blue_NumBox.Value = yellow.B
        green = BC.GetTribeColor(tribe.green)
        Green_Red_NumBox.Value = green.R
        Green_Green_NumBox.Value = green.G
        Green_Blue_NumBox.Value = green.B

    End Sub

#Region "Blue Color Slider"
    ''' <summary>
    ''' Scroll fires only for user moves. The designer's LargeChange of 1 lets the slider reach its
    ''' Maximum of 255.
    ''' </summary>
    Private Sub Blue_Red_Slider_Scroll(sender As System.Object, e As System.Windows.Forms.ScrollEventArgs) Handles Blue_Red_Slider.Scroll
        Blue_Red_NumBox.Value = Blue_Red_Slider.Value
    End Sub
    Private Sub Blue_Green_Slider_Scroll(sender As System.Object, e As System.Windows.Forms.ScrollEventArgs) Handles Blue_Green_Slider.Scroll
        Blue_Green_NumBox.Value = Blue_Green_Slider.Value
    End Sub
    Private Sub Blue_Blue_Slider_Scroll(sender As System.Object, e As System.Windows.Forms.ScrollEventArgs) Handles Blue_Blue_Slider.Scroll
        Blue_Blue_NumBox.Value = Blue_Blue_Slider.Value
    End Sub
#End Region


#Region "Blue Num Box"
    ''' <summary>
    ''' The slider is set only when it differs, and Scroll is raised only by user moves, so the
    ''' slider and the box never keep triggering each other. The shaman image is reloaded from
    ''' resources before recolouring because the previous pass left no white pixels to replace.
    ''' </summary>
    Private Sub Blue_Red_NumBox_ValueChanged(sender As Object, e As System.EventArgs) Handles Blue_Red_NumBox.ValueChanged
        'Change the slider if needed
        If Blue_Red_Slider.Value <> Blue_Red_NumBox.Value Then Blue_Red_Slider.Value = Blue_Red_NumBox.Value
        'Change the picture chosen
        Blue_Shaman_Picture.Image.Dispose()
        Blue_Shaman_Picture.Image = My.Resources.Shaman_Blue
        ' Save writes this field, so every channel change has to pass through a handler like this
        ' one.
        blue.R = Blue_Red_NumBox.Value
        ReplaceWhiteInImage(Blue_Shaman_Picture, blue)
        ' The tribe icon has no image, so its BackColor is the whole colour swatch shown.
        Blue_Tribe_Icon.BackColor = Color.FromArgb(blue.R, blue.G, blue.B)
    End Sub
    Private Sub Blue_Green_NumBox_ValueChanged(sender As Object, e As System.EventArgs) Handles Blue_Green_NumBox.ValueChanged
        'Change the slider if needed
        If Blue_Green_Slider.Value <> Blue_Green_NumBox.Value Then Blue_Green_Slider.Value = Blue_Green_NumBox.Value
        'Change the picture chosen
        Blue_Shaman_Picture.Image.Dispose()
        Blue_Shaman_Picture.Image = My.Resources.Shaman_Blue
        blue.G = Blue_Green_NumBox.Value
        ReplaceWhiteInImage(Blue_Shaman_Picture, blue)
        Blue_Tribe_Icon.BackColor = Color.FromArgb(blue.R, blue.G, blue.B)
    End Sub
    Private Sub Blue_Blue_NumBox_ValueChanged(sender As Object, e As System.EventArgs) Handles Blue_Blue_NumBox.ValueChanged
        'Change the slider if needed
        If Blue_Blue_Slider.Value <> Blue_Blue_NumBox.Value Then Blue_Blue_Slider.Value = Blue_Blue_NumBox.Value
        'Change the picture chosen
        Blue_Shaman_Picture.Image.Dispose()
        Blue_Shaman_Picture.Image = My.Resources.Shaman_Blue
        blue.B = Blue_Blue_NumBox.Value
        ReplaceWhiteInImage(Blue_Shaman_Picture, blue)
        Blue_Tribe_Icon.BackColor = Color.FromArgb(blue.R, blue.G, blue.B)
    End Sub
#End Region

#Region "Blue Tribal Icon"
    Private Sub Blue_Tribe_Icon_Click(sender As Object, e As System.EventArgs) Handles Blue_Tribe_Icon.Click
        ' Only R, G and B are copied from the dialog, and alpha is dropped. Each assignment raises
        ' its own ValueChanged, so the preview can be redrawn up to three times with a partly
        ' updated colour.
        Dim CD As New ColorDialog
        CD.AllowFullOpen = True
        CD.AnyColor = True
        ' Any result other than Cancel applies the chosen colour.
        If CD.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
            Blue_Red_NumBox.Value = CD.Color.R
            Blue_Green_NumBox.Value = CD.Color.G
            Blue_Blue_NumBox.Value = CD.Color.B
        End If
    End Sub
#End Region


#Region "Red Color Slider"
    Private Sub Red_Blue_Slider_Scroll(sender As System.Object, e As System.Windows.Forms.ScrollEventArgs) Handles Red_Blue_Slider.Scroll
        Red_Blue_NumBox.Value = Red_Blue_Slider.Value
    End Sub
    Private Sub Red_Green_Slider_Scroll(sender As System.Object, e As System.Windows.Forms.ScrollEventArgs) Handles Red_Green_Slider.Scroll
        Red_Green_NumBox.Value = Red_Green_Slider.Value
    End Sub
    Private Sub Red_Red_Slider_Scroll(sender As System.Object, e As System.Windows.Forms.ScrollEventArgs) Handles Red_Red_Slider.Scroll
        Red_Red_NumBox.Value = Red_Red_Slider.Value
    End Sub
#End Region

#Region "Red Num Box"
    Private Sub Red_Blue_NumBox_ValueChanged(sender As Object, e As System.EventArgs) Handles Red_Blue_NumBox.ValueChanged
        'Change the slider if needed
        If Red_Blue_Slider.Value <> Red_Blue_NumBox.Value Then Red_Blue_Slider.Value = Red_Blue_NumBox.Value
        'Change the picture chosen
        Red_Shaman_Picture.Image.Dispose()
        Red_Shaman_Picture.Image = My.Resources.Shaman_Red
        red.B = Red_Blue_NumBox.Value
        ReplaceWhiteInImage(Red_Shaman_Picture, red)
        Red_Tribe_Icon.BackColor = Color.FromArgb(red.R, red.G, red.B)
    End Sub
    Private Sub Red_Green_NumBox_ValueChanged(sender As Object, e As System.EventArgs) Handles Red_Green_NumBox.ValueChanged
        'Change the slider if needed
        If Red_Green_Slider.Value <> Red_Green_NumBox.Value Then Red_Green_Slider.Value = Red_Green_NumBox.Value
        'Change the picture chosen
        Red_Shaman_Picture.Image.Dispose()
        Red_Shaman_Picture.Image = My.Resources.Shaman_Red
        red.G = Red_Green_NumBox.Value
        ReplaceWhiteInImage(Red_Shaman_Picture, red)
        Red_Tribe_Icon.BackColor = Color.FromArgb(red.R, red.G, red.B)
    End Sub
    Private Sub Red_Red_NumBox_ValueChanged(sender As Object, e As System.EventArgs) Handles Red_Red_NumBox.ValueChanged
        'Change the slider if needed
        If Red_Red_Slider.Value <> Red_Red_NumBox.Value Then Red_Red_Slider.Value = Red_Red_NumBox.Value
        'Change the picture chosen
        Red_Shaman_Picture.Image.Dispose()
        Red_Shaman_Picture.Image = My.Resources.Shaman_Red
        red.R = Red_Red_NumBox.Value
        ReplaceWhiteInImage(Red_Shaman_Picture, red)
        Red_Tribe_Icon.BackColor = Color.FromArgb(red.R, red.G, red.B)
    End Sub
#End Region

#Region "Red Tribal Icon"
    Private Sub Red_Tribe_Icon_Click(sender As Object, e As System.EventArgs) Handles Red_Tribe_Icon.Click
        Dim CD As New ColorDialog
        CD.AllowFullOpen = True
        CD.AnyColor = True
        If CD.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
            Red_Red_NumBox.Value = CD.Color.R
            Red_Green_NumBox.Value = CD.Color.G
            Red_Blue_NumBox.Value = CD.Color.B
        End If
    End Sub
#End Region

#Region "Yellow Color Slider"
    Private Sub Yellow_Blue_Slider_Scroll(sender As System.Object, e As System.Windows.Forms.ScrollEventArgs) Handles Yellow_Blue_Slider.Scroll
        Yellow_Blue_NumBox.Value = Yellow_Blue_Slider.Value
    End Sub
    Private Sub Yellow_Green_Slider_Scroll(sender As System.Object, e As System.Windows.Forms.ScrollEventArgs) Handles Yellow_Green_Slider.Scroll
        Yellow_Green_NumBox.Value = Yellow_Green_Slider.Value
    End Sub
    Private Sub Yellow_Red_Slider_Scroll(sender As System.Object, e As System.Windows.Forms.ScrollEventArgs) Handles Yellow_Red_Slider.Scroll
        Yellow_Red_NumBox.Value = Yellow_Red_Slider.Value
    End Sub
#End Region

#Region "Yellow Num Box"
    Private Sub Yellow_Blue_NumBox_ValueChanged(sender As Object, e As System.EventArgs) Handles Yellow_Blue_NumBox.ValueChanged
        'Change the slider if needed
        If Yellow_Blue_Slider.Value <> Yellow_Blue_NumBox.Value Then Yellow_Blue_Slider.Value = Yellow_Blue_NumBox.Value
        'Change the picture chosen
        Yellow_Shaman_Picture.Image.Dispose()
        Yellow_Shaman_Picture.Image = My.Resources.Shaman_Yellow
        yellow.B = Yellow_Blue_NumBox.Value
        ReplaceWhiteInImage(Yellow_Shaman_Picture, yellow)
        Yellow_Tribe_Icon.BackColor = Color.FromArgb(yellow.R, yellow.G, yellow.B)
    End Sub
    Private Sub Yellow_Green_NumBox_ValueChanged(sender As Object, e As System.EventArgs) Handles Yellow_Green_NumBox.ValueChanged
        'Change the slider if needed
        If Yellow_Green_Slider.Value <> Yellow_Green_NumBox.Value Then Yellow_Green_Slider.Value = Yellow_Green_NumBox.Value
        'Change the picture chosen
        Yellow_Shaman_Picture.Image.Dispose()
        Yellow_Shaman_Picture.Image = My.Resources.Shaman_Yellow
        yellow.G = Yellow_Green_NumBox.Value
        ReplaceWhiteInImage(Yellow_Shaman_Picture, yellow)
        Yellow_Tribe_Icon.BackColor = Color.FromArgb(yellow.R, yellow.G, yellow.B)
    End Sub
    Private Sub Yellow_Red_NumBox_ValueChanged(sender As Object, e As System.EventArgs) Handles Yellow_Red_NumBox.ValueChanged
        'Change the slider if needed
        If Yellow_Red_Slider.Value <> Yellow_Red_NumBox.Value Then Yellow_Red_Slider.Value = Yellow_Red_NumBox.Value
        'Change the picture chosen
        Yellow_Shaman_Picture.Image.Dispose()
        Yellow_Shaman_Picture.Image = My.Resources.Shaman_Yellow
        yellow.R = Yellow_Red_NumBox.Value
        ReplaceWhiteInImage(Yellow_Shaman_Picture, yellow)
        Yellow_Tribe_Icon.BackColor = Color.FromArgb(yellow.R, yellow.G, yellow.B)
    End Sub
#End Region

#Region "Yellow Tribal Icon"
    Private Sub Yellow_Tribe_Icon_Click(sender As Object, e As System.EventArgs) Handles Yellow_Tribe_Icon.Click
        Dim CD As New ColorDialog
        CD.AllowFullOpen = True
        CD.AnyColor = True
        If CD.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
            Yellow_Red_NumBox.Value = CD.Color.R
            Yellow_Green_NumBox.Value = CD.Color.G
            Yellow_Blue_NumBox.Value = CD.Color.B
        End If
    End Sub
#End Region

#Region "Green Num Box"
    Private Sub Green_Blue_NumBox_ValueChanged(sender As Object, e As System.EventArgs) Handles Green_Blue_NumBox.ValueChanged
        'Change the slider if needed
        If Green_Blue_Slider.Value <> Green_Blue_NumBox.Value Then Green_Blue_Slider.Value = Green_Blue_NumBox.Value
        'Change the picture chosen
        Green_Shaman_Picture.Image.Dispose()
        Green_Shaman_Picture.Image = My.Resources.Shaman_Green
        green.B = Green_Blue_NumBox.Value
        ReplaceWhiteInImage(Green_Shaman_Picture, green)
        Green_Tribe_Icon.BackColor = Color.FromArgb(green.R, green.G, green.B)
    End Sub
    Private Sub Green_Green_NumBox_ValueChanged(sender As Object, e As System.EventArgs) Handles Green_Green_NumBox.ValueChanged
        'Change the slider if needed
        If Green_Green_Slider.Value <> Green_Green_NumBox.Value Then Green_Green_Slider.Value = Green_Green_NumBox.Value
        'Change the picture chosen
        Green_Shaman_Picture.Image.Dispose()
        Green_Shaman_Picture.Image = My.Resources.Shaman_Green
        green.G = Green_Green_NumBox.Value
        ReplaceWhiteInImage(Green_Shaman_Picture, green)
        Green_Tribe_Icon.BackColor = Color.FromArgb(green.R, green.G, green.B)
    End Sub
    Private Sub Green_Red_NumBox_ValueChanged(sender As Object, e As System.EventArgs) Handles Green_Red_NumBox.ValueChanged
        'Change the slider if needed
        If Green_Red_Slider.Value <> Green_Red_NumBox.Value Then Green_Red_Slider.Value = Green_Red_NumBox.Value
        'Change the picture chosen
        Green_Shaman_Picture.Image.Dispose()
        Green_Shaman_Picture.Image = My.Resources.Shaman_Green
        green.R = Green_Red_NumBox.Value
        ReplaceWhiteInImage(Green_Shaman_Picture, green)
        Green_Tribe_Icon.BackColor = Color.FromArgb(green.R, green.G, green.B)
    End Sub
#End Region


#Region "Green Color Slider"
    Private Sub Green_Red_Slider_Scroll(sender As System.Object, e As System.Windows.Forms.ScrollEventArgs) Handles Green_Red_Slider.Scroll
        Green_Red_NumBox.Value = Green_Red_Slider.Value
    End Sub
    Private Sub Green_Green_Slider_Scroll(sender As System.Object, e As System.Windows.Forms.ScrollEventArgs) Handles Green_Green_Slider.Scroll
        Green_Green_NumBox.Value = Green_Green_Slider.Value
    End Sub
    Private Sub Green_Blue_Slider_Scroll(sender As System.Object, e As System.Windows.Forms.ScrollEventArgs) Handles Green_Blue_Slider.Scroll
        Green_Blue_NumBox.Value = Green_Blue_Slider.Value
    End Sub
#End Region

#Region "Green Tribal Icon"
    Private Sub Green_Tribe_Icon_Click(sender As Object, e As System.EventArgs) Handles Green_Tribe_Icon.Click
        Dim CD As New ColorDialog
        CD.AllowFullOpen = True
        CD.AnyColor = True
        If CD.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
            Green_Red_NumBox.Value = CD.Color.R
            Green_Green_NumBox.Value = CD.Color.G
            Green_Blue_NumBox.Value = CD.Color.B
        End If
    End Sub
#End Region

    Public Sub ReplaceWhiteInImage(pic As PictureBox, col As Populous.Populous.colors.RGB)
        ' The bitmap shown in the box is edited in place, so the caller must put a fresh image in
        ' the box first. Pixels recoloured on an earlier pass are no longer white and would not
        ' change again.
        Dim ProcessedImage As Bitmap = pic.Image
        Dim red, green, blue As Byte
        'Now Replace White
        For x As Integer = 0 To ProcessedImage.Width - 1
            For y As Integer = 0 To ProcessedImage.Height - 1
                ' With no argument, MakeTransparent makes the colour of the lower-left pixel
                ' transparent across the whole bitmap.
                ProcessedImage.MakeTransparent()
                red = ProcessedImage.GetPixel(x, y).R
                green = ProcessedImage.GetPixel(x, y).G
                blue = ProcessedImage.GetPixel(x, y).B

                ' A pixel counts as white only when all three channels are 254 or 255. So (254,
                ' 255, 254) is recoloured, but (253, 255, 255) is kept. The new colour is fully
                ' opaque, since FromArgb with three values sets alpha to 255.
                If blue > 253 And green > 253 And red > 253 Then ProcessedImage.SetPixel(x, y, Color.FromArgb(col.R, col.G, col.B))

            Next
        Next
    End Sub

    Private Sub SaveToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        Dim BC As New colors
        ' Colours are passed to Set in the order blue, red, yellow, green. Nothing is written
        ' until this menu item is used.
        BC.Set(blue, red, yellow, green)
    End Sub

    Private Sub MapCheckerToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles MapCheckerToolStripMenuItem.Click
        My.Forms.OpenGL_Render.Show()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Application.Exit()
    End Sub
    Private Sub HardwareToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles HardwareToolStripMenuItem.Click
        Dim GoodProc As Process
        ' The executable name is joined to the install path with a backslash, so the path must not
        ' end in one.
        GoodProc = System.Diagnostics.Process.Start(Info.InstallPath & "\D3DPopTB.exe")
        Dim BCL As New memory(GoodProc)
        BCL.gameMode = mode.Hardware
        ' The tribe and camera options are set on BCL only after WatchGameStart returns.
        BCL.WatchGameStart()
        ' The indexes follow the combo item order Blue, Red, Yellow, Green. With no selection,
        ' none of these lines runs.
        If Launch_Option_Color.SelectedIndex = 0 Then BCL.tribe = tribe.blue
        If Launch_Option_Color.SelectedIndex = 1 Then BCL.tribe = tribe.red
        If Launch_Option_Color.SelectedIndex = 2 Then BCL.tribe = tribe.yellow
        If Launch_Option_Color.SelectedIndex = 3 Then BCL.tribe = tribe.green
        ' Angle is only ever set to True here. An unchecked box leaves it as memory was
        ' constructed.
        If CheckBox1.Checked Then BCL.Angle = True
    End Sub

    Private Sub SoftwareToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles SoftwareToolStripMenuItem.Click

        Dim SoftProc As New Process
        With SoftProc
            ' With UseShellExecute off, FileName is started directly as an executable.
            .StartInfo.UseShellExecute = False
            .StartInfo.FileName = Info.InstallPath & "\PopTB.exe"
            .Start()
        End With
        Dim BCU As New memory(SoftProc)
        BCU.gameMode = mode.Software
        ' Same ordering and index mapping as the hardware launch.
        BCU.WatchGameStart()
        If Launch_Option_Color.SelectedIndex = 0 Then BCU.tribe = tribe.blue
        If Launch_Option_Color.SelectedIndex = 1 Then BCU.tribe = tribe.red
        If Launch_Option_Color.SelectedIndex = 2 Then BCU.tribe = tribe.yellow
        If Launch_Option_Color.SelectedIndex = 3 Then BCU.tribe = tribe.green
        If CheckBox1.Checked Then BCU.Angle = True

    End Sub
End Class
