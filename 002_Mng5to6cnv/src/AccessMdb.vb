Imports System.Data.Odbc
Imports System.IO

''' <summary>
''' Reads an Access database file (.mdb) through ODBC, by the name of the Access driver.
''' The second argument of Connect and ExecuteSql says whether a failure is shown in a message box
''' (True) or thrown to the caller (False).
''' </summary>
Public Class AccessMdb

    Private cn As OdbcConnection

    ''' <summary>Opens the database file. Returns False when it cannot be opened.</summary>
    Public Function Connect(ByVal dbfile As String, ByVal msgFlg As Boolean) As Boolean
        Try
            ' FullName spells the path as the file system does (under Mono with MONO_IOMAP the
            ' callers' "\" become "/"), as the native driver needs it.
            cn = New OdbcConnection("Driver={Microsoft Access Driver (*.mdb)};DBQ=" + New FileInfo(dbfile).FullName)
            cn.Open()
        Catch exp As Exception
            If Not msgFlg Then Throw
            MessageBox.Show("データベースを開けませんでした。" + vbCrLf + exp.Message, "物件管理データフォルダコンバート", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>Runs a query and returns its rows; the table stays empty when the query fails.</summary>
    Public Function ExecuteSql(ByVal sql As String, ByVal msgFlg As Boolean) As DataTable
        Dim dt As New DataTable
        Try
            Using da As New OdbcDataAdapter(sql, cn)
                da.Fill(dt)
            End Using
        Catch exp As Exception
            If Not msgFlg Then Throw
            MessageBox.Show("データベースの読み込みに失敗しました。" + vbCrLf + exp.Message, "物件管理データフォルダコンバート", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return dt
    End Function

    ''' <summary>Closes the database file.</summary>
    Public Sub Disconnect()
        If cn IsNot Nothing Then
            cn.Close()
        End If
    End Sub

End Class
