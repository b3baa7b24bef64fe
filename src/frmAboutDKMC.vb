Option Strict Off
Option Explicit On

Namespace FenreRo
''' <summary>
''' The About box: the program, its memory figures, the computer and the current user.
''' </summary>
Friend Class frmAboutDKMC
    ''' <summary>
    ''' Fills the memory, computer and user labels when the box loads, taking memory figures from
    ''' GlobalMemoryStatus.
    ''' </summary>
    Private Sub frmAboutDKMC_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim m As MemoryStatus
        ' Setting dwLength to the structure size before the call tells GlobalMemoryStatus which
        ' layout it is filling.
        m.dwLength = Len(m)
        GlobalMemoryStatus(m)
        lblMemory.Text = "Total physical memory: " & VB6.Format(m.dwTotalPhys, "##,##0") & vbCrLf & _
            "Available physical memory: " & VB6.Format(m.dwAvailPhys, "##,##0") & vbCrLf & _
            "Memory load: " & VB6.Format(m.dwMemoryLoad, "##,##0")
        lblComputer.Text = "Computer Name: " & GetMachineName()
        ' GetUser is an instance method, so this call goes through the default frmMain form
        ' instance.
        lblUser.Text = "Current User: " & frmMain.GetUser()
    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOK.Click
        Me.Close()
    End Sub
End Class
End Namespace
