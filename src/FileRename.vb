''' <summary>
''' Renames the recording selected in the main window's recordings list. Opened by MainForm
''' OpenFileRenameDialog (default instance, ShowDialog) after ChangeMainFormTopMost; nothing else is read
''' from or written to it.
''' </summary>
Public Class FileRename

    Private Sub FileRename_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The title is the rename menu item's text, which holds the selected file's name.
        Me.Text = MainForm.m_RecFileList_Rename.Text
        ButtonOK.Text = StringResolver.GetString(2131715147)
        ButtonClose.Text = StringResolver.GetString(2131695664)
        TextBoxFileName.Text = MainForm.FileListBoxRecFileList.FileName
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        ' A name already in use or not allowed shows the error and keeps the dialog open.
        On Error GoTo ErrExit_Sub
        Dim newName As String = Trim(TextBoxFileName.Text)
        ' A blank name does nothing and the dialog stays open.
        If newName.Length = 0 Then
            Exit Sub
        End If
        If newName <> MainForm.FileListBoxRecFileList.FileName Then
            ' The list's Path is the recording folder it shows.
            System.IO.File.Move(System.IO.Path.Combine(MainForm.FileListBoxRecFileList.Path, MainForm.FileListBoxRecFileList.FileName), System.IO.Path.Combine(MainForm.FileListBoxRecFileList.Path, newName))
            MainForm.FileListBoxRecFileList.Refresh()
            MainForm.FileListBoxRecFileList.SelectedIndex = MainForm.FileListBoxRecFileList.Items.IndexOf(newName)
        End If
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
        Exit Sub

ErrExit_Sub:
        MessageBox.Show(Err.Description, Me.Text)
    End Sub

    Private Sub FileRename_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' ChangeMainFormTopMost cleared the main window's TopMost before the dialog opened.
        If NativeMethods.MainFormWasTopMost = True Then MainForm.TopMost = True
    End Sub

End Class
