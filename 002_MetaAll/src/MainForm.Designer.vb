<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
	Inherits System.Windows.Forms.Form
	
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents btnUpdateSingle As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnXportAll = New System.Windows.Forms.Button
        Me.btnPathDel = New System.Windows.Forms.Button
        Me.btnSecurityDel = New System.Windows.Forms.Button
        Me.btnPathAdd = New System.Windows.Forms.Button
        Me.btnSecurityAdd = New System.Windows.Forms.Button
        Me.btnUpdateAll = New System.Windows.Forms.Button
        Me.btnUpdateSingle = New System.Windows.Forms.Button
        Me.BtnCreateSecurityPath = New System.Windows.Forms.Button
        Me.btnStop = New System.Windows.Forms.Button
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TreeView1 = New System.Windows.Forms.TreeView
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFileNewPath = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFileAddPath = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFileRemovePath = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFileExit = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSecurityAdd = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSecurityDel = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEXportAllToASCII = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEXportSingle = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.OptionsStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UpdateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UpdateSingleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UpdateAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuResetStatusIcons = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAbout = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuTreeview = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AddPathStripmnu = New System.Windows.Forms.ToolStripMenuItem
        Me.RemovePathStripmnu = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.UpdatePathStripmnu = New System.Windows.Forms.ToolStripMenuItem
        Me.UpdateSingleStripmnu = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.AddSecurityStripmnu = New System.Windows.Forms.ToolStripMenuItem
        Me.RemoveSecurityStripmnu = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuXportAll = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuXportSingle = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ImageListTreeview = New System.Windows.Forms.ImageList(Me.components)
        Me.PrBrOverall = New System.Windows.Forms.ProgressBar
        Me.PrBrPortfolio = New System.Windows.Forms.ProgressBar
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblQuotesDown = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblSecurity = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.lblElapsedTime = New System.Windows.Forms.Label
        Dim UpdateAllStripmnu As System.Windows.Forms.ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mnuTreeview.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'UpdateAllStripmnu
        '
        UpdateAllStripmnu.Name = "UpdateAllStripmnu"
        UpdateAllStripmnu.Size = New System.Drawing.Size(192, 22)
        UpdateAllStripmnu.Text = "Update All"
        AddHandler UpdateAllStripmnu.Click, AddressOf Me.btnUpdateAll_Click
        '
        'btnXportAll
        '
        Me.btnXportAll.Location = New System.Drawing.Point(400, 28)
        Me.btnXportAll.Name = "btnXportAll"
        Me.btnXportAll.Size = New System.Drawing.Size(52, 52)
        Me.btnXportAll.TabIndex = 16
        Me.ToolTip1.SetToolTip(Me.btnXportAll, "Export All Securities to ASCII")
        Me.btnXportAll.UseVisualStyleBackColor = True
        '
        'btnPathDel
        '
        Me.btnPathDel.BackColor = System.Drawing.SystemColors.Control
        Me.btnPathDel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnPathDel.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnPathDel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPathDel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnPathDel.Location = New System.Drawing.Point(120, 27)
        Me.btnPathDel.Name = "btnPathDel"
        Me.btnPathDel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnPathDel.Size = New System.Drawing.Size(52, 52)
        Me.btnPathDel.TabIndex = 12
        Me.ToolTip1.SetToolTip(Me.btnPathDel, "Remove Path")
        Me.btnPathDel.UseVisualStyleBackColor = False
        '
        'btnSecurityDel
        '
        Me.btnSecurityDel.Location = New System.Drawing.Point(232, 27)
        Me.btnSecurityDel.Name = "btnSecurityDel"
        Me.btnSecurityDel.Size = New System.Drawing.Size(52, 52)
        Me.btnSecurityDel.TabIndex = 14
        Me.ToolTip1.SetToolTip(Me.btnSecurityDel, "Remove Security")
        Me.btnSecurityDel.UseVisualStyleBackColor = True
        '
        'btnPathAdd
        '
        Me.btnPathAdd.BackColor = System.Drawing.SystemColors.Control
        Me.btnPathAdd.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnPathAdd.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnPathAdd.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPathAdd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnPathAdd.Location = New System.Drawing.Point(64, 28)
        Me.btnPathAdd.Name = "btnPathAdd"
        Me.btnPathAdd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnPathAdd.Size = New System.Drawing.Size(52, 52)
        Me.btnPathAdd.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.btnPathAdd, "Add Path")
        Me.btnPathAdd.UseVisualStyleBackColor = False
        '
        'btnSecurityAdd
        '
        Me.btnSecurityAdd.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnSecurityAdd.Location = New System.Drawing.Point(176, 27)
        Me.btnSecurityAdd.Name = "btnSecurityAdd"
        Me.btnSecurityAdd.Size = New System.Drawing.Size(52, 52)
        Me.btnSecurityAdd.TabIndex = 13
        Me.ToolTip1.SetToolTip(Me.btnSecurityAdd, "Add Security")
        Me.btnSecurityAdd.UseVisualStyleBackColor = True
        '
        'btnUpdateAll
        '
        Me.btnUpdateAll.BackColor = System.Drawing.SystemColors.Control
        Me.btnUpdateAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnUpdateAll.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUpdateAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnUpdateAll.Location = New System.Drawing.Point(288, 27)
        Me.btnUpdateAll.Name = "btnUpdateAll"
        Me.btnUpdateAll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnUpdateAll.Size = New System.Drawing.Size(52, 52)
        Me.btnUpdateAll.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.btnUpdateAll, "Update All Stocks")
        Me.btnUpdateAll.UseVisualStyleBackColor = False
        '
        'btnUpdateSingle
        '
        Me.btnUpdateSingle.BackColor = System.Drawing.SystemColors.Control
        Me.btnUpdateSingle.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnUpdateSingle.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUpdateSingle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnUpdateSingle.Location = New System.Drawing.Point(344, 28)
        Me.btnUpdateSingle.Name = "btnUpdateSingle"
        Me.btnUpdateSingle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnUpdateSingle.Size = New System.Drawing.Size(52, 52)
        Me.btnUpdateSingle.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.btnUpdateSingle, "Update Single Stock")
        Me.btnUpdateSingle.UseVisualStyleBackColor = False
        '
        'BtnCreateSecurityPath
        '
        Me.BtnCreateSecurityPath.BackColor = System.Drawing.SystemColors.Control
        Me.BtnCreateSecurityPath.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.BtnCreateSecurityPath.Cursor = System.Windows.Forms.Cursors.Default
        Me.BtnCreateSecurityPath.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCreateSecurityPath.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtnCreateSecurityPath.Location = New System.Drawing.Point(8, 28)
        Me.BtnCreateSecurityPath.Name = "BtnCreateSecurityPath"
        Me.BtnCreateSecurityPath.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BtnCreateSecurityPath.Size = New System.Drawing.Size(52, 52)
        Me.BtnCreateSecurityPath.TabIndex = 17
        Me.BtnCreateSecurityPath.Tag = "Create New Security Path"
        Me.ToolTip1.SetToolTip(Me.BtnCreateSecurityPath, "Create New Security Path")
        Me.BtnCreateSecurityPath.UseVisualStyleBackColor = False
        '
        'btnStop
        '
        Me.btnStop.Enabled = False
        Me.btnStop.Location = New System.Drawing.Point(458, 28)
        Me.btnStop.Name = "btnStop"
        Me.btnStop.Size = New System.Drawing.Size(52, 52)
        Me.btnStop.TabIndex = 28
        Me.ToolTip1.SetToolTip(Me.btnStop, "Stop Update")
        Me.btnStop.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5, Me.Column6, Me.Column7})
        Me.DataGridView1.Location = New System.Drawing.Point(244, 84)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersWidth = 15
        Me.DataGridView1.Size = New System.Drawing.Size(573, 452)
        Me.DataGridView1.TabIndex = 2
        '
        'Column1
        '
        Me.Column1.HeaderText = "Date"
        Me.Column1.Name = "Column1"
        Me.Column1.Width = 80
        '
        'Column2
        '
        Me.Column2.HeaderText = "Open"
        Me.Column2.Name = "Column2"
        Me.Column2.Width = 65
        '
        'Column3
        '
        Me.Column3.HeaderText = "High"
        Me.Column3.Name = "Column3"
        Me.Column3.Width = 65
        '
        'Column4
        '
        Me.Column4.HeaderText = "Low"
        Me.Column4.Name = "Column4"
        Me.Column4.Width = 65
        '
        'Column5
        '
        Me.Column5.HeaderText = "Close"
        Me.Column5.Name = "Column5"
        Me.Column5.Width = 65
        '
        'Column6
        '
        Me.Column6.HeaderText = "Interest"
        Me.Column6.Name = "Column6"
        '
        'Column7
        '
        Me.Column7.HeaderText = "Volume"
        Me.Column7.Name = "Column7"
        '
        'TreeView1
        '
        Me.TreeView1.Location = New System.Drawing.Point(8, 84)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.ShowNodeToolTips = True
        Me.TreeView1.Size = New System.Drawing.Size(230, 452)
        Me.TreeView1.TabIndex = 3
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileNewPath, Me.mnuFileAddPath, Me.mnuFileRemovePath, Me.mnuFileExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(35, 20)
        Me.mnuFile.Text = "File"
        '
        'mnuFileNewPath
        '
        Me.mnuFileNewPath.Name = "mnuFileNewPath"
        Me.mnuFileNewPath.Size = New System.Drawing.Size(184, 22)
        Me.mnuFileNewPath.Text = "Create New MS Path"
        '
        'mnuFileAddPath
        '
        Me.mnuFileAddPath.Name = "mnuFileAddPath"
        Me.mnuFileAddPath.Size = New System.Drawing.Size(184, 22)
        Me.mnuFileAddPath.Tag = "Add Path"
        Me.mnuFileAddPath.Text = "Add Path"
        '
        'mnuFileRemovePath
        '
        Me.mnuFileRemovePath.Name = "mnuFileRemovePath"
        Me.mnuFileRemovePath.Size = New System.Drawing.Size(184, 22)
        Me.mnuFileRemovePath.Tag = "Remove Path"
        Me.mnuFileRemovePath.Text = "Remove Path"
        '
        'mnuFileExit
        '
        Me.mnuFileExit.Name = "mnuFileExit"
        Me.mnuFileExit.Size = New System.Drawing.Size(184, 22)
        Me.mnuFileExit.Text = "Exit"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSecurityAdd, Me.mnuSecurityDel, Me.mnuEXportAllToASCII, Me.mnuEXportSingle, Me.ToolStripSeparator7, Me.OptionsStripMenuItem})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(37, 20)
        Me.ToolStripMenuItem1.Text = "Edit"
        '
        'mnuSecurityAdd
        '
        Me.mnuSecurityAdd.Name = "mnuSecurityAdd"
        Me.mnuSecurityAdd.Size = New System.Drawing.Size(192, 22)
        Me.mnuSecurityAdd.Text = "Add Security"
        '
        'mnuSecurityDel
        '
        Me.mnuSecurityDel.Name = "mnuSecurityDel"
        Me.mnuSecurityDel.Size = New System.Drawing.Size(192, 22)
        Me.mnuSecurityDel.Text = "Delete Security"
        '
        'mnuEXportAllToASCII
        '
        Me.mnuEXportAllToASCII.Name = "mnuEXportAllToASCII"
        Me.mnuEXportAllToASCII.Size = New System.Drawing.Size(192, 22)
        Me.mnuEXportAllToASCII.Text = "eXport All to ASCII"
        '
        'mnuEXportSingle
        '
        Me.mnuEXportSingle.Name = "mnuEXportSingle"
        Me.mnuEXportSingle.Size = New System.Drawing.Size(192, 22)
        Me.mnuEXportSingle.Text = "eXport Single to ASCII"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(189, 6)
        '
        'OptionsStripMenuItem
        '
        Me.OptionsStripMenuItem.Name = "OptionsStripMenuItem"
        Me.OptionsStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.OptionsStripMenuItem.Text = "Options"
        '
        'UpdateToolStripMenuItem
        '
        Me.UpdateToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UpdateSingleToolStripMenuItem, Me.UpdateAllToolStripMenuItem, Me.ToolStripSeparator5, Me.mnuResetStatusIcons})
        Me.UpdateToolStripMenuItem.Name = "UpdateToolStripMenuItem"
        Me.UpdateToolStripMenuItem.Size = New System.Drawing.Size(54, 20)
        Me.UpdateToolStripMenuItem.Text = "Update"
        '
        'UpdateSingleToolStripMenuItem
        '
        Me.UpdateSingleToolStripMenuItem.Name = "UpdateSingleToolStripMenuItem"
        Me.UpdateSingleToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.UpdateSingleToolStripMenuItem.Text = "Update Single"
        '
        'UpdateAllToolStripMenuItem
        '
        Me.UpdateAllToolStripMenuItem.Name = "UpdateAllToolStripMenuItem"
        Me.UpdateAllToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.UpdateAllToolStripMenuItem.Text = "Update All"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(173, 6)
        '
        'mnuResetStatusIcons
        '
        Me.mnuResetStatusIcons.Name = "mnuResetStatusIcons"
        Me.mnuResetStatusIcons.Size = New System.Drawing.Size(176, 22)
        Me.mnuResetStatusIcons.Text = "Reset Status Icons"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAbout})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(40, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'mnuAbout
        '
        Me.mnuAbout.Name = "mnuAbout"
        Me.mnuAbout.Size = New System.Drawing.Size(114, 22)
        Me.mnuAbout.Text = "About"
        '
        'mnuTreeview
        '
        Me.mnuTreeview.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddPathStripmnu, Me.RemovePathStripmnu, Me.ToolStripSeparator1, UpdateAllStripmnu, Me.UpdatePathStripmnu, Me.UpdateSingleStripmnu, Me.ToolStripSeparator2, Me.AddSecurityStripmnu, Me.RemoveSecurityStripmnu, Me.ToolStripSeparator3, Me.mnuXportAll, Me.mnuXportSingle})
        Me.mnuTreeview.Name = "mnuTreeview"
        Me.mnuTreeview.Size = New System.Drawing.Size(193, 220)
        '
        'AddPathStripmnu
        '
        Me.AddPathStripmnu.Name = "AddPathStripmnu"
        Me.AddPathStripmnu.Size = New System.Drawing.Size(192, 22)
        Me.AddPathStripmnu.Text = "Add Path"
        '
        'RemovePathStripmnu
        '
        Me.RemovePathStripmnu.Name = "RemovePathStripmnu"
        Me.RemovePathStripmnu.Size = New System.Drawing.Size(192, 22)
        Me.RemovePathStripmnu.Text = "Remove Path"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(189, 6)
        '
        'UpdatePathStripmnu
        '
        Me.UpdatePathStripmnu.Name = "UpdatePathStripmnu"
        Me.UpdatePathStripmnu.Size = New System.Drawing.Size(192, 22)
        Me.UpdatePathStripmnu.Text = "Update Path"
        '
        'UpdateSingleStripmnu
        '
        Me.UpdateSingleStripmnu.Name = "UpdateSingleStripmnu"
        Me.UpdateSingleStripmnu.Size = New System.Drawing.Size(192, 22)
        Me.UpdateSingleStripmnu.Text = "UpdateSingle"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(189, 6)
        '
        'AddSecurityStripmnu
        '
        Me.AddSecurityStripmnu.Name = "AddSecurityStripmnu"
        Me.AddSecurityStripmnu.Size = New System.Drawing.Size(192, 22)
        Me.AddSecurityStripmnu.Text = "Add Security"
        '
        'RemoveSecurityStripmnu
        '
        Me.RemoveSecurityStripmnu.Name = "RemoveSecurityStripmnu"
        Me.RemoveSecurityStripmnu.Size = New System.Drawing.Size(192, 22)
        Me.RemoveSecurityStripmnu.Text = "Remove Security"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(189, 6)
        '
        'mnuXportAll
        '
        Me.mnuXportAll.Name = "mnuXportAll"
        Me.mnuXportAll.Size = New System.Drawing.Size(192, 22)
        Me.mnuXportAll.Text = "Export All to ASCII"
        '
        'mnuXportSingle
        '
        Me.mnuXportSingle.Name = "mnuXportSingle"
        Me.mnuXportSingle.Size = New System.Drawing.Size(192, 22)
        Me.mnuXportSingle.Text = "Export Single to ASCII"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.ToolStripMenuItem1, Me.UpdateToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(825, 24)
        Me.MenuStrip1.TabIndex = 7
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(115, 20)
        Me.ToolStripMenuItem2.Text = "ToolStripMenuItem2"
        '
        'ImageListTreeview
        '
        Me.ImageListTreeview.ImageStream = CType(resources.GetObject("ImageListTreeview.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListTreeview.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageListTreeview.Images.SetKeyName(0, "Neutral-circ.png")
        Me.ImageListTreeview.Images.SetKeyName(1, "delete2.png")
        Me.ImageListTreeview.Images.SetKeyName(2, "check2.png")
        Me.ImageListTreeview.Images.SetKeyName(3, "Folder.GIF")
        Me.ImageListTreeview.Images.SetKeyName(4, "Meta-icon.GIF")
        Me.ImageListTreeview.Images.SetKeyName(5, "Error.GIF")
        Me.ImageListTreeview.Images.SetKeyName(6, "Good.GIF")
        Me.ImageListTreeview.Images.SetKeyName(7, "checks.png")
        Me.ImageListTreeview.Images.SetKeyName(8, "Neutral.GIF")
        '
        'PrBrOverall
        '
        Me.PrBrOverall.Location = New System.Drawing.Point(120, 544)
        Me.PrBrOverall.Name = "PrBrOverall"
        Me.PrBrOverall.Size = New System.Drawing.Size(696, 16)
        Me.PrBrOverall.TabIndex = 18
        '
        'PrBrPortfolio
        '
        Me.PrBrPortfolio.Location = New System.Drawing.Point(120, 566)
        Me.PrBrPortfolio.Name = "PrBrPortfolio"
        Me.PrBrPortfolio.Size = New System.Drawing.Size(696, 16)
        Me.PrBrPortfolio.TabIndex = 19
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(5, 546)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 14)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "Overall Progress"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(5, 566)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(93, 14)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "Portfolio Progress"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(5, 589)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(109, 14)
        Me.Label3.TabIndex = 22
        Me.Label3.Text = "Quotes Downloaded:"
        '
        'lblQuotesDown
        '
        Me.lblQuotesDown.AutoSize = True
        Me.lblQuotesDown.Location = New System.Drawing.Point(120, 589)
        Me.lblQuotesDown.Name = "lblQuotesDown"
        Me.lblQuotesDown.Size = New System.Drawing.Size(0, 14)
        Me.lblQuotesDown.TabIndex = 23
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(316, 587)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(50, 14)
        Me.Label4.TabIndex = 24
        Me.Label4.Text = "Security:"
        '
        'lblSecurity
        '
        Me.lblSecurity.AutoSize = True
        Me.lblSecurity.Location = New System.Drawing.Point(372, 587)
        Me.lblSecurity.Name = "lblSecurity"
        Me.lblSecurity.Size = New System.Drawing.Size(0, 14)
        Me.lblSecurity.TabIndex = 25
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(632, 587)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(73, 14)
        Me.Label5.TabIndex = 26
        Me.Label5.Text = "Elapsed Time:"
        '
        'lblElapsedTime
        '
        Me.lblElapsedTime.AutoSize = True
        Me.lblElapsedTime.Location = New System.Drawing.Point(711, 587)
        Me.lblElapsedTime.Name = "lblElapsedTime"
        Me.lblElapsedTime.Size = New System.Drawing.Size(0, 14)
        Me.lblElapsedTime.TabIndex = 27
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ClientSize = New System.Drawing.Size(825, 606)
        Me.Controls.Add(Me.btnStop)
        Me.Controls.Add(Me.lblElapsedTime)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lblSecurity)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblQuotesDown)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.BtnCreateSecurityPath)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PrBrPortfolio)
        Me.Controls.Add(Me.PrBrOverall)
        Me.Controls.Add(Me.btnPathAdd)
        Me.Controls.Add(Me.TreeView1)
        Me.Controls.Add(Me.btnPathDel)
        Me.Controls.Add(Me.btnSecurityDel)
        Me.Controls.Add(Me.btnSecurityAdd)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.btnXportAll)
        Me.Controls.Add(Me.btnUpdateAll)
        Me.Controls.Add(Me.btnUpdateSingle)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 30)
        Me.Name = "MainForm"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Meta-All v0.12"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mnuTreeview.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileAddPath As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileRemovePath As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UpdateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UpdateSingleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UpdateAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents btnUpdateAll As System.Windows.Forms.Button
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents btnPathAdd As System.Windows.Forms.Button
    Public WithEvents btnPathDel As System.Windows.Forms.Button
    Friend WithEvents btnSecurityAdd As System.Windows.Forms.Button
    Friend WithEvents btnSecurityDel As System.Windows.Forms.Button
    Friend WithEvents mnuSecurityAdd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSecurityDel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTreeview As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AddPathStripmnu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemovePathStripmnu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AddSecurityStripmnu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoveSecurityStripmnu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnXportAll As System.Windows.Forms.Button
    Friend WithEvents mnuEXportAllToASCII As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuXportAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEXportSingle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuXportSingle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents OptionsStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImageListTreeview As System.Windows.Forms.ImageList
    Public WithEvents BtnCreateSecurityPath As System.Windows.Forms.Button
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuResetStatusIcons As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrBrOverall As System.Windows.Forms.ProgressBar
    Friend WithEvents PrBrPortfolio As System.Windows.Forms.ProgressBar
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblQuotesDown As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblSecurity As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblElapsedTime As System.Windows.Forms.Label
    Friend WithEvents UpdatePathStripmnu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UpdateSingleStripmnu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnStop As System.Windows.Forms.Button
    Friend WithEvents mnuFileNewPath As System.Windows.Forms.ToolStripMenuItem
End Class
