' Makes a form non-resizable and non-maximizable; the returned True carries no information.
Imports System.Windows.Forms

Module MyForm
    Public Function FormInit(ByVal form As Form) As Boolean
        form.MaximizeBox = False
        form.FormBorderStyle = FormBorderStyle.FixedSingle
        Return True
    End Function
End Module
