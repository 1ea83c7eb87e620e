' Loads a firmware image from a .hex or .bin file into a three-column ListView of 32-byte rows
' covering 0x4000 to 0x57FF. File2ListView first rebuilds all 192 rows filled with zeros, then the
' hex or bin reader writes the file bytes into the rows as hex text. On success FileCalCRC runs
' over the full table before the all-zero rows are removed. The CRC and the patched CRC row are
' kept in the module-level FileCRCVal and FileCRCLineDataStr.
Imports System.IO
Module SP37FileToListView
    ''' <summary>
    ''' Sub-item indexes of the status, address and data columns set up by ListViewInit.
    ''' </summary>
    Public Const StatussubItemPos As UInt16 = 0
    Public Const AddrsubItemPos As UInt16 = 1
    Public Const LineDatasubItemPos As UInt16 = 2
    Public Const UserIDAddrStr As String = "57E0"
    Public Const UserIDPosInTheLine As UInt16 = 1
    Public Const TirePosAddrStr As String = "57E0"
    Public Const TirePosStrLength As UInt16 = 2
    Public Const TirePosInTheLine As UInt16 = 5
    ''' <summary>
    ''' Address text of the row whose trailing bytes receive the file CRC; it must match the Hex()
    ''' text written into the address column.
    ''' </summary>
    Public Const CRCLineDataStartAddrStr As String = "5760"
    Public FileCRCVal As UInt16
    Public FileCRCLineDataStr As String = ""

    Public Function ListViewInit(ByVal list As ListView, ByVal correlateImageList As ImageList) As Boolean
        list.View = View.Details
        list.GridLines = True
        list.Width = 520
        list.Columns.Add("Status", 70, HorizontalAlignment.Center)
        list.Columns.Add("addr", 50, HorizontalAlignment.Center)
        list.Columns.Add("data", 400, HorizontalAlignment.Center)
        list.SmallImageList = correlateImageList
        Return True
    End Function

    Public Function ListViewReset(ByVal list As ListView, ByVal str As String) As Boolean
        list.Items.Clear()
        Dim i As UInt16
        ' 192 rows of 32 bytes span exactly 0x4000 to 0x57FF, ending at SP370WRITEADDRMXA. Each
        ' address is written by Hex() without leading zeros or prefix, e.g. row 191 reads "57E0",
        ' and each row starts with image index 0 and 64 zero characters.
        For i = 0 To 191
            Dim item As ListViewItem = list.Items.Add(str)
            list.Items.Item(i).ImageIndex = 0
            item.SubItems.Add(Hex(SP370ADDRMIN + 32 * i))
            item.SubItems.Add(GetAllZeroStr(64))
        Next

        Return True
    End Function
    Private Function ListViewSet(ByVal list As ListView, ByVal addr As UInt16, ByVal str As String) As Boolean
        ' Row and byte offset come from the distance to 0x4000, e.g. 0x4010 gives row 0, byte 16.
        Dim line As UInt16 = (addr - SP370ADDRMIN) \ 32
        Dim byteInTheLine As UInt16 = (addr - SP370ADDRMIN) Mod 32
        Dim strLineLen As UInt16
        strLineLen = str.Length \ 2
        ' A 32-byte record at 0x4010 does not fit, so its first 16 bytes (32 characters) go at
        ' character 33 of row 0 and the remaining 16 at the start of row 1. Only the next row is
        ' touched, so a record is expected to cross at most one row boundary.
        If (byteInTheLine + strLineLen) <= 32 Then

            Dim lineStr = list.Items.Item(line).SubItems(LineDatasubItemPos).Text
            Mid(lineStr, byteInTheLine * 2 + 1, str.Length) = str
            list.Items.Item(line).SubItems(LineDatasubItemPos).Text = lineStr
        Else
            Dim strSpecLine As Integer = 32 - byteInTheLine
            Dim strPreviousLine As String = Mid(str, 1, strSpecLine * 2)
            Dim strNextLine As String = Mid(str, strSpecLine * 2 + 1, (strLineLen - strSpecLine) * 2)

            Dim previousLine = list.Items.Item(line).SubItems(LineDatasubItemPos).Text
            Dim nextLine = list.Items.Item(line + 1).SubItems(LineDatasubItemPos).Text

            Mid(previousLine, byteInTheLine * 2 + 1, strPreviousLine.Length) = strPreviousLine
            Mid(nextLine, 1, strNextLine.Length) = strNextLine

            list.Items.Item(line).SubItems(LineDatasubItemPos).Text = previousLine
            list.Items.Item(line + 1).SubItems(LineDatasubItemPos).Text = nextLine
        End If

        Return True
    End Function
    Private Function ListCleanAllZeroLine(ByVal list As ListView) As Boolean
        Dim allZeroStr As String = GetAllZeroStr(64)
        Dim i As UInt16 = 0
        ' The index only advances when a row is kept, because removing a row shifts the next one
        ' into the same index.
        While True
            If i > list.Items.Count - 1 Then
                Exit While
            End If
            If StrComp(list.Items.Item(i).SubItems(LineDatasubItemPos).Text, allZeroStr) = 0 Then
                list.Items.Item(i).Remove()
            Else
                i = i + 1
            End If
        End While

        Return True
    End Function
    Private Function GetAllZeroStr(ByVal length As UInt16) As String
        Dim str As String = ""
        Dim i As UInt16
        For i = 0 To length - 1
            str = str & "0"
        Next
        Return str
    End Function

    Private Function HexFile2ListView(ByVal list As ListView, ByVal filePath As String) As Boolean
        Dim hasError As Boolean
        Dim sr As StreamReader = New StreamReader(filePath)

        Dim hex As HexOpt = New HexOpt
        hasError = True
        While True
            ' ReadLine returns Nothing at the end of the file, which VB compares equal to "". A
            ' file that ends without an end-of-file record therefore takes this branch, as does a
            ' blank line.
            Dim str = sr.ReadLine
            Dim status As Boolean
            If str = "" Then
                MsgBoxInformation("Hex文件未检测到结束标记，", "请选择正确的Hex文件！")
                hasError = True
                GoTo CloseFile
            End If
            status = hex.AnalysisALine(str)
            If status = False Then
                MsgBoxInformation("Hex解析存在错误，", "请选择正确的Hex文件！")
                hasError = True
                GoTo CloseFile
            End If
            If hex.RecordType = HexRecordType.End_of_File_Record Then
                hasError = False
                Exit While
            End If
            ' Each record must lie within the 192 rows, 0x4000 to 0x57FF.
            If hex.Address < SP370ADDRMIN Or hex.Address >= SP370WRITEADDRMXA Or hex.Address + hex.ByteCount > SP370WRITEADDRMXA Then
                MsgBoxInformation("Hex文件地址超限，", "请选择正确的Hex文件！")
                hasError = True
                GoTo CloseFile
            End If
            ListViewSet(list, hex.Address, hex.DataStr)
        End While
CloseFile:
        sr.Close()
        ' On any error all rows are cleared, so the list is left empty rather than half filled.
        If hasError = True Then
            list.Items.Clear()
            Return False
        Else
            ' The CRC must be computed before the zero rows are removed: it covers every row up to
            ' 5760, zero rows included, and needs that row to still be present.
            FileCalCRC(list, FileCRCVal, FileCRCLineDataStr)
            ListCleanAllZeroLine(list)

            Return True
        End If
    End Function

    Private Function BinFile2ListView(ByVal list As ListView, ByVal filePath As String) As Boolean
        Dim fs As FileStream = New FileStream(filePath, FileMode.Open, FileAccess.Read)
        Dim br As BinaryReader = New BinaryReader(fs)
        ' File offsets are taken as device addresses, so the file must be at least 0x4000 and at
        ' most 0x5800 bytes long.
        If fs.Length < SP370ADDRMIN Or fs.Length > SP370WRITEADDRMXA Then
            br.Close()
            fs.Close()
            fs.Dispose()
            MsgBoxInformation("Bin文件地址超限，", "请选择正确的Bin文件！")
            Return False
        End If
        fs.Position = SP370ADDRMIN
        Dim i As UInt16
        For i = 0 To list.Items.Count - 1
            ' The array is allocated anew each pass, so bytes beyond the end of a shorter file
            ' stay zero.
            Dim Data(32) As Byte
            br.Read(Data, 0, 32)
            list.Items.Item(i).SubItems(LineDatasubItemPos).Text = DataConver.Line32BytesDataChangeToStr(Data)
        Next
        br.Close()
        fs.Close()
        fs.Dispose()
        FileCalCRC(list, FileCRCVal, FileCRCLineDataStr)
        ListCleanAllZeroLine(list)
        Return True
    End Function
    Public Function File2ListView(ByVal list As ListView, ByVal filePath As String) As Boolean
        If FileOpt.FileCheckExist(filePath) = False Then
            MsgBoxInformation("文件不存在,", "请重新选择文件！")
            Return False
        End If
        Dim fileExtension As String
        ' Rows are rebuilt before the extension is checked, so an unsupported extension returns
        ' False with the list reset to zeros.
        ListViewReset(list, "未下载")
        fileExtension = System.IO.Path.GetExtension(filePath)
        fileExtension = LCase(fileExtension)
        If StrComp(fileExtension, ".hex") = 0 Then
            Return HexFile2ListView(list, filePath)
        ElseIf StrComp(fileExtension, ".bin") = 0 Then
            Return BinFile2ListView(list, filePath)
        End If
        Return False
    End Function

    Private Function FileCalCRC(ByVal list As ListView, ByRef CRCVal As UInt16, ByRef CRCLineDataStr As String) As Boolean
        ' Chains CRC_CCITT16 from 0xFFFF over each row's hex text in order, stopping at row 5760.
        ' That row is hashed without its last 6 characters (3 bytes), and then the CRC, as 4 hex
        ' digits, replaces the first 4 of those 6, e.g. CRC 0x1A2B puts "1A2B" at characters 59 to
        ' 62. Only the local copy is patched: the list row stays unchanged, the result goes to
        ' CRCLineDataStr, and False is returned if no such row exists.
        CRCVal = &HFFFF
        For i As Integer = 0 To list.Items.Count - 1
            Dim addr As String = list.Items.Item(i).SubItems(AddrsubItemPos).Text
            Dim lineData As String = list.Items.Item(i).SubItems(LineDatasubItemPos).Text
            If StrComp(addr, CRCLineDataStartAddrStr) <> 0 Then
                CRCVal = CRC.CRC_CCITT16(lineData, CRCVal)
            Else
                CRCVal = CRC.CRC_CCITT16(Microsoft.VisualBasic.Left(lineData, lineData.Length - 6), CRCVal)
                Mid(lineData, lineData.Length - 6 + 1, TirePosStrLength * 2) = Format(CRCVal, "X4")
                CRCLineDataStr = lineData
                Return True
            End If
        Next
        Return False
    End Function
End Module
