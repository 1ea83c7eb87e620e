' Builds modal message boxes from two to five text arguments, or one, and returns the button the
' user pressed. Every overload passes its arguments through strAddLine in order, so each non-empty
' argument becomes one CRLF-terminated line. The information overloads show only an OK button
' under a fixed caption. The question overloads add Cancel under a warning caption, so callers
' should compare the result with MsgBoxResult.Ok.
Imports VB = Microsoft.VisualBasic

Module MyMsgBox
    Public Function MsgBoxInformation(ByVal str1 As String) As VB.MsgBoxResult
        Dim str As String = ""
        str = str + strAddLine(str1)
        Return MsgBox(str, VB.MsgBoxStyle.Information, "提示")
    End Function
    Public Function MsgBoxInformation(ByVal str1 As String, ByVal str2 As String) As VB.MsgBoxResult
        Dim str As String = ""
        str = str + strAddLine(str1)
        str = str + strAddLine(str2)
        Return MsgBox(str, VB.MsgBoxStyle.Information, "提示")
    End Function
    Public Function MsgBoxInformation(ByVal str1 As String, ByVal str2 As String, ByVal str3 As String) As VB.MsgBoxResult
        Dim str As String = ""
        str = str + strAddLine(str1)
        str = str + strAddLine(str2)
        str = str + strAddLine(str3)
        Return MsgBox(str, VB.MsgBoxStyle.Information, "提示")
    End Function
    Public Function MsgBoxInformation(ByVal str1 As String, ByVal str2 As String, ByVal str3 As String, ByVal str4 As String) As VB.MsgBoxResult
        Dim str As String = ""
        str = str + strAddLine(str1)
        str = str + strAddLine(str2)
        str = str + strAddLine(str3)
        str = str + strAddLine(str4)
        Return MsgBox(str, VB.MsgBoxStyle.Information, "提示")
    End Function
    Public Function MsgBoxInformation(ByVal str1 As String, ByVal str2 As String, ByVal str3 As String, ByVal str4 As String, ByVal str5 As String) As VB.MsgBoxResult
        Dim str As String = ""
        str = str + strAddLine(str1)
        str = str + strAddLine(str2)
        str = str + strAddLine(str3)
        str = str + strAddLine(str4)
        str = str + strAddLine(str5)
        Return MsgBox(str, VB.MsgBoxStyle.Information, "提示")
    End Function
    Public Function MsgBoxQuestion(ByVal str1 As String, ByVal str2 As String) As VB.MsgBoxResult
        Dim str As String = ""
        str = str + strAddLine(str1)
        str = str + strAddLine(str2)
        ' OkCancel and Information are ORed so that both the button set and the icon are applied.
        Return MsgBox(str, VB.MsgBoxStyle.OkCancel Or VB.MsgBoxStyle.Information, "重要警告！！！")
    End Function
    Public Function MsgBoxQuestion(ByVal str1 As String, ByVal str2 As String, ByVal str3 As String) As VB.MsgBoxResult
        Dim str As String = ""
        str = str + strAddLine(str1)
        str = str + strAddLine(str2)
        str = str + strAddLine(str3)
        Return MsgBox(str, VB.MsgBoxStyle.OkCancel Or VB.MsgBoxStyle.Information, "重要警告！！！")
    End Function
    ''' <summary>
    ''' Empty arguments are dropped instead of making blank lines, so ("a", "", "b") shows "a" and
    ''' "b" on consecutive lines. Nothing is also dropped, because VB compares it equal to "". The
    ''' last kept line still ends with CRLF.
    ''' </summary>
    Private Function strAddLine(ByVal str As String) As String
        If str <> "" Then
            Return str + vbCrLf
        End If
        Return ""
    End Function
End Module
