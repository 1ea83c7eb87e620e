' Reads memory from a slave device row by row into a list view and writes those rows to a binary
' file. The read handler switches the slave to download mode over Main.USART1 and fetches one line
' per row using the row's address text. It stores each line as text in that row, then switches
' back to normal mode. The save handler parses each row's text back into 32 bytes, so the file
' holds whatever the rows last contained.
Imports System.IO

Public Class GetBinForm

    Private Sub GetBin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = My.Resources.getdataIco
        FormInit(Me)
        ButtonImageInit()
        ListViewInit(HexFileListView, ImageList1)

        ListViewReset(HexFileListView, "未读取")
    End Sub

    Private Function ButtonImageInit() As Boolean

        Me.FilePathButton.Image = My.Resources.folder

        Me.AnalysisHexButton.Image = My.Resources.Analysis
        Me.CleanBufButton.Image = My.Resources.startCleanBufSmall
        Return True
    End Function

    Private Sub AnalysisHexButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnalysisHexButton.Click
        Dim result As Boolean
        Dim dataCount As UInt16
        Dim buf(64) As Byte
        dataCount = 0
        result = False

        ListViewReset(HexFileListView, "未读取")
        ProgressBarReSet(GetBinProgressBar)
        Dim Mysp37 As New SP37Communicate(Main.USART1)

        '发送命令
        result = Mysp37.SP37SendCmd2Slave(SP37CmdMode.Switch_Download_Mode, GetBinLog)
        ' Nothing is read if the slave refuses download mode.
        If result = False Then
            Mysp37.SP37ShowSwitchDownloadModeErr()
            Return

        End If

        For i As UInt16 = 0 To HexFileListView.Items.Count - 1
            ' The text of the address sub-item is what is passed as the line address, and the read data
            ' arrives in buf.
            result = Mysp37.SP37ReadLineDataFromSlave(SP37CmdMode.GetBinLineData, HexFileListView.Items(i).SubItems(AddrsubItemPos).Text, _
                                                      buf, dataCount, GetBinLog)

            ' A failed line read ends the handler at once, leaving later rows unread and skipping
            ' the switch back to normal mode.
            If result = False Then
                Return
            End If
            ' The line is kept as text in the line data sub-item, which the save button parses back into
            ' bytes.
            HexFileListView.Items(i).SubItems(LineDatasubItemPos).Text = Line32BytesDataChangeToStr(buf)
            ' Percent done is i*100 integer-divided by the last index; for example, with 5 rows,
            ' i=2 gives 200\4=50 and the last row gives 100.
            ProgressBarSet(GetBinProgressBar, i * 100 \ (HexFileListView.Items.Count - 1))
            HexFileListView.Items(i).SubItems(StatussubItemPos).Text = "已读取"
            ' Image 1 marks a row as read.
            HexFileListView.Items(i).ImageIndex = 1
            HexFileListView.Items(i).EnsureVisible()
            HexFileListView.Update()
        Next

        '发送命令
        result = Mysp37.SP37SendCmd2Slave(SP37CmdMode.Switch_Normal_Mode, GetBinLog)
        If result = False Then
            Return
        End If
        TextBoxAddLine(GetBinLog, Mysp37.SP37ReturnStatusStr("芯片读取", True))
        TextBoxAddLine(GetBinLog, "******************************")
    End Sub

    Private Sub FilePathButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FilePathButton.Click
        Dim FileName As String
        Dim bw As BinaryWriter
        Dim buf() As Byte

        SaveFileDialog1.Filter = "|*.bin"
        If SaveFileDialog1.ShowDialog = DialogResult.OK Then
            FileName = SaveFileDialog1.FileName
            Dim FileStream = New System.IO.FileStream(FileName, System.IO.FileMode.Create, System.IO.FileAccess.Write)
            bw = New BinaryWriter(FileStream)
            ' Writing starts at offset SP370ADDRMIN, so the first row's bytes sit at that file
            ' position rather than at zero.
            FileStream.Position = SP370ADDRMIN
            For i As UInt16 = 0 To HexFileListView.Items.Count - 1
                ' ReDim allocates 33 zeroed bytes per row, but only the first 32 are written, so 4
                ' rows add 128 bytes after the start offset.
                ReDim buf(32)
                StrChangeToLine32BytesData(HexFileListView.Items(i).SubItems(LineDatasubItemPos).Text, buf)
                bw.Write(buf, 0, 32)
                bw.Flush()
            Next
            bw.Close()
            FileStream.Close()
            FileStream.Dispose()
            TextBoxAddLine(GetBinLog, "******************************")
        End If
    End Sub

    Private Sub CleanBufButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CleanBufButton.Click
        ' Only the log text is cleared; the list rows keep their data.
        GetBinLog.Clear()
    End Sub

End Class
