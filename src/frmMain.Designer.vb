Namespace FenreRo
Partial Class frmMain
	Inherits System.Windows.Forms.Form
	Public WithEvents imgLogo As System.Windows.Forms.PictureBox
	Public WithEvents lblHelp As System.Windows.Forms.Label
	Public WithEvents lblWindows As System.Windows.Forms.Label
	Public WithEvents lblTools As System.Windows.Forms.Label
	Public WithEvents lblShortcuts As System.Windows.Forms.Label
	Public WithEvents lblShop As System.Windows.Forms.Label
	Public WithEvents lblProgramming As System.Windows.Forms.Label
	Public WithEvents lblOffice As System.Windows.Forms.Label
	Public WithEvents lblNetwork As System.Windows.Forms.Label
	Public WithEvents lblInternet As System.Windows.Forms.Label
	Public WithEvents lblEmail As System.Windows.Forms.Label
	Public WithEvents lblEng As System.Windows.Forms.Label
	Public WithEvents lblEdit As System.Windows.Forms.Label
	Public WithEvents lblFile As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents lblmenu As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents mnuItemx As Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray
	Public WithEvents mnuWindow As Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray
End Class
End Namespace
