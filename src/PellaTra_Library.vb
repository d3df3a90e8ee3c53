Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Net
Imports System.Net.NetworkInformation
Imports System.IO

Public Module PellaTra_Library
    ''' <summary>
    ''' Module-wide state shared by the methods below: ReadConfirmStatus fills most of these from
    ''' response headers, MotelRegister and MotelUnregister set bCloseandRestart, and SaveSound
    ''' reads the sound fields and strMac_address.
    ''' </summary>
    Public bAutoSetSound As Boolean = False

    Public bAdultCheck As Boolean = False
    ''' <summary>
    ''' Starts True and is cleared by ReadConfirmStatus only when the server's ctv_adult_pass header
    ''' equals "111111".
    ''' </summary>
    Public bAdultPass As Boolean = True
    Public bRegister As Boolean = False

    Public bInstalled As Boolean = False

    Public bPooQZone As Boolean = False
    Public bCloseandRestart As Boolean = False

    Public bVlcRunning As Boolean = False


    Public launchUrl As String

    Public deviceForTV As String
    Public deviceForPC As String

    Public strIP_address As String
    Public strMac_address As String
    Public strMotel_Code As String
    Public strMotel_Name As String
    Public strSecret_Key As String
    Public strConfig_Pass As String
    Public strCTV_adult_Pass As String
    Public strRoom_Number As String

    Public strAutoSound As String

    Public indexAutoSetSound As Integer


    ''' <summary>
    ''' Shadows the Visual Basic IIf for code in this module; both parts are evaluated before the
    ''' call, and the Object result is converted when assigned, so IIf(x = "Y", True, False)
    ''' assigned to a Boolean yields True or False.
    ''' </summary>
    Public Function IIf(ByVal Expression As Boolean, ByVal TruePart As Object, ByVal FalsePart As Object) As Object
        If Expression = True Then
            Return TruePart
        Else
            Return FalsePart
        End If
    End Function

    ''' <summary>
    ''' These entry points come from a native AudioDevice.dll; each StringBuilder is marshalled as
    ''' an ANSI string buffer, so a builder that receives a name needs enough capacity before the
    ''' call.
    ''' </summary>
    Declare Function GetNumberOfAudioDevice Lib "AudioDevice.dll" Alias _
        "GetNumberOfAudioDevice" () As Int32
    Declare Function SetDefaultAudioByName Lib "AudioDevice.dll" Alias _
        "SetDefaultAudioByName" (<MarshalAs(UnmanagedType.LPStr)> ByVal deviceName As StringBuilder) As Int32
    Declare Function GetAudioDeviceName Lib "AudioDevice.dll" Alias _
        "GetAudioDeviceName" (ByVal index As Int32, <MarshalAs(UnmanagedType.LPStr)> ByVal deviceName As StringBuilder) As Int32
    Declare Function GetDefaultAudioByName Lib "AudioDevice.dll" Alias _
        "GetDefaultAudioByName" (<MarshalAs(UnmanagedType.LPStr)> ByVal deviceName As StringBuilder) As Boolean
    Declare Function GetAudioVolume Lib "AudioDevice.dll" Alias _
        "GetAudioVolume" () As Integer
    Declare Function SetAudioVolume Lib "AudioDevice.dll" Alias _
        "SetAudioVolume" (ByVal volume As Integer) As Boolean

    Private Const SWP_FRAMECHANGED = &H20
    Private Const SWP_NOACTIVATE = &H10
    Private Const SWP_NOMOVE = &H2
    Private Const SWP_NOREDRAW = &H8
    Private Const SWP_NOSIZE = &H1
    Private Const SWP_SHOWWINDOW = &H40
    ''' <summary>
    ''' Keeps the current position and size, does not activate the window, refreshes its frame and
    ''' shows it, so only the Z-order changes.
    ''' </summary>
    Private Const SWP_ALL = SWP_NOMOVE Or SWP_NOSIZE Or SWP_NOACTIVATE Or SWP_FRAMECHANGED Or SWP_SHOWWINDOW
    Private Const HWND_BOTTOM = 1

    Declare Function SetWindowPos Lib "user32" (ByVal hwnd As Integer, ByVal hWndInsertAfter As Integer, ByVal x As Integer, ByVal y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal wFlags As Integer) As Boolean

    ''' <summary>
    ''' Sends the window to the bottom of the Z-order through HWND_BOTTOM; the Long handle is
    ''' narrowed to the Integer the declaration takes.
    ''' </summary>
    Function SetWindowBottom(ByVal Hwnd As Long) As Boolean
        Return SetWindowPos(Hwnd, HWND_BOTTOM, 0, 0, 0, 0, SWP_ALL)
    End Function

    ''' <summary>
    ''' Returns the raw hex of the first Ethernet adapter that supports IPv4 and whose first unicast
    ''' address has non-empty text, or "None"; the callers pass the result through
    ''' GetReadableMacAddress.
    ''' </summary>
    Public Function GetMacAddress() As String
        Dim interfaceList As NetworkInterface() = NetworkInterface.GetAllNetworkInterfaces()

        If interfaceList.Length < 0 Or interfaceList Is Nothing Then
            Return "None"
        End If

        For Each netInterface In interfaceList
            If Not netInterface.Supports(NetworkInterfaceComponent.IPv4) Then
                Continue For
            End If

            If netInterface.NetworkInterfaceType = NetworkInterfaceType.Ethernet Then
                Dim ipProperty As IPInterfaceProperties = netInterface.GetIPProperties
                ' Only the first unicast address is checked; an adapter with none is skipped and
                ' the loop moves on.
                If ipProperty.UnicastAddresses.Count > 0 Then
                    If ipProperty.UnicastAddresses(0).Address.ToString <> "" Then
                        Return netInterface.GetPhysicalAddress.ToString
                    End If
                End If
            End If
        Next

        Return "None"

    End Function

    ''' <summary>
    ''' Rebuilds text whose bytes arrived one per character: the UTF-16 form is taken, zero bytes
    ''' dropped, the rest read as UTF-8, converted to code page 949 and decoded with the system
    ''' default encoding. ReadConfirmStatus uses it on the sound and name headers.
    ''' </summary>
    Public Function UTFconversion(ByVal str As String) As String
        Dim EucKr As Encoding = Encoding.GetEncoding(949)
        Dim UTF8 As Encoding = Encoding.UTF8
        Dim UniCode() As Byte = Encoding.Unicode.GetBytes(str)
        Dim tmpByte() As Byte = New Byte((UniCode.Length \ 2) - 1) {}
        Dim chLen As Integer
        Dim chRLen As Integer = 0

        Dim byteConv() As Byte

        ' For a character below 256 its UTF-16 little-endian pair is the byte then zero, e.g. "A"
        ' gives 41 00, so keeping the nonzero bytes recovers 41.
        For chLen = 0 To UniCode.Length - 1
            If UniCode(chLen) <> 0 Then
                tmpByte(chRLen) = UniCode(chLen)
                chRLen = chRLen + 1
            End If
        Next

        byteConv = Encoding.Convert(UTF8, EucKr, tmpByte)
        Return Encoding.Default.GetString(byteConv)

    End Function

    ''' <summary>
    ''' Round-trips the text through EUC-KR and back to UTF-8, so a character EUC-KR cannot
    ''' represent comes back as the encoding's replacement character while the rest is unchanged.
    ''' </summary>
    Public Function Utf2euckr(ByVal str As String) As String

        Dim utfBytes() As Byte = Encoding.UTF8.GetBytes(str)
        Dim euckrBytes() As Byte = Encoding.Convert(Encoding.UTF8, Encoding.GetEncoding("euc-kr"), utfBytes)
        Dim returnBytes() As Byte = Encoding.Convert(Encoding.GetEncoding("euc-kr"), Encoding.UTF8, euckrBytes)
        Dim chars() As Char = Encoding.UTF8.GetChars(returnBytes)
        Return New String(chars)

    End Function

    Public Function SaveSound(ByVal bMessage As Boolean, ByVal motel_code As String) As Boolean
        ' Any network or header failure is swallowed, and the function then returns the Boolean
        ' default False without a message.
        Try
            ' Only the two device names are URL-encoded; code, sound3 and mac are appended as they
            ' are.
            Dim Url As String = "http://tvservice.example/API/php/API_1304.php?" & _
                               "code=" & motel_code & "&sound1=" & WebUtility.UrlEncode(deviceForTV) & _
                               "&sound2=" & WebUtility.UrlEncode(deviceForPC) & "&sound3=" & strAutoSound & "&mac=" & strMac_address

            Dim Req As HttpWebRequest = HttpWebRequest.Create(Url)
            Dim Resp As HttpWebResponse = Req.GetResponse()

            ' Headers are copied into a dictionary so they can be read after Resp.Close; a missing
            ' result key throws and ends in the Catch.
            Dim httpHeaders As New System.Collections.Generic.Dictionary(Of String, String)
            For i As Integer = 0 To Resp.Headers.Count - 1
                httpHeaders.Add(Resp.Headers.Keys(i), Resp.Headers(i))
            Next

            Resp.Close()
            If httpHeaders.Item("result") = "@GOOD" Then
                If bMessage = True Then
                    MsgBox("원격 저장 되었습니다!", , "예제TV 푹존")
                End If
                Return True
            Else
                If bMessage = True Then
                    MsgBox("네트워크 오류입니다. 문제가 계속되면 1588-0000으로 문의 바랍니다.", , "예제TV 푹존")
                End If
                Return False
            End If

        Catch ex As Exception
        End Try

    End Function

    Public Function MotelUnregister() As Boolean
        strMac_address = GetReadableMacAddress(GetMacAddress())

        Try
            Dim Req As HttpWebRequest = HttpWebRequest.Create("http://tvservice.example/API/php/API_1305.php")
            Req.Method = "POST"

            Dim postData As String

            postData = "mac_address=" & strMac_address
            Dim byteArray As Byte() = Encoding.UTF8.GetBytes(postData)
            Req.ContentType = "application/x-www-form-urlencoded"
            ' ContentLength must equal the number of bytes written, and it has to be set before
            ' GetRequestStream is called.
            Req.ContentLength = byteArray.Length

            Using dataStream As Stream = Req.GetRequestStream()
                dataStream.Write(byteArray, 0, byteArray.Length)
            End Using

            Dim Resp As HttpWebResponse = Req.GetResponse()

            Dim httpHeaders As New System.Collections.Generic.Dictionary(Of String, String)
            For i As Integer = 0 To Resp.Headers.Count - 1
                httpHeaders.Add(Resp.Headers.Keys(i), Resp.Headers(i))
            Next
            Resp.Close()
            If httpHeaders.Item("result") = "@GOOD" Then
                Return True
            Else
                MsgBox("정상적으로 제거가 되지 않았습니다. 네트웍 상태를 확인하시고 다시한번 단말기 제거를 수행해주시기 바랍니다. ", MsgBoxStyle.OkOnly, "예제TV 설정")
                bCloseandRestart = False
                Return False
            End If

        Catch ex As Exception
        End Try

    End Function

    ''' <summary>
    ''' Registers this machine's formatted MAC with the given code, room number and key. "Ret{Y}"
    ''' sets bCloseandRestart and returns True; "Ret{N}" shows the room_limit header in a message;
    ''' any other result is reported as a key error. Exceptions are swallowed and give False.
    ''' </summary>
    Public Function MotelRegister(ByVal code As String, ByVal roomNumber As String, ByVal motel_key As String) As Boolean

        strMac_address = GetReadableMacAddress(GetMacAddress())

        Try
            Dim Req As HttpWebRequest = HttpWebRequest.Create("http://tvservice.example/API/php/API_1301.php")
            Req.Method = "POST"

            Dim postData As String

            postData = "mac_address=" & strMac_address & "&motel_code=" & code & "&room_number=" & roomNumber & "&motel_key=" & motel_key
            Dim byteArray As Byte() = Encoding.UTF8.GetBytes(postData)
            Req.ContentType = "application/x-www-form-urlencoded"
            Req.ContentLength = byteArray.Length

            Using dataStream As Stream = Req.GetRequestStream()
                dataStream.Write(byteArray, 0, byteArray.Length)
            End Using

            Dim Resp As HttpWebResponse = Req.GetResponse()

            Dim httpHeaders As New System.Collections.Generic.Dictionary(Of String, String)
            For i As Integer = 0 To Resp.Headers.Count - 1
                httpHeaders.Add(Resp.Headers.Keys(i), Resp.Headers(i))
            Next
            Resp.Close()

            If httpHeaders.Item("result") = "Ret{Y}" Then
                bCloseandRestart = True
                Return True
            ElseIf httpHeaders.Item("result") = "Ret{N}" Then
                MsgBox("설치 대수" & httpHeaders.Item("room_limit") & " 대가 초과되었습니다. 1588-0000으로 문의 후 재설치 하시기 바랍니다.", MsgBoxStyle.OkOnly, "예제TV 설정")
                Return False
            Else
                MsgBox("모텔 인증키 오류입니다.", MsgBoxStyle.OkOnly, "예제TV 설정")
                Return False
            End If
        Catch ex As Exception
        End Try

    End Function

    ''' <summary>
    ''' Turns a 12-character hex string into dash-separated pairs, e.g. "001A2B3C4D5E" becomes
    ''' "00-1A-2B-3C-4D-5E"; characters past the twelfth are ignored.
    ''' </summary>
    Public Function GetReadableMacAddress(ByVal macAddress As String) As String
        ' "None" from GetMacAddress is shorter than 12, so the shared address becomes the empty
        ' string.
        If macAddress.Length < 12 Then
            Return "" 'Error Message .
        End If

        Dim readableMacAddress As String = String.Concat(macAddress.Substring(0, 2), "-", _
                                                         macAddress.Substring(2, 2), "-", _
                                                         macAddress.Substring(4, 2), "-", _
                                                         macAddress.Substring(6, 2), "-", _
                                                         macAddress.Substring(8, 2), "-", _
                                                         macAddress.Substring(10, 2))

        Return readableMacAddress

    End Function

    ''' <summary>
    ''' Posts the formatted MAC and loads the registration state from response headers into the
    ''' module fields; a missing header throws into the empty Catch, leaving fields assigned so far
    ''' changed and the rest untouched.
    ''' </summary>
    Public Sub ReadConfirmStatus()

        strMac_address = GetReadableMacAddress(GetMacAddress())

        Try
            Dim Req As HttpWebRequest = HttpWebRequest.Create("http://tvservice.example/API/php/API_1302.php")
            Req.Method = "POST"

            Dim postData As String

            postData = "mac_address=" & strMac_address
            Dim byteArray As Byte() = Encoding.UTF8.GetBytes(postData)
            Req.ContentType = "application/x-www-form-urlencoded"
            Req.ContentLength = byteArray.Length

            Using dataStream As Stream = Req.GetRequestStream()
                dataStream.Write(byteArray, 0, byteArray.Length)
            End Using

            Dim Resp As HttpWebResponse = Req.GetResponse()

            Dim httpHeaders As New System.Collections.Generic.Dictionary(Of String, String)

            For i As Integer = 0 To Resp.Headers.Count - 1
                httpHeaders.Add(Resp.Headers.Keys(i), Resp.Headers(i))
            Next

            Resp.Close()

            bRegister = IIf(httpHeaders.Item("Register") = "OK", True, False)

            ' Any confirm value other than "M" counts as installed, and only then are the device,
            ' room and password fields read.
            bInstalled = IIf(httpHeaders.Item("confirm") = "M", False, True)
            If bInstalled = True Then
                bAdultCheck = IIf(httpHeaders.Item("ctv_check") = "Y", True, False)

                deviceForTV = UTFconversion(httpHeaders.Item("sound1"))
                deviceForPC = UTFconversion(httpHeaders.Item("sound2"))

                bAutoSetSound = IIf(httpHeaders.Item("tv_sound") = "YES", True, False)
                strAutoSound = httpHeaders.Item("tv_sound")
                ' indexAutoSetSound mirrors the flag as a number: 0 when tv_sound is "YES", 1
                ' otherwise.
                If bAutoSetSound Then
                    indexAutoSetSound = 0
                Else
                    indexAutoSetSound = 1
                End If

                strMotel_Code = httpHeaders.Item("code")
                strMotel_Name = httpHeaders.Item("name")
                strRoom_Number = httpHeaders.Item("room")
                ' The name header is stored raw first and then replaced by its converted form.
                strMotel_Name = UTFconversion(strMotel_Name)

                bPooQZone = IIf(httpHeaders.Item("tv_check") = "Y", True, True)

                strConfig_Pass = httpHeaders.Item("config_pass")
                strCTV_adult_Pass = httpHeaders.Item("ctv_adult_pass")
                If strCTV_adult_Pass = "111111" Then
                    bAdultPass = False
                Else
                    bAdultPass = True
                End If

            End If

            ' config_pass and the wanipo address are read whether or not the device counts as
            ' installed.
            strConfig_Pass = httpHeaders.Item("config_pass")
            strIP_address = httpHeaders.Item("wanipo")

        Catch ex As Exception
        End Try
    End Sub

    'KillProcess for a process name
    Public Sub killProcess(ByRef strProcessToKill As String)

        ' Kills every process whose ProcessName equals the argument exactly; ProcessName carries
        ' no .exe extension, so pass e.g. "notepad" rather than "notepad.exe". Each process name
        ' is also written to the console.
        Dim myProcesses() As Process = System.Diagnostics.Process.GetProcesses

        For intCounter As Integer = 0 To UBound(myProcesses)
            System.Console.WriteLine(myProcesses(intCounter).ProcessName)

            If myProcesses(intCounter).ProcessName = strProcessToKill Then
                myProcesses(intCounter).Kill()
            End If
        Next
    End Sub
End Module
