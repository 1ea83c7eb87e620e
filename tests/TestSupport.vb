Imports System.Diagnostics
Imports System.IO
Imports System.Reflection

' The forms, their default instances and the dialog answers belong to one thread at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The board stand-in behind socat on a fresh pseudo-terminal, linked where Mono's port list looks.
''' The test host runs with the modem-line shim preloaded (the README's test command).
''' </summary>
Public Class Board
    Implements IDisposable
    Private Shared Count As Integer
    Private ReadOnly Socat As Process
    Public ReadOnly Port As String

    Public Sub New(Optional ByVal options As String = "")
        Count += 1
        Port = "/dev/ttySP37T" & Process.GetCurrentProcess().Id & "x" & Count
        Dim standIn As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "BoardStandIn.exe")
        Socat = Process.Start(New ProcessStartInfo("socat", "PTY,link=" & Port & ",raw,echo=0 EXEC:""mono " & standIn & " " & options & """") With {.UseShellExecute = False})
        While Not File.Exists(Port)
            Threading.Thread.Sleep(50)
        End While
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not Socat.HasExited Then Socat.Kill()
        Socat.WaitForExit()
        File.Delete(Port)
    End Sub
End Class

''' <summary>
''' Answers the dialogs the program opens while a test runs: fills an input box from Answer (given the
''' box's prompt), a file dialog's name box with FileName, and presses the accept button.
''' </summary>
Public Class Dialogs
    Implements IDisposable
    Private WithEvents Ticker As New Timer With {.Interval = 50}
    Public Answer As Func(Of String, String) = Function(prompt) ""
    Public FileName As String = ""
    Public Shown As Integer

    Public Sub New()
        Ticker.Start()
    End Sub

    Private Sub Ticker_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Ticker.Tick
        For Each form As Form In New ArrayList(Application.OpenForms)
            If form.GetType().Assembly Is GetType(Main).Assembly OrElse form.AcceptButton Is Nothing Then Continue For
            Dim prompt As String = ""
            For Each control As Control In form.Controls
                If TypeOf control Is Label Then prompt &= control.Text
            Next
            For Each control As Control In form.Controls
                If TypeOf control Is TextBox Then control.Text = Answer(prompt)
                If TypeOf control Is ComboBox AndAlso CType(control, ComboBox).DropDownStyle = ComboBoxStyle.DropDown Then control.Text = FileName
            Next
            Shown += 1
            CType(form.AcceptButton, Button).PerformClick()
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ticker.Dispose()
    End Sub
End Class

Public Module UI
    Friend ReadOnly Property Forms As SP37ProgramV4._0.My.MyProject.MyForms
        Get
            Return SP37ProgramV4._0.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>
    ''' Raises a control's event as the user's action would, through its protected On method.
    ''' </summary>
    Public Sub Raise(ByVal control As Control, ByVal eventName As String, Optional ByVal e As EventArgs = Nothing)
        If e Is Nothing Then e = If(eventName.StartsWith("Mouse") AndAlso eventName <> "MouseLeave", New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0), EventArgs.Empty)
        control.GetType().GetMethod("On" & eventName, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {e})
    End Sub

    ''' <summary>
    ''' Runs the message loop until the condition holds or the time is up.
    ''' </summary>
    Public Function WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal milliseconds As Integer = 10000) As Boolean
        Dim watch As Stopwatch = Stopwatch.StartNew()
        While Not condition()
            If watch.ElapsedMilliseconds > milliseconds Then Return False
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        Return True
    End Function

    ''' <summary>
    ''' Shows Main on the given port and opens it with OpenUART, as the user does.
    ''' </summary>
    Public Function OpenMain(ByVal port As String) As Main
        Dim main As Main = Forms.Main
        main.Show()
        main.Port.Text = port
        Raise(main.OpenUART, "MouseUp")
        Return main
    End Function

    ''' <summary>
    ''' Writes (when data is given) and reads back one chip row through the program's own commands.
    ''' </summary>
    Public Function ChipRow(ByVal main As Main, ByVal address As String, Optional ByVal data As String = Nothing) As String
        Dim com As New SP37Communicate(main.USART1)
        Dim row(64) As Byte
        Dim count As UInt16
        com.SP37SendCmd2Slave(SP37CmdMode.Switch_Download_Mode)
        If data IsNot Nothing Then com.SP37WriteLineData2Slave(SP37CmdMode.Download_Line_Data, address, data, main.MainLog)
        If Not com.SP37ReadLineDataFromSlave(SP37CmdMode.GetBinLineData, address, row, count, main.MainLog) Then Return Nothing
        Return Line32BytesDataChangeToStr(row)
    End Function

    Public Sub CloseAll()
        GetDataThreadContinue = False
        For Each form As Form In New ArrayList(Application.OpenForms)
            form.Dispose()
        Next
    End Sub

    Public Function DataFile(ByVal name As String) As String
        Return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data", name)
    End Function
End Module
