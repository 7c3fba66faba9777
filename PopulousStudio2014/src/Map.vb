''' <summary>
''' Holds a map's terrain as a flat array of height points, alongside arrays for players, objects,
''' sunlight and no-access blocks, and moves the heights between memory and a binary DAT file. The
''' constructor sets the shared map size and sizes the height array. Load then fills that array row
''' by row, and Save and GenHeightMap read it back by each point's X and Y. Because the size is
''' Shared, constructing another Map changes it for every instance. Only the DAT branches of Load
''' and Save do any work.
''' </summary>
Public Class Map

    Public heights() As Points
    Public SavePlayer() As SavePlayerInfo
    Public Obj() As Objects
    Public SunLight() As SunLightBlocks
    Public NoAccess() As NoAccessBlocks
    Private Shared MapSize As Size

    Public Sub New(ByVal size As Size)
        MapSize = size
        ' There is one slot per cell, so a 128 by 128 map uses indices 0 to 16383.
        ReDim heights(MapSize.Width * MapSize.Height - 1)
    End Sub

    Public Enum MapType
        DAT
        XML
        CSV
        BITMAP
    End Enum

    Public Structure Points
        Public X, Y As Integer
        Public Height As Int16
        Public ID As Integer
    End Structure

    Public Structure SavePlayerInfo
        Public X, Y As Integer
        Public tribe As Populous.Populous.tribe
        Public ID As Integer
    End Structure

    Public Structure Objects
        Public X, Y As Integer
        Public Height As Int16
        Public ID As Integer
    End Structure

    Public Structure SunLightBlocks
        Public X, Y As Integer
        Public ID As Integer
    End Structure

    Public Structure NoAccessBlocks
        Public X, Y As Integer
        Public disabled As Integer
        Public ID As Integer
    End Structure

#Region "Saving/Loading"
    Public Sub Load(filepath As String, filetypep As MapType)
        If filetypep = MapType.DAT Then
            ' Each cell takes two little-endian bytes in file order, so a 128 by 128 map reads the
            ' first 32768 bytes. A shorter file stops the read with an EndOfStreamException.
            Using brdr As New System.IO.BinaryReader(IO.File.Open(filepath, IO.FileMode.Open))
            Dim x, y As Integer
            Dim z As Int16
            Dim count As Integer = 0

            For x = 0 To MapSize.Height - 1
                For y = 0 To MapSize.Width - 1
                    z = brdr.ReadUInt16()
                    ' IDs are one-based, so the cell at index 0 gets ID 1.
                    heights(count).ID = count + 1
                    heights(count).X = x
                    heights(count).Y = y
                    heights(count).Height = z
                    count += 1
                Next
            Next
            End Using
        ElseIf filetypep = MapType.XML Then

        ElseIf filetypep = MapType.CSV Then

        ElseIf filetypep = MapType.BITMAP Then

        End If
    End Sub

    Public Function GenHeightMap() As Bitmap
        Dim bmp As New Bitmap(MapSize.Width, MapSize.Height)

        For Each ln In heights
            ' Dividing by four maps heights into the 0 to 255 gray range. For example, 600 gives
            ' gray 150, while anything above 1020, such as 1100 giving 275, becomes white.
            If ln.Height / 4 > 255 Then
                bmp.SetPixel(ln.X, ln.Y, Color.FromArgb(255, 255, 255))
            Else
                bmp.SetPixel(ln.X, ln.Y, Color.FromArgb(ln.Height / 4, ln.Height / 4, ln.Height / 4))
            End If
        Next

        Return bmp
    End Function

    Public Sub Save(filepath As String, filetypep As MapType)
        If filetypep = MapType.DAT Then
            ' An existing file is opened without truncation, so the heights overwrite its start
            ' and the rest of its bytes stay.
            If My.Computer.FileSystem.FileExists(filepath) = False Then
                IO.File.Create(filepath).Dispose()
            End If
            Dim bw As New IO.BinaryWriter(IO.File.Open(filepath, IO.FileMode.Open))
            For x As Integer = 0 To MapSize.Width - 1
                For y As Integer = 0 To MapSize.Height - 1
                    ' A linear search finds the point for this cell, and the first match is
                    ' written as two bytes. A cell with no match writes nothing, which shifts
                    ' every later height earlier in the file.
                    For z As Integer = 0 To heights.Length - 1
                        If heights(z).X = x And heights(z).Y = y Then
                            bw.Write(heights(z).Height)
                            Exit For
                        End If
                    Next
                Next
            Next

            ' Padding starts at the end of the file, so what an existing file holds after the
            ' heights is kept. Write(0) writes a four-byte Integer, so each loop can pass its target
            ' by up to three bytes, and a loop whose target is already passed writes nothing.
            bw.Seek(0, IO.SeekOrigin.End)
            Do Until bw.BaseStream.Position >= 65535
                bw.Write(0)
            Loop

            Do Until bw.BaseStream.Position >= 81983
                bw.Write(0)
            Loop

            Do Until bw.BaseStream.Position >= 81919
                bw.Write(0)
            Loop

            Do Until bw.BaseStream.Position >= 81986
                bw.Write(0)
            Loop

            Do Until bw.BaseStream.Position >= 191986
                bw.Write(0)
            Loop

            Do Until bw.BaseStream.Position >= 192136
                bw.Write(0)
            Loop

            bw.Close()
        ElseIf filetypep = MapType.XML Then

        ElseIf filetypep = MapType.CSV Then

        ElseIf filetypep = MapType.BITMAP Then

        End If
    End Sub
#End Region

End Class
