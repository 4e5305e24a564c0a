Imports System.Net
Imports System.IO
Imports System.Text
Imports System.Management
Imports System.Text.RegularExpressions
Imports LitJson
Namespace ELROVEX
Module Module_WebReg
    ''' <summary>
    ''' These module-level fields are shared by every caller. ReadData fills susername, smobile,
    ''' spassword and VipLevel from stored settings, and SaveData writes Js_UserNm, smobile,
    ''' spassword and VipLevel back.
    ''' </summary>
    Public susername As String = ""
    Public smobile As String = ""
    Public spassword As String = ""
    Public scfpassword As String = ""
    Public scaptcha As String = ""
    Public eventStr As String = ""
    Public MyCpuId As String = ""
    Public Js_UserNm As String = ""
    Public Js_UserId As String = ""
    Public Js_CpuId As String = ""
    Public VIP_expiretime As String
    Public IsSignin As Boolean = False
    Public statusVal As Int32
    Public VipLevel As String
    Public Url_Pay As String = ""
    Public Function GetWebRequest(ByVal url As String, ByVal method As String) As HttpWebRequest
        Dim request As HttpWebRequest = Nothing
        ' The secure branch is taken whenever the text https appears anywhere in the url.
        Dim IsHttps As Boolean = url.Contains("https")
        If IsHttps Then
            ' Both settings are process-wide, so they also apply to every later request in this
            ' process. The callback accepts a certificate only when it has no policy errors.
            ServicePointManager.ServerCertificateValidationCallback = New Net.Security.RemoteCertificateValidationCallback(AddressOf CheckValidationResult)
            ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12 Or SecurityProtocolType.Tls11 Or SecurityProtocolType.Tls
            request = WebRequest.CreateDefault(New Uri(url))
        Else
            request = WebRequest.Create(url)
        End If
        ' With Expect: 100-continue turned off, the body is sent with the headers instead of
        ' waiting for the server's interim reply.
        request.ServicePoint.Expect100Continue = False
        request.Method = method
        request.KeepAlive = True
        Return request
    End Function
    Public Function CheckValidationResult(sender As Object, certificate As System.Security.Cryptography.X509Certificates.X509Certificate,
                                      chain As System.Security.Cryptography.X509Certificates.X509Chain, errors As System.Net.Security.SslPolicyErrors) As Boolean
        Return errors = System.Net.Security.SslPolicyErrors.None
    End Function
    Public Function httpPost(ByVal url As String, ByVal postdata As String) As String
        ' Any failure below moves on to the next line, so exceptions never reach the caller.
        On Error Resume Next
        Dim result As String
        Dim data As Byte() = System.Text.Encoding.UTF8.GetBytes(postdata)

        Dim request As HttpWebRequest = GetWebRequest(url, "POST")
        request.ContentType = "application/json;charset=UTF-8"
        ' The length counts UTF-8 bytes, not characters: the single character 中 takes three bytes.
        request.ContentLength = data.Length
        Dim requestStream As Stream = request.GetRequestStream()
        requestStream.Write(data, 0, data.Length)
        requestStream.Close()

        Dim response As HttpWebResponse = request.GetResponse()
        Dim responseStream As Stream = response.GetResponseStream()

        Dim responseReader As StreamReader = New StreamReader(responseStream)

        result = responseReader.ReadToEnd()
        ' Frees the connection: Mono keeps it (two per server) until the response is closed.
        response.Close()


        Return Regex.Unescape(result)

    End Function

    ''' <summary>
    ''' 把网址交给桌面的浏览器。Mono 在 Windows 以外直接打开网址会失败，故交给 xdg-open。
    ''' </summary>
    Public Sub OpenUrl(ByVal Url As String)
        If Environment.OSVersion.Platform = PlatformID.Win32NT Then
            Process.Start(Url)
        Else
            Process.Start("xdg-open", Url)
        End If
    End Sub

    Public Function GetCpuid() As String
        ' Where the system has no management service the id stays empty.
        On Error Resume Next
        Dim mysh As ManagementObjectSearcher = New ManagementObjectSearcher("SELECT * FROM Win32_Processor")
        Dim str = ""
        For Each mo As ManagementObject In mysh.Get()
            ' With several processors, the id of the last one listed is returned.
            str = mo("ProcessorId")
        Next
        Return str
    End Function
    ''' <summary>
    ''' 服务器地址（以 / 结尾），读自设置；未设置时为 DefaultUrl。
    ''' </summary>
    Public Function ServerUrl(ByVal DefaultUrl As String) As String
        ' Returns DefaultUrl whenever no Url value has been saved.
        Return GetSetting("XiaoChuiCAD", "服务器", "Url", DefaultUrl)
    End Function
    Public Sub ReadData()
        susername = GetSetting("XiaoChuiCAD", "会员", "Name", "")
        smobile = GetSetting("XiaoChuiCAD", "会员", "TelNo", "")
        spassword = GetSetting("XiaoChuiCAD", "会员", "Passw", "")
        VipLevel = GetSetting("XiaoChuiCAD", "会员", "VIP", "")
    End Sub
    Public Sub SaveData()
        ' The name is written from Js_UserNm but read back by ReadData into susername.
        SaveSetting("XiaoChuiCAD", "会员", "Name", Js_UserNm)
        SaveSetting("XiaoChuiCAD", "会员", "TelNo", smobile)
        SaveSetting("XiaoChuiCAD", "会员", "Passw", spassword)
        SaveSetting("XiaoChuiCAD", "会员", "VIP", VipLevel)
    End Sub
    Public Function FindJsonFieldValue(JsonStr As String, JsonFieldName As String) As String
        Dim ValueStr As String = ""
        Dim FieldValue As String = ""
        Dim SX As Integer = 0
        Dim ix As Integer = 0
        Dim d1 As String = ""
        Dim d2 As String = ""
        Dim d3 As String = """"

        '删除引号
        JsonStr = Replace(JsonStr, d3, "")
        ' Leaves flat text such as code:200,msg:ok for {"code":200,"msg":"ok"}.
        JsonStr = Replace(JsonStr, "{", "")
        JsonStr = Replace(JsonStr, "}", "")

        '定位字段名
        SX = InStr(JsonStr, JsonFieldName)
        ' SX is the first match anywhere in the flat text, which can fall inside a longer field
        ' name or a value.
        d1 = Mid(JsonStr, SX)

        SX = InStr(d1, ",")
        If SX > 1 Then
            ' The value ends at the next comma, so a value that itself contains a comma is cut
            ' short.
            d2 = Mid(d1, 1, SX - 1)
        Else
            d2 = Mid(d1, 1)
        End If

        '定位字段值
        ix = InStr(d2, ":")
        ' Everything after the first colon is kept, so for msg the example gives msg:ok and then
        ' ok, and a value like 12:30 stays whole.
        d1 = Mid(d2, ix + 1)

        '返回
        FindJsonFieldValue = d1

    End Function
End Module
End Namespace
