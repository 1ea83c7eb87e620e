' Runs a board firmware update over the serial port through SP37Communicate. The steps are: enter
' update mode, erase, write the .bin payload in 32-byte lines, read each line back and compare it,
' then reboot. Each stage runs only if the previous one succeeded, and a failure shows a message
' and stops. CheckUpdateFile first requires a 32-byte header that begins with UPDATE_FILE_SYMBOL,
' and only the bytes after that header are sent. Progress goes to UpdateProgressBar and status
' lines go to UpdateLog.
Imports System.IO


Public Class UpdateForm
    ''' <summary>
    ''' The payload limit is &amp;HA000 = 40960 bytes, not counting the 32-byte header, so the whole
    ''' file may be at most 40992 bytes.
    ''' </summary>
    Public Const UPDATECODESIZE As UInt16 = &HA000US               '40k bin数据
    Dim SP37Com As SP37Communicate

    Private Sub Update_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = My.Resources.updateIco
        MyForm.FormInit(Me)
        ButtonImageInit()
        ' Every button handler uses SP37Com, so it must be built here before any click.
        SP37Com = New SP37Communicate(Main.USART1)
    End Sub

    Private Function ButtonImageInit() As Boolean
        GetVersionButton.Image = My.Resources.getVersionButton
        FilePathButton.Image = My.Resources.folder
        UpdateCodeButton.Image = My.Resources.updateCodeButton
        Return True
    End Function

    Private Sub GetVersionButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetVersionButton.Click
        Dim dataArr(64) As Byte
        Dim dataNum As UInt16 = 0
        Dim result As Boolean = False

        result = SP37Com.SP37SendCmd2Slave(SP37CmdMode.GetBoardVersion, dataArr, dataNum, UpdateLog)
        VersionAddToLabel(result, dataArr, dataNum)
    End Sub

    ''' <summary>
    ''' On success, turns the first dataCount bytes into characters: bytes 0x56 0x31 with a count of
    ''' 2 give "V1", and a count of 0 leaves the label empty. On failure it shows a placeholder.
    ''' </summary>
    Private Sub VersionAddToLabel(ByVal status As Boolean, ByVal data() As Byte, ByVal dataCount As UInt16)
        Dim str As String = ""

        If status = True Then
            Dim num As UInt16
            For num = 1 To dataCount
                str = str & Chr(data(num - 1))
            Next
        Else
            str = "???? ???? ???? ????"
        End If

        VersionLabel.Text = str
    End Sub

    Private Sub FilePathButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FilePathButton.Click
        Dim retFilePath As String = ""

        If FileOpt.FileOpen("bin文件(*.bin)|*.bin", OpenFileDialog1, retFilePath) = True Then
            PathTextBox.Clear()
            PathTextBox.AppendText(retFilePath)
            PathTextBox.SelectionStart = PathTextBox.Text.Length
        End If
    End Sub

    Private Sub UpdateCodeButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateCodeButton.Click
        Dim status As Boolean = False
        Dim fileName As String = PathTextBox.Text

        ' A missing, oversized or wrongly headed file is rejected before any command is sent to
        ' the board.
        If CheckUpdateFile(fileName) = False Then Exit Sub

        'udpata progressbar, set 0 as myprogressBarReset
        MyProgressBar.ProgressBarReSet(UpdateProgressBar)

        '发送升级指令
        status = SP37Com.SP37SendCmd2Slave(SP37CmdMode.EnterBoardUpdateMode, UpdateLog)
        If status = True Then
            ' A blocking 500 ms pause before the erase command.
            Threading.Thread.Sleep(500)
        Else
            MyMsgBox.MsgBoxInformation("Error:进入升级模式失败")
            Exit Sub
        End If

        '发送擦除指令
        status = SP37Com.SP37SendCmd2Slave(SP37CmdMode.EraseBoardCode, UpdateLog)
        If status = False Then
            MyMsgBox.MsgBoxInformation("Error:固件擦除失败")
            Exit Sub
        End If

        '发送 写入一行数据指令
        MyTextBox.TextBoxAddLine(UpdateLog, SP37Com.SP37ReturnStatusStr("开始更新固件", True))
        ' One stream and reader serve both the write pass and the verify pass, and each exit path
        ' below closes them.
        Dim fs As FileStream = New FileStream(fileName, FileMode.Open, FileAccess.Read)
        Dim br As BinaryReader = New BinaryReader(fs)
        Dim dataArry(32) As Byte
        Dim lineCount As UInt16 = 0
        fs.Position = 32
        While br.Read(dataArry, 0, 32) > 0
            status = SP37Com.SP37WriteLineData2Slave(SP37CmdMode.WriteALineCodeToBoard, lineCount, dataArry, UpdateLog)
            If status = False Then
                br.Close()
                fs.Close()
                fs.Dispose()
                MyMsgBox.MsgBoxInformation("Error:固件更新失败")
                Exit Sub
            End If

            ' Position includes the header, so this value reaches 100 only at end of file.
            MyProgressBar.ProgressBarSet(UpdateProgressBar, fs.Position * 100 \ fs.Length)

            ' The size limit caps lineCount at 1280 lines (40960 / 32), well within UInt16.
            lineCount = lineCount + 1

            Dim num As UInt16
            For num = 0 To 31
                dataArry(num) = 0
            Next
        End While
        MyTextBox.TextBoxAddLine(UpdateLog, SP37Com.SP37ReturnStatusStr("固件更新", True))

        Dim lineAddrStr As String
        Dim num1 As UInt16
        Dim readArry(32) As Byte
        Dim dataNum As UInt16
        MyTextBox.TextBoxAddLine(UpdateLog, SP37Com.SP37ReturnStatusStr("开始验证固件", True))
        ' Rewinds to just past the header and restarts the index at 0, so each read-back pairs
        ' with the line written under the same index.
        fs.Position = 32
        lineCount = 0
        While br.Read(dataArry, 0, 32) > 0
            lineAddrStr = Format(lineCount, "X4")

            status = SP37Com.SP37ReadLineDataFromSlave(SP37CmdMode.ReadALineCodeFromBoard, lineAddrStr, readArry, dataNum, UpdateLog)

            ' Any byte difference among the 32 fails the line, and so does a failed read even when
            ' the bytes match.
            For num1 = 0 To 31
                If dataArry(num1) <> readArry(num1) Then
                    status = False
                End If
            Next

            If status = False Then
                MyTextBox.TextBoxAddLine(UpdateLog, SP37Com.SP37ReturnStatusStr("固件验证", False))
                br.Close()
                fs.Close()
                fs.Dispose()
                MyMsgBox.MsgBoxInformation("Error:固件验证失败")
                Exit Sub
            End If

            MyProgressBar.ProgressBarSet(UpdateProgressBar, fs.Position * 100 / fs.Length)

            lineCount = lineCount + 1

            For num1 = 0 To 31
                dataArry(num1) = 0
                readArry(num1) = 0
            Next
        End While
        MyTextBox.TextBoxAddLine(UpdateLog, SP37Com.SP37ReturnStatusStr("固件验证", True))

        'send reboot cmd
        MyTextBox.TextBoxAddLine(UpdateLog, SP37Com.SP37ReturnStatusStr("固件升级", True))
        status = SP37Com.SP37SendCmd2Slave(SP37CmdMode.SystemReboot, UpdateLog)

        MyTextBox.TextBoxAddLine(UpdateLog, "******************************")

        'end and close 
        br.Close()
        fs.Close()
        fs.Dispose()
    End Sub

    ''' <summary>
    ''' Returns True only if the file exists, its length is at most UPDATECODESIZE + 32, and its
    ''' first bytes equal UPDATE_FILE_SYMBOL. Each failure shows its own message.
    ''' </summary>
    Private Function CheckUpdateFile(ByVal filePath As String) As Boolean
        If FileOpt.FileCheckExist(filePath) = False Then
            MyMsgBox.MsgBoxInformation("文件不存在,", "请重新选择文件！")
            Return False
        End If

        Dim num As UInt16
        Dim dataArry(32) As Byte
        Dim fs As FileStream = New FileStream(filePath, FileMode.Open, FileAccess.Read)
        Dim br As BinaryReader = New BinaryReader(fs)

        If fs.Length > UPDATECODESIZE + 32 Then
            br.Close()
            fs.Close()
            fs.Dispose()
            MyMsgBox.MsgBoxInformation("固件Bin文件地址超限，", "请选择正确的Bin文件！")
            Return False
        End If

        fs.Position = 0
        br.Read(dataArry, 0, 32)

        For num = 0 To UBound(UPDATE_FILE_SYMBOL)
            If dataArry(num) <> UPDATE_FILE_SYMBOL(num) Then
                br.Close()
                fs.Close()
                fs.Dispose()
                MyMsgBox.MsgBoxInformation("固件Bin文件验证失败，", "请选择正确的Bin文件！")
                Return False
            End If
        Next

        br.Close()
        fs.Close()
        fs.Dispose()
        Return True
    End Function

End Class
