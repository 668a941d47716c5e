' Completes a Facebook login shown in an embedded browser, then signs the user into the
' application. When the browser reaches the login-success page, the handler reads the
' authorization code and passes it to frmlogin. getaccess then exchanges fbcode for an access
' token, and getfbtken fetches the profile JSON. Each step reads a global that the step before it
' fills, first fbauthtoken and then g_FBinfo, so they must run in this order.
Imports Newtonsoft.Json

Public Class frmFblogin

    Private Sub WebBrowser1_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted

        ' Other pages loaded during the login flow are ignored, because only this redirect target
        ' carries the result.
        If WebBrowser1.Url.Host = "www.facebook.com" And WebBrowser1.Url.AbsolutePath = "/connect/login_success.html" Then
            Dim fragment As String = WebBrowser1.Url.Query

            ' Url.Query keeps its leading "?", so "?code=abc" becomes "code=abc".
            If fragment.Length > 0 Then
                fragment = fragment.Substring(1)
            End If

            ' Putting "&" in front lets a code that is the first parameter match the same "&code="
            ' search as later ones.
            If ("&" & fragment).IndexOf("&code=") = -1 Then
                frmlogin.AuthFailed()
                Exit Sub
            Else
                For Each pairString In fragment.Split(New Char() {"&"})
                    Dim pair() As String = pairString.Split(New Char() {"="})
                    If pair.Length > 1 And pair(0) = "code" Then
                        frmlogin.AuthSuccess(pair(1))
                    End If
                Next
            End If
        Else
            Exit Sub
        End If
        getaccess()
        ' fbauthtoken stays empty when the token response has no access_token pair, so the profile
        ' lookup and sign-in are skipped.
        If fbauthtoken = "" Then Exit Sub
        getfbtken()
        fbresult = CType(JsonConvert.DeserializeObject(g_FBinfo, GetType(fbinfo)), fbinfo)
        Debug.Print(fbresult.id)
        g_fbid = fbresult.id
        xmlConfigure.SetXML(g_xmlConfigurePath, "Active", "isactive", 1)
        g_isactive = True
        xmlConfigure.SetXML(g_xmlConfigurePath, "Active", "isfbactive", 1)
        Call getusertokenbyfb()
        ' If g_usertoken is still empty after getusertokenbyfb, the flow ends with a timeout
        ' message and both forms stay open.
        If g_usertoken <> "" Then
            xmlConfigure.SetXML(g_xmlConfigurePath, "Active", "usertoken", g_usertoken)
            g_islimited = False
            Select Case g_FrmName
                Case "FrmMain"
                    FrmMain.PictureBox18.Visible = False
                    FrmMain.Panelnetvoice.Visible = True
                    FrmMain.Panelnoreg.Visible = False
                    FrmMain.Lbltishi.Visible = False
                    FrmMain.picpurchase.Visible = False
                    FrmMain.Pichdvoice.Visible = True
                Case Else


            End Select
            g_wReader = g_Reader(0).Key
            FrmMain.PictureBox17.Visible = False
            frmlogin.Close()
            Me.Close()
        Else
            MsgBox("Connection Timeout", , "DallaRix")
        End If

    End Sub

    Private Sub getaccess()
        Dim client = New System.Net.WebClient()
        Dim url As String = "https://graph.facebook.com/oauth/access_token?"
        url += "&client_id=YOUR_FACEBOOK_APP_ID"
        url += "&redirect_uri=" + "https://www.facebook.com/connect/login_success.html"
        url += "&client_secret=YOUR_FACEBOOK_APP_SECRET"
        url = url & "&code=" & fbcode
        Dim content As String = client.DownloadString(url)
        ' The response is read as ampersand-separated key=value pairs, so
        ' "access_token=xyz&expires=5" sets fbauthtoken to "xyz".
        For Each pairString In content.Split(New Char() {"&"})
            Dim pair() As String = pairString.Split(New Char() {"="})
            If pair.Length > 1 And pair(0) = "access_token" Then
                fbauthtoken = pair(1)
            End If
        Next
        If fbauthtoken = "" Then
            MsgBox("Auth Failed", , "DallaRix")
            Exit Sub
        End If
    End Sub

    Private Sub getfbtken()
        If fbauthtoken = "" Then Exit Sub
        Dim client = New System.Net.WebClient()
        Dim url As String = "https://graph.facebook.com/me?access_token=" & fbauthtoken
        Dim retcontents As String = client.DownloadString(url)
        ' The raw JSON is left for the caller, which deserializes it into fbinfo.
        g_FBinfo = retcontents
    End Sub
End Class
