Option Strict Off
Option Explicit On

Namespace FenreRo
''' <summary>
''' The label that myCreatDynLabels makes for each line of Config\menu.txt. A click lists the
''' folder Menus\&lt;label&gt; under it; hovering makes it bold and 10 px wider.
''' </summary>
Friend Class MyLabels
    Inherits Label

    Protected Overrides Sub OnClick(ByVal e As EventArgs)
        MyBase.OnClick(e)
        Dim bar As frmMain = FindForm()
        bar.myMenuLabelName = Text
        bar.myFillMenu()
        bar.ContextMenuStrip1.Show(bar, New Point(Left, bar.Height))
    End Sub

    Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
        MyBase.OnMouseMove(e)
        If Font.Bold = False Then
            Width = Width + 10
            Font = New Font(Font, FontStyle.Bold)
        End If
    End Sub

    Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
        MyBase.OnMouseLeave(e)
        If Font.Bold = True Then
            Width = Width - 10
            Font = New Font(Font, FontStyle.Regular)
        End If
    End Sub
End Class
End Namespace
