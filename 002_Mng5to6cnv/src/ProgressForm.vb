' Converts a database of plan records into a folder layout beside the database file. The form
' reads tabs and plans from the database and creates one folder per tab, plus a 旧物件フォルダ fallback
' folder. It then moves each plan's numbered folder into its tab folder under the plan's name and
' writes a dir_info.xml of customer details into it. Load resets the bar and labels, and Shown
' runs cnStart once the form is visible. cnStart copies the needed columns into parallel arrays
' indexed by plan row and disconnects before touching the file system, so every later step reads
' only those arrays.
Imports System.IO
Imports System.Text.RegularExpressions

Public Class ProgressForm

    Private Sub ProgressForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ProgressBar.Minimum = 0
        ' The bar runs from 0 to 1000 so the per-plan increments in cnStart can be whole numbers
        ' even for many plans.
        ProgressBar.Maximum = 1000
        ProgressBar.Value = 0
        Labeldirname.Text = ""
        Labelplnname.Text = ""
        LabelMoveDir.Text = ""
        Labelcnt.Text = "処理中．．．"
        Label2.Text = "フォルダ名 ："
        Label3.Text = "物件名 ："
        Labeldirname.Update()
        Labelplnname.Update()
        LabelMoveDir.Update()
        Labelcnt.Update()
        Label2.Update()
        Label3.Update()
    End Sub

    Private Sub ProgressForm_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' cnStart returns 0 on success and 1 when it stops early, either because T_Plan has no
        ' rows or because a folder could not be created.
        Dim errflg As Integer = cnStart()
        If errflg = 0 Then
            MessageBox.Show("完了しました。", "物件管理データフォルダコンバート", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Try
                ' The database file is renamed to dbRefilename only if no file of that name
                ' already exists, so a second run does not collide with an earlier rename.
                If Not File.Exists(MainForm.dbpath + "\" + MainForm.dbRefilename) Then
                    My.Computer.FileSystem.RenameFile(MainForm.dbpath + "\" + MainForm.dbfilename, MainForm.dbRefilename)
                End If
            Catch exp As Exception
                MsgBox(exp.Message)
            End Try
            ' Opens the database folder in the shell so the user sees the new tab folders.
            Process.Start(MainForm.dbpath)
        End If
        ' The form closes whether or not the conversion succeeded.
        Me.Close()
    End Sub

    ''--
    ''-- 開始
    ''--
    Private Function cnStart() As Integer
        Dim access As New AccessMdb
        Dim fi As System.IO.FileInfo
        Dim cnt As Integer
        Dim InvalidChars As Char()

        Dim errFlg As Integer = 0

        InvalidChars = Path.GetInvalidFileNameChars()

        '--DBオープン--
        fi = New System.IO.FileInfo(MainForm.dbpath + "\" + MainForm.dbfilename)
        ' The read-only flag is cleared before the connection opens the file.
        fi.IsReadOnly = False
        access.Connect(MainForm.dbpath + "\" + MainForm.dbfilename, -1)

        Dim tabname As String()
        Dim tabid As Integer()
        Dim tabi As Integer

        Dim dt As DataTable
        dt = access.ExecuteSql("SELECT * FROM T_Tab ", -1)
        Dim InvalidSetForTab As Boolean = False
        If dt.Rows.Count > 0 Then
            ReDim tabname(dt.Rows.Count - 1)
            ReDim tabid(dt.Rows.Count - 1)
            For tabi = 0 To dt.Rows.Count - 1
                tabname(tabi) = dt.Rows(tabi)("TabName").ToString()
                tabid(tabi) = CInt(dt.Rows(tabi)("TabID"))

                ' A tab name with any character not allowed in file names is replaced by a generic
                ' name, and the flag makes cnStart warn the user at the end.
                If tabname(tabi).IndexOfAny(InvalidChars) >= 0 Then
                    tabname(tabi) = "フォルダ"
                    InvalidSetForTab = True
                End If
                ' The pattern asks for as many whitespace characters as the name has characters,
                ' so it matches only an all-whitespace name. An empty name gives "\s{0}", which
                ' matches the empty string, so an empty tab name is replaced too.
                If Regex.IsMatch(tabname(tabi), "\s{" & tabname(tabi).Length & "}") Then
                    tabname(tabi) = "フォルダ"
                    InvalidSetForTab = True
                End If

                If tabname(tabi) = "旧物件フォルダ" Then
                    tabname(tabi) = "旧物件フォルダ"
                End If

                ' The prefix keeps tab folders apart from the plan folders that sit directly in
                ' the database folder.
                tabname(tabi) = "タブ-" + tabname(tabi)
            Next
        Else
            ' With no tab rows, tabi keeps its default of 0, so the tab-folder loop and the tab
            ' lookup below are both skipped. When the For loop runs, it leaves tabi equal to the
            ' row count.
            ReDim tabname(0)
            ReDim tabid(0)
            tabname(0) = "旧物件フォルダ"
            tabid(0) = 0
        End If

        Dim bCaption As Boolean = False
        ' The scan checks whether T_Plan has a PlanCaption column. When it does, each plan's
        ' source folder name starts with that caption instead of "P".
        dt = access.ExecuteSql("SELECT * FROM T_Plan", -1)
        For cnt = 0 To dt.Columns.Count - 1
            If dt.Columns(cnt).ColumnName = "PlanCaption" Then
                bCaption = True
                Exit For
            End If
        Next

        '--プロジェクト一覧の取得
        Dim dt_cnt As Long
        Dim planid As String()
        Dim tabid_week As Integer()
        Dim ctmaddkensaki As String()
        Dim ctmaddshokai As String()
        Dim planname As String()
        Dim ctmaddtantou As String()

        Dim plancaption As String()

        Dim registrardate As String()
        Dim renewdate As String()
        Dim ctmname As String()
        Dim ctmzip1 As String()
        Dim ctmzip2 As String()
        Dim ctmaddtdfk As String()
        Dim ctmadd1 As String()
        Dim ctmadd2 As String()
        Dim ctmtelno1 As String()
        Dim ctmtelno2 As String()
        Dim ctmtelno3 As String()
        Dim ctmfaxno1 As String()
        Dim ctmfaxno2 As String()
        Dim ctmfaxno3 As String()
        Dim ppno1 As String()
        Dim ppno2 As String()
        Dim ppno3 As String()
        Dim email As String()

        dt_cnt = dt.Rows.Count
        ' An empty plan table returns 1, so Shown shows neither the success message nor renames
        ' the file.
        If dt_cnt = 0 Then
            MessageBox.Show("選択されたデータベースにはデータが無い為、コンバート出来ません。", "物件管理データフォルダコンバート", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            access.Disconnect()
            errFlg = 1
            Return errFlg
        End If

        ReDim planid(dt.Rows.Count - 1)
        ReDim tabid_week(dt.Rows.Count - 1)
        ReDim planname(dt.Rows.Count - 1)
        ReDim ctmaddkensaki(dt.Rows.Count - 1)
        ReDim ctmaddshokai(dt.Rows.Count - 1)
        ReDim ctmaddtantou(dt.Rows.Count - 1)

        ReDim registrardate(dt.Rows.Count - 1)
        ReDim renewdate(dt.Rows.Count - 1)
        ReDim ctmname(dt.Rows.Count - 1)
        ReDim ctmzip1(dt.Rows.Count - 1)
        ReDim ctmzip2(dt.Rows.Count - 1)
        ReDim ctmaddtdfk(dt.Rows.Count - 1)
        ReDim ctmadd1(dt.Rows.Count - 1)
        ReDim ctmadd2(dt.Rows.Count - 1)
        ReDim ctmtelno1(dt.Rows.Count - 1)
        ReDim ctmtelno2(dt.Rows.Count - 1)
        ReDim ctmtelno3(dt.Rows.Count - 1)
        ReDim ctmfaxno1(dt.Rows.Count - 1)
        ReDim ctmfaxno2(dt.Rows.Count - 1)
        ReDim ctmfaxno3(dt.Rows.Count - 1)
        ReDim ppno1(dt.Rows.Count - 1)
        ReDim ppno2(dt.Rows.Count - 1)
        ReDim ppno3(dt.Rows.Count - 1)
        ReDim email(dt.Rows.Count - 1)

        If bCaption = False Then
            ReDim plancaption(0)
            plancaption(0) = Nothing
        Else
            ReDim plancaption(dt_cnt - 1)
        End If

        For cnt = 0 To dt_cnt - 1
            planid(cnt) = dt.Rows(cnt)("PlanID").ToString()
            ' A null TabID gives an empty string from ToString, and VB compares Nothing equal to
            ' "", so such plans get tab 0 and go to 旧物件フォルダ.
            If dt.Rows(cnt)("TabID").ToString() = Nothing Then
                tabid_week(cnt) = 0
            Else
                tabid_week(cnt) = CInt(dt.Rows(cnt)("TabID"))
            End If
            planname(cnt) = dt.Rows(cnt)("PlanName").ToString()

            ctmaddkensaki(cnt) = dt.Rows(cnt)("AddTDFK").ToString()
            ctmaddshokai(cnt) = dt.Rows(cnt)("Add1").ToString()

            registrardate(cnt) = dt.Rows(cnt)("RegistrarDate").ToString()
            renewdate(cnt) = dt.Rows(cnt)("RenewDate").ToString()
            ctmname(cnt) = dt.Rows(cnt)("CtmName").ToString()
            ctmzip1(cnt) = dt.Rows(cnt)("Zip1").ToString()
            ctmzip2(cnt) = dt.Rows(cnt)("Zip2").ToString()
            ctmaddtdfk(cnt) = dt.Rows(cnt)("CtmAddTDFK").ToString()
            ctmadd1(cnt) = dt.Rows(cnt)("CtmAdd1").ToString()
            ctmadd2(cnt) = dt.Rows(cnt)("CtmAdd2").ToString()
            ctmtelno1(cnt) = dt.Rows(cnt)("TelNo1").ToString()
            ctmtelno2(cnt) = dt.Rows(cnt)("TelNo2").ToString()
            ctmtelno3(cnt) = dt.Rows(cnt)("TelNo3").ToString()
            ctmfaxno1(cnt) = dt.Rows(cnt)("FaxNo1").ToString()
            ctmfaxno2(cnt) = dt.Rows(cnt)("FaxNo2").ToString()
            ctmfaxno3(cnt) = dt.Rows(cnt)("FaxNo3").ToString()
            ppno1(cnt) = dt.Rows(cnt)("PPhoneNo1").ToString()
            ppno2(cnt) = dt.Rows(cnt)("PPhoneNo2").ToString()
            ppno3(cnt) = dt.Rows(cnt)("PPhoneNo3").ToString()
            email(cnt) = dt.Rows(cnt)("EMail").ToString()
            If bCaption Then plancaption(cnt) = dt.Rows(cnt)("PlanCaption").ToString()
        Next

        ' Every value used later is now in the arrays, so the connection can close before folders
        ' are moved.
        access.Disconnect()

        '--デフォルトに戻す
        File.SetAttributes(MainForm.dbpath, CType(0, System.IO.FileAttributes))

        Const strDirOld = "旧物件フォルダ"
        Try
            ' CreateDirectory does nothing if the folder already exists, so a rerun does not fail
            ' here.
            Directory.CreateDirectory(MainForm.dbpath + "\" + strDirOld)
        Catch exp As Exception
            MessageBox.Show("旧物件フォルダの作成時にエラーが発生しました。" + vbCrLf + exp.Message, "タブフォルダ生成", MessageBoxButtons.OK, MessageBoxIcon.Error)
            errFlg = 1
            Return errFlg
        End Try
        If tabi > 0 Then
            Try
                For cnt = 0 To tabi - 1
                    ' Tab names that already exist as folders get a numbered suffix.
                    If Not Directory.Exists(MainForm.dbpath + "\" + tabname(cnt)) Then
                        Directory.CreateDirectory(MainForm.dbpath + "\" + tabname(cnt))
                    Else
                        '--タブ名重複時はカウントアップ
                        Dim oldplnname As String = tabname(cnt)
                        Dim plncnt As Integer = 1
                        ' Each pass over the existing top-level folders bumps the suffix while the
                        ' current name is taken. For example, if タブ-A and "タブ-A - (2)" both exist,
                        ' the first pass gives "- (2)" and the second gives "- (3)".
                        For Each dir As String In Directory.GetDirectories(MainForm.dbpath, "*", SearchOption.TopDirectoryOnly)
                            If Directory.Exists(MainForm.dbpath + "\" + tabname(cnt)) Then
                                tabname(cnt) = oldplnname + " - (" + CStr(plncnt + 1) + ")"
                            End If
                            plncnt = plncnt + 1
                        Next
                        Directory.CreateDirectory(MainForm.dbpath + "\" + tabname(cnt))
                    End If
                Next

            Catch exp As Exception
                MessageBox.Show("タブ名フォルダの作成時にエラーが発生しました。" + vbCrLf + exp.Message, "タブフォルダ生成", MessageBoxButtons.OK, MessageBoxIcon.Error)
                errFlg = 1
                Return errFlg
            End Try
        End If
        ProgressBar.PerformStep()
        Dim InvalidSetForPlan As Boolean = False
        For cnt = 0 To dt_cnt - 1
            Dim dirname As String = Nothing
            If bCaption Then
                dirname = plancaption(cnt)
            Else
                dirname = "P"
            End If
            ' The plan ID is zero-padded to five digits to rebuild the source folder name. For
            ' example, ID "42" with no caption gives "P00042". IDs longer than five digits are
            ' appended unchanged.
            Select Case planid(cnt).Length
                Case 1
                    dirname = dirname & "0000" & planid(cnt)
                    Exit Select
                Case 2
                    dirname = dirname & "000" & planid(cnt)
                    Exit Select
                Case 3
                    dirname = dirname & "00" & planid(cnt)
                    Exit Select
                Case 4
                    dirname = dirname & "0" & planid(cnt)
                    Exit Select
                Case 5
                    dirname = dirname & planid(cnt)
                    Exit Select
                Case Else
                    dirname = dirname & planid(cnt)
                    Exit Select
            End Select

            ' A plan whose TabID is positive but matches no tab row, or is negative, stays in the
            ' fallback folder.
            Dim newDirName As String = "\旧物件フォルダ"
            If tabid_week(cnt) > 0 Then
                If tabi > 0 Then
                    For tabcnt As Integer = 0 To tabi - 1
                        If tabid(tabcnt) = tabid_week(cnt) Then
                            newDirName = "\" + tabname(tabcnt)
                            Exit For
                        End If
                    Next
                End If
            ElseIf tabid_week(cnt) = 0 Then
                newDirName = "\" + strDirOld
            End If

            ' A plan name with invalid file-name characters falls back to its source folder name.
            ' A name that is empty or all whitespace becomes 物件フォルダ.
            If planname(cnt).IndexOfAny(InvalidChars) >= 0 Then
                InvalidSetForPlan = True
                planname(cnt) = dirname
            End If
            If Regex.IsMatch(planname(cnt), "\s{" & planname(cnt).Length & "}") Then
                planname(cnt) = "物件フォルダ"
                InvalidSetForPlan = True
            End If
            ' The name before any numbering suffix is what goes into dir_info.xml. The numbered
            ' name is only the folder name.
            Dim oldplnname As String = planname(cnt)
            Dim plncnt As Integer = 1
            If Directory.Exists(MainForm.dbpath + newDirName) = True Then
                ' Deduplication works as for tabs but inside the target tab folder, so two plans
                ' with the same name in one tab become "X" and "X - (2)".
                For Each dir As String In Directory.GetDirectories(MainForm.dbpath + newDirName, "*", SearchOption.TopDirectoryOnly)
                    If Directory.Exists(MainForm.dbpath + newDirName + "\" + planname(cnt)) Then
                        planname(cnt) = oldplnname + " - (" + CStr(plncnt + 1) + ")"
                    End If
                    plncnt = plncnt + 1
                Next
            End If
            Labeldirname.Text = dirname
            Labelplnname.Text = planname(cnt)
            LabelMoveDir.Text = MainForm.dbpath + newDirName + "\" + planname(cnt)
            ' Shows progress as a running count, for example "(3/10)".
            Labelcnt.Text = "(" + (cnt + 1).ToString() + "/" + dt_cnt.ToString() + ")"
            Label2.Text = "フォルダ名 ："
            Label3.Text = "物件名 ："
            Labeldirname.Update()
            Labelplnname.Update()
            LabelMoveDir.Update()
            Labelcnt.Update()
            Label2.Update()
            Label3.Update()

            '--プロジェクトフォルダを旧物件フォルダに移動
            Dim dtLW As System.DateTime
            Try
                ' The move and the dir_info.xml written below change the folder's timestamp, so the
                ' original last-write time is read first and restored after both.
                dtLW = System.IO.Directory.GetLastWriteTime(MainForm.dbpath + "\" + dirname)
                ' If the move fails, the message is shown and the loop still continues to the XML
                ' write and the next plan.
                My.Computer.FileSystem.MoveDirectory(MainForm.dbpath + "\" + dirname, MainForm.dbpath + newDirName + "\" + planname(cnt), True)
            Catch exp As Exception
                MessageBox.Show("物件名：" + planname(cnt) + "　フォルダのリネーム移動が行えませんでした。" + vbCrLf + exp.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try

            Dim cXml As XmlFileHandler = New XmlFileHandler
            Try
                ' The positional arguments follow WriteXml's parameter order, and the empty
                ' strings fill the parameters this conversion has no data for. The file is written
                ' into the moved folder.
                cXml.WriteXml(oldplnname, "", "", ctmaddkensaki(cnt), ctmaddshokai(cnt), ctmaddtantou(cnt), ctmname(cnt), _
                            ctmzip1(cnt), ctmzip2(cnt), ctmaddtdfk(cnt), ctmadd1(cnt), ctmadd2(cnt), ctmtelno1(cnt), _
                            ctmtelno2(cnt), ctmtelno3(cnt), ctmfaxno1(cnt), ctmfaxno2(cnt), ctmfaxno3(cnt), _
                            ppno1(cnt), ppno2(cnt), ppno3(cnt), email(cnt), "", "", "", "", "", "", "", "", "", _
                            "", "", MainForm.dbpath + newDirName & "\" + planname(cnt) + "\" + "dir_info.xml")
                ' Any exception from writing the XML or restoring the timestamp is caught with no
                ' message, and the loop goes on to the next plan.
                System.IO.Directory.SetLastWriteTime(MainForm.dbpath + newDirName + "\" + planname(cnt), dtLW)
            Catch exp As Exception
            End Try

            ' Each plan adds Int(1000 / count). With 3 plans the bar goes 10, 343, 676, then the
            ' last plan sets it to 1000, absorbing the rounding. The first step of 10 can carry the
            ' sum past 1000 (125 plans end at 1002), so the value stops at the maximum.
            If cnt < dt_cnt - 1 Then
                ProgressBar.Value = Math.Min(ProgressBar.Value + Int(ProgressBar.Maximum / dt_cnt), ProgressBar.Maximum)
            Else
                ProgressBar.Value = ProgressBar.Maximum
            End If
        Next

        ' A single warning after all plans covers every tab or plan name that was replaced.
        If InvalidSetForTab Or InvalidSetForPlan Then
            MessageBox.Show("タブ名または物件名に使用できない文字が含まれていました。" + vbCrLf + "タブ名→タブフォルダ、フォルダ名→物件フォルダ　という名称で処理しました。", "物件管理データフォルダコンバート", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        Return errFlg

    End Function

End Class
