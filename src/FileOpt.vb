' Helpers for picking, testing, appending to and searching text files; the search checks that the
' file exists first, then gathers every line that starts with a given prefix.
Imports System.IO
Module FileOpt

    Public Function FileOpen(ByVal filterName As String, ByVal OpenFileDialog As System.Windows.Forms.OpenFileDialog, ByRef selectFilename As String) As Boolean
        OpenFileDialog.InitialDirectory = ""
        OpenFileDialog.Filter = filterName
        ' On cancel, False is returned and selectFilename keeps its incoming value.
        If OpenFileDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            selectFilename = OpenFileDialog.FileName
            Return True
        End If
        Return False
    End Function

    Function FileCheckExist(ByVal path As String)
        If File.Exists(path) = False Then
            Return False
        End If
        Return True
    End Function

    Public Function FileWriteLine(ByVal path As String, ByVal lineStr As String) As Boolean
        Dim sw As StreamWriter

        ' True means append mode, and the file is created when missing; True is returned unless an
        ' exception is thrown.
        sw = New StreamWriter(path, True)
        sw.WriteLine(lineStr)
        sw.Close()
        Return True
    End Function

    Public Function FileSearch(ByVal path As String, ByVal searchStr As String, ByRef resultStr As String) As Boolean
        If FileCheckExist(path) = False Then
            MsgBoxInformation(path, "文件不存在")
            Return False
        End If
        Dim result As Boolean
        Dim line As String
        Dim linePrefix As String
        Dim sr As StreamReader

        result = False
        line = ""
        resultStr = ""
        sr = New StreamReader(path)
        While sr.Peek >= 0

            line = sr.ReadLine()
            ' Only the first Len(searchStr) characters are compared, so "AB" matches "ABCD" but
            ' not "A", and an empty searchStr matches every line.
            linePrefix = Mid(line, 1, Len(searchStr))
            If StrComp(linePrefix, searchStr) = 0 Then
                ' Hits accumulate in file order, each one ending in CRLF.
                resultStr = resultStr + line + vbCrLf
                result = True
            End If

        End While

        sr.Close()
        Return result
    End Function
End Module
