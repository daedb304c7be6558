''' <summary>
''' Sends usage and error reports as fire-and-forget analytics hits. The public Track and Report
''' subs build a page path tagged with an application ID and pass it to GA_Send. GA_Send builds a
''' tracking-pixel URL, counts one in-flight request in GA_Active_Threads and starts a GA_Thread to
''' download it. GA_Thread retries and decrements the shared counter when it finishes or fails.
''' Errors go to Update_LOG and never reach callers.
''' </summary>
Module Module_GA

    Public Sub GA_Send(ByVal my_Page As String)
        Try
            ' Sends are refused only once the count exceeds the maximum, e.g. with GA_Max_Threads
            ' 20 a send still starts while 20 are active.
            If GA_Active_Threads > GA_Max_Threads Then Update_LOG("[WARNING] GA_Send(" & my_Page & "): too many threads (" & GA_Active_Threads & ")", False, "", False) : Exit Sub
            Dim rnd_RND As New Random
            ' Nine random digits plus "0" give a ten-digit string, used both as the request number
            ' and as the visitor id inside the cookie value.
            Dim str_RND As String = rnd_RND.Next(100000000, 999999999).ToString & "0"
            ' Whole seconds since the Unix epoch; TotalSeconds is a Double, rounded into the
            ' Integer. The same value fills every timestamp in the cookie.
            Dim int_UTM As Integer = (DateTime.UtcNow - New DateTime(1970, 1, 1, 0, 0, 0)).TotalSeconds()
            ' my_Page is URL-encoded as a whole, so its own "?", "=" and "&" travel encoded inside
            ' utmp.
            Dim Main_URL As String = "http://www.google-analytics.com/__utm.gif?utmwv=4.7.2" & _
            "&utmn=" & str_RND & "&utmhn=" & GA_Domain & "&utmcs=UTF-8&utmsr=-&utmsc=-&utmul=en-us&utmje=0&utmfl=-&utmdt=-&utmhid=" & rnd_RND.Next(1000000000) & "&utmr=-&utmp=" & Web.HttpUtility.UrlEncode(my_Page) & _
            "&utmac=" & GA_ID & "&utmcc=__utma%3D1." & str_RND & "." & int_UTM & "." & int_UTM & "." & int_UTM & ".2%3B%2B__utmz%3D1." & int_UTM & ".1.1.utmcsr%3D(direct)%7Cutmccn%3D(direct)%7Cutmcmd%3D(none)%3B"
            Try
                ' Counted here, before the next send checks the limit; the thread counts itself off.
                Threading.Interlocked.Increment(GA_Active_Threads)
                Dim Thread_GA As New Threading.Thread(AddressOf GA_Thread)
                Thread_GA.Priority = Threading.ThreadPriority.Normal
                Thread_GA.Start(Main_URL)
            Catch ex As Exception
                ' Start failed, so the thread will never count itself off; this undoes the
                ' increment above.
                Threading.Interlocked.Decrement(GA_Active_Threads)
                Update_LOG("[ERROR] GA_Send.Thread(" & my_Page & "): " & ex.Message, False, "", False)
            End Try
        Catch ex As Exception
            Update_LOG("[ERROR] GA_Send(" & my_Page & "): " & ex.Message, False, "", False)
        End Try
    End Sub

    Public Sub GA_Track_APP()
        Try
            GA_Send("/trackApp?ID=" & GA_Generate_APP_ID())
        Catch ex As Exception
        End Try
    End Sub

    Public Sub GA_Track(ByVal my_TrackCode As String, Optional ByVal my_ValueData As String = "")
        ' E.g. GA_Track("Play", "x") sends "/trackPlay?ID=<app id>&VDT=x".
        If my_ValueData <> "" Then my_ValueData = "&VDT=" & my_ValueData
        Try
            GA_Send("/track" & my_TrackCode & "?ID=" & GA_Generate_APP_ID() & my_ValueData)
        Catch ex As Exception
        End Try
    End Sub

    Public Sub GA_Report_LOG(ByVal my_LOG As String)
        Try
            ' Spaces become underscores before GA_Send URL-encodes the whole path.
            GA_Send("/reportAPP?ID=" & GA_Generate_APP_ID() & "&LOG=" & my_LOG.Replace(" ", "_"))
        Catch ex As Exception
        End Try
    End Sub

    Public Sub GA_Report_ERR(ByVal my_LOG As String)
        Try
            GA_Send("/reportERR?ID=" & GA_Generate_APP_ID() & "&LOG=" & my_LOG.Replace(" ", "_"))
        Catch ex As Exception
        End Try
    End Sub

    Private Function GA_Generate_APP_ID() As String
        Try
            Dim app_ID As String, app_autostart As String = ""
            If DAT_Command Or DAT_Autostart Then app_autostart = "CL"
            ' E.g. "ShuffleMusicPlayer_1.82", "ShuffleMusicPlayerCL_1.82" when started by command
            ' or autostart, with ".D" appended when PRG_Donate is set.
            app_ID = PRG_Name.Replace(" ", "") & app_autostart & "_" & PRG_Version & If(PRG_Donate, ".D", "")
            Return (app_ID)
        Catch ex As Exception
            Return ("")
        End Try
    End Function

    Private Sub GA_Thread(ByVal my_URL As String)
        Try
            Dim i As Integer = 0
            'Iniciamos petición
            While True
                ' When the program is exiting, the thread returns at once and leaves
                ' GA_Active_Threads unchanged.
                If PRG_Exit Then Exit Sub
                i += 1
                Using my_WEBCLIENT As New System.Net.WebClient
                    Dim my_DATA As Byte() = Nothing
                    my_WEBCLIENT.Headers.Add(Net.HttpRequestHeader.UserAgent, "Mozilla/5.0 (Windows NT 6.1; WOW64) AppleWebKit/537.36 (KHTML, like Gecko) Chrome/34.0.1847.116 Safari/537.36")
                    Try
                        my_DATA = my_WEBCLIENT.DownloadData(my_URL)
                    Catch ex As Exception
                        ' 404 and 503 end the attempts by jumping to the outer handler, which logs
                        ' and decrements. 407 leaves the loop as if the request had succeeded. Any
                        ' other error falls through to the retry check.
                        If ex.Message.Contains("404") Then Throw New Exception("404 not found") Else If ex.Message.Contains("503") Then Throw New Exception("503 too many requests") Else If ex.Message.Contains("407") Then Exit While
                    End Try
                    If my_DATA IsNot Nothing Then Exit While
                    ' A request is tried at most three times, 500 ms apart. When all three fail, i
                    ' reaches 3 here and the thread ends with "timeout".
                    If i > 2 Then Throw New Exception("timeout")
                    Threading.Thread.Sleep(500)
                    Application.DoEvents()
                End Using
            End While
            'Acabamos de forma satisfactoria
            Threading.Interlocked.Decrement(GA_Active_Threads)
        Catch ex As Exception
            Update_LOG("ERROR [GA_Thread(" & my_URL & ")] [" & ex.Message & "] " & ex.StackTrace, False, "", False)
            Threading.Interlocked.Decrement(GA_Active_Threads)
        End Try
    End Sub

End Module
