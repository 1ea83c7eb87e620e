''' <summary>
''' Main window of a tool that drives a chip over one serial port (USART1): it opens and closes the
''' port, swaps each button's image between idle, hover and pressed, and opens the download,
''' get-data and offline-download forms only after SP37Com confirms the chip is genuine. Erase and
''' lock each send the same three commands in order: switch to download mode, do the action, switch
''' back to normal mode, stopping at the first failure. USART1_Status, a 100 ms watchdog timer and
''' the shared GetDataThreadContinue flag decide when the port and the window may be closed.
''' Main_Load must run first because it creates SP37Com, which every chip action uses.
''' </summary>
Public Class Main

    ''' <summary>
    ''' Set only after SerialPort_Open or SerialPort_Close reports success, so it tracks what this
    ''' form did to the port; it picks the OpenUART image set and whether a click opens or closes.
    ''' </summary>
    Dim USART1_Status As Boolean = False
    ''' <summary>
    ''' Stays Nothing until Main_Load runs, and every chip handler below calls into it without a
    ''' check.
    ''' </summary>
    Dim SP37Com As SP37Communicate   '声明SP37类型

    Private Sub Main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = My.Resources.logoIco
        FormInit(Me)

        '初始化按钮图样
        ButtonImageInit()
        '查询可用串口
        If SerialPortSearchAndAdd2List(Port) Then
            Port.SelectedIndex = 0
        End If
        ' Bound to the same USART1 object that the OpenUART button opens and closes, so commands
        ' only go out while that port is open.
        SP37Com = New SP37Communicate(USART1)  '实例化SP37
        ' The interval is set here, but the timer only starts once the port opens successfully.
        TimerForUSART.Interval = 100
    End Sub

    ''' <summary>
    ''' Sets every button to its idle image; OpenUART starts with the closed-port image to match
    ''' USART1_Status = False. The returned True is ignored by Main_Load.
    ''' </summary>
    Private Function ButtonImageInit() As Boolean

        Download.Image = My.Resources.download
        GetDate.Image = My.Resources.getdata
        Eraser.Image = My.Resources.eraser
        DownloadOffline.Image = My.Resources.downloadOffline
        Lock.Image = My.Resources.lock
        Help.Image = My.Resources.help

        OpenUART.Image = My.Resources.ColseUart
        CleanBuf.Image = My.Resources.CleanBuf

        PrivotecLogo.Image = My.Resources.logo
        MyHome.Image = My.Resources.home
        Buy.Image = My.Resources.buy

        Return True
    End Function

    ''' <summary>
    ''' Rescans on every drop-down so ports that appear after load can still be picked.
    ''' </summary>
    Private Sub Port_DropDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Port.DropDown
        SerialPortSearchAndAdd2List(Port)
    End Sub

    ''' <summary>
    ''' MouseUp serves as the click; the hover image is restored because the cursor is still over
    ''' the button. Setting WindowState after Show brings the default form instance back if it was
    ''' minimized.
    ''' </summary>
    Private Sub Download_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Download.MouseUp
        Download.Image = My.Resources.downloadHover
        If SP37Com.SP37CheckGenuine = True Then
            DownloadForm.Show()
            DownloadForm.WindowState = FormWindowState.Normal
        End If
    End Sub

    ''' <summary>
    ''' Pressed look; the following MouseUp or MouseLeave replaces it.
    ''' </summary>
    Private Sub Download_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Download.MouseDown
        Download.Image = My.Resources.downloadClick
    End Sub

    Private Sub Download_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Download.MouseLeave
        Download.Image = My.Resources.download
    End Sub

    ''' <summary>
    ''' Reapplied on every move so the hover look comes back after a press or a leave.
    ''' </summary>
    Private Sub Download_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Download.MouseMove
        Download.Image = My.Resources.downloadHover
    End Sub

    Private Sub GetDate_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GetDate.MouseUp
        GetDate.Image = My.Resources.getdataHover
        If SP37Com.SP37CheckGenuine = True Then
            GetDataForm.Show()
            GetDataForm.WindowState = FormWindowState.Normal
        End If
    End Sub

    Private Sub GetDate_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GetDate.MouseDown
        GetDate.Image = My.Resources.getdataClick
    End Sub

    Private Sub GetDate_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetDate.MouseLeave
        GetDate.Image = My.Resources.getdata
    End Sub

    Private Sub GetDate_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GetDate.MouseMove
        GetDate.Image = My.Resources.getdataHover
    End Sub

    Private Sub Eraser_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Eraser.MouseUp
        ' Erase sequence; each step runs only if the one before it returned True, and every
        ' command writes its progress to MainLog.
        Eraser.Image = My.Resources.eraserHover

        '检查是否真品单片机
        If SP37Com.SP37CheckGenuine() = False Then
            Exit Sub
        End If

        Dim ret_val As Boolean
        '切换下载模式
        ret_val = SP37Com.SP37SendCmd2Slave(SP37CmdMode.Switch_Download_Mode, MainLog)
        If ret_val = False Then

            SP37Com.SP37ShowSwitchDownloadModeErr()
            Exit Sub
        End If

        ' On an erase failure the handler returns before the switch back, so no normal-mode
        ' command is sent.
        ret_val = SP37Com.SP37SendCmd2Slave(SP37CmdMode.Erase_Ship, MainLog)
        If ret_val = False Then
            Exit Sub
        End If

        '切换为普通模式
        ret_val = SP37Com.SP37SendCmd2Slave(SP37CmdMode.Switch_Normal_Mode, MainLog)
        If ret_val = False Then
            Exit Sub
        End If
    End Sub

    Private Sub Eraser_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Eraser.MouseDown
        Eraser.Image = My.Resources.eraserClick
    End Sub

    Private Sub Eraser_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Eraser.MouseLeave
        Eraser.Image = My.Resources.eraser
    End Sub

    Private Sub Eraser_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Eraser.MouseMove
        Eraser.Image = My.Resources.eraserHover
    End Sub

    Private Sub DownloadOffline_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DownloadOffline.MouseUp
        DownloadOffline.Image = My.Resources.downloadOfflineHover
        If SP37Com.SP37CheckGenuine = True Then
            DownloadOfflineForm.Show()
            DownloadOfflineForm.WindowState = FormWindowState.Normal
        End If

    End Sub

    Private Sub DownloadOffline_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DownloadOffline.MouseDown
        DownloadOffline.Image = My.Resources.downloadOfflineClick
    End Sub

    Private Sub DownloadOffline_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DownloadOffline.MouseLeave
        DownloadOffline.Image = My.Resources.downloadOffline
    End Sub

    Private Sub DownloadOffline_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DownloadOffline.MouseMove
        DownloadOffline.Image = My.Resources.downloadOfflineHover
    End Sub

    ''' <summary>
    ''' Same three-step sequence as Eraser_MouseUp, but only after the genuine check and a
    ''' confirmation from WarnLock.
    ''' </summary>
    Private Sub Lock_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Lock.MouseUp
        Lock.Image = My.Resources.lockHover

        '检查是否真品单片机
        If SP37Com.SP37CheckGenuine() = False Then
            Exit Sub
        End If

        '检查是否确定锁定芯片

        If WarnLock.SP37WarnLock() = True Then
            Dim ret_val As Boolean
            '切换下载模式
            ret_val = SP37Com.SP37SendCmd2Slave(SP37CmdMode.Switch_Download_Mode, MainLog)
            If ret_val = False Then

                SP37Com.SP37ShowSwitchDownloadModeErr()
                Exit Sub
            End If

            ret_val = SP37Com.SP37SendCmd2Slave(SP37CmdMode.Lock_Ship, MainLog)   '锁定ship
            If ret_val = False Then
                Exit Sub
            End If

            '切换为普通模式
            ret_val = SP37Com.SP37SendCmd2Slave(SP37CmdMode.Switch_Normal_Mode, MainLog)
            If ret_val = False Then
                Exit Sub
            End If
        End If
    End Sub

    Private Sub Lock_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Lock.MouseDown
        Lock.Image = My.Resources.lockClick
    End Sub

    Private Sub Lock_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lock.MouseLeave
        Lock.Image = My.Resources.lock
    End Sub

    Private Sub Lock_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Lock.MouseMove
        Lock.Image = My.Resources.lockHover
    End Sub

    ''' <summary>
    ''' Unlike the chip actions, help opens without a genuine check or an open port.
    ''' </summary>
    Private Sub Help_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Help.MouseUp
        Help.Image = My.Resources.helpHover
        HelpForm.Show()
        HelpForm.WindowState = FormWindowState.Normal
    End Sub

    Private Sub Help_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Help.MouseDown
        Help.Image = My.Resources.helpClick
    End Sub

    Private Sub Help_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Help.MouseLeave
        Help.Image = My.Resources.help
    End Sub

    Private Sub Help_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Help.MouseMove
        Help.Image = My.Resources.helpHover
    End Sub

    ''' <summary>
    ''' Toggles the port: a closed port is opened, an open one is closed.
    ''' </summary>
    Private Sub OpenUART_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles OpenUART.MouseUp
        If USART1_Status = False Then
            OpenUART.Image = My.Resources.CloseUartHover
            '打开串口
            Dim ret_val As Boolean = False
            ' On failure USART1_Status stays False, so the second If below is skipped and the
            ' button keeps its closed-state hover image.
            ret_val = SerialPort_Open(USART1, MainLog)
            If ret_val = True Then
                OpenUART.Image = My.Resources.OpenUartHover
                USART1_Status = True
                ' Port selection is locked while open so the chosen port cannot change under an
                ' open connection.
                Port.Enabled = False
                TimerForUSART.Start()
                ' Return is needed here; otherwise the second If would see USART1_Status = True
                ' and close the port right away.
                Return
            End If
        End If

        If USART1_Status = True Then

            ' The port is kept open while the shared fetch flag is set.
            If GetDataThreadContinue = True Then
                MsgBoxInformation("正在获取芯片数据,", "串口资源无法释放!", "请停止后再尝试!")
                Return
            End If

            Dim ret_val As Boolean = False
            ret_val = SerialPort_Close(USART1, MainLog)
            If ret_val = True Then
                USART1_Status = False
                ' Closed-state hover image, since the cursor is still on the button.
                OpenUART.Image = My.Resources.CloseUartHover
                Port.Enabled = True
                TimerForUSART.Stop()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The pressed image follows the current port state: the closed set while closed, the open set
    ''' while open.
    ''' </summary>
    Private Sub OpenUART_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles OpenUART.MouseDown
        If USART1_Status = False Then
            OpenUART.Image = My.Resources.CloseUartClick
        End If

        If USART1_Status = True Then
            OpenUART.Image = My.Resources.OpenUartClick
        End If
    End Sub

    Private Sub OpenUART_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles OpenUART.MouseMove
        If USART1_Status = False Then
            OpenUART.Image = My.Resources.CloseUartHover
        End If

        If USART1_Status = True Then
            OpenUART.Image = My.Resources.OpenUartHover
        End If
    End Sub

    ''' <summary>
    ''' Idle image chosen by the same state rule.
    ''' </summary>
    Private Sub OpenUART_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenUART.MouseLeave
        If USART1_Status = False Then
            OpenUART.Image = My.Resources.ColseUart
        End If

        If USART1_Status = True Then
            OpenUART.Image = My.Resources.OpenUart
        End If
    End Sub

    ''' <summary>
    ''' Empties the log box that the chip commands write into.
    ''' </summary>
    Private Sub CleanBuf_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CleanBuf.MouseUp
        MainLog.Clear()
        CleanBuf.Image = My.Resources.CleanBufHover
    End Sub

    Private Sub CleanBuf_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CleanBuf.MouseDown
        CleanBuf.Image = My.Resources.CleanBufClick
    End Sub

    Private Sub CleanBuf_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CleanBuf.MouseLeave
        CleanBuf.Image = My.Resources.CleanBuf
    End Sub

    Private Sub CleanBuf_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CleanBuf.MouseMove
        CleanBuf.Image = My.Resources.CleanBufHover
    End Sub

    ''' <summary>
    ''' Runs every 100 ms while the port is meant to be open and notices when USART1 is no longer
    ''' open, for example if it closed outside this form.
    ''' </summary>
    Private Sub TimerForUSART_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerForUSART.Tick
        If USART1.IsOpen = False Then
            ' The shared fetch flag is cleared before cleanup so the Closing and OpenUART checks
            ' no longer block.
            GetDataThreadContinue = False
            Dim ret_val As Boolean = False
            ret_val = SerialPort_Close(USART1, MainLog)
            If ret_val = True Then
                USART1_Status = False
                OpenUART.Image = My.Resources.ColseUart
                Port.Enabled = True
                TimerForUSART.Stop()
            End If
            ' The message is shown whether or not SerialPort_Close succeeded; state and timer are
            ' reset only on success.
            MsgBoxInformation("串口出现异常,", "自动关闭!!!")
        End If
    End Sub

    Private Sub MyHome_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyHome.Click
        ' Opens the given web address through MyHttp.
        MyHttp.InterviewHttp("http://www.maker-home.example")
    End Sub

    Private Sub Buy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Buy.Click
        MyHttp.InterviewHttp("http://shop.maker-store.example")
    End Sub

    ''' <summary>
    ''' Closing is cancelled while data fetching is flagged, or if closing an open port throws.
    ''' </summary>
    Private Sub Main_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If GetDataThreadContinue = True Then
            MsgBoxInformation("正在获取芯片数据,", "请停止后再尝试关闭!")
            e.Cancel = True
            Return
        End If

        If USART1_Status = True Then

            Try
                ' Calls USART1.Close directly instead of SerialPort_Close, so nothing is written
                ' to MainLog here.
                USART1.Close()
            Catch ex As Exception
                MsgBoxInformation("串口关闭失败!")
                e.Cancel = True
                Return
            End Try

        End If
        ' Reached only when closing goes ahead, so the watchdog cannot fire against a port that is
        ' being torn down.
        TimerForUSART.Stop()
    End Sub
End Class
