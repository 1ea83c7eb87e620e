<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UpdateForm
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
        Me.UpdateProgressBar = New System.Windows.Forms.ProgressBar()
        Me.UpdateLog = New System.Windows.Forms.TextBox()
        Me.UpdateCodeButton = New System.Windows.Forms.Button()
        Me.FilePathButton = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GetVersionButton = New System.Windows.Forms.Button()
        Me.VersionLabel = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.PathTextBox = New System.Windows.Forms.TextBox()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'UpdateProgressBar
        '
        Me.UpdateProgressBar.Location = New System.Drawing.Point(5, 96)
        Me.UpdateProgressBar.Name = "UpdateProgressBar"
        Me.UpdateProgressBar.Size = New System.Drawing.Size(215, 30)
        Me.UpdateProgressBar.Step = 1
        Me.UpdateProgressBar.TabIndex = 1
        '
        'UpdateLog
        '
        Me.UpdateLog.Font = New System.Drawing.Font("宋体", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.UpdateLog.Location = New System.Drawing.Point(5, 132)
        Me.UpdateLog.Multiline = True
        Me.UpdateLog.Name = "UpdateLog"
        Me.UpdateLog.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.UpdateLog.Size = New System.Drawing.Size(215, 218)
        Me.UpdateLog.TabIndex = 30
        '
        'UpdateCodeButton
        '
        Me.UpdateCodeButton.Location = New System.Drawing.Point(161, 60)
        Me.UpdateCodeButton.Name = "UpdateCodeButton"
        Me.UpdateCodeButton.Size = New System.Drawing.Size(59, 30)
        Me.UpdateCodeButton.TabIndex = 33
        Me.UpdateCodeButton.UseVisualStyleBackColor = True
        '
        'FilePathButton
        '
        Me.FilePathButton.Location = New System.Drawing.Point(129, 60)
        Me.FilePathButton.Name = "FilePathButton"
        Me.FilePathButton.Size = New System.Drawing.Size(32, 30)
        Me.FilePathButton.TabIndex = 47
        Me.FilePathButton.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GetVersionButton)
        Me.GroupBox1.Controls.Add(Me.VersionLabel)
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.WindowFrame
        Me.GroupBox1.Location = New System.Drawing.Point(5, 13)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(215, 41)
        Me.GroupBox1.TabIndex = 48
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "当前固件版本："
        '
        'GetVersionButton
        '
        Me.GetVersionButton.Location = New System.Drawing.Point(181, 9)
        Me.GetVersionButton.Name = "GetVersionButton"
        Me.GetVersionButton.Size = New System.Drawing.Size(32, 30)
        Me.GetVersionButton.TabIndex = 50
        Me.GetVersionButton.UseVisualStyleBackColor = True
        '
        'VersionLabel
        '
        Me.VersionLabel.AutoSize = True
        Me.VersionLabel.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.VersionLabel.ForeColor = System.Drawing.SystemColors.WindowFrame
        Me.VersionLabel.Location = New System.Drawing.Point(31, 20)
        Me.VersionLabel.Name = "VersionLabel"
        Me.VersionLabel.Size = New System.Drawing.Size(119, 12)
        Me.VersionLabel.TabIndex = 49
        Me.VersionLabel.Text = "???? ???? ???? ????"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'PathTextBox
        '
        Me.PathTextBox.Font = New System.Drawing.Font("宋体", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.PathTextBox.Location = New System.Drawing.Point(5, 60)
        Me.PathTextBox.Multiline = True
        Me.PathTextBox.Name = "PathTextBox"
        Me.PathTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PathTextBox.Size = New System.Drawing.Size(123, 30)
        Me.PathTextBox.TabIndex = 49
        Me.PathTextBox.Text = "请选择固件文档..."
        '
        'UpdateForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(226, 362)
        Me.Controls.Add(Me.PathTextBox)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.FilePathButton)
        Me.Controls.Add(Me.UpdateCodeButton)
        Me.Controls.Add(Me.UpdateLog)
        Me.Controls.Add(Me.UpdateProgressBar)
        Me.Name = "UpdateForm"
        Me.Text = "Update"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents UpdateProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents UpdateLog As System.Windows.Forms.TextBox
    Friend WithEvents UpdateCodeButton As System.Windows.Forms.Button
    Friend WithEvents FilePathButton As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GetVersionButton As System.Windows.Forms.Button
    Friend WithEvents VersionLabel As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents PathTextBox As System.Windows.Forms.TextBox
End Class
