' Runs the main window that manages a set of MetaStock data folders, each loaded as an
' MFLib.Portfolio held in PfG and shown as a three-level tree: a "Main" top node, one node per
' folder, and one node per security. Folder nodes carry a comma tag "Path,<source>,<portfolio
' index>,<adjusted>", which the handlers split to find the portfolio, while security nodes have no
' tag and are matched by text or by position. Folders and settings persist in paths.txt and
' options.txt beside the program; they are read at load and rewritten on each change, and the
' options dialog's controls serve as the live settings store. Bulk updates run through
' Portfolio.Update while UpdateAll pumps messages until Timer1_Tick sees completion, and each
' security's quotes are loaded, shown or exported, then unloaded.
Option Strict Off
Option Explicit On
Friend Class MainForm
	Inherits System.Windows.Forms.Form
	
	'Global Declarations
	'Necessary as a portfolio and a single metafile can be updating using separate control events
	' thereby the tree node cannot used to link to the selected item.
	Private PfG As New MFLib.PortfolioGroup
	''' <summary>
	''' Index of the portfolio UpdateAll is currently running; Timer1_Tick reads it to report
	''' progress, so it must be set before Timer1 is enabled.
	''' </summary>
	Private GblPortfolioIndex As Integer
	''' <summary>
	''' Set once per UpdateAll call, so the elapsed time shown by Timer1_Tick covers the whole run,
	''' not each portfolio.
	''' </summary>
	Private StartTime As Date
	''' <summary>
	''' Raised by btnStop_Click and polled by UpdateAll's wait loop; UpdateAll clears it at the
	''' start of each portfolio and again after the run.
	''' </summary>
	Private UpdateProcessStop As Boolean
	
	''' <summary>
	''' Shows the splash while images, settings and the tree load, then keeps it up for at least one
	''' second in total.
	''' </summary>
	Private Sub MainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        splash.Show()
        ' Taken before the loading work, so loading time counts toward the one-second minimum; a
        ' load slower than a second skips the wait entirely.
        Dim WaitSince As Date = Now
        LoadButtonImages()
        ' Settings must be read before TreeViewLoad, because it consults the long-path option to
        ' label folder nodes.
        ReadOptions()
		TreeViewLoad()
        'loop to 'halt' form until splash has been shown for at least 1 second
        Do Until DateDiff(DateInterval.Second, WaitSince, Now) >= 1
        Loop
		splash.Hide()
	End Sub
	
	''' <summary>
	''' Loads toolbar images from an Images folder under the program's start folder; the first
	''' missing or unreadable file skips the rest and is raised wrapped to MainForm_Load, which does
	''' not catch it.
	''' </summary>
	Private Function LoadButtonImages()
        Dim dir As String = System.Windows.Forms.Application.StartupPath
		Try
            Me.BtnCreateSecurityPath.Image = Image.FromFile(dir & "/Images/folder_new.png")
            Me.btnPathAdd.Image = Image.FromFile(dir & "/Images/folder_add.png")
            Me.btnPathDel.Image = Image.FromFile(dir & "/Images/folder_delete.png")
            Me.btnSecurityAdd.Image = Image.FromFile(dir & "/Images/Add-Security.png")
            Me.btnSecurityDel.Image = Image.FromFile(dir & "/Images/del-Security.png")
            Me.btnUpdateAll.Image = Image.FromFile(dir & "/Images/Update_All.png")
            Me.btnUpdateSingle.Image = Image.FromFile(dir & "/Images/Update_1.png")
            Me.btnXportAll.Image = Image.FromFile(dir & "/Images/Export.png")
            Me.btnStop.Image = Image.FromFile(dir & "/Images/Stop.png")
		Catch eLoadButtonImages As Exception
			Throw New Exception("Failed to find File ", eLoadButtonImages)
		End Try
		
	End Function
	
	
	''' <summary>
	''' Builds the tree from paths.txt and creates one portfolio per stored folder in file order, so
	''' with PfG starting empty, the Nth folder node's tag index N matches PfG.Portfolio(N).
	''' </summary>
	Private Function TreeViewLoad() As Boolean
		'Procedure to Populate the TreeView with the Metastock Node
		
		Dim objTopNode As New TreeNode("MetaStock")
		Dim x As Integer
		Dim y As Integer
		objTopNode.Name = "Node0"
		objTopNode.Text = "MetaStock"
        ' The tag "Main" is what the handlers test to recognise the top node.
        objTopNode.Tag = "Main"
		objTopNode.Name = "Main"
		Me.TreeView1.Nodes.AddRange(New TreeNode() {objTopNode})
		Me.TreeView1.ImageList = ImageListTreeview
		objTopNode.ImageIndex = 4
		objTopNode.SelectedImageIndex = 4
		
		Dim Paths() As String = ReadPaths
        ' Drops the last entry ReadAll returned before any checks run; for example, three entries
        ' leave two folders to load.
        ReDim Preserve Paths(Paths.Length - 2)
		If Not Paths Is Nothing Then
			If Not Paths.Length = 0 Then
                If Not Paths(0) = "" Then	'Check Empty Paths file returns a null string instead
                    Dim SourceStrArray(Paths.Length - 1) As String
                    Dim DataStrArray(Paths.Length - 1) As String
                    Dim objPathSubNode() As TreeNode
                    Dim objPFSubNode() As TreeNode
                    Dim ThisPortfolio As MFLib.Portfolio

                    For y = 0 To Paths.Length - 1
                        ' Each entry splits on "=" as folder=source=adjusted flag; Paths(y) is
                        ' overwritten with the bare folder last, so the other two fields must be
                        ' taken first.
                        DataStrArray(y) = Split(Paths(y), "=")(2)
                        SourceStrArray(y) = Split(Paths(y), "=")(1)
                        Paths(y) = Split(Paths(y), "=")(0)
                    Next

                    For x = 0 To Paths.Length - 1	'Main Loop to construct Treeview
                        ReDim Preserve objPathSubNode(x)
                        objPathSubNode(x) = New TreeNode
                        If Not DlgOptions.ChkLongPath.Checked Then
                            objPathSubNode(x).Text = ShortDirectory(Paths(x))
                        Else : objPathSubNode(x).Text = Paths(x)
                        End If
                        ' The tag fields are parsed by position elsewhere: field 2 selects the
                        ' portfolio, field 3 is the adjusted flag, and the source text decides the
                        ' data service.
                        objPathSubNode(x).Tag = "Path," & SourceStrArray(x) & "," & x & "," & DataStrArray(x)
                        objPathSubNode(x).ToolTipText() = Paths(x)
                        objPathSubNode(x).ImageIndex = 3
                        objPathSubNode(x).SelectedImageIndex = 3
                        objTopNode.Nodes.Add(objPathSubNode(x))
                        objTopNode.Expand()
                        ' The third argument converts the stored True/False text; the second
                        ' argument is left at its default.
                        ThisPortfolio = New MFLib.Portfolio(Paths(x), , CBool(DataStrArray(x)))
                        PfG.add(ThisPortfolio)
                        y = 0
                        ' The child array is resized per folder (a portfolio with 12 securities
                        ' gives indexes 0 to 11), and children are added in the portfolio's own
                        ' security order, so at load child node x matches Security(x).
                        ReDim Preserve objPFSubNode(PfG.Portfolio(x).SecurityCount - 1)
                        For y = 0 To PfG.Portfolio(x).SecurityCount - 1
                            objPFSubNode(y) = New TreeNode
                            objPFSubNode(y).Text = PfG.Portfolio(x).Security(y).Symbol
                            objPFSubNode(y).ImageIndex = 0
                            objPFSubNode(y).SelectedImageIndex = 0
                            ' Green marks a security the library reports as up to date; red marks
                            ' one that is not.
                            If PfG.Portfolio(x).Security(y).IsUpToDate = True Then
                                objPFSubNode(y).ForeColor = Color.Green
                            Else : objPFSubNode(y).ForeColor = Color.Red
                            End If
                            objPathSubNode(x).Nodes.Add(objPFSubNode(y))
                            ' Lets the window repaint while large portfolios load.
                            System.Windows.Forms.Application.DoEvents()
                        Next
                    Next
                End If
			End If
		End If
		
	End Function
	
	''' <summary>
	''' Each element is one stored line; any read failure is rethrown wrapped, which stops
	''' TreeViewLoad.
	''' </summary>
	Private Function ReadPaths() As String()
		'Read paths stored in txt file and returns array of paths ' + Source as CSV
		Try
			Dim ThisFile As New NormalCSV(Application.StartupPath & "\paths.txt")
            Return ThisFile.ReadAll

		Catch ePaths As Exception
			Throw New Exception("Read Paths File Failed: ", ePaths)
		End Try
		
	End Function
	
	''' <summary>
	''' The value joins the source and the flag with "=", matching the fields TreeViewLoad splits
	''' from each line after the folder path.
	''' </summary>
	Private Function WritePaths(ByVal Path As String, ByVal DataSource As String, ByVal Adjusted As Boolean) As Boolean
		'Procedure writes paths to txt file and to the local string array PathStr()
		Try
			Dim ThisFile As New NormalCSV(Application.StartupPath & "\paths.txt")
			
			If Adjusted = True Then
				ThisFile.Write(Path, DataSource & "=True")
			Else : ThisFile.Write(Path, DataSource & "=False")
			End If
			ThisFile.Save()
            Return True
		Catch ePaths As Exception
            WritePaths = False
			Throw New Exception("Write Paths File Failed: ", ePaths)
		End Try
		
	End Function
	
	''' <summary>
	''' Deletes the entry keyed by the given folder path; RemovePath passes the path as the
	''' portfolio reports it.
	''' </summary>
	Private Function RemovePaths(ByVal Path As String) As Boolean
		'Remove paths from text file and array(increasing the upper bound of PathsArray by -1)
		Dim ThisFile As NormalCSV
        Try
            ThisFile = New NormalCSV(Application.StartupPath & "\paths.txt")
            ThisFile.Delete(Path)
            ThisFile.Save()
            Return True
        Catch ePaths As Exception
            RemovePaths = False
            Throw New Exception("Write Paths File Failed: ", ePaths)
        End Try
    End Function

    	''' <summary>
    	''' Only security nodes reach updateQuoteList: folder tags contain "Path", the top node's
    	''' tag is "Main", and security nodes carry no tag, so they pass both tests.
    	''' </summary>
    	Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
		If InStr(TreeView1.SelectedNode.Tag, "Path") = 0 And Not TreeView1.SelectedNode.Tag = "Main" Then
			Dim node As TreeNode = TreeView1.SelectedNode
			updateQuoteList(node)
		End If
	End Sub
	
	''' <summary>
	''' Only an OK result writes the dialog's state to options.txt.
	''' </summary>
	Private Sub OptionsStripMenuItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptionsStripMenuItem.Click
		DlgOptions.ShowDialog()
		If DlgOptions.DialogResult = Windows.Forms.DialogResult.OK Then
			WriteOptions()
		End If
		
	End Sub
	
	''' <summary>
	''' Copies options.txt into the options dialog's controls; a flag is checked only when its
	''' stored text is exactly "True", so any other or missing value unchecks it.
	''' </summary>
	Private Function ReadOptions() As Boolean
		Try
			If System.IO.File.Exists(Application.StartupPath & "\options.txt") Then
				Dim objnoptions As New NormalCSV(Application.StartupPath & "\options.txt")
				
				If objnoptions.Read("chkLongPath") = "True" Then
					DlgOptions.ChkLongPath.Checked = True
				Else : DlgOptions.ChkLongPath.Checked = False
				End If
				If objnoptions.Read("chkMASTEROverRide") = "True" Then
					DlgOptions.chkMASTEROverRide.Checked = True
				Else : DlgOptions.chkMASTEROverRide.Checked = False
				End If
				If objnoptions.Read("chkYahooDelayed") = "True" Then
					DlgOptions.chkYahooDelayed.Checked = True
				Else : DlgOptions.chkYahooDelayed.Checked = False
				End If
				DlgOptions.txtSymbolListPath.Text = objnoptions.Read("txtSymbolListPath")
				ReadOptions = True
			Else
				' With no options file, every flag defaults to on and a default symbol-list folder
				' is used; these are then written out so later starts read them back.
				DlgOptions.ChkLongPath.Checked = True
				DlgOptions.chkYahooDelayed.Checked = True
				DlgOptions.chkMASTEROverRide.Checked = True
				DlgOptions.txtSymbolListPath.Text = "C:\Program Files\Equis\The DownLoader"
				WriteOptions()
				ReadOptions = True
			End If
			
		Catch eReadOptions As Exception
			' Any error is swallowed and reported only through the False result, which
			' MainForm_Load ignores.
			ReadOptions = False
		End Try
		
	End Function
	
	''' <summary>
	''' Writes the same four keys ReadOptions reads, storing the checkboxes as "True" or "False"
	''' text.
	''' </summary>
	Private Function WriteOptions() As Boolean
		Dim objNOptions As New NormalCSV(Application.StartupPath & "\options.txt")
		
		Try
			If DlgOptions.ChkLongPath.Checked Then
				objNOptions.Write("chkLongPath", "True")
			Else : objNOptions.Write("chkLongPath", "False")
			End If
			If DlgOptions.chkMASTEROverRide.Checked Then
				objNOptions.Write("chkMASTEROverRide", "True")
			Else : objNOptions.Write("chkMASTEROverRide", "False")
			End If
			If DlgOptions.chkYahooDelayed.Checked Then
				objNOptions.Write("chkYahooDelayed", "True")
			Else : objNOptions.Write("chkYahooDelayed", "False")
			End If
			objNOptions.Write("txtSymbolListPath", DlgOptions.txtSymbolListPath.Text)
			objNOptions.Save()
            Return True
		Catch eOptions As Exception
			Throw New Exception("Unable to Write options to file", eOptions)
		End Try
		
	End Function
	
	''' <summary>
	''' Shared by the toolbar button and two menu items; folder and top nodes are ignored, and the
	''' grid is refreshed after the update so new quotes appear.
	''' </summary>
	Private Sub btnUpdateSingle_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnUpdateSingle.Click, UpdateSingleStripmnu.Click, UpdateSingleToolStripMenuItem.Click
		Dim node As TreeNode
		If Not TreeView1.SelectedNode Is Nothing AndAlso (InStr(TreeView1.SelectedNode.Tag, "Path") = 0 And Not TreeView1.SelectedNode.Tag = "Main") Then
			node = TreeView1.SelectedNode
			UpdateSingle(node)
			updateQuoteList(node)
		End If
		
	End Sub
	
	''' <summary>
	''' Fills the grid with every quote of the selected security, loading its quotes before reading
	''' them and unloading them afterward, so the quotes are held only while the grid is built.
	''' </summary>
	Public Sub updateQuoteList(ByRef objnode As TreeNode)
        'Updates the DataGridView with the Selected Metafile
        If InStr(TreeView1.SelectedNode.Tag, "Path") = 0 Then
            Dim y, x As Integer
            ' The parameter is replaced by the current selection, so the caller's variable is
            ' overwritten through ByRef and the node passed in is not otherwise used.
            objnode = TreeView1.SelectedNode
            Dim SelectedSecurity As MFLib.Metafile

            Dim SelectedPortfolioIndex As Integer
            DataGridView1.SelectAll()
            DataGridView1.ClearSelection()
            DataGridView1.Rows.Clear()
            ' Field 2 of the parent folder's tag gives the portfolio; for example, the tag
            ' "Path,Yahoo EOD,1,True" selects PfG.Portfolio(1), and the security is then found by
            ' its symbol text.
            SelectedPortfolioIndex = Convert.ToInt16(Split(objnode.Parent.Tag, ",")(2))
            SelectedSecurity = PfG.Portfolio(SelectedPortfolioIndex).Security(objnode.Text)
            SelectedSecurity.LoadQuotes()
            ' Waits, pumping messages, until QuotesAreLoaded is True; the loop has no other exit.
            Do Until SelectedSecurity.QuotesAreLoaded = True
                System.Windows.Forms.Application.DoEvents()
            Loop
            y = 0
            If SelectedSecurity.CountQuotes > 0 Then
                For x = 0 To SelectedSecurity.CountQuotes - 1
                    DataGridView1.Rows.Add()
                    ' The date is shown as month/day/year without zero padding; the columns then
                    ' run open, high, low, close, open interest and volume, with volume as a whole
                    ' number.
                    DataGridView1.Rows(y).Cells(0).Value = SelectedSecurity.GetQuote(y).QDate.Month & "/" & SelectedSecurity.GetQuote(y).QDate.Day & "/" & SelectedSecurity.GetQuote(y).QDate.Year
                    DataGridView1.Rows(y).Cells(1).Value = SelectedSecurity.GetQuote(y).QOpen
                    DataGridView1.Rows(y).Cells(2).Value = SelectedSecurity.GetQuote(y).QHigh
                    DataGridView1.Rows(y).Cells(3).Value = SelectedSecurity.GetQuote(y).QLow
                    DataGridView1.Rows(y).Cells(4).Value = SelectedSecurity.GetQuote(y).QClose
                    DataGridView1.Rows(y).Cells(5).Value = SelectedSecurity.GetQuote(y).QInterest
                    DataGridView1.Rows(y).Cells(6).Value = Convert.ToInt64(SelectedSecurity.GetQuote(y).QVolume)
                    y = y + 1
                Next x
            End If
            DataGridView1.CurrentCell = DataGridView1.Rows(y).Cells(0)
            SelectedSecurity.UnloadQuotes()
            ' Waits the same way for the unload to be reported before returning.
            Do While SelectedSecurity.QuotesAreLoaded = True
                System.Windows.Forms.Application.DoEvents()
            Loop
        End If
	End Sub
	
	Private Sub btnUpdateAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdateAll.Click, UpdateAllToolStripMenuItem.Click
		UpdateAll()
	End Sub
	
	''' <summary>
	''' Passes the selected node as the one folder to update.
	''' </summary>
	Private Sub UpdatePathStripmnu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdatePathStripmnu.Click
		UpdateAll(TreeView1.SelectedNode)
	End Sub
	
	''' <summary>
	''' Updates every path, or only PathNode when it is given.
	''' </summary>
	Private Sub UpdateAll(Optional ByVal PathNode As TreeNode = Nothing)
		'Updates All securities within Treeview.
		Dim objsnode As TreeNode
		Dim x As Integer = 0
        Dim y As Integer = 0
        Dim LastPath As Integer
		
		TreeView1.Focus()
		' Folder nodes are children of the top node, and their positions serve both as tree
		' indexes and as the loop range.
		objsnode = TreeView1.Nodes(0)
        LastPath = objsnode.Nodes.Count - 1
        If Not PathNode Is Nothing Then
            ' A given node restricts the loop to its own position; for example, the third folder
            ' node gives y = 2 and LastPath = 2.
            y = PathNode.Index
            LastPath = y
        End If
		'set up timer and Progress Bar
        StartTime = Now()
        For y = y To LastPath
            'Enable Timer and Switch off Stop button
            Timer1.Enabled = True
            btnStop.Enabled = True
            UpdateProcessStop = False
            'sets portfolio Index
            GblPortfolioIndex = Convert.ToInt16(Split(objsnode.Nodes(y).Tag, ",")(2))
            ' ThreadCount and the delayed-quote option are set before Update is called for this
            ' run.
            PfG.Portfolio(GblPortfolioIndex).ThreadCount = 6
            PfG.Portfolio(GblPortfolioIndex).Use20Min() = DlgOptions.chkYahooDelayed.Checked
            ' The tag decides the source: "BSE EOD" found after position 1 selects BSE, and
            ' anything else, including "Yahoo EOD", uses Yahoo. Since the tag starts with "Path,",
            ' the source text begins at position 6.
            PfG.Portfolio(GblPortfolioIndex).Update(If(InStr(objsnode.Nodes(y).Tag, "BSE EOD") > 1, DataProviders.Service.BSE, DataProviders.Service.Yahoo))
            'While the timer is enabled do nothing (except allow windows to work)
            While Timer1.Enabled
                ' The loop ends only when Timer1_Tick sees UpdatePercentage reach 1 or when the
                ' stop flag is acted on below; DoEvents lets those handlers run.
                System.Windows.Forms.Application.DoEvents()
                'Timer will stop if process is stopped.
                If UpdateProcessStop Then
                    ' Asks the library to stop and switches the timer off, so the wait loop ends
                    ' on its next test.
                    PfG.Portfolio(GblPortfolioIndex).StopUpdate()
                    Timer1.Enabled = False
                    ' The stopped portfolio still gets its nodes coloured, and the Exit For
                    ' below skips the remaining portfolios.
                End If
            End While
            'Update Overall Progress Bar
            PrBrOverall.Value = ((y + 1) / objsnode.Nodes.Count) * 100
            ' The overall bar just above counts finished folders among all folder nodes; for
            ' example, the second of four gives (1+1)/4*100 = 50. Each child is then coloured
            ' green or red and given icon 2 if its last update brought quotes, otherwise icon 1.
            For x = 0 To PfG.Portfolio(GblPortfolioIndex).SecurityCount - 1
                If PfG.Portfolio(GblPortfolioIndex).Security(x).IsUpToDate = True Then
                    objsnode.Nodes(y).Nodes(x).ForeColor = Color.Green
                Else : objsnode.Nodes(y).Nodes(x).ForeColor = Color.Red
                End If
                If PfG.Portfolio(GblPortfolioIndex).Security(x).LastUpdateQuoteCount > 0 Then
                    objsnode.Nodes(y).Nodes(x).ImageIndex = 2
                    objsnode.Nodes(y).Nodes(x).SelectedImageIndex = 2
                Else
                    objsnode.Nodes(y).Nodes(x).ImageIndex = 1
                    objsnode.Nodes(y).Nodes(x).SelectedImageIndex = 1
                End If
            Next
            ' Leaves the loop only after the stopped portfolio's nodes have been coloured.
            If UpdateProcessStop Then Exit For
        Next
        ' Both are reset whether the run completed or was stopped.
        btnStop.Enabled = False
		UpdateProcessStop = False
	End Sub
	
	''' <summary>
	''' Updates one security directly through its Metafile rather than through the portfolio's
	''' threaded update, so no timer or progress bar is involved; it then saves the security and
	''' sets its node's colour and icon.
	''' </summary>
	Private Sub UpdateSingle(ByVal objNode As TreeNode)
		'Updates Single Security
		
		Dim Adjusted As Boolean
        Dim PortfolioIndex As Integer
        Dim Count As Integer
        Try

            ' Fields 2 and 3 of the parent folder's tag give the portfolio index and the adjusted
            ' flag passed to the update.
            PortfolioIndex = Convert.ToInt16(Split(objNode.Parent.Tag, ",")(2))
            Adjusted = Convert.ToBoolean(Split(objNode.Parent.Tag, ",")(3))
            lblSecurity.Text() = objNode.Text
            ' Only the two known source names trigger an update; a tag with neither leaves Count
            ' at 0, but the security is still saved and its node recoloured.
            If InStr((objNode.Parent.Tag), "Yahoo EOD") > 1 Then
                PfG.Portfolio(PortfolioIndex).Use20Min() = DlgOptions.chkYahooDelayed.Checked
                Count = PfG.Portfolio(PortfolioIndex).Security(objNode.Text).Update(MFLib.DataProviders.Service.Yahoo, Adjusted, DlgOptions.chkYahooDelayed.Checked())
            ElseIf InStr((objNode.Parent.Tag), "BSE EOD") > 1 Then
                Count = PfG.Portfolio(PortfolioIndex).Security(objNode.Text).Update(MFLib.DataProviders.Service.BSE, Adjusted, DlgOptions.chkYahooDelayed.Checked())
            End If
            PfG.Portfolio(PortfolioIndex).Security(objNode.Text).Save()
            If PfG.Portfolio(PortfolioIndex).Security(objNode.Text).IsUpToDate = True Then
                objNode.ForeColor = Color.Green
            Else : objNode.ForeColor = Color.Red
            End If
            ' Icon 2 marks a security that received quotes in this update; icon 1 marks one that
            ' received none.
            If Count > 0 Then
                lblQuotesDown.Text = Count
                objNode.ImageIndex = 2
                objNode.SelectedImageIndex = 2
            Else
                objNode.ImageIndex = 1
                objNode.SelectedImageIndex = 1
            End If
        Catch eUpdate As System.Exception
            ' Any failure is swallowed and shown only as icon 1, the same as receiving no new
            ' quotes.
            objNode.ImageIndex = 1
            objNode.SelectedImageIndex = 1
        End Try
    End Sub
	
    Private Sub btnPathAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPathAdd.Click, AddPathStripmnu.Click, mnuFileAddPath.Click
        PathAdd()
    End Sub

    Private Sub btnPathDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPathDel.Click, RemovePathStripmnu.Click, mnuFileRemovePath.Click
        RemovePath()
    End Sub
    ''' <summary>
    ''' Adds an existing MetaStock folder, recognised by a MASTER file, after the user picks its
    ''' data source; only "Yahoo EOD" and "BSE EOD" are accepted, and any other choice adds nothing.
    ''' </summary>
    Private Sub PathAdd()
        'Adds Metastock Path to Treeview and relevant structures.
        Dim objnewpathdialog As New BrowseForFoldersDialog
        Dim objnsubsubnode() As TreeNode
        Dim objnSubNode, objnPaths As TreeNode
        Dim physpath As String
        Dim ThisPortfolio As MFLib.Portfolio
        Dim x As Integer

        objnewpathdialog.Description = "Select a directory"
        If objnewpathdialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The trailing backslash is part of the stored path, and ShortDirectory relies on it.
            physpath = objnewpathdialog.Path & "\"
            If System.IO.File.Exists(physpath & "MASTER") Then
                DataSourceSelect.ShowDialog()
                If DataSourceSelect.DialogResult = DialogResult.OK And (DataSourceSelect.cmbDataSource.Text = "Yahoo EOD" Or DataSourceSelect.cmbDataSource.Text = "BSE EOD") Then
                    objnPaths = TreeView1.TopNode
                    objnSubNode = New TreeNode
                    If Not DlgOptions.ChkLongPath.Checked Then
                        objnSubNode.Text = ShortDirectory(physpath)
                    Else : objnSubNode.Text = physpath
                    End If
                    ' PfG.Count is read before add, so the index equals the position the new
                    ' portfolio takes; for example, with two portfolios loaded the tag holds 2.
                    objnSubNode.Tag = "Path," & DataSourceSelect.cmbDataSource.Text & "," & PfG.Count & "," & DataSourceSelect.chkAdjusted.Checked
                    objnSubNode.ToolTipText = physpath
                    objnSubNode.ImageIndex = 3
                    objnSubNode.SelectedImageIndex = 3
                    objnPaths.Nodes.Add(objnSubNode)
                    objnPaths.Expand()
                    ThisPortfolio = New MFLib.Portfolio(physpath, , DataSourceSelect.chkAdjusted.Checked)
                    PfG.add(ThisPortfolio)
                    x = 0
                    ReDim Preserve objnsubsubnode(PfG.Portfolio(PfG.Count - 1).SecurityCount - 1)
                    For x = 0 To PfG.Portfolio(PfG.Count - 1).SecurityCount - 1
                        objnsubsubnode(x) = New TreeNode
                        objnsubsubnode(x).Text = PfG.Portfolio(PfG.Count - 1).Security(x).Symbol
                        objnsubsubnode(x).ImageIndex = 0
                        objnsubsubnode(x).SelectedImageIndex = 0
                        ' Here "up to date" means the last stored date equals LastTradingDate();
                        ' TreeViewLoad asks IsUpToDate instead.
                        If PfG.Portfolio(PfG.Count - 1).Security(x).LDate = LastTradingDate() Then
                            objnsubsubnode(x).ForeColor = Color.Green
                        Else : objnsubsubnode(x).ForeColor = Color.Red
                        End If
                        objnSubNode.Nodes.Add(objnsubsubnode(x))
                        System.Windows.Forms.Application.DoEvents()
                    Next
                    ' paths.txt is written last, after the portfolio and its nodes exist, so an
                    ' earlier failure leaves the file unchanged.
                    WritePaths(physpath, DataSourceSelect.cmbDataSource.Text, DataSourceSelect.chkAdjusted.Checked)
                End If
            Else : MsgBox("This Directory does not contain any MetaStock Data")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Removes a folder from paths.txt, the tree and PfG, whether the folder node or one of its
    ''' securities is selected.
    ''' </summary>
    Private Sub RemovePath()
        Dim Index As Integer

        If TreeView1.SelectedNode Is Nothing Then Exit Sub
        If MsgBox("Are you sure you want to remove this path from Meta-All?", MsgBoxStyle.YesNo, "Meta-All") = MsgBoxResult.Yes Then
            If InStr(TreeView1.SelectedNode.Tag, "Path") > 0 Then
                Index = Convert.ToInt16(Split(TreeView1.SelectedNode.Tag, ",")(2))
                ' The path is read from PfG before PfG.Remove discards that portfolio.
                RemovePaths(PfG.Portfolio(Index).Path)
                TreeView1.SelectedNode.Remove()
                PfG.Remove(Index)
            Else
                ' Nothing is removed when the top node is selected.
                If TreeView1.SelectedNode.Text = "MetaStock" Then
                Else
                    Index = Convert.ToInt16(Split(TreeView1.SelectedNode.Parent.Tag, ",")(2))
                    RemovePaths(PfG.Portfolio(Index).path)
                    TreeView1.SelectedNode.Parent.Remove()
                    PfG.Remove(index)
                End If
            End If
        End If
    End Sub

    Private Sub mnuFileExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Adds either one typed symbol or, when the dialog returns "[MULTIPLE]", the whole list chosen
    ''' in SelectSecurity, to the selected folder's portfolio and tree.
    ''' </summary>
    Private Sub btnSecurityAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSecurityAdd.Click, mnuSecurityAdd.Click, AddSecurityStripmnu.Click
        '   Add Security to Metastock Portfolio
        Dim objSymbol As New AddSecurity
        Dim portfolioIndex As Integer
        Dim objnode, objsubnode As TreeNode
        Dim NewSecurities() As MFLib.SymbolFileRecord
        Dim x As Long

        objnode = TreeView1.SelectedNode

        If Not objnode Is Nothing Then
            If Not objnode.Text = "MetaStock" Then
                If InStr(objnode.Tag, "Path") > 0 Then
                    ' txtPath doubles as the test that a folder was found: it stays empty when
                    ' nothing or the top node is selected, which leads to the message at the end.
                    objSymbol.txtPath.Text = objnode.Text
                    portfolioIndex = Convert.ToInt16(Split(objnode.Tag, ",")(2))
                ElseIf InStr(objnode.Parent.Tag, "Path") > 0 Then
                    objSymbol.txtPath.Text = objnode.Parent.Text
                    portfolioIndex = Convert.ToInt16(Split(objnode.Parent.Tag, ",")(2))
                End If
            End If
        End If
        If Not objSymbol.txtPath.Text = "" Then
			objSymbol.ShowDialog()
			If objSymbol.DialogResult = DialogResult.OK Then
                If objSymbol.txtSym.Text = "[MULTIPLE]" Then

                    ' Copies the list, so the loop works on its own array rather than on
                    ' SelectSecurity.securitylist.
                    ReDim NewSecurities(SelectSecurity.securitylist.Length - 1)
                    Array.Copy(SelectSecurity.securitylist, NewSecurities, SelectSecurity.securitylist.Length)
                Else
                    ReDim NewSecurities(0)
                    NewSecurities(0) = New MFLib.SymbolFileRecord
                    NewSecurities(0).symbol = objSymbol.txtSym.Text
                    NewSecurities(0).issueName = objSymbol.txtDescrip.Text
                End If
                For x = 0 To NewSecurities.Length - 1
                    Try
                        ' Issue names are cut to their first 16 characters (a 20-character name
                        ' keeps 16), and all new securities share the calendar's start date.
                        PfG.Portfolio(portfolioIndex).NewSecurity(NewSecurities(x).symbol, Microsoft.VisualBasic.Left(NewSecurities(x).issueName, 16), objSymbol.calStartDate.SelectionStart.Date)
                        ' New nodes are red because no quotes exist yet; they go under the folder
                        ' node itself or under the selected security's parent.
                        If InStr(objnode.Tag, "Path") > 0 Then
                            objsubnode = New TreeNode
                            objsubnode.Text = NewSecurities(x).symbol
                            objsubnode.ImageIndex = 0
                            objsubnode.SelectedImageIndex = 0
                            objsubnode.ForeColor = System.Drawing.Color.Red
                            objnode.Nodes.Add(objsubnode)
                        Else
                            objsubnode = New TreeNode
                            objsubnode.Text = NewSecurities(x).symbol
                            objsubnode.ImageIndex = 0
                            objsubnode.SelectedImageIndex = 0
                            objsubnode.ForeColor = System.Drawing.Color.Red
                            objnode.Parent.Nodes.Add(objsubnode)
                        End If
                        System.Windows.Forms.Application.DoEvents()
                    Catch eAddSecurity As Exception
                        ' A duplicate symbol is skipped without adding a node, so the rest of the
                        ' list is still processed; any other error is rethrown and stops the
                        ' remaining additions.
                        If InStr(eAddSecurity.ToString, "Symbol already in database") > 0 Then
                            'do nothing
                        Else
                            Throw New Exception("Unable to Create Security", eAddSecurity)
                        End If
                    End Try
                Next
            End If
        Else
            MsgBox("No Path has been selected.", , "Add Security")
        End If
    End Sub

    ''' <summary>
    ''' Deletes the selected security from its portfolio and the tree after confirmation; folder and
    ''' top nodes are ignored.
    ''' </summary>
    Private Sub btnSecurityDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSecurityDel.Click, mnuSecurityDel.Click, RemoveSecurityStripmnu.Click
        'Remove Security from Portfolio
        Dim response As Integer
        Dim security As String
        Dim PortfolioIndex As Integer
        Dim objnode As TreeNode

        objnode = TreeView1.SelectedNode
        If Not objnode Is Nothing AndAlso (InStr(objnode.Tag, "Path") = 0 And Not TreeView1.SelectedNode.Tag = "Main") Then
            response = MsgBox("Are you sure you want to Delete this Security?", MsgBoxStyle.YesNo, "Meta-All")
            If response = MsgBoxResult.Yes Then
                PortfolioIndex = Convert.ToInt16(Split(objnode.Parent.Tag, ",")(2))
                security = objnode.Text
                ' The portfolio is changed before the node is removed, while SelectedNode still
                ' refers to this security.
                PfG.Portfolio(PortfolioIndex).Delete(security)
                TreeView1.SelectedNode.Remove()
            Else
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' A right-click selects the node under the pointer, so the context menu and the handlers it
    ''' calls work on that node.
    ''' </summary>
    Private Sub Treeview1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TreeView1.MouseClick
        Dim objcurrentnode As TreeNode
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' The clicked node, else the selected one, is selected, so the menu applies to it.
            objcurrentnode = If(TreeView1.GetNodeAt(e.Location), TreeView1.SelectedNode)
            If objcurrentnode Is Nothing Then Exit Sub
            TreeView1.SelectedNode = objcurrentnode
            ' Items 3, 4 and 5 are matched to node kinds: the top node leaves item 3 enabled, a
            ' folder node item 4, and a security node item 5; mnuTreeview_Closed turns all three
            ' back on.
            If TreeView1.SelectedNode.Tag = "Main" Then
                mnuTreeview.Items.Item(4).Enabled = False
                mnuTreeview.Items.Item(5).Enabled = False
            ElseIf InStr(objcurrentnode.Tag, "Path") > 0 Then
                mnuTreeview.Items.Item(3).Enabled = False
                mnuTreeview.Items.Item(5).Enabled = False
            Else
                mnuTreeview.Items.Item(3).Enabled = False
                mnuTreeview.Items.Item(4).Enabled = False
            End If
            mnuTreeview.Show(TreeView1, e.Location)
        End If
    End Sub

    ''' <summary>
    ''' Exports every security of every folder to a text file named after its symbol in that folder,
    ''' loading each security's quotes only for its own export, and marks its node with icon 2 on
    ''' success or icon 1 on failure.
    ''' </summary>
    Private Sub btnXportAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnXportAll.Click, mnuEXportAllToASCII.Click, mnuXportAll.Click
        Dim y, x As Integer
        Dim metafile As MFLib.Metafile
        Dim ThisNode As TreeNode
        Dim ThisSymbol, PortfolioPath As String
        Dim PortfolioIndex As Integer

        TreeView1.Focus()
        Dim objs As TreeNode = TreeView1.Nodes.Item(0)
        Dim colschild As TreeNodeCollection = objs.Nodes
        For y = 0 To colschild.Count - 1
            Dim colssubchild As TreeNodeCollection = colschild.Item(y).Nodes
            PortfolioIndex = Convert.ToInt16(Split(colschild.Item(y).Tag, ",")(2))
            PortfolioPath = PfG.Portfolio(PortfolioIndex).Path
            For x = 0 To colssubchild.Count - 1
                ' Children of folder nodes are securities, so each of them passes this test.
                If InStr(colssubchild.Item(x).Tag, "Path") = 0 And Not colssubchild.Item(x).Tag = "Main" Then
                    ThisNode = colssubchild.Item(x)
                    ' Security(x) is looked up by position. This relies on the child nodes being
                    ' in the same order as the portfolio's securities; the portfolio index comes
                    ' from the path node's tag.
                    metafile = PfG.Portfolio(PortfolioIndex).Security(x)
                    metafile.LoadQuotes()
                    ThisSymbol = metafile.Symbol
                    If XportSingle(PortfolioPath, ThisSymbol, metafile) Then
                        colssubchild.Item(x).SelectedImageIndex = 2
                        colssubchild.Item(x).ImageIndex = 2
                    Else
                        colssubchild.Item(x).SelectedImageIndex = 1
                        colssubchild.Item(x).ImageIndex = 1
                    End If
                    metafile.UnloadQuotes()
                    System.Windows.Forms.Application.DoEvents()
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Writes a header line followed by one comma-separated line per quote in the header's column
    ''' order; any error jumps to Xexception, so the result is False and nothing is raised.
    ''' </summary>
    Private Function XportSingle(ByRef path As String, ByRef Symbol As String, ByRef MFSecurity As MFLib.Metafile) As Boolean
        ' The output folder is the portfolio's folder, not the node text, which without the
        ' long-path option is the shortened "\name\" form.
        Dim ThisFile As New NormalCSV(path & Symbol & ".txt")
        Dim x As Integer
        On Error GoTo Xexception
        x = 0
        ThisFile.DeleteALL()
        ThisFile.WriteCSVLine("DATE,OPEN,HIGH,LOW,CLOSE,VOLUME,OPEN INTEREST")
        For x = 0 To MFSecurity.CountQuotes - 1
            ThisFile.WriteCSVLine(MFSecurity.GetQuote(x).QDate & "," & MFSecurity.GetQuote(x).QOpen & "," & MFSecurity.GetQuote(x).QHigh & "," & _
                MFSecurity.GetQuote(x).QLow & "," & MFSecurity.GetQuote(x).QClose & "," & MFSecurity.GetQuote(x).QVolume _
                & "," & MFSecurity.GetQuote(x).QInterest)
            ' Keeps the window responsive during long quote histories.
            System.Windows.Forms.Application.DoEvents()
        Next
        ThisFile.Save()
        Return True
Xexception:
        Return False
    End Function

    ''' <summary>
    ''' Puts every security node back to icon 0, clearing the success and failure marks left by
    ''' updates and exports.
    ''' </summary>
    Private Function ResetIcons() As Boolean
        Dim y, x As Integer

        TreeView1.Focus()
        Dim objs As TreeNode = TreeView1.Nodes.Item(0)
        Dim colschild As TreeNodeCollection = objs.Nodes
        For y = 0 To colschild.Count - 1
            Dim colssubchild As TreeNodeCollection = colschild.Item(y).Nodes
            For x = 0 To colssubchild.Count - 1
                If InStr(colssubchild.Item(x).Tag, "Path") = 0 And Not colssubchild.Item(x).Tag = "Main" Then
                    colssubchild.Item(x).SelectedImageIndex = 0
                    colssubchild.Item(x).ImageIndex = 0
                    System.Windows.Forms.Application.DoEvents()
                End If
            Next
        Next
    End Function

    Private Sub mnuResetStatusIcons_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuResetStatusIcons.Click
        Try
            ResetIcons()
        Catch eResetIcons As Exception
            ' The new message replaces the original error, which is not passed on as the inner
            ' exception.
            Throw New Exception("Could not reset Status Icons")
        End Try
    End Sub

    Private Sub mnuAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAbout.Click
        DlgAbout.Show()
    End Sub

    ''' <summary>
    ''' Exports only the selected security, found by its symbol text in the parent folder's
    ''' portfolio, to that portfolio's folder.
    ''' </summary>
    Private Sub mnuEXportSingle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEXportSingle.Click, mnuXportSingle.Click
        Dim ThisSymbol As String
        Dim metafile As MFLib.Metafile
        Dim objnode As TreeNode
        Dim PortfolioIndex As Integer

        If Not TreeView1.SelectedNode Is Nothing AndAlso (InStr(TreeView1.SelectedNode.Tag, "Path") = 0 And Not TreeView1.SelectedNode.Tag = "Main") Then
            objnode = TreeView1.SelectedNode
            PortfolioIndex = Convert.ToInt16(Split(objnode.Parent.Tag, ",")(2))
            metafile = PfG.Portfolio(PortfolioIndex).Security(objnode.Text)
            metafile.LoadQuotes()
            ThisSymbol = metafile.Symbol
            If XportSingle(PfG.Portfolio(PortfolioIndex).Path, ThisSymbol, metafile) Then
                objnode.SelectedImageIndex = 2
                objnode.ImageIndex = 2
            Else
                objnode.SelectedImageIndex = 1
                objnode.ImageIndex = 1
            End If
            metafile.UnloadQuotes()
        Else
            MsgBox("Export Single to Ascii: FAILED.....Select a Security", , "Export to Ascii")
        End If
    End Sub

    ''' <summary>
    ''' Registers a new, empty folder as a portfolio: unlike PathAdd, it refuses folders that
    ''' already hold a MASTER file, and it adds no security nodes.
    ''' </summary>
    Private Sub BtnCreateSecurityPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
            BtnCreateSecurityPath.Click, mnuFileNewPath.Click
        Dim objnewpathdialog As New BrowseForFoldersDialog
        Dim objnSubNode, objnPaths As TreeNode
        Dim physpath As String
        Dim ThisPortfolio As MFLib.Portfolio

        objnewpathdialog.Description = "Select a directory"
        If objnewpathdialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            physpath = objnewpathdialog.Path & "\"
            If System.IO.File.Exists(physpath & "MASTER") Then
                MsgBox("Unable to create new Metastock Directory.  This directory already contains Metastock Data.", , "Create MetaStock Directory")
            Else
                DataSourceSelect.ShowDialog()
                If DataSourceSelect.DialogResult = DialogResult.OK And (DataSourceSelect.cmbDataSource.Text = "Yahoo EOD" Or DataSourceSelect.cmbDataSource.Text = "BSE EOD") Then
                    objnPaths = TreeView1.TopNode
                    objnSubNode = New TreeNode
                    If Not DlgOptions.ChkLongPath.Checked Then
                        objnSubNode.Text = ShortDirectory(physpath)
                    Else : objnSubNode.Text = physpath
                    End If
                    objnSubNode.Tag = "Path," & DataSourceSelect.cmbDataSource.Text & "," & PfG.Count & "," & DataSourceSelect.chkAdjusted.Checked
                    ' Here the tooltip shows the data source, whereas PathAdd and TreeViewLoad
                    ' show the folder path.
                    objnSubNode.ToolTipText = DataSourceSelect.cmbDataSource.Text
                    objnSubNode.ImageIndex = 3
                    objnSubNode.SelectedImageIndex = 3
                    objnPaths.Nodes.Add(objnSubNode)
                    objnPaths.Expand()
                    ' The second argument is False here, whereas PathAdd leaves it at its default.
                    ThisPortfolio = New MFLib.Portfolio(physpath, False, DataSourceSelect.chkAdjusted.Checked)
                    PfG.add(ThisPortfolio)
                    WritePaths(physpath, DataSourceSelect.cmbDataSource.Text, DataSourceSelect.chkAdjusted.Checked)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keeps only the last folder name wrapped in backslashes, so the input must end with a
    ''' backslash; for example, "C:\Data\Stocks\" splits into C:, Data, Stocks and an empty last
    ''' item, giving "\Stocks\".
    ''' </summary>
    Private Function ShortDirectory(ByVal directory As String) As String
        Dim strDir() As String

        strDir = Split(directory, "\")
        ShortDirectory = "\" & strDir(strDir.Length - 2) & "\"
    End Function

    ''' <summary>
    ''' Runs while UpdateAll's wait loop pumps messages, reporting elapsed time, the current
    ''' portfolio's progress, its quote count and the securities in progress, and ending that
    ''' portfolio's wait once progress reaches 1.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim ElapsedSeconds As Integer
        Dim ElapsedMinutes As Integer

        ElapsedMinutes = DateDiff(DateInterval.Minute, StartTime, Now)
        ' Seconds are the remainder after whole minutes, padded to two digits; for example, 125
        ' seconds gives 2 and 5, shown as "2:05".
        ElapsedSeconds = DateDiff(DateInterval.Second, StartTime, Now) - (ElapsedMinutes * 60)
        If ElapsedSeconds < 10 Then
            lblElapsedTime.Text = CStr(ElapsedMinutes) & ":0" & CStr(ElapsedSeconds)
        Else
            lblElapsedTime.Text = CStr(ElapsedMinutes) & ":" & CStr(ElapsedSeconds)
        End If
        ' UpdatePercentage is treated as a fraction; a value of zero or less leaves the bar
        ' unchanged.
        If Not PfG.Portfolio(GblPortfolioIndex).UpdatePercentage * 100 <= 0 Then
            PrBrPortfolio.Value = PfG.Portfolio(GblPortfolioIndex).UpdatePercentage * 100
        End If
        lblQuotesDown.Text = PfG.Portfolio(GblPortfolioIndex).QuotesUpdated
        ' Non-empty names are joined with commas; for example, ABC, an empty entry and XYZ are
        ' shown as "ABC,XYZ".
        Dim UpdatingSecurities As String() = PfG.Portfolio(GblPortfolioIndex).UpdatingSecurities
        If Not UpdatingSecurities Is Nothing Then
            Dim y As Integer
            lblSecurity.Text() = ""
            For y = 0 To UpdatingSecurities.Length - 1
                If Not UpdatingSecurities(y) = "" Then
                    If lblSecurity.Text() = "" Then
                        lblSecurity.Text() = UpdatingSecurities(y)
                    Else
                        lblSecurity.Text() = lblSecurity.Text & "," & UpdatingSecurities(y)
                    End If
                End If
            Next y
        End If
        ' A value of exactly 1 disables the timer, which lets UpdateAll's loop move on to the next
        ' portfolio.
        If PfG.Portfolio(GblPortfolioIndex).UpdatePercentage = 1 Then
            Timer1.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Re-enables the three items the right-click handler switched off, so the next opening starts
    ''' from a full menu.
    ''' </summary>
    Private Sub mnuTreeview_Closed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripDropDownClosedEventArgs) Handles mnuTreeview.Closed
        mnuTreeview.Items.Item(3).Enabled = True
        mnuTreeview.Items.Item(4).Enabled = True
        mnuTreeview.Items.Item(5).Enabled = True
    End Sub

    ''' <summary>
    ''' Only raises the flag; UpdateAll's loop acts on it between messages.
    ''' </summary>
    Private Sub btnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStop.Click
        UpdateProcessStop = True
    End Sub

    ''' <summary>
    ''' Places the status labels and bars at fixed offsets from the bottom edge and gives the tree a
    ''' quarter of the width and the grid the rest; for example, a width of 800 gives a 200-wide
    ''' tree and a 560-wide grid starting at x 220.
    ''' </summary>
    Private Sub MainForm_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Label1.Location = New Point(5, Me.Height - 90)
        Label2.Location = New Point(5, Me.Height - 70)
        Label3.Location = New Point(5, Me.Height - 47)
        lblQuotesDown.Location = New Point(120, Me.Height - 47)
        Label4.Location() = New Point((Me.Width * 0.5) - 100, Me.Height - 47)
        lblSecurity.Location() = New Point((Me.Width * 0.5) - 50, Me.Height - 47)
        Label5.Location() = New Point(Me.Width - 201, Me.Height - 47)
        lblElapsedTime.Location() = New Point(Me.Width - 123, Me.Height - 47)
        PrBrOverall.Location() = New Point(120, Me.Height - 94)
        PrBrOverall.Size() = New Size(Me.Width - 120 - 20, 16)
        PrBrPortfolio.Location() = New Point(120, Me.Height - 74)
        PrBrPortfolio.Size() = New Size(Me.Width - 120 - 20, 16)
        TreeView1.Size() = New Size(Me.Width * 0.25, Me.Height - 184)
        DataGridView1.Location() = New Point((Me.Width * 0.25) + 20, 84)
        DataGridView1.Size() = New Size(Me.Width - ((Me.Width * 0.25) + 40), Me.Height - 184)
    End Sub
End Class
