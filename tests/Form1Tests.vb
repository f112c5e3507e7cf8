''' <summary>
''' Drives Form1 through its buttons on real temporary files and checks the record array directly.
''' CheckedFolder builds a fresh tree whose names are 7, 8 and 9 characters long, sets the maximum
''' to 7 and runs Check. Tests call it twice, so the second run must replace the first run's lines
''' rather than add to them.
''' </summary>
Public Class Form1Tests

    Private ReadOnly _form As New Form1

    Private Function CheckedFolder() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(Path.Combine(folder, "sub"))
        File.WriteAllText(Path.Combine(folder, "abc.txt"), "")
        File.WriteAllText(Path.Combine(folder, "sub", "abcd.txt"), "")
        File.WriteAllText(Path.Combine(folder, "sub", "abcde.txt"), "")
        _form.Show()
        _form.txtFolder.Text = folder
        _form.txtMaxLength.Text = "7"
        _form.btnCheck.PerformClick()
        Return Path.Combine(folder, "sub")
    End Function

    <Fact>
    Public Sub CheckListsOnlyNamesOverTheMaximumFromSubfoldersAndClearsFirst()
        CheckedFolder()
        Dim folder As String = CheckedFolder()
        ' OrderBy removes dependence on the order GetFiles returns. abc.txt is 7 long, not over 7,
        ' so it is absent.
        Assert.Equal({"8" & vbTab & Path.Combine(folder, "abcd.txt"), "9" & vbTab & Path.Combine(folder, "abcde.txt")}, _form.lstFiles.Items.Cast(Of String)().OrderBy(Function(line) line))
    End Sub

    <Fact>
    Public Sub RenameMovesTheSelectedFileAndDropsItsLine()
        CheckedFolder()
        Dim folder As String = CheckedFolder()
        ' Nothing is selected yet, so SelectedIndex is -1 and Rename returns without change.
        _form.btnRename.PerformClick()
        Assert.Equal(2, _form.lstFiles.Items.Count)
        For Each name As String In {"b.txt", "c.txt"}
            ' Index 0 both times, because removing the first line shifts the other up to 0.
            _form.lstFiles.SelectedIndex = 0
            _form.txtNewName.Text = name
            _form.btnRename.PerformClick()
        Next
        Assert.Equal({"b.txt", "c.txt"}, Directory.GetFiles(folder).Select(Function(file) Path.GetFileName(file)).OrderBy(Function(name) name))
        Assert.Equal(0, _form.lstFiles.Items.Count)
    End Sub

    <Fact>
    Public Sub ArrayKeepsItsOrderAfterRemoveAtAndThrowsOutsideCount()
        Dim records As New FilenameLengthRecordArray
        Dim first As New FilenameLengthRecord, second As New FilenameLengthRecord
        records.Add(first)
        records.Add(second)
        records.RemoveAt(0)
        Assert.Same(second, records(0))
        Assert.Throws(Of ArgumentOutOfRangeException)(Function() records(1))
    End Sub

End Class
