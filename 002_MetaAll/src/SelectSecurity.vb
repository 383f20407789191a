' Lets the user pick securities from a symbol list and returns them to the caller. On showing, the
' full list is loaded into symbollist from the folder of the options dialog's path, and the
' exchange combo is filled. Picking an exchange rebuilds the grid from symbollist. Typing in the
' search box selects the first matching row. OK copies the selected rows into securitylist,
' empties the grid and closes with DialogResult.OK, so callers should read securitylist only after
' an OK result.
#Region "Imports"
Imports MFLib
#End Region
Public Class SelectSecurity

#Region "public members"
    ''' <summary>
    ''' Filled only by OK_Button_Click, with one new record per selected grid row; Cancel leaves it
    ''' as it was.
    ''' </summary>
    Public securitylist() As SymbolFileRecord
#End Region

#Region "private members"
    'holds list of all securities from locale
    Private symbollist() As SymbolFileRecord
#End Region

#Region "methods"
    ''' <summary>
    ''' Copies DataGrid view
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        OK_Button.Enabled = False
        Cancel_Button.Enabled = False
        Dim intRow As Long
        ' Sized to the selection count; with no rows selected, ReDim with -1 gives an empty array.
        ReDim securitylist(dgvSymbolList.SelectedRows.Count - 1)
        For intRow = 0 To dgvSymbolList.SelectedRows.Count - 1
            securitylist(intRow) = New SymbolFileRecord
            ' Reads SelectedRows from its last item to its first; with three selected, intRow 0
            ' takes item 2. Cells 0, 1 and 2 are name, symbol and exchange, as
            ' cmbExchange_TextChanged fills them.
            securitylist(intRow).issueName = CType(dgvSymbolList.SelectedRows.Item(dgvSymbolList.SelectedRows.Count - 1 - intRow).Cells(0).Value, String)
            securitylist(intRow).symbol = CType(dgvSymbolList.SelectedRows.Item(dgvSymbolList.SelectedRows.Count - 1 - intRow).Cells(1).Value, String)
            securitylist(intRow).exchange = CType(dgvSymbolList.SelectedRows.Item(dgvSymbolList.SelectedRows.Count - 1 - intRow).Cells(2).Value, String)

            If securitylist.Length > 1 Then
                ' With five records, intRow 2 gives 2 / 4 * 100 = 50; the guard skips the
                ' single-record case, whose divisor would be zero.
                prbrStatus.Value = (intRow / (securitylist.Length - 1)) * 100
            End If
        Next
        ' Emptying the grid after the copy leaves securitylist intact, since its records are new
        ' objects.
        dgvSymbolList.SelectAll()
        dgvSymbolList.ClearSelection()
        dgvSymbolList.Rows.Clear()
        prbrStatus.Value = 0
        OK_Button.Enabled = True
        Cancel_Button.Enabled = True
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' As after OK, the next showing starts with an empty grid.
        dgvSymbolList.Rows.Clear()
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub SelectSecurity_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Dim intCounter As Integer
        ' Removes the file name from the options path, leaving the folder that SymbolList expects.
        Dim symlist_path As String = Replace(My.Forms.DlgOptions.txtSymbolListPath.Text, "SymbolDatabase90.dta", "")
        Dim symlist As New SymbolList(symlist_path)
        ' Loaded first, as an exchange can be picked while DoEvents runs in the loop below.
        symbollist = symlist.GetSymbolList
        ' Exchanges are added only when the combo text is empty; otherwise the text is cleared,
        ' which runs cmbExchange_TextChanged with empty text and leaves the grid untouched.
        If cmbExchange.Text = "" Then
            For intCounter = 0 To symlist.SExchangeList.Length - 1
                cmbExchange.Items.Add(symlist.SExchangeList(intCounter))
                Application.DoEvents()
                ' With one exchange the divisor would be zero.
                If symlist.SExchangeList.Length > 1 Then
                    ' With 11 exchanges, intCounter 5 gives 5 / 10 * 100 = 50.
                    prbrStatus.Value = (intCounter / (symlist.SExchangeList.Length - 1)) * 100
                End If

            Next
        Else
            cmbExchange.Text = ""
        End If
        prbrStatus.Value = 0
    End Sub

    Private Sub cmbExchange_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbExchange.TextChanged
        OK_Button.Enabled = False
        Cancel_Button.Enabled = False
        If cmbExchange.Text <> "" Then
            Dim intCounter As Long
            Dim intCounter2 As Long
            dgvSymbolList.SelectAll()
            dgvSymbolList.ClearSelection()
            dgvSymbolList.Rows.Clear()

            intCounter2 = 0

            ' Only records whose exchange equals the combo text are added, so intCounter2 counts
            ' grid rows apart from the source index.
            For intCounter = 0 To symbollist.Length - 1
                If cmbExchange.Text = symbollist(intCounter).exchange Then
                    dgvSymbolList.Rows.Add()
                    dgvSymbolList.Rows.Item(intCounter2).Cells(0).Value = symbollist(intCounter).issueName
                    dgvSymbolList.Rows.Item(intCounter2).Cells(1).Value = symbollist(intCounter).symbol
                    dgvSymbolList.Rows.Item(intCounter2).Cells(2).Value = symbollist(intCounter).exchange
                    intCounter2 += 1
                    Application.DoEvents()
                End If
                ' With one record the divisor would be zero.
                If symbollist.Length > 1 Then
                    ' Progress follows the whole list, so it rises on non-matching records too.
                    prbrStatus.Value = (intCounter / (symbollist.Length - 1)) * 100
                End If
            Next
            prbrStatus.Value = 0
        End If
        OK_Button.Enabled = True
        Cancel_Button.Enabled = True

    End Sub

    Private Sub txtSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged
        ' Searches the Name column (0) or the Symbol column (1), as the radio buttons choose.
        Dim intColumn As Integer = IIf(rdbName.Checked, 0, 1)
        For Each objRow As DataGridViewRow In dgvSymbolList.Rows
            ' A case-insensitive prefix match; empty search text matches the first row, and Exit
            ' For keeps the topmost match.
            If UCase(CStr(objRow.Cells(intColumn).Value)).StartsWith(UCase(txtSearch.Text)) Then
                dgvSymbolList.ClearSelection()
                objRow.Selected = True
                dgvSymbolList.FirstDisplayedScrollingRowIndex = objRow.Index
                Exit For
            End If
        Next
    End Sub

#End Region


End Class
