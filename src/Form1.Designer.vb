<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits Form

    Private Sub InitializeComponent()
        Me.txtFolder = New TextBox
        Me.txtMaxLength = New TextBox
        Me.btnCheck = New Button
        Me.lstFiles = New ListBox
        Me.txtNewName = New TextBox
        Me.btnRename = New Button
        Me.SuspendLayout()
        Me.txtFolder.SetBounds(12, 12, 400, 20)
        Me.txtMaxLength.SetBounds(418, 12, 50, 20)
        Me.txtMaxLength.Text = "100"
        Me.btnCheck.SetBounds(474, 10, 75, 23)
        Me.btnCheck.Text = "Check"
        Me.lstFiles.SetBounds(12, 40, 537, 300)
        Me.txtNewName.SetBounds(12, 348, 456, 20)
        Me.btnRename.SetBounds(474, 346, 75, 23)
        Me.btnRename.Text = "Rename"
        Me.ClientSize = New System.Drawing.Size(561, 380)
        Me.Controls.AddRange(New Control() {Me.txtFolder, Me.txtMaxLength, Me.btnCheck, Me.lstFiles, Me.txtNewName, Me.btnRename})
        Me.Text = "Filename Length Checker"
        Me.ResumeLayout(False)
    End Sub
    Friend WithEvents txtFolder As TextBox
    Friend WithEvents txtMaxLength As TextBox
    Friend WithEvents btnCheck As Button
    Friend WithEvents lstFiles As ListBox
    Friend WithEvents txtNewName As TextBox
    Friend WithEvents btnRename As Button

End Class
