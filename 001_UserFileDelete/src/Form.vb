' Resets a user's settings by deleting a per-user folder, all from the form's Load handler, so the
' form itself is never used for input. It first refuses to run while a process with a fixed name
' is running. It then checks that the folder exists, asks for confirmation and sends the folder to
' the recycle bin. Every branch shows a message box and ends the process with exit code 0, whether
' the reset ran, was declined or failed.
Imports System
Imports System.IO
Public Class Form

    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '物件管理システムが起動中の場合は終了
        Dim myProcess As Process

        '起動中のプロセスを取得
        Dim myProcessList As Process() = Process.GetProcessesByName("PelnoTec")

        '起動中のプロセス数
        Dim ProcessCnt As Integer
        ' Used as a flag: it becomes 1 at the first matching process, and the loop stops there.
        ProcessCnt = 0

        '起動中のプロセスを丹念にチェック
        For Each myProcess In myProcessList
            '明示的に判断
            If myProcess.ProcessName = "PelnoTec" Then
                ProcessCnt = 1
                Exit For

            End If
        Next

        If ProcessCnt = 1 Then
            'プログラムがみつかれば警告メッセージを表示
            MessageBox.Show(
                       "物件管理システムが起動中です。終了してから実行して下さい。",
                        "環境設定ファイルのリセット",
                        MessageBoxButtons.OK,
                        MessageBoxIcon.Warning
                        )

            Me.Close()

            ' Close alone does not stop the rest of this handler, so Exit is what keeps the later
            ' steps from running.
            Environment.Exit(0)
        End If

        'ユーザー環境設定ファイル存在チェック
        Dim SettingFilePath As String
        SettingFilePath = System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
        ' The folder is a fixed subfolder of the current user's roaming application data folder.
        SettingFilePath = SettingFilePath & "\" & "NormelorFileManeger"

        'ユーザー環境設定ファイルが存在しない場合は終了
        If Directory.Exists(SettingFilePath) = False Then
            MessageBox.Show(
                       "環境設定ファイルが存在しません。リセットの必要がありません。",
                        "環境設定ファイルのリセット",
                        MessageBoxButtons.OK,
                        MessageBoxIcon.Warning
                        )

            Me.Close()

            Environment.Exit(0)
        End If

        ' Button2 makes No the default, so pressing Enter leaves the settings untouched.
        Dim result As DialogResult = MessageBox.Show(
                               "環境設定をリセットしますか？",
                               "環境設定ファイルのリセット",
                               MessageBoxButtons.YesNo,
                               MessageBoxIcon.Warning,
                               MessageBoxDefaultButton.Button2
                              )

        If result = System.Windows.Forms.DialogResult.No Then

            Me.Close()

            Environment.Exit(0)
        End If


        'ユーザー環境設定ファイルの削除
        Try

            ' The folder goes to the recycle bin, so the user can restore it. Only error dialogs
            ' are shown; cancelling one throws, so it is reported as a failure below.
            My.Computer.FileSystem.DeleteDirectory(
            SettingFilePath,
            FileIO.UIOption.OnlyErrorDialogs,
            FileIO.RecycleOption.SendToRecycleBin,
            FileIO.UICancelOption.ThrowException
                                                  )

        Catch ex As Exception

            ' The exception text goes on its own line so the user sees why the delete failed.
            MessageBox.Show("リセットに失敗しました" & vbCrLf & ex.Message,
                                "環境設定ファイルのリセット",
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Error
                            )
            Me.Close()

            Environment.Exit(0)

        End Try

        ' Reached only when DeleteDirectory returned without throwing.
        MessageBox.Show("環境設定のリセットを完了しました。" & vbCrLf,
                                "環境設定ファイルのリセット",
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Information
                            )

        Me.Close()

        Environment.Exit(0)

    End Sub

End Class
