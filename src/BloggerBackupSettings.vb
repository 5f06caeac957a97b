''' <summary>
''' Everything the program keeps between runs: the blog list, the proxy, the file-naming choice and
''' the backup folder. MainForm saves it to the file that My.Settings.LastSettingsSavePath names.
''' </summary>
<Serializable()> _
Public Class BloggerBackupSettings

    Public Property BlogSettings() As New List(Of BlogSetting)
    Public Property DefaultUserName() As String = ""
    Public Property ProxyEnabled() As Boolean
    Public Property ProxyURL() As String = ""
    ''' <summary>
    ''' 0 means no port.
    ''' </summary>
    Public Property ProxyPort() As Integer
    Public Property ProxyUserId() As String = ""
    ''' <summary>
    ''' Kept protected by PAB.Security.DPAPI with My.Resources.BlogURL as entropy.
    ''' </summary>
    Public Property ProxyPassword() As String = ""
    Public Property BackupFolder() As String = ""
    Public Property SelectedSaveNameOptions() As New SelectedSaveNameOptions

    ''' <summary>
    ''' New settings name posts as the path builder does when nothing is chosen: no folder part and
    ''' the first post-name part.
    ''' </summary>
    Public Sub New()
        Me.SelectedSaveNameOptions.PostNameOptions.Add(New AllSaveNameOptions().PostNameOptions(0))
    End Sub

    Public Sub Save(ByVal path As String)
        Using stream As New IO.FileStream(path, IO.FileMode.Create)
            Dim formatter As New Runtime.Serialization.Formatters.Binary.BinaryFormatter
            formatter.Serialize(stream, Me)
        End Using
    End Sub

    Public Shared Function Load(ByVal path As String) As BloggerBackupSettings
        Using stream As New IO.FileStream(path, IO.FileMode.Open)
            Dim formatter As New Runtime.Serialization.Formatters.Binary.BinaryFormatter
            Return CType(formatter.Deserialize(stream), BloggerBackupSettings)
        End Using
    End Function

    ''' <summary>
    ''' Host and port are joined only when the port is positive. For example a URL "proxy.local" and
    ''' port 8080 give "proxy.local:8080"; with port 0 the URL is used alone.
    ''' </summary>
    Public Function ProxyString() As String
        If Me.ProxyURL IsNot Nothing AndAlso Me.ProxyPort > 0 Then
            Return Me.ProxyURL & ":" & Me.ProxyPort.ToString
        Else
            Return Me.ProxyURL
        End If
    End Function

    ''' <summary>
    ''' The Blogger service that Get Blogs and Back Up read their feeds through: logged in with
    ''' userName and password when a user name is given, and through the proxy when it is enabled.
    ''' </summary>
    Public Function CreateService(ByVal userName As String, ByVal password As String) As Google.GData.Client.Service
        Dim service As New Google.GData.Client.Service("blogger", "BloggerBackupApp")
        If userName IsNot Nothing AndAlso userName.Length > 0 Then
            Dim credentials As New Google.GData.Client.GDataCredentials(userName, password)
            service.Credentials = credentials
        End If

        Dim rf As Google.GData.Client.GDataRequestFactory = CType(service.RequestFactory, Google.GData.Client.GDataRequestFactory)
        ' KeepAlive lets the first query and any following chunk queries reuse the connection.
        rf.KeepAlive = True

        If Me.ProxyEnabled Then
            Dim proxy As New System.Net.WebProxy(Me.ProxyString)
            If Me.ProxyUserId IsNot Nothing AndAlso Me.ProxyUserId.Length > 0 Then
                ' The proxy password is kept protected in the settings and is unprotected here
                ' only to build the network credential.
                proxy.Credentials = New System.Net.NetworkCredential(Me.ProxyUserId, PAB.Security.DPAPI.UnProtectData(Me.ProxyPassword, My.Resources.BlogURL))
            End If
            rf.Proxy = proxy
        End If
        Return service
    End Function

End Class
