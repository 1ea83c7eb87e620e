''' <summary>
''' Lets the user pick a hex or bin file, parse it into FileListView, optionally patch the last row
''' with a user ID and a tire position, and program the chip through an SP37Communicate built on
''' Main.USART1. StartDownButton_Click runs the whole sequence in order: parse, patch, switch to
''' download mode, erase, write every list row, write the CRC line, then the optional CRC check,
''' lock and reset. Any failing step ends the sequence there. The five MyCheckBox fields hold the
''' on/off state of image buttons; MouseDown handlers toggle them and enable the controls that
''' depend on them. The radio button Click handlers set TirePosVal, which is read when the last row
''' is patched.
''' </summary>
Public Class DownloadForm

    Private ResetCheckBox As MyCheckBox
    Private CRCCheckBox As MyCheckBox
    Private LockCheckBox As MyCheckBox
    Private IDCheckBox As MyCheckBox
    Private TirePosCheckBox As MyCheckBox


    ''' <summary>
    ''' Starts at LF, matching the radio button that ButtonImageInit selects, so the value and the
    ''' UI agree before any click.
    ''' </summary>
    Private TirePosVal As TirePosition.TirePosVal_E = TirePosition.TirePosVal_E.TirePosLFVal

    Private Sub DownloadForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Icon = My.Resources.downloadIco

        MyForm.FormInit(Me)

        ' Creates the MyCheckBox wrappers; every handler that calls GetStatus relies on this
        ' having run at load.
        Call ButtonImageInit()
        SP37FileToListView.ListViewInit(Me.FileListView, Me.ImageList1)


        Me.IDTextBox.Enabled = False

    End Sub

    ''' <summary>
    ''' Sets the starting toggle states: reset and CRC on; lock, ID and tire position off. Dependent
    ''' controls take their Enabled state from those values. Always returns True.
    ''' </summary>
    Private Function ButtonImageInit() As Boolean

        Me.FilePathButton.Image = My.Resources.folder
        Me.AnalysisFileButton.Image = My.Resources.Analysis

        Me.ResetCheckBox = New MyCheckBox(True, Me.ResetImgButton)
        Me.CRCCheckBox = New MyCheckBox(True, Me.CRCImgButton)
        Me.LockCheckBox = New MyCheckBox(False, Me.LockImgButton)
        Me.IDCheckBox = New MyCheckBox(False, Me.IDImgButton)
        Me.TirePosCheckBox = New MyCheckBox(False, Me.TirePosButton)

        Me.IDTextBox.Enabled = Me.IDCheckBox.GetStatus()

        Me.LFRadioButton.Select()
        Me.LFRadioButton.Enabled = Me.TirePosCheckBox.GetStatus()
        Me.RFRadioButton.Enabled = Me.TirePosCheckBox.GetStatus()
        Me.LBRadioButton.Enabled = Me.TirePosCheckBox.GetStatus()
        Me.RBRadioButton.Enabled = Me.TirePosCheckBox.GetStatus()

        Me.StartDownButton.Image = My.Resources.startDownload
        Me.CleanBuf.Image = My.Resources.startCleanBuf
        Me.TireCarImg.Image = My.Resources.tireCar

        Return True
    End Function


    Private Sub FilePath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FilePathButton.Click

        Dim FilePath As String = ""

        ' FileOpen fills FilePath by reference, and the path box changes only when it returns
        ' True.
        If FileOpt.FileOpen("hex文件(*.hex)|*.hex|bin文件(*.bin)|*.bin", Me.OpenFileDialog1, FilePath) Then

            Me.PathTextBox.Clear()
            Me.PathTextBox.AppendText(FilePath)

            ' Moves the caret past the last character of the new path.
            Me.PathTextBox.SelectionStart = Me.PathTextBox.Text.Length
        End If

    End Sub

    ''' <summary>
    ''' Parses for preview only; the result is ignored here, and StartDownButton_Click parses again
    ''' anyway.
    ''' </summary>
    Private Sub AnalysisButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnalysisFileButton.Click

        SP37FileToListView.File2ListView(Me.FileListView, PathTextBox.Text)

    End Sub

    Private Sub StartDownButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartDownButton.Click

        Dim AddrStr As String
        Dim LineDataStr As String
        Dim LastLineDataStr As String

        Dim DataLineAddrStr As String
        Dim DataLineDataStr As String

        Dim result As Boolean = False


        Dim SP37Cmd As New SP37Communicate(Main.USART1)

        ' Re-parses from the current path text, so the list reflects that file even if the path
        ' was edited after Analysis.
        result = SP37FileToListView.File2ListView(Me.FileListView, PathTextBox.Text)


        If result = False Then
            MyTextBox.TextBoxAddLine(DownloadLog, SP37Cmd.SP37ReturnStatusStr("文件解析", result))
            Exit Sub
        End If

        MyTextBox.TextBoxAddLine(DownloadLog, SP37Cmd.SP37ReturnStatusStr("文件解析", result))


        AddrStr = Me.FileListView.Items(Me.FileListView.Items.Count - 1).SubItems(AddrsubItemPos).Text
        LastLineDataStr = Me.FileListView.Items(Me.FileListView.Items.Count - 1).SubItems(LineDatasubItemPos).Text


        ' Patching happens only when the last row's address equals UserIDAddrStr; otherwise the ID
        ' and tire position options have no effect on the data written.
        If StrComp(AddrStr, UserIDAddrStr) = 0 Then    '如果包含ID, 修改为指定ID格式, 烧录指定ID
            If Me.IDCheckBox.GetStatus() = True Then
                ' The Mid statement overwrites characters in place from the 1-based
                ' UserIDPosInTheLine and never changes the string's length.
                Mid(LastLineDataStr, UserIDPosInTheLine, Me.IDTextBox.Text.Length) = Me.IDTextBox.Text

                ' The programming loop reads data from the list, not from LastLineDataStr, so the edit
                ' only reaches the chip if it is written back here.
                Me.FileListView.Items(Me.FileListView.Items.Count - 1).SubItems(LineDatasubItemPos).Text = LastLineDataStr      ' 正确修改已下载ListView中Data部分

                MyTextBox.TextBoxAddLine(Me.DownloadLog, SP37Cmd.SP37ReturnStatusStr("添加ID", True))
            End If

            ' Edits the same LastLineDataStr that may already hold the ID, so both patches survive
            ' when both options are on.
            If Me.TirePosCheckBox.GetStatus() = True Then
                Mid(LastLineDataStr, TirePosInTheLine, TirePosStrLength) = TirePosition.GetTirePosStr(TirePosVal)
                Me.FileListView.Items(Me.FileListView.Items.Count - 1).SubItems(LineDatasubItemPos).Text = LastLineDataStr
                MyTextBox.TextBoxAddLine(Me.DownloadLog, SP37Cmd.SP37ReturnStatusStr(TirePosition.GetTirePosChStr(TirePosVal), True))
            End If

        End If

        ' Repaints the list so the patched row shows before the blocking serial work starts.
        Me.FileListView.Update()

        result = SP37Cmd.SP37SendCmd2Slave(SP37CmdMode.Switch_Download_Mode, Me.DownloadLog)

        If result = False Then
            SP37Cmd.SP37ShowSwitchDownloadModeErr()
            Exit Sub
        End If

        ' The erase is sent only after the switch to download mode succeeds; a failure here stops
        ' before any data is written.
        result = SP37Cmd.SP37SendCmd2Slave(SP37CmdMode.Erase_Ship, Me.DownloadLog)

        If result = False Then
            MyMsgBox.MsgBoxInformation("Error:擦除芯片失败")
            Exit Sub
        End If

        ' Rows are written in list order, each with its own address, and the first failed row
        ' stops everything.
        For ShipLinePos As UShort = 0 To Me.FileListView.Items.Count - 1

            AddrStr = Me.FileListView.Items(ShipLinePos).SubItems(AddrsubItemPos).Text
            LineDataStr = Me.FileListView.Items(ShipLinePos).SubItems(LineDatasubItemPos).Text

            result = SP37Cmd.SP37WriteLineData2Slave(SP37CmdMode.Download_Line_Data, AddrStr, LineDataStr, Me.DownloadLog)
            If result = False Then
                MyMsgBox.MsgBoxInformation("Error:当前数据烧录失败")
                Exit Sub
            Else
                Me.FileListView.Items(ShipLinePos).SubItems(StatussubItemPos).Text = "已下载"
                Me.FileListView.Items(ShipLinePos).ImageIndex = 1
                Me.FileListView.Items.Item(ShipLinePos).EnsureVisible()
                ' The handler runs on the UI thread, so without this forced repaint the status
                ' changes would not show until the loop ends.
                Me.FileListView.Update()                                           'Listview 控件自动更新
            End If
        Next

        ' The CRC line produced by the parse is always written after the file rows; CRCCheckBox
        ' only controls whether Check_CRC is sent afterwards.
        DataLineAddrStr = CRCLineDataStartAddrStr
        DataLineDataStr = SP37FileToListView.FileCRCLineDataStr
        result = SP37Cmd.SP37WriteLineData2Slave(SP37CmdMode.Download_Line_Data, DataLineAddrStr, DataLineDataStr, Me.DownloadLog)
        If result = False Then
            ' Unlike the other failures, this one is reported in the log rather than in a message
            ' box.
            MyTextBox.TextBoxAddLine(Me.DownloadLog, SP37Cmd.SP37ReturnStatusStr("CRC数据下载", result))
            Exit Sub
        End If


        If Me.CRCCheckBox.GetStatus() = True Then

            result = SP37Cmd.SP37SendCmd2Slave(SP37CmdMode.Check_CRC, Me.DownloadLog)
            If result = False Then
                MyMsgBox.MsgBoxInformation("Error:验证CRC失败")
                Exit Sub
            End If

        End If
        ' Programming is reported as done before the optional lock and reset steps run.
        MyTextBox.TextBoxAddLine(Me.DownloadLog, SP37Cmd.SP37ReturnStatusStr("芯片烧录", True))


        ' 发送锁定芯片指令
        If Me.LockCheckBox.GetStatus() = True Then

            result = SP37Cmd.SP37SendCmd2Slave(SP37CmdMode.Lock_Ship, Me.DownloadLog)
            If result = False Then
                MyMsgBox.MsgBoxInformation("Error:芯片锁定失败")
                Exit Sub
            End If
        End If

        ' 发送自动复位指令
        If Me.ResetCheckBox.GetStatus() = True Then

            result = SP37Cmd.SP37SendCmd2Slave(SP37CmdMode.Switch_Normal_Mode, Me.DownloadLog)
            ' A failed reset exits without a message and without the closing separator.
            If result = False Then

                Exit Sub
            End If
        End If

        ' The separator is written only when every enabled step succeeded.
        MyTextBox.TextBoxAddLine(Me.DownloadLog, "******************************")
    End Sub

    Private Sub IDTextBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles IDTextBox.Leave

        ' Runs whenever focus leaves the box; the result of the check is not used here.
        SP37Protocol.CheckIDValidity(Me.IDTextBox.Text)

    End Sub


    Private Sub CleanBuf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CleanBuf.Click
        Me.DownloadLog.Clear()
    End Sub

    Private Sub ResetImgButton_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ResetImgButton.MouseDown
        Me.ResetCheckBox.ChangeStatus(Me.ResetImgButton)
    End Sub

    Private Sub CRCImgButton_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CRCImgButton.MouseDown
        Me.CRCCheckBox.ChangeStatus(Me.CRCImgButton)
    End Sub

    Private Sub LockImgButton_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LockImgButton.MouseDown

        ' Turning lock on requires SP37WarnLock to return True; turning it off needs no
        ' confirmation.
        If Me.LockCheckBox.GetStatus() = False Then
            If WarnLock.SP37WarnLock() = True Then
                Me.LockCheckBox.ChangeStatus(Me.LockImgButton)
            End If
        Else
            Me.LockCheckBox.ChangeStatus(Me.LockImgButton)
        End If

    End Sub

    Private Sub IDImgButton_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles IDImgButton.MouseDown
        Me.IDCheckBox.ChangeStatus(Me.IDImgButton)
        ' Keeps the ID box editable only while the ID option is on.
        Me.IDTextBox.Enabled = Me.IDCheckBox.GetStatus()
    End Sub


    Private Sub TirePosButton_MouseDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles TirePosButton.MouseDown
        Me.TirePosCheckBox.ChangeStatus(Me.TirePosButton)

        ' The radio buttons are disabled while the option is off, but TirePosVal keeps the last
        ' choice made.
        Me.LFRadioButton.Enabled = Me.TirePosCheckBox.GetStatus()
        Me.RFRadioButton.Enabled = Me.TirePosCheckBox.GetStatus()
        Me.LBRadioButton.Enabled = Me.TirePosCheckBox.GetStatus()
        Me.RBRadioButton.Enabled = Me.TirePosCheckBox.GetStatus()
    End Sub

    Private Sub LFRadioButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LFRadioButton.Click
        ' The radio button Click handlers are the only place after load where TirePosVal changes.
        Me.TirePosVal = TirePosition.TirePosVal_E.TirePosLFVal
    End Sub

    Private Sub RFRadioButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RFRadioButton.Click
        Me.TirePosVal = TirePosition.TirePosVal_E.TirePosRFVal
    End Sub

    Private Sub LBRadioButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LBRadioButton.Click
        Me.TirePosVal = TirePosition.TirePosVal_E.TirePosLBVal
    End Sub

    Private Sub RBRadioButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBRadioButton.Click
        Me.TirePosVal = TirePosition.TirePosVal_E.TirePosRBVal
    End Sub

End Class
