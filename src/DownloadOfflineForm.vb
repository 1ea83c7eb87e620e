''' <summary>
''' Lets the user pick a hex or bin file, parse it into FileListView, and send it over Main.USART1
''' to a slave device as an offline image, along with a configuration block and an optional
''' burn-count limit. Image buttons backed by MyCheckBox objects hold the options: reset, CRC, lock,
''' ID, ID increment, tire position and limit times. Their handlers keep dependent controls enabled
''' or disabled in step with them. The download handler runs a fixed sequence: reparse the file,
''' optionally patch the tire position into the last row, write a cleared config, send every row,
''' send the CRC line, write the final config, then optionally write the limit setting. Any failed
''' step stops the sequence. A separate button reads back the remaining burn count from the slave.
''' </summary>
Public Class DownloadOfflineForm

    Private ResetCheckBox As MyCheckBox
    Private CRCCheckBox As MyCheckBox
    Private LockCheckBox As MyCheckBox
    Private IDCheckBox As MyCheckBox
    Private IDPlusCheckBox As MyCheckBox
    Private TirePosCheckBox As MyCheckBox
    Private LimitTimesCheckBox As MyCheckBox
    ''' <summary>
    ''' Tire position that is patched into the last file row at download time. It starts at
    ''' left-front to match the LFRadioButton.Select call in ButtonImageInit, and only the four
    ''' radio Click handlers change it.
    ''' </summary>
    Private TirePosVal As TirePosition.TirePosVal_E = TirePosition.TirePosVal_E.TirePosLFVal

    Private Sub DownloadOfflineForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = My.Resources.downloadOfflineIco
        MyForm.FormInit(Me)
        ButtonImageInit()
        SP37FileToListView.ListViewInit(FileListView, ImageList1)
    End Sub
    ''' <summary>
    ''' Binds each option to a MyCheckBox with its starting state: reset and CRC start on, all
    ''' others start off. The ID text box, limit text box and tire radio buttons are enabled from
    ''' those states, so they begin disabled. The remaining-count box is read-only output and stays
    ''' disabled. Always returns True.
    ''' </summary>
    Private Function ButtonImageInit() As Boolean
        FilePathButton.Image = My.Resources.folder
        AnalysisFileButton.Image = My.Resources.Analysis

        ResetCheckBox = New MyCheckBox(True, ResetImgButton)
        CRCCheckBox = New MyCheckBox(True, CRCImgButton)
        LockCheckBox = New MyCheckBox(False, LockImgButton)
        IDCheckBox = New MyCheckBox(False, IDImgButton)
        IDPlusCheckBox = New MyCheckBox(False, IDPlusImgButton)
        TirePosCheckBox = New MyCheckBox(False, TirePosButton)
        LimitTimesCheckBox = New MyCheckBox(False, LimitTimesButton)
        IDTextBox.Enabled = IDCheckBox.GetStatus
        LimitTimesTextBox.Enabled = LimitTimesCheckBox.GetStatus
        LimitTimesLeftTextBox.Enabled = False

        ' Selecting LF here keeps the visible choice consistent with the TirePosVal default before
        ' the radios are disabled.
        LFRadioButton.Select()
        LFRadioButton.Enabled = TirePosCheckBox.GetStatus
        RFRadioButton.Enabled = TirePosCheckBox.GetStatus
        LBRadioButton.Enabled = TirePosCheckBox.GetStatus
        RBRadioButton.Enabled = TirePosCheckBox.GetStatus

        GetLimitTimesLeftButton.Image = My.Resources.GetLimitTimesLeftButton
        StartDownButton.Image = My.Resources.startDownloadOffline
        CleanBuf.Image = My.Resources.startCleanBuf
        TireCarImg.Image = My.Resources.tireCar
        Return True
    End Function

    ''' <summary>
    ''' 选择烧录文件
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FilePath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FilePathButton.Click
        Dim strTemp As String = ""
        ' Only a successful dialog replaces the path. The caret is moved to the end so the file
        ' name, not the folder, is visible in a long path.
        If FileOpt.FileOpen("hex文件(*.hex)|*.hex|bin文件(*.bin)|*.bin", OpenFileDialog1, strTemp) Then
            PathTextBox.Clear()
            PathTextBox.AppendText(strTemp)
            PathTextBox.SelectionStart = PathTextBox.Text.Length
        End If

    End Sub
    ''' <summary>
    ''' 解析离线文件
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub AnalysisFlieButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnalysisFileButton.Click

        ' Parses the file purely for preview; the Boolean result is ignored. StartDownButton_Click
        ' parses again, so the preview is not required before a download.
        SP37FileToListView.File2ListView(Me.FileListView, Me.PathTextBox.Text)

    End Sub

    ''' <summary>
    ''' 写入数据
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub StartDownButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartDownButton.Click
        Dim checkstatus As Boolean = False
        ' New Byte(64) gives 65 bytes, indices 0 to 64. Both buffers are filled by SP37Protocol
        ' before they are sent.
        Dim TxConfigdataBuf As Byte() = New Byte(64) {}
        Dim TxLimitTimesdataBuf As Byte() = New Byte(64) {}
        Dim sp37Tx As SP37Communicate = New SP37Communicate(Main.USART1)
        ' Reparsing here makes the list reflect the current path text even if it was edited after
        ' the last Analysis click.
        checkstatus = SP37FileToListView.File2ListView(Me.FileListView, Me.PathTextBox.Text)
        If checkstatus = False Then
            MyTextBox.TextBoxAddLine(DownloadLog, sp37Tx.SP37ReturnStatusStr("文件解析", checkstatus))
            Exit Sub
        Else
            MyTextBox.TextBoxAddLine(DownloadLog, sp37Tx.SP37ReturnStatusStr("文件解析", checkstatus))
            Dim LastLineAddrStr, LastLineDataStr As String
            Me.FileListView.Update()
            ' The last row is checked because the tire-position field is patched only when that
            ' row's address equals TirePosAddrStr.
            LastLineAddrStr = Me.FileListView.Items(Me.FileListView.Items.Count - 1).SubItems(AddrsubItemPos).Text
            LastLineDataStr = Me.FileListView.Items(Me.FileListView.Items.Count - 1).SubItems(LineDatasubItemPos).Text

            If LastLineAddrStr = TirePosAddrStr Then
                If TirePosCheckBox.GetStatus = True Then
                    ' The Mid statement overwrites TirePosStrLength characters in place, starting
                    ' at the 1-based position TirePosInTheLine, without changing the string
                    ' length. The patched text is written back to the list item so the send loop
                    ' below transmits it.
                    Mid(LastLineDataStr, TirePosInTheLine, TirePosStrLength) = TirePosition.GetTirePosStr(TirePosVal)
                    Me.FileListView.Items(Me.FileListView.Items.Count - 1).SubItems(LineDatasubItemPos).Text = LastLineDataStr
                    MyTextBox.TextBoxAddLine(DownloadLog, sp37Tx.SP37ReturnStatusStr(TirePosition.GetTirePosChStr(TirePosVal), True))
                End If

            End If
            ' First config write uses all-false flags and a zero count, clearing the slave's
            ' config before any data rows are sent. The real values are written only after the
            ' data and CRC succeed.
            SP37Protocol.GetSP37DownOfflineConfigData( _
                                                           False, _
                                                           0, _
                                                           False, _
                                                           False, _
                                                           False, _
                                                           False, _
                                                           0, _
                                                           False, _
                                                           TxConfigdataBuf _
                                                           )
            checkstatus = sp37Tx.SP37WriteLineData2Slave _
            (SP37CmdMode.DownloadOffline_Config, TxConfigdataBuf)
            If checkstatus = False Then
                MyTextBox.TextBoxAddLine(DownloadLog, sp37Tx.SP37ReturnStatusStr("清除配置信息", checkstatus))
                Exit Sub
            Else
                MyTextBox.TextBoxAddLine(DownloadLog, sp37Tx.SP37ReturnStatusStr("清除配置信息", checkstatus))
                Dim LineAddrStr, LineDataStr As String
                Dim i As UShort
                ' Rows are sent in list order, one write per row. The first failure exits at once,
                ' leaving later rows unsent and their status unchanged; the write call receives
                ' DownloadLog for its own reporting.
                For i = 0 To Me.FileListView.Items.Count - 1
                    LineAddrStr = Me.FileListView.Items(i).SubItems(AddrsubItemPos).Text
                    LineDataStr = Me.FileListView.Items(i).SubItems(LineDatasubItemPos).Text
                    checkstatus = sp37Tx.SP37WriteLineData2Slave _
                    (SP37CmdMode.DownloadOffline_Data, LineAddrStr, LineDataStr, DownloadLog)
                    If checkstatus = False Then
                        Exit Sub
                    Else
                        ' Marks the row as sent with image index 1 and scrolls to it. Update
                        ' forces a repaint because this handler blocks the UI thread for the whole
                        ' transfer.
                        Me.FileListView.Items(i).SubItems(StatussubItemPos).Text = "已传输"
                        Me.FileListView.Items(i).ImageIndex = 1
                        Me.FileListView.Items(i).EnsureVisible()
                        Me.FileListView.Update()

                    End If
                Next

                ' The CRC line is sent after every file row at the fixed address
                ' CRCLineDataStartAddrStr. It uses FileCRCLineDataStr from SP37FileToListView,
                ' which is read only after File2ListView ran above.
                LineAddrStr = CRCLineDataStartAddrStr
                LineDataStr = SP37FileToListView.FileCRCLineDataStr


                checkstatus = sp37Tx.SP37WriteLineData2Slave _
                (SP37CmdMode.DownloadOffline_Data, LineAddrStr, LineDataStr, DownloadLog)
                If checkstatus = False Then
                    MyTextBox.TextBoxAddLine(DownloadLog, sp37Tx.SP37ReturnStatusStr("CRC数据下载", checkstatus))
                    Exit Sub
                Else

                    ' Final config carries the row count plus one, which matches the rows sent
                    ' plus the CRC line. For example, 120 file rows give a count of 121. The
                    ' option flags come from the MyCheckBox states. The ID text is converted with
                    ' DataConver.str2hexNoCal whether or not the ID option is on.
                    SP37Protocol.GetSP37DownOfflineConfigData( _
                                                               True, _
                                                               Me.FileListView.Items.Count + 1, _
                                                               ResetCheckBox.GetStatus, _
                                                               LockCheckBox.GetStatus, _
                                                               IDCheckBox.GetStatus, _
                                                               IDPlusCheckBox.GetStatus, _
                                                               DataConver.str2hexNoCal(Me.IDTextBox.Text), _
                                                               CRCCheckBox.GetStatus, _
                                                               TxConfigdataBuf _
                                                               )
                    checkstatus = sp37Tx.SP37WriteLineData2Slave _
                    (SP37CmdMode.DownloadOffline_Config, TxConfigdataBuf)
                    If checkstatus = False Then
                        MyTextBox.TextBoxAddLine(DownloadLog, sp37Tx.SP37ReturnStatusStr("重新写配置", checkstatus))
                        Exit Sub
                    Else
                        MyTextBox.TextBoxAddLine(DownloadLog, sp37Tx.SP37ReturnStatusStr("重新写配置", checkstatus))
                        ' The limit step runs only when LimitTimesEnableCheckBox is checked;
                        ' otherwise the sequence goes straight to the completion log. CUInt on
                        ' LimitTimesTextBox relies on the TextChanged handler, which keeps that
                        ' text a number from 1 to 600000.
                        If Me.LimitTimesEnableCheckBox.CheckState = CheckState.Checked Then '如果更新烧录次数配置
                            SP37Protocol.GetSP37DownOfflineLimitTimeData(Me.LimitTimesCheckBox.GetStatus, CUInt(Me.LimitTimesTextBox.Text), TxLimitTimesdataBuf)
                            checkstatus = sp37Tx.SP37WriteLineData2Slave(SP37CmdMode.DownloadOffline_WriteLimitTimes, TxLimitTimesdataBuf)
                            ' On failure, the log label reflects whether the limit was being
                            ' turned off or on before the handler exits.
                            If checkstatus = False Then
                                If Me.LimitTimesCheckBox.GetStatus = False Then '关闭烧录次数限制
                                    MyTextBox.TextBoxAddLine(DownloadLog, sp37Tx.SP37ReturnStatusStr("烧录次数限制关闭", checkstatus))
                                Else
                                    MyTextBox.TextBoxAddLine(DownloadLog, sp37Tx.SP37ReturnStatusStr("烧录次数限制打开", checkstatus))
                                End If
                                Exit Sub
                            Else
                                If Me.LimitTimesCheckBox.GetStatus = False Then '关闭烧录次数限制
                                    MyTextBox.TextBoxAddLine(DownloadLog, sp37Tx.SP37ReturnStatusStr("烧录次数限制关闭", checkstatus))
                                Else
                                    MyTextBox.TextBoxAddLine(DownloadLog, sp37Tx.SP37ReturnStatusStr(SP37CmdMode.DownloadOffline_WriteLimitTimes, checkstatus))
                                End If

                            End If
                        End If
                        MyTextBox.TextBoxAddLine(DownloadLog, sp37Tx.SP37ReturnStatusStr("脱机文件制作", True))
                        MyTextBox.TextBoxAddLine(DownloadLog, "******************************")
                    End If

                End If

            End If
        End If

    End Sub
    ''' <summary>
    ''' Runs SP37Protocol.CheckIDValidity on the ID text when focus leaves the box. Nothing here
    ''' uses its outcome, and the download reads IDTextBox.Text again at send time.
    ''' </summary>
    Private Sub IDTextBox_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IDTextBox.Leave
        SP37Protocol.CheckIDValidity(IDTextBox.Text)
    End Sub


    ''' <summary>
    ''' Clamps the limit text on every edit. Text that does not convert shows the exception message
    ''' and becomes 1; an empty box also ends up as 1. A value outside 1 to 600000 shows a range
    ''' message and becomes 1. For example, typing 700000 leaves "1".
    ''' </summary>
    Private Sub LimitTimesTextBox_TextChanged(sender As System.Object, e As System.EventArgs) Handles LimitTimesTextBox.TextChanged
        Dim tempUint As UInt32 = 1
        Try
            tempUint = CType(LimitTimesTextBox.Text, UInt32)
        Catch ex As Exception
            MsgBox(ex.Message)
            tempUint = 1
        End Try
        If tempUint < 1 Or tempUint > 600000 Then
            MyMsgBox.MsgBoxInformation("烧录次数超出范围", "请确保范围[0-600000]")
            tempUint = 1
        End If
        LimitTimesTextBox.Text = tempUint.ToString
    End Sub

    Private Sub CleanBuf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CleanBuf.Click
        DownloadLog.Clear()
    End Sub
    Private Sub ResetImgButton_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ResetImgButton.MouseDown
        ResetCheckBox.ChangeStatus(ResetImgButton)
    End Sub
    Private Sub CRCImgButton_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CRCImgButton.MouseDown
        CRCCheckBox.ChangeStatus(CRCImgButton)
    End Sub
    Private Sub LockImgButton_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LockImgButton.MouseDown
        ' Turning lock on needs WarnLock.SP37WarnLock to return True. Turning it off never asks.
        If LockCheckBox.GetStatus() = False Then
            If WarnLock.SP37WarnLock = True Then
                LockCheckBox.ChangeStatus(LockImgButton)
            End If
        Else
            LockCheckBox.ChangeStatus(LockImgButton)
        End If
    End Sub

    ''' <summary>
    ''' Toggling ID also enables or disables the ID text box. Turning ID off forces ID increment off
    ''' as well, which keeps ID increment from being on while ID is off.
    ''' </summary>
    Private Sub IDImgButton_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles IDImgButton.MouseDown
        IDCheckBox.ChangeStatus(IDImgButton)
        If IDCheckBox.GetStatus = True Then
            Me.IDTextBox.Enabled = True
        Else
            Me.IDTextBox.Enabled = False
            If IDPlusCheckBox.GetStatus = True Then
                IDPlusCheckBox.ChangeStatus(IDPlusImgButton)
            End If
        End If

    End Sub
    Private Sub IDPlusImgButton_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles IDPlusImgButton.MouseDown
        ' The other half of that rule: ID increment can be switched on only while ID is on, but it
        ' can always be switched off.
        If IDPlusCheckBox.GetStatus() = False Then
            If IDCheckBox.GetStatus() = False Then
                MyMsgBox.MsgBoxInformation("请先打开烧录ID选项!")
                Exit Sub
            End If
        End If
        IDPlusCheckBox.ChangeStatus(IDPlusImgButton)
    End Sub

    ''' <summary>
    ''' The four tire radio buttons are usable only while the tire-position option is on. TirePosVal
    ''' keeps its last value when they are disabled.
    ''' </summary>
    Private Sub TirePosButton_MouseDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TirePosButton.MouseDown
        TirePosCheckBox.ChangeStatus(Me.TirePosButton)
        Me.LFRadioButton.Enabled = TirePosCheckBox.GetStatus
        Me.RFRadioButton.Enabled = TirePosCheckBox.GetStatus
        Me.LBRadioButton.Enabled = TirePosCheckBox.GetStatus
        Me.RBRadioButton.Enabled = TirePosCheckBox.GetStatus
    End Sub


    ''' <summary>
    ''' Checking this box only shows an information message. Unchecking forces the limit option off
    ''' and disables its text box, because LimitTimesButton refuses to toggle unless this box is
    ''' checked.
    ''' </summary>
    Private Sub LimitTimesEnableCheckBox_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles LimitTimesEnableCheckBox.CheckedChanged
        If Me.LimitTimesEnableCheckBox.CheckState = CheckState.Checked Then
            MyMsgBox.MsgBoxInformation("更新此配置需要重新烧录一次离线文件", _
                                       "即此配置是连同离线文件一起被烧录的", "硬件版本V2.5以下，不支持此功能")
        Else
            LimitTimesCheckBox.SetStatus(False, LimitTimesButton)
            Me.LimitTimesTextBox.Enabled = LimitTimesCheckBox.GetStatus
        End If
    End Sub

    Private Sub LimitTimesButton_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LimitTimesButton.MouseDown
        If Me.LimitTimesEnableCheckBox.CheckState = CheckState.Checked Then
            LimitTimesCheckBox.ChangeStatus(Me.LimitTimesButton)
            Me.LimitTimesTextBox.Enabled = LimitTimesCheckBox.GetStatus
        Else
            MyMsgBox.MsgBoxInformation("请先勾选 更新烧录次数配置选项")
        End If
    End Sub
    ''' <summary>
    ''' Asks the slave for the remaining burn count over Main.USART1. If the command fails, the box
    ''' shows the unknown text.
    ''' </summary>
    Private Sub GetLimitTimesLeftButton_Click(sender As System.Object, e As System.EventArgs) Handles GetLimitTimesLeftButton.Click
        Dim sp37Rx As SP37Communicate = New SP37Communicate(Main.USART1)
        Dim rxLimitTimesdataBuf As Byte() = New Byte(64) {}
        Dim rxLenth As UShort = 0
        Dim checkstatus As Boolean = False
        checkstatus = sp37Rx.SP37SendCmd2Slave(SP37CmdMode.DownloadOffline_ReadLimitTimes, rxLimitTimesdataBuf, rxLenth, DownloadLog)
        If checkstatus Then
            ' Byte 0 equal to zero means no limit is set. Otherwise bytes 1 to 3 form a big-endian
            ' 24-bit count. For example, bytes 1, 134 and 160 give 65536 + 34304 + 160 = 100000.
            If rxLimitTimesdataBuf(0) = 0 Then
                Me.LimitTimesLeftTextBox.Text = "无限制"
            Else
                Me.LimitTimesLeftTextBox.Text = (rxLimitTimesdataBuf(1) * _
                                                256 * 256 + _
                                                rxLimitTimesdataBuf(2) * _
                                                256 + _
                                                rxLimitTimesdataBuf(3) _
                                                ).ToString()
            End If
        Else
            Me.LimitTimesLeftTextBox.Text = "未知"
        End If
    End Sub

    ''' <summary>
    ''' Each radio Click stores its position in TirePosVal, which the download reads only if the
    ''' tire-position option is on.
    ''' </summary>
    Private Sub LFRadioButton_Click(sender As System.Object, e As System.EventArgs) Handles LFRadioButton.Click
        TirePosVal = TirePosition.TirePosVal_E.TirePosLFVal
    End Sub

    Private Sub RFRadioButton_Click(sender As System.Object, e As System.EventArgs) Handles RFRadioButton.Click
        TirePosVal = TirePosition.TirePosVal_E.TirePosRFVal
    End Sub

    Private Sub LBRadioButton_Click(sender As System.Object, e As System.EventArgs) Handles LBRadioButton.Click
        TirePosVal = TirePosition.TirePosVal_E.TirePosLBVal
    End Sub

    Private Sub RBRadioButton_Click(sender As System.Object, e As System.EventArgs) Handles RBRadioButton.Click
        TirePosVal = TirePosition.TirePosVal_E.TirePosRBVal
    End Sub
End Class
