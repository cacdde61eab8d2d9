' Stand-in for the Controlli library (not available): a serial port. Real ports go through
' System.IO.Ports.SerialPort; a device that Mono's SerialPort cannot open (a pseudo-terminal,
' where setting DTR fails) is opened in raw byte mode through libc open/poll/read/write/close.
Imports System.IO.Ports
Imports System.Runtime.InteropServices

Public Class clsSeriale
    Private porta As SerialPort
    Private fd As Integer = -1
    Private mLog As clsLog
    Private nome As String = ""
    Public ReadTimeout As Integer = 1000

    <StructLayout(LayoutKind.Sequential)>
    Private Structure PollFd
        Public fd As Integer
        Public events As Short
        Public revents As Short
    End Structure

    <DllImport("libc", SetLastError:=True)>
    Private Shared Function open(ByVal path As String, ByVal flags As Integer) As Integer
    End Function
    <DllImport("libc", SetLastError:=True)>
    Private Shared Function close(ByVal fd As Integer) As Integer
    End Function
    <DllImport("libc", SetLastError:=True)>
    Private Shared Function read(ByVal fd As Integer, ByVal buf() As Byte, ByVal count As IntPtr) As IntPtr
    End Function
    <DllImport("libc", SetLastError:=True)>
    Private Shared Function write(ByVal fd As Integer, ByVal buf() As Byte, ByVal count As IntPtr) As IntPtr
    End Function
    <DllImport("libc", SetLastError:=True)>
    Private Shared Function poll(ByRef fds As PollFd, ByVal nfds As UInteger, ByVal timeout As Integer) As Integer
    End Function

    Private Const O_RDWR As Integer = 2
    Private Const O_NOCTTY As Integer = &H100
    Private Const O_NONBLOCK As Integer = &H800
    Private Const POLLIN As Short = 1

    Public Sub setLog(ByVal log As clsLog)
        mLog = log
    End Sub

    Friend Sub log(ByVal msg As String)
        If mLog IsNot Nothing Then mLog.addLog(nome & " " & msg)
    End Sub

    ''' <summary>Opens the port; throws when it cannot be opened.</summary>
    Public Sub Serial_Open(ByVal port As String, ByVal baud As Integer, ByVal parity As Parity, ByVal dataBits As Integer,
                           ByVal stopBits As StopBits, ByVal timeout As Integer, ByVal handshake As Handshake)
        Serial_Close()
        nome = port
        ReadTimeout = timeout
        Dim p As New SerialPort(port, baud, parity, dataBits, stopBits)
        p.Handshake = handshake
        p.ReadTimeout = timeout
        Try
            p.Open()
            porta = p
        Catch ex As Exception
            If Not IO.File.Exists(port) Then Throw
            Dim f As Integer = open(port, O_RDWR Or O_NOCTTY Or O_NONBLOCK)
            If f < 0 Then Throw New IO.IOException("Cannot open " & port & " (errno " & Marshal.GetLastWin32Error() & ")", ex)
            fd = f
        End Try
        log("aperta")
    End Sub

    ''' <summary>Closes the port; never throws, and may be called again.</summary>
    Public Sub Serial_Close()
        Try
            If porta IsNot Nothing Then porta.Close()
        Catch
        End Try
        porta = Nothing
        Try
            If fd >= 0 Then close(fd)
        Catch
        End Try
        fd = -1
    End Sub

    Public Function isOpen() As Boolean
        Return porta IsNot Nothing OrElse fd >= 0
    End Function

    ''' <summary>The serial ports of this machine, as the runtime lists them.</summary>
    Public Function Get_Serial() As String()
        Dim nomi = SerialPort.GetPortNames()
        Array.Sort(nomi)
        Return nomi
    End Function

    Friend Sub Scrivi(ByVal b() As Byte)
        If porta IsNot Nothing Then
            porta.Write(b, 0, b.Length)
        ElseIf fd >= 0 Then
            Dim scritti As Integer = 0
            While scritti < b.Length
                Dim resto(b.Length - scritti - 1) As Byte
                Array.Copy(b, scritti, resto, 0, resto.Length)
                Dim n As Integer = write(fd, resto, New IntPtr(resto.Length)).ToInt32()
                If n < 0 Then
                    If Marshal.GetLastWin32Error() <> 11 Then Throw New IO.IOException("write " & nome)
                    Threading.Thread.Sleep(1)
                Else
                    scritti += n
                End If
            End While
        Else
            Throw New InvalidOperationException("porta chiusa")
        End If
    End Sub

    ''' <summary>
    ''' Reads what arrives within timeoutMs (at most max bytes); an empty array when nothing does.
    ''' </summary>
    Friend Function Leggi(ByVal max As Integer, ByVal timeoutMs As Integer) As Byte()
        If porta IsNot Nothing Then
            Dim fine = DateTime.Now.AddMilliseconds(timeoutMs)
            While porta.BytesToRead = 0 AndAlso DateTime.Now < fine
                Threading.Thread.Sleep(2)
            End While
            Dim n = Math.Min(max, porta.BytesToRead)
            Dim b(n - 1) As Byte
            If n > 0 Then n = porta.Read(b, 0, n)
            ReDim Preserve b(n - 1)
            Return b
        ElseIf fd >= 0 Then
            Dim pf As New PollFd With {.fd = fd, .events = POLLIN}
            If poll(pf, 1, Math.Max(0, timeoutMs)) <= 0 Then Return New Byte() {}
            Dim b(max - 1) As Byte
            Dim n As Integer = read(fd, b, New IntPtr(max)).ToInt32()
            If n <= 0 Then Return New Byte() {}
            ReDim Preserve b(n - 1)
            Return b
        End If
        Return New Byte() {}
    End Function

    ''' <summary>Drops whatever is waiting to be read.</summary>
    Friend Sub Svuota()
        While Leggi(4096, 0).Length > 0
        End While
    End Sub
End Class
