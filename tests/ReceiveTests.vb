Imports System.Drawing
Imports System.IO
Imports Xunit
Imports DRAVEVIA.Module1

''' <summary>
''' The receive job: frames typed into the scale stand-in (stubs/ScaleSim on /dev/ttyS15 and 16) arrive
''' on the program's COM ports and go through 受信メイン's own receive routine (TimerRcv).
''' </summary>
Public Class ReceiveTests
    Private Const Addr As String = "0013A20040A1B2C3"
    Private Const Serial1 As String = "[Port]" & vbCrLf & "ID1=計量ライン1" & vbCrLf & "AD1=15" & vbCrLf & "MT1=1" & vbCrLf

    <Fact>
    Public Sub WeighingsShowAreStoredAndTheLinksGoRedAndGrey()
        Dim ser As Process = StartSim("serial 15"), zb As Process = StartSim("zbee 16 " & Addr)
        Try
            Start(Serial1 & "ID2=無線はかり" & vbCrLf & "AD2=" & Addr & vbCrLf & "MT2=2" & vbCrLf & "ZP=16" & vbCrLf)
            Assert.Equal(Color.Blue, 名称Label(1).BackColor)
            Assert.Equal(Color.MediumSeaGreen, 名称Label(2).BackColor)
            ' The coordinator's answer to ESC S stops the resending.
            Assert.True(WaitUntil(Function() Not F.受信メイン.TimerResend.Enabled))
            ser.StandardInput.WriteLine("12.50 kg CD05")
            zb.StandardInput.WriteLine(Addr & " 150.0 g CD01")
            Assert.True(WaitUntil(Function() Count() = 2))
            Assert.Equal("12.50kg", 重量Label(1).Text)
            Assert.Equal("150.0 g", 重量Label(2).Text)
            Assert.Equal({"12.5", "150"}, Col("NW", "はかりNo"))
            Assert.Equal({"5", "1"}, Col("CD", "はかりNo"))
            Assert.Equal({"2", "1"}, Col("単位", "はかりNo"))

            ' The serial scale is switched off: the next poll shows it red and closes its port.
            ser.StandardInput.Close()
            Assert.True(WaitUntil(Function() 名称Label(1).BackColor = Color.Red, 6000))
            Assert.Equal(IntPtr.Zero, hSerialPort(1))
            Assert.Equal(Color.MediumSeaGreen, 名称Label(2).BackColor)

            ' 通信中断: ESC E to the coordinator, whose answer closes its port.
            F.受信メイン.Cmd通信開始中断.PerformClick()
            Assert.True(WaitUntil(Function() hSerialPort(0) = IntPtr.Zero))
            Assert.Equal(Color.LightGray, 名称Label(2).BackColor)
            Dim log As String = File.ReadAllText(Path.Combine(ProgramDir, "Log", Today.ToString("yyyyMMdd") & ".log"))
            Assert.Contains(",SND,<ESC>E<CR>", log)
            Assert.Contains(",RCV,<SYN>" & Addr & "<SOH>01<SP><SP><STX>NW<SP><SP><SP>150.0<SP>g,CD01,<ETX>", log)
        Finally
            StopAll(ser, zb)
        End Try
    End Sub

    <Fact>
    Public Sub FramesWithAWrongBccWithoutEtxOrRepeatedAreNotStored()
        Dim ser As Process = StartSim("serial 15")
        Try
            Start(Serial1 & "[System]" & vbCrLf & "LOG=1" & vbCrLf)
            ' One frame at a time, so that each is read on its own.
            For Each line As String In {"1.00 kg", "!again", "!badbcc 2.00 kg", "!noetx 3.00 kg", "4.00 kg"}
                ser.StandardInput.WriteLine(line)
                WaitUntil(Function() False, 500)
            Next
            Assert.Equal({"1", "4"}, Col("NW"))
            Dim log As String = File.ReadAllText(Path.Combine(ProgramDir, "Log", Today.ToString("yyyyMMdd") & ".txt"))
            Assert.Contains("BCCエラー,はかりNo=1", log)
            Assert.Contains("ETXエラー,はかりNo=1", log)
        Finally
            StopAll(ser)
        End Try
    End Sub

    <Fact>
    Public Sub ZS40DeletesTheScalesPreviousRecordAndItsListRowOnce()
        Dim ser As Process = StartSim("serial 15")
        Try
            Start(Serial1)
            F.受信リスト.Show()
            Assert.True(WaitUntil(Function() F.受信リスト.Enabled))
            ser.StandardInput.WriteLine("1.00 kg")
            ser.StandardInput.WriteLine("2.00 kg")
            Assert.True(WaitUntil(Function() F.受信リスト.VSFG.Rows.Count = 3))
            ser.StandardInput.WriteLine("ZS40")
            Assert.True(WaitUntil(Function() Count() = 1))
            Assert.Equal(2, F.受信リスト.VSFG.Rows.Count)
            ' A second request deletes nothing more until a weighing is stored again.
            ser.StandardInput.WriteLine("ZS40")
            ser.StandardInput.WriteLine("3.00 kg")
            Assert.True(WaitUntil(Function() Count() = 2))
            Assert.Equal({"1", "3"}, Col("NW"))
            Assert.Equal(3, F.受信リスト.VSFG.Rows.Count)
            ' Back on the main screen, the panel shows the last weighing received while the list was open.
            F.受信リスト.Cmd機種一覧.PerformClick()
            Assert.Equal("3.00kg", 重量Label(1).Text)
        Finally
            StopAll(ser)
        End Try
    End Sub

    <Fact>
    Public Sub TheUnitIsStoredAsItsCodeAndShownWithTheWeight()
        Dim ser As Process = StartSim("serial 15")
        Try
            Start(Serial1)
            For Each line As String In {"1500 g", "1.50 kg", "0.02 t", "3.3 lb", "53 oz"}
                ser.StandardInput.WriteLine(line)
                Dim n As Integer = Count()
                Assert.True(WaitUntil(Function() Count() = n + 1))
            Next
            Assert.Equal({"1", "2", "3", "4", "5"}, Col("単位"))
            Assert.Equal("53oz", 重量Label(1).Text)
        Finally
            StopAll(ser)
        End Try
    End Sub

    <Fact>
    Public Sub TheFramesCDSetsTheScalesProductOnlyInMemoryMode()
        Dim ser As Process = StartSim("serial 15")
        Try
            Start(Serial1)
            データベース.Execute("INSERT INTO マスタデータ (MNo, 品名, 下限値, 上限値, 小数点) VALUES (7, 'みかん', 9.5, 10.5, 1);")
            データベース.Execute("INSERT INTO マスタデータ (MNo, 品名, 下限値, 上限値, 小数点) VALUES (8, 'りんご', 1.5, 2.5, 1);")
            データベース.Execute("INSERT INTO はかり別設定_記憶あり (はかりNo, 品番, MNo) VALUES (1, 5, 7);")
            データベース.Execute("INSERT INTO はかり別設定_記憶なし (はかりNo, 品番, MNo) VALUES (1, 0, 8);")
            pfGetHakariNoMemory()
            pfGetHakariMemory()
            ser.StandardInput.WriteLine("2.00 kg CD05")
            Assert.True(WaitUntil(Function() Count() = 1))
            ' Memory mode on, as 設定 sets it: the CD that came without it chose no slot.
            bpHakariMemory = True
            Assert.Equal(-1, pfGetCurrentMaster(1).iMNo)
            ser.StandardInput.WriteLine("10.00 kg CD05")
            Assert.True(WaitUntil(Function() Count() = 2))
            Assert.Equal({"8", "7"}, Col("MNo"))
            Assert.Equal("みかん", pfGetCurrentMaster(1).cName)
        Finally
            bpHakariMemory = False
            StopAll(ser)
        End Try
    End Sub

    ''' <summary>A reply with a stray CR after it, then a weighing whose address comes before the rest of it: the weighing is stored.</summary>
    <Fact>
    Public Sub AWeighingSplitAfterAReplyAndAStrayCRIsStored()
        Dim zb As Process = StartSim("zbee 16 " & Addr)
        Try
            Start("[Port]" & vbCrLf & "ID2=無線はかり" & vbCrLf & "AD2=" & Addr & vbCrLf & "MT2=2" & vbCrLf & "ZP=16" & vbCrLf)
            Assert.True(WaitUntil(Function() Not F.受信メイン.TimerResend.Enabled))
            Dim a As String = String.Join(" ", Addr.Select(Function(c) Hex(AscW(c))))
            zb.StandardInput.WriteLine("!raw 16 " & a & " 06 0D 16 " & a)
            WaitUntil(Function() False, 500)
            zb.StandardInput.WriteLine("!raw 01 30 35 20 20 02 4E 57 20 20 20 20 32 2E 34 30 6B 67 2C 03 24 0D")
            Assert.True(WaitUntil(Function() Count() = 1))
            Assert.Equal({"2.4"}, Col("NW"))
        Finally
            StopAll(zb)
        End Try
    End Sub

    ''' <summary>通信開始メイン while communicating stops it, as 通信中断 does.</summary>
    <Fact>
    Public Sub StartMainWhileCommunicatingStops()
        Dim ser As Process = StartSim("serial 15")
        Try
            Start(Serial1)
            F.受信メイン.通信開始メイン()
            Assert.False(通信中)
            Assert.False(F.受信メイン.Timer問い合わせ.Enabled)
            Assert.Equal("通信開始", F.受信メイン.Cmd通信開始中断.Text)
            Assert.Equal(IntPtr.Zero, hSerialPort(1))
        Finally
            StopAll(ser)
        End Try
    End Sub

    ''' <summary>The program after its start with the main screen shown, and 通信開始 pressed.</summary>
    Private Sub Start(ByVal ini As String)
        StartProgram(ini)
        For Each f As String In Directory.GetFiles(Path.Combine(ProgramDir, "Log"))
            File.Delete(f)
        Next
        ' The last sequence digits are the program's own from its start.
        Array.Clear(LastRcvTimes, 0, LastRcvTimes.Length)
        F.受信メイン.Show()
        受信メイン表示中 = True
        F.受信メイン.Label表示初期化()
        F.受信メイン.Cmd通信開始中断.PerformClick()
    End Sub

    ''' <summary>通信中断 if communicating, until the coordinator's port is closed; then the stand-ins are switched off.</summary>
    Private Sub StopAll(ByVal ParamArray sims() As Process)
        If 通信中 Then F.受信メイン.Cmd通信開始中断.PerformClick()
        WaitUntil(Function() hSerialPort(0) = IntPtr.Zero)
        For Each p As Process In sims
            StopSim(p)
        Next
    End Sub

    ''' <summary>One column of 受信データ, each value as text.</summary>
    Private Function Col(ByVal name As String, Optional ByVal order As String = "受信日時") As String()
        Return Query("SELECT " & name & " FROM 受信データ ORDER BY " & order & ";").Select(Function(v) CStr(v)).ToArray
    End Function

    Private Function Count() As Integer
        Return CInt(Query("SELECT COUNT(*) FROM 受信データ;")(0))
    End Function
End Class
