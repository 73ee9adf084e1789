' Stand-in for the browser engine (a renderer), not a real one. Mono's System.Windows.Forms.WebBrowser
' loads the assembly "mono-webkit" when MONO_BROWSER_ENGINE=webkit and casts its
' Mono.WebKit.WebBrowser to Mono.WebBrowser.IWebBrowser. This one fetches the page over HTTP and gives
' its text as Body.InnerText; it draws nothing. It answers only the members that the control calls,
' by name, through a remoting proxy; any other member answers Nothing or its type's default.

<PageProxy()>
Public Class WebBrowser
    Inherits ContextBoundObject
End Class

Public Class PageProxyAttribute
    Inherits ProxyAttribute

    Public Overrides Function CreateInstance(serverType As Type) As MarshalByRefObject
        Return New PageProxy(serverType).GetTransparentProxy()
    End Function
End Class

''' <summary>
''' Plays the browser, its navigation, its document and the document's body at once.
''' </summary>
Public Class PageProxy
    Inherits RealProxy
    Implements IRemotingTypeInfo

    Private url As String
    Private innerText As String = ""
    Private ReadOnly handlers As New Dictionary(Of String, [Delegate])

    Public Sub New(serverType As Type)
        MyBase.New(serverType)
    End Sub

    Public Property TypeName As String Implements IRemotingTypeInfo.TypeName

    Public Function CanCastTo(fromType As Type, o As Object) As Boolean Implements IRemotingTypeInfo.CanCastTo
        Return True
    End Function

    Public Overrides Function Invoke(msg As IMessage) As IMessage
        If TypeOf msg Is IConstructionCallMessage Then
            Return EnterpriseServicesHelper.CreateConstructionReturnMessage(msg, GetTransparentProxy())
        End If
        Dim callMsg = CType(msg, IMethodCallMessage)
        Dim method = CType(callMsg.MethodBase, MethodInfo)
        Dim result As Object = Nothing
        Select Case method.Name
            Case "Load"
                result = True
            Case "get_Navigation", "get_Document", "get_Body"
                result = GetTransparentProxy()
            Case "get_InnerText"
                result = innerText
            Case "Go"
                If TypeOf callMsg.Args(0) Is String Then Fetch(callMsg.Args(0))
            Case "Reload"
                If url IsNot Nothing Then Fetch(url)
            Case Else
                If method.Name.StartsWith("add_") Then
                    Dim name = method.Name.Substring(4)
                    handlers(name) = [Delegate].Combine(If(handlers.ContainsKey(name), handlers(name), Nothing), callMsg.Args(0))
                ElseIf method.ReturnType.IsValueType AndAlso method.ReturnType IsNot GetType(Void) Then
                    result = Activator.CreateInstance(method.ReturnType)
                End If
        End Select
        Return New ReturnMessage(result, Nothing, 0, callMsg.LogicalCallContext, callMsg)
    End Function

    Private Sub Fetch(address As String)
        url = address
        Raise("LoadStarted", New LoadStartedEventArgs(url, ""))
        Try
            Using client As New WebClient()
                client.Encoding = Text.Encoding.UTF8
                innerText = PageText(client.DownloadString(url))
            End Using
        Catch ex As WebException
            innerText = ex.Message
        End Try
        Raise("LoadFinished", New LoadFinishedEventArgs(url))
    End Sub

    Private Sub Raise(name As String, e As EventArgs)
        If handlers.ContainsKey(name) Then handlers(name).DynamicInvoke(GetTransparentProxy(), e)
    End Sub

    ''' <summary>
    ''' The body's text as a browser gives it: no tags, entities decoded, white space folded, table
    ''' cells kept apart by a space, rows and block elements by line breaks.
    ''' </summary>
    Public Shared Function PageText(html As String) As String
        Const Options = RegexOptions.IgnoreCase Or RegexOptions.Singleline
        Dim body = Regex.Match(html, "<body\b[^>]*>(.*?)(</body>|$)", Options)
        Dim t = If(body.Success, body.Groups(1).Value, html)
        t = Regex.Replace(t, "<(script|style)\b.*?</\1>", "", Options)
        t = Regex.Replace(t, "\s+", " ")
        t = Regex.Replace(t, "</?(p|div|h[1-6]|table|tr|ul|ol|li|br)\b[^>]*>", vbLf, Options)
        t = Regex.Replace(t, "<t[dh]\b[^>]*>", " ", Options)
        t = WebUtility.HtmlDecode(Regex.Replace(t, "<[^>]*>", ""))
        t = Regex.Replace(Regex.Replace(t, " +", " "), " ?\n[\n ]*", vbLf)
        Return t.Trim()
    End Function
End Class
