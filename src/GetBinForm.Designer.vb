<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GetBinForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GetBinForm))
        Me.GetBinLog = New System.Windows.Forms.TextBox()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.CleanBufButton = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GetBinProgressBar = New System.Windows.Forms.ProgressBar()
        Me.AnalysisHexButton = New System.Windows.Forms.Button()
        Me.FilePathButton = New System.Windows.Forms.Button()
        Me.HexFileListView = New System.Windows.Forms.ListView()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GetBinLog
        '
        Me.GetBinLog.Location = New System.Drawing.Point(541, 12)
        Me.GetBinLog.Multiline = True
        Me.GetBinLog.Name = "GetBinLog"
        Me.GetBinLog.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.GetBinLog.Size = New System.Drawing.Size(232, 453)
        Me.GetBinLog.TabIndex = 47
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.Tag = "0"
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "errorIco.png")
        Me.ImageList1.Images.SetKeyName(1, "rightIco.png")
        '
        'CleanBufButton
        '
        Me.CleanBufButton.Location = New System.Drawing.Point(540, 471)
        Me.CleanBufButton.Name = "CleanBufButton"
        Me.CleanBufButton.Size = New System.Drawing.Size(233, 45)
        Me.CleanBufButton.TabIndex = 61
        Me.CleanBufButton.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.GetBinProgressBar)
        Me.GroupBox2.Controls.Add(Me.AnalysisHexButton)
        Me.GroupBox2.Controls.Add(Me.FilePathButton)
        Me.GroupBox2.Controls.Add(Me.HexFileListView)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(532, 510)
        Me.GroupBox2.TabIndex = 64
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "获取整个FALSH"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(493, 3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 12)
        Me.Label2.TabIndex = 84
        Me.Label2.Text = "保存"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(447, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 12)
        Me.Label1.TabIndex = 83
        Me.Label1.Text = "刷新"
        '
        'GetBinProgressBar
        '
        Me.GetBinProgressBar.BackColor = System.Drawing.SystemColors.Highlight
        Me.GetBinProgressBar.Location = New System.Drawing.Point(6, 20)
        Me.GetBinProgressBar.Name = "GetBinProgressBar"
        Me.GetBinProgressBar.Size = New System.Drawing.Size(429, 31)
        Me.GetBinProgressBar.Step = 1
        Me.GetBinProgressBar.TabIndex = 58
        Me.GetBinProgressBar.Tag = ""
        '
        'AnalysisHexButton
        '
        Me.AnalysisHexButton.Location = New System.Drawing.Point(441, 20)
        Me.AnalysisHexButton.Name = "AnalysisHexButton"
        Me.AnalysisHexButton.Size = New System.Drawing.Size(40, 31)
        Me.AnalysisHexButton.TabIndex = 57
        Me.AnalysisHexButton.UseVisualStyleBackColor = True
        '
        'FilePathButton
        '
        Me.FilePathButton.Location = New System.Drawing.Point(487, 20)
        Me.FilePathButton.Name = "FilePathButton"
        Me.FilePathButton.Size = New System.Drawing.Size(40, 31)
        Me.FilePathButton.TabIndex = 56
        Me.FilePathButton.UseVisualStyleBackColor = True
        '
        'HexFileListView
        '
        Me.HexFileListView.Alignment = System.Windows.Forms.ListViewAlignment.[Default]
        Me.HexFileListView.Location = New System.Drawing.Point(6, 55)
        Me.HexFileListView.Name = "HexFileListView"
        Me.HexFileListView.Size = New System.Drawing.Size(520, 450)
        Me.HexFileListView.TabIndex = 55
        Me.HexFileListView.UseCompatibleStateImageBehavior = False
        '
        'GetBinForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(774, 522)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.CleanBufButton)
        Me.Controls.Add(Me.GetBinLog)
        Me.Name = "GetBinForm"
        Me.Text = "GetBin"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GetBinLog As System.Windows.Forms.TextBox
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents CleanBufButton As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GetBinProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents AnalysisHexButton As System.Windows.Forms.Button
    Friend WithEvents FilePathButton As System.Windows.Forms.Button
    Friend WithEvents HexFileListView As System.Windows.Forms.ListView
End Class
