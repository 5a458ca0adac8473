Public Class Form1

    Private c As New ClsImage

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        c.DrawTopImageToBitmap()
        ' The grid edits c directly, replacing the designer's selection of the form itself.
        PG.SelectedObject = c
        Label1.Text = c.OutPutPath
    End Sub

    Private Sub Output_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Output.Click
        Dim fbd As New FolderBrowserDialog
        fbd.RootFolder = Environment.SpecialFolder.Personal
        fbd.SelectedPath = c.OutPutPath
        If fbd.ShowDialog() = Windows.Forms.DialogResult.OK Then
            c.OutPut(fbd.SelectedPath)
            Label1.Text = c.OutPutPath
        End If
    End Sub

    Private Sub CmdDir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdDir.Click
        ' Starting a folder path opens it in the shell's file browser.
        Process.Start(c.OutPutPath)
    End Sub
End Class
