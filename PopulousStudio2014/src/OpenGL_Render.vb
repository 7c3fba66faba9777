' Shows a Populous level as a grid of coloured points in an OpenGL control and lists map-check
' problems beside it. One Map field holds the level. The form's Load reads a default level into
' it, the Open menu replaces it from a .dat file, and the Save menu writes it back. The control's
' Load, each Paint and each successful Open all call render, which rebuilds the ListView and
' redraws every height point.
Imports System.Drawing
Imports System.IO
Imports OpenTK
Imports OpenTK.Graphics.OpenGL
Imports OpenTK.Input
Imports OpenTK.GLControl
Imports Populous
Public Class OpenGL_Render
    ''' <summary>
    ''' Holds the current level at 128 by 128, which matches the edge checks at 0 and 127 and the
    ''' -64 shift used in render.
    ''' </summary>
    Dim m As New Map(New Size(128, 128))
    Dim OpenGL_Load = False

    Private Sub OpenGL_Render_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Reads a fixed default level from the install's levels folder, so a map is shown before
        ' any file is opened.
        m.Load(Populous.Populous.Info.InstallPath & "\levels\" & "levl2131.dat", Map.MapType.DAT)

    End Sub

    Private Sub GlControl1_Load(sender As Object, e As EventArgs) Handles GlControl1.Load

        OpenGL_Load = True
        ' render only clears the buffers and never sets this colour, so the black background comes
        ' from this call alone.
        GL.ClearColor(Color.Black)
        render()

    End Sub


    Private Sub OpenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OpenToolStripMenuItem.Click
        Dim o As New OpenFileDialog
        o.InitialDirectory = Populous.Populous.Info.InstallPath & "\levels\"
        o.Filter = "Populous Levels (levl*.dat)|levl*.dat|XML (levl*.xml)|levl*.xml|CSV (levl*.csv)|levl*.csv|Bitmap (levl*.bmp)|levl*.bmp|All files (*.*)|*.*"
        o.FilterIndex = 0
        o.RestoreDirectory = True
        If o.ShowDialog = DialogResult.OK Then
            Try
                ' The filter offers XML, CSV and Bitmap, but only a name whose extension contains
                ' .dat is loaded; anything else just gets the Invalid Format message.
                If Path.GetExtension(o.FileName).ToLower.Contains(".dat") Then
                    m.Load(o.FileName, Map.MapType.DAT)
                    ' Redraws only after a load that did not throw; if Load throws, the catch runs
                    ' instead and render is skipped.
                    render()
                Else
                    MsgBox("Invalid Format!")
                End If

            Catch ex As Exception
                MessageBox.Show("Cannot read file from disk. Original error: " & ex.Message)
            End Try
        End If
    End Sub

    Private Sub SaveToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveToolStripMenuItem.Click
        Dim s As New SaveFileDialog
        s.InitialDirectory = Populous.Populous.Info.InstallPath & "\levels\"
        s.Filter = "Populous Levels (levl*.dat)|levl*.dat|XML (levl*.xml)|levl*.xml|CSV (levl*.csv)|levl*.csv|Bitmap (levl*.bmp)|levl*.bmp|All files (*.*)|*.*"
        s.FilterIndex = 0
        s.RestoreDirectory = True
        If s.ShowDialog = DialogResult.OK Then
            Try
                ' Same .dat-only rule as Open; the map is always written in DAT format whichever
                ' filter was picked.
                If Path.GetExtension(s.FileName).ToLower.Contains(".dat") Then
                    m.Save(s.FileName, Map.MapType.DAT)
                Else
                    MsgBox("Invalid Format!")
                End If
            Catch ex As Exception
                MessageBox.Show("Cannot save file to the disk. Original error: " & ex.Message)
            End Try
        End If

    End Sub

    ''' <summary>
    ''' End stops the whole process at once, skipping the usual form closing events.
    ''' </summary>
    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click
        End
    End Sub


    Sub render()
        ' The list is emptied and refilled on every call, including each Paint, so it matches the
        ' map as of the last redraw.
        ListView1.Items.Clear()
        Dim i As New ListViewItem
        i.Text = "ERROR - Fails Popre Map check"
        i.Group = ListView1.Groups("Help")
        i.ForeColor = Color.Red
        ListView1.Items.Add(i)
        i = New ListViewItem
        i.Text = "WARNING - Might Fail Popre Map check"
        i.Group = ListView1.Groups("Help")
        i.ForeColor = Color.Yellow
        ListView1.Items.Add(i)
        GL.Clear(ClearBufferMask.ColorBufferBit Or ClearBufferMask.DepthBufferBit)
        ' Field of view of 1 radian, square aspect, near plane 1 and far plane 10000; the aspect
        ' stays 1 whatever shape the control has.
        Dim projection As Matrix4 = Matrix4.CreatePerspectiveFieldOfView(1.0F, 1.0F, 1.0F, 10000.0F)
        ' The camera sits 117 back on Z, looking at the origin with Y up; with a half-angle of 0.5
        ' radian, 117 times tan(0.5) is about 64, so the whole 128-wide grid just fits.
        Dim lookat As Matrix4 = Matrix4.LookAt(2, 0, -117, 0, 0, 0, 0, 1, 0)

        GL.MatrixMode(MatrixMode.Projection)
        GL.LoadIdentity()
        GL.LoadMatrix(projection)
        GL.MatrixMode(MatrixMode.Modelview)
        GL.LoadIdentity()
        GL.LoadMatrix(lookat)
        GL.Viewport(0, 0, GlControl1.Width, GlControl1.Height)
        GL.Enable(EnableCap.DepthTest)
        ' Every point has z 0, so a later point at the same spot fails the Less test and the first
        ' one drawn stays visible; this is why warning points come before the height colour below.
        GL.DepthFunc(DepthFunction.Less)
        ' Shifts grid coordinates 0..127 to about -64..63 so the map is centred on the camera's
        ' target.
        GL.Translate(New Vector3(-64, -64, 0.0F))
        GL.PointSize(9)
        GL.Enable(EnableCap.ProgramPointSize)
        GL.Begin(PrimitiveType.Points)
        For Each P As Map.Points In m.heights
            If P.Height > 0 Then
                ' Land above 900 gets only the red failure point and entry; the edge, centre and
                ' corner checks are skipped for it.
                If P.Height > 900 Then
                    GL.Color3(Color.FromArgb(255, 0, 0))
                    GL.TexCoord2(1.0F, 0.0F)
                    GL.Vertex3(P.X, P.Y, 0)
                    i = New ListViewItem
                    i.Text = P.X & "," & P.Y & " - " & P.Height & " > 900, Failure."
                    i.Group = ListView1.Groups("Land")
                    i.ForeColor = Color.Red

                    ListView1.Items.Add(i)
                Else
                    ' Runs 0 to 128, one past the last column, but only x equal to P.X can match,
                    ' so a top or bottom edge point adds one entry; a corner such as 0,0 also
                    ' matches the next loop and is listed twice.
                    For x As Integer = 0 To 128
                        If P.X = x And P.Y = 0 And P.Height > 0 Then
                            GL.Color3(Color.FromArgb(255, 255, 0))
                            GL.TexCoord2(1.0F, 0.0F)
                            GL.Vertex3(x, 0, 0)
                            i = New ListViewItem
                            i.Text = P.X & "," & P.Y & " - " & "Land on edges cause pathfind issues."

                            i.Group = ListView1.Groups("pathfind")
                            i.ForeColor = Color.Yellow

                            ListView1.Items.Add(i)
                        ElseIf P.X = x And P.Y = 127 And P.Height > 0 Then
                            GL.Color3(Color.FromArgb(255, 255, 0))
                            GL.TexCoord2(1.0F, 0.0F)
                            GL.Vertex3(x, 127, 0)
                            i = New ListViewItem
                            i.Text = P.X & "," & P.Y & " - " & "Land on edges cause pathfind issues."

                            i.Group = ListView1.Groups("pathfind")
                            i.ForeColor = Color.Yellow
                            ListView1.Items.Add(i)
                        Else

                        End If
                    Next
                    For x As Integer = 0 To 128

                        If P.X = 0 And P.Y = x And P.Height > 0 Then
                            GL.Color3(Color.FromArgb(255, 255, 0))
                            GL.TexCoord2(1.0F, 0.0F)
                            GL.Vertex3(0, x, 0)
                            i = New ListViewItem
                            i.Text = P.X & "," & P.Y & " - " & "Land on edges cause pathfind issues."

                            i.Group = ListView1.Groups("pathfind")
                            i.ForeColor = Color.Yellow

                            ListView1.Items.Add(i)
                        ElseIf P.X = 127 And P.Y = x And P.Height > 0 Then
                            GL.Color3(Color.FromArgb(255, 255, 0))
                            GL.TexCoord2(1.0F, 0.0F)
                            GL.Vertex3(127, x, 0)
                            i = New ListViewItem
                            i.Text = P.X & "," & P.Y & " - " & "Land on edges cause pathfind issues."

                            i.Group = ListView1.Groups("pathfind")
                            i.ForeColor = Color.Yellow
                            ListView1.Items.Add(i)
                        Else

                        End If
                    Next
                    'Blast/FW Culprits
                    For x As Integer = -5 To 5
                        ' Flags land whose X and Y are both within 5 of 64, the 11 by 11 square
                        ' from 54 to 74.
                        For y As Integer = -5 To 5
                            If P.X = 64 + x And P.Y = 64 + y Then
                                GL.Color3(Color.FromArgb(255, 255, 0))
                                GL.TexCoord2(1.0F, 0.0F)
                                GL.Vertex3(64 + x, 64 + y, 0)
                                i = New ListViewItem
                                i.Text = (64 + x) & "," & (64 + y) & " - " & "Blast/FWs refuse to fire"

                                i.Group = ListView1.Groups("BlastFW")
                                i.ForeColor = Color.Yellow

                                ListView1.Items.Add(i)
                            Else


                            End If
                        Next
                    Next
                    ' Flags land within 7 of 0 on both axes; the point is red but the list entry
                    ' is yellow under CoR.
                    For x As Integer = -7 To 7
                        For y As Integer = -7 To 7
                            If P.X = 0 + x And P.Y = 0 + y Then

                                GL.Color3(Color.FromArgb(255, 0, 0))
                                GL.TexCoord2(1.0F, 0.0F)
                                GL.Vertex3(0 + x, 0 + y, 0)
                                i = New ListViewItem
                                i.Text = P.X & "," & P.Y & " - " & "Causes problems online."

                                i.Group = ListView1.Groups("CoR")
                                i.ForeColor = Color.Yellow

                                ListView1.Items.Add(i)
                            Else


                            End If
                        Next
                    Next
                    ' Red rises as Height/10 and green falls by Height/5, with blue fixed at 19;
                    ' height 500 gives 50, 100, 19. Height here is 1 to 900, so red stays 0 to 90
                    ' and green 20 to 200.
                    GL.Color3(Color.FromArgb(P.Height / 10, 200 - (P.Height / 5), 19))
                    GL.TexCoord2(1.0F, 0.0F)
                    GL.Vertex3(P.X, P.Y, 0)
                End If
            Else
                ' Height 0 or below is water; two generators seeded only from the point's X, Y and
                ' ID pick a blue level between 50 and 200, so the shade depends on the point
                ' rather than on time.
                Dim ra As New FastRandom.FastRandom(P.X * P.Y * P.ID)
                Dim rr = ra.Next(100, 9000)
                Dim r As New FastRandom.FastRandom((rr + P.X) * (P.Y + ra.Next(100, 9000)))
                Dim v = r.Next(50, 200)

                GL.TexCoord2(1.0F, 0.0F)
                GL.Color3(Color.FromArgb(0, 0, v))
                GL.Vertex3(P.X, P.Y, 0)

            End If
        Next
        GL.End()
        ' Shows the finished frame; until this call the drawing stays in the back buffer.
        GlControl1.SwapBuffers()
    End Sub


    Private Sub GlControl1_Paint(sender As Object, e As PaintEventArgs) Handles GlControl1.Paint

        ' Each repaint rebuilds both the picture and the problem list.
        render()

    End Sub

End Class
