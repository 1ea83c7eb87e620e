''' <summary>
''' Builds command frames for the serial link and parses its text replies. GetSP37CmdData and
''' GetSP37LineData assemble a payload and pass it to SP37DataCombine, which wraps it in a fixed
''' header, a command byte, an XOR check byte and CR LF. Replies are checked by SP37DealReceiveStr
''' for the "AT:" prefix and the echoed command, then decoded from hex pairs. The remaining
''' functions pack offline-programming settings into byte arrays and validate user-entered addresses
''' and IDs.
''' </summary>
Module SP37Protocol

    ''' <summary>
    ''' Lowest device address; writes stop before SP370WRITEADDRMXA and reads before
    ''' SP370READADDRMXA, 0x100 bytes higher.
    ''' </summary>
    Public Const SP370ADDRMIN As UInt16 = &H4000
    Public Const SP370WRITEADDRMXA As UInt16 = &H5800
    Public Const SP370READADDRMXA As UInt16 = &H5900


    Public Function GetSP37CmdData(ByVal cmd As SP37CmdMode, ByRef result() As Byte) As UInt16
        ' A zero-filled buffer; one-byte commands send only its first element, so their payload is
        ' 0.
        Dim LineData(64) As Byte
        Return SP37DataCombine(cmd, LineData, result)
    End Function
    Public Function GetSP37LineData(ByVal cmd As SP37CmdMode, ByVal addr() As Byte, ByVal data() As Byte, _
                                ByRef result() As Byte) As UInt16
        ' Payload is the two address bytes as given by the caller, then 32 data bytes; data must
        ' have at least 32 elements.
        Dim LineData(2 + 32) As Byte
        LineData(0) = addr(0)
        LineData(1) = addr(1)
        Dim i As UInt16
        For i = 0 To 32 - 1
            LineData(i + 2) = data(i)
        Next
        Return SP37DataCombine(cmd, LineData, result)
    End Function

    Private Function SP37DataCombine(ByVal mode As SP37CmdMode, ByVal data() As Byte, ByRef result() As Byte) As UInt16
        Dim dataLengthByte As UInt16 = 0
        Dim DataMAC_LengthByte As UInt16 = 0
        Dim TotleLength As UInt16 = 0
        ' Every command framed by GetSP37LineData carries the 34-byte payload; the rest carry 1 byte.
        If mode = SP37CmdMode.Download_Line_Data Or mode = SP37CmdMode.ReadHeplerFUN Or mode = SP37CmdMode.DownloadOffline_Config Or mode = SP37CmdMode.GetBinLineData _
            Or mode = SP37CmdMode.DownloadOffline_Data Or mode = SP37CmdMode.DownloadOffline_WriteLimitTimes Or mode = SP37CmdMode.WriteALineCodeToBoard Or mode = SP37CmdMode.ReadALineCodeFromBoard Then
            dataLengthByte = 34 'addr(2Byte)+data(32Byte)
        Else
            dataLengthByte = 1
        End If

        ' Frame length works out to payload + 10. A one-byte command gives 11 bytes, with the
        ' payload at index 7, the check byte at 8 and CR LF at 9 and 10; a 34-byte payload gives
        ' 44 bytes with the check byte at 41.
        DataMAC_LengthByte = 2 + dataLengthByte
        '================= 求总长度================================================================================
        TotleLength = 5 + DataMAC_LengthByte + 1 + 1 + 1 '总长度 = 头（5） + 数据长度 + LRC + 回车  + 换行（1+1;以ASCII显示）

        '====================================================================================================================
        '头部0xA5 + addr + 长度 + ... + LRC + CR LF

        result(0) = &HA5
        ' Fixed header bytes; result must hold at least TotleLength bytes, which the 65-byte
        ' buffers of the callers do.
        result(1) = 3 'addr
        result(2) = 4 'addr
        result(3) = 5 'SP27Program_VisualBasic搭载的PIC主程序的addr
        result(4) = &H21 'HID接收的addr
        result(5) = dataLengthByte + 4 'HID传送的数据长度 dataLengthByte + cmdByte + LRCbyte + crbyte + LFbyte
        '===================================================================================================================

        result(6) = mode 'CmdByte
        '===================================================================================================================
        For i As UInt16 = 0 To dataLengthByte - 1  'data
            result(7 + i) = data(i)
        Next
        '=============填充 DATA LRC检验值 CR LF============================================================================
        Dim dataPlusCmd(64) As Byte
        ' The check byte is the XOR of the length byte, the command byte and the payload, starting
        ' at index 5; the 0xA5 and the four header bytes after it are left out.
        For ii As UInt16 = 0 To DataMAC_LengthByte - 1  '去除地址字节后面的所有数据，包括CMD和LRC进行CRC检验
            dataPlusCmd(ii) = result(5 + ii) 'CMD+data+CRC
        Next
        result(TotleLength - 3) = CRCORCal(dataPlusCmd, DataMAC_LengthByte)
        result(TotleLength - 2) = &HD
        result(TotleLength - 1) = &HA
        '===================================================================================================================
        Return TotleLength

    End Function
    ''' <summary>
    ''' Succeeds only if the reply parses for this command and its first data byte is 1.
    ''' </summary>
    Public Function SP37ReceiveCmd(ByVal str As String, ByVal mode As SP37CmdMode) As Boolean
        Dim dataCount As UInt16 = 0
        Dim dataLine(64) As Byte
        If SP37DealReceiveStr(str, mode, dataLine, dataCount) = False Then
            Return False
        End If
        If dataLine(0) <> 1 Then
            Return False
        End If
        Return True
    End Function

    Public Function GetSP37DownOfflineConfigData(ByVal succeeful As Boolean, ByVal hexLineConut As Byte, ByVal resetAndRun As Boolean, _
                                                 ByVal lock As Boolean, ByVal UseID As Boolean, ByVal IDAotoPlus As Boolean, ByVal ID As UInt16, _
                                                 ByVal checkCRC As Boolean, ByRef resultData() As Byte) As Boolean
        ' Nine bytes in order: success flag, line count, reset-and-run, lock, use ID, ID
        ' auto-increment, ID high byte, ID low byte and CRC check, e.g. ID 0x1234 gives 0x12 then
        ' 0x34. resultData must hold at least 9 elements.
        resultData(0) = IIf(succeeful = True, YesOrNo.Yes, YesOrNo.No)
        resultData(1) = hexLineConut
        resultData(2) = IIf(resetAndRun = True, YesOrNo.Yes, YesOrNo.No)
        resultData(3) = IIf(lock = True, YesOrNo.Yes, YesOrNo.No)
        resultData(4) = IIf(UseID = True, YesOrNo.Yes, YesOrNo.No)
        resultData(5) = IIf(IDAotoPlus = True, YesOrNo.Yes, YesOrNo.No)
        resultData(6) = ID \ 256 And 255 'MSB
        resultData(7) = ID And 255 'LSB
        resultData(8) = IIf(checkCRC = True, YesOrNo.Yes, YesOrNo.No)
        Return True
    End Function

    Public Function GetSP37DownOfflineLimitTimeData(ByVal status As Boolean, ByVal times As UInt32, _
                                                 ByRef resultData() As Byte) As Boolean
        ' A flag byte then the count as 24 bits, high byte first, e.g. 70000 = 0x011170 gives
        ' 0x01, 0x11, 0x70; bits above 24 are dropped.
        resultData(0) = IIf(status = True, YesOrNo.Yes, YesOrNo.No)
        resultData(1) = (times >> 16) And &HFF
        resultData(2) = (times >> 8) And &HFF
        resultData(3) = times And &HFF
        Return True
    End Function
    Public Function SP37ReceiveData(ByVal str As String, ByVal mode As SP37CmdMode, ByRef rdata() As Byte, _
                                    ByRef rdataCount As UInt16) As Boolean
        Dim dataCount As UInt16 = 0
        Dim dataLine(64) As Byte
        If SP37DealReceiveStr(str, mode, dataLine, dataCount) = False Then
            Return False
        End If
        If dataLine(0) <> 1 Then
            Return False
        End If
        ' The first decoded byte is the status, so the caller gets the rest, e.g. decoded bytes 01
        ' 12 34 return 12 34 with a count of 2.
        rdataCount = dataCount - 1
        For i As UInt16 = 1 To rdataCount
            rdata(i - 1) = dataLine(i)
        Next
        Return True
    End Function
    Private Function SP37DealReceiveStr(ByVal str As String, ByVal mode As SP37CmdMode, ByRef data() As Byte, _
                              ByRef dataCount As UInt16) As Boolean '将字符串转化为对应的，除开头的两个 "AT", "CMD" 控制字符的data
        Dim ModeIn As UInt16
        ' The shortest reply that passes this check yields one data byte, the status.
        If str.Length < 9 Then
            Return False
        End If
        If StrComp("AT:", Mid(str, 1, 3)) <> 0 Then
            Return False
        End If
        ModeIn = str2hexNoCal(Mid(str, 4, 2))
        If ModeIn <> mode Then
            Return False
        End If
        ' Characters 1 to 3 are "AT:", 4 and 5 the echoed command, and the last two are not
        ' decoded. For example, a 13-character reply gives (13 - 7) \ 2 = 3 bytes from characters
        ' 6 to 11. data needs room for dataCount bytes, and callers pass 65 elements.
        dataCount = (str.Length - 3 - 2 - 2) \ 2
        For i As UInt16 = 0 To dataCount - 1
            data(i) = str2hexNoCal(Mid(str, 6 + 2 * i, 2))
        Next
        Return True
    End Function
    ''' <summary>
    ''' Plain XOR of the first count bytes, so the order of the bytes does not affect the result.
    ''' </summary>
    Private Function CRCORCal(ByVal data() As Byte, ByVal count As UInt16) As Byte
        Dim CRC As UInt16 = 0
        Dim i As UInt16
        For i = 0 To count - 1
            CRC = CRC Xor data(i)
        Next
        Return CRC
    End Function
    Public Function SP37AddrCheckAndAline(ByVal addr As UInt32, ByRef addrAline As UInt32) As Boolean
        If (addr < SP370ADDRMIN) Or (addr >= SP370READADDRMXA) Then
            MsgBoxInformation("输入的地址超限或有误,", "请重新输入!", "确保范围为[0x4000,0x5900)")
            Return False
        Else
            ' Clearing the low 5 bits rounds down to a 32-byte row start, e.g. 0x4123 becomes
            ' 0x4120.
            addrAline = (addr >> 5) << 5
            Return True
        End If
    End Function
    Public Function SP37AddrCheckAndAline(ByVal addrStr As String, ByRef addrAline As UInt32) As Boolean
        Return SP37AddrCheckAndAline(str2hexNoCal(addrStr), addrAline)
    End Function
    Public Function SP37AddrCheckAndAline(ByVal addrstr As String, ByRef addrAlineStr As String) As Boolean
        Dim addr As UInt32
        Dim result As Boolean = False
        result = SP37AddrCheckAndAline(addrstr, addr)
        If result Then
            ' Four uppercase hex digits, matching the address text used in the list.
            addrAlineStr = Format(addr, "X4")
            Return True
        Else
            Return False
        End If
    End Function
    Public Function CheckIDValidity(ByRef IDStr As String) As Boolean
        ' The regex only finds 4 hex digits somewhere in the string, so together with the length
        ' test the whole string must be exactly 4 hex digits, e.g. "a1b2" passes and becomes
        ' "A1B2". On failure IDStr is reset to "0000".
        Dim matchOb As System.Text.RegularExpressions.Match = System.Text.RegularExpressions.Regex.Match(IDStr, "[a-f0-9]{4}", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        If (matchOb.Success = False) Or (IDStr.Length <> 4) Then
            MsgBoxInformation("特征ID格式错误,请重新输入!", "正确格式例如:", "0000,FFFF,AAAA ...")
            IDStr = "0000"
            Return False
        Else
            IDStr = UCase(IDStr)
            Return True
        End If
    End Function
End Module
