' Keeps a checked/unchecked flag and shows it on a PictureBox passed in by the caller, swapping
' between two resource images. The box is not stored, so every call that changes the state must be
' given the box to repaint.
Imports System.Windows.Forms

Public Class MyCheckBox
    Dim status As Boolean = False
    Public Sub New(ByVal newStatus As Boolean, ByVal picbox As PictureBox)
        SetStatus(newStatus, picbox)
    End Sub

    Public Sub SetStatus(ByVal newStatus As Boolean, ByVal picbox As PictureBox)
        If newStatus Then
            status = True
            picbox.Image = My.Resources.checkboxOn
        Else
            status = False
            picbox.Image = My.Resources.checkboxOff
        End If
    End Sub

    Public Function GetStatus() As Boolean
        Return status
    End Function

    ''' <summary>
    ''' Toggles through SetStatus so the image and the flag change together.
    ''' </summary>
    Public Sub ChangeStatus(ByVal picbox As PictureBox)
        If GetStatus() = False Then
            SetStatus(True, picbox)
        Else
            SetStatus(False, picbox)
        End If
    End Sub

End Class
