' Sets or resets a ProgressBar and repaints it at once with Update.
Imports System.Windows.Forms

Module MyProgressBar
    Public Sub ProgressBarSet(ByVal progressBar As ProgressBar, ByVal persent As Int32)
        ' Clamps into Minimum..Maximum first, so that with 0..100, 150 becomes 100 and -5 becomes
        ' 0.
        persent = IIf(persent > progressBar.Maximum, progressBar.Maximum, persent)
        persent = IIf(persent < progressBar.Minimum, progressBar.Minimum, persent)
        progressBar.Value = persent
        progressBar.Update()
    End Sub

    Public Sub ProgressBarReSet(ByVal progressBar As ProgressBar)
        progressBar.Value = 0
        progressBar.Update()
    End Sub
End Module
