''' <summary>
''' Modal options dialog: OK and Cancel set the matching DialogResult before closing, so the caller
''' learns the choice from ShowDialog, while Browse fills the path box with a symbol database file
''' the user picks.
''' </summary>
Public Class DlgOptions

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Dim dlgOpenFile As New OpenFileDialog

        dlgOpenFile.FileName = "SymbolDatabase90.dta"
        dlgOpenFile.DefaultExt = ".dta"
        dlgOpenFile.InitialDirectory = "c:\"
        ' The filter pattern shows only files with exactly this name.
        dlgOpenFile.Filter = "Symbol List (SymbolDatabase90.dta)|SymbolDatabase90.dta"
        dlgOpenFile.FilterIndex = 2
        dlgOpenFile.RestoreDirectory = True


        ' A cancelled picker leaves the existing path untouched.
        If dlgOpenFile.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtSymbolListPath.Text = dlgOpenFile.FileName
        End If
    End Sub
End Class
