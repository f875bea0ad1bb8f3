' Keeps a license key in a text file under the user's application data folder, checks it against
' the Gumroad verification endpoint and caches the answer for the process. IsLicensed drives the
' flow. It loads the key and skips the network call when the key is blank; otherwise it calls
' ValidateLicenseWithGumroad, which posts through a WebClient whose requests time out. A second
' module builds a Base64 AES token from the year, a machine ID and a school name.
Imports System.IO
Imports System.Net
Imports System.Security.Cryptography
Imports System.Text

Public Module ModuleHelper

    Private _licensedCache As Boolean? = Nothing

    ' Gets the path to the license key file
    Public Function GetLicenseFilePath() As String
        Dim folder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "InClass")
        ' The InClass folder is created on demand, so SaveLicenseKey can write without checking
        ' first.
        If Not Directory.Exists(folder) Then Directory.CreateDirectory(folder)
        Return Path.Combine(folder, "license.key")
    End Function

    ' Save license key to file
    Public Sub SaveLicenseKey(key As String)
        File.WriteAllText(GetLicenseFilePath(), key.Trim())
    End Sub

    ' Load license key from file
    Public Function LoadLicenseKey() As String
        Dim path = GetLicenseFilePath()
        If File.Exists(path) Then
            Return File.ReadAllText(path).Trim()
        End If
        ' A missing file yields an empty string, which IsLicensed treats as unlicensed without any
        ' network call.
        Return ""
    End Function

    ' WebClient subclass with timeout property
    Public Class WebClientWithTimeout
        Inherits WebClient
        Public Property TimeoutMilliseconds As Integer = 5000

        Protected Overrides Function GetWebRequest(address As Uri) As WebRequest
            Dim request = MyBase.GetWebRequest(address)
            ' Only HTTP requests get the timeout; any other request type keeps its own.
            If TypeOf request Is HttpWebRequest Then
                CType(request, HttpWebRequest).Timeout = TimeoutMilliseconds
            End If
            Return request
        End Function
    End Class
    ' Validate license key with Gumroad API
    Public Function ValidateLicenseWithGumroad(key As String) As Boolean
        Try
            ' Ensure TLS 1.2 for secure requests
            ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12

            Dim apiUrl As String = "https://api.gumroad.com/v2/licenses/verify"
            Dim productId As String = "YOUR_GUMROAD_PRODUCT_ID"
            Dim postData As String = $"product_id={Uri.EscapeDataString(productId)}&license_key={Uri.EscapeDataString(key)}&increment_uses_count=false"

            Using client As New WebClientWithTimeout()
                client.TimeoutMilliseconds = 5000
                client.Headers.Add("Content-Type", "application/x-www-form-urlencoded")
                Dim response As String = client.UploadString(apiUrl, postData)
                ' Remove whitespace for reliable JSON check
                Dim result As String = response.Replace(" ", "").Replace(vbTab, "")
                Return result.Contains("""success"":true")
            End Using
        Catch ex As WebException
            Return False
        Catch ex As Exception
            Return False
        End Try
    End Function

    ' Cache-checking function to avoid repeated Gumroad calls
    Public Function IsLicensed() As Boolean
        ' The first result is kept for the rest of the process, even when it is False. A key saved
        ' later with SaveLicenseKey is therefore not checked again here.
        If _licensedCache IsNot Nothing Then Return CBool(_licensedCache)

        Dim key = LoadLicenseKey()
        If String.IsNullOrWhiteSpace(key) Then
            _licensedCache = False
            Return False
        End If

        _licensedCache = ValidateLicenseWithGumroad(key)
        Return CBool(_licensedCache)
    End Function
End Module

Module ModuleLicenseCrypto
    Public Const LicenseSecret As String = "YOUR_LICENSE_SECRET" ' change per version

    Public Function EncryptWithAES(machineID As String, schoolName As String) As String
        ' Fields are trimmed and joined with "|". The current year is part of the text, so the
        ' token changes each year.
        Dim plain As String = "TIMETABLE|" & DateTime.Now.Year.ToString() & "|" & machineID.Trim() & "|" & schoolName.Trim()

        ' Derive AES key using SHA256
        Dim keyBytes As Byte() = SHA256.Create().ComputeHash(Encoding.UTF8.GetBytes(LicenseSecret))
        Dim ivBytes As Byte() = New Byte(15) {} ' Zero IV

        Using aesAlg As Aes = Aes.Create()
            aesAlg.Key = keyBytes
            aesAlg.IV = ivBytes
            Using encryptor As ICryptoTransform = aesAlg.CreateEncryptor()
                Dim plainBytes As Byte() = Encoding.UTF8.GetBytes(plain)
                Dim encryptedBytes As Byte() = encryptor.TransformFinalBlock(plainBytes, 0, plainBytes.Length)
                Return Convert.ToBase64String(encryptedBytes)
            End Using
        End Using
    End Function

End Module
