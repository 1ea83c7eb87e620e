' Sends commands to a slave device over the shared SerialPort and reports the outcome. Each send
' frames the command through SP37Protocol and writes it with SerialPortWriteAndWaitAskLine, which
' hands back an error text (empty on success) and the reply line. SP37Protocol then checks the
' reply's echoed command and status byte. Overloads that take a TextBox wrap the plain ones and
' append a padded "label ---> status" line built by SP37ReturnStatusStr. The line-data functions
' pack a 2-byte address and 32 data bytes into the frame.
Imports System.IO.Ports

Public Class SP37Communicate
    ''' <summary>
    ''' Target width, in bytes of the system default encoding, that a command label is padded to
    ''' with dashes.
    ''' </summary>
    Private Const CmdLengthMAX As UInt16 = 24
    ''' <summary>
    ''' Labels are indexed by the numeric value of SP37CmdMode, so a command's enum value must fall
    ''' within these 30 entries.
    ''' </summary>
    Private SP37CmdStr() As String = {"正版验证", "切换至正常模", "正常模式测试", "切换至编程模式", "编程模式测试", _
                                      "烧录当前数据", "擦除芯片", "锁定芯片", "验证CRC", "芯片可擦写状态", _
                                      "获取气压数据", "获取温度数据", "获取加速度数据", "获取电池电压数据", "读取该行数据", _
                                      "获取芯片ID", "无", "脱机烧录一行数据", "写配置信息", "写烧录次数限制", _
                                      "读烧录次数限制", "产品激活", "获取底板芯片ID", "无", "系统复位", _
                                      "获取固件版本", "进入升级模式", "擦除固件", "读取当前固件代码", "烧录当前固件代码"}
    ''' <summary>
    ''' Index 0 is appended on failure and index 1 on success.
    ''' </summary>
    Private SP37StatusStr() As String = {"XXXXX", "OK"}
    ''' <summary>
    ''' One port shared by every send in this class.
    ''' </summary>
    Private UART As SerialPort
    Public Sub New(ByVal UART As SerialPort)
        Me.UART = UART
    End Sub

    ''' <summary>
    ''' Returns True only when the send reports no error and the reply echoes this command with
    ''' status byte 1.
    ''' </summary>
    Public Function SP37SendCmd2Slave(ByVal cmd As SP37CmdMode) As Boolean
        Dim replyLine As String
        Dim sendError As String
        Dim cmdData(64) As Byte
        Dim cmdDataLength As UInt16
        replyLine = ""
        sendError = ""
        ' The 65-byte buffer holds the frame; the returned length, not the array size, decides how
        ' many bytes are written.
        cmdDataLength = SP37Protocol.GetSP37CmdData(cmd, cmdData)
        '串口发送命令
        sendError = SerialPortWriteAndWaitAskLine(UART, cmdData, cmdDataLength, replyLine)
        ' Non-empty text means the write or the wait for a reply failed; the message is shown and
        ' the reply is not parsed.
        If sendError <> "" Then
            SP37ShowErrLogMsg(sendError)
            Return False
        End If
        Return SP37Protocol.SP37ReceiveCmd(replyLine, cmd)

    End Function

    ''' <summary>
    ''' Logs the labeled outcome whether the command succeeded or not.
    ''' </summary>
    Public Function SP37SendCmd2Slave(ByVal cmd As SP37CmdMode, ByVal textBox As TextBox) As Boolean
        Dim Result As Boolean = False
        Result = SP37SendCmd2Slave(cmd)
        TextBoxAddLine(textBox, SP37ReturnStatusStr(cmd, Result))
        Return Result
    End Function

    ''' <summary>
    ''' Works like the plain overload, but on success copies the reply bytes that follow the status
    ''' byte into readData and their number into dataCount.
    ''' </summary>
    Public Function SP37SendCmd2Slave(ByVal cmd As SP37CmdMode, ByRef readData() As Byte, ByRef dataCount As UInt16) As Boolean
        Dim replyLine As String
        Dim cmdData(64) As Byte
        Dim cmdDataLength As UInt16
        Dim sendError As String
        replyLine = ""
        sendError = ""
        cmdDataLength = SP37Protocol.GetSP37CmdData(cmd, cmdData)

        '串口发送命令
        sendError = SerialPortWriteAndWaitAskLine(UART, cmdData, cmdDataLength, replyLine)
        If sendError <> "" Then
            SP37ShowErrLogMsg(sendError)
            Return False
        End If
        Return SP37Protocol.SP37ReceiveData(replyLine, cmd, readData, dataCount)

    End Function

    Public Function SP37SendCmd2Slave(ByVal cmd As SP37CmdMode, ByRef readData() As Byte, ByRef dataCount As UInt16, ByVal textBox As TextBox) As Boolean
        Dim Result As Boolean = False

        Result = SP37SendCmd2Slave(cmd, readData, dataCount)
        TextBoxAddLine(textBox, SP37ReturnStatusStr(cmd, Result))
        Return Result
    End Function

    ''' <summary>
    ''' Appends each returned byte as two uppercase hex digits to whatever dataStr already holds,
    ''' e.g. bytes 0x0A and 0xFF add "0AFF". On failure dataStr is left as it was.
    ''' </summary>
    Public Function SP37SendCmd2Slave(ByVal cmd As SP37CmdMode, ByRef dataStr As String) As Boolean
        Dim readData(64) As Byte
        Dim dataCount As UInt16
        Dim Result As Boolean = False
        Result = SP37SendCmd2Slave(cmd, readData, dataCount)
        If Result Then
            Dim i As UInt16
            For i = 1 To dataCount
                dataStr = dataStr & Format(readData(i - 1), "X2")
            Next
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Frames a line command with its address and data bytes and returns the reply payload the same
    ''' way as the data-reading SP37SendCmd2Slave.
    ''' </summary>
    Private Function SP37SendLineData2Slave(ByVal cmd As SP37CmdMode, ByVal waddr() As Byte, ByVal wdata() As Byte, ByRef rdata() As Byte, ByRef rdataCount As UInt16) As Boolean
        Dim replyLine As String
        Dim cmdData(64) As Byte
        Dim cmdDataLength As UInt16
        Dim sendError As String
        replyLine = ""
        sendError = ""
        cmdDataLength = SP37Protocol.GetSP37LineData(cmd, waddr, wdata, cmdData)
        '串口发送命令
        sendError = SerialPortWriteAndWaitAskLine(UART, cmdData, cmdDataLength, replyLine)
        If sendError <> "" Then
            SP37ShowErrLogMsg(sendError)
            Return False
        End If
        Return SP37Protocol.SP37ReceiveData(replyLine, cmd, rdata, rdataCount)
    End Function

    Private Function SP37SendLineData2Slave(ByVal cmd As SP37CmdMode, ByVal waddr() As Byte, ByVal wdata() As Byte, ByRef rdata() As Byte, ByRef rdataCount As UInt16, ByVal textBox As TextBox) As Boolean
        Dim Result As Boolean = False

        Result = SP37SendLineData2Slave(cmd, waddr, wdata, rdata, rdataCount)
        ' Only failures are logged, so writing many lines in a row does not add a line per
        ' success.
        If Result = True Then
            Return True
        Else
            TextBoxAddLine(textBox, SP37ReturnStatusStr(cmd, Result))
            Return False
        End If
    End Function '发送一行数据

    ''' <summary>
    ''' Parses the first 4 hex characters of waddrStr into the two address bytes and the first 64 of
    ''' wdataStr into 32 data bytes. Both arrays have a spare element that is not sent.
    ''' </summary>
    Private Function SP37SendLineData2Slave(ByVal cmd As SP37CmdMode, ByVal waddrStr As String, ByVal wdataStr As String, ByRef rdata() As Byte, ByRef rdataCount As UInt16, ByVal textBox As TextBox) As Boolean
        Dim i As UInt16
        Dim daddr(2) As Byte
        Dim dataNoAddr(31 + 1) As Byte
        For i = 0 To 1
            daddr(i) = DataConver.str2hexNoCal(Mid(waddrStr, 1 + 2 * i, 2))
        Next
        For i = 0 To 31
            dataNoAddr(i) = DataConver.str2hexNoCal(Mid(wdataStr, 1 + 2 * i, 2))
        Next
        Return SP37SendLineData2Slave(cmd, daddr, dataNoAddr, rdata, rdataCount, textBox)
    End Function

    Public Function SP37WriteLineData2Slave(ByVal cmd As SP37CmdMode, ByVal waddr As UInt16, ByVal wdata() As Byte, ByVal textBox As TextBox) As Boolean
        Dim daddr(2) As Byte
        Dim readData(64) As Byte
        Dim dataCount As UInt16
        ' High byte first, e.g. 0x57E0 gives 0x57 then 0xE0; wdata must hold at least 32 bytes.
        daddr(0) = waddr \ 256 And 255
        daddr(1) = waddr And 255
        Return SP37SendLineData2Slave(cmd, daddr, wdata, readData, dataCount, textBox)
    End Function '根据目标地址，将数组前32个byte发送写到器件，如果没有，则会报错，不存在该地址

    Public Function SP37WriteLineData2Slave(ByVal cmd As SP37CmdMode, ByVal waddrStr As String, ByVal wdataStr As String, ByVal textBox As TextBox) As Boolean
        Dim readData(64) As Byte
        Dim dataCount As UInt16
        Return SP37SendLineData2Slave(cmd, waddrStr, wdataStr, readData, dataCount, textBox)
    End Function

    ''' <summary>
    ''' Address bytes stay zero here, so only the command and the first 32 bytes of wdata vary.
    ''' </summary>
    Public Function SP37WriteLineData2Slave(ByVal cmd As SP37CmdMode, ByVal wdata() As Byte) As Boolean
        Dim daddr(2) As Byte
        Dim readData(64) As Byte
        Dim dataCount As UInt16
        Return SP37SendLineData2Slave(cmd, daddr, wdata, readData, dataCount)
    End Function

    ''' <summary>
    ''' Sends the line frame with the address from waddrStr and an empty data string; the reply
    ''' payload comes back in rdata.
    ''' </summary>
    Public Function SP37ReadLineDataFromSlave(ByVal cmd As SP37CmdMode, ByVal waddrStr As String, ByRef rdata() As Byte, ByRef rdataCount As UInt16, ByVal textBox As TextBox) As Boolean
        Dim wdataStr As String = ""
        Return SP37SendLineData2Slave(cmd, waddrStr, wdataStr, rdata, rdataCount, textBox)
    End Function

    ''' <summary>
    ''' The result is cached in the shared GenuineStatus. Once a check has succeeded no further
    ''' command is sent, while a failed check leaves it False so the next call tries again.
    ''' </summary>
    Public Function SP37CheckGenuine() As Boolean
        Dim result As Boolean = False
        If GenuineStatus = False Then
            result = SP37SendCmd2Slave(SP37CmdMode.Check_Genuine)
            If result = True Then
                GenuineStatus = True
            End If
        End If
        Return GenuineStatus
    End Function

    Private Sub SP37ShowErrLogMsg(ByVal Str As String)
        ' Two exact error texts get an explanatory message box; any other text is shown unchanged.
        If StrComp(Str, "端口被关闭。") = 0 Then
            MsgBoxInformation("串口未打开,", "请先打开串口...")

        ElseIf StrComp(Str, "操作已超时。") = 0 Then
            MsgBoxInformation("通信失败:可能原因如下", "1.未连接烧录器,请连接", "2.串口号选择错误，请选择烧录器对应的串口号", "3.串口驱动不兼容", "以上请分析，并重新尝试！")
        Else
            MsgBoxInformation(Str)
        End If
    End Sub

    Public Sub SP37ShowSwitchDownloadModeErr()
        MsgBoxInformation("通信失败:", "1:请确认跳线帽切换至 ""烧录程式模式""(详情:使用说明书.pdf)", "2:请确认 ""Current Test跳线帽"" 已连接", "3:若烧录外部IC,请确保线路连接正常")
    End Sub

    Public Function SP37ReturnStatusStr(ByVal str As String, ByVal status As Boolean) As String
        Dim i As UInt16
        Dim ShowStr As String
        Dim Length As UInt16

        ShowStr = str
        ' Encoding.Default counts bytes in the system code page, so how many dashes a label gets
        ' depends on its characters, not just its length. Example: the 4-byte label "ABCD" yields
        ' "ABCD " plus 20 dashes plus "> OK" on success, and a label of 24 bytes or more gets no
        ' dashes.
        Length = System.Text.Encoding.Default.GetByteCount(ShowStr)
        ShowStr = ShowStr & " "

        If Length < CmdLengthMAX Then
            For i = 0 To CmdLengthMAX - Length - 1
                ShowStr = ShowStr & "-"
            Next
        End If
        ShowStr = ShowStr & ">"
        ShowStr = ShowStr & " "

        If status = False Then
            Return ShowStr & SP37StatusStr(0)
        Else
            Return ShowStr & SP37StatusStr(1)
        End If
    End Function

    Public Function SP37ReturnStatusStr(ByVal cmd As SP37CmdMode, ByVal status As Boolean) As String
        ' cmd is used directly as the index into SP37CmdStr.
        Return SP37ReturnStatusStr(SP37CmdStr(cmd), status)
    End Function
End Class
