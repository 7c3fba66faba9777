<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TribeCust
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TribeCust))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MapCheckerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LaunchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LaunchPopulousToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HardwareToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SoftwareToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.Launch_Option_Color = New System.Windows.Forms.ToolStripComboBox()
        Me.Blue_Tribe_Icon = New System.Windows.Forms.PictureBox()
        Me.Green_Shaman_Picture = New System.Windows.Forms.PictureBox()
        Me.Yellow_Shaman_Picture = New System.Windows.Forms.PictureBox()
        Me.Blue_Shaman_Picture = New System.Windows.Forms.PictureBox()
        Me.Red_Shaman_Picture = New System.Windows.Forms.PictureBox()
        Me.Red_Tribe_Icon = New System.Windows.Forms.PictureBox()
        Me.Yellow_Tribe_Icon = New System.Windows.Forms.PictureBox()
        Me.Green_Tribe_Icon = New System.Windows.Forms.PictureBox()
        Me.Blue_Box = New System.Windows.Forms.GroupBox()
        Me.Blue_Red_Label = New System.Windows.Forms.Label()
        Me.Blue_Blue_Label = New System.Windows.Forms.Label()
        Me.Blue_Green_Label = New System.Windows.Forms.Label()
        Me.Blue_Blue_NumBox = New System.Windows.Forms.NumericUpDown()
        Me.Blue_Green_NumBox = New System.Windows.Forms.NumericUpDown()
        Me.Blue_Red_NumBox = New System.Windows.Forms.NumericUpDown()
        Me.Blue_Blue_Label_Slider = New System.Windows.Forms.Label()
        Me.Blue_Blue_Slider = New System.Windows.Forms.HScrollBar()
        Me.Blue_Green_Label_Slider = New System.Windows.Forms.Label()
        Me.Blue_Green_Slider = New System.Windows.Forms.HScrollBar()
        Me.Blue_Red_Label_Slider = New System.Windows.Forms.Label()
        Me.Blue_Red_Slider = New System.Windows.Forms.HScrollBar()
        Me.Red_Box = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Red_Blue_NumBox = New System.Windows.Forms.NumericUpDown()
        Me.Red_Green_NumBox = New System.Windows.Forms.NumericUpDown()
        Me.Red_Red_NumBox = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Red_Blue_Slider = New System.Windows.Forms.HScrollBar()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Red_Green_Slider = New System.Windows.Forms.HScrollBar()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Red_Red_Slider = New System.Windows.Forms.HScrollBar()
        Me.Yellow_Box = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Yellow_Blue_NumBox = New System.Windows.Forms.NumericUpDown()
        Me.Yellow_Green_NumBox = New System.Windows.Forms.NumericUpDown()
        Me.Yellow_Red_NumBox = New System.Windows.Forms.NumericUpDown()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Yellow_Blue_Slider = New System.Windows.Forms.HScrollBar()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Yellow_Green_Slider = New System.Windows.Forms.HScrollBar()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Yellow_Red_Slider = New System.Windows.Forms.HScrollBar()
        Me.Green_Box = New System.Windows.Forms.GroupBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Green_Red_Slider = New System.Windows.Forms.HScrollBar()
        Me.Green_Blue_NumBox = New System.Windows.Forms.NumericUpDown()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Green_Green_NumBox = New System.Windows.Forms.NumericUpDown()
        Me.Green_Green_Slider = New System.Windows.Forms.HScrollBar()
        Me.Green_Red_NumBox = New System.Windows.Forms.NumericUpDown()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Green_Blue_Slider = New System.Windows.Forms.HScrollBar()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.Blue_Tribe_Icon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Green_Shaman_Picture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Yellow_Shaman_Picture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Blue_Shaman_Picture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Red_Shaman_Picture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Red_Tribe_Icon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Yellow_Tribe_Icon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Green_Tribe_Icon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Blue_Box.SuspendLayout()
        CType(Me.Blue_Blue_NumBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Blue_Green_NumBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Blue_Red_NumBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Red_Box.SuspendLayout()
        CType(Me.Red_Blue_NumBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Red_Green_NumBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Red_Red_NumBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Yellow_Box.SuspendLayout()
        CType(Me.Yellow_Blue_NumBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Yellow_Green_NumBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Yellow_Red_NumBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Green_Box.SuspendLayout()
        CType(Me.Green_Blue_NumBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Green_Green_NumBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Green_Red_NumBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.LaunchToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(784, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SaveToolStripMenuItem, Me.MapCheckerToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(98, 22)
        Me.SaveToolStripMenuItem.Text = "Save"
        '
        'MapCheckerToolStripMenuItem
        '
        Me.MapCheckerToolStripMenuItem.Name = "MapCheckerToolStripMenuItem"
        Me.MapCheckerToolStripMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.MapCheckerToolStripMenuItem.Text = "Map Checker"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(98, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'LaunchToolStripMenuItem
        '
        Me.LaunchToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LaunchPopulousToolStripMenuItem, Me.ToolStripSeparator1, Me.Launch_Option_Color})
        Me.LaunchToolStripMenuItem.Name = "LaunchToolStripMenuItem"
        Me.LaunchToolStripMenuItem.Size = New System.Drawing.Size(58, 20)
        Me.LaunchToolStripMenuItem.Text = "Launch"
        '
        'LaunchPopulousToolStripMenuItem
        '
        Me.LaunchPopulousToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HardwareToolStripMenuItem, Me.SoftwareToolStripMenuItem})
        Me.LaunchPopulousToolStripMenuItem.Name = "LaunchPopulousToolStripMenuItem"
        Me.LaunchPopulousToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.LaunchPopulousToolStripMenuItem.Text = "Launch Populous"
        '
        'HardwareToolStripMenuItem
        '
        Me.HardwareToolStripMenuItem.Name = "HardwareToolStripMenuItem"
        Me.HardwareToolStripMenuItem.Size = New System.Drawing.Size(125, 22)
        Me.HardwareToolStripMenuItem.Text = "Hardware"
        '
        'SoftwareToolStripMenuItem
        '
        Me.SoftwareToolStripMenuItem.Name = "SoftwareToolStripMenuItem"
        Me.SoftwareToolStripMenuItem.Size = New System.Drawing.Size(125, 22)
        Me.SoftwareToolStripMenuItem.Text = "Software"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(178, 6)
        '
        'Launch_Option_Color
        '
        Me.Launch_Option_Color.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Launch_Option_Color.Items.AddRange(New Object() {"Blue", "Red", "Yellow", "Green"})
        Me.Launch_Option_Color.Name = "Launch_Option_Color"
        Me.Launch_Option_Color.Size = New System.Drawing.Size(121, 23)
        Me.Launch_Option_Color.ToolTipText = "Play as a color. "
        '
        'Blue_Tribe_Icon
        '
        Me.Blue_Tribe_Icon.Location = New System.Drawing.Point(62, 19)
        Me.Blue_Tribe_Icon.Name = "Blue_Tribe_Icon"
        Me.Blue_Tribe_Icon.Size = New System.Drawing.Size(58, 23)
        Me.Blue_Tribe_Icon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Blue_Tribe_Icon.TabIndex = 5
        Me.Blue_Tribe_Icon.TabStop = False
        '
        'Green_Shaman_Picture
        '
        Me.Green_Shaman_Picture.Image = My.Resources.Resources.Shaman_Green
        Me.Green_Shaman_Picture.Location = New System.Drawing.Point(11, 19)
        Me.Green_Shaman_Picture.Name = "Green_Shaman_Picture"
        Me.Green_Shaman_Picture.Size = New System.Drawing.Size(50, 83)
        Me.Green_Shaman_Picture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Green_Shaman_Picture.TabIndex = 4
        Me.Green_Shaman_Picture.TabStop = False
        '
        'Yellow_Shaman_Picture
        '
        Me.Yellow_Shaman_Picture.Image = CType(resources.GetObject("Yellow_Shaman_Picture.Image"), System.Drawing.Image)
        Me.Yellow_Shaman_Picture.Location = New System.Drawing.Point(11, 19)
        Me.Yellow_Shaman_Picture.Name = "Yellow_Shaman_Picture"
        Me.Yellow_Shaman_Picture.Size = New System.Drawing.Size(50, 83)
        Me.Yellow_Shaman_Picture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Yellow_Shaman_Picture.TabIndex = 3
        Me.Yellow_Shaman_Picture.TabStop = False
        '
        'Blue_Shaman_Picture
        '
        Me.Blue_Shaman_Picture.Image = My.Resources.Resources.Shaman_Blue
        Me.Blue_Shaman_Picture.Location = New System.Drawing.Point(6, 19)
        Me.Blue_Shaman_Picture.Name = "Blue_Shaman_Picture"
        Me.Blue_Shaman_Picture.Size = New System.Drawing.Size(50, 83)
        Me.Blue_Shaman_Picture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Blue_Shaman_Picture.TabIndex = 2
        Me.Blue_Shaman_Picture.TabStop = False
        '
        'Red_Shaman_Picture
        '
        Me.Red_Shaman_Picture.Image = My.Resources.Resources.Shaman_Red
        Me.Red_Shaman_Picture.Location = New System.Drawing.Point(6, 19)
        Me.Red_Shaman_Picture.Name = "Red_Shaman_Picture"
        Me.Red_Shaman_Picture.Size = New System.Drawing.Size(70, 78)
        Me.Red_Shaman_Picture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Red_Shaman_Picture.TabIndex = 1
        Me.Red_Shaman_Picture.TabStop = False
        '
        'Red_Tribe_Icon
        '
        Me.Red_Tribe_Icon.Location = New System.Drawing.Point(82, 19)
        Me.Red_Tribe_Icon.Name = "Red_Tribe_Icon"
        Me.Red_Tribe_Icon.Size = New System.Drawing.Size(58, 23)
        Me.Red_Tribe_Icon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Red_Tribe_Icon.TabIndex = 6
        Me.Red_Tribe_Icon.TabStop = False
        '
        'Yellow_Tribe_Icon
        '
        Me.Yellow_Tribe_Icon.Location = New System.Drawing.Point(67, 19)
        Me.Yellow_Tribe_Icon.Name = "Yellow_Tribe_Icon"
        Me.Yellow_Tribe_Icon.Size = New System.Drawing.Size(58, 23)
        Me.Yellow_Tribe_Icon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Yellow_Tribe_Icon.TabIndex = 7
        Me.Yellow_Tribe_Icon.TabStop = False
        '
        'Green_Tribe_Icon
        '
        Me.Green_Tribe_Icon.Location = New System.Drawing.Point(67, 19)
        Me.Green_Tribe_Icon.Name = "Green_Tribe_Icon"
        Me.Green_Tribe_Icon.Size = New System.Drawing.Size(58, 23)
        Me.Green_Tribe_Icon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Green_Tribe_Icon.TabIndex = 8
        Me.Green_Tribe_Icon.TabStop = False
        '
        'Blue_Box
        '
        Me.Blue_Box.Controls.Add(Me.Blue_Red_Label)
        Me.Blue_Box.Controls.Add(Me.Blue_Blue_Label)
        Me.Blue_Box.Controls.Add(Me.Blue_Green_Label)
        Me.Blue_Box.Controls.Add(Me.Blue_Blue_NumBox)
        Me.Blue_Box.Controls.Add(Me.Blue_Green_NumBox)
        Me.Blue_Box.Controls.Add(Me.Blue_Red_NumBox)
        Me.Blue_Box.Controls.Add(Me.Blue_Blue_Label_Slider)
        Me.Blue_Box.Controls.Add(Me.Blue_Blue_Slider)
        Me.Blue_Box.Controls.Add(Me.Blue_Green_Label_Slider)
        Me.Blue_Box.Controls.Add(Me.Blue_Green_Slider)
        Me.Blue_Box.Controls.Add(Me.Blue_Red_Label_Slider)
        Me.Blue_Box.Controls.Add(Me.Blue_Red_Slider)
        Me.Blue_Box.Controls.Add(Me.Blue_Shaman_Picture)
        Me.Blue_Box.Controls.Add(Me.Blue_Tribe_Icon)
        Me.Blue_Box.ForeColor = System.Drawing.Color.Blue
        Me.Blue_Box.Location = New System.Drawing.Point(12, 40)
        Me.Blue_Box.Name = "Blue_Box"
        Me.Blue_Box.Size = New System.Drawing.Size(186, 281)
        Me.Blue_Box.TabIndex = 9
        Me.Blue_Box.TabStop = False
        Me.Blue_Box.Text = "Blue"
        '
        'Blue_Red_Label
        '
        Me.Blue_Red_Label.AutoSize = True
        Me.Blue_Red_Label.ForeColor = System.Drawing.Color.White
        Me.Blue_Red_Label.Location = New System.Drawing.Point(3, 110)
        Me.Blue_Red_Label.Name = "Blue_Red_Label"
        Me.Blue_Red_Label.Size = New System.Drawing.Size(27, 13)
        Me.Blue_Red_Label.TabIndex = 19
        Me.Blue_Red_Label.Text = "Red"
        '
        'Blue_Blue_Label
        '
        Me.Blue_Blue_Label.AutoSize = True
        Me.Blue_Blue_Label.ForeColor = System.Drawing.Color.White
        Me.Blue_Blue_Label.Location = New System.Drawing.Point(115, 110)
        Me.Blue_Blue_Label.Name = "Blue_Blue_Label"
        Me.Blue_Blue_Label.Size = New System.Drawing.Size(28, 13)
        Me.Blue_Blue_Label.TabIndex = 18
        Me.Blue_Blue_Label.Text = "Blue"
        '
        'Blue_Green_Label
        '
        Me.Blue_Green_Label.AutoSize = True
        Me.Blue_Green_Label.ForeColor = System.Drawing.Color.White
        Me.Blue_Green_Label.Location = New System.Drawing.Point(59, 110)
        Me.Blue_Green_Label.Name = "Blue_Green_Label"
        Me.Blue_Green_Label.Size = New System.Drawing.Size(36, 13)
        Me.Blue_Green_Label.TabIndex = 17
        Me.Blue_Green_Label.Text = "Green"
        '
        'Blue_Blue_NumBox
        '
        Me.Blue_Blue_NumBox.Location = New System.Drawing.Point(118, 126)
        Me.Blue_Blue_NumBox.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.Blue_Blue_NumBox.Name = "Blue_Blue_NumBox"
        Me.Blue_Blue_NumBox.Size = New System.Drawing.Size(50, 20)
        Me.Blue_Blue_NumBox.TabIndex = 16
        '
        'Blue_Green_NumBox
        '
        Me.Blue_Green_NumBox.Location = New System.Drawing.Point(62, 126)
        Me.Blue_Green_NumBox.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.Blue_Green_NumBox.Name = "Blue_Green_NumBox"
        Me.Blue_Green_NumBox.Size = New System.Drawing.Size(50, 20)
        Me.Blue_Green_NumBox.TabIndex = 15
        '
        'Blue_Red_NumBox
        '
        Me.Blue_Red_NumBox.Location = New System.Drawing.Point(6, 126)
        Me.Blue_Red_NumBox.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.Blue_Red_NumBox.Name = "Blue_Red_NumBox"
        Me.Blue_Red_NumBox.Size = New System.Drawing.Size(50, 20)
        Me.Blue_Red_NumBox.TabIndex = 14
        '
        'Blue_Blue_Label_Slider
        '
        Me.Blue_Blue_Label_Slider.AutoSize = True
        Me.Blue_Blue_Label_Slider.ForeColor = System.Drawing.Color.White
        Me.Blue_Blue_Label_Slider.Location = New System.Drawing.Point(3, 239)
        Me.Blue_Blue_Label_Slider.Name = "Blue_Blue_Label_Slider"
        Me.Blue_Blue_Label_Slider.Size = New System.Drawing.Size(28, 13)
        Me.Blue_Blue_Label_Slider.TabIndex = 13
        Me.Blue_Blue_Label_Slider.Text = "Blue"
        '
        'Blue_Blue_Slider
        '
        Me.Blue_Blue_Slider.LargeChange = 1
        Me.Blue_Blue_Slider.Location = New System.Drawing.Point(5, 252)
        Me.Blue_Blue_Slider.Maximum = 255
        Me.Blue_Blue_Slider.Name = "Blue_Blue_Slider"
        Me.Blue_Blue_Slider.Size = New System.Drawing.Size(177, 17)
        Me.Blue_Blue_Slider.TabIndex = 12
        '
        'Blue_Green_Label_Slider
        '
        Me.Blue_Green_Label_Slider.AutoSize = True
        Me.Blue_Green_Label_Slider.ForeColor = System.Drawing.Color.White
        Me.Blue_Green_Label_Slider.Location = New System.Drawing.Point(3, 204)
        Me.Blue_Green_Label_Slider.Name = "Blue_Green_Label_Slider"
        Me.Blue_Green_Label_Slider.Size = New System.Drawing.Size(36, 13)
        Me.Blue_Green_Label_Slider.TabIndex = 11
        Me.Blue_Green_Label_Slider.Text = "Green"
        '
        'Blue_Green_Slider
        '
        Me.Blue_Green_Slider.LargeChange = 1
        Me.Blue_Green_Slider.Location = New System.Drawing.Point(5, 217)
        Me.Blue_Green_Slider.Maximum = 255
        Me.Blue_Green_Slider.Name = "Blue_Green_Slider"
        Me.Blue_Green_Slider.Size = New System.Drawing.Size(177, 17)
        Me.Blue_Green_Slider.TabIndex = 10
        '
        'Blue_Red_Label_Slider
        '
        Me.Blue_Red_Label_Slider.AutoSize = True
        Me.Blue_Red_Label_Slider.ForeColor = System.Drawing.Color.White
        Me.Blue_Red_Label_Slider.Location = New System.Drawing.Point(3, 165)
        Me.Blue_Red_Label_Slider.Name = "Blue_Red_Label_Slider"
        Me.Blue_Red_Label_Slider.Size = New System.Drawing.Size(27, 13)
        Me.Blue_Red_Label_Slider.TabIndex = 9
        Me.Blue_Red_Label_Slider.Text = "Red"
        '
        'Blue_Red_Slider
        '
        Me.Blue_Red_Slider.LargeChange = 1
        Me.Blue_Red_Slider.Location = New System.Drawing.Point(5, 178)
        Me.Blue_Red_Slider.Maximum = 255
        Me.Blue_Red_Slider.Name = "Blue_Red_Slider"
        Me.Blue_Red_Slider.Size = New System.Drawing.Size(177, 17)
        Me.Blue_Red_Slider.TabIndex = 6
        '
        'Red_Box
        '
        Me.Red_Box.Controls.Add(Me.Label1)
        Me.Red_Box.Controls.Add(Me.Label2)
        Me.Red_Box.Controls.Add(Me.Label3)
        Me.Red_Box.Controls.Add(Me.Red_Blue_NumBox)
        Me.Red_Box.Controls.Add(Me.Red_Green_NumBox)
        Me.Red_Box.Controls.Add(Me.Red_Red_NumBox)
        Me.Red_Box.Controls.Add(Me.Label4)
        Me.Red_Box.Controls.Add(Me.Red_Blue_Slider)
        Me.Red_Box.Controls.Add(Me.Label5)
        Me.Red_Box.Controls.Add(Me.Red_Green_Slider)
        Me.Red_Box.Controls.Add(Me.Label6)
        Me.Red_Box.Controls.Add(Me.Red_Red_Slider)
        Me.Red_Box.Controls.Add(Me.Red_Tribe_Icon)
        Me.Red_Box.Controls.Add(Me.Red_Shaman_Picture)
        Me.Red_Box.ForeColor = System.Drawing.Color.Red
        Me.Red_Box.Location = New System.Drawing.Point(204, 40)
        Me.Red_Box.Name = "Red_Box"
        Me.Red_Box.Size = New System.Drawing.Size(186, 281)
        Me.Red_Box.TabIndex = 10
        Me.Red_Box.TabStop = False
        Me.Red_Box.Text = "Red"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(0, 110)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(27, 13)
        Me.Label1.TabIndex = 31
        Me.Label1.Text = "Red"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(112, 110)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(28, 13)
        Me.Label2.TabIndex = 30
        Me.Label2.Text = "Blue"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(56, 110)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(36, 13)
        Me.Label3.TabIndex = 29
        Me.Label3.Text = "Green"
        '
        'Red_Blue_NumBox
        '
        Me.Red_Blue_NumBox.Location = New System.Drawing.Point(115, 126)
        Me.Red_Blue_NumBox.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.Red_Blue_NumBox.Name = "Red_Blue_NumBox"
        Me.Red_Blue_NumBox.Size = New System.Drawing.Size(50, 20)
        Me.Red_Blue_NumBox.TabIndex = 28
        '
        'Red_Green_NumBox
        '
        Me.Red_Green_NumBox.Location = New System.Drawing.Point(59, 126)
        Me.Red_Green_NumBox.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.Red_Green_NumBox.Name = "Red_Green_NumBox"
        Me.Red_Green_NumBox.Size = New System.Drawing.Size(50, 20)
        Me.Red_Green_NumBox.TabIndex = 27
        '
        'Red_Red_NumBox
        '
        Me.Red_Red_NumBox.Location = New System.Drawing.Point(3, 126)
        Me.Red_Red_NumBox.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.Red_Red_NumBox.Name = "Red_Red_NumBox"
        Me.Red_Red_NumBox.Size = New System.Drawing.Size(50, 20)
        Me.Red_Red_NumBox.TabIndex = 26
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(1, 239)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(28, 13)
        Me.Label4.TabIndex = 25
        Me.Label4.Text = "Blue"
        '
        'Red_Blue_Slider
        '
        Me.Red_Blue_Slider.LargeChange = 1
        Me.Red_Blue_Slider.Location = New System.Drawing.Point(3, 252)
        Me.Red_Blue_Slider.Maximum = 255
        Me.Red_Blue_Slider.Name = "Red_Blue_Slider"
        Me.Red_Blue_Slider.Size = New System.Drawing.Size(177, 17)
        Me.Red_Blue_Slider.TabIndex = 24
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(1, 204)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(36, 13)
        Me.Label5.TabIndex = 23
        Me.Label5.Text = "Green"
        '
        'Red_Green_Slider
        '
        Me.Red_Green_Slider.LargeChange = 1
        Me.Red_Green_Slider.Location = New System.Drawing.Point(3, 217)
        Me.Red_Green_Slider.Maximum = 255
        Me.Red_Green_Slider.Name = "Red_Green_Slider"
        Me.Red_Green_Slider.Size = New System.Drawing.Size(177, 17)
        Me.Red_Green_Slider.TabIndex = 22
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(1, 165)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(27, 13)
        Me.Label6.TabIndex = 21
        Me.Label6.Text = "Red"
        '
        'Red_Red_Slider
        '
        Me.Red_Red_Slider.LargeChange = 1
        Me.Red_Red_Slider.Location = New System.Drawing.Point(3, 178)
        Me.Red_Red_Slider.Maximum = 255
        Me.Red_Red_Slider.Name = "Red_Red_Slider"
        Me.Red_Red_Slider.Size = New System.Drawing.Size(177, 17)
        Me.Red_Red_Slider.TabIndex = 20
        '
        'Yellow_Box
        '
        Me.Yellow_Box.Controls.Add(Me.Label7)
        Me.Yellow_Box.Controls.Add(Me.Label8)
        Me.Yellow_Box.Controls.Add(Me.Label9)
        Me.Yellow_Box.Controls.Add(Me.Yellow_Blue_NumBox)
        Me.Yellow_Box.Controls.Add(Me.Yellow_Green_NumBox)
        Me.Yellow_Box.Controls.Add(Me.Yellow_Red_NumBox)
        Me.Yellow_Box.Controls.Add(Me.Label10)
        Me.Yellow_Box.Controls.Add(Me.Yellow_Blue_Slider)
        Me.Yellow_Box.Controls.Add(Me.Label11)
        Me.Yellow_Box.Controls.Add(Me.Yellow_Green_Slider)
        Me.Yellow_Box.Controls.Add(Me.Label12)
        Me.Yellow_Box.Controls.Add(Me.Yellow_Red_Slider)
        Me.Yellow_Box.Controls.Add(Me.Yellow_Tribe_Icon)
        Me.Yellow_Box.Controls.Add(Me.Yellow_Shaman_Picture)
        Me.Yellow_Box.ForeColor = System.Drawing.Color.Yellow
        Me.Yellow_Box.Location = New System.Drawing.Point(396, 40)
        Me.Yellow_Box.Name = "Yellow_Box"
        Me.Yellow_Box.Size = New System.Drawing.Size(186, 281)
        Me.Yellow_Box.TabIndex = 11
        Me.Yellow_Box.TabStop = False
        Me.Yellow_Box.Text = "Yellow"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(3, 110)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(27, 13)
        Me.Label7.TabIndex = 31
        Me.Label7.Text = "Red"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(115, 110)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(28, 13)
        Me.Label8.TabIndex = 30
        Me.Label8.Text = "Blue"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(59, 110)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(36, 13)
        Me.Label9.TabIndex = 29
        Me.Label9.Text = "Green"
        '
        'Yellow_Blue_NumBox
        '
        Me.Yellow_Blue_NumBox.Location = New System.Drawing.Point(118, 126)
        Me.Yellow_Blue_NumBox.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.Yellow_Blue_NumBox.Name = "Yellow_Blue_NumBox"
        Me.Yellow_Blue_NumBox.Size = New System.Drawing.Size(50, 20)
        Me.Yellow_Blue_NumBox.TabIndex = 28
        '
        'Yellow_Green_NumBox
        '
        Me.Yellow_Green_NumBox.Location = New System.Drawing.Point(62, 126)
        Me.Yellow_Green_NumBox.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.Yellow_Green_NumBox.Name = "Yellow_Green_NumBox"
        Me.Yellow_Green_NumBox.Size = New System.Drawing.Size(50, 20)
        Me.Yellow_Green_NumBox.TabIndex = 27
        '
        'Yellow_Red_NumBox
        '
        Me.Yellow_Red_NumBox.Location = New System.Drawing.Point(6, 126)
        Me.Yellow_Red_NumBox.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.Yellow_Red_NumBox.Name = "Yellow_Red_NumBox"
        Me.Yellow_Red_NumBox.Size = New System.Drawing.Size(50, 20)
        Me.Yellow_Red_NumBox.TabIndex = 26
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(3, 239)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(28, 13)
        Me.Label10.TabIndex = 25
        Me.Label10.Text = "Blue"
        '
        'Yellow_Blue_Slider
        '
        Me.Yellow_Blue_Slider.LargeChange = 1
        Me.Yellow_Blue_Slider.Location = New System.Drawing.Point(5, 252)
        Me.Yellow_Blue_Slider.Maximum = 255
        Me.Yellow_Blue_Slider.Name = "Yellow_Blue_Slider"
        Me.Yellow_Blue_Slider.Size = New System.Drawing.Size(177, 17)
        Me.Yellow_Blue_Slider.TabIndex = 24
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(3, 204)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(36, 13)
        Me.Label11.TabIndex = 23
        Me.Label11.Text = "Green"
        '
        'Yellow_Green_Slider
        '
        Me.Yellow_Green_Slider.LargeChange = 1
        Me.Yellow_Green_Slider.Location = New System.Drawing.Point(5, 217)
        Me.Yellow_Green_Slider.Maximum = 255
        Me.Yellow_Green_Slider.Name = "Yellow_Green_Slider"
        Me.Yellow_Green_Slider.Size = New System.Drawing.Size(177, 17)
        Me.Yellow_Green_Slider.TabIndex = 22
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(3, 165)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(27, 13)
        Me.Label12.TabIndex = 21
        Me.Label12.Text = "Red"
        '
        'Yellow_Red_Slider
        '
        Me.Yellow_Red_Slider.LargeChange = 1
        Me.Yellow_Red_Slider.Location = New System.Drawing.Point(5, 178)
        Me.Yellow_Red_Slider.Maximum = 255
        Me.Yellow_Red_Slider.Name = "Yellow_Red_Slider"
        Me.Yellow_Red_Slider.Size = New System.Drawing.Size(177, 17)
        Me.Yellow_Red_Slider.TabIndex = 20
        '
        'Green_Box
        '
        Me.Green_Box.Controls.Add(Me.Label13)
        Me.Green_Box.Controls.Add(Me.Green_Tribe_Icon)
        Me.Green_Box.Controls.Add(Me.Label14)
        Me.Green_Box.Controls.Add(Me.Green_Shaman_Picture)
        Me.Green_Box.Controls.Add(Me.Label15)
        Me.Green_Box.Controls.Add(Me.Green_Red_Slider)
        Me.Green_Box.Controls.Add(Me.Green_Blue_NumBox)
        Me.Green_Box.Controls.Add(Me.Label18)
        Me.Green_Box.Controls.Add(Me.Green_Green_NumBox)
        Me.Green_Box.Controls.Add(Me.Green_Green_Slider)
        Me.Green_Box.Controls.Add(Me.Green_Red_NumBox)
        Me.Green_Box.Controls.Add(Me.Label17)
        Me.Green_Box.Controls.Add(Me.Label16)
        Me.Green_Box.Controls.Add(Me.Green_Blue_Slider)
        Me.Green_Box.ForeColor = System.Drawing.Color.Green
        Me.Green_Box.Location = New System.Drawing.Point(588, 40)
        Me.Green_Box.Name = "Green_Box"
        Me.Green_Box.Size = New System.Drawing.Size(186, 281)
        Me.Green_Box.TabIndex = 12
        Me.Green_Box.TabStop = False
        Me.Green_Box.Text = "Green"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Location = New System.Drawing.Point(3, 110)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(27, 13)
        Me.Label13.TabIndex = 43
        Me.Label13.Text = "Red"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.Color.White
        Me.Label14.Location = New System.Drawing.Point(115, 110)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(28, 13)
        Me.Label14.TabIndex = 42
        Me.Label14.Text = "Blue"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.ForeColor = System.Drawing.Color.White
        Me.Label15.Location = New System.Drawing.Point(59, 110)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(36, 13)
        Me.Label15.TabIndex = 41
        Me.Label15.Text = "Green"
        '
        'Green_Red_Slider
        '
        Me.Green_Red_Slider.LargeChange = 1
        Me.Green_Red_Slider.Location = New System.Drawing.Point(5, 178)
        Me.Green_Red_Slider.Maximum = 255
        Me.Green_Red_Slider.Name = "Green_Red_Slider"
        Me.Green_Red_Slider.Size = New System.Drawing.Size(177, 17)
        Me.Green_Red_Slider.TabIndex = 32
        '
        'Green_Blue_NumBox
        '
        Me.Green_Blue_NumBox.Location = New System.Drawing.Point(118, 126)
        Me.Green_Blue_NumBox.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.Green_Blue_NumBox.Name = "Green_Blue_NumBox"
        Me.Green_Blue_NumBox.Size = New System.Drawing.Size(50, 20)
        Me.Green_Blue_NumBox.TabIndex = 40
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.ForeColor = System.Drawing.Color.White
        Me.Label18.Location = New System.Drawing.Point(3, 165)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(27, 13)
        Me.Label18.TabIndex = 33
        Me.Label18.Text = "Red"
        '
        'Green_Green_NumBox
        '
        Me.Green_Green_NumBox.Location = New System.Drawing.Point(62, 126)
        Me.Green_Green_NumBox.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.Green_Green_NumBox.Name = "Green_Green_NumBox"
        Me.Green_Green_NumBox.Size = New System.Drawing.Size(50, 20)
        Me.Green_Green_NumBox.TabIndex = 39
        '
        'Green_Green_Slider
        '
        Me.Green_Green_Slider.LargeChange = 1
        Me.Green_Green_Slider.Location = New System.Drawing.Point(5, 217)
        Me.Green_Green_Slider.Maximum = 255
        Me.Green_Green_Slider.Name = "Green_Green_Slider"
        Me.Green_Green_Slider.Size = New System.Drawing.Size(177, 17)
        Me.Green_Green_Slider.TabIndex = 34
        '
        'Green_Red_NumBox
        '
        Me.Green_Red_NumBox.Location = New System.Drawing.Point(6, 126)
        Me.Green_Red_NumBox.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.Green_Red_NumBox.Name = "Green_Red_NumBox"
        Me.Green_Red_NumBox.Size = New System.Drawing.Size(50, 20)
        Me.Green_Red_NumBox.TabIndex = 38
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Location = New System.Drawing.Point(3, 204)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(36, 13)
        Me.Label17.TabIndex = 35
        Me.Label17.Text = "Green"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.ForeColor = System.Drawing.Color.White
        Me.Label16.Location = New System.Drawing.Point(3, 239)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(28, 13)
        Me.Label16.TabIndex = 37
        Me.Label16.Text = "Blue"
        '
        'Green_Blue_Slider
        '
        Me.Green_Blue_Slider.LargeChange = 1
        Me.Green_Blue_Slider.Location = New System.Drawing.Point(5, 252)
        Me.Green_Blue_Slider.Maximum = 255
        Me.Green_Blue_Slider.Name = "Green_Blue_Slider"
        Me.Green_Blue_Slider.Size = New System.Drawing.Size(177, 17)
        Me.Green_Blue_Slider.TabIndex = 36
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(12, 323)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(114, 17)
        Me.CheckBox1.TabIndex = 13
        Me.CheckBox1.Text = "Enhanced Camera"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'TribeCust
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DimGray
        Me.ClientSize = New System.Drawing.Size(784, 340)
        Me.Controls.Add(Me.Green_Box)
        Me.Controls.Add(Me.Yellow_Box)
        Me.Controls.Add(Me.Red_Box)
        Me.Controls.Add(Me.Blue_Box)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.CheckBox1)
        Me.DoubleBuffered = True
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(800, 379)
        Me.Name = "TribeCust"
        Me.Text = "Populous Tribe Customizer"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.Blue_Tribe_Icon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Green_Shaman_Picture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Yellow_Shaman_Picture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Blue_Shaman_Picture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Red_Shaman_Picture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Red_Tribe_Icon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Yellow_Tribe_Icon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Green_Tribe_Icon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Blue_Box.ResumeLayout(False)
        Me.Blue_Box.PerformLayout()
        CType(Me.Blue_Blue_NumBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Blue_Green_NumBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Blue_Red_NumBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Red_Box.ResumeLayout(False)
        Me.Red_Box.PerformLayout()
        CType(Me.Red_Blue_NumBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Red_Green_NumBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Red_Red_NumBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Yellow_Box.ResumeLayout(False)
        Me.Yellow_Box.PerformLayout()
        CType(Me.Yellow_Blue_NumBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Yellow_Green_NumBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Yellow_Red_NumBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Green_Box.ResumeLayout(False)
        Me.Green_Box.PerformLayout()
        CType(Me.Green_Blue_NumBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Green_Green_NumBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Green_Red_NumBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Red_Shaman_Picture As System.Windows.Forms.PictureBox
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MapCheckerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LaunchToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LaunchPopulousToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HardwareToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SoftwareToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Launch_Option_Color As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents Blue_Shaman_Picture As System.Windows.Forms.PictureBox
    Friend WithEvents Yellow_Shaman_Picture As System.Windows.Forms.PictureBox
    Friend WithEvents Green_Shaman_Picture As System.Windows.Forms.PictureBox
    Friend WithEvents Blue_Tribe_Icon As System.Windows.Forms.PictureBox
    Friend WithEvents Red_Tribe_Icon As System.Windows.Forms.PictureBox
    Friend WithEvents Yellow_Tribe_Icon As System.Windows.Forms.PictureBox
    Friend WithEvents Green_Tribe_Icon As System.Windows.Forms.PictureBox
    Friend WithEvents Blue_Box As System.Windows.Forms.GroupBox
    Friend WithEvents Blue_Red_Label As System.Windows.Forms.Label
    Friend WithEvents Blue_Blue_Label As System.Windows.Forms.Label
    Friend WithEvents Blue_Green_Label As System.Windows.Forms.Label
    Friend WithEvents Blue_Blue_NumBox As System.Windows.Forms.NumericUpDown
    Friend WithEvents Blue_Green_NumBox As System.Windows.Forms.NumericUpDown
    Friend WithEvents Blue_Red_NumBox As System.Windows.Forms.NumericUpDown
    Friend WithEvents Blue_Blue_Label_Slider As System.Windows.Forms.Label
    Friend WithEvents Blue_Blue_Slider As System.Windows.Forms.HScrollBar
    Friend WithEvents Blue_Green_Label_Slider As System.Windows.Forms.Label
    Friend WithEvents Blue_Green_Slider As System.Windows.Forms.HScrollBar
    Friend WithEvents Blue_Red_Label_Slider As System.Windows.Forms.Label
    Friend WithEvents Blue_Red_Slider As System.Windows.Forms.HScrollBar
    Friend WithEvents Red_Box As System.Windows.Forms.GroupBox
    Friend WithEvents Yellow_Box As System.Windows.Forms.GroupBox
    Friend WithEvents Green_Box As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Red_Blue_NumBox As System.Windows.Forms.NumericUpDown
    Friend WithEvents Red_Green_NumBox As System.Windows.Forms.NumericUpDown
    Friend WithEvents Red_Red_NumBox As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Red_Blue_Slider As System.Windows.Forms.HScrollBar
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Red_Green_Slider As System.Windows.Forms.HScrollBar
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Red_Red_Slider As System.Windows.Forms.HScrollBar
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Yellow_Blue_NumBox As System.Windows.Forms.NumericUpDown
    Friend WithEvents Yellow_Green_NumBox As System.Windows.Forms.NumericUpDown
    Friend WithEvents Yellow_Red_NumBox As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Yellow_Blue_Slider As System.Windows.Forms.HScrollBar
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Yellow_Green_Slider As System.Windows.Forms.HScrollBar
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Yellow_Red_Slider As System.Windows.Forms.HScrollBar
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Green_Red_Slider As System.Windows.Forms.HScrollBar
    Friend WithEvents Green_Blue_NumBox As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Green_Green_NumBox As System.Windows.Forms.NumericUpDown
    Friend WithEvents Green_Green_Slider As System.Windows.Forms.HScrollBar
    Friend WithEvents Green_Red_NumBox As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Green_Blue_Slider As System.Windows.Forms.HScrollBar
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox

End Class
