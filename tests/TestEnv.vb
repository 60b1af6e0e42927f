Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit
Imports DRAVEVIA.Module1

''' <summary>
''' The program's folder (My.Application.Info.DirectoryPath, the tests' output folder) put in the state
''' that Sub Main leaves after its start: the Log folder, the shipped ReceivedData.mdb, a new MasterData.mdb, the
''' link tables, DRAVEVIA.ini, the headers and the product assignments read; and the helpers the tests share.
''' </summary>
Friend Module TestEnv
    Friend ReadOnly ProgramDir As String = My.Application.Info.DirectoryPath

    Friend Sub StartProgram(Optional ByVal ini As String = "")
        Try
            データベース.Close()
        Catch
        End Try
        For Each f As String In {"ReceivedData.mdb", "MasterData.mdb", "tmp.mdb", "DRAVEVIA.ini"}
            File.Delete(Path.Combine(ProgramDir, f))
        Next
        File.Copy(Path.Combine(ProgramDir, "Shipped", "ReceivedData.mdb"), Path.Combine(ProgramDir, "ReceivedData.mdb"))
        File.WriteAllText(Path.Combine(ProgramDir, "DRAVEVIA.ini"), ini, System.Text.Encoding.GetEncoding(932))
        通信定数初期化()
        表示項目名 = New String() {"日付", "時刻", "シリアル", "はかりNo", "単位", "MNo"}
        ホームディレクトリ = ProgramDir
        CreateLogFolder()
        iniファイル名 = ホームディレクトリ & "\DRAVEVIA.ini"
        CreateMasterDataDB()
        If Not DBファイル設定() Then Throw New InvalidOperationException("DBファイル設定")
        SetLinkTable()
        ポート設定ファイル読込(iniファイル名)
        保存先設定ファイル読込(iniファイル名)
        システム設定ファイル読込(iniファイル名)
        表示はかり設定ファイル読込(iniファイル名)
        ヘッダ管理設定ファイル読込()
        日付 = Date.FromOADate(Today.ToOADate + 集計開始時刻.ToOADate)
        pfGetHakariNoMemory()
        pfGetHakariMemory()
    End Sub

    ''' <summary>Runs SQL on the open database and gives back the first column of each row.</summary>
    Friend Function Query(ByVal sql As String) As List(Of Object)
        Dim result As New List(Of Object)
        Dim rs As DAO.Recordset = データベース.OpenRecordset(sql, DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.RecordsetOptionEnum.dbSeeChanges, DAO.LockTypeEnum.dbOptimistic)
        Do Until rs.EOF
            result.Add(rs.Fields(0).Value)
            rs.MoveNext()
        Loop
        rs.Close()
        Return result
    End Function

    ''' <summary>DRAVEVIA.ini as the program wrote it (Shift_JIS).</summary>
    Friend Function Ini() As String
        Return File.ReadAllText(Path.Combine(ProgramDir, "DRAVEVIA.ini"), System.Text.Encoding.GetEncoding(932))
    End Function

    ''' <summary>Writes a record of 受信データ: its time, scale (kg), and header values given as name, value, ...</summary>
    Friend Sub AddRecord(ByVal t As Date, ByVal scale As Short, ByVal ParamArray headers() As Object)
        Dim rs = データベース.OpenRecordset("SELECT * FROM 受信データ;", DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.RecordsetOptionEnum.dbSeeChanges, DAO.LockTypeEnum.dbOptimistic)
        rs.AddNew()
        rs.Fields("受信日時").Value = t
        rs.Fields("はかりNo").Value = scale
        rs.Fields("単位").Value = 2
        For i = 0 To headers.Length - 1 Step 2
            rs.Fields(CStr(headers(i))).Value = headers(i + 1)
        Next
        rs.Update()
        rs.Close()
    End Sub

    ''' <summary>The program's default instances of its forms, as its own code reaches them: F.受信メイン, F.受信リスト ...</summary>
    Friend ReadOnly Property F As DRAVEVIA.My.MyProject.MyForms
        Get
            Return DRAVEVIA.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>Lets the program's timers run until cond holds or ms have passed; gives back whether it holds.</summary>
    Friend Function WaitUntil(ByVal cond As Func(Of Boolean), Optional ByVal ms As Integer = 3000) As Boolean
        Dim clock As Stopwatch = Stopwatch.StartNew
        Do Until cond()
            If clock.ElapsedMilliseconds > ms Then Return False
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Return True
    End Function

    ''' <summary>Runs act while a timer answers each modal window it opens (message box or dialog); gives back their captions.</summary>
    Friend Function Answering(ByVal answer As DialogResult, ByVal act As Action) As List(Of String)
        Dim captions As New List(Of String), answered As New HashSet(Of Form)
        Using t As New Timer With {.Interval = 100}
            AddHandler t.Tick, Sub()
                                   For Each w In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Visible AndAlso x.Modal AndAlso answered.Add(x)).ToList()
                                       captions.Add(w.Text)
                                       w.DialogResult = answer
                                   Next
                               End Sub
            t.Start()
            act()
        End Using
        Return captions
    End Function

    ''' <summary>Calls a control's or form's non-public method (an On... raiser, a handler) as Windows Forms does.</summary>
    Friend Sub Raise(ByVal target As Object, ByVal method As String, ByVal ParamArray args() As Object)
        target.GetType.GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, args)
    End Sub

    ''' <summary>Starts the scale stand-in (stubs/ScaleSim) on /dev/ttySn, e.g. "serial 15", once its device is there; a line on its input sends.</summary>
    Friend Function StartSim(ByVal args As String) As Process
        Dim exe As String = Path.GetFullPath(Path.Combine(ProgramDir, "..", "..", "..", "..", "stubs", "ScaleSim", "bin", "Debug", "net48", "ScaleSim.exe"))
        Dim p = Process.Start(New ProcessStartInfo("mono", """" & exe & """ " & args) With {.UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardOutput = True, .RedirectStandardError = True})
        p.StandardInput.AutoFlush = True
        Assert.Contains("ready", p.StandardError.ReadLine())
        Return p
    End Function

    ''' <summary>Ends the stand-in as a scale switched off (the end of its input: its link goes); gives back what it printed.</summary>
    Friend Function StopSim(ByVal p As Process) As String()
        If p.HasExited Then Return {}
        p.StandardInput.Close()
        Dim out = p.StandardOutput.ReadToEndAsync()
        If Not p.WaitForExit(5000) Then p.Kill()
        Return out.Result.Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
    End Function
End Module
