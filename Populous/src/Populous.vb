' Reads the game's install settings, edits its palette files on disk, and reads and patches the
' memory of a running game process. Info reads its values from the local-machine registry the
' first time any of them is used; colors builds palette file paths from Info.InstallPath. files
' offers single-byte file access and keyboard-layout helpers. memory wraps one Process and uses
' kernel32 to read and write its memory, and background threads poll that memory once a second or
' re-apply patches every 100 ms. Set gameMode before using memory, because each patch, flag and
' speed address is picked by it; for any other mode value most members write nothing and read
' defaults.
Imports System.Runtime.InteropServices

Public Class Populous
#Region "enums"
    ''' <summary>
    ''' Declared As Byte so ChangeTribe can write a value into game memory as a single byte; the
    ''' values run 0 to 3.
    ''' </summary>
    Public Enum tribe As Byte
        blue = 0
        red = 1
        yellow = 2
        green = 3
    End Enum
    ''' <summary>
    ''' Selects which set of hard-coded addresses each memory member uses.
    ''' </summary>
    Public Enum mode As Integer
        Hardware = 0
        Software = 1
    End Enum
#End Region
#Region "structs"
    ''' <summary>
    ''' All fields are Shared and are read from one registry key when Info is first used. A missing
    ''' value gives the default that is passed ("" or 0).
    ''' </summary>
    Public Structure Info
        ''' <summary>
        ''' Every palette file path in colors starts with this value followed by "\data\pal0-".
        ''' </summary>
        Public Shared InstallPath As String = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Bullfrog Productions Ltd\Populous: The Beginning", "InstallPath", "")
        Public Shared InstallDirectory As String = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Bullfrog Productions Ltd\Populous: The Beginning", "InstallDirectory", "")
        Public Shared InstallDrive As String = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Bullfrog Productions Ltd\Populous: The Beginning", "InstallDrive", "")
        Public Shared Language As Integer = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Bullfrog Productions Ltd\Populous: The Beginning", "Language", 0)
        Public Shared MatchmakerURL As String = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Bullfrog Productions Ltd\Populous: The Beginning", "Matchmaker URL", "")
        Public Shared Version As String = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Bullfrog Productions Ltd\Populous: The Beginning", "Version", "")
    End Structure
#End Region
#Region "classes"
    ''' <summary>
    ''' Reads and writes tribe colors stored in the game's palette data files.
    ''' </summary>
    Public Class colors
        Public Structure RGB
            Dim R, G, B As Integer
        End Structure
        ''' <summary>
        ''' There are 36 suffixes (0 to 9, then a to z), and each one names a file
        ''' "pal0-&lt;suffix&gt;.dat". Set rewrites each of these files in turn.
        ''' </summary>
        Private Shared datafilestruct = {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "a", "b", "c", "d", "e", "f", "g", "h", "i", "j", "k", "l", "m", "n", "o", "p", "q", "r", "s", "t", "u", "v", "w", "x", "y", "z"}
        ''' <summary>
        ''' For each palette file, seeks to byte 864 and writes 32 entries of four bytes each (R, G,
        ''' B, 0), which covers bytes 864 to 991. Entry i starts at 864 + 4×i, so blue fills 864 to
        ''' 895, green 896 to 927, yellow 928 to 959 and red 960 to 991. It returns False as soon as
        ''' one file cannot be opened or written; files earlier in the list stay changed.
        ''' </summary>
        Public Function [Set](ByVal blue As RGB, ByVal red As RGB, ByVal yellow As RGB, ByVal green As RGB)
            ' A writer on Stream.Null gives the Close after the loop an object to act on, even if
            ' the loop never assigns one.
            Dim file As New System.IO.BinaryWriter(System.IO.Stream.Null)
            For Each item In datafilestruct
                Try
                    ' FileMode.Open needs the file to exist already, so a missing palette file
                    ' ends Set with False and no file is created.
                    file = New System.IO.BinaryWriter(System.IO.File.Open(Populous.Info.InstallPath & "\data\pal0-" & item & ".dat", System.IO.FileMode.Open, System.IO.FileAccess.ReadWrite))
                Catch
                    Return False
                End Try
                Try
                    ' On a stream that was just opened, seeking from Current is the same as
                    ' seeking to absolute offset 864.
                    file.Seek(864, System.IO.SeekOrigin.Current)
                    For i As Integer = 0 To 31
                        ' Each tribe fills 8 entries in a row. The order in the file is blue,
                        ' green, yellow, red, which differs from the numeric order of the tribe
                        ' enum.
                        If i < 8 Then
                            ' CByte throws for a channel outside 0 to 255, for example 300. The
                            ' Catch below then closes the file and returns False, after earlier
                            ' entries of this file have already been written.
                            file.Write(CByte(blue.R))
                            file.Write(CByte(blue.G))
                            file.Write(CByte(blue.B))
                            file.Write(CByte(0))
                        ElseIf i < 16 Then
                            file.Write(CByte(green.R))
                            file.Write(CByte(green.G))
                            file.Write(CByte(green.B))
                            file.Write(CByte(0))
                        ElseIf i < 24 Then
                            file.Write(CByte(yellow.R))
                            file.Write(CByte(yellow.G))
                            file.Write(CByte(yellow.B))
                            file.Write(CByte(0))
                        ElseIf i < 32 Then
                            file.Write(CByte(red.R))
                            file.Write(CByte(red.G))
                            file.Write(CByte(red.B))
                            file.Write(CByte(0))
                        End If
                    Next
                Catch
                    ' Closes the current file before returning, so it is not left open when Set
                    ' fails.
                    file.Close()
                    Return False
                End Try
                file.Close()
            Next
            ' The last writer was already closed inside the loop. Any error from closing it again
            ' is swallowed here.
            Try
                file.Close()
                file.Dispose()
            Catch ex As Exception

            End Try
            Return True
        End Function
        ''' <summary>
        ''' Reads only the first palette file, pal0-0.dat, and returns the three bytes of one entry.
        ''' The offsets are blue 864 (entry 0), green 896 (entry 8), yellow 936 (entry 18) and red
        ''' 964 (entry 25). Each of these lies inside the 8 entries that Set fills for that tribe,
        ''' so after a Set it returns the color that was written. A value outside the four tribes
        ''' returns 0, 0, 0. The result is a boxed RGB because no return type is declared.
        ''' </summary>
        Public Function GetTribeColor(ByVal t As tribe)
            Dim ReturnColor As RGB
            ' The encoding argument only affects string reads, and this method reads single bytes
            ' only.
            Dim file As New System.IO.BinaryReader(New System.IO.FileStream(Populous.Info.InstallPath & "\data\pal0-0.dat", System.IO.FileMode.Open), System.Text.Encoding.Unicode)
            If t = tribe.blue Then
                file.BaseStream.Position = 864
                ReturnColor.R = file.ReadByte
                file.BaseStream.Position = 865
                ReturnColor.G = file.ReadByte
                file.BaseStream.Position = 866
                ReturnColor.B = file.ReadByte
            ElseIf t = tribe.green Then
                file.BaseStream.Position = 896
                ReturnColor.R = file.ReadByte
                file.BaseStream.Position = 897
                ReturnColor.G = file.ReadByte
                file.BaseStream.Position = 898
                ReturnColor.B = file.ReadByte
            ElseIf t = tribe.yellow Then
                file.BaseStream.Position = 936
                ReturnColor.R = file.ReadByte
                file.BaseStream.Position = 937
                ReturnColor.G = file.ReadByte
                file.BaseStream.Position = 938
                ReturnColor.B = file.ReadByte
            ElseIf t = tribe.red Then
                file.BaseStream.Position = 964
                ReturnColor.R = file.ReadByte
                file.BaseStream.Position = 965
                ReturnColor.G = file.ReadByte
                file.BaseStream.Position = 966
                ReturnColor.B = file.ReadByte
            End If
            file.Close()
            Return ReturnColor
        End Function
        Public Function restore()
            Return True
        End Function
    End Class
    Public Class files
        Public Enum install As Integer
            complete = 0
            recomended = 1
            minimum = 2
        End Enum

        Public Structure constant
            Public Shared name
            Public Shared value
        End Structure

        Public Structure keybind
            Public cmd As String
            Public modifer
            Public key
        End Structure

        ''' <summary>
        ''' Holds 47 offsets spaced 15 apart, starting at 8; for example, index 2 is 8 + 2×15 = 38.
        ''' </summary>
        Private keys_loc = {8, 23, 38, 53, 68, 83, 98, 113, 128, 143, 158, 173, 188, 203, 218, 233, 248, 263, 278, 293, 308, 323, 338, 353, 368, 383, 398, 413, 428, 443, 458, 473, 488, 503, 518, 533, 548, 563, 578, 593, 608, 623, 638, 653, 668, 683, 698}
        ''' <summary>
        ''' This overload takes a UInteger. The Integer literal 0 passed in scan2ascii matches the
        ''' Int32 DllImport overload below exactly.
        ''' </summary>
        Private Declare Function GetKeyboardLayout Lib "user32" _
      (ByVal idThread As UInteger) As IntPtr

        <DllImport("user32.dll")>
        Public Shared Function GetKeyboardState(ByVal keyState() As Byte) As Boolean
        End Function

        <DllImport("user32.dll")>
        Public Shared Function ToAsciiEx(ByVal uVirtKey As Int32, _
            ByVal uScanCode As Int32, _
            ByVal lpKeyState As Byte, _
            ByVal lpChar As Int32, _
            ByVal uFlags As Int32, _
            ByVal dwhkl As Int32) As Int32
        End Function

        <DllImport("User32.dll")>
        Public Shared Function GetKeyboardLayout(ByVal idThread As Int32) As IntPtr
        End Function

        <DllImport("user32.dll")>
        Public Shared Function MapVirtualKeyEx(ByVal uCode As Int32, ByVal uMapType As Int32, ByVal dwhkl As Int32) As Int32
        End Function

        ''' <summary>
        ''' Gets the keyboard layout of the calling thread (idThread 0) and maps the code with
        ''' MapVirtualKeyEx map type 1, which turns a scan code into a virtual-key code, not an
        ''' ASCII character. The result is 0 both when GetKeyboardState fails and when the code has
        ''' no mapping.
        ''' </summary>
        Public Function scan2ascii(ByVal scancode)
            Dim hkl As IntPtr = GetKeyboardLayout(0)

            Dim lpKeystate(255) As Byte

            If Not GetKeyboardState(lpKeystate) Then
                Return 0
            End If

            Return MapVirtualKeyEx(scancode, 1, CInt(hkl))
        End Function
        ''' <summary>
        ''' Holds 47 command names, the same count as keys_loc.
        ''' </summary>
        Private Shared keys_cmd = {"Pause", "Toggle View", "Encyclopaedia", "Set map marker 1", "Set map marker 2", "Set map marker 3", "Set map marker 4", "Goto map marker 1", "Goto map marker 2", "Goto map marker 3", "Goto map marker 4", "Zoom in", "Zoom out", "Quick load", "Quick save", "Goto shaman", "Chat/Message", "Command tracking", "Release Guarding", "Toggle level stats", "Rotate building", "Assign units to group 1", "Assign units to group 2", "Assign units to group 3", "Assign units to group 4", "Assign units to group 5", "Assign units to group 6", "Select units to group 1", "Select units to group 2", "Select units to group 3", "Select units to group 4", "Select units to group 5", "Select units to group 6", "Goto units to group 1", "Goto units to group 2", "Goto units to group 3", "Goto units to group 4", "Goto units to group 5", "Goto units to group 6", "Goto reincarnation site", "Toggle local selection", "Reselect last selection", "Reorient view", "Display last dialog", "Toggle auto deselect", "Call to arms", "Scatter people"}
        Public Function scan(ByVal install As install)
            Return 0
        End Function
        Public Function repair(ByVal install As install)
            Return 0
        End Function
        Public Function loadFile(ByVal file)
            Return 0
        End Function
        Public Function loadConstants()
            Return 0
        End Function
        Public Function loadKeyBinding()
            Return 0
        End Function
        Public Function saveKeyBinding()
            Return 0
        End Function

        Public Function loadLanguageFile(ByVal file As String)

        End Function
        Public Function LoadLevelHDR(ByVal file As String)

        End Function
        Public Function saveConstants()
            Return 0
        End Function
        Public constants() As constant
        Public keys() As keybind
        Public Function CheckGameVersion()
            Return 0
        End Function
        Public Function FileCheck(ByVal file As String)
            Return 0
        End Function
        ''' <summary>
        ''' Opens and closes the file on every call. It returns Nothing when the file does not
        ''' exist; otherwise it returns the byte value as an Integer boxed in an Object.
        ''' </summary>
        Public Function ReadByte(ByVal filepath As String, ByVal position As Integer)
            Dim val
            If My.Computer.FileSystem.FileExists(filepath) Then
                ' FileStream opened with only a FileMode asks for read and write access, so
                ' reading needs a file that can also be written.
                Dim file As New System.IO.BinaryReader(New System.IO.FileStream(filepath, System.IO.FileMode.Open))
                file.BaseStream.Position = position
                ' Stream.ReadByte returns the raw byte, or -1 at or past the end of the file.
                val = file.BaseStream.ReadByte()
                file.Close()
            End If
            Return val
        End Function
        ''' <summary>
        ''' Does nothing if the file is missing. A position past the current end makes the file
        ''' longer.
        ''' </summary>
        Public Sub WriteByte(ByVal filepath As String, ByVal value As Byte, ByVal position As Integer)
            If My.Computer.FileSystem.FileExists(filepath) Then
                Dim file As New System.IO.BinaryWriter(New System.IO.FileStream(filepath, System.IO.FileMode.Open))
                file.BaseStream.Position = position
                file.Write(value)
                file.Close()
            End If
        End Sub
    End Class
    Public Class network
        Public Function CanIHost()
            Return False
        End Function
    End Class
    Public Class memory
        Public Structure building
            Dim hut
            Dim tower
            Dim warrior
            Dim preist
            Dim spy
            Dim firewarrior
            Dim boat
            Dim baloon
        End Structure

        Public Structure spell
            Dim convert
            Dim blast
            Dim bloodlust
            Dim teleport
            Dim armagedon
            Dim invisible
            Dim swarm
            Dim ghosts
            Dim lightning
            Dim landbridge
            Dim magicsheild
            Dim swamp
            Dim tornado
            Dim hypno
            Dim erode
            Dim earthquake
            Dim flatten
            Dim volcano
            Dim AOD
            Dim firestorm
        End Structure

        Public Structure special
            Dim GOD
            Dim FOG
        End Structure
        ''' <summary>
        ''' Holds per-player statistics and counts; the players array at the end of the class holds
        ''' four of these.
        ''' </summary>
        Public Structure player
            Dim tribe As Populous.tribe
            Dim time
            Dim fightsWon
            Dim fightsLost
            Dim enemyFollowersKilled
            Dim enemyBuildingsDestroyed
            Dim enemyShamanKills
            Dim ownFollowersLost
            Dim ownBuildingsDestroyed
            Dim ownShamanDeaths
            Dim units_total_population As Integer
            Dim units_total_firewarrior As Integer
            Dim units_total_preist As Integer
            Dim units_total_spy As Integer
            Dim units_total_brave As Integer
            Dim units_selected_total_population As Integer
            Dim units_selected_total_firewarrior As Integer
            Dim units_selected_total_preist As Integer
            Dim units_selected_total_spy As Integer
            Dim units_selected_total_brave As Integer
            Dim units_idle_total_population As Integer
            Dim units_idle_total_firewarrior As Integer
            Dim units_idle_total_preist As Integer
            Dim units_idle_total_spy As Integer
            Dim units_idle_total_brave As Integer
            Dim units_hut_total_population As Integer
            Dim units_hut_total_firewarrior As Integer
            Dim units_hut_total_preist As Integer
            Dim units_hut_total_spy As Integer
            Dim units_hut_total_brave As Integer
            Dim units_working_total_population As Integer
            Dim units_working_total_firewarrior As Integer
            Dim units_working_total_preist As Integer
            Dim units_working_total_spy As Integer
            Dim units_working_total_brave As Integer
            Dim units_boat_total_population As Integer
            Dim units_boat_total_firewarrior As Integer
            Dim units_boat_total_preist As Integer
            Dim units_boat_total_spy As Integer
            Dim units_boat_total_brave As Integer
            Dim units_baloon_total_population As Integer
            Dim units_baloon_total_firewarrior As Integer
            Dim units_baloon_total_preist As Integer
            Dim units_baloon_total_spy As Integer
            Dim units_baloon_total_brave As Integer
            Dim vehicle_total_boat
            Dim vehicle_total_baloon
            Dim spells As spell
            Dim buildings As building
            Dim special As special
        End Structure
        ''' <summary>
        ''' Every memory read and write goes through proc.Handle, and each polling loop checks
        ''' proc.HasExited to know when to stop.
        ''' </summary>
        Public proc As Process
        Public Sub New(ByVal TheProcess As Process)
            proc = TheProcess
        End Sub

        ''' <summary>
        ''' GameWorking writes this value into the game every 100 ms through ChangeTribe.
        ''' </summary>
        Public Property tribe As tribe = tribe.blue
        ''' <summary>
        ''' While this is True, GameWorking calls Angle_Change on every cycle.
        ''' </summary>
        Public Property Angle As Boolean = False
        ''' <summary>
        ''' Defaults to Hardware, because that is the enum's 0 value.
        ''' </summary>
        Public Property gameMode As mode
        Private Delegate Sub ExitedEventHandler(ByVal [When] As DateTime)
        Private Event OnExit As ExitedEventHandler
        ''' <summary>
        ''' Checks once a second whether the process has exited; if so it raises OnExit with the
        ''' current time and aborts its own thread. The ThreadAbortException is caught by the empty
        ''' Catch, but the runtime raises it again at the end of that block, so the thread still
        ''' ends. Other exceptions are ignored and polling continues.
        ''' </summary>
        Private Sub ExitWatcher()
            While True
                Try
                    Threading.Thread.Sleep(1000)
                    If proc.HasExited Then
                        RaiseEvent OnExit(DateTime.Now)
                        System.Threading.Thread.CurrentThread.Abort()
                    End If
                Catch
                End Try
            End While
        End Sub
        ''' <summary>
        ''' Raw kernel32 imports. The instance methods below with the same names wrap them for this
        ''' object's process.
        ''' </summary>
        <DllImport("kernel32.dll")>
        Public Shared Function ReadProcessMemory(ByVal hProcess As IntPtr, ByVal lpBaseAddress As IntPtr, <[In](), Out()> ByVal buffer As Byte(), ByVal size As UInteger, ByRef lpNumberOfBytesRead As IntPtr) As Integer
        End Function
        <DllImport("kernel32.dll")>
        Public Shared Function WriteProcessMemory(ByVal hProcess As IntPtr, ByVal lpBaseAddress As IntPtr, <[In](), Out()> ByVal buffer As Byte(), ByVal size As UInteger, ByRef lpNumberOfBytesWritten As IntPtr) As Integer
        End Function
        ''' <summary>
        ''' Allocates exactly bytesToRead bytes and fills them from the target process. If
        ''' bytesToRead is 0, the UInteger subtraction overflows and throws before any read is made.
        ''' </summary>
        Public Function ReadProcessMemory(ByVal MemoryAddress As IntPtr, ByVal bytesToRead As UInteger) As Byte()
            Dim bytesRead As IntPtr = IntPtr.Zero
            Dim buffer As Byte() = New Byte(CInt(bytesToRead - 1)) {}
            ' A failed read throws, so the typed readers below never return a zero-filled buffer.
            If ReadProcessMemory(proc.Handle, MemoryAddress, buffer, bytesToRead, bytesRead) = 0 Then Throw New InvalidOperationException("The game's memory could not be read.")
            Return buffer
        End Function
        Public Function ReadInt8(ByVal address As IntPtr) As Byte
            ' Same as ReadByte: reads one byte.
            Return ReadProcessMemory(address, 1UI)(0)
        End Function
        Public Function ReadInt16(ByVal address As IntPtr) As Short
            ' Reads 2 bytes in machine byte order, which is little-endian on x86; for example,
            ' bytes 0C 00 give 12. Same as ReadShort.
            Return BitConverter.ToInt16(ReadProcessMemory(address, 2UI), 0)
        End Function
        Public Function ReadInt32(ByVal address As IntPtr) As Integer
            ' Reads 4 bytes; same as ReadInt.
            Return BitConverter.ToInt32(ReadProcessMemory(address, 4UI), 0)
        End Function
        ''' <summary>
        ''' Decodes all MaxLength bytes and does not stop at a terminator, so trailing zero bytes
        ''' become "\0" characters. MaxLength counts bytes, so with Unicode it gives MaxLength/2
        ''' characters.
        ''' </summary>
        Public Function ReadString(ByVal address As IntPtr, ByVal enc As System.Text.Encoding, ByVal MaxLength As UInteger) As String
            Return enc.GetString(ReadProcessMemory(address, MaxLength))
        End Function
        Public Function ReadShort(ByVal address As IntPtr) As Short
            Return BitConverter.ToInt16(ReadProcessMemory(address, 2UI), 0)
        End Function
        Public Function ReadInt(ByVal address As IntPtr) As Integer
            Return BitConverter.ToInt32(ReadProcessMemory(address, 4UI), 0)
        End Function
        Public Function ReadByte(ByVal address As IntPtr) As Byte
            Return ReadProcessMemory(address, 1UI)(0)
        End Function

        ''' <summary>
        ''' Returns False when the API call fails or throws, so True means the bytes reached the process.
        ''' </summary>
        Public Function WriteProcessMemory(ByVal address As IntPtr, ByVal bytes As Byte()) As Object
            Try
                Dim bytesRead As IntPtr = New IntPtr(0)
                ' A nonzero result from the API means success. A Nothing array throws at
                ' bytes.Length and falls into the Catch, which returns False.
                Return WriteProcessMemory(proc.Handle, address, bytes, CType(bytes.Length, UInteger), bytesRead) <> 0
            Catch ex As Exception
                Return False
            End Try
        End Function
        ''' <summary>
        ''' Ignores the wrapper's result, so a failed write goes unnoticed.
        ''' </summary>
        Public Sub WriteByte(ByVal address As IntPtr, ByVal val As Byte)
            Dim bytes As Byte() = New Byte() {val}
            WriteProcessMemory(address, bytes)
        End Sub
        ''' <summary>
        ''' BitConverter gives 4 little-endian bytes; for example, 300 becomes 2C 01 00 00.
        ''' </summary>
        Public Sub WriteInt(ByVal address As IntPtr, ByVal val As Integer)
            Dim bytes As Byte() = BitConverter.GetBytes(val)
            WriteProcessMemory(address, bytes)
        End Sub
        ''' <summary>
        ''' Returns the wrapper's result: False when the write failed.
        ''' </summary>
        Public Function WriteInt8(ByVal address As IntPtr, ByVal val As Byte)
            Try
                Dim bytes As Byte() = New Byte() {val}
                Return WriteProcessMemory(address, bytes)
            Catch ex As Exception
                Return False
            End Try
        End Function
        ''' <summary>
        ''' Writes 2 bytes. Its result matches WriteInt8: False on failure.
        ''' </summary>
        Public Function WriteInt16(ByVal address As IntPtr, ByVal val As Short) As Object
            Try
                Dim bytes = BitConverter.GetBytes(val)
                Return WriteProcessMemory(address, bytes)
            Catch ex As Exception
                Return False
            End Try
        End Function
        ''' <summary>
        ''' Writes 4 bytes. Its result matches WriteInt8: False on failure.
        ''' </summary>
        Public Function WriteInt32(ByVal address As IntPtr, ByVal val As Integer) As Object
            Try
                Dim bytes = BitConverter.GetBytes(val)
                Return WriteProcessMemory(address, bytes)
            Catch ex As Exception
                Return False
            End Try
        End Function
        ''' <summary>
        ''' Writes only the encoded bytes, with no terminator. A string longer than the target area
        ''' overwrites the memory that follows it.
        ''' </summary>
        Public Sub WriteString(ByVal address As IntPtr, ByVal enc As System.Text.Encoding, ByVal str As String)
            Dim bytes = enc.GetBytes(str)
            WriteProcessMemory(address, bytes)
        End Sub
        Public Sub WriteString(ByVal address As IntPtr, ByVal str As String)
            ' Unicode here means UTF-16 little-endian, 2 bytes per character, so "ab" writes 4
            ' bytes.
            WriteString(address, Text.Encoding.Unicode, str)
        End Sub
        Public Sub WriteShort(ByVal address As IntPtr, ByVal val As Short)
            Dim bytes = BitConverter.GetBytes(val)
            WriteProcessMemory(address, bytes)
        End Sub
        ''' <summary>
        ''' Writes the five bytes &amp;HE9 &amp;HF2 0 0 0 at the address for the current mode; any
        ''' other mode writes nothing. Each byte is a separate WriteInt8 call whose result is
        ''' discarded, so a failure part-way leaves the earlier bytes changed.
        ''' </summary>
        Public Sub BlockBYRNE()
            'hardware is will show the word, followed by a map flash.
            If gameMode = mode.Hardware Then
                WriteInt8(&H46871F, &HE9)
                WriteInt8(&H468720, &HF2)
                WriteInt8(&H468721, &H0)
                WriteInt8(&H468722, &H0)
                WriteInt8(&H468723, &H0)
                'software won't show the word, but will show a map flash. probably the same thing in hardware, but the map flash is visible.
            ElseIf gameMode = mode.Software Then
                WriteInt8(&H4AEA3F, &HE9)
                WriteInt8(&H4AEA40, &HF2)
                WriteInt8(&H4AEA41, &H0)
                WriteInt8(&H4AEA42, &H0)
                WriteInt8(&H4AEA43, &H0)
            End If
        End Sub
        ''' <summary>
        ''' Overwrites fixed address ranges with &amp;H90, one byte per call, with results
        ''' discarded. In Hardware mode there are three ranges of 29 bytes each: &amp;H4AB017 to
        ''' &amp;H4AB033, &amp;H4AB060 to &amp;H4AB07C, and &amp;H4AB0A9 to &amp;H4AB0C5.
        ''' </summary>
        Public Sub BlockResync()
            If gameMode = mode.Hardware Then
                'hardware 
                WriteInt8(&H4AB017, &H90)
                WriteInt8(&H4AB018, &H90)
                WriteInt8(&H4AB019, &H90)
                WriteInt8(&H4AB01A, &H90)
                WriteInt8(&H4AB01B, &H90)
                WriteInt8(&H4AB01C, &H90)
                WriteInt8(&H4AB01D, &H90)
                WriteInt8(&H4AB01E, &H90)
                WriteInt8(&H4AB01F, &H90)
                WriteInt8(&H4AB020, &H90)
                WriteInt8(&H4AB021, &H90)
                WriteInt8(&H4AB022, &H90)
                WriteInt8(&H4AB023, &H90)
                WriteInt8(&H4AB024, &H90)
                WriteInt8(&H4AB025, &H90)
                WriteInt8(&H4AB026, &H90)
                WriteInt8(&H4AB027, &H90)
                WriteInt8(&H4AB028, &H90)
                WriteInt8(&H4AB029, &H90)
                WriteInt8(&H4AB02A, &H90)
                WriteInt8(&H4AB02B, &H90)
                WriteInt8(&H4AB02C, &H90)
                WriteInt8(&H4AB02D, &H90)
                WriteInt8(&H4AB02E, &H90)
                WriteInt8(&H4AB02F, &H90)
                WriteInt8(&H4AB030, &H90)
                WriteInt8(&H4AB031, &H90)
                WriteInt8(&H4AB032, &H90)
                WriteInt8(&H4AB033, &H90)

                ' Second Hardware range: &H4AB060 to &H4AB07C, 29 bytes.
                WriteInt8(&H4AB060, &H90)
                WriteInt8(&H4AB061, &H90)
                WriteInt8(&H4AB062, &H90)
                WriteInt8(&H4AB063, &H90)
                WriteInt8(&H4AB064, &H90)
                WriteInt8(&H4AB065, &H90)
                WriteInt8(&H4AB066, &H90)
                WriteInt8(&H4AB067, &H90)
                WriteInt8(&H4AB068, &H90)
                WriteInt8(&H4AB069, &H90)
                WriteInt8(&H4AB06A, &H90)
                WriteInt8(&H4AB06B, &H90)
                WriteInt8(&H4AB06C, &H90)
                WriteInt8(&H4AB06D, &H90)
                WriteInt8(&H4AB06E, &H90)
                WriteInt8(&H4AB06F, &H90)
                WriteInt8(&H4AB070, &H90)
                WriteInt8(&H4AB071, &H90)
                WriteInt8(&H4AB072, &H90)
                WriteInt8(&H4AB073, &H90)
                WriteInt8(&H4AB074, &H90)
                WriteInt8(&H4AB075, &H90)
                WriteInt8(&H4AB076, &H90)
                WriteInt8(&H4AB077, &H90)
                WriteInt8(&H4AB078, &H90)
                WriteInt8(&H4AB079, &H90)
                WriteInt8(&H4AB07A, &H90)
                WriteInt8(&H4AB07B, &H90)
                WriteInt8(&H4AB07C, &H90)
                ' Third Hardware range starts here: &H4AB0A9 to &H4AB0C5, 29 bytes.
                WriteInt8(&H4AB0A9, &H90)
                WriteInt8(&H4AB0AA, &H90)
                WriteInt8(&H4AB0AB, &H90)
                WriteInt8(&H4AB0AC, &H90)
                WriteInt8(&H4AB0AD, &H90)
                WriteInt8(&H4AB0AE, &H90)
                WriteInt8(&H4AB0AF, &H90)
                WriteInt8(&H4AB0B0, &H90)
                WriteInt8(&H4AB0B1, &H90)
                WriteInt8(&H4AB0B2, &H90)
                WriteInt8(&H4AB0B3, &H90)
                WriteInt8(&H4AB0B4, &H90)
                WriteInt8(&H4AB0B5, &H90)
                WriteInt8(&H4AB0B6, &H90)
                WriteInt8(&H4AB0B7, &H90)
                WriteInt8(&H4AB0B8, &H90)
                WriteInt8(&H4AB0B9, &H90)
                WriteInt8(&H4AB0BA, &H90)
                WriteInt8(&H4AB0BB, &H90)
                WriteInt8(&H4AB0BC, &H90)
                WriteInt8(&H4AB0BD, &H90)
                WriteInt8(&H4AB0BE, &H90)
                WriteInt8(&H4AB0BF, &H90)
                WriteInt8(&H4AB0C0, &H90)
                WriteInt8(&H4AB0C1, &H90)
                WriteInt8(&H4AB0C2, &H90)
                WriteInt8(&H4AB0C3, &H90)
                WriteInt8(&H4AB0C4, &H90)
                WriteInt8(&H4AB0C5, &H90)
            ElseIf gameMode = mode.Software Then
                'software and network works
                WriteInt8(&H464BCE, &H90)

                ' Software mode: after the single byte at &H464BCE, this run covers &H464CBF to
                ' &H464CCE, 16 bytes.
                WriteInt8(&H464CBF, &H90)
                WriteInt8(&H464CC0, &H90)
                WriteInt8(&H464CC1, &H90)
                WriteInt8(&H464CC2, &H90)
                WriteInt8(&H464CC3, &H90)
                WriteInt8(&H464CC4, &H90)
                WriteInt8(&H464CC5, &H90)
                WriteInt8(&H464CC6, &H90)
                WriteInt8(&H464CC7, &H90)
                WriteInt8(&H464CC8, &H90)
                WriteInt8(&H464CC9, &H90)
                WriteInt8(&H464CCA, &H90)
                WriteInt8(&H464CCB, &H90)
                WriteInt8(&H464CCC, &H90)
                WriteInt8(&H464CCD, &H90)
                WriteInt8(&H464CCE, &H90)
                ' Continues at &H464CD0, so the byte at &H464CCF is left unchanged.
                WriteInt8(&H464CD0, &H90)
                WriteInt8(&H464CD1, &H90)

                ' Run from &H464CED to &H464D09, 29 bytes.
                WriteInt8(&H464CED, &H90)
                WriteInt8(&H464CEE, &H90)
                WriteInt8(&H464CEF, &H90)
                WriteInt8(&H464CF0, &H90)
                WriteInt8(&H464CF1, &H90)
                WriteInt8(&H464CF2, &H90)
                WriteInt8(&H464CF3, &H90)
                WriteInt8(&H464CF4, &H90)
                WriteInt8(&H464CF5, &H90)
                WriteInt8(&H464CF6, &H90)
                WriteInt8(&H464CF7, &H90)
                WriteInt8(&H464CF8, &H90)
                WriteInt8(&H464CF9, &H90)
                WriteInt8(&H464CFA, &H90)
                WriteInt8(&H464CFB, &H90)
                WriteInt8(&H464CFC, &H90)
                WriteInt8(&H464CFD, &H90)
                WriteInt8(&H464CFE, &H90)
                WriteInt8(&H464CFF, &H90)
                WriteInt8(&H464D00, &H90)
                WriteInt8(&H464D01, &H90)
                WriteInt8(&H464D02, &H90)
                WriteInt8(&H464D03, &H90)
                WriteInt8(&H464D04, &H90)
                WriteInt8(&H464D05, &H90)
                WriteInt8(&H464D06, &H90)
                WriteInt8(&H464D07, &H90)
                WriteInt8(&H464D08, &H90)
                WriteInt8(&H464D09, &H90)
                ' Last Software run: &H464D36 to &H464D52, 29 bytes.
                WriteInt8(&H464D36, &H90)
                WriteInt8(&H464D37, &H90)
                WriteInt8(&H464D38, &H90)
                WriteInt8(&H464D39, &H90)
                WriteInt8(&H464D3A, &H90)
                WriteInt8(&H464D3B, &H90)
                WriteInt8(&H464D3C, &H90)
                WriteInt8(&H464D3D, &H90)
                WriteInt8(&H464D3E, &H90)
                WriteInt8(&H464D3F, &H90)
                WriteInt8(&H464D40, &H90)
                WriteInt8(&H464D41, &H90)
                WriteInt8(&H464D42, &H90)
                WriteInt8(&H464D43, &H90)
                WriteInt8(&H464D44, &H90)
                WriteInt8(&H464D45, &H90)
                WriteInt8(&H464D46, &H90)
                WriteInt8(&H464D47, &H90)
                WriteInt8(&H464D48, &H90)
                WriteInt8(&H464D49, &H90)
                WriteInt8(&H464D4A, &H90)
                WriteInt8(&H464D4B, &H90)
                WriteInt8(&H464D4C, &H90)
                WriteInt8(&H464D4D, &H90)
                WriteInt8(&H464D4E, &H90)
                WriteInt8(&H464D4F, &H90)
                WriteInt8(&H464D50, &H90)
                WriteInt8(&H464D51, &H90)
                WriteInt8(&H464D52, &H90)
            End If
        End Sub
        ''' <summary>
        ''' Writes one byte, &amp;H3F, in Hardware mode. GameWorking calls this every 100 ms, so the
        ''' byte is written again on every cycle.
        ''' </summary>
        Public Sub FixTexture()
            If gameMode = mode.Hardware Then
                WriteProcessMemory(&H5177BC, New Byte() {&H3F})
            End If
        End Sub
        ''' <summary>
        ''' Hardware mode only. At two sites it writes a byte sequence that puts h and then w in as
        ''' 4-byte little-endian values, each after a &amp;H68 byte. Only the low 16 bits of each
        ''' number are kept; for example, h = 1080 (&amp;H438) gives 38 04 00 00, and 65536 gives 00
        ''' 00 00 00. The bytes after each site are then filled with &amp;H90: 32 bytes from
        ''' &amp;H410FA6 and 27 bytes from &amp;H457D6C.
        ''' </summary>
        Public Sub ChangeResolution(ByVal w As Integer, ByVal h As Integer)
            If gameMode = mode.Hardware Then
                WriteInt8(&H410F9A, &H6A)
                WriteInt8(&H410F9B, &H20)
                WriteInt8(&H410F9A, &H6A)
                WriteInt8(&H410F9B, &H20)

                WriteInt8(&H410F9C, &H68)
                WriteInt8(&H410F9D, (h And &HFF))
                ' (h And &HFF00) is always a multiple of 256, so the division is exact. For 1080:
                ' 1024 / 256 = 4.
                WriteInt8(&H410F9E, (h And &HFF00) / 256)
                WriteInt8(&H410F9F, &H0)
                WriteInt8(&H410FA0, &H0)

                WriteInt8(&H410FA1, &H68)
                WriteInt8(&H410FA2, (w And &HFF))
                WriteInt8(&H410FA3, (w And &HFF00) / 256)
                WriteInt8(&H410FA4, &H0)
                WriteInt8(&H410FA5, &H0)

                'modify resolution dropdown
                WriteInt8(&H457D60, &H6A)
                WriteInt8(&H457D61, &H20)
                WriteInt8(&H457D62, &H68)
                WriteInt8(&H457D63, (h And &HFF))
                WriteInt8(&H457D64, (h And &HFF00) / 256)
                WriteInt8(&H457D65, &H0)
                WriteInt8(&H457D66, &H0)

                WriteInt8(&H457D67, &H68)
                WriteInt8(&H457D68, (w And &HFF))
                WriteInt8(&H457D69, (w And &HFF00) / 256)
                WriteInt8(&H457D6A, &H0)
                WriteInt8(&H457D6B, &H0)
                ' &H410FA6 to &H410FC5 inclusive is 32 addresses.
                For i As Integer = &H410FA6 To &H410FC5
                    WriteInt8(i, &H90)
                Next

                ' &H457D6C to &H457D86 inclusive is 27 addresses.
                For i As Integer = &H457D6C To &H457D86
                    WriteInt8(i, &H90)
                Next

            End If
        End Sub
        ''' <summary>
        ''' Software mode only. Writes the tribe's byte value, for example green = 3; WriteInt8
        ''' discards any failure.
        ''' </summary>
        Public Sub ChangeTribe(ByVal t As tribe)
            If gameMode = mode.Software Then
                WriteInt8(&H884C88, t)
            End If
        End Sub
        ''' <summary>
        ''' Any nonzero byte at the mode's address counts as joined. A failed read throws from
        ''' ReadProcessMemory instead of returning False.
        ''' </summary>
        Public ReadOnly Property Joined As Boolean
            Get
                If gameMode = mode.Hardware Then
                    Return Not (ReadInt8(&H87D29C) = 0)
                ElseIf gameMode = mode.Software Then
                    Return Not (ReadInt8(&H8A4D04) = 0)
                Else
                    Return False
                End If
            End Get
        End Property
        ''' <summary>
        ''' DetectGameStatus stores the raw byte, so a value that is not listed here, such as 1, is
        ''' kept as an unnamed enum value without any error.
        ''' </summary>
        Public Enum GameStatus As Byte
            Quit = 0
            Won = 2
            Lost = 4
        End Enum
        ''' <summary>
        ''' Starts as Lost, and keeps its last value when gameMode is neither of the two modes.
        ''' </summary>
        Public status As GameStatus = GameStatus.Lost
        Public Function DetectGameStatus() As GameStatus
            If gameMode = mode.Hardware Then
                status = ReadInt8(&H8AC664)
            ElseIf gameMode = mode.Software Then
                status = ReadInt8(&H884BFC)
            End If
            Return status
        End Function
        Public gameStarted As Boolean = False
        Public Delegate Sub GameStartEventHandler(ByVal [When] As DateTime)
        ''' <summary>
        ''' Each call starts another background thread, so calling it twice runs two watchers.
        ''' Background threads do not keep the application alive.
        ''' </summary>
        Public Sub WatchGameStart()
            Dim ObjThread As New System.Threading.Thread(AddressOf GameStartWatcher)
            ObjThread.IsBackground = True
            ObjThread.Start()
        End Sub
        Public Sub WatchGame()
            Dim ObjThread As New System.Threading.Thread(AddressOf GameWatcher)
            ObjThread.IsBackground = True
            ObjThread.Start()
        End Sub
        ''' <summary>
        ''' Start is detected by resetting Speed to 0 and then polling once a second until the game
        ''' sets it to DefaultGameSpeed again. Any exception ends the thread silently.
        ''' </summary>
        Private Sub GameStartWatcher()
            Try
                ' Writing 0 first means a speed that is already at the default value is not taken
                ' as a start.
                Speed = 0
                Threading.Thread.Sleep(1000)
                ' The loop ends either on a start or on process exit; the check below tells which
                ' one happened.
                Do Until Speed = DefaultGameSpeed OrElse proc.HasExited
                    Threading.Thread.Sleep(1000)
                Loop
                If proc.HasExited = False Then
                    gameStarted = True
                    ' Runs on this same watcher thread, which keeps patching until the process
                    ' exits.
                    GameWorking()
                End If
            Catch
            End Try
        End Sub
        ''' <summary>
        ''' Every 100 ms it applies FixTexture, ChangeTribe and, when Angle is set, Angle_Change;
        ''' each of these writes nothing outside its own mode. Called directly, it blocks the caller
        ''' until the game process exits.
        ''' </summary>
        Public Sub GameWorking()
            Do While proc.HasExited = False
                FixTexture()
                ChangeTribe(tribe)
                If Angle = True Then
                    Me.Angle_Change()
                End If
                System.Threading.Thread.Sleep(100)
            Loop
        End Sub
        ''' <summary>
        ''' Software mode only. Writes &amp;H96 and 0 to two addresses through WriteByte, so
        ''' failures are ignored.
        ''' </summary>
        Public Sub Angle_Change()
            If gameMode = mode.Software Then
                WriteByte(&H87E33D, &H96)
                WriteByte(&H8775BC, &H0)

            End If
        End Sub
        ''' <summary>
        ''' Refreshes status once a second. Any exception, such as a failed read in
        ''' DetectGameStatus, silently ends the loop and the thread.
        ''' </summary>
        Private Sub GameWatcher()
            Try
                While proc.HasExited = False
                    DetectGameStatus()
                    GetUnitInfo()
                    Threading.Thread.Sleep(1000)
                End While
            Catch
            End Try
        End Sub
        Public Sub GetUnitInfo()
        End Sub
        ''' <summary>
        ''' For a mode outside the two cases, Get returns 0 (the Byte default) and Set writes
        ''' nothing. A failed read throws, which ends GameStartWatcher.
        ''' </summary>
        Public Property Speed As Byte
            Get
                If gameMode = mode.Hardware Then
                    Return ReadInt8(&H8AD161)
                ElseIf gameMode = mode.Software Then
                    Return ReadInt8(&H8856F9)
                End If
            End Get
            Set(value As Byte)
                If gameMode = mode.Hardware Then
                    WriteInt8(&H8AD161, value)
                ElseIf gameMode = mode.Software Then
                    WriteInt8(&H8856F9, value)
                End If
            End Set
        End Property
        ''' <summary>
        ''' GameStartWatcher treats the game as started once Speed reads back this value.
        ''' </summary>
        Private Const DefaultGameSpeed As Byte = 12
        ''' <summary>
        ''' Holds four elements, indices 0 to 3, the same range as the tribe values.
        ''' </summary>
        Public players(3) As player
    End Class
#End Region
End Class
