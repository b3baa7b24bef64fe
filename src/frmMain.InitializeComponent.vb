Namespace FenreRo
Partial Class frmMain
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
     <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
         Me.components = New System.ComponentModel.Container
         Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
         Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
         Me.txtCmdLine = New System.Windows.Forms.TextBox
         Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
         Me.lblTime = New System.Windows.Forms.Label
         Me._lblmenu_12 = New System.Windows.Forms.Label
         Me._lblmenu_11 = New System.Windows.Forms.Label
         Me._lblmenu_10 = New System.Windows.Forms.Label
         Me._lblmenu_9 = New System.Windows.Forms.Label
         Me._lblmenu_8 = New System.Windows.Forms.Label
         Me._lblmenu_7 = New System.Windows.Forms.Label
         Me._lblmenu_6 = New System.Windows.Forms.Label
         Me._lblmenu_5 = New System.Windows.Forms.Label
         Me._lblmenu_4 = New System.Windows.Forms.Label
         Me._lblmenu_3 = New System.Windows.Forms.Label
         Me._lblmenu_2 = New System.Windows.Forms.Label
         Me._lblmenu_1 = New System.Windows.Forms.Label
         Me._lblmenu_0 = New System.Windows.Forms.Label
         Me.imgLogo = New System.Windows.Forms.PictureBox
         Me.lblHelp = New System.Windows.Forms.Label
         Me.lblWindows = New System.Windows.Forms.Label
         Me.lblTools = New System.Windows.Forms.Label
         Me.lblShortcuts = New System.Windows.Forms.Label
         Me.lblShop = New System.Windows.Forms.Label
         Me.lblProgramming = New System.Windows.Forms.Label
         Me.lblOffice = New System.Windows.Forms.Label
         Me.lblNetwork = New System.Windows.Forms.Label
         Me.lblInternet = New System.Windows.Forms.Label
         Me.lblEmail = New System.Windows.Forms.Label
         Me.lblEng = New System.Windows.Forms.Label
         Me.lblEdit = New System.Windows.Forms.Label
         Me.lblFile = New System.Windows.Forms.Label
         Me.Label4 = New System.Windows.Forms.Label
         Me.Label3 = New System.Windows.Forms.Label
         Me.Label2 = New System.Windows.Forms.Label
         Me.Label1 = New System.Windows.Forms.Label
         Me.lblmenu = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
         Me.mnuItemx = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
         Me.mnuWindow = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
         Me.Button1 = New System.Windows.Forms.Button
         Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
         Me.Button2 = New System.Windows.Forms.Button
         Me.ListBox1 = New System.Windows.Forms.ListBox
         Me.lblHelp1 = New System.Windows.Forms.Label
         Me.lblFile1 = New System.Windows.Forms.Label
         Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
         Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
         Me.ListView1 = New System.Windows.Forms.ListView
         Me.txtTime = New System.Windows.Forms.TextBox
         Me.lblDesktop1 = New System.Windows.Forms.Label
         Me.lstAllUsersDesktop = New System.Windows.Forms.ListBox
         CType(Me.imgLogo, System.ComponentModel.ISupportInitialize).BeginInit()
         CType(Me.lblmenu, System.ComponentModel.ISupportInitialize).BeginInit()
         CType(Me.mnuItemx, System.ComponentModel.ISupportInitialize).BeginInit()
         CType(Me.mnuWindow, System.ComponentModel.ISupportInitialize).BeginInit()
         Me.SuspendLayout()
         '
         'txtCmdLine
         '
         Me.txtCmdLine.AcceptsReturn = True
         Me.txtCmdLine.BackColor = System.Drawing.SystemColors.Control
         Me.txtCmdLine.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
         Me.txtCmdLine.Cursor = System.Windows.Forms.Cursors.IBeam
         Me.txtCmdLine.Font = New System.Drawing.Font("Arial", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
         Me.txtCmdLine.ForeColor = System.Drawing.SystemColors.ControlText
         Me.txtCmdLine.Location = New System.Drawing.Point(701, 7)
         Me.txtCmdLine.MaxLength = 0
         Me.txtCmdLine.Name = "txtCmdLine"
         Me.txtCmdLine.RightToLeft = System.Windows.Forms.RightToLeft.No
         Me.txtCmdLine.Size = New System.Drawing.Size(95, 19)
         Me.txtCmdLine.TabIndex = 32
         Me.txtCmdLine.Text = "Cmd line"
         Me.ToolTip1.SetToolTip(Me.txtCmdLine, "Type a Command to Launch an application or run System process.")
         '
         'Timer1
         '
         Me.Timer1.Interval = 1000
         '
         'lblTime
         '
         Me.lblTime.BackColor = System.Drawing.Color.Transparent
         Me.lblTime.Cursor = System.Windows.Forms.Cursors.Default
         Me.lblTime.Dock = System.Windows.Forms.DockStyle.Right
         Me.lblTime.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
         Me.lblTime.ForeColor = System.Drawing.SystemColors.ControlText
         Me.lblTime.Location = New System.Drawing.Point(822, 0)
         Me.lblTime.Name = "lblTime"
         Me.lblTime.RightToLeft = System.Windows.Forms.RightToLeft.No
         Me.lblTime.Size = New System.Drawing.Size(64, 29)
         Me.lblTime.TabIndex = 31
         Me.lblTime.Text = "12:00 AM"
         Me.lblTime.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
         '
         '_lblmenu_12
         '
         Me._lblmenu_12.BackColor = System.Drawing.SystemColors.Control
         Me._lblmenu_12.Cursor = System.Windows.Forms.Cursors.Default
         Me._lblmenu_12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
         Me._lblmenu_12.ForeColor = System.Drawing.SystemColors.ControlText
         Me.lblmenu.SetIndex(Me._lblmenu_12, CType(12, Short))
         Me._lblmenu_12.Location = New System.Drawing.Point(624, 29)
         Me._lblmenu_12.Name = "_lblmenu_12"
         Me._lblmenu_12.RightToLeft = System.Windows.Forms.RightToLeft.No
         Me._lblmenu_12.Size = New System.Drawing.Size(33, 17)
         Me._lblmenu_12.TabIndex = 30
         Me._lblmenu_12.Text = "&Help"
         '
         '_lblmenu_11
         '
         Me._lblmenu_11.BackColor = System.Drawing.SystemColors.Control
         Me._lblmenu_11.Cursor = System.Windows.Forms.Cursors.Default
         Me._lblmenu_11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
         Me._lblmenu_11.ForeColor = System.Drawing.SystemColors.ControlText
         Me.lblmenu.SetIndex(Me._lblmenu_11, CType(11, Short))
         Me._lblmenu_11.Location = New System.Drawing.Point(570, 29)
         Me._lblmenu_11.Name = "_lblmenu_11"
         Me._lblmenu_11.RightToLeft = System.Windows.Forms.RightToLeft.No
         Me._lblmenu_11.Size = New System.Drawing.Size(48, 17)
         Me._lblmenu_11.TabIndex = 29
         Me._lblmenu_11.Text = "&Windows"
         '
         '_lblmenu_10
         '
         Me._lblmenu_10.BackColor = System.Drawing.SystemColors.Control
         Me._lblmenu_10.Cursor = System.Windows.Forms.Cursors.Default
         Me._lblmenu_10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
         Me._lblmenu_10.ForeColor = System.Drawing.SystemColors.ControlText
         Me.lblmenu.SetIndex(Me._lblmenu_10, CType(10, Short))
         Me._lblmenu_10.Location = New System.Drawing.Point(521, 29)
         Me._lblmenu_10.Name = "_lblmenu_10"
         Me._lblmenu_10.RightToLeft = System.Windows.Forms.RightToLeft.No
         Me._lblmenu_10.Size = New System.Drawing.Size(33, 17)
         Me._lblmenu_10.TabIndex = 28
         Me._lblmenu_10.Text = "&Tools"
         '
         '_lblmenu_9
         '
         Me._lblmenu_9.BackColor = System.Drawing.SystemColors.Control
         Me._lblmenu_9.Cursor = System.Windows.Forms.Cursors.Default
         Me._lblmenu_9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
         Me._lblmenu_9.ForeColor = System.Drawing.SystemColors.ControlText
         Me.lblmenu.SetIndex(Me._lblmenu_9, CType(9, Short))
         Me._lblmenu_9.Location = New System.Drawing.Point(459, 29)
         Me._lblmenu_9.Name = "_lblmenu_9"
         Me._lblmenu_9.RightToLeft = System.Windows.Forms.RightToLeft.No
         Me._lblmenu_9.Size = New System.Drawing.Size(56, 17)
         Me._lblmenu_9.TabIndex = 27
         Me._lblmenu_9.Text = "Short&cuts"
         '
         '_lblmenu_8
         '
         Me._lblmenu_8.BackColor = System.Drawing.SystemColors.Control
         Me._lblmenu_8.Cursor = System.Windows.Forms.Cursors.Default
         Me._lblmenu_8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
         Me._lblmenu_8.ForeColor = System.Drawing.SystemColors.ControlText
         Me.lblmenu.SetIndex(Me._lblmenu_8, CType(8, Short))
         Me._lblmenu_8.Location = New System.Drawing.Point(420, 31)
         Me._lblmenu_8.Name = "_lblmenu_8"
         Me._lblmenu_8.RightToLeft = System.Windows.Forms.RightToLeft.No
         Me._lblmenu_8.Size = New System.Drawing.Size(33, 17)
         Me._lblmenu_8.TabIndex = 26
         Me._lblmenu_8.Text = "&Shop"
         '
         '_lblmenu_7
         '
         Me._lblmenu_7.BackColor = System.Drawing.SystemColors.Control
         Me._lblmenu_7.Cursor = System.Windows.Forms.Cursors.Default
         Me._lblmenu_7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
         Me._lblmenu_7.ForeColor = System.Drawing.SystemColors.ControlText
         Me.lblmenu.SetIndex(Me._lblmenu_7, CType(7, Short))
         Me._lblmenu_7.Location = New System.Drawing.Point(342, 31)
         Me._lblmenu_7.Name = "_lblmenu_7"
         Me._lblmenu_7.RightToLeft = System.Windows.Forms.RightToLeft.No
         Me._lblmenu_7.Size = New System.Drawing.Size(72, 17)
         Me._lblmenu_7.TabIndex = 25
         Me._lblmenu_7.Text = "&Programming"
         '
         '_lblmenu_6
         '
         Me._lblmenu_6.BackColor = System.Drawing.SystemColors.Control
         Me._lblmenu_6.Cursor = System.Windows.Forms.Cursors.Default
         Me._lblmenu_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
         Me._lblmenu_6.ForeColor = System.Drawing.SystemColors.ControlText
         Me.lblmenu.SetIndex(Me._lblmenu_6, CType(6, Short))
         Me._lblmenu_6.Location = New System.Drawing.Point(303, 31)
         Me._lblmenu_6.Name = "_lblmenu_6"
         Me._lblmenu_6.RightToLeft = System.Windows.Forms.RightToLeft.No
         Me._lblmenu_6.Size = New System.Drawing.Size(33, 17)
         Me._lblmenu_6.TabIndex = 24
         Me._lblmenu_6.Text = "&Office"
         '
         '_lblmenu_5
         '
         Me._lblmenu_5.BackColor = System.Drawing.SystemColors.Control
         Me._lblmenu_5.Cursor = System.Windows.Forms.Cursors.Default
         Me._lblmenu_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
         Me._lblmenu_5.ForeColor = System.Drawing.SystemColors.ControlText
         Me.lblmenu.SetIndex(Me._lblmenu_5, CType(5, Short))
         Me._lblmenu_5.Location = New System.Drawing.Point(249, 31)
         Me._lblmenu_5.Name = "_lblmenu_5"
         Me._lblmenu_5.RightToLeft = System.Windows.Forms.RightToLeft.No
         Me._lblmenu_5.Size = New System.Drawing.Size(48, 17)
         Me._lblmenu_5.TabIndex = 23
         Me._lblmenu_5.Text = "&Network"
         '
         '_lblmenu_4
         '
         Me._lblmenu_4.BackColor = System.Drawing.SystemColors.Control
         Me._lblmenu_4.Cursor = System.Windows.Forms.Cursors.Default
         Me._lblmenu_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
         Me._lblmenu_4.ForeColor = System.Drawing.SystemColors.ControlText
         Me.lblmenu.SetIndex(Me._lblmenu_4, CType(4, Short))
         Me._lblmenu_4.Location = New System.Drawing.Point(203, 31)
         Me._lblmenu_4.Name = "_lblmenu_4"
         Me._lblmenu_4.RightToLeft = System.Windows.Forms.RightToLeft.No
         Me._lblmenu_4.Size = New System.Drawing.Size(40, 17)
         Me._lblmenu_4.TabIndex = 22
         Me._lblmenu_4.Text = "&Internet"
         '
         '_lblmenu_3
         '
         Me._lblmenu_3.BackColor = System.Drawing.SystemColors.Control
         Me._lblmenu_3.Cursor = System.Windows.Forms.Cursors.Default
         Me._lblmenu_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
         Me._lblmenu_3.ForeColor = System.Drawing.SystemColors.ControlText
         Me.lblmenu.SetIndex(Me._lblmenu_3, CType(3, Short))
         Me._lblmenu_3.Location = New System.Drawing.Point(164, 31)
         Me._lblmenu_3.Name = "_lblmenu_3"
         Me._lblmenu_3.RightToLeft = System.Windows.Forms.RightToLeft.No
         Me._lblmenu_3.Size = New System.Drawing.Size(33, 17)
         Me._lblmenu_3.TabIndex = 21
         Me._lblmenu_3.Text = "E&mail"
         '
         '_lblmenu_2
         '
         Me._lblmenu_2.BackColor = System.Drawing.SystemColors.Control
         Me._lblmenu_2.Cursor = System.Windows.Forms.Cursors.Default
         Me._lblmenu_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
         Me._lblmenu_2.ForeColor = System.Drawing.SystemColors.ControlText
         Me.lblmenu.SetIndex(Me._lblmenu_2, CType(2, Short))
         Me._lblmenu_2.Location = New System.Drawing.Point(94, 31)
         Me._lblmenu_2.Name = "_lblmenu_2"
         Me._lblmenu_2.RightToLeft = System.Windows.Forms.RightToLeft.No
         Me._lblmenu_2.Size = New System.Drawing.Size(64, 17)
         Me._lblmenu_2.TabIndex = 20
         Me._lblmenu_2.Text = "Enginee&ring"
         '
         '_lblmenu_1
         '
         Me._lblmenu_1.BackColor = System.Drawing.SystemColors.Control
         Me._lblmenu_1.Cursor = System.Windows.Forms.Cursors.Default
         Me._lblmenu_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
         Me._lblmenu_1.ForeColor = System.Drawing.SystemColors.ControlText
         Me.lblmenu.SetIndex(Me._lblmenu_1, CType(1, Short))
         Me._lblmenu_1.Location = New System.Drawing.Point(63, 31)
         Me._lblmenu_1.Name = "_lblmenu_1"
         Me._lblmenu_1.RightToLeft = System.Windows.Forms.RightToLeft.No
         Me._lblmenu_1.Size = New System.Drawing.Size(25, 17)
         Me._lblmenu_1.TabIndex = 19
         Me._lblmenu_1.Text = "&Edit"
         '
         '_lblmenu_0
         '
         Me._lblmenu_0.BackColor = System.Drawing.SystemColors.Control
         Me._lblmenu_0.Cursor = System.Windows.Forms.Cursors.Default
         Me._lblmenu_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
         Me._lblmenu_0.ForeColor = System.Drawing.SystemColors.ControlText
         Me.lblmenu.SetIndex(Me._lblmenu_0, CType(0, Short))
         Me._lblmenu_0.Location = New System.Drawing.Point(32, 31)
         Me._lblmenu_0.Name = "_lblmenu_0"
         Me._lblmenu_0.RightToLeft = System.Windows.Forms.RightToLeft.No
         Me._lblmenu_0.Size = New System.Drawing.Size(25, 17)
         Me._lblmenu_0.TabIndex = 18
         Me._lblmenu_0.Text = "&File"
         '
         'imgLogo
         '
         Me.imgLogo.Cursor = System.Windows.Forms.Cursors.Default
         Me.imgLogo.ErrorImage = My.Resources.Resources.downsm
         Me.imgLogo.Image = My.Resources.Resources.downsm
         Me.imgLogo.Location = New System.Drawing.Point(8, 8)
         Me.imgLogo.Name = "imgLogo"
         Me.imgLogo.Size = New System.Drawing.Size(16, 16)
         Me.imgLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
         Me.imgLogo.TabIndex = 33
         Me.imgLogo.TabStop = False
         '
         'lblHelp
         '
         Me.lblHelp.BackColor = System.Drawing.SystemColors.Control
         Me.lblHelp.Cursor = System.Windows.Forms.Cursors.Default
         Me.lblHelp.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
         Me.lblHelp.ForeColor = System.Drawing.SystemColors.ControlText
         Me.lblHelp.Location = New System.Drawing.Point(624, 188)
         Me.lblHelp.Name = "lblHelp"
         Me.lblHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
         Me.lblHelp.Size = New System.Drawing.Size(33, 17)
         Me.lblHelp.TabIndex = 17
         Me.lblHelp.Text = "&Help"
         Me.lblHelp.Visible = False
         '
         'lblWindows
         '
         Me.lblWindows.BackColor = System.Drawing.SystemColors.Control
         Me.lblWindows.Cursor = System.Windows.Forms.Cursors.Default
         Me.lblWindows.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
         Me.lblWindows.ForeColor = System.Drawing.SystemColors.ControlText
         Me.lblWindows.Location = New System.Drawing.Point(570, 188)
         Me.lblWindows.Name = "lblWindows"
         Me.lblWindows.RightToLeft = System.Windows.Forms.RightToLeft.No
         Me.lblWindows.Size = New System.Drawing.Size(48, 17)
         Me.lblWindows.TabIndex = 16
         Me.lblWindows.Text = "&Windows"
         Me.lblWindows.Visible = False
         '
         'lblTools
         '
         Me.lblTools.BackColor = System.Drawing.SystemColors.Control
         Me.lblTools.Cursor = System.Windows.Forms.Cursors.Default
         Me.lblTools.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
         Me.lblTools.ForeColor = System.Drawing.SystemColors.ControlText
         Me.lblTools.Location = New System.Drawing.Point(523, 188)
         Me.lblTools.Name = "lblTools"
         Me.lblTools.RightToLeft = System.Windows.Forms.RightToLeft.No
         Me.lblTools.Size = New System.Drawing.Size(33, 17)
         Me.lblTools.TabIndex = 15
         Me.lblTools.Text = "&Tools"
         Me.lblTools.Visible = False
         '
         'lblShortcuts
         '
         Me.lblShortcuts.BackColor = System.Drawing.SystemColors.Control
         Me.lblShortcuts.Cursor = System.Windows.Forms.Cursors.Default
         Me.lblShortcuts.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
         Me.lblShortcuts.ForeColor = System.Drawing.SystemColors.ControlText
         Me.lblShortcuts.Location = New System.Drawing.Point(461, 188)
         Me.lblShortcuts.Name = "lblShortcuts"
         Me.lblShortcuts.RightToLeft = System.Windows.Forms.RightToLeft.No
         Me.lblShortcuts.Size = New System.Drawing.Size(56, 17)
         Me.lblShortcuts.TabIndex = 14
         Me.lblShortcuts.Text = "Short&cuts"
         Me.lblShortcuts.Visible = False
         '
         'lblShop
         '
         Me.lblShop.BackColor = System.Drawing.SystemColors.Control
         Me.lblShop.Cursor = System.Windows.Forms.Cursors.Default
         Me.lblShop.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
         Me.lblShop.ForeColor = System.Drawing.SystemColors.ControlText
         Me.lblShop.Location = New System.Drawing.Point(422, 188)
         Me.lblShop.Name = "lblShop"
         Me.lblShop.RightToLeft = System.Windows.Forms.RightToLeft.No
         Me.lblShop.Size = New System.Drawing.Size(33, 17)
         Me.lblShop.TabIndex = 13
         Me.lblShop.Text = "&Shop"
         Me.lblShop.Visible = False
         '
         'lblProgramming
         '
         Me.lblProgramming.BackColor = System.Drawing.SystemColors.Control
         Me.lblProgramming.Cursor = System.Windows.Forms.Cursors.Default
         Me.lblProgramming.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
         Me.lblProgramming.ForeColor = System.Drawing.SystemColors.ControlText
         Me.lblProgramming.Location = New System.Drawing.Point(344, 188)
         Me.lblProgramming.Name = "lblProgramming"
         Me.lblProgramming.RightToLeft = System.Windows.Forms.RightToLeft.No
         Me.lblProgramming.Size = New System.Drawing.Size(72, 17)
         Me.lblProgramming.TabIndex = 12
         Me.lblProgramming.Text = "&Programming"
         Me.lblProgramming.Visible = False
         '
         'lblOffice
         '
         Me.lblOffice.BackColor = System.Drawing.SystemColors.Control
         Me.lblOffice.Cursor = System.Windows.Forms.Cursors.Default
         Me.lblOffice.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
         Me.lblOffice.ForeColor = System.Drawing.SystemColors.ControlText
         Me.lblOffice.Location = New System.Drawing.Point(305, 188)
         Me.lblOffice.Name = "lblOffice"
         Me.lblOffice.RightToLeft = System.Windows.Forms.RightToLeft.No
         Me.lblOffice.Size = New System.Drawing.Size(33, 17)
         Me.lblOffice.TabIndex = 11
         Me.lblOffice.Text = "&Office"
         Me.lblOffice.Visible = False
         '
         'lblNetwork
         '
         Me.lblNetwork.BackColor = System.Drawing.SystemColors.Control
         Me.lblNetwork.Cursor = System.Windows.Forms.Cursors.Default
         Me.lblNetwork.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
         Me.lblNetwork.ForeColor = System.Drawing.SystemColors.ControlText
         Me.lblNetwork.Location = New System.Drawing.Point(250, 188)
         Me.lblNetwork.Name = "lblNetwork"
         Me.lblNetwork.RightToLeft = System.Windows.Forms.RightToLeft.No
         Me.lblNetwork.Size = New System.Drawing.Size(48, 17)
         Me.lblNetwork.TabIndex = 10
         Me.lblNetwork.Text = "&Network"
         Me.lblNetwork.Visible = False
         '
         'lblInternet
         '
         Me.lblInternet.BackColor = System.Drawing.SystemColors.Control
         Me.lblInternet.Cursor = System.Windows.Forms.Cursors.Default
         Me.lblInternet.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
         Me.lblInternet.ForeColor = System.Drawing.SystemColors.ControlText
         Me.lblInternet.Location = New System.Drawing.Point(203, 188)
         Me.lblInternet.Name = "lblInternet"
         Me.lblInternet.RightToLeft = System.Windows.Forms.RightToLeft.No
         Me.lblInternet.Size = New System.Drawing.Size(40, 17)
         Me.lblInternet.TabIndex = 9
         Me.lblInternet.Text = "&Internet"
         Me.lblInternet.Visible = False
         '
         'lblEmail
         '
         Me.lblEmail.BackColor = System.Drawing.SystemColors.Control
         Me.lblEmail.Cursor = System.Windows.Forms.Cursors.Default
         Me.lblEmail.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
         Me.lblEmail.ForeColor = System.Drawing.SystemColors.ControlText
         Me.lblEmail.Location = New System.Drawing.Point(164, 188)
         Me.lblEmail.Name = "lblEmail"
         Me.lblEmail.RightToLeft = System.Windows.Forms.RightToLeft.No
         Me.lblEmail.Size = New System.Drawing.Size(33, 17)
         Me.lblEmail.TabIndex = 8
         Me.lblEmail.Text = "E&mail"
         Me.lblEmail.Visible = False
         '
         'lblEng
         '
         Me.lblEng.BackColor = System.Drawing.SystemColors.Control
         Me.lblEng.Cursor = System.Windows.Forms.Cursors.Default
         Me.lblEng.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
         Me.lblEng.ForeColor = System.Drawing.SystemColors.ControlText
         Me.lblEng.Location = New System.Drawing.Point(94, 188)
         Me.lblEng.Name = "lblEng"
         Me.lblEng.RightToLeft = System.Windows.Forms.RightToLeft.No
         Me.lblEng.Size = New System.Drawing.Size(64, 17)
         Me.lblEng.TabIndex = 7
         Me.lblEng.Text = "Enginee&ring"
         Me.lblEng.Visible = False
         '
         'lblEdit
         '
         Me.lblEdit.BackColor = System.Drawing.SystemColors.Control
         Me.lblEdit.Cursor = System.Windows.Forms.Cursors.Default
         Me.lblEdit.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
         Me.lblEdit.ForeColor = System.Drawing.SystemColors.ControlText
         Me.lblEdit.Location = New System.Drawing.Point(63, 188)
         Me.lblEdit.Name = "lblEdit"
         Me.lblEdit.RightToLeft = System.Windows.Forms.RightToLeft.No
         Me.lblEdit.Size = New System.Drawing.Size(25, 17)
         Me.lblEdit.TabIndex = 6
         Me.lblEdit.Text = "&Edit"
         Me.lblEdit.Visible = False
         '
         'lblFile
         '
         Me.lblFile.BackColor = System.Drawing.SystemColors.Control
         Me.lblFile.Cursor = System.Windows.Forms.Cursors.Default
         Me.lblFile.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
         Me.lblFile.ForeColor = System.Drawing.SystemColors.ControlText
         Me.lblFile.Location = New System.Drawing.Point(32, 188)
         Me.lblFile.Name = "lblFile"
         Me.lblFile.RightToLeft = System.Windows.Forms.RightToLeft.No
         Me.lblFile.Size = New System.Drawing.Size(25, 17)
         Me.lblFile.TabIndex = 5
         Me.lblFile.Text = "&File"
         Me.lblFile.Visible = False
         '
         'Label4
         '
         Me.Label4.BackColor = System.Drawing.SystemColors.Control
         Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
         Me.Label4.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
         Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
         Me.Label4.Location = New System.Drawing.Point(12, 120)
         Me.Label4.Name = "Label4"
         Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
         Me.Label4.Size = New System.Drawing.Size(425, 33)
         Me.Label4.TabIndex = 3
         Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
         '
         'Label3
         '
         Me.Label3.BackColor = System.Drawing.SystemColors.Control
         Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
         Me.Label3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
         Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
         Me.Label3.Location = New System.Drawing.Point(13, 48)
         Me.Label3.Name = "Label3"
         Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
         Me.Label3.Size = New System.Drawing.Size(428, 16)
         Me.Label3.TabIndex = 2
         Me.Label3.Text = "User"
         '
         'Label2
         '
         Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(27, Byte), Integer), CType(CType(108, Byte), Integer), CType(CType(182, Byte), Integer))
         Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
         Me.Label2.Font = New System.Drawing.Font("Arial", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
         Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
         Me.Label2.Location = New System.Drawing.Point(16, 72)
         Me.Label2.Name = "Label2"
         Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
         Me.Label2.Size = New System.Drawing.Size(423, 48)
         Me.Label2.TabIndex = 1
         Me.Label2.Text = "Loading . . . "
         Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
         '
         'Label1
         '
         Me.Label1.BackColor = System.Drawing.SystemColors.Control
         Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
         Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
         Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
         Me.Label1.Location = New System.Drawing.Point(476, 156)
         Me.Label1.Name = "Label1"
         Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
         Me.Label1.Size = New System.Drawing.Size(115, 18)
         Me.Label1.TabIndex = 0
         Me.Label1.Text = "Label1"
         Me.Label1.Visible = False
         '
         'Button1
         '
         Me.Button1.Location = New System.Drawing.Point(749, 50)
         Me.Button1.Name = "Button1"
         Me.Button1.Size = New System.Drawing.Size(54, 19)
         Me.Button1.TabIndex = 35
         Me.Button1.Text = "Exit"
         Me.Button1.UseVisualStyleBackColor = True
         Me.Button1.Visible = False
         '
         'ContextMenuStrip1
         '
         Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
         Me.ContextMenuStrip1.Size = New System.Drawing.Size(61, 4)
         '
         'Button2
         '
         Me.Button2.Location = New System.Drawing.Point(663, 49)
         Me.Button2.Name = "Button2"
         Me.Button2.Size = New System.Drawing.Size(80, 20)
         Me.Button2.TabIndex = 37
         Me.Button2.Text = "DynMenu"
         Me.Button2.UseVisualStyleBackColor = True
         Me.Button2.Visible = False
         '
         'ListBox1
         '
         Me.ListBox1.FormattingEnabled = True
         Me.ListBox1.ItemHeight = 14
         Me.ListBox1.Location = New System.Drawing.Point(490, 49)
         Me.ListBox1.Name = "ListBox1"
         Me.ListBox1.Size = New System.Drawing.Size(167, 74)
         Me.ListBox1.TabIndex = 38
         '
         'lblHelp1
         '
         Me.lblHelp1.AutoSize = True
         Me.lblHelp1.Location = New System.Drawing.Point(570, 9)
         Me.lblHelp1.Name = "lblHelp1"
         Me.lblHelp1.Size = New System.Drawing.Size(28, 14)
         Me.lblHelp1.TabIndex = 39
         Me.lblHelp1.Text = "Help"
         '
         'lblFile1
         '
         Me.lblFile1.AutoSize = True
         Me.lblFile1.Location = New System.Drawing.Point(479, 8)
         Me.lblFile1.Name = "lblFile1"
         Me.lblFile1.Size = New System.Drawing.Size(23, 14)
         Me.lblFile1.TabIndex = 40
         Me.lblFile1.Text = "File"
         '
         'ImageList1
         '
         Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
         Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
         Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
         '
         'ImageList2
         '
         Me.ImageList2.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
         Me.ImageList2.ImageSize = New System.Drawing.Size(16, 16)
         Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
         '
         'ListView1
         '
         Me.ListView1.LargeImageList = Me.ImageList1
         Me.ListView1.Location = New System.Drawing.Point(635, 156)
         Me.ListView1.Name = "ListView1"
         Me.ListView1.Size = New System.Drawing.Size(181, 102)
         Me.ListView1.SmallImageList = Me.ImageList1
         Me.ListView1.TabIndex = 41
         Me.ListView1.UseCompatibleStateImageBehavior = False
         Me.ListView1.View = System.Windows.Forms.View.SmallIcon
         '
         'txtTime
         '
         Me.txtTime.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                     Or System.Windows.Forms.AnchorStyles.Left) _
                     Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
         Me.txtTime.BorderStyle = System.Windows.Forms.BorderStyle.None
         Me.txtTime.Location = New System.Drawing.Point(802, 8)
         Me.txtTime.Name = "txtTime"
         Me.txtTime.ReadOnly = True
         Me.txtTime.Size = New System.Drawing.Size(25, 13)
         Me.txtTime.TabIndex = 42
         Me.txtTime.TabStop = False
         Me.txtTime.Text = "12:00 AM"
         Me.txtTime.Visible = False
         '
         'lblDesktop1
         '
         Me.lblDesktop1.AutoSize = True
         Me.lblDesktop1.Location = New System.Drawing.Point(518, 8)
         Me.lblDesktop1.Name = "lblDesktop1"
         Me.lblDesktop1.Size = New System.Drawing.Size(46, 14)
         Me.lblDesktop1.TabIndex = 43
         Me.lblDesktop1.Text = "Desktop"
         '
         'lstAllUsersDesktop
         '
         Me.lstAllUsersDesktop.FormattingEnabled = True
         Me.lstAllUsersDesktop.ItemHeight = 14
         Me.lstAllUsersDesktop.Location = New System.Drawing.Point(671, 78)
         Me.lstAllUsersDesktop.Name = "lstAllUsersDesktop"
         Me.lstAllUsersDesktop.Size = New System.Drawing.Size(144, 74)
         Me.lstAllUsersDesktop.TabIndex = 44
         '
         'frmMain
         '
         Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
         Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
         Me.BackColor = System.Drawing.Color.RoyalBlue
         Me.ClientSize = New System.Drawing.Size(886, 29)
         Me.ControlBox = False
         Me.Controls.Add(Me.lstAllUsersDesktop)
         Me.Controls.Add(Me.lblDesktop1)
         Me.Controls.Add(Me.txtTime)
         Me.Controls.Add(Me.lblTime)
         Me.Controls.Add(Me.lblFile1)
         Me.Controls.Add(Me.Button2)
         Me.Controls.Add(Me.ListBox1)
         Me.Controls.Add(Me.lblHelp1)
         Me.Controls.Add(Me.ListView1)
         Me.Controls.Add(Me.imgLogo)
         Me.Controls.Add(Me._lblmenu_12)
         Me.Controls.Add(Me.Button1)
         Me.Controls.Add(Me._lblmenu_11)
         Me.Controls.Add(Me._lblmenu_10)
         Me.Controls.Add(Me._lblmenu_9)
         Me.Controls.Add(Me._lblmenu_8)
         Me.Controls.Add(Me._lblmenu_7)
         Me.Controls.Add(Me._lblmenu_6)
         Me.Controls.Add(Me._lblmenu_5)
         Me.Controls.Add(Me._lblmenu_4)
         Me.Controls.Add(Me._lblmenu_3)
         Me.Controls.Add(Me._lblmenu_2)
         Me.Controls.Add(Me._lblmenu_1)
         Me.Controls.Add(Me._lblmenu_0)
         Me.Controls.Add(Me.lblHelp)
         Me.Controls.Add(Me.lblWindows)
         Me.Controls.Add(Me.lblTools)
         Me.Controls.Add(Me.lblShortcuts)
         Me.Controls.Add(Me.lblShop)
         Me.Controls.Add(Me.lblProgramming)
         Me.Controls.Add(Me.lblOffice)
         Me.Controls.Add(Me.lblNetwork)
         Me.Controls.Add(Me.lblInternet)
         Me.Controls.Add(Me.lblEmail)
         Me.Controls.Add(Me.lblEng)
         Me.Controls.Add(Me.lblEdit)
         Me.Controls.Add(Me.lblFile)
         Me.Controls.Add(Me.Label3)
         Me.Controls.Add(Me.Label4)
         Me.Controls.Add(Me.Label2)
         Me.Controls.Add(Me.Label1)
         Me.Controls.Add(Me.txtCmdLine)
         Me.Cursor = System.Windows.Forms.Cursors.Default
         Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
         Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
         Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
         Me.Location = New System.Drawing.Point(7, -13)
         Me.MaximizeBox = False
         Me.MinimizeBox = False
         Me.Name = "frmMain"
         Me.RightToLeft = System.Windows.Forms.RightToLeft.No
         Me.ShowInTaskbar = False
         Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
         CType(Me.imgLogo, System.ComponentModel.ISupportInitialize).EndInit()
         CType(Me.lblmenu, System.ComponentModel.ISupportInitialize).EndInit()
         CType(Me.mnuItemx, System.ComponentModel.ISupportInitialize).EndInit()
         CType(Me.mnuWindow, System.ComponentModel.ISupportInitialize).EndInit()
         Me.ResumeLayout(False)
         Me.PerformLayout()

     End Sub
#End Region 
End Class
End Namespace
