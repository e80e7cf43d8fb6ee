' Wraps one WinInet session for downloading pages as text. The constructor opens the session,
' either direct or through the proxy from the settings. GetHttpFile opens a URL on that session,
' reads it in 1024-byte chunks into memory, closes the URL handle and returns the bytes decoded as
' UTF-8. The session handle stays open across calls and is closed by Dispose.
Imports System.Text.Encoding
Imports System.IO
Imports System.Runtime.InteropServices
Namespace WindowsApplication1
Public NotInheritable Class modWinInet
    Implements IDisposable
    '********Default proxy 
    '       INTERNET_OPEN_TYPE_PRECONFIG            0   // use registry configuration
    '       INTERNET_OPEN_TYPE_DIRECT               1   // direct to net
    '       INTERNET_OPEN_TYPE_PROXY                3   // via named proxy
    '       INTERNET_OPEN_TYPE_PRECONFIG_WITH_NO_AUTOPROXY 4
    Private Const INTERNET_OPEN_TYPE_DIRECT As Integer = 1
    Private Const INTERNET_OPEN_TYPE_PROXY As Integer = 3
    '********Constants used by InternetSetOption
    Private Const INTERNET_OPTION_PROXY_USERNAME As Integer = 43
    Private Const INTERNET_OPTION_PROXY_PASSWORD As Integer = 44
    Private Const AGENT_NAME As String = "IE"
    Private Const HTTP_HEADERS As String = "Accept: */*" & vbCr & vbCr
    Private Const OPEN_FLAGS As Integer = 0
    Private Const OPEN_CONTEXT As Integer = 0
    '********Handle to the Internet connection
    Private hInet As IntPtr
    Private disposedValue As Boolean = False

    <DllImport("wininet.dll")> _
    Private Shared Function InternetSetOption(ByVal p0 As IntPtr, ByVal p1 As Int32, ByVal p2 As INTERNET_PROXY_INFO, ByVal p3 As Int32) As Boolean
    End Function
    ''' <summary>
    ''' Sequential layout makes the fields marshal in their declared order, as the native proxy-info
    ''' structure passed to InternetSetOption expects.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Auto)> _
    Private NotInheritable Class INTERNET_PROXY_INFO
        Public dwAccessType As Integer
        Public lpszProxy As String
        Public lpszProxyBypass As Integer
        Public dwAutoDiscoveryFlags As Integer
        Public lpszConfigurationUrl As IntPtr
    End Class
#Region "Win32 API"
    '************** Win32 API internet functions
    Private Declare Function InternetOpen Lib "WinInet.dll" Alias "InternetOpenA" (ByVal sAgent As String, _
    ByVal lAccessType As Integer, ByVal sProxyName As String, ByVal sProxyBypass As String, ByVal lFlags As Integer) As IntPtr
    ''' <summary>
    ''' The "A" alias selects the ANSI entry point. A VB Declare also sets SetLastError, so
    ''' Marshal.GetLastWin32Error reports the call's error.
    ''' </summary>
    Private Declare Function InternetOpenUrl Lib "WinInet.dll" Alias "InternetOpenUrlA" (ByVal hInternetSession As IntPtr, _
    ByVal sUrl As String, ByVal sHeaders As String, ByVal lHeadersLength As Integer, ByVal lFlags As Integer, ByVal lContext As Integer) As Integer
    Private Declare Auto Function InternetReadFile Lib "WinInet.dll" (ByVal hFile As Integer, ByVal sBuffer() As Byte, ByVal lNumBytesToRead As Integer, ByRef lNumberOfBytesRead As Integer) As Integer
    Private Declare Function InternetCloseHandle Lib "WinInet.dll" (ByVal hInet As Integer) As Integer
#End Region
    Public Sub New()

        If My.Settings.EnableProxy Then
            ' "<local>" as bypass list sends hosts without a period directly instead of through
            ' the proxy.
            Me.hInet = InternetOpen("TEST", INTERNET_OPEN_TYPE_PROXY, (My.Settings.ProxyAddress & ":" & My.Settings.ProxyPort), "<local>", 0)
        Else
            Me.hInet = InternetOpen("TEST", INTERNET_OPEN_TYPE_DIRECT, Nothing, Nothing, 0)
        End If
    End Sub

    Public Function GetHttpFile(ByVal url As String) As String
        Dim BUFFER_SIZE As Integer = 1024
        Dim sData() As Byte
        Dim sBuffer() As Byte
        Dim lNumberOfBytesRead As Integer
        Dim ms As MemoryStream = New MemoryStream
        Dim bw As BinaryWriter = New BinaryWriter(ms)
        Dim hURL As Integer
        ' The header length is passed explicitly, counting both CR-LF pairs.
        hURL = InternetOpenUrl(Me.hInet, url, "Accept: */*" & vbCrLf & vbCrLf, _
        Len("Accept: */*" & vbCrLf & vbCrLf), 0, 0)
        ' InternetOpenUrl returns zero on failure, so no handle exists to close before throwing.
        If hURL <= 0 Then
            Throw New Exception(GetSystemErrorMessage(Runtime.InteropServices.Marshal.GetLastWin32Error()))
        End If
        While 1
            ' A fresh buffer on each pass; only the bytes reported as read are kept.
            ReDim sBuffer(BUFFER_SIZE - 1)
            ' A nonzero return means success. The end of the data shows up as a successful read
            ' with zero bytes.
            Dim lRetVal As Boolean = InternetReadFile(hURL, sBuffer, BUFFER_SIZE, lNumberOfBytesRead) <> 0
            If Not lRetVal Then
                ' The error is read before the close, which would replace it.
                Dim ReadError As Integer = Runtime.InteropServices.Marshal.GetLastWin32Error()
                InternetCloseHandle(hURL)
                Throw New Exception(GetSystemErrorMessage(ReadError))
            End If
            bw.Write(sBuffer, 0, lNumberOfBytesRead)
            ' Stops after the zero-byte read that marks the end of the response.
            If Not (lRetVal And lNumberOfBytesRead > 0) Then Exit While
        End While
        InternetCloseHandle(hURL)
        ' Copies everything written so far before the writer and stream are closed.
        sData = ms.ToArray
        bw.Close()
        ms.Close()
        Return GetHTMLString(sData)
    End Function


    Private Function GetHTMLString(ByVal data() As Byte) As String
        ' Decodes as UTF-8 whatever charset the server declared.
        Return UTF8.GetString(data)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' A second Dispose does nothing, so the session handle is closed only once.
        If Me.disposedValue Then Exit Sub
        '************ Disconnects from the Internet connection
        InternetCloseHandle(Me.hInet.ToInt32())
        Me.disposedValue = True
    End Sub
End Class
End Namespace
