<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Main
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Help = New System.Windows.Forms.PictureBox()
        Me.DownloadOffline = New System.Windows.Forms.PictureBox()
        Me.Lock = New System.Windows.Forms.PictureBox()
        Me.Eraser = New System.Windows.Forms.PictureBox()
        Me.GetDate = New System.Windows.Forms.PictureBox()
        Me.Download = New System.Windows.Forms.PictureBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.OpenUART = New System.Windows.Forms.PictureBox()
        Me.Port = New System.Windows.Forms.ComboBox()
        Me.CleanBuf = New System.Windows.Forms.PictureBox()
        Me.MainLog = New System.Windows.Forms.TextBox()
        Me.PrivotecLogo = New System.Windows.Forms.PictureBox()
        Me.Buy = New System.Windows.Forms.PictureBox()
        Me.MyHome = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.USART1 = New System.IO.Ports.SerialPort(Me.components)
        Me.TimerForUSART = New System.Windows.Forms.Timer(Me.components)
        CType(Me.Help, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DownloadOffline, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Lock, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Eraser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GetDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Download, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.OpenUART, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CleanBuf, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PrivotecLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Buy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MyHome, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("宋体", 9.75!)
        Me.Label8.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label8.Location = New System.Drawing.Point(183, 184)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(33, 13)
        Me.Label8.TabIndex = 45
        Me.Label8.Text = "帮助"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("宋体", 9.75!)
        Me.Label9.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label9.Location = New System.Drawing.Point(94, 184)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(59, 13)
        Me.Label9.TabIndex = 44
        Me.Label9.Text = "锁定芯片"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("宋体", 9.75!)
        Me.Label10.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label10.Location = New System.Drawing.Point(18, 184)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(59, 13)
        Me.Label10.TabIndex = 43
        Me.Label10.Text = "脱机烧录"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("宋体", 9.75!)
        Me.Label7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label7.Location = New System.Drawing.Point(171, 85)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(59, 13)
        Me.Label7.TabIndex = 42
        Me.Label7.Text = "擦除芯片"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("宋体", 9.75!)
        Me.Label6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label6.Location = New System.Drawing.Point(94, 85)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(59, 13)
        Me.Label6.TabIndex = 41
        Me.Label6.Text = "查看数据"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("宋体", 9.75!)
        Me.Label5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label5.Location = New System.Drawing.Point(31, 85)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(33, 13)
        Me.Label5.TabIndex = 40
        Me.Label5.Text = "烧录"
        '
        'Help
        '
        Me.Help.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Help.Location = New System.Drawing.Point(164, 111)
        Me.Help.Name = "Help"
        Me.Help.Size = New System.Drawing.Size(70, 70)
        Me.Help.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Help.TabIndex = 39
        Me.Help.TabStop = False
        '
        'DownloadOffline
        '
        Me.DownloadOffline.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DownloadOffline.Location = New System.Drawing.Point(12, 111)
        Me.DownloadOffline.Name = "DownloadOffline"
        Me.DownloadOffline.Size = New System.Drawing.Size(70, 70)
        Me.DownloadOffline.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.DownloadOffline.TabIndex = 38
        Me.DownloadOffline.TabStop = False
        '
        'Lock
        '
        Me.Lock.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Lock.Location = New System.Drawing.Point(88, 111)
        Me.Lock.Name = "Lock"
        Me.Lock.Size = New System.Drawing.Size(70, 70)
        Me.Lock.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Lock.TabIndex = 37
        Me.Lock.TabStop = False
        '
        'Eraser
        '
        Me.Eraser.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Eraser.Location = New System.Drawing.Point(164, 12)
        Me.Eraser.Name = "Eraser"
        Me.Eraser.Size = New System.Drawing.Size(70, 70)
        Me.Eraser.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Eraser.TabIndex = 36
        Me.Eraser.TabStop = False
        '
        'GetDate
        '
        Me.GetDate.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.GetDate.Location = New System.Drawing.Point(88, 12)
        Me.GetDate.Name = "GetDate"
        Me.GetDate.Size = New System.Drawing.Size(70, 70)
        Me.GetDate.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.GetDate.TabIndex = 35
        Me.GetDate.TabStop = False
        '
        'Download
        '
        Me.Download.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Download.Location = New System.Drawing.Point(12, 12)
        Me.Download.Name = "Download"
        Me.Download.Size = New System.Drawing.Size(70, 70)
        Me.Download.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Download.TabIndex = 26
        Me.Download.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("宋体", 8.25!)
        Me.Label3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label3.Location = New System.Drawing.Point(203, 403)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(27, 11)
        Me.Label3.TabIndex = 33
        Me.Label3.Text = "淘宝"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 8.25!)
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(5, 403)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(71, 11)
        Me.Label1.TabIndex = 31
        Me.Label1.Text = "示例电子科技"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.OpenUART)
        Me.GroupBox1.Controls.Add(Me.Port)
        Me.GroupBox1.Controls.Add(Me.CleanBuf)
        Me.GroupBox1.Controls.Add(Me.MainLog)
        Me.GroupBox1.Location = New System.Drawing.Point(-4, 211)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(255, 148)
        Me.GroupBox1.TabIndex = 29
        Me.GroupBox1.TabStop = False
        '
        'OpenUART
        '
        Me.OpenUART.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OpenUART.Location = New System.Drawing.Point(6, 46)
        Me.OpenUART.Name = "OpenUART"
        Me.OpenUART.Size = New System.Drawing.Size(104, 46)
        Me.OpenUART.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.OpenUART.TabIndex = 3
        Me.OpenUART.TabStop = False
        '
        'Port
        '
        Me.Port.Font = New System.Drawing.Font("宋体", 12.0!)
        Me.Port.FormattingEnabled = True
        Me.Port.Location = New System.Drawing.Point(10, 16)
        Me.Port.Name = "Port"
        Me.Port.Size = New System.Drawing.Size(99, 24)
        Me.Port.TabIndex = 0
        '
        'CleanBuf
        '
        Me.CleanBuf.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CleanBuf.Location = New System.Drawing.Point(6, 94)
        Me.CleanBuf.Name = "CleanBuf"
        Me.CleanBuf.Size = New System.Drawing.Size(104, 46)
        Me.CleanBuf.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.CleanBuf.TabIndex = 4
        Me.CleanBuf.TabStop = False
        '
        'MainLog
        '
        Me.MainLog.Location = New System.Drawing.Point(116, 16)
        Me.MainLog.Multiline = True
        Me.MainLog.Name = "MainLog"
        Me.MainLog.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.MainLog.Size = New System.Drawing.Size(134, 124)
        Me.MainLog.TabIndex = 2
        '
        'PrivotecLogo
        '
        Me.PrivotecLogo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.PrivotecLogo.Location = New System.Drawing.Point(21, 365)
        Me.PrivotecLogo.Name = "PrivotecLogo"
        Me.PrivotecLogo.Size = New System.Drawing.Size(41, 35)
        Me.PrivotecLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PrivotecLogo.TabIndex = 28
        Me.PrivotecLogo.TabStop = False
        '
        'Buy
        '
        Me.Buy.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Buy.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Buy.Location = New System.Drawing.Point(198, 365)
        Me.Buy.Name = "Buy"
        Me.Buy.Size = New System.Drawing.Size(35, 35)
        Me.Buy.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Buy.TabIndex = 27
        Me.Buy.TabStop = False
        '
        'MyHome
        '
        Me.MyHome.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MyHome.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.MyHome.Location = New System.Drawing.Point(112, 365)
        Me.MyHome.Name = "MyHome"
        Me.MyHome.Size = New System.Drawing.Size(35, 35)
        Me.MyHome.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.MyHome.TabIndex = 25
        Me.MyHome.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("宋体", 8.25!)
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(116, 403)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(27, 11)
        Me.Label2.TabIndex = 32
        Me.Label2.Text = "官网"
        '
        'USART1
        '
        '
        'TimerForUSART
        '
        '
        'Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(246, 422)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Help)
        Me.Controls.Add(Me.DownloadOffline)
        Me.Controls.Add(Me.Lock)
        Me.Controls.Add(Me.Eraser)
        Me.Controls.Add(Me.GetDate)
        Me.Controls.Add(Me.Download)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.PrivotecLogo)
        Me.Controls.Add(Me.Buy)
        Me.Controls.Add(Me.MyHome)
        Me.Controls.Add(Me.Label2)
        Me.Name = "Main"
        Me.Text = "SP37 Program V4.0"
        CType(Me.Help, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DownloadOffline, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Lock, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Eraser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GetDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Download, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.OpenUART, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CleanBuf, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PrivotecLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Buy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MyHome, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Help As System.Windows.Forms.PictureBox
    Friend WithEvents DownloadOffline As System.Windows.Forms.PictureBox
    Friend WithEvents Lock As System.Windows.Forms.PictureBox
    Friend WithEvents Eraser As System.Windows.Forms.PictureBox
    Friend WithEvents GetDate As System.Windows.Forms.PictureBox
    Friend WithEvents Download As System.Windows.Forms.PictureBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents OpenUART As System.Windows.Forms.PictureBox
    Friend WithEvents Port As System.Windows.Forms.ComboBox
    Friend WithEvents CleanBuf As System.Windows.Forms.PictureBox
    Friend WithEvents MainLog As System.Windows.Forms.TextBox
    Friend WithEvents PrivotecLogo As System.Windows.Forms.PictureBox
    Friend WithEvents Buy As System.Windows.Forms.PictureBox
    Friend WithEvents MyHome As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents USART1 As System.IO.Ports.SerialPort
    Friend WithEvents TimerForUSART As System.Windows.Forms.Timer

End Class
