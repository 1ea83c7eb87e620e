''' <summary>
''' Gates an irreversible chip lock behind several checks, returning True only if every step passes.
''' First come three question dialogs, where Cancel aborts. Next, two random integers from 0 to 10
''' are shown and their sum must be typed: "3+7=" needs 10, and empty input counts as 0. Finally, a
''' fixed password must be entered.
''' </summary>
Module WarnLock
    Function SP37WarnLock() As Boolean
        If MyMsgBox.MsgBoxQuestion("注意：", "芯片锁定后将无法 解锁, ", "此过程不可逆") = MsgBoxResult.Cancel Then
            Return False
        End If

        If MyMsgBox.MsgBoxQuestion("芯片将被彻底保护,", "无法再次进行读写操作,", "也将无法进行再次烧录") = MsgBoxResult.Cancel Then
            Return False
        End If

        If MyMsgBox.MsgBoxQuestion("对于锁定的芯片,本烧录软件也会失效,", "是否继续?") = MsgBoxResult.Cancel Then
            Return False
        End If

        '验证码
        Dim input1, input2, codeString As String
        Dim verificCodeA As UInt16
        Dim verificCodeB As UInt16

        Randomize()
        verificCodeA = (Rnd()) * 10
        verificCodeB = (Rnd()) * 10
        codeString = verificCodeA.ToString + "+" + verificCodeB.ToString + "="
        input1 = InputBox("输入正确验证码才能继续 " & vbCrLf & vbCrLf & vbCrLf & codeString, "重要警告!!!")
        If Val(input1) <> verificCodeA + verificCodeB Then
            MyMsgBox.MsgBoxInformation("验证码错误！")
            Return False
        End If
        '按键密码
        Dim Pass1 As String = "SP37"
        input2 = InputBox("请通过 阿里旺旺 向软件开发者索取密码: " & vbCrLf & vbCrLf & vbCrLf & "请输入密码:", "重要警告!!!")
        If StrComp(Pass1, input2) <> 0 Then
            MyMsgBox.MsgBoxInformation("密码输入错误！")
            Return False
        End If

        Return True
    End Function
End Module
