' Wraps System.IO.Ports.SerialPort for the app: it lists ports into a combo box, opens the port
' named in Main.Port with fixed 115200 8N1 settings, closes it, and does a send-then-read-one-line
' exchange. Failures are reported as text instead of being thrown, either logged to a TextBox or
' returned as the exception message. An empty return string from the exchange functions means
' success.
Imports System.IO.Ports

Module Usart

    Public Const SerialPortIsClose As String = "端口被关闭。"
    Public Const SerialPortIsOverTime As String = "操作已超时。"

    ''' <summary>
    ''' When no port exists, adds a placeholder entry and returns False, so the list is never left
    ''' empty.
    ''' </summary>
    Public Function SerialPortSearchAndAdd2List(ByVal combobox As ComboBox) As Boolean
        combobox.Items.Clear()  'clear combobox

        Dim ports As String() = SerialPort.GetPortNames
        Dim port As String
        If ports.Count = 0 Then
            combobox.Items.Add("未搜索到串口...")
            Return False
        Else
            For Each port In ports
                combobox.Items.Add(port)
            Next
            Return True
        End If
    End Function

    Public Function SerialPort_Open(ByVal SerialPort As IO.Ports.SerialPort, ByVal Log As TextBox) As Boolean
        ' An empty port selection aborts before any port property is touched.
        If Main.Port.Text = "" Then
            MyTextBox.TextBoxAddLine(Log, "请选择正确的串口号...")
            Return False
        End If

        SerialPort.PortName = Main.Port.Text     'port
        SerialPort.BaudRate = 115200                        'BaudRate
        SerialPort.DataBits = 8                             'DataBits 
        SerialPort.StopBits = System.IO.Ports.StopBits.One  'StopBits
        SerialPort.Parity = System.IO.Ports.Parity.None     'Parity
        SerialPort.ReadBufferSize = 4096                    '串口读取缓冲池大小
        ' ReadLine in the exchange functions waits at most 1000 ms before a TimeoutException,
        ' whose message is then returned.
        SerialPort.ReadTimeout = 1000                       '读取超时设定
        SerialPort.WriteTimeout = 1000                      '书写超时设定

        '打开串口
        Dim retFunc As Boolean = False
        Try
            SerialPort.Open()
            If SerialPort.IsOpen = True Then
                retFunc = True
                MyTextBox.TextBoxAddLine(Log, "串口打开成功...")
            End If
        Catch ex As Exception   '出现错误
            retFunc = False
            MyTextBox.TextBoxAddLine(Log, ex.Message)
        End Try

        Return retFunc
    End Function

    Public Function SerialPort_Close(ByVal SerialPort As IO.Ports.SerialPort, ByVal Log As TextBox) As Boolean
        Dim retFunc As Boolean = False

        Try
            SerialPort.Close()  '关闭串口
            MyTextBox.TextBoxAddLine(Log, "串口关闭成功...")
            retFunc = True
        Catch ex As Exception
            MyTextBox.TextBoxAddLine(Log, ex.Message)
            retFunc = False
        End Try

        Return retFunc
    End Function

    '发送串口命令
    Public Function SerialPortWriteAndWaitAskLine(ByVal SerialPort As IO.Ports.SerialPort, ByVal writeStr As String, ByRef readStr As String) As String
        Try
            SerialPort.DiscardInBuffer()   'clear buffer
            SerialPort.WriteLine(writeStr)   'send data
        Catch err As Exception
            Return err.Message
        End Try

        Try
            readStr = SerialPort.ReadLine()   'get data
        Catch err As Exception
            Return err.Message
        End Try

        Return ""
    End Function

    ''' <summary>
    ''' The byte variant sends the first count bytes raw with no newline appended, but it still
    ''' expects a newline-terminated reply.
    ''' </summary>
    Public Function SerialPortWriteAndWaitAskLine(ByVal SerialPort As IO.Ports.SerialPort, ByVal writeData() As Byte, ByVal count As UInt16, ByRef readStr As String) As String
        Try
            SerialPort.DiscardInBuffer()   'clear buffer
            SerialPort.Write(writeData, 0, count)   'send data
        Catch err As Exception
            Return err.Message
        End Try

        Try
            readStr = SerialPort.ReadLine()   'get data
        Catch err As Exception
            Return err.Message
        End Try

        Return ""
    End Function

End Module
