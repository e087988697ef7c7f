''' <summary>
''' Starts the real Mng5to6cnv.exe under the current X display, picks a copy of a test database in
''' MainForm's file dialog, starts the conversion and answers its message boxes with xdotool.
''' </summary>
Public Class ConvertTests
    Implements IDisposable

    Private ReadOnly dataDir As String = Path.Combine(Path.GetTempPath(), "m5c-" & Guid.NewGuid().ToString("N"))

    Private Shared ReadOnly BinDir As String = Path.GetDirectoryName(GetType(ConvertTests).Assembly.Location)
    Private Shared ReadOnly Exe As String = Path.GetFullPath(Path.Combine(BinDir, "..", "..", "..", "src", "bin", "Debug", "Mng5to6cnv.exe"))
    Private Shared ReadOnly Fixtures As String = Path.GetFullPath(Path.Combine(BinDir, "..", "..", "data"))
    Private Shared ReadOnly Stamp As New DateTime(2015, 3, 4, 5, 6, 7)

    Public Sub New()
        Directory.CreateDirectory(dataDir)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(dataDir, True)
        Directory.Delete(dataDir & "-home", True)
    End Sub

    ''' <summary>Copies a test database into the data folder and makes plan folders beside it.</summary>
    Private Sub MakeData(db As String, ParamArray plans As String())
        File.Copy(Path.Combine(Fixtures, db), Path.Combine(dataDir, db))
        For Each plan As String In plans
            Directory.CreateDirectory(Path.Combine(dataDir, plan))
            File.WriteAllText(Path.Combine(dataDir, plan, "plan.txt"), plan)
            Directory.SetLastWriteTime(Path.Combine(dataDir, plan), Stamp)
        Next
    End Sub

    Private Shared Function Run(file As String, args As String) As String
        Dim psi As New ProcessStartInfo(file, args)
        psi.UseShellExecute = False
        psi.RedirectStandardOutput = True
        Using p As Process = Process.Start(psi)
            Dim text As String = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Return text.Trim()
        End Using
    End Function

    ''' <summary>
    ''' Waits for a visible window with this caption and returns its id. The program's windows carry
    ''' Japanese captions that xdotool's --name cannot match, so each window's name is compared here.
    ''' </summary>
    Private Shared Function WaitWindow(caption As String) As String
        Dim deadline As DateTime = DateTime.Now.AddSeconds(30)
        Do
            Dim list As String = Run("bash", "-c ""for w in $(xdotool search --onlyvisible --name .); do echo \""$w $(xdotool getwindowname $w 2>/dev/null)\""; done""")
            For Each line As String In list.Split(ControlChars.Lf)
                Dim i As Integer = line.IndexOf(" "c)
                If i > 0 AndAlso line.Substring(i + 1) = caption Then Return line.Substring(0, i)
            Next
            Threading.Thread.Sleep(200)
        Loop While DateTime.Now < deadline
        Throw New TimeoutException("no window " & caption)
    End Function

    Private Shared Sub Click(caption As String)
        Dim id As String = WaitWindow(caption)
        Threading.Thread.Sleep(500)
        Run("xdotool", "mousemove --window " & id & " 8 8 click 1")
    End Sub

    ''' <summary>Starts the program, picks the database in the file dialog and presses 開始.</summary>
    Private Function Convert(db As String) As Process
        Dim psi As New ProcessStartInfo("mono", """" & Exe & """")
        psi.UseShellExecute = False
        ' Keeps the trace of Process.Start(folder), which fails under Mono at the end of a
        ' conversion, out of the test output.
        psi.RedirectStandardOutput = True
        psi.RedirectStandardError = True
        ' A HOME of its own: Mono's file dialog opens in $HOME/Desktop, or in the folder it last
        ' used, and stops with a message when that folder is gone.
        Directory.CreateDirectory(Path.Combine(dataDir & "-home", "Desktop"))
        psi.EnvironmentVariables("HOME") = dataDir & "-home"
        Dim p As Process = Process.Start(psi)
        Click("参照...")
        WaitWindow("データベースの選択")
        Threading.Thread.Sleep(500)
        Run("xdotool", "type --delay 20 """ & Path.Combine(dataDir, db) & """")
        Run("xdotool", "key Return")
        Click("開始")
        Return p
    End Function

    Private Shared Sub Finish(p As Process)
        Assert.True(p.WaitForExit(30000), "the program did not end")
    End Sub

    Private Function Dest(ParamArray parts As String()) As String
        Return Path.Combine(dataDir, Path.Combine(parts))
    End Function

    <Fact>
    Public Sub ConvertsPlanFoldersIntoTabFolders()
        MakeData("Mng5.mdb", "P00001", "P00012", "P00345")
        Dim p As Process = Convert("Mng5.mdb")
        Click("OK") ' the tab name 見積/検討中 was replaced
        Click("OK") ' 完了しました。
        Finish(p)

        Assert.Equal("P00001", File.ReadAllText(Dest("タブ-契約済", "山田邸", "plan.txt")))
        Assert.Equal("P00012", File.ReadAllText(Dest("タブ-フォルダ", "鈴木邸", "plan.txt")))
        Assert.Equal("P00345", File.ReadAllText(Dest("旧物件フォルダ", "佐藤邸", "plan.txt")))
        Assert.False(Directory.Exists(Dest("P00001")))
        Assert.Equal(Stamp, Directory.GetLastWriteTime(Dest("タブ-契約済", "山田邸")))

        Dim root As XElement = XDocument.Load(Dest("タブ-契約済", "山田邸", "dir_info.xml")).Root
        Assert.Equal("Dir_data", root.Name.LocalName)
        Assert.Equal(33, root.Elements().Count())
        Assert.Equal("山田邸", root.Element("BukkenName").Value)
        Assert.Equal("港区芝1-1", root.Element("BukkenAddress01").Value)
        Assert.Equal("山田太郎", root.Element("CsName").Value)
        Assert.Equal("101号", root.Element("CsAddress02").Value)
        Assert.Equal("5679", root.Element("CsFax03").Value)
        Assert.Equal("yamada@example.com", root.Element("txtMail").Value)

        Assert.True(File.Exists(Dest("Mng5.mdb.bak")))
        Assert.False(File.Exists(Dest("Mng5.mdb")))
    End Sub

    <Fact>
    Public Sub PlanCaptionNamesTheSourceFolder()
        MakeData("Mng5caption.mdb", "K00007")
        Dim p As Process = Convert("Mng5caption.mdb")
        Click("OK") ' 完了しました。
        Finish(p)

        Assert.Equal("K00007", File.ReadAllText(Dest("旧物件フォルダ", "高橋邸", "plan.txt")))
        Assert.False(Directory.Exists(Dest("K00007")))
    End Sub

    <Fact>
    Public Sub TakenPlanNameGetsANumber()
        MakeData("Mng5caption.mdb", "K00007")
        Directory.CreateDirectory(Dest("旧物件フォルダ", "高橋邸"))
        Dim p As Process = Convert("Mng5caption.mdb")
        Click("OK") ' 完了しました。
        Finish(p)

        Assert.Equal("K00007", File.ReadAllText(Dest("旧物件フォルダ", "高橋邸 - (2)", "plan.txt")))
        Dim root As XElement = XDocument.Load(Dest("旧物件フォルダ", "高橋邸 - (2)", "dir_info.xml")).Root
        Assert.Equal("高橋邸", root.Element("BukkenName").Value)
    End Sub

    <Fact>
    Public Sub ConvertsAHundredAndTwentyFivePlans()
        ' Mng5many.mdb is Mng5empty.mdb with 125 plans: PlanID k, TabID 0, PlanName 邸001 to 邸125.
        ' The progress bar's first step and the per-plan steps sum past its maximum here.
        MakeData("Mng5many.mdb", Enumerable.Range(1, 125).Select(Function(k) "P" & k.ToString("D5")).ToArray())
        Dim p As Process = Convert("Mng5many.mdb")
        Click("OK") ' 完了しました。
        Finish(p)

        Assert.Equal(125, Directory.GetDirectories(Dest("旧物件フォルダ")).Length)
        Assert.Equal("P00125", File.ReadAllText(Dest("旧物件フォルダ", "邸125", "plan.txt")))
    End Sub

    <Fact>
    Public Sub RefusesADatabaseWithoutPlans()
        MakeData("Mng5empty.mdb", "P00001")
        Dim p As Process = Convert("Mng5empty.mdb")
        Click("OK") ' データが無い為、コンバート出来ません。
        Finish(p)

        Assert.True(File.Exists(Dest("P00001", "plan.txt")))
        Assert.False(Directory.Exists(Dest("旧物件フォルダ")))
        Assert.True(File.Exists(Dest("Mng5empty.mdb")))
        Assert.False(File.Exists(Dest("Mng5empty.mdb.bak")))
    End Sub
End Class
