''' <summary>
''' Renames the recording selected in the main window's recordings list. Opened by MainForm
''' ShowFileInfo (default instance, ShowDialog) after ChangeMainFormTopMost; nothing else is read
''' from or written to it.
''' </summary>
Public Class FileRename
    Inherits System.Windows.Forms.Form

    Friend WithEvents TextBoxFileName As System.Windows.Forms.TextBox
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents ButtonClose As System.Windows.Forms.Button

    Public Sub New()
        Me.TextBoxFileName = New System.Windows.Forms.TextBox()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.ButtonClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.TextBoxFileName.Location = New System.Drawing.Point(12, 12)
        Me.TextBoxFileName.Size = New System.Drawing.Size(330, 20)
        Me.ButtonOK.Location = New System.Drawing.Point(186, 44)
        Me.ButtonOK.Size = New System.Drawing.Size(75, 23)
        Me.ButtonClose.Location = New System.Drawing.Point(267, 44)
        Me.ButtonClose.Size = New System.Drawing.Size(75, 23)
        Me.ButtonClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.AcceptButton = Me.ButtonOK
        Me.CancelButton = Me.ButtonClose
        Me.ClientSize = New System.Drawing.Size(354, 79)
        Me.Controls.Add(Me.TextBoxFileName)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.ButtonClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Private Sub FileRename_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The title is the rename menu item's text, which holds the selected file's name.
        Me.Text = MainForm.FullscreenMenuItem.Text
        ButtonOK.Text = StringResolver.GetString(2131715147)
        ButtonClose.Text = StringResolver.GetString(2131695664)
        TextBoxFileName.Text = MainForm.ListBoxFile.FileName
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        Dim newName As String = Trim(TextBoxFileName.Text)
        ' A blank name does nothing and the dialog stays open.
        If newName.Length = 0 Then
            Exit Sub
        End If
        If newName <> MainForm.ListBoxFile.FileName Then
            Try
                ' The list's Path is the recording folder it shows.
                System.IO.File.Move(System.IO.Path.Combine(MainForm.ListBoxFile.Path, MainForm.ListBoxFile.FileName), System.IO.Path.Combine(MainForm.ListBoxFile.Path, newName))
            Catch ex As Exception
                ' A name already in use or not allowed keeps the dialog open.
                MessageBox.Show(ex.Message, Me.Text)
                Exit Sub
            End Try
            MainForm.ListBoxFile.Refresh()
            MainForm.ListBoxFile.SelectedIndex = MainForm.ListBoxFile.Items.IndexOf(newName)
        End If
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub FileRename_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' ChangeMainFormTopMost cleared the main window's TopMost before the dialog opened.
        If NativeMethods.qa = True Then MainForm.TopMost = True
    End Sub

End Class
