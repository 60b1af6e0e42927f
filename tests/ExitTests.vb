Imports System.IO
Imports System.Windows.Forms
Imports Xunit
Imports DRAVEVIA
Imports DRAVEVIA.Module1

Public Class ExitTests
    Private Const Wireless As String = "[Port]" & vbCrLf & "ID2=無線はかり" & vbCrLf & "AD2=0013A20040A1B2C3" & vbCrLf & "MT2=2" & vbCrLf & "ZP=65" & vbCrLf

    <Fact>
    Public Sub ClosingAsksNoKeepsRunningYesStopsAndWaitsForTheCoordinator()
        StartProgram(Wireless)
        Using coordinator = Process.Start(New ProcessStartInfo("socat", "PTY,link=/dev/ttyS65,raw,echo=0 STDIO") With {.UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardOutput = True})
            Try
                For i = 1 To 50
                    If File.Exists("/dev/ttyS65") Then Exit For
                    Threading.Thread.Sleep(100)
                Next
                F.受信メイン.Show()
                F.受信メイン.Cmd通信開始中断.PerformClick()
                Assert.True(hSerialPort(0).ToInt32 > 0) ' else Yes would end the test run at once
                ' The window's close box: No goes on communicating.
                Assert.Equal({"DRAVEVIA終了確認"}, Answering(DialogResult.No, AddressOf F.受信メイン.Close))
                Assert.True(F.受信メイン.Visible)
                Assert.True(通信中)
                ' Yes stops, sends ESC E and waits up to 20 s for the coordinator's answer before it ends.
                Assert.Equal({"DRAVEVIA終了確認"}, Answering(DialogResult.Yes, AddressOf F.受信メイン.Close))
                Assert.False(通信中)
                Assert.True(F.受信メイン.Visible)
                Assert.True(hSerialPort(0).ToInt32 > 0)
                Assert.True(F.受信メイン.TimerTimeOut.Enabled)
                Assert.Equal(20000, F.受信メイン.TimerTimeOut.Interval)
                Assert.Equal("End", F.受信メイン.TimerTimeOut.Tag)
                Assert.EndsWith(ESC & "E" & CR, Received(coordinator, ESC & "E" & CR))
            Finally
                F.受信メイン.TimerTimeOut.Enabled = False ' its End would end the test run
                ClosePort(0)
                F.受信メイン.Enabled = True ' 通信中断 disabled it; ClosePort enables it only on the timer's path
                F.受信メイン.Hide()
                coordinator.StandardInput.Close() ' socat ends and takes its link away
                coordinator.WaitForExit()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub VersionDialogOpensFromBothScreens()
        StartProgram()
        F.受信メイン.Show() ' as the program shows it: its receive timer runs in every dialog's loop
        Assert.Equal({"バージョン情報"}, Answering(DialogResult.OK, Sub() MenuItem(F.受信メイン, "バージョン情報").PerformClick()))
        Assert.Equal({"バージョン情報"}, Answering(DialogResult.OK, Sub() MenuItem(F.受信リスト, "バージョン情報").PerformClick()))
        Assert.Equal("DRAVEVIA", F.Formバージョン情報.LabelTitle.Text)
        Assert.Equal("バージョン " & GetType(受信メイン).Assembly.GetName.Version.ToString, F.Formバージョン情報.LabelVersion.Text)
    End Sub

    <Fact>
    Public Sub HelpDocumentsOpenFromTheProgramsFolderOrShowTheMessage()
        StartProgram()
        F.受信メイン.Show()
        ' The desktop's opener is replaced by touch (the document's time changes) and then by false (it fails).
        Dim bin As String = Path.Combine(Path.GetTempPath(), "exit-tests-bin")
        Dim oldPath As String = Environment.GetEnvironmentVariable("PATH")
        Dim manual As String = Path.Combine(ProgramDir, "DRAVEVIA取扱説明書.pdf")
        Dim guide As String = Path.Combine(ProgramDir, "ZBeeセットアップガイド.pdf")
        Directory.CreateDirectory(bin)
        For Each f As String In {manual, guide}
            File.WriteAllText(f, "%PDF-1.4")
            File.SetLastWriteTime(f, #1/1/2000#)
        Next
        Environment.SetEnvironmentVariable("PATH", bin & ":" & oldPath)
        Try
            Opener(bin, "/usr/bin/touch")
            MenuItem(F.受信メイン, "取扱説明書").PerformClick()
            MenuItem(F.受信リスト, "セットアップガイドの参照SToolStripMenuItem").PerformClick()
            Assert.True(File.GetLastWriteTime(manual) > #1/1/2001#)
            Assert.True(File.GetLastWriteTime(guide) > #1/1/2001#)
            Opener(bin, "/bin/false")
            Assert.Equal({"ファイル実行失敗"}, Answering(DialogResult.OK, Sub() MenuItem(F.受信メイン, "セットアップガイドToolStripMenuItem").PerformClick()))
            Assert.Equal({"ファイル実行失敗"}, Answering(DialogResult.OK, Sub() MenuItem(F.受信リスト, "取扱説明書").PerformClick()))
        Finally
            Environment.SetEnvironmentVariable("PATH", oldPath)
            Directory.Delete(bin, True)
            File.Delete(manual)
            File.Delete(guide)
        End Try
    End Sub

    <Fact>
    Public Sub SecondStartIsFoundByTheProcessName()
        ' A second process under this process's name, as the README's start command names the program's.
        Dim twin As String = Path.Combine(Path.GetTempPath(), Process.GetCurrentProcess.ProcessName)
        Assert.False(PrevInstance())
        File.Copy("/bin/sleep", twin, True)
        Using p = Process.Start(twin, "30")
            Try
                Assert.True(PrevInstance())
            Finally
                p.Kill()
                p.WaitForExit()
                File.Delete(twin)
            End Try
        End Using
        Assert.False(PrevInstance())
    End Sub

    ''' <summary>The item of that name in one of the screen's menus.</summary>
    Private Function MenuItem(ByVal screen As Form, ByVal name As String) As ToolStripItem
        Dim menus = screen.Controls.OfType(Of MenuStrip)().First().Items.OfType(Of ToolStripMenuItem)()
        Return menus.SelectMany(Function(m) m.DropDownItems.Cast(Of ToolStripItem)()).First(Function(i) i.Name = name)
    End Function

    ''' <summary>What the program sent on the line, read until it ends with the given text or nothing more comes within a second.</summary>
    Private Function Received(ByVal device As Process, ByVal last As String) As String
        Dim buffer(255) As Char
        Dim text As String = ""
        Do Until text.EndsWith(last)
            Dim r = device.StandardOutput.ReadAsync(buffer, 0, buffer.Length)
            If Not r.Wait(1000) Then Exit Do
            text &= New String(buffer, 0, r.Result)
        Loop
        Return text
    End Function

    ''' <summary>Puts an "xdg-open" into the folder that runs the given program.</summary>
    Private Sub Opener(ByVal bin As String, ByVal program As String)
        Process.Start("ln", "-sf " & program & " " & Path.Combine(bin, "xdg-open")).WaitForExit()
    End Sub
End Class
