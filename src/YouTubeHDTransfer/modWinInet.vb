' Fetches a URL's body as text through the Windows WinInet API. The constructor opens one session
' handle, either direct or through the proxy set in AppState.Options. GetHttpFile opens the URL on
' that handle, reads the body into memory in 1 KB chunks and decodes it as UTF-8. Dispose closes
' the session handle once, so it belongs after the last GetHttpFile call.
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Text
Imports [Shared]

Namespace YouTubeHDTransfer
Public NotInheritable Class modWinInet
    Implements IDisposable

    Private Const INTERNET_OPEN_TYPE_DIRECT As Integer = 1 ' direct to net
    Private Const INTERNET_OPEN_TYPE_PROXY As Integer = 3 ' via named proxy

    Private Const INTERNET_OPTION_PROXY_USERNAME As Integer = 43
    Private Const INTERNET_OPTION_PROXY_PASSWORD As Integer = 44
    Private Const INTERNET_OPEN_AGENT As String = "IE"
    Private Const INTERNET_OPEN_ACCEPT_TYPES As String = "Accept: */*" & vbCr & vbCr
    Private Const INTERNET_FLAG_NO_CACHE_WRITE As Integer = 0
    Private Const INTERNET_FLAG_RELOAD As Integer = 0

    ''' <summary>
    ''' Session handle returned by InternetOpenA, shared by every GetHttpFile call until Dispose.
    ''' </summary>
    Private internetHwnd As IntPtr
    ''' <summary>
    ''' Makes a second Dispose call return without closing the handle again.
    ''' </summary>
    Private disposed As Boolean = False

    Private Declare Auto Function InternetReadFile Lib "WinInet.dll" (ByVal hfile As Integer, <MarshalAs(UnmanagedType.LPArray, SizeParamIndex:=0)> ByVal buffer() As Byte, ByVal NumberOfBytesToRead As Integer, ByRef NumberOfBytesRead As Integer) As Integer
    Private Declare Function InternetCloseHandle Lib "WinInet.dll" (ByVal hInet As Integer) As Integer

    <DllImport("wininet.dll", EntryPoint:="InternetSetOption")>
    Private Shared Function InternetSetOption(ByVal hInet As IntPtr, ByVal dwOption As Integer, ByVal lpBuffer As InternetProxyInfo, ByVal lpdwBufferLength As Integer) As Boolean
    End Function

    Private Declare Function InternetOpenUrlA Lib "WinInet.dll" (ByVal InHnd As IntPtr, ByVal URL As String, ByVal Header As String, ByVal HdrLen As Integer, ByVal Flags As Integer, ByVal Context As Integer) As Integer
    Private Declare Function InternetOpenA Lib "WinInet.dll" (ByVal sAgent As String, ByVal lAccessType As Integer, ByVal sProxyName As String, ByVal sProxyBypass As String, ByVal lFlags As Integer) As IntPtr

    Public Sub New()
        ' With a proxy, host and port are joined as "host:port", and "<local>" lets local names
        ' bypass it.
        If AppState.Options.UseProxy Then

            Me.internetHwnd = InternetOpenA(
                INTERNET_OPEN_AGENT,
                INTERNET_OPEN_TYPE_PROXY,
                AppState.Options.ProxyHost & ":" & AppState.Options.ProxyPort,
                "<local>",
                0)

        Else

            Me.internetHwnd = InternetOpenA(
                INTERNET_OPEN_AGENT,
                INTERNET_OPEN_TYPE_DIRECT,
                Nothing,
                Nothing,
                0)

        End If

    End Sub

    ''' <summary>
    ''' Reads until InternetReadFile succeeds with zero bytes, which is WinInet's end-of-data
    ''' signal; for example, a 2,500-byte body takes reads of 1024, 1024, 452 and 0. A failure to
    ''' open or read raises an exception whose message is the numeric Win32 error.
    ''' </summary>
    Public Function GetHttpFile(ByVal url As String) As String

        Dim result() As Byte
        Dim bufsize As Integer = 1024

        Dim ms As MemoryStream = New MemoryStream()
        Dim bw As BinaryWriter = New BinaryWriter(ms)

        Dim connection As Integer = InternetOpenUrlA(
            Me.internetHwnd,
            url,
            INTERNET_OPEN_ACCEPT_TYPES,
            Len(INTERNET_OPEN_ACCEPT_TYPES),
            INTERNET_FLAG_RELOAD,
            0)

        Dim bytesRead As Integer
        Dim recvBuf() As Byte
        Dim isRead As Boolean

        ' A zero handle means the open failed.
        If (connection <= 0) Then
            Throw New Exception(Marshal.GetLastWin32Error().ToString())
        End If

        Do

            ' Each pass uses a new buffer, and only bytesRead bytes are written, so the unused
            ' tail of a short read never reaches the stream.
            recvBuf = New Byte(bufsize - 1) {}
            isRead = (InternetReadFile(connection, recvBuf, bufsize, bytesRead) <> 0)

            If (isRead = False) Then

                ' The error is read before the close, which would replace it.
                Dim readError As Integer = Marshal.GetLastWin32Error()
                InternetCloseHandle(connection)
                Throw New Exception(readError.ToString())

            End If

            bw.Write(recvBuf, 0, bytesRead)
        Loop While (isRead = True) And (bytesRead > 0)

        ' The connection handle is closed before decoding, while the session handle stays open for
        ' later calls.
        Dim closeHandle As Integer = InternetCloseHandle(connection)
        result = ms.ToArray()

        bw.Close()
        ms.Close()

        Return Me.TrimNulls(result)

    End Function

    Public Sub Dispose() Implements IDisposable.Dispose

        If (disposed = True) Then

            ' already disposed
            Exit Sub

        End If

        Dim close As Integer = InternetCloseHandle(Me.internetHwnd.ToInt32())

        Me.disposed = True

    End Sub

    ''' <summary>
    ''' Decodes the whole buffer as UTF-8 text.
    ''' </summary>
    Private Function TrimNulls(ByVal data() As Byte) As String
        Return Encoding.UTF8.GetString(data)
    End Function

    <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Auto)>
    Private NotInheritable Class InternetProxyInfo
        Public AccessType As Integer
        Public ProxyServer As String
        Public ProxyBypass As Integer
        Public Flags As Integer
        Public Reserved As IntPtr
    End Class

End Class
End Namespace
