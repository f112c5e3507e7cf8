''' <summary>
''' Lists files under a folder and its subfolders whose names are longer than a typed maximum, and
''' renames a chosen one. Check fills _records and lstFiles in step, so list item i is record i.
''' Rename relies on that pairing and removes the same index from both.
''' </summary>
Public Class Form1

    Private _records As New FilenameLengthRecordArray

    Private Sub btnCheck_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCheck.Click
        _records.Clear()
        lstFiles.Items.Clear()
        If Not Directory.Exists(txtFolder.Text) Then
            MsgBox("No such folder: " & txtFolder.Text)
            Return
        End If
        For Each file As String In Directory.GetFiles(txtFolder.Text, "*", SearchOption.AllDirectories)
            Dim record As New FilenameLengthRecord
            record.Filename = Path.GetFileName(file)
            record.Fullpath = file
            record.FilenameLength = record.Filename.Length
            ' Val gives 0 for non-numeric text, so then every file with a non-empty name is
            ' listed.
            If record.FilenameLength > Val(txtMaxLength.Text) Then
                _records.Add(record)
                lstFiles.Items.Add(record.FilenameLength & vbTab & record.Fullpath)
            End If
        Next
    End Sub

    Private Sub btnRename_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRename.Click
        Dim index As Integer = lstFiles.SelectedIndex
        If index < 0 Then Return
        Dim record As FilenameLengthRecord = _records(index)
        record.NewFullpath = Path.Combine(Path.GetDirectoryName(record.Fullpath), txtNewName.Text)
        File.Move(record.Fullpath, record.NewFullpath)
        _records.RemoveAt(index)
        lstFiles.Items.RemoveAt(index)
    End Sub

End Class
