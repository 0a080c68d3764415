Imports System.Xml

Public Class QUARITIXActivationServerInfo
    ''' <summary>
    ''' Returns a four-slot String array: slots 0 to 2 hold ActivationServer1 to 3 and slot 3 holds
    ''' DefaultActivationServer, all read from a downloaded XML list; saved proxy settings apply
    ''' only when proxyServer and UseProxyServer are both True.
    ''' </summary>
    Public Function GetActivationServerURL(ByVal mySetting As AppSettings, ByVal proxyServer As Boolean) As Array
        ' Created before the Try so the caller always gets four slots; any slot never filled stays
        ' Nothing.
        Dim arrayActivationServerAddress As Array = Array.CreateInstance(GetType(String), 4)
        Try
            Dim linkActivationServerXMLList As String = "http://www.vendor.example/activation/ActivationServersList.xml"
            Dim xmlActivationServerXMLListDocument As XmlDocument = New XmlDocument()
            Dim myResponse As System.Net.HttpWebResponse
            Dim myRequest As System.Net.HttpWebRequest = DirectCast(System.Net.HttpWebRequest.Create(linkActivationServerXMLList), System.Net.HttpWebRequest)
            ' 5000 milliseconds, so the request gives up after five seconds and ends in the Catch.
            myRequest.Timeout = 5000

            If proxyServer Then
                If mySetting.UseProxyServer = True Then
                    ' A non-empty user name selects explicit credentials with the stored password
                    ' decrypted; otherwise the current Windows credentials are sent.
                    If Not mySetting.ProxySertverUserName Is Nothing AndAlso mySetting.ProxySertverUserName <> "" Then
                        Dim sProxyServerPassword As String = QUARITIX.Crypto.QUARITIXStringAndFileCrypto.Decrypt(mySetting.ProxySertverPassword, My.Settings.SettingsPasswordPass)
                        myRequest.Credentials = New System.Net.NetworkCredential(mySetting.ProxySertverUserName, sProxyServerPassword)
                    Else
                        myRequest.Credentials = System.Net.CredentialCache.DefaultCredentials
                    End If
                    ' True makes local addresses bypass the proxy.
                    myRequest.Proxy = New System.Net.WebProxy(mySetting.ProxyServerName, True)
                End If
            End If

            myResponse = DirectCast(myRequest.GetResponse(), System.Net.HttpWebResponse)
            Dim streamResponse As System.IO.Stream = Nothing
            streamResponse = myResponse.GetResponseStream()
            xmlActivationServerXMLListDocument.Load(streamResponse)


            ' A missing element gives Nothing here, and reading InnerText then throws.
            Dim xmlNode1 As XmlNode = xmlActivationServerXMLListDocument.SelectSingleNode("//ActivationServer1")
            Dim ActivationServer1 As String = xmlNode1.InnerText

            Dim xmlNode2 As XmlNode = xmlActivationServerXMLListDocument.SelectSingleNode("//ActivationServer2")
            Dim ActivationServer2 As String = xmlNode2.InnerText

            Dim xmlNode3 As XmlNode = xmlActivationServerXMLListDocument.SelectSingleNode("//ActivationServer3")
            Dim ActivationServer3 As String = xmlNode3.InnerText

            Dim xmlNodeDefault As XmlNode = xmlActivationServerXMLListDocument.SelectSingleNode("//DefaultActivationServer")
            Dim DefaultActivationServer As String = xmlNodeDefault.InnerText

            ' Slots are filled only after all four nodes were read, so one missing element leaves
            ' every slot Nothing.
            arrayActivationServerAddress.SetValue(ActivationServer1, 0)
            arrayActivationServerAddress.SetValue(ActivationServer2, 1)
            arrayActivationServerAddress.SetValue(ActivationServer3, 2)
            arrayActivationServerAddress.SetValue(DefaultActivationServer, 3)

        Catch
            ' Any failure, such as a timeout, HTTP error or bad XML, returns the array unfilled.
            Return arrayActivationServerAddress
        End Try
        Return arrayActivationServerAddress
    End Function

End Class
