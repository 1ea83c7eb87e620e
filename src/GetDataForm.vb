' Reads live sensor values and raw memory lines from the SP37 device over the serial link
' Main.USART1, and shows them on this form. A single read, or each pass of the loop, switches the
' device to download mode. It then asks for pressure, temperature, acceleration and voltage,
' converts each into several units for the labels, and switches the device back to normal mode.
' Loop mode runs on a worker thread that repeats the pass while the shared flag
' GetDataThreadContinue stays true. The thread sends every label change back to the form's thread.
' A second path reads 32 bytes at a chosen address and lays them out as four rows of eight.
Imports SP37ProgramV4._0.My.Resources
Imports System.ComponentModel

Public Class GetDataForm

    ''' <summary>
    ''' Holds the most recently started loop worker. The click handler and the Closing handler test
    ''' IsAlive on it to learn whether a stopped loop is still finishing.
    ''' </summary>
    Dim GetDataThread As Threading.Thread
    ''' <summary>
    ''' Created in Load on Main.USART1 and used by both the single read and the loop thread. The
    ''' line-data read builds its own local instance instead.
    ''' </summary>
    Dim SP37Com As SP37Communicate

    Private Sub GetDataForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' GetDataThreadHandler hands every change to this form's controls to the form's own thread
        ' through Invoke, as Mono's Windows Forms and libgdiplus need; the check itself stays off.
        CheckForIllegalCrossThreadCalls = False
        Me.Icon = getdataIco
        FormInit(Me)
        ' With the loop box unticked at start, the first click does a single read.
        ReGetDataCheckBox.Checked = False
        ButtonImageInit()
        ' Every data button uses this instance, so it must exist before any click.
        SP37Com = New SP37Communicate(Main.USART1)
    End Sub
    ''' <summary>
    ''' 控件图片设置
    ''' </summary>
    Private Function ButtonImageInit() As Boolean
        GetDataButtun.Image = startGetData
        GetBinLineDataButton.Image = GetBinButton
        CleanBufButton.Image = startCleanBufSmall
        GetBinDataButton.Image = getBin
        Return False
    End Function

    Private Sub GetDataButtun_Click(sender As Object, e As EventArgs) Handles GetDataButtun.Click
        ' A VB array bound of 64 gives 65 bytes, indices 0 to 64. Each reading overwrites it, so
        ' it is converted right after its own command.
        Dim SlaveBuf(64) As Byte
        Dim SlaveLen As UShort = CONST_0
        Dim Status As Boolean = FLAG_false
        Dim Pressure, PressurePsi, PressureBar As Double
        Dim Temperature, TemperatureF As Double
        Dim AcceleratedG As Double
        Dim VoltageMv, VoltageV As Double

        ' The button is a start/stop toggle. It starts the loop thread when "loop" is ticked and
        ' no loop is running. It stops a running loop. Otherwise it does a single read. While a
        ' stopped loop still finishes its pass and its switch to normal mode, a click does nothing.
        If GetDataThreadContinue = FLAG_false AndAlso GetDataThread IsNot Nothing AndAlso GetDataThread.IsAlive Then
            Exit Sub
        ElseIf ReGetDataCheckBox.Checked = True And GetDataThreadContinue = FLAG_false Then
            ' The flag is set before Start so that the thread's While test sees it true. Set
            ' afterwards, the new thread could find it false and end at once.
            GetDataThread = New Threading.Thread(New Threading.ThreadStart(AddressOf GetDataThreadHandler))
            GetDataThreadContinue = FLAG_true
            GetDataThread.Start()
        ElseIf GetDataThreadContinue Then
            ' This only asks the loop to stop after its current pass. The thread itself then
            ' restores the controls and sends the normal-mode command.
            GetDataThreadContinue = FLAG_false
        Else

            ' If download mode cannot be entered, all four panels show zero in the default colour
            ' and no reading is requested.
            Status = SP37Com.SP37SendCmd2Slave(SP37CmdMode.Switch_Download_Mode, Log)
            If Status = FLAG_false Then
                SP37Com.SP37ShowSwitchDownloadModeErr()
                PressureAddToLabel(Status, 0, 0, 0)
                TemperatureAddToLabel(Status, 0, 0)
                AccelerationAddToLabel(Status, 0)
                VoltageAddToLabel(Status, 0, 0)
                Exit Sub
            End If
            ' Each reading is handled on its own, so a failed one shows zeros for that panel only
            ' and the next command is still sent.
            Status = SP37Com.SP37SendCmd2Slave(SP37CmdMode.GetPressureData, SlaveBuf, SlaveLen, Log)
            If Status Then
                Pressure = SP37ConverPressureToKpa(SlaveBuf)
                PressurePsi = SP37ConverPressureToPsi(Pressure)
                PressureBar = SP37ConverPressureToBar(Pressure)
                PressureAddToLabel(Status, Pressure, PressurePsi, PressureBar)
            Else
                PressureAddToLabel(Status, 0, 0, 0)
            End If

            Status = SP37Com.SP37SendCmd2Slave(SP37CmdMode.GetTemperatureData, SlaveBuf, SlaveLen, Log)
            If Status Then
                Temperature = SP37ConverTemperatureToC(SlaveBuf)
                TemperatureF = SP37ConverTemperatureToF(Temperature)
                TemperatureAddToLabel(Status, Temperature, TemperatureF)
            Else
                TemperatureAddToLabel(Status, 0, 0)
            End If

            Status = SP37Com.SP37SendCmd2Slave(SP37CmdMode.GetAccelerateData, SlaveBuf, SlaveLen, Log)
            If Status Then
                AcceleratedG = SP37ConverAccelerationToG(SlaveBuf)
                AccelerationAddToLabel(Status, AcceleratedG)
            Else
                AccelerationAddToLabel(Status, 0)
            End If

            Status = SP37Com.SP37SendCmd2Slave(SP37CmdMode.GetvoltageData, SlaveBuf, SlaveLen, Log)
            If Status Then
                VoltageMv = SP37ConverVoltageToMv(SlaveBuf)
                VoltageV = SP37ConverVoltageToV(VoltageMv)
                VoltageAddToLabel(Status, VoltageMv, VoltageV)
            Else
                VoltageAddToLabel(Status, 0, 0)
            End If

            ' Normal mode is requested whatever the four readings returned.
            Status = SP37Com.SP37SendCmd2Slave(SP37CmdMode.Switch_Normal_Mode, Log)
            If Status = FLAG_false Then
                Exit Sub
            End If
        End If

    End Sub
    Private Sub GetDataThreadHandler()
        Dim SlaveBuf(64) As Byte
        Dim SlaveLen As UShort = CONST_0
        Dim Status As Boolean = FLAG_false
        ' The counters carry on from the numbers shown on the labels, so a loop restart keeps
        ' adding to them. Val reads the leading number: "00012" gives 12 and an empty label gives
        ' 0.
        Dim RightNum As UInteger = CUInt(Val(ReceivedNumLabel.Text))
        Dim ErrorNum As UInteger = CUInt(Val(ErrorNumLabel.Text))
        Dim Pressure, PressurePsi, PressureBar As Double
        Dim Temperature, TemperatureF As Double
        Dim AcceleratedG As Double
        Dim VoltageMv, VoltageV As Double

        ' Invoke runs the block on the form's thread and waits for it. While the loop runs, the
        ' button shows the stop image and the other inputs are disabled.
        Me.Invoke(New MethodInvoker(Sub()
                                        GetDataButtun.Image = StopRun
                                        ResourcesOperate(FLAG_false)
                                        TextBoxAddLine(Log, "循环获取数据...")
                                    End Sub))
        While GetDataThreadContinue

            ' Inside the loop the mode-switch result is overwritten by the next command, so a
            ' failed switch shows up only through failed readings. No log box is passed here.
            Status = SP37Com.SP37SendCmd2Slave(SP37CmdMode.Switch_Download_Mode)
            Status = SP37Com.SP37SendCmd2Slave(SP37CmdMode.GetPressureData, SlaveBuf, SlaveLen)
            If Status Then
                Pressure = SP37ConverPressureToKpa(SlaveBuf)
                PressurePsi = SP37ConverPressureToPsi(Pressure)
                PressureBar = SP37ConverPressureToBar(Pressure)
                ' The lambda reads the captured locals. Because Invoke waits, it shows this pass's
                ' values before the next command changes them.
                Me.Invoke(New MethodInvoker(Sub() PressureAddToLabel(Status, Pressure, PressurePsi, PressureBar)))
                ' Each of the four readings adds one to either the good count or the error count,
                ' so every pass adds four in total. For example, two passes with pressure failing
                ' both times give good +6 and error +2.
                RightNum = RightNum + 1
            Else
                Me.Invoke(New MethodInvoker(Sub() PressureAddToLabel(Status, 0, 0, 0)))
                ErrorNum = ErrorNum + 1
            End If

            Status = SP37Com.SP37SendCmd2Slave(SP37CmdMode.GetTemperatureData, SlaveBuf, SlaveLen)
            If Status Then
                Temperature = SP37ConverTemperatureToC(SlaveBuf)
                TemperatureF = SP37ConverTemperatureToF(Temperature)
                Me.Invoke(New MethodInvoker(Sub() TemperatureAddToLabel(Status, Temperature, TemperatureF)))
                RightNum = RightNum + 1
            Else
                Me.Invoke(New MethodInvoker(Sub() TemperatureAddToLabel(Status, 0, 0)))
                ErrorNum = ErrorNum + 1
            End If

            Status = SP37Com.SP37SendCmd2Slave(SP37CmdMode.GetAccelerateData, SlaveBuf, SlaveLen)
            If Status Then
                AcceleratedG = SP37ConverAccelerationToG(SlaveBuf)
                Me.Invoke(New MethodInvoker(Sub() AccelerationAddToLabel(Status, AcceleratedG)))
                RightNum = RightNum + 1
            Else
                Me.Invoke(New MethodInvoker(Sub() AccelerationAddToLabel(Status, 0)))
                ErrorNum = ErrorNum + 1
            End If

            Status = SP37Com.SP37SendCmd2Slave(SP37CmdMode.GetvoltageData, SlaveBuf, SlaveLen)
            If Status Then
                VoltageMv = SP37ConverVoltageToMv(SlaveBuf)
                VoltageV = SP37ConverVoltageToV(VoltageMv)
                Me.Invoke(New MethodInvoker(Sub() VoltageAddToLabel(Status, VoltageMv, VoltageV)))
                RightNum = RightNum + 1
            Else
                Me.Invoke(New MethodInvoker(Sub() VoltageAddToLabel(Status, 0, 0)))
                ErrorNum = ErrorNum + 1
            End If
            ' The counters are pushed to the labels once per pass, after all four readings.
            Me.Invoke(New MethodInvoker(Sub() RightNumAddToLabel(RightNum)))
            Me.Invoke(New MethodInvoker(Sub() ErrorNumAddToLabel(ErrorNum)))
        End While
        ' The controls come back before the normal-mode command is sent. The thread stays alive
        ' until that command finishes, so clicks are ignored and closing is refused in that time.
        Me.Invoke(New MethodInvoker(Sub()
                                        GetDataButtun.Image = startGetData
                                        ResourcesOperate(FLAG_true)
                                        TextBoxAddLine(Log, "结束...")
                                    End Sub))
        ' The result of switching back is written to the log through SP37ReturnStatusStr.
        Status = SP37Com.SP37SendCmd2Slave(SP37CmdMode.Switch_Normal_Mode)
        Me.Invoke(New MethodInvoker(Sub() TextBoxAddLine(Log, SP37Com.SP37ReturnStatusStr(SP37CmdMode.Switch_Normal_Mode, Status))))
        If Status = FLAG_false Then
            Exit Sub
        End If
    End Sub

    Private Sub GetBinLineDataButton_Click(sender As Object, e As EventArgs) Handles GetBinLineDataButton.Click
        Dim Addr As String = ""
        Dim SlaveBuf(64) As Byte, SlaveLen As UShort = CONST_0
        Dim Status As Boolean = FLAG_false
        Dim SP37Com As SP37Communicate

        '地址检查
        If SP37AddrCheckAndAline(AddrTextBox.Text, Addr) = FLAG_false Then
            TextBoxAddLine(Log, "SP37地址输入错误...")
            Exit Sub
        End If
        AddrTextBox.Text = Addr
        ' A separate instance on the same port as the field one. The loop cannot run at the same
        ' time, because this button is disabled during it.
        SP37Com = New SP37Communicate(Main.USART1)

        '切换到数据下载模式
        Status = SP37Com.SP37SendCmd2Slave(SP37CmdMode.Switch_Download_Mode, Log)
        If Status = FLAG_false Then
            SP37Com.SP37ShowSwitchDownloadModeErr()
            Exit Sub
        End If
        '数据获取
        Status = SP37Com.SP37ReadLineDataFromSlave(SP37CmdMode.GetBinLineData, Addr, SlaveBuf, SlaveLen, Log)
        If Status = FLAG_false Then
            Exit Sub
        End If
        ' Only the first 32 bytes of the buffer go to the labels.
        LineData2Label(Addr, SlaveBuf)

        TextBoxAddLine(Log, SP37Com.SP37ReturnStatusStr("数据获取", FLAG_true))

        '切换至正常工作模式
        Status = SP37Com.SP37SendCmd2Slave(SP37CmdMode.Switch_Normal_Mode, Log)
        If Status = FLAG_false Then
            Exit Sub
        End If
    End Sub

    Private Sub CleanBufButton_Click(sender As Object, e As EventArgs) Handles CleanBufButton.Click
        ' A bound of 32 gives 33 zero bytes, enough for the indices 0 to 31 that DataAddToLabel
        ' reads.
        Dim LineData(32) As Byte
        Log.Clear()
        ' The default address passes through the same check as a typed one, so the four rows show
        ' it and the next three 8-byte offsets.
        AddrAddToLabel("4000")
        DataAddToLabel(LineData)
        PressureAddToLabel(False, 0, 0, 0)
        TemperatureAddToLabel(False, 0, 0)
        AccelerationAddToLabel(False, 0)
        VoltageAddToLabel(False, 0, 0)
        RightNumAddToLabel(0)
        ErrorNumAddToLabel(0)

    End Sub

    Private Sub LineData2Label(ByVal addr As String, ByVal data() As Byte)
        AddrAddToLabel(addr)
        DataAddToLabel(data)
    End Sub
    Private Sub AddrAddToLabel(ByVal addr As String)
        Dim Addr_0 As UInteger

        ' If the text fails the check, the address labels keep their old text.
        If SP37AddrCheckAndAline(addr, Addr_0) = FLAG_false Then
            Exit Sub
        End If
        ' The rows are 8 bytes apart, each shown as four hex digits and "H:". If the value is
        ' 0x1230, the rows read 1230H:, 1238H:, 1240H: and 1248H:.
        Addr1Label.Text = Format(Addr_0, "X4")
        Addr1Label.Text = Addr1Label.Text & "H:"
        Addr2Label.Text = Format(Addr_0 + 8, "X4")
        Addr2Label.Text = Addr2Label.Text + "H:"
        Addr3Label.Text = Format(Addr_0 + 16, "X4")
        Addr3Label.Text = Addr3Label.Text + "H:"
        Addr4Label.Text = Format(Addr_0 + 24, "X4")
        Addr4Label.Text = Addr4Label.Text + "H:"

    End Sub

    ''' <summary>
    ''' data must hold at least 32 bytes. Each row shows eight bytes as two hex digits followed by a
    ''' comma, so byte 10 appears as "0A,", and every row ends with a comma.
    ''' </summary>
    Private Sub DataAddToLabel(ByVal data() As Byte)
        '线数据读取完，将数据写入到标签
        Dim i As UShort
        AddrVal1Label.Text = ""
        For i = 0 To 7 Step 1
            AddrVal1Label.Text = AddrVal1Label.Text & Format(data(i), "X2")
            AddrVal1Label.Text = AddrVal1Label.Text + ","
        Next

        AddrVal2Label.Text = ""
        For i = 8 To 15 Step 1
            AddrVal2Label.Text = AddrVal2Label.Text & Format(data(i), "X2")
            AddrVal2Label.Text = AddrVal2Label.Text + ","
        Next

        AddrVal3Label.Text = ""
        For i = 16 To 23 Step 1
            AddrVal3Label.Text = AddrVal3Label.Text & Format(data(i), "X2")
            AddrVal3Label.Text = AddrVal3Label.Text + ","
        Next

        AddrVal4Label.Text = ""
        For i = 24 To 31 Step 1
            AddrVal4Label.Text = AddrVal4Label.Text & Format(data(i), "X2")
            AddrVal4Label.Text = AddrVal4Label.Text + ","
        Next

    End Sub

    ''' <summary>
    ''' 压力值写入控件
    ''' </summary>
    Private Sub PressureAddToLabel(ByVal status As Boolean, ByVal pressureKpa As Double, ByVal pressurePsi As Double, ByVal pressureBar As Double)

        ' A crimson group marks a reading the device returned. The default colour marks a failed
        ' read, so its zeros can be told apart from real zero values.
        If status = FLAG_true Then
            PressureGroupBox.ForeColor = Color.Crimson
        Else
            PressureGroupBox.ForeColor = SystemColors.ControlText
        End If
        ' Literal unit letters follow the digit pattern, and the leading zeros pad the value. For
        ' example, 5.5 kPa shows as "005.5000kPa".
        PressureKpaLabel.Text = Format(pressureKpa, "000.0000kPa")
        PressurePsiLabel.Text = Format(pressurePsi, "00.0000Psi")
        PressureBarLabel.Text = Format(pressureBar, "0.00000Bar")

    End Sub

    Private Sub AccelerationAddToLabel(ByVal status As Boolean, ByVal AccelerationG As Double)

        If status = FLAG_true Then
            AccelerationGGroupBox.ForeColor = Color.Crimson
        Else
            AccelerationGGroupBox.ForeColor = SystemColors.ControlText
        End If
        ' For example, 1.25 shows as "01.2500g".
        AccelerationGLabel.Text = Format(AccelerationG, "00.0000g")
    End Sub

    Private Sub TemperatureAddToLabel(ByVal status As Boolean, ByVal temperatureC As Double, ByVal temperatureF As Double)

        If status = FLAG_true Then
            TemperatureGroupBox.ForeColor = Color.Crimson
        Else
            TemperatureGroupBox.ForeColor = SystemColors.ControlText
        End If
        ' For example, 25.5 shows as "25.500℃", and the Fahrenheit label uses the same
        ' three-decimal pattern.
        TemperatureCLabel.Text = Format(temperatureC, "00.000℃")
        TemperatureFLabel.Text = Format(temperatureF, "00.000℉")

    End Sub

    Private Sub VoltageAddToLabel(ByVal status As Boolean, ByVal voltageMv As Double, ByVal voltageV As Double)

        If status = FLAG_true Then
            VoltageGroupBox.ForeColor = Color.Crimson
        Else
            VoltageGroupBox.ForeColor = SystemColors.ControlText
        End If
        ' For example, 3000 mV shows as "3000.000mV" and 3 V shows as "3.000V".
        VoltageMvLabel.Text = Format(voltageMv, "0000.000mV")
        VoltageVLabel.Text = Format(voltageV, "0.000V")

    End Sub

    Private Sub RightNumAddToLabel(ByVal rightNum As UInt32)
        ' Padded to five digits, so 42 shows as "00042". These labels are also where the loop
        ' thread reads its starting counts.
        ReceivedNumLabel.Text = Format(rightNum, "00000")
    End Sub

    Private Sub ErrorNumAddToLabel(ByVal errorNum As UInt32)
        ' Padded to four digits, so 7 shows as "0007".
        ErrorNumLabel.Text = Format(errorNum, "0000")
    End Sub

    Private Sub ResourcesOperate(ByVal status As Boolean)
        ' These are the controls that would start other port or label work during the loop. The
        ' get-data button stays enabled so that it can stop the loop.
        ReGetDataCheckBox.Enabled = status
        CleanBufButton.Enabled = status
        GetBinLineDataButton.Enabled = status
        AddrTextBox.Enabled = status
    End Sub

    Private Sub GetDataForm_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        ' The worker thread keeps using this form's controls until it ends, so closing is refused
        ' while it runs, and while a stopped loop still finishes its pass.
        If GetDataThreadContinue Or (GetDataThread IsNot Nothing AndAlso GetDataThread.IsAlive) Then
            MsgBoxInformation("正在获取芯片数据,", "请停止后再尝试关闭!")
            e.Cancel = True
            Exit Sub
        End If
    End Sub

    Private Sub GetBinDataButton_Click(sender As Object, e As EventArgs) Handles GetBinDataButton.Click
        ' Shows the GetBinForm default instance. This form stays open alongside it.
        GetBinForm.Show()
    End Sub
End Class
