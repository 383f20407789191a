''' <summary>
''' Asks for the security to add to the folder in txtPath: a typed symbol and description, or
''' "[MULTIPLE]" for the rows picked in SelectSecurity, and the date its quotes start from.
''' </summary>
Public Class AddSecurity

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnSymbolList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSymbolList.Click
        ' The caller reads the picked rows from the default instance's securitylist.
        If SelectSecurity.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            txtSym.Text = "[MULTIPLE]"
        End If
    End Sub
End Class
