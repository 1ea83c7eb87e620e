''' <summary>
''' Help window that loads its images and sets up a programmer connection on Main.USART1 when it
''' loads. Mouse events swap the update button between its normal, hover and pressed images.
''' Releasing the button opens the update window only when SP37CheckGenuine passes. Two link labels
''' open web pages through MyHttp.
''' </summary>
Public Class HelpForm
    ' 自定义变量
    Private SP37Com As SP37Communicate

    Private Sub HelpForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = My.Resources.helpIco
        Me.ButtonImageInit()
        MyForm.FormInit(Me)

        ' 初始化烧录器通讯
        SP37Com = New SP37Communicate(Main.USART1)
    End Sub

    Private Function ButtonImageInit() As Boolean
        Me.PictureBox1.Image = My.Resources.point
        Me.PictureBox2.Image = My.Resources.point
        Me.PictureBox3.Image = My.Resources.point
        Me.PictureBox4.Image = My.Resources.point
        Me.PictureBox5.Image = My.Resources.point
        Me.PictureBox6.Image = My.Resources.point
        Me.PictureBox7.Image = My.Resources.infineon

        Me.UpdateCodePicBox.Image = My.Resources.update
        Return True
    End Function

    Private Sub Update_MouseUp(sender As Object, e As MouseEventArgs) Handles UpdateCodePicBox.MouseUp
        ' The pointer is still over the box after release, so the hover image comes back rather
        ' than the normal one.
        Me.UpdateCodePicBox.Image = My.Resources.updateHover
        ' SP37Com is created only in the Load handler, so this relies on the form having loaded
        ' first.
        If SP37Com.SP37CheckGenuine() = True Then
            UpdateForm.Show()
            ' Restores the window to normal size if it had been minimized earlier.
            UpdateForm.WindowState = FormWindowState.Normal
        End If
    End Sub

    Private Sub Update_MouseDown(sender As Object, e As MouseEventArgs) Handles UpdateCodePicBox.MouseDown
        Me.UpdateCodePicBox.Image = My.Resources.updateClick
    End Sub

    Private Sub Update_MouseLeave(sender As Object, e As EventArgs) Handles UpdateCodePicBox.MouseLeave
        ' Leaving the box always resets the button to its normal image.
        Me.UpdateCodePicBox.Image = My.Resources.update
    End Sub

    Private Sub Update_MouseMove(sender As Object, e As MouseEventArgs) Handles UpdateCodePicBox.MouseMove
        Me.UpdateCodePicBox.Image = My.Resources.updateHover
    End Sub

    'HTTP:
    ''' <summary>
    ''' 访问网址
    ''' </summary>
    Private Sub HelpLink_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles HelpLink.LinkClicked
        MyHttp.InterviewHttp("http://www.studio.example")
    End Sub

    ''' <summary>
    ''' 访问淘宝网址
    ''' </summary>
    Private Sub helpLink2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles helpLink2.LinkClicked
        MyHttp.InterviewHttp("http://shop.studio.example")
    End Sub
End Class
