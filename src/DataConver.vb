' Converts between hex text and numbers or bytes, with str2hexNoCal parsing the digits that the
' 32-byte line routines use to turn lines into strings and back.
Option Explicit On
Option Strict Off

Module DataConver

    Public Function str2hexNoCal(ByVal str As String) As UInt32

        Dim i As UInt16
        Dim temp As UInt16
        Dim hex32 As UInt32
        hex32 = 0

        For i = 1 To str.Length

            temp = Val("&h" & Mid(str, i, 1))
            ' Each digit shifts the total one hex place left, so "1A" gives 1*16+10 = 26.
            hex32 = hex32 * 16
            hex32 = hex32 + temp

        Next

        Return hex32

    End Function

    Public Sub BoolReversal(ByRef changeBool As Boolean)
        If changeBool = False Then
            changeBool = True
        Else
            changeBool = False
        End If
    End Sub

    '将32 byte数据每个byte转换成string，返回string
    Public Function Line32BytesDataChangeToStr(ByVal data() As Byte) As String

        Dim str As String = ""
        Dim i As UInt16

        For i = 0 To 31
            ' X2 gives two uppercase digits per byte, so 32 bytes always make 64 characters.
            str = str & Format(data(i), "X2")
        Next
        Line32BytesDataChangeToStr = str

    End Function
    '将string数据每2个字符转换成byte放入缓冲区
    Public Sub StrChangeToLine32BytesData(ByVal lineDataStr As String, ByRef lineData() As Byte)
        Dim i As UInt16
        For i = 0 To 31
            lineData(i) = str2hexNoCal(Mid(lineDataStr, 1 + 2 * i, 2))
        Next
    End Sub

End Module
