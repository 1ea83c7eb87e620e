Public Class HexOpt
    ''' <summary>
    ''' Shortest accepted record is a colon plus ten hex digits for count, address, type and
    ''' checksum, e.g. ":00000001FF".
    ''' </summary>
    Private Const HexStrLengthMin As UInt16 = 11
    ''' <summary>
    ''' Field positions are 1-based character offsets for Mid.
    ''' </summary>
    Private Const StartCodePos As UInt16 = 1
    Private Const ByteCountPos As UInt16 = 2
    Private Const AddressPos As UInt16 = 4
    Private Const RecordTypePos As UInt16 = 8
    Private Const DataPos As UInt16 = 10
    Private Const ChecksumPos As UInt16 = 0
    Public ByteCount As UInt16
    Public Address As UInt32
    Public RecordType As HexRecordType
    ''' <summary>
    ''' Holds up to 129 decoded data bytes; AnalysisALine rejects larger counts.
    ''' </summary>
    Public Data(129 - 1) As Byte
    Public Checksum As Byte
    Public DataStr As String
    Public Function AnalysisALine(strLine As String) As Boolean

        Dim i As UInt16
        ' The checksum is verified before any field is decoded, so a corrupt line leaves every
        ' public field untouched.
        If CheckALineData(strLine) = False Then Return False
        ByteCount = DataConver.str2hexNoCal(Mid(strLine, ByteCountPos, 2))
        If ByteCount > Data.Length Then Return False
        ' The line must carry every declared data digit, e.g. a count of 16 needs at least 11 + 32
        ' = 43 characters.
        If strLine.Length < HexStrLengthMin + ByteCount * 2 Then Return False
        Address = DataConver.str2hexNoCal(Mid(strLine, AddressPos, 4))
        RecordType = DataConver.str2hexNoCal(Mid(strLine, RecordTypePos, 2))
        DataStr = Mid(strLine, DataPos, ByteCount * 2)
        If ByteCount >= 1 Then
            For i = 0 To ByteCount - 1
                Data(i) = DataConver.str2hexNoCal(Mid(strLine, DataPos + i * 2, 2))
            Next
        End If

        Return True
    End Function
    Private Function CheckALineData(strLine As String) As Boolean
        Dim len As UInt16
        Dim lineTmp As String
        Dim val() As Byte = New Byte(129 - 1) {}
        Dim i As UInt16
        If strLine.Length < HexStrLengthMin Then Return False

        If StrComp(Mid(strLine, StartCodePos, 1), ":") <> 0 Then Return False
        lineTmp = strLine.Remove(0, 1)
        ' Counts the hex pairs after the colon, including the checksum byte; an odd trailing digit
        ' is ignored.
        len = lineTmp.Length \ 2
        If len > val.Length Then Return False
        For i = 0 To len - 1
            val(i) = DataConver.str2hexNoCal(Mid(lineTmp, i * 2 + 1, 2))
        Next
        If CheckCRC(val, len) = True Then Return True
        Return False
    End Function
    Private Function CheckCRC(val() As Byte, dataLengh As UInt16) As Boolean
        Dim CRC As Integer
        Dim i As UInt16
        For i = 0 To dataLengh - 2
            CRC += val(i)
        Next
        ' All bytes, checksum included, must sum to a multiple of 256, e.g. 00+00+00+01+FF =
        ' 0x100.
        If (CRC + val(dataLengh - 1)) Mod &H100 = 0 Then Return True
        Return False
    End Function

End Class
