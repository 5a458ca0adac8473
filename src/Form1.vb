''' <summary>
''' Holds one ClsImage that is drawn at load, edited through the property grid, written by OutPut to
''' a folder the user picks, and whose output folder can be opened.
''' </summary>
Public Class Form1

    Private MockUp As New ClsImage

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MockUp.DrawTopImageToBitmap()
        ' The grid edits MockUp directly, replacing the designer's selection of the form itself.
        PG.SelectedObject = MockUp
        Label1.Text = MockUp.OutPutPath
    End Sub

    Private Sub Output_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Output.Click
        Dim fbd As New FolderBrowserDialog
        fbd.RootFolder = Environment.SpecialFolder.Personal
        ' The dialog opens at the current output path; on cancel, nothing is written.
        fbd.SelectedPath = MockUp.OutPutPath
        If fbd.ShowDialog() = Windows.Forms.DialogResult.OK Then
            MockUp.OutPut(fbd.SelectedPath)
            ' Re-read after OutPut so the label shows the path that call leaves.
            Label1.Text = MockUp.OutPutPath
        End If
    End Sub

    Private Sub CmdDir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdDir.Click
        ' Opens the output folder in the shell.
        Process.Start(MockUp.OutPutPath)
    End Sub
End Class
