' Stands in for the VB6 compatibility library's FileListBox (Microsoft.VisualBasic.Compatibility.VB6), which can't be had here.

Namespace Microsoft.VisualBasic.Compatibility.VB6

    ' A ListBox showing the names (no folder) of the files in Path that match Pattern, sorted by name.
    Public Class FileListBox
        Inherits ListBox

        Private _path As String = Directory.GetCurrentDirectory()
        Private _pattern As String = "*.*"

        Public Sub New()
            Relist(False)
        End Sub

        ' The folder listed; setting it re-lists. A folder that doesn't exist lists nothing.
        Public Property Path As String
            Get
                Return _path
            End Get
            Set(value As String)
                _path = If(value, "")
                Relist(False)
            End Set
        End Property

        ' ';'-separated wildcards, e.g. "*.wav;*.wmv", matched case-insensitively; setting it re-lists.
        Public Property Pattern As String
            Get
                Return _pattern
            End Get
            Set(value As String)
                _pattern = If(String.IsNullOrEmpty(value), "*.*", value)
                Relist(False)
            End Set
        End Property

        ' Set by the designer; only stored.
        Public Property System As Boolean

        ' The selected file's name without folder; "" when nothing is selected.
        Public ReadOnly Property FileName As String
            Get
                Return If(SelectedIndex < 0, "", CStr(Items(SelectedIndex)))
            End Get
        End Property

        ' Re-reads the folder, keeping the selection by name where it still exists, then repaints.
        Public Shadows Sub Refresh()
            Relist(True)
            MyBase.Refresh()
        End Sub

        Private Sub Relist(keepSelection As Boolean)
            Dim selected As String = If(keepSelection, FileName, "")
            Dim names As New List(Of String)
            Try
                If _path <> "" AndAlso Directory.Exists(_path) Then
                    Dim matcher As Regex = PatternRegex(_pattern)
                    names.AddRange(Directory.GetFiles(_path).Select(Function(f) IO.Path.GetFileName(f)).Where(Function(n) matcher.IsMatch(n)))
                End If
            Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is UnauthorizedAccessException
            End Try
            names.Sort(StringComparer.OrdinalIgnoreCase)
            BeginUpdate()
            Items.Clear()
            Items.AddRange(names.ToArray())
            If selected <> "" Then SelectedIndex = names.IndexOf(selected)
            EndUpdate()
        End Sub

        ' "*.wav;*.wmv" -> ^(?:.*\.wav|.*\.wmv)$ ; "*.*" matches every name, as in VB6.
        Private Shared Function PatternRegex(pattern As String) As Regex
            Dim parts = pattern.Split(";"c).Select(Function(p) p.Trim()).Where(Function(p) p <> "").
                Select(Function(p) If(p = "*.*", ".*", Regex.Escape(p).Replace("\*", ".*").Replace("\?", "."))).ToList()
            If parts.Count = 0 Then parts.Add(".*")
            Return New Regex("^(?:" & String.Join("|", parts) & ")$", RegexOptions.IgnoreCase Or RegexOptions.CultureInvariant)
        End Function
    End Class

End Namespace
