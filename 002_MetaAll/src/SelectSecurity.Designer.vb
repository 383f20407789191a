<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SelectSecurity
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SelectSecurity))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.cmbExchange = New System.Windows.Forms.ComboBox
        Me.dgvSymbolList = New System.Windows.Forms.DataGridView
        Me.colName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colSymbol = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colExchange = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtSearch = New System.Windows.Forms.TextBox
        Me.rdbSymbol = New System.Windows.Forms.RadioButton
        Me.rdbName = New System.Windows.Forms.RadioButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.prbrStatus = New System.Windows.Forms.ProgressBar
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.dgvSymbolList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(321, 445)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'cmbExchange
        '
        Me.cmbExchange.FormattingEnabled = True
        Me.cmbExchange.Location = New System.Drawing.Point(16, 19)
        Me.cmbExchange.Name = "cmbExchange"
        Me.cmbExchange.Size = New System.Drawing.Size(306, 21)
        Me.cmbExchange.TabIndex = 1
        '
        'dgvSymbolList
        '
        Me.dgvSymbolList.AllowUserToAddRows = False
        Me.dgvSymbolList.AllowUserToDeleteRows = False
        Me.dgvSymbolList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colName, Me.colSymbol, Me.colExchange})
        Me.dgvSymbolList.Location = New System.Drawing.Point(13, 140)
        Me.dgvSymbolList.Name = "dgvSymbolList"
        Me.dgvSymbolList.ReadOnly = True
        Me.dgvSymbolList.RowHeadersWidth = 4
        Me.dgvSymbolList.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvSymbolList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvSymbolList.Size = New System.Drawing.Size(451, 269)
        Me.dgvSymbolList.TabIndex = 2
        '
        'colName
        '
        Me.colName.HeaderText = "Name"
        Me.colName.Name = "colName"
        Me.colName.ReadOnly = True
        Me.colName.Width = 300
        '
        'colSymbol
        '
        Me.colSymbol.HeaderText = "Symbol"
        Me.colSymbol.Name = "colSymbol"
        Me.colSymbol.ReadOnly = True
        Me.colSymbol.Width = 60
        '
        'colExchange
        '
        Me.colExchange.HeaderText = "Exchange"
        Me.colExchange.Name = "colExchange"
        Me.colExchange.ReadOnly = True
        Me.colExchange.Width = 75
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtSearch)
        Me.GroupBox1.Controls.Add(Me.rdbSymbol)
        Me.GroupBox1.Controls.Add(Me.rdbName)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 44)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(448, 90)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Search"
        '
        'txtSearch
        '
        Me.txtSearch.Location = New System.Drawing.Point(77, 33)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(365, 20)
        Me.txtSearch.TabIndex = 2
        '
        'rdbSymbol
        '
        Me.rdbSymbol.AutoSize = True
        Me.rdbSymbol.Location = New System.Drawing.Point(12, 48)
        Me.rdbSymbol.Name = "rdbSymbol"
        Me.rdbSymbol.Size = New System.Drawing.Size(59, 17)
        Me.rdbSymbol.TabIndex = 1
        Me.rdbSymbol.Text = "Symbol"
        Me.rdbSymbol.UseVisualStyleBackColor = True
        '
        'rdbName
        '
        Me.rdbName.AutoSize = True
        Me.rdbName.Checked = True
        Me.rdbName.Location = New System.Drawing.Point(12, 25)
        Me.rdbName.Name = "rdbName"
        Me.rdbName.Size = New System.Drawing.Size(53, 17)
        Me.rdbName.TabIndex = 0
        Me.rdbName.TabStop = True
        Me.rdbName.Text = "Name"
        Me.rdbName.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Exchange"
        '
        'prbrStatus
        '
        Me.prbrStatus.Location = New System.Drawing.Point(12, 417)
        Me.prbrStatus.Name = "prbrStatus"
        Me.prbrStatus.Size = New System.Drawing.Size(451, 19)
        Me.prbrStatus.TabIndex = 5
        '
        'SelectSecurity
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(479, 486)
        Me.Controls.Add(Me.prbrStatus)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.dgvSymbolList)
        Me.Controls.Add(Me.cmbExchange)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SelectSecurity"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "SelectSecurity"
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.dgvSymbolList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents cmbExchange As System.Windows.Forms.ComboBox
    Friend WithEvents dgvSymbolList As System.Windows.Forms.DataGridView
    Friend WithEvents colName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSymbol As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colExchange As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents rdbSymbol As System.Windows.Forms.RadioButton
    Friend WithEvents rdbName As System.Windows.Forms.RadioButton
    Friend WithEvents prbrStatus As System.Windows.Forms.ProgressBar

End Class
