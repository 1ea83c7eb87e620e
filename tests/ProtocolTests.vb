Imports System.IO

''' <summary>
''' The rules the jobs rest on: the frames sent to the board, the parsing of its replies, Intel HEX
''' records, and turning a .hex or .bin into rows and the 5760 CRC line.
''' </summary>
Public Class ProtocolTests
    Implements IDisposable

    ''' <summary>
    ''' Each test gets its own Dialogs. Shown counts the message boxes raised by rejected input.
    ''' </summary>
    Private ReadOnly Answers As New Dialogs()

    ''' <summary>
    ''' Runs after each test and closes any forms or dialogs it left open.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Answers.Dispose()
        CloseAll()
    End Sub

    <Fact>
    Public Sub CommandFrameCarriesHeaderLengthCommandXorAndLineEnd()
        ' For a plain command, LEN is 5: the command, one zero data byte, the XOR byte, CR and LF.
        ' Five header bytes plus LEN plus those five make 11. The XOR is taken over LEN, the
        ' command and the zero byte.
        Dim frame(64) As Byte
        Dim length As UInt16 = SP37Protocol.GetSP37CmdData(SP37CmdMode.Erase_Ship, frame)
        ' A plain command carries one zero data byte.
        Assert.Equal(11, CInt(length))
        Assert.Equal(New Byte() {&HA5, 3, 4, 5, &H21, 5, SP37CmdMode.Erase_Ship, 0}, frame.Take(8).ToArray())
        Assert.Equal(CByte(5 Xor SP37CmdMode.Erase_Ship), frame(8))
        Assert.Equal(New Byte() {&HD, &HA}, frame.Skip(9).Take(2).ToArray())
    End Sub

    <Fact>
    Public Sub LineFrameCarriesAddressHighFirstThenTheRow()
        Dim frame(64) As Byte
        Dim row() As Byte = Enumerable.Range(1, 32).Select(Function(i) CByte(i)).ToArray()
        ' A line frame puts LEN at byte 5 and the command at 6. The address follows high byte
        ' first at 7 and 8, then the 32-byte row at 9 to 40. The XOR of bytes 5 to 40, LEN
        ' included, sits at 41.
        SP37Protocol.GetSP37LineData(SP37CmdMode.Download_Line_Data, {&H57, &HE0}, row, frame)
        Assert.Equal(New Byte() {&H57, &HE0}, frame.Skip(7).Take(2).ToArray())
        Assert.Equal(row, frame.Skip(9).Take(32).ToArray())
        Dim check As Byte = 0
        For i As Integer = 5 To 40
            check = check Xor frame(i)
        Next
        Assert.Equal(check, frame(41))
    End Sub

    <Fact>
    Public Sub ReplyIsAcceptedOnlyForItsOwnCommandWithStatusOne()
        ' "AT:060107" is command 06, status 01, and 06 Xor 01 = 07. Status 00, another command
        ' (07), another prefix, or a reply cut short before its check all fail.
        Assert.True(SP37Protocol.SP37ReceiveCmd("AT:060107" & vbCr, SP37CmdMode.Erase_Ship))
        Assert.False(SP37Protocol.SP37ReceiveCmd("AT:060006" & vbCr, SP37CmdMode.Erase_Ship))
        Assert.False(SP37Protocol.SP37ReceiveCmd("AT:070106" & vbCr, SP37CmdMode.Erase_Ship))
        Assert.False(SP37Protocol.SP37ReceiveCmd("OK:060107" & vbCr, SP37CmdMode.Erase_Ship))
        Assert.False(SP37Protocol.SP37ReceiveCmd("AT:0601", SP37CmdMode.Erase_Ship))
        Dim data(64) As Byte
        Dim count As UInt16
        ' The data bytes 06 58 make 1624, which is 101.5 kPa times 16. The count is the number of
        ' data bytes after the status.
        Assert.True(SP37Protocol.SP37ReceiveData("AT:0A0106585D" & vbCr, SP37CmdMode.GetPressureData, data, count))
        Assert.Equal(2, CInt(count))
        Assert.Equal(New Byte() {6, &H58}, data.Take(2).ToArray())
    End Sub

    <Fact>
    Public Sub SensorCountsAreSignedSixteenBits()
        ' FFF0 read as signed 16 bits is -16, and -16 / 16 = -1.0 kPa. 7FFF is 32767, and 32767 /
        ' 8 = 4095.875 mV.
        Assert.Equal(-1.0, SP37ConverPressureToKpa({&HFF, &HF0}))
        Assert.Equal(4095.875, SP37ConverVoltageToMv({&H7F, &HFF}))
    End Sub

    <Fact>
    Public Sub HexRecordIsParsedAndBadRecordsAreRejected()
        Dim hex As New HexOpt()
        ' The bytes 04, 57, E0, 00, FF, FF, 00, AA sum to 3E3. Its low byte E3 plus 1D gives 100,
        ' so 1D is the record's checksum.
        Assert.True(hex.AnalysisALine(":0457E000FFFF00AA1D"))
        Assert.Equal(4, CInt(hex.ByteCount))
        Assert.Equal(&H57E0UI, hex.Address)
        Assert.Equal(HexRecordType.Data_Rrecord, hex.RecordType)
        Assert.Equal("FFFF00AA", hex.DataStr)
        Assert.True(hex.AnalysisALine(":00000001FF"))
        Assert.Equal(HexRecordType.End_of_File_Record, hex.RecordType)
        ' The three rejected records are a wrong checksum, a missing colon, and a count of 8 over
        ' only 4 data bytes.
        Assert.False(hex.AnalysisALine(":0457E000FFFF00AA1E"))
        Assert.False(hex.AnalysisALine("0457E000FFFF00AA1D"))
        Assert.False(hex.AnalysisALine(":0857E000FFFF00AA15"))
    End Sub

    <Fact>
    Public Sub HexFileBecomesItsNonZeroRowsAndTheCRCLine()
        Dim list As New ListView()
        Assert.True(SP37FileToListView.File2ListView(list, DataFile("sample.hex")))
        Dim rows = list.Items.Cast(Of ListViewItem)().Select(Function(r) r.SubItems(1).Text).ToArray()
        ' Rows that are entirely zero are left out of the list. The CRC line at 5760 is always
        ' added.
        Assert.Equal({"4000", "4020", "5760", "57E0"}, rows)
        ' The 20-byte record at 4010 fills row 4000 from byte 16 and spills 4 bytes into row 4020.
        Assert.Equal("0102030405060708090A0B0C0D0E0F10" & "1112131415161718191A1B1C1D1E1F20", list.Items(0).SubItems(2).Text)
        Assert.StartsWith("21222324000000", list.Items(1).SubItems(2).Text)
        ' CRC over 4000..577C, the zero rows included, written over 577D..577E of row 5760.
        Assert.Equal(&H70DC, CInt(SP37FileToListView.FileCRCVal))
        ' 577D - 5760 = 29, so the CRC lands after 29 fill bytes of 5A, and one more 5A ends the
        ' 32-byte row.
        Assert.Equal(String.Concat(Enumerable.Repeat("5A", 29)) & "70DC" & "5A", SP37FileToListView.FileCRCLineDataStr)
        Assert.Equal(0, Answers.Shown)
    End Sub

    <Fact>
    Public Sub BrokenHexFilesLeaveNoRows()
        Dim list As New ListView()
        Dim noEnd As String = Path.GetTempFileName() & ".hex"
        ' This file has no end-of-file record. The next file writes at 0010, below the chip. The
        ' third writes 16 bytes from 57F8, which runs past 5800. Each is refused with one message
        ' box, and the list is left empty.
        File.WriteAllText(noEnd, ":104000000102030405060708090A0B0C0D0E0F1028" & vbCrLf)
        Assert.False(SP37FileToListView.File2ListView(list, noEnd))
        Assert.Equal(0, list.Items.Count)
        Dim outside As String = Path.GetTempFileName() & ".hex"
        File.WriteAllText(outside, ":0400100001020304E2" & vbCrLf & ":00000001FF" & vbCrLf)
        Assert.False(SP37FileToListView.File2ListView(list, outside))
        Assert.Equal(0, list.Items.Count)
        File.WriteAllText(outside, ":1057F8001111111111111111111111111111111191" & vbCrLf & ":00000001FF" & vbCrLf)
        Assert.False(SP37FileToListView.File2ListView(list, outside))
        Assert.Equal(0, list.Items.Count)
        Assert.Equal(3, Answers.Shown)
    End Sub

    <Fact>
    Public Sub BinFileIsReadFromOffset4000()
        Dim list As New ListView()
        ' In a .bin the file offset is the chip address. This image covers rows 4000 and 4020, and
        ' only 4020 has a non-zero byte.
        Dim image(&H4000 + 64 - 1) As Byte
        image(&H4020) = &HAB
        Dim bin As String = Path.GetTempFileName() & ".bin"
        File.WriteAllBytes(bin, image)
        Assert.True(SP37FileToListView.File2ListView(list, bin))
        Assert.Equal(1, list.Items.Count)
        Assert.Equal("4020", list.Items(0).SubItems(1).Text)
        Assert.StartsWith("AB00", list.Items(0).SubItems(2).Text)
        ' A file of 3FFF bytes ends before 4000, holds no rows, and is refused.
        File.WriteAllBytes(bin, New Byte(&H3FFE) {})
        Assert.False(SP37FileToListView.File2ListView(list, bin))
        Assert.Equal(1, Answers.Shown)
    End Sub

    <Fact>
    Public Sub ChipAddressIsCheckedAndAlignedToItsRow()
        Dim aligned As String = ""
        ' Rows are 32 bytes, so the low five bits are dropped: 4013 becomes 4000 and 58FF becomes
        ' 58E0. 3FFF and 5900 lie outside the readable range and each raise a message box.
        Assert.True(SP37Protocol.SP37AddrCheckAndAline("4013", aligned))
        Assert.Equal("4000", aligned)
        Assert.True(SP37Protocol.SP37AddrCheckAndAline("58FF", aligned))
        Assert.Equal("58E0", aligned)
        Assert.False(SP37Protocol.SP37AddrCheckAndAline("3FFF", aligned))
        Assert.False(SP37Protocol.SP37AddrCheckAndAline("5900", aligned))
        Assert.Equal(2, Answers.Shown)
    End Sub

    <Fact>
    Public Sub IDMustBeFourHexDigits()
        ' The ID is passed by reference. A valid one comes back upper-cased; a non-hex digit
        ' resets it to "0000". Five digits are refused as well.
        Dim id As String = "1a2b"
        Assert.True(SP37Protocol.CheckIDValidity(id))
        Assert.Equal("1A2B", id)
        id = "12G4"
        Assert.False(SP37Protocol.CheckIDValidity(id))
        Assert.Equal("0000", id)
        id = "12345"
        Assert.False(SP37Protocol.CheckIDValidity(id))
        Assert.Equal(2, Answers.Shown)
    End Sub
End Class
