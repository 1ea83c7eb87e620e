''' <summary>
''' Stand-in for the SP37 programmer board, a device. It reads the program's frames on standard input
''' and answers each with one reply line on standard output; socat links both to a pseudo-terminal that
''' the program opens as its serial port (stubs/start.sh). Written from the program's callers: it keeps
''' the chip flash, lock, mode, offline store, limit count and firmware in memory, computes the CRC check
''' and the sensor encoding itself, refuses Check_Genuine always, and logs one line per command on
''' standard error.
''' </summary>
Module BoardStandIn
    Private Const FlashStart As Integer = &H4000
    Private Const WriteEnd As Integer = &H5800
    Private Const ReadEnd As Integer = &H5900
    Private Const CRCEnd As Integer = &H577D
    Private ReadOnly FrameHeader() As Byte = {&HA5, 3, 4, 5, &H21}

    Private Flash(ReadEnd - FlashStart - 1) As Byte
    Private DownloadMode, Locked, UpdateMode As Boolean
    Private ReadOnly OfflineRows As New Dictionary(Of Integer, Byte())
    Private OfflineConfig(8) As Byte
    Private LimitTimes(3) As Byte
    Private Firmware(&HA000 - 1) As Byte
    Private Version As String = "SP37 V2.5"
    ''' <summary>
    ''' Each reading is kept as the board sends it: kPa*16, degC*128, g*16 and mV*8.
    ''' </summary>
    Private ReadOnly Sensors As New Dictionary(Of SP37CmdMode, Double) From {
        {SP37CmdMode.GetPressureData, 250 * 16}, {SP37CmdMode.GetTemperatureData, 25 * 128},
        {SP37CmdMode.GetAccelerateData, 1 * 16}, {SP37CmdMode.GetvoltageData, 3000 * 8}}

    Sub Main(ByVal args() As String)
        For i As Integer = 0 To args.Length - 2 Step 2
            Select Case args(i)
                Case "--pressure" : Sensors(SP37CmdMode.GetPressureData) = Val(args(i + 1)) * 16
                Case "--temperature" : Sensors(SP37CmdMode.GetTemperatureData) = Val(args(i + 1)) * 128
                Case "--acceleration" : Sensors(SP37CmdMode.GetAccelerateData) = Val(args(i + 1)) * 16
                Case "--voltage" : Sensors(SP37CmdMode.GetvoltageData) = Val(args(i + 1)) * 8
                Case "--version" : Version = args(i + 1)
            End Select
        Next
        Dim input As IO.Stream = Console.OpenStandardInput()
        Dim output As IO.Stream = Console.OpenStandardOutput()
        Dim matched As Integer = 0
        Do
            Dim b As Integer = input.ReadByte()
            If b < 0 Then Exit Do
            If b = FrameHeader(matched) Then
                matched += 1
            Else
                matched = If(b = FrameHeader(0), 1, 0)
            End If
            If matched < FrameHeader.Length Then Continue Do
            matched = 0
            ' LEN counts CMD, DATA, XOR, CR and LF, which follow it.
            Dim length As Integer = input.ReadByte()
            If length < 4 Then Exit Do
            Dim frame(length - 1) As Byte
            Dim got As Integer = 0
            While got < length
                Dim n As Integer = input.Read(frame, got, length - got)
                If n <= 0 Then Exit Do
                got += n
            End While
            Dim check As Integer = length
            For i As Integer = 0 To length - 4
                check = check Xor frame(i)
            Next
            Dim cmd As SP37CmdMode = CType(frame(0), SP37CmdMode)
            Dim data(length - 5) As Byte
            Array.Copy(frame, 1, data, 0, length - 4)
            Dim reply() As Byte = If(check = frame(length - 3), Serve(cmd, data), Nothing)
            Dim line As String = Answer(frame(0), reply)
            Console.Error.WriteLine("board: " & cmd.ToString() & " -> " & If(reply Is Nothing, "00", "01"))
            Dim bytes() As Byte = Text.Encoding.ASCII.GetBytes(line)
            output.Write(bytes, 0, bytes.Length)
            output.Flush()
        Loop
    End Sub

    ''' <summary>
    ''' "AT:", the command, status 01 with the data or 00 without, a 2-digit XOR of those bytes, CR LF.
    ''' </summary>
    Private Function Answer(ByVal cmd As Byte, ByVal reply() As Byte) As String
        Dim bytes As New List(Of Byte) From {cmd, CByte(If(reply Is Nothing, 0, 1))}
        If reply IsNot Nothing Then bytes.AddRange(reply)
        Dim line As String = "AT:"
        Dim check As Byte = 0
        For Each b As Byte In bytes
            line &= b.ToString("X2")
            check = check Xor b
        Next
        Return line & check.ToString("X2") & vbCrLf
    End Function

    ''' <summary>
    ''' Returns the reply data of a command the board carries out, or Nothing for one it refuses.
    ''' Line commands carry the address (or the firmware line number) in their first 2 data bytes.
    ''' </summary>
    Private Function Serve(ByVal cmd As SP37CmdMode, ByVal data() As Byte) As Byte()
        Dim address As Integer = If(data.Length >= 2, data(0) * 256 + data(1), 0)
        Select Case cmd
            Case SP37CmdMode.Switch_Download_Mode : DownloadMode = True : Return {}
            Case SP37CmdMode.Switch_Normal_Mode : DownloadMode = False : Return {}
            Case SP37CmdMode.DownloadOffline_Data : OfflineRows(address) = Slice(data, 2, 32) : Return {}
            Case SP37CmdMode.DownloadOffline_Config : OfflineConfig = Slice(data, 2, 9) : Return {}
            Case SP37CmdMode.DownloadOffline_WriteLimitTimes : LimitTimes = Slice(data, 2, 4) : Return {}
            Case SP37CmdMode.DownloadOffline_ReadLimitTimes : Return LimitTimes
            Case SP37CmdMode.GetBoardVersion : Return Text.Encoding.ASCII.GetBytes(Version)
            Case SP37CmdMode.EnterBoardUpdateMode : UpdateMode = True : Return {}
            Case SP37CmdMode.SystemReboot : UpdateMode = False : Return {}
        End Select
        If UpdateMode Then
            Dim offset As Integer = address * 32
            Select Case cmd
                Case SP37CmdMode.EraseBoardCode : Array.Clear(Firmware, 0, Firmware.Length) : Return {}
                Case SP37CmdMode.WriteALineCodeToBoard
                    If offset + 32 > Firmware.Length Then Return Nothing
                    Array.Copy(data, 2, Firmware, offset, 32) : Return {}
                Case SP37CmdMode.ReadALineCodeFromBoard
                    If offset + 32 > Firmware.Length Then Return Nothing
                    Return Slice(Firmware, offset, 32)
            End Select
        End If
        If Not DownloadMode Then Return Nothing
        Select Case cmd
            Case SP37CmdMode.GetPressureData, SP37CmdMode.GetTemperatureData, SP37CmdMode.GetAccelerateData, SP37CmdMode.GetvoltageData
                Dim count As Integer = CShort(Math.Round(Sensors(cmd))) And &HFFFF
                Return {CByte(count >> 8), CByte(count And &HFF)}
            Case SP37CmdMode.Lock_Ship : Locked = True : Return {}
            Case SP37CmdMode.Check_CRC
                ' CRC-CCITT from FFFF over 4000..577C, compared with the 2 bytes stored at 577D, high first.
                Dim words(CRCEnd - FlashStart - 1) As UInt16
                Array.Copy(Flash, words, words.Length)
                Dim stored As Integer = Flash(CRCEnd - FlashStart) * 256 + Flash(CRCEnd + 1 - FlashStart)
                Return If(CRC.CRC_CCITT16(words, &HFFFF, words.Length) = stored, New Byte() {}, Nothing)
        End Select
        If Locked Then Return Nothing
        Select Case cmd
            Case SP37CmdMode.Erase_Ship : Array.Clear(Flash, 0, Flash.Length) : Return {}
            Case SP37CmdMode.Download_Line_Data
                If address < FlashStart Or address + 32 > WriteEnd Then Return Nothing
                Array.Copy(data, 2, Flash, address - FlashStart, 32) : Return {}
            Case SP37CmdMode.GetBinLineData
                If address < FlashStart Or address + 32 > ReadEnd Then Return Nothing
                Return Slice(Flash, address - FlashStart, 32)
        End Select
        Return Nothing
    End Function

    Private Function Slice(ByVal source() As Byte, ByVal start As Integer, ByVal count As Integer) As Byte()
        Dim part(count - 1) As Byte
        Array.Copy(source, start, part, 0, count)
        Return part
    End Function
End Module
