' Appends one, two or three lines to a TextBox, ending each with CRLF, then scrolls to the caret;
' every overload returns True.
Imports System.Windows.Forms

Module MyTextBox
    Public Function TextBoxAddLine(ByVal textBox As TextBox, ByVal text As String) As Boolean
        textBox.AppendText(text)
        textBox.AppendText(vbCrLf)
        textBox.ScrollToCaret()
        Return True
    End Function

    ''' <summary>
    ''' Unlike the message box helpers, empty strings are not skipped here, so an empty argument
    ''' adds a blank line.
    ''' </summary>
    Public Function TextBoxAddLine(ByVal textBox As TextBox, ByVal text1 As String, ByVal text2 As String) As Boolean
        textBox.AppendText(text1)
        textBox.AppendText(vbCrLf)
        textBox.AppendText(text2)
        textBox.AppendText(vbCrLf)
        textBox.ScrollToCaret()
        Return True
    End Function

    Public Function TextBoxAddLine(ByVal textBox As TextBox, ByVal text1 As String, ByVal text2 As String, ByVal text3 As String) As Boolean
        textBox.AppendText(text1)
        textBox.AppendText(vbCrLf)
        textBox.AppendText(text2)
        textBox.AppendText(vbCrLf)
        textBox.AppendText(text3)
        textBox.AppendText(vbCrLf)
        ' The scroll runs once, after all the appends, so a single call covers every added line.
        textBox.ScrollToCaret()
        Return True
    End Function
End Module
