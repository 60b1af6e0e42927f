' Stand-in for the devices the program talks to: a serial scale, or the ZBee coordinator with its wireless scales.
Option Strict Off
Option Explicit On
Imports System.IO
Imports System.Text

''' <summary>
''' Offers one serial device /dev/ttySn (a pseudo-terminal made by socat, whose other end is this
''' program's pipe to socat), so that the program's COMn reaches it. The bytes are those that
''' Module1 and 受信メイン send and parse. The device goes at the end of input or on Ctrl-C.
''' </summary>
Module ScaleSim
    Const SOH As String = ChrW(1), STX As String = ChrW(2), ETX As String = ChrW(3), EOT As String = ChrW(4)
    Const ENQ As String = ChrW(5), ACK As String = ChrW(6), CR As String = ChrW(13), NAK As String = ChrW(&H15)
    Const SYN As String = ChrW(&H16), CAN As String = ChrW(&H18), ESC As String = ChrW(&H1B)
    ReadOnly Latin1 As Encoding = Encoding.GetEncoding(28591)
    Dim socat As Process
    Dim ZBee As Boolean
    ' The last sequence digit sent: per address for the coordinator, under "" for the serial scale.
    Dim Seq As New Dictionary(Of String, Integer)
    Dim LastFrame As String = ""

    Function Main(ByVal args() As String) As Integer
        Dim i As Integer
        If args.Length < 2 OrElse (args(0) <> "serial" And args(0) <> "zbee") OrElse Not IsNumeric(args(1)) OrElse (args(0) = "serial" And args.Length > 2) Then
            Console.Error.WriteLine("usage: mono ScaleSim.exe serial <n>   or   mono ScaleSim.exe zbee <n> [<16-character address> ...]")
            Return 2
        End If
        ZBee = (args(0) = "zbee")
        If Not ZBee Then Seq("") = 0
        For i = 2 To args.Length - 1
            If args(i).Length <> 16 Then
                Console.Error.WriteLine("an address has 16 characters: " & args(i))
                Return 2
            End If
            Seq(args(i).ToUpper) = 0
        Next

        Dim dev As String = "/dev/ttyS" & CInt(args(1))
        ' socat would replace what is at the link's place.
        If File.Exists(dev) Then
            Console.Error.WriteLine(dev & " exists (a device, or a link left behind): choose another n")
            Return 1
        End If
        Dim psi As New ProcessStartInfo("socat", "PTY,link=" & dev & ",raw,echo=0 STDIO")
        psi.UseShellExecute = False
        psi.RedirectStandardInput = True
        psi.RedirectStandardOutput = True
        socat = Process.Start(psi)
        Do Until File.Exists(dev) Or socat.HasExited
            Threading.Thread.Sleep(50)
        Loop
        If socat.HasExited Then Return 1
        Console.Error.WriteLine(dev & " ready (COM" & CInt(args(1)) & ")")

        Dim reader As New Threading.Thread(AddressOf Receive)
        reader.IsBackground = True
        reader.Start()
        Dim line As String = Console.ReadLine()
        Do Until line Is Nothing
            Typed(line.Trim)
            line = Console.ReadLine()
        Loop
        ' socat ends at the end of its input: the link goes and the program's side of the line hangs up.
        SyncLock socat
            socat.StandardInput.Close()
        End SyncLock
        socat.WaitForExit()
        Return 0
    End Function

    ''' <summary>
    ''' One line typed: "[address] 12.50 kg [fields]" (or fields alone, e.g. "ZS40") sends one frame;
    ''' "!badbcc ..." and "!noetx ..." send it spoilt, "!again" repeats the last frame as it was,
    ''' "!raw 16 30 ..." sends the bytes given in hex.
    ''' </summary>
    Sub Typed(ByVal line As String)
        Dim cmd As String = "", addr As String = "", fields As String = "", i As Integer
        If line.StartsWith("!") Then
            cmd = line.Split(" "c)(0)
            line = line.Substring(cmd.Length).Trim
        End If
        Select Case cmd
            Case "!raw"
                Dim hex As String = line.Replace(" ", "")
                Dim b(hex.Length \ 2 - 1) As Byte
                For i = 0 To b.Length - 1
                    b(i) = Convert.ToByte(hex.Substring(2 * i, 2), 16)
                Next
                Send(Latin1.GetString(b))
                Exit Sub
            Case "!again"
                Send(LastFrame)
                Exit Sub
            Case "", "!badbcc", "!noetx"
            Case Else
                Console.Error.WriteLine("unknown command: " & cmd)
                Exit Sub
        End Select
        If line = "" Then Exit Sub
        If ZBee Then
            addr = line.Split(" "c)(0).ToUpper
            line = line.Substring(addr.Length).Trim
            If Not Seq.ContainsKey(addr) Then
                Console.Error.WriteLine("no such scale: " & addr)
                Exit Sub
            End If
        End If

        ' NW: the value right-aligned in 8 characters, then the unit right-aligned in 2 (" g", "kg"),
        ' as 計測データ受信 cuts them (Substring(2, 8) and the last 2 characters of the trimmed field).
        Dim t() As String = line.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
        Dim first As Integer = 0
        If t.Length > 0 AndAlso IsNumeric(t(0)) Then
            fields = "NW" & t(0).PadLeft(8) & If(t.Length > 1, t(1), "").PadLeft(2) & ","
            first = 2
        End If
        For i = first To t.Length - 1
            fields = fields & t(i) & ","
        Next

        ' The sequence digit runs 1 to 9 and round again.
        Seq(addr) = Seq(addr) Mod 9 + 1
        Dim f As String = SOH & "0" & Seq(addr) & "  " & STX & fields & If(cmd = "!noetx", "", ETX)
        f = f & ChrW(Bcc(f) Xor If(cmd = "!badbcc", 1, 0)) & CR
        LastFrame = If(ZBee, SYN & addr, "") & f
        Send(LastFrame)
    End Sub

    ' XOR of every character (Module1.CheckBCC and pfGetBCC).
    Function Bcc(ByVal s As String) As Integer
        Bcc = 0
        For Each c As Char In s
            Bcc = Bcc Xor AscW(c)
        Next
    End Function

    Sub Send(ByVal s As String)
        Dim b() As Byte = Latin1.GetBytes(s)
        SyncLock socat
            ' Nothing goes out once the input has ended and the line is going.
            If socat.StandardInput.BaseStream Is Nothing Then Exit Sub
            socat.StandardInput.BaseStream.Write(b, 0, b.Length)
            socat.StandardInput.BaseStream.Flush()
        End SyncLock
    End Sub

    ' What the program writes: a serial scale ignores it, the coordinator answers it.
    Sub Receive()
        Dim buf(4095) As Byte, got As String = "", n As Integer
        Do
            n = socat.StandardOutput.BaseStream.Read(buf, 0, buf.Length)
            If n <= 0 Then Exit Do
            If ZBee Then got = Answer(got & Latin1.GetString(buf, 0, n))
        Loop
        Environment.Exit(0)
    End Sub

    ''' <summary>
    ''' Answers each complete command in got and gives back what is left of an incomplete one.
    ''' ESC S CR: a status line ESC S CR (only its CR stops 受信メイン's resend); ESC E CR: ESC E CR;
    ''' ESC 1 CR: ESC 1, each scale's address and one space (as ZBee接続情報更新メイン's header says), CR;
    ''' ESC W address ENQ, EOT, or SOH SOH data BCC CR (pfSendSetting, the BCC over data only):
    ''' SYN address ACK, CAN for an address it does not have, NAK for a spoilt frame (fJudgeCommand).
    ''' </summary>
    Function Answer(ByVal got As String) As String
        Dim i As Integer, addr As String, reply As String
        Do
            i = got.IndexOf(ESC)
            If i < 0 Then Return ""
            got = got.Substring(i)
            If got.Length < 2 Then Return got
            Select Case got.Substring(1, 1)
                Case "S", "E", "1"
                    i = got.IndexOf(CR)
                    If i < 0 Then Return got
                    reply = ESC & got.Substring(1, 1)
                    If got.Substring(1, 1) = "1" Then
                        For Each a As String In Seq.Keys
                            reply = reply & a & " "
                        Next
                    End If
                    Send(reply & CR)
                    got = got.Substring(i + 1)
                Case "W"
                    If got.Length < 19 Then Return got
                    addr = got.Substring(2, 16)
                    reply = If(Seq.ContainsKey(addr.ToUpper), ACK, CAN)
                    Select Case got.Substring(18, 1)
                        Case ENQ, EOT
                            got = got.Substring(19)
                        Case SOH
                            i = got.IndexOf(ETX, 19)
                            If i < 0 OrElse got.Length < i + 3 Then Return got
                            Dim data As String = got.Substring(20, i - 19)
                            If reply = ACK Then
                                If got.Substring(19, 1) = SOH And got.Substring(i + 2, 1) = CR And Bcc(data) = AscW(got(i + 1)) Then
                                    Console.WriteLine(addr.ToUpper & " " & data.Substring(data.IndexOf(STX) + 1).TrimEnd(CChar(ETX), ","c))
                                Else
                                    reply = NAK
                                End If
                            End If
                            got = got.Substring(i + 3)
                        Case Else
                            got = got.Substring(1)
                            Continue Do
                    End Select
                    Send(SYN & addr & reply)
                Case Else
                    got = got.Substring(1)
            End Select
        Loop
    End Function
End Module
