<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgOptions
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DlgOptions))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TPUpdate = New System.Windows.Forms.TabPage
        Me.chkMASTEROverRide = New System.Windows.Forms.CheckBox
        Me.TPDisplay = New System.Windows.Forms.TabPage
        Me.ChkLongPath = New System.Windows.Forms.CheckBox
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnBrowse = New System.Windows.Forms.Button
        Me.txtSymbolListPath = New System.Windows.Forms.TextBox
        Me.chkYahooDelayed = New System.Windows.Forms.CheckBox
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TPUpdate.SuspendLayout()
        Me.TPDisplay.SuspendLayout()
        Me.TabPage1.SuspendLayout()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(277, 274)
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
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TPUpdate)
        Me.TabControl1.Controls.Add(Me.TPDisplay)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Location = New System.Drawing.Point(12, 17)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(410, 248)
        Me.TabControl1.TabIndex = 1
        '
        'TPUpdate
        '
        Me.TPUpdate.Controls.Add(Me.chkYahooDelayed)
        Me.TPUpdate.Controls.Add(Me.chkMASTEROverRide)
        Me.TPUpdate.Location = New System.Drawing.Point(4, 22)
        Me.TPUpdate.Name = "TPUpdate"
        Me.TPUpdate.Padding = New System.Windows.Forms.Padding(3)
        Me.TPUpdate.Size = New System.Drawing.Size(402, 222)
        Me.TPUpdate.TabIndex = 0
        Me.TPUpdate.Text = "Update Options"
        Me.TPUpdate.UseVisualStyleBackColor = True
        '
        'chkMASTEROverRide
        '
        Me.chkMASTEROverRide.AutoSize = True
        Me.chkMASTEROverRide.Checked = True
        Me.chkMASTEROverRide.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkMASTEROverRide.Location = New System.Drawing.Point(17, 16)
        Me.chkMASTEROverRide.Name = "chkMASTEROverRide"
        Me.chkMASTEROverRide.Size = New System.Drawing.Size(176, 17)
        Me.chkMASTEROverRide.TabIndex = 0
        Me.chkMASTEROverRide.Text = "MASTER/EMASTER OverRide"
        Me.chkMASTEROverRide.UseVisualStyleBackColor = True
        '
        'TPDisplay
        '
        Me.TPDisplay.Controls.Add(Me.ChkLongPath)
        Me.TPDisplay.Location = New System.Drawing.Point(4, 22)
        Me.TPDisplay.Name = "TPDisplay"
        Me.TPDisplay.Padding = New System.Windows.Forms.Padding(3)
        Me.TPDisplay.Size = New System.Drawing.Size(402, 222)
        Me.TPDisplay.TabIndex = 1
        Me.TPDisplay.Text = "Display"
        Me.TPDisplay.UseVisualStyleBackColor = True
        '
        'ChkLongPath
        '
        Me.ChkLongPath.AutoSize = True
        Me.ChkLongPath.Location = New System.Drawing.Point(16, 20)
        Me.ChkLongPath.Name = "ChkLongPath"
        Me.ChkLongPath.Size = New System.Drawing.Size(163, 17)
        Me.ChkLongPath.TabIndex = 0
        Me.ChkLongPath.Text = "Show Long Path in Treeview"
        Me.ChkLongPath.UseVisualStyleBackColor = True
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.btnBrowse)
        Me.TabPage1.Controls.Add(Me.txtSymbolListPath)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(402, 222)
        Me.TabPage1.TabIndex = 2
        Me.TabPage1.Text = "Symbol List"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(85, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Symbol List Path"
        '
        'btnBrowse
        '
        Me.btnBrowse.Location = New System.Drawing.Point(337, 28)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(64, 19)
        Me.btnBrowse.TabIndex = 1
        Me.btnBrowse.Text = "Browse"
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'txtSymbolListPath
        '
        Me.txtSymbolListPath.Enabled = False
        Me.txtSymbolListPath.Location = New System.Drawing.Point(6, 28)
        Me.txtSymbolListPath.Name = "txtSymbolListPath"
        Me.txtSymbolListPath.Size = New System.Drawing.Size(325, 20)
        Me.txtSymbolListPath.TabIndex = 0
        Me.txtSymbolListPath.Tag = "Path of SymbolDatabase90.dta"
        '
        'chkYahooDelayed
        '
        Me.chkYahooDelayed.AutoSize = True
        Me.chkYahooDelayed.Checked = True
        Me.chkYahooDelayed.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkYahooDelayed.Location = New System.Drawing.Point(17, 39)
        Me.chkYahooDelayed.Name = "chkYahooDelayed"
        Me.chkYahooDelayed.Size = New System.Drawing.Size(152, 17)
        Me.chkYahooDelayed.TabIndex = 1
        Me.chkYahooDelayed.Text = "Use Yahoo 20min Delayed"
        Me.chkYahooDelayed.UseVisualStyleBackColor = True
        '
        'DlgOptions
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(435, 315)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DlgOptions"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Options"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TPUpdate.ResumeLayout(False)
        Me.TPUpdate.PerformLayout()
        Me.TPDisplay.ResumeLayout(False)
        Me.TPDisplay.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TPUpdate As System.Windows.Forms.TabPage
    Friend WithEvents chkMASTEROverRide As System.Windows.Forms.CheckBox
    Friend WithEvents TPDisplay As System.Windows.Forms.TabPage
    Friend WithEvents ChkLongPath As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents txtSymbolListPath As System.Windows.Forms.TextBox
    Friend WithEvents chkYahooDelayed As System.Windows.Forms.CheckBox

End Class
