''' <summary>
''' Lets a caller pick a folder: set Description, call ShowDialog, and read Path once the result is
''' OK. ShowDialog hands this instance to a private FolderBrowser. That browser copies the
''' description into a Windows Forms FolderBrowserDialog and writes the selected folder back into
''' this instance's path field.
''' </summary>
Public Class BrowseForFoldersDialog

    Private m_Description As String

    Public Property Description() As String
        Set(ByVal value As String)
            m_Description = value
        End Set
        Get
            Return m_Description
        End Get
    End Property

    Private m_Path As String

    Public Property Path() As String
        Set(ByVal value As String)
            m_Path = value
        End Set
        Get
            Return m_Path
        End Get
    End Property

    Public Function ShowDialog() As System.Windows.Forms.DialogResult

        Dim fb As New FolderBrowser(Me)
        ShowDialog = fb.ShowDialog()

    End Function


    ''' <summary>
    ''' Shows the folder dialog of Windows Forms, which Mono has too; FolderNameEditor's nested
    ''' FolderBrowser throws NotImplementedException there.
    ''' </summary>
    Private Class FolderBrowser

        ''' <summary>
        ''' Owning dialog, whose private fields this nested class reads and writes directly.
        ''' </summary>
        Private parent As BrowseForFoldersDialog

        Public Sub New(ByVal parent As BrowseForFoldersDialog)
            Me.parent = parent
        End Sub

        Public Overloads Function ShowDialog() As System.Windows.Forms.DialogResult

            Dim fbd As New FolderBrowserDialog
            fbd.Description = parent.m_Description

            ShowDialog = fbd.ShowDialog()

            ' Only OK stores the selection, so on Cancel Path keeps its earlier value.
            If ShowDialog = Windows.Forms.DialogResult.OK Then
                parent.m_Path = fbd.SelectedPath
            End If

        End Function

    End Class

End Class
