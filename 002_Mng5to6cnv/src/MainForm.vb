Imports System.IO

''' <summary>
''' Start window. The user picks the old database file (.mdb) that sits in the data folder beside
''' the plan folders; Start hands its folder and names to ProgressForm, which reads them through
''' this form's default instance, and closes this window once the conversion dialog ends.
''' </summary>
Public Class MainForm

    ' Folder that holds the database file and the plan folders.
    Public dbpath As String
    ' Name of the database file.
    Public dbfilename As String
    ' Name the database file gets after a successful conversion.
    Public dbRefilename As String

    Private Sub ButtonRef_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRef.Click
        If OpenFileDialog1.ShowDialog(Me) = DialogResult.OK Then
            TextBoxDb.Text = OpenFileDialog1.FileName
            ButtonStart.Enabled = True
        End If
    End Sub

    Private Sub ButtonStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonStart.Click
        dbpath = Path.GetDirectoryName(TextBoxDb.Text)
        dbfilename = Path.GetFileName(TextBoxDb.Text)
        dbRefilename = dbfilename + ".bak"
        ProgressForm.ShowDialog(Me)
        Me.Close()
    End Sub

End Class
