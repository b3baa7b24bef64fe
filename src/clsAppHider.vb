Option Strict Off
Option Explicit On

Namespace FenreRo
''' <summary>
''' Keeps the running bar out of the taskbar's list of programs.
''' </summary>
Public Class clsAppHider
    Public Sub HideApplication()
        For Each frm As Form In Application.OpenForms
            frm.ShowInTaskbar = False
        Next
    End Sub
End Class
End Namespace
