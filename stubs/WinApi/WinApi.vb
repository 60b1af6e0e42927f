' Stand-in for the Windows API functions Module1 declared (kernel32 INI files and COM ports, winmm timeGetTime), on Linux's libc, and for the shell's opening of a document (xdg-open).
Option Strict Off
Option Explicit On
Imports System.IO
Imports System.Text
Imports System.Collections.Generic
Imports System.Runtime.InteropServices

Module WinApi

#Region "INI files"

    Private ReadOnly IniEncoding As Encoding = Encoding.GetEncoding(932)

    Private Function IniRead(ByVal lpFileName As String) As List(Of String)
        Dim Path As String = lpFileName.Replace("\", "/")
        If Not File.Exists(Path) Then Return New List(Of String)
        Return New List(Of String)(File.ReadAllLines(Path, IniEncoding))
    End Function

    ' Finds the section's header line, the key's line in it and the section's last non-blank line
    ' (-1 when absent). Names are compared without case, the first section of that name counts.
    Private Sub IniFind(ByVal Lines As List(Of String), ByVal Section As String, ByVal Key As String, _
                        ByRef SecLine As Integer, ByRef KeyLine As Integer, ByRef LastLine As Integer)
        Dim InSection As Boolean = False
        SecLine = -1 : KeyLine = -1 : LastLine = -1
        For i As Integer = 0 To Lines.Count - 1
            Dim s As String = Lines(i).Trim
            If s.StartsWith("[") Then
                If InSection Then Exit For
                Dim e As Integer = s.IndexOf("]")
                Dim Name As String = If(e > 0, s.Substring(1, e - 1), s.Substring(1)).Trim
                InSection = SecLine < 0 AndAlso String.Equals(Name, Section.Trim, StringComparison.OrdinalIgnoreCase)
                If InSection Then SecLine = i : LastLine = i
            ElseIf InSection AndAlso s <> "" Then
                LastLine = i
                Dim eq As Integer = s.IndexOf("=")
                If KeyLine < 0 AndAlso eq >= 0 AndAlso String.Equals(s.Substring(0, eq).Trim, Key.Trim, StringComparison.OrdinalIgnoreCase) Then KeyLine = i
            End If
        Next
    End Sub

    ' Gives back the key's value (surrounding blanks and a pair of quotes removed) or the default,
    ' cut to nSize - 1 characters; returns the number of characters given back.
    Public Function GetPrivateProfileString(ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByRef lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
        Dim Lines As List(Of String) = IniRead(lpFileName)
        Dim SecLine, KeyLine, LastLine As Integer
        Dim Value As String
        IniFind(Lines, lpApplicationName, lpKeyName, SecLine, KeyLine, LastLine)
        If KeyLine >= 0 Then
            Value = Lines(KeyLine).Substring(Lines(KeyLine).IndexOf("=") + 1).Trim
            If Value.Length >= 2 AndAlso (Value(0) = """"c OrElse Value(0) = "'"c) AndAlso Value(Value.Length - 1) = Value(0) Then
                Value = Value.Substring(1, Value.Length - 2)
            End If
        Else
            Value = If(lpDefault, "").TrimEnd
        End If
        If Value.Length > nSize - 1 Then Value = Value.Substring(0, Math.Max(nSize - 1, 0))
        lpReturnedString = Value
        Return Value.Length
    End Function

    ' Sets the key (making file, section and key as needed); a value of Nothing removes the key.
    ' Returns 0 when the file cannot be written.
    Public Function WritePrivateProfileString(ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
        Dim Lines As List(Of String) = IniRead(lpFileName)
        Dim SecLine, KeyLine, LastLine As Integer
        Dim Entry As String = lpKeyName & "=" & lpString
        IniFind(Lines, lpApplicationName, lpKeyName, SecLine, KeyLine, LastLine)
        If lpString Is Nothing Then
            If KeyLine < 0 Then Return 1
            Lines.RemoveAt(KeyLine)
        ElseIf KeyLine >= 0 Then
            Lines(KeyLine) = Entry
        ElseIf SecLine >= 0 Then
            Lines.Insert(LastLine + 1, Entry)
        Else
            Lines.Add("[" & lpApplicationName & "]")
            Lines.Add(Entry)
        End If
        Try
            File.WriteAllText(lpFileName.Replace("\", "/"), String.Join(vbCrLf, Lines) & vbCrLf, IniEncoding)
        Catch ex As Exception
            Return 0
        End Try
        Return 1
    End Function

#End Region

    ' Milliseconds from a steady clock.
    Public Function timeGetTime() As Integer
        Return Environment.TickCount
    End Function

#Region "COM ports: the handle is the file descriptor of /dev/ttySn"

    <StructLayout(LayoutKind.Sequential)> Private Structure PollFd
        Public fd As Integer
        Public events As Short
        Public revents As Short
    End Structure

    <DllImport("libc", EntryPoint:="open")> Private Function c_open(ByVal path As String, ByVal flags As Integer) As Integer
    End Function
    <DllImport("libc", EntryPoint:="close")> Private Function c_close(ByVal fd As Integer) As Integer
    End Function
    <DllImport("libc", EntryPoint:="read")> Private Function c_read(ByVal fd As Integer, <[In], Out> ByVal buf As Byte(), ByVal count As IntPtr) As IntPtr
    End Function
    <DllImport("libc", EntryPoint:="write")> Private Function c_write(ByVal fd As Integer, ByVal buf As Byte(), ByVal count As IntPtr) As IntPtr
    End Function
    <DllImport("libc", EntryPoint:="poll")> Private Function c_poll(ByRef fds As PollFd, ByVal nfds As IntPtr, ByVal timeout As Integer) As Integer
    End Function
    <DllImport("libc", EntryPoint:="ioctl")> Private Function c_ioctl(ByVal fd As Integer, ByVal request As IntPtr, ByRef arg As Integer) As Integer
    End Function
    <DllImport("libc", EntryPoint:="tcgetattr")> Private Function c_tcgetattr(ByVal fd As Integer, <[In], Out> ByVal termios As Byte()) As Integer
    End Function
    <DllImport("libc", EntryPoint:="tcsetattr")> Private Function c_tcsetattr(ByVal fd As Integer, ByVal actions As Integer, ByVal termios As Byte()) As Integer
    End Function
    <DllImport("libc", EntryPoint:="cfmakeraw")> Private Sub c_cfmakeraw(<[In], Out> ByVal termios As Byte())
    End Sub
    <DllImport("libc", EntryPoint:="cfsetspeed")> Private Function c_cfsetspeed(<[In], Out> ByVal termios As Byte(), ByVal speed As Integer) As Integer
    End Function
    <DllImport("libc", EntryPoint:="cfgetospeed")> Private Function c_cfgetospeed(ByVal termios As Byte()) As Integer
    End Function
    <DllImport("libc", EntryPoint:="tcflush")> Private Function c_tcflush(ByVal fd As Integer, ByVal queue As Integer) As Integer
    End Function

    Private Const O_RDWR As Integer = 2, O_NOCTTY As Integer = &H100, O_NONBLOCK As Integer = &H800
    Private Const POLLIN As Short = 1, POLLOUT As Short = 4, POLLHUP As Short = &H10
    Private Const FIONREAD As Integer = &H541B, TIOCOUTQ As Integer = &H5411
    Private Const TIOCMGET As Integer = &H5415, TIOCMBIS As Integer = &H5416, TIOCMBIC As Integer = &H5417
    Private Const TIOCM_DTR As Integer = 2, TIOCM_RTS As Integer = 4, TIOCM_CAR As Integer = &H40
    Private Const TIOCM_RNG As Integer = &H80, TIOCM_CTS As Integer = &H20, TIOCM_DSR As Integer = &H100
    ' c_cflag is the third 32-bit field of struct termios.
    Private Const CFLAG As Integer = 8
    Private Const CSIZE As Integer = &H30, CSTOPB As Integer = &H40, CREAD As Integer = &H80
    Private Const PARENB As Integer = &H100, PARODD As Integer = &H200, CLOCAL As Integer = &H800
    ' Baud rates by speed code: B0 to B38400 are 0 to 15, B57600 and above 4097 onwards.
    Private ReadOnly Rates() As Integer = {0, 50, 75, 110, 134, 150, 200, 300, 600, 1200, 1800, 2400, 4800, 9600, 19200, 38400, _
                                           57600, 115200, 230400, 460800, 500000, 576000, 921600}

    Private ReadOnly Timeouts As New Dictionary(Of Integer, COMMTIMEOUTS)

    ' Waits up to Timeout ms for the events; returns the events that came (POLLHUP comes unasked).
    Private Function PollFor(ByVal fd As Integer, ByVal Events As Short, ByVal Timeout As Long) As Integer
        Dim p As New PollFd With {.fd = fd, .events = Events}
        If c_poll(p, New IntPtr(1), CInt(Math.Max(0, Timeout))) <= 0 Then Return 0
        Return p.revents
    End Function

    Private Function Ioctl(ByVal fd As Integer, ByVal Request As Integer, ByRef Arg As Integer) As Boolean
        Return c_ioctl(fd, New IntPtr(Request), Arg) = 0
    End Function

    ' "\\.\COMn" opens /dev/ttySn; a failed open gives -1.
    Public Function CreateFile(ByVal lpFileName As String, ByVal dwDesiredAccess As Integer, ByVal dwShareMode As Integer, ByVal lpSecurityAttributes As IntPtr, ByVal dwCreationDisposition As Integer, ByVal dwFlagsAndAttributes As Integer, ByVal hTemplateFile As IntPtr) As IntPtr
        Dim Path As String = lpFileName
        If Path.StartsWith("\\.\COM") Then Path = "/dev/ttyS" & Path.Substring(7)
        Dim fd As Integer = c_open(Path.Replace("\", "/"), O_RDWR Or O_NOCTTY Or O_NONBLOCK)
        If fd < 0 Then Return New IntPtr(-1)
        Timeouts(fd) = New COMMTIMEOUTS
        Return New IntPtr(fd)
    End Function

    Public Function CloseHandle(ByVal hObject As IntPtr) As Boolean
        Timeouts.Remove(hObject.ToInt32)
        Return c_close(hObject.ToInt32) = 0
    End Function

    Public Function GetCommState(ByVal nCid As IntPtr, ByRef lpDCB As DCB) As Boolean
        Dim t(255) As Byte
        Dim Lines As Integer
        If c_tcgetattr(nCid.ToInt32, t) <> 0 Then Return False
        Dim Flags As Integer = BitConverter.ToInt32(t, CFLAG)
        Dim Code As Integer = c_cfgetospeed(t)
        lpDCB.DCBlength = 28
        lpDCB.BaudRate = Rates(If(Code >= &H1001, Code - &H1001 + 16, Code))
        lpDCB.ByteSize = 5 + (Flags And CSIZE) \ &H10
        lpDCB.Parity = If((Flags And PARENB) = 0, 0, If((Flags And PARODD) <> 0, 1, 2))
        lpDCB.StopBits = If((Flags And CSTOPB) <> 0, 2, 0)
        ' fBinary, and DTR and RTS "enable" when the lines are up.
        lpDCB.fBitFields = 1
        If Ioctl(nCid.ToInt32, TIOCMGET, Lines) Then
            If Lines And TIOCM_DTR Then lpDCB.fBitFields = lpDCB.fBitFields Or &H10
            If Lines And TIOCM_RTS Then lpDCB.fBitFields = lpDCB.fBitFields Or &H1000
        End If
        Return True
    End Function

    ' Raw mode with the DCB's baud rate, byte size, parity and stop bits; DTR and RTS as fDtrControl
    ' (bits 4-5) and fRtsControl (bits 12-13) say, where the device has those lines.
    Public Function SetCommState(ByVal nCid As IntPtr, ByRef lpDCB As DCB) As Boolean
        Dim fd As Integer = nCid.ToInt32
        Dim t(255) As Byte
        If c_tcgetattr(fd, t) <> 0 Then Return False
        c_cfmakeraw(t)
        If c_cfsetspeed(t, lpDCB.BaudRate) <> 0 Then Return False
        Dim Flags As Integer = BitConverter.ToInt32(t, CFLAG) And Not (CSIZE Or CSTOPB Or PARENB Or PARODD)
        Flags = Flags Or CREAD Or CLOCAL Or ((Math.Min(Math.Max(CInt(lpDCB.ByteSize), 5), 8) - 5) * &H10)
        If lpDCB.Parity = 1 Or lpDCB.Parity = 2 Then Flags = Flags Or PARENB Or If(lpDCB.Parity = 1, PARODD, 0)
        If lpDCB.StopBits <> 0 Then Flags = Flags Or CSTOPB
        BitConverter.GetBytes(Flags).CopyTo(t, CFLAG)
        If c_tcsetattr(fd, 0, t) <> 0 Then Return False
        Dim Dtr As Integer = (lpDCB.fBitFields >> 4) And 3, Rts As Integer = (lpDCB.fBitFields >> 12) And 3
        Ioctl(fd, If(Dtr = 0, TIOCMBIC, TIOCMBIS), TIOCM_DTR)
        Ioctl(fd, If(Rts = 0, TIOCMBIC, TIOCMBIS), TIOCM_RTS)
        Return True
    End Function

    Public Function GetCommTimeouts(ByVal hFile As IntPtr, ByRef lpCommTimeouts As COMMTIMEOUTS) As Boolean
        Return Timeouts.TryGetValue(hFile.ToInt32, lpCommTimeouts)
    End Function

    Public Function SetCommTimeouts(ByVal hFile As IntPtr, ByRef lpCommTimeouts As COMMTIMEOUTS) As Boolean
        If Not Timeouts.ContainsKey(hFile.ToInt32) Then Return False
        Timeouts(hFile.ToInt32) = lpCommTimeouts
        Return True
    End Function

    ' The kernel's queues have fixed sizes.
    Public Function SetupComm(ByVal hFile As Integer, ByVal dwInQueue As Integer, ByVal dwOutQueue As Integer) As Integer
        Return If(Timeouts.ContainsKey(hFile), 1, 0)
    End Function

    Public Function PurgeComm(ByVal hFile As Integer, ByVal dwFlags As Integer) As Integer
        Dim Rx As Boolean = (dwFlags And PURGE_RXCLEAR) <> 0, Tx As Boolean = (dwFlags And PURGE_TXCLEAR) <> 0
        If Not (Rx Or Tx) Then Return 1
        Return If(c_tcflush(hFile, If(Rx And Tx, 2, If(Rx, 0, 1))) = 0, 1, 0)
    End Function

    ' Reads what arrives within the timeouts: it waits for the first byte up to the total timeout
    ' (constant + multiplier * bytes asked), then for each next one up to the interval timeout.
    ' With no total timeout it gives back only what has already arrived.
    Public Function ReadFile(ByVal hFile As IntPtr, ByVal lpBuffer As Byte(), ByVal nNumberOfBytesToRead As Integer, ByRef lpNumberOfBytesRead As Integer, ByVal lpOverlapped As IntPtr) As Boolean
        Dim fd As Integer = hFile.ToInt32
        Dim cto As COMMTIMEOUTS
        If Not Timeouts.TryGetValue(fd, cto) Then Return False
        Dim Total As Long = cto.ReadTotalTimeoutConstant + CLng(cto.ReadTotalTimeoutMultiplier) * nNumberOfBytesToRead
        Dim Clock As Stopwatch = Stopwatch.StartNew
        Dim Tmp(Math.Max(nNumberOfBytesToRead, 1) - 1) As Byte
        lpNumberOfBytesRead = 0
        Do While lpNumberOfBytesRead < nNumberOfBytesToRead
            Dim Wait As Long = Total - Clock.ElapsedMilliseconds
            If lpNumberOfBytesRead > 0 AndAlso cto.ReadIntervalTimeout > 0 Then Wait = Math.Min(Wait, cto.ReadIntervalTimeout)
            If (PollFor(fd, POLLIN, Wait) And POLLIN) = 0 Then Exit Do
            Dim n As Integer = c_read(fd, Tmp, New IntPtr(nNumberOfBytesToRead - lpNumberOfBytesRead)).ToInt32
            If n <= 0 Then Exit Do
            Array.Copy(Tmp, 0, lpBuffer, lpNumberOfBytesRead, n)
            lpNumberOfBytesRead += n
        Loop
        Return True
    End Function

    ' Writes within the write timeouts (constant + multiplier * bytes).
    Public Function WriteFile(ByVal hFile As IntPtr, ByVal lpBuffer As Byte(), ByVal nNumberOfBytesToWrite As Integer, ByRef lpNumberOfBytesWritten As Integer, ByVal lpOverlapped As IntPtr) As Boolean
        Dim fd As Integer = hFile.ToInt32
        Dim cto As COMMTIMEOUTS
        If Not Timeouts.TryGetValue(fd, cto) Then Return False
        Dim Total As Long = cto.WriteTotalTimeoutConstant + CLng(cto.WriteTotalTimeoutMultiplier) * nNumberOfBytesToWrite
        Dim Clock As Stopwatch = Stopwatch.StartNew
        lpNumberOfBytesWritten = 0
        Do While lpNumberOfBytesWritten < nNumberOfBytesToWrite
            If (PollFor(fd, POLLOUT, Total - Clock.ElapsedMilliseconds) And POLLOUT) = 0 Then Exit Do
            Dim Rest(nNumberOfBytesToWrite - lpNumberOfBytesWritten - 1) As Byte
            Array.Copy(lpBuffer, lpNumberOfBytesWritten, Rest, 0, Rest.Length)
            Dim n As Integer = c_write(fd, Rest, New IntPtr(Rest.Length)).ToInt32
            If n < 0 Then Return False
            lpNumberOfBytesWritten += n
        Loop
        Return True
    End Function

    ' No line errors are kept; lpStat gets the bytes waiting in and out.
    Public Function ClearCommError(ByVal hFile As Integer, ByRef lpErrors As Integer, ByRef lpStat As COMSTAT) As Integer
        lpErrors = 0
        lpStat.fBitFields = 0
        If Not Ioctl(hFile, FIONREAD, lpStat.cbInQue) Then Return 0
        Ioctl(hFile, TIOCOUTQ, lpStat.cbOutQue)
        Return 1
    End Function

    ' The modem lines; a device without them (a pseudo-terminal) holds CTS and DSR while its other
    ' end is open.
    Public Function GetCommModemStatus(ByVal hFile As IntPtr, ByRef lpModemStat As Integer) As Integer
        Dim Lines As Integer
        If Ioctl(hFile.ToInt32, TIOCMGET, Lines) Then
            lpModemStat = If(Lines And TIOCM_CTS, MS_CTS_ON, 0) Or If(Lines And TIOCM_DSR, MS_DSR_ON, 0) Or _
                          If(Lines And TIOCM_RNG, MS_RING_ON, 0) Or If(Lines And TIOCM_CAR, MS_RLSD_ON, 0)
        ElseIf Timeouts.ContainsKey(hFile.ToInt32) Then
            lpModemStat = If((PollFor(hFile.ToInt32, 0, 0) And POLLHUP) <> 0, 0, MS_CTS_ON Or MS_DSR_ON)
        Else
            Return 0
        End If
        Return 1
    End Function

#End Region

#Region "Documents: the desktop's viewer"

    ' Opens a document with the desktop's viewer, as the Windows shell does for Process.Start(file):
    ' Mono's Process.Start never hands a document to xdg-open (mono/mono#17204). Raises, as
    ' Process.Start does, when the opener is missing or gives up at once (no such file, no viewer);
    ' a viewer that opens keeps xdg-open running, and the caller goes on.
    Public Sub ShellOpen(ByVal lpFile As String)
        Dim Opener As Process = Process.Start(New ProcessStartInfo("xdg-open", """" & lpFile.Replace("\", "/") & """") With {.UseShellExecute = False})
        If Opener.WaitForExit(1000) AndAlso Opener.ExitCode <> 0 Then Throw New FileNotFoundException(lpFile)
    End Sub

#End Region

End Module
