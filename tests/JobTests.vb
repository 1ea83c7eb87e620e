Imports System.IO
Imports System.Text.RegularExpressions

''' <summary>
''' Each job of the program, run through its forms against the board stand-in. The genuine check
''' stays in force and the stand-in refuses it, so each chip job begins behind it.
''' </summary>
Public Class JobTests
    Implements IDisposable

    ''' <summary>
    ''' Each test class instance gets its own Dialogs. Tests read its Shown count to check how many
    ''' message boxes a step raised. They set Answer to reply to typed prompts and FileName to
    ''' supply a save path.
    ''' </summary>
    Private ReadOnly Answers As New Dialogs()
    ''' <summary>
    ''' Sixty-four hex digits, which is one 32-byte chip row of zero bytes.
    ''' </summary>
    Private Shared ReadOnly Zeros As String = New String("0"c, 64)

    ''' <summary>
    ''' Runs after every test. It also clears GenuineStatus, so a test that forced the genuine check
    ''' open does not carry that into the next one.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Answers.Dispose()
        CloseAll()
        GenuineStatus = False
    End Sub

    ''' <summary>
    ''' Only the job's step lines hold a "&gt;". The other log lines, such as headings and
    ''' separators, are left out, so counts and OK or XXXXX endings are checked on the steps alone.
    ''' </summary>
    Private Shared Function StatusLines(ByVal log As TextBox) As String()
        Return log.Lines.Where(Function(line) line.Contains(">")).ToArray()
    End Function

    <Fact>
    Public Sub MainListsThePortsAtStartAndAgainOnEachDropDown()
        ' The first board exists before Main opens and must be listed at once. The second is
        ' created afterwards, so its port may only appear after the DropDown event rebuilds the
        ' list.
        Using first As New Board()
            Dim main As Main = Forms.Main
            main.Show()
            Assert.NotNull(main.Icon)
            Assert.NotNull(main.OpenUART.Image)
            Assert.Contains(first.Port, main.Port.Items.Cast(Of String)())
            Using second As New Board()
                Raise(main.Port, "DropDown")
                Assert.Contains(second.Port, main.Port.Items.Cast(Of String)())
            End Using
        End Using
    End Sub

    <Theory>
    <InlineData(GetType(DownloadForm))>
    <InlineData(GetType(DownloadOfflineForm))>
    <InlineData(GetType(GetBinForm))>
    <InlineData(GetType(GetDataForm))>
    <InlineData(GetType(HelpForm))>
    <InlineData(GetType(UpdateForm))>
    Public Sub EachFormOpensWithItsResources(ByVal formType As Type)
        ' Each form is created directly rather than through a menu. Only forms that declare a
        ' private _ImageList1 field are checked for its two images; the rest only need an icon.
        Dim form As Form = CType(Activator.CreateInstance(formType), Form)
        form.Show()
        Assert.NotNull(form.Icon)
        Dim images = formType.GetField("_ImageList1", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        If images IsNot Nothing Then Assert.Equal(2, CType(images.GetValue(form), ImageList).Images.Count)
    End Sub

    <Fact>
    Public Sub OpenUARTOpensAndClosesThePortAndCleanBufClearsTheLog()
        Using board As New Board()
            ' OpenMain leaves the port open and the Port box disabled. The first MouseUp closes
            ' the port again and re-enables the box.
            Dim main As Main = OpenMain(board.Port)
            Assert.True(main.USART1.IsOpen)
            Assert.Contains("串口打开成功...", main.MainLog.Text)
            Assert.False(main.Port.Enabled)
            Raise(main.OpenUART, "MouseUp")
            Assert.False(main.USART1.IsOpen)
            Assert.Contains("串口关闭成功...", main.MainLog.Text)
            Assert.True(main.Port.Enabled)
            Raise(main.CleanBuf, "MouseUp")
            Assert.Equal("", main.MainLog.Text)
            ' CleanBuf has just emptied the log, so with no port name the whole log must be
            ' exactly the one prompt line.
            main.Port.Text = ""
            Raise(main.OpenUART, "MouseUp")
            Assert.Equal("请选择正确的串口号..." & vbCrLf, main.MainLog.Text)
        End Using
    End Sub

    <Fact>
    Public Sub TimerTakesTheFormBackWhenThePortClosesUnderIt()
        Using board As New Board()
            Dim main As Main = OpenMain(board.Port)
            ' The port is closed behind the form's back. Only the form's own polling can notice,
            ' so WaitFor waits for Port to become enabled again. Exactly one message box must have
            ' been shown.
            main.USART1.Close()
            Assert.True(WaitFor(Function() main.Port.Enabled))
            Assert.Contains("串口关闭成功...", main.MainLog.Text)
            Assert.Equal(1, Answers.Shown)
        End Using
    End Sub

    <Fact>
    Public Sub ADataLoopHoldsThePortAndTheWindow()
        Using board As New Board()
            Dim main As Main = OpenMain(board.Port)
            ' While a data loop is flagged as running, the OpenUART click must leave the port open
            ' and the first Close must keep the window. That is two refusals, each with a message
            ' box. The window closes only once the flag is cleared.
            GetDataThreadContinue = True
            Raise(main.OpenUART, "MouseUp")
            Assert.True(main.USART1.IsOpen)
            main.Close()
            Assert.False(main.IsDisposed)
            Assert.Equal(2, Answers.Shown)
            GetDataThreadContinue = False
            main.Close()
            Assert.True(main.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub BoardAnswersThroughSP37CommunicateAndKeepsItsStateAcrossReopening()
        Using board As New Board("--pressure 101.5")
            Dim main As Main = OpenMain(board.Port)
            Dim com As New SP37Communicate(main.USART1)
            Assert.False(com.SP37CheckGenuine())
            Assert.True(com.SP37SendCmd2Slave(SP37CmdMode.Switch_Download_Mode))
            Raise(main.OpenUART, "MouseUp")
            Raise(main.OpenUART, "MouseUp")
            Dim data(64) As Byte
            Dim count As UInt16
            Assert.True(com.SP37SendCmd2Slave(SP37CmdMode.GetPressureData, data, count))
            Assert.Equal(101.5, SP37ConverPressureToKpa(data))
        End Using
    End Sub

    <Fact>
    Public Sub ChipActionsStayBehindTheRefusedGenuineCheck()
        ' With GenuineStatus left false, all three buttons must stop before any chip step. No job
        ' form opens and no step line reaches the log.
        Using board As New Board()
            Dim main As Main = OpenMain(board.Port)
            Raise(main.Download, "MouseUp")
            Raise(main.Eraser, "MouseUp")
            Raise(main.GetDate, "MouseUp")
            Assert.False(GenuineStatus)
            Assert.False(Application.OpenForms.OfType(Of DownloadForm).Any() Or Application.OpenForms.OfType(Of GetDataForm).Any())
            Assert.DoesNotContain(">", main.MainLog.Text)
        End Using
    End Sub

    <Fact>
    Public Sub EraserErasesTheChip()
        Using board As New Board()
            Dim main As Main = OpenMain(board.Port)
            ' The row is first set to all ones and read back, so the erase below has something
            ' visible to clear.
            Assert.StartsWith("1111", ChipRow(main, "4000", New String("1"c, 64)))
            GenuineStatus = True
            Raise(main.Eraser, "MouseUp")
            Assert.All(StatusLines(main.MainLog), Sub(line) Assert.EndsWith("OK", line))
            ' An erase is exactly three steps, and every one ended OK.
            Assert.Equal(3, StatusLines(main.MainLog).Length)
            Assert.Equal(Zeros, ChipRow(main, "4000"))
        End Using
    End Sub

    <Fact>
    Public Sub LockLocksTheChipAfterItsConfirmations()
        Using board As New Board()
            Dim main As Main = OpenMain(board.Port)
            ' Prompts holding a sum such as "12+30=" get the result ("42"); every other prompt
            ' gets "SP37". This walks through all five confirmations.
            Answers.Answer = Function(prompt)
                                 Dim sum As Match = Regex.Match(prompt, "(\d+)\+(\d+)=")
                                 Return If(sum.Success, CStr(CInt(sum.Groups(1).Value) + CInt(sum.Groups(2).Value)), "SP37")
                             End Function
            GenuineStatus = True
            Raise(main.Lock, "MouseUp")
            Assert.Equal(5, Answers.Shown)
            Assert.Equal(3, StatusLines(main.MainLog).Length)
            Assert.Contains("锁定芯片", StatusLines(main.MainLog)(1))
            Assert.Null(ChipRow(main, "4000"))
            Raise(main.Eraser, "MouseUp")
            Assert.EndsWith("XXXXX", StatusLines(main.MainLog).Last())
        End Using
    End Sub

    <Fact>
    Public Sub DownloadProgramsTheFileWithIDTyrePositionAndCRC()
        Using board As New Board()
            Dim main As Main = OpenMain(board.Port)
            GenuineStatus = True
            Raise(main.Download, "MouseUp")
            Dim form As DownloadForm = Forms.DownloadForm
            form.PathTextBox.Text = DataFile("sample.hex")
            form.AnalysisFileButton.PerformClick()
            Assert.Equal(4, form.FileListView.Items.Count)
            ' The MouseDown on IDImgButton comes before typing; "1a2b" must be upper-cased when
            ' the box loses focus.
            Raise(form.IDImgButton, "MouseDown")
            form.IDTextBox.Text = "1a2b"
            Raise(form.IDTextBox, "Leave")
            Assert.Equal("1A2B", form.IDTextBox.Text)
            Raise(form.TirePosButton, "MouseDown")
            form.RFRadioButton.PerformClick()
            form.StartDownButton.PerformClick()
            ' The log ends with a line break, so its last line is empty. Skip(1) therefore reaches
            ' the asterisk line that closes the job.
            Assert.Equal("******************************", form.DownloadLog.Lines.Reverse().Skip(1).First())
            Assert.All(StatusLines(form.DownloadLog), Sub(line) Assert.EndsWith("OK", line))
            Assert.Contains(StatusLines(form.DownloadLog), Function(line) line.StartsWith("验证CRC"))
            ' ImageIndex 1 on each file row marks that row as sent.
            Assert.All(form.FileListView.Items.Cast(Of ListViewItem)(), Sub(row) Assert.Equal(1, row.ImageIndex))
            ' Row 57E0 must start with the ID bytes 1A 2B followed by 01 AA. Row 5760 must hold
            ' the CRC line built from the file. Row 4040, not in the file, must stay zero.
            Assert.Equal("1A2B01AA" & New String("0"c, 56), ChipRow(main, "57E0"))
            Assert.Equal(SP37FileToListView.FileCRCLineDataStr, ChipRow(main, "5760"))
            Assert.Equal(Zeros, ChipRow(main, "4040"))
        End Using
    End Sub

    <Fact>
    Public Sub DownloadOfflineMakesTheOfflineFileWithItsLimitCount()
        Using board As New Board()
            Dim main As Main = OpenMain(board.Port)
            GenuineStatus = True
            Raise(main.DownloadOffline, "MouseUp")
            Dim form As DownloadOfflineForm = Forms.DownloadOfflineForm
            form.GetLimitTimesLeftButton.PerformClick()
            Assert.Equal("无限制", form.LimitTimesLeftTextBox.Text)
            form.PathTextBox.Text = DataFile("sample.hex")
            form.AnalysisFileButton.PerformClick()
            Assert.Equal(4, form.FileListView.Items.Count)
            form.LimitTimesEnableCheckBox.Checked = True
            Raise(form.LimitTimesButton, "MouseDown")
            form.LimitTimesTextBox.Text = "5000"
            form.StartDownButton.PerformClick()
            Assert.All(StatusLines(form.DownloadLog), Sub(line) Assert.EndsWith("OK", line))
            Assert.Contains(StatusLines(form.DownloadLog), Function(line) line.StartsWith("脱机文件制作"))
            Assert.All(form.FileListView.Items.Cast(Of ListViewItem)(), Sub(row) Assert.Equal("已传输", row.Text))
            form.GetLimitTimesLeftButton.PerformClick()
            Assert.Equal("5000", form.LimitTimesLeftTextBox.Text)
        End Using
    End Sub

    <Fact>
    Public Sub LimitCountTakesOneTo600000Only()
        Dim form As DownloadOfflineForm = Forms.DownloadOfflineForm
        form.Show()
        ' The count box accepts 1 to 600000. Both 600001 and 0 are replaced by "1", each with one
        ' message box, which makes two in total.
        form.LimitTimesTextBox.Text = "600000"
        Assert.Equal("600000", form.LimitTimesTextBox.Text)
        form.LimitTimesTextBox.Text = "600001"
        Assert.Equal("1", form.LimitTimesTextBox.Text)
        form.LimitTimesTextBox.Text = "0"
        Assert.Equal("1", form.LimitTimesTextBox.Text)
        Assert.Equal(2, Answers.Shown)
    End Sub

    <Fact>
    Public Sub GetDataReadsTheSensorOnceInALoopAndOneChipRow()
        Using board As New Board("--pressure 230 --temperature -5.5 --acceleration 2 --voltage 3000")
            Dim main As Main = OpenMain(board.Port)
            ChipRow(main, "4000", "0102030405060708" & New String("0"c, 48))
            GenuineStatus = True
            Raise(main.GetDate, "MouseUp")
            Dim form As GetDataForm = Forms.GetDataForm
            form.GetDataButtun.PerformClick()
            Assert.Equal("230.0000kPa", form.PressureKpaLabel.Text)
            Assert.Equal("-05.500℃", form.TemperatureCLabel.Text)
            Assert.Equal("02.0000g", form.AccelerationGLabel.Text)
            Assert.Equal("3000.000mV", form.VoltageMvLabel.Text)

            ' The loop's worker changes the controls only on the form's own thread.
            Dim offThread As Integer = 0
            For Each control As Control In {form.ReceivedNumLabel, form.PressureKpaLabel, form.Log}
                ' Each handler counts changes raised off the form's thread. Any such change would
                ' leave offThread above zero at the check below.
                AddHandler control.TextChanged, Sub() If form.InvokeRequired Then offThread += 1
            Next
            AddHandler form.CleanBufButton.EnabledChanged, Sub() If form.InvokeRequired Then offThread += 1
            ' With the loop box ticked, the click starts the repeating worker. The wait lasts
            ' until at least eight reads have come back, and CleanBuf stays disabled while it
            ' runs.
            form.ReGetDataCheckBox.Checked = True
            form.GetDataButtun.PerformClick()
            Assert.True(WaitFor(Function() Val(form.ReceivedNumLabel.Text) >= 8))
            Assert.False(form.CleanBufButton.Enabled)
            form.GetDataButtun.PerformClick()
            ' While the stopped worker finishes its pass, closing is refused and a click starts no
            ' second worker.
            form.Close()
            Assert.False(form.IsDisposed)
            Assert.Equal(1, Answers.Shown)
            ' This third click comes while the stopped worker is still finishing, and must not
            ' start another loop. The log has to end with the stop line and the Switch_Normal_Mode
            ' status line, and must hold only one loop start line.
            form.GetDataButtun.PerformClick()
            Dim stopped As String = "结束..." & vbCrLf & New SP37Communicate(main.USART1).SP37ReturnStatusStr(SP37CmdMode.Switch_Normal_Mode, True) & vbCrLf
            Assert.True(WaitFor(Function() form.Log.Text.EndsWith(stopped)))
            Assert.Equal(1, form.Log.Lines.Count(Function(line) line = "循环获取数据..."))
            Assert.True(form.CleanBufButton.Enabled)
            Assert.Equal("0000", form.ErrorNumLabel.Text)
            Assert.Equal(0, offThread)

            ' Address 4013 lies inside the row at 4000, so the box is rewritten to 4000. The first
            ' eight bytes written earlier must show there.
            form.AddrTextBox.Text = "4013"
            form.GetBinLineDataButton.PerformClick()
            Assert.Equal("4000", form.AddrTextBox.Text)
            Assert.Equal("4000H:", form.Addr1Label.Text)
            Assert.Equal("01,02,03,04,05,06,07,08,", form.AddrVal1Label.Text)
            form.CleanBufButton.PerformClick()
            ' CleanBuf clears the received count and the row labels, not the chip.
            Assert.Equal("00000", form.ReceivedNumLabel.Text)
            Assert.Equal("00,00,00,00,00,00,00,00,", form.AddrVal1Label.Text)
        End Using
    End Sub

    <Fact>
    Public Sub GetBinReadsTheWholeChipAndSavesItAsBin()
        Using board As New Board()
            Dim main As Main = OpenMain(board.Port)
            ChipRow(main, "4020", "AB" & New String("0"c, 62))
            ChipRow(main, "57E0", New String("0"c, 62) & "CD")
            GenuineStatus = True
            Raise(main.GetDate, "MouseUp")
            Forms.GetDataForm.GetBinDataButton.PerformClick()
            Dim form As GetBinForm = Forms.GetBinForm
            form.AnalysisHexButton.PerformClick()
            ' Rows run from 4000 up to 5800, so there are 1800 hex bytes ÷ 32 = 192 rows of 32
            ' bytes.
            Assert.Equal(192, form.HexFileListView.Items.Count)
            Assert.All(form.HexFileListView.Items.Cast(Of ListViewItem)(), Sub(row) Assert.Equal("已读取", row.Text))
            Answers.FileName = Path.GetTempFileName() & ".bin"
            form.FilePathButton.PerformClick()
            Dim saved() As Byte = File.ReadAllBytes(Answers.FileName)
            ' The saved .bin has 16384 bytes of padding before the rows, so each byte's file
            ' offset equals its chip address. 0x4020 holds AB and 0x57FF holds CD, the last byte
            ' of row 57E0.
            Assert.Equal(16384 + 192 * 32, saved.Length)
            Assert.Equal(&HAB, CInt(saved(&H4020)))
            Assert.Equal(&HCD, CInt(saved(&H57FF)))
        End Using
    End Sub

    <Fact>
    Public Sub HelpOpensUpdateWhichReadsTheVersionAndUpdatesTheFirmware()
        Using board As New Board("--version V9.9")
            Dim main As Main = OpenMain(board.Port)
            Raise(main.Help, "MouseUp")
            Dim help As HelpForm = Forms.HelpForm
            Assert.True(help.Visible)
            GenuineStatus = True
            Raise(help.UpdateCodePicBox, "MouseUp")
            Dim form As UpdateForm = Forms.UpdateForm
            form.GetVersionButton.PerformClick()
            Assert.Equal("V9.9", form.VersionLabel.Text)
            ' The file is the update header copied in at the start. Every byte from offset 32 on
            ' gets the low byte of its own offset.
            Dim firmware(32 + 100 - 1) As Byte
            UPDATE_FILE_SYMBOL.CopyTo(firmware, 0)
            For i As Integer = 32 To firmware.Length - 1
                firmware(i) = CByte(i And &HFF)
            Next
            form.PathTextBox.Text = Path.GetTempFileName() & ".bin"
            File.WriteAllBytes(form.PathTextBox.Text, firmware)
            form.UpdateCodeButton.PerformClick()
            Assert.Contains(StatusLines(form.UpdateLog), Function(line) line.StartsWith("固件验证") And line.EndsWith("OK"))
            Assert.Contains("系统复位", StatusLines(form.UpdateLog).Last())
            ' A good update raises no message box; the log alone reports it.
            Assert.Equal(0, Answers.Shown)
        End Using
    End Sub

    <Fact>
    Public Sub UpdateRefusesAFileWithoutTheHeaderOrTooLarge()
        Dim form As UpdateForm = Forms.UpdateForm
        form.Show()
        form.PathTextBox.Text = Path.GetTempFileName() & ".bin"
        ' A file of 64 zero bytes lacks the header and is refused. The next file has the header
        ' but 40993 bytes, and is refused as too large. That is two message boxes in total, and no
        ' job ever starts, so the log stays empty.
        File.WriteAllBytes(form.PathTextBox.Text, New Byte(63) {})
        form.UpdateCodeButton.PerformClick()
        Dim large(40992) As Byte
        UPDATE_FILE_SYMBOL.CopyTo(large, 0)
        File.WriteAllBytes(form.PathTextBox.Text, large)
        form.UpdateCodeButton.PerformClick()
        Assert.Equal(2, Answers.Shown)
        Assert.Equal("", form.UpdateLog.Text)
    End Sub

    <Fact>
    Public Sub MyHomeHandsItsAddressToTheBrowser()
        ' Laid out as stubs/start.sh lays it out: Mono runs the address as the program http:/<host>.
        Dim links As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(Path.Combine(links, "http:"))
        Dim browser As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../stubs/browser"))
        Process.Start(New ProcessStartInfo("ln", "-s " & browser & " " & Path.Combine(links, "http:", "www.maker-home.example")) With {.UseShellExecute = False}).WaitForExit()
        Dim log As String = Path.GetTempFileName()
        Environment.SetEnvironmentVariable("PATH", links & ":" & Environment.GetEnvironmentVariable("PATH"))
        Environment.SetEnvironmentVariable("SP37_BROWSER_LOG", log)
        Dim main As Main = Forms.Main
        main.Show()
        Raise(main.MyHome, "Click")
        Assert.True(WaitFor(Function() File.ReadAllText(log) <> ""))
        Assert.Equal("http://www.maker-home.example" & vbLf, File.ReadAllText(log))
    End Sub
End Class
