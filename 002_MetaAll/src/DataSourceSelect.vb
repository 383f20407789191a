''' <summary>
''' A modal dialog for choosing a data source, whose OK and Cancel buttons set the matching
''' DialogResult and close it. Each time it is shown, the adjusted checkbox is enabled and checked;
''' after that it stays enabled only while the combo text is exactly "Yahoo EOD".
''' </summary>
Public Class DataSourceSelect

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub


    Private Sub cmbDataSource_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDataSource.TextChanged
        If cmbDataSource.Text = "Yahoo EOD" Then
            chkAdjusted.Enabled = True
        Else
            chkAdjusted.Enabled = False
        End If
    End Sub

    Private Sub DataSourceSelect_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Showing the dialog resets the checkbox whatever the combo text is, and this holds until
        ' the text next changes.
        chkAdjusted.Enabled = True
        chkAdjusted.Checked = True
    End Sub
End Class
