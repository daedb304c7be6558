Module Module_MyFunctions

    Public DAT_Path As String = ""
    Public DAT_Command As Boolean = False
    Public DAT_Autostart As Boolean = False

    Public PRG_Exit As Boolean = False
    Public PRG_Loading As Boolean = True
    Public PRG_Copyright As String = "(C) " & PRG_Name
    Public PRG_Donate As Boolean = False
    ''' <summary>
    ''' The donation server's last answer: "" before the first check, "E" when it could not be
    ''' reached.
    ''' </summary>
    Public PRG_Donate_Last_State As String = ""
    Private PRG_Donate_Last_Check As Date = Date.MinValue

    Public GLB_Timer_CK_count As Integer = 0
    Public GLB_Timer_CK_onlyStats As Boolean = False

    Public WEB_Site_URL As String = Configuration.ConfigurationManager.AppSettings("WEB_Site_URL")

    ''' <summary>
    ''' DAT_Path is the folder of the exe, ending in "\". Any command line argument counts as a
    ''' command line start; "/autostart" marks a start by the system.
    ''' </summary>
    Public Sub Init_PRG_Data(ByVal my_ExePath As String)
        DAT_Path = IO.Path.GetDirectoryName(my_ExePath) & "\"
        PRG_Title = PRG_Name & " v" & PRG_Version
        Dim my_Args() As String = Environment.GetCommandLineArgs()
        DAT_Command = my_Args.Length > 1
        DAT_Autostart = Array.IndexOf(my_Args, "/autostart") > 0
    End Sub

    ''' <summary>
    ''' Files hold "key=value" lines. An empty file name means DAT_Path &amp; "config.ini". A missing
    ''' file or key reads "".
    ''' </summary>
    Public Function Config_Read(ByVal my_Key As String, Optional ByVal my_File As String = "", Optional ByVal my_Crypt As Boolean = False) As String
        If my_File = "" Then my_File = DAT_Path & "config.ini"
        If Not IO.File.Exists(my_File) Then Return ("")
        For Each my_Line As String In IO.File.ReadAllLines(my_File)
            If my_Line.StartsWith(my_Key & "=") Then Return (my_Line.Substring(my_Key.Length + 1))
        Next
        Return ("")
    End Function

    Public Sub Config_Save(ByVal my_Key As String, ByVal my_Value As String, Optional ByVal my_File As String = "", Optional ByVal my_Crypt As Boolean = False, Optional ByVal my_Flag As Boolean = False)
        If my_File = "" Then my_File = DAT_Path & "config.ini"
        Dim my_Lines As New List(Of String)
        If IO.File.Exists(my_File) Then my_Lines.AddRange(IO.File.ReadAllLines(my_File))
        Dim my_Index As Integer = my_Lines.FindIndex(Function(l) l.StartsWith(my_Key & "="))
        If my_Index < 0 Then
            my_Lines.Add(my_Key & "=" & my_Value)
        Else
            my_Lines(my_Index) = my_Key & "=" & my_Value
        End If
        IO.File.WriteAllLines(my_File, my_Lines)
    End Sub

    Public Sub Update_LOG(ByVal my_Text As String, Optional ByVal my_Flag As Boolean = False, Optional ByVal my_File As String = "", Optional ByVal my_Flag2 As Boolean = False)
        Try
            IO.File.AppendAllText(DAT_Path & "log.txt", Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & my_Text & vbCrLf)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The program writes its configuration and playlists beside the exe, so it needs the rights
    ''' to do so.
    ''' </summary>
    Public Function Admin_Rights_Check() As Boolean
        Dim my_Principal As New Security.Principal.WindowsPrincipal(Security.Principal.WindowsIdentity.GetCurrent())
        If my_Principal.IsInRole(Security.Principal.WindowsBuiltInRole.Administrator) Then Return (True)
        my_MsgBox(PRG_Name & " needs administrator rights. Please start it as administrator.", MessageBoxIcon.Stop)
        Return (False)
    End Function

    Public Sub my_MsgBox(ByVal my_Text As String, ByVal my_Icon As MessageBoxIcon)
        MessageBox.Show(my_Text, PRG_Name, MessageBoxButtons.OK, my_Icon)
    End Sub

    ''' <summary>
    ''' Every caller passes False. The update check runs from Form_Main.Timer_Update.
    ''' </summary>
    Public Sub PRG_CheckUpdates(ByVal my_Now As Boolean)
        Form_Main.Timer_Update.Enabled = True
    End Sub

    ''' <summary>
    ''' The value of a PRG_KEY_* entry stands where its "|" is, e.g. "#shufflemusicplayer.ver:1.83#".
    ''' A missing entry reads "".
    ''' </summary>
    Private Function WEB_Key(ByVal my_Data As String, ByVal my_Key As String) As String
        Dim my_Parts() As String = my_Key.Split("|"c)
        Dim my_Start As Integer = my_Data.IndexOf(my_Parts(0))
        If my_Start < 0 Then Return ("")
        my_Start += my_Parts(0).Length
        Dim my_End As Integer = my_Data.IndexOf(my_Parts(1), my_Start)
        If my_End < 0 Then Return ("")
        Return (my_Data.Substring(my_Start, my_End - my_Start))
    End Function

    Private Function WEB_MD5(ByVal my_File As String) As String
        Using my_MD5 As Security.Cryptography.MD5 = Security.Cryptography.MD5.Create(), my_Stream As IO.FileStream = IO.File.OpenRead(my_File)
            Return (BitConverter.ToString(my_MD5.ComputeHash(my_Stream)).Replace("-", "").ToLower)
        End Using
    End Function

    ''' <summary>
    ''' Downloads my_URL beside the exe and keeps it only when its MD5 is my_MD5. Returns the
    ''' file's path, or "" when it was not kept.
    ''' </summary>
    Private Function WEB_Download(ByVal my_URL As String, ByVal my_MD5 As String) As String
        Dim my_File As String = DAT_Path & IO.Path.GetFileName(New Uri(my_URL).LocalPath)
        Dim my_Temp As String = my_File & ".download"
        Try
            Using my_WEBCLIENT As New Net.WebClient
                my_WEBCLIENT.DownloadFile(my_URL, my_Temp)
            End Using
            If WEB_MD5(my_Temp) <> my_MD5.ToLower Then
                Update_LOG("ERROR [WEB_Download(" & my_URL & ")] MD5 does not match")
                IO.File.Delete(my_Temp)
                Return ("")
            End If
            If IO.File.Exists(my_File) Then IO.File.Delete(my_File)
            IO.File.Move(my_Temp, my_File)
            Return (my_File)
        Catch ex As Exception
            Update_LOG("ERROR [WEB_Download(" & my_URL & ")] " & ex.Message)
            If IO.File.Exists(my_Temp) Then IO.File.Delete(my_Temp)
            Return ("")
        End Try
    End Function

    ''' <summary>
    ''' Reads the site's data file. A newer version is offered, downloaded, checked and started,
    ''' and Timer_Close then ends the program. Returns False when the data file can't be had.
    ''' </summary>
    Public Function WEB_CheckUpdate(ByVal my_Silent As Boolean, ByVal my_Owner As Form) As Boolean
        Dim my_Data As String
        Try
            Using my_WEBCLIENT As New Net.WebClient
                my_Data = my_WEBCLIENT.DownloadString(WEB_Site_URL & PRG_KEY_DataFile)
            End Using
        Catch ex As Exception
            Update_LOG("ERROR [WEB_CheckUpdate] " & ex.Message)
            If Not my_Silent Then MessageBox.Show(my_Owner, "The check for updates failed: " & ex.Message, PRG_Name, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return (False)
        End Try

        Dim my_Version As String = WEB_Key(my_Data, PRG_KEY_Version)
        If Val(my_Version) > Val(PRG_Version) Then
            If MessageBox.Show(my_Owner, "Version " & my_Version & " (" & WEB_Key(my_Data, PRG_KEY_UPD_DAT) & ") is available:" & vbCrLf & WEB_Key(my_Data, PRG_KEY_UPD_NEW) & vbCrLf & vbCrLf & "Download and install it now?", PRG_Name, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                Dim my_File As String = WEB_Download(WEB_Key(my_Data, PRG_KEY_UPD_URL), WEB_Key(my_Data, PRG_KEY_UPD_MD5))
                If my_File = "" Then
                    MessageBox.Show(my_Owner, "The update could not be downloaded. See log.txt.", PRG_Name, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Else
                    Try
                        Process.Start(my_File)
                        Form_Main.Timer_Close.Enabled = True
                    Catch ex As Exception
                        Update_LOG("ERROR [WEB_CheckUpdate] " & my_File & ": " & ex.Message)
                    End Try
                End If
            End If
        ElseIf Not my_Silent Then
            MessageBox.Show(my_Owner, "You have the latest version of " & PRG_Name & " (" & PRG_Version & ").", PRG_Name, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        Return (True)
    End Function

    ''' <summary>
    ''' Each "#shufflemusicplayer.md5_&lt;file&gt;:&lt;md5&gt;#" entry names a file beside the exe.
    ''' One that is missing or differs is downloaded from the site. Logs, never asks.
    ''' </summary>
    Public Sub WEB_Verify_MD5_EXE()
        Dim my_Data As String
        Try
            Using my_WEBCLIENT As New Net.WebClient
                my_Data = my_WEBCLIENT.DownloadString(WEB_Site_URL & PRG_KEY_DataFile)
            End Using
        Catch ex As Exception
            Update_LOG("ERROR [WEB_Verify_MD5_EXE] " & ex.Message)
            Exit Sub
        End Try

        Dim my_Entries() As String = Split(my_Data, PRG_KEY_MD5)
        For i As Integer = 1 To my_Entries.Length - 1
            Dim my_Entry() As String = my_Entries(i).Split("#"c)(0).Split(":"c)
            If my_Entry.Length <> 2 Then Continue For
            If IO.File.Exists(DAT_Path & my_Entry(0)) AndAlso WEB_MD5(DAT_Path & my_Entry(0)) = my_Entry(1).ToLower Then Continue For
            If WEB_Download(WEB_Site_URL & my_Entry(0), my_Entry(1)) <> "" Then Update_LOG("[INFO] WEB_Verify_MD5_EXE: " & my_Entry(0) & " downloaded")
        Next
    End Sub

    ''' <summary>
    ''' Asks the site whether the saved e-mail has donated, unless the last answer is less than
    ''' my_Days old. Only the server's "Y" sets PRG_Donate.
    ''' </summary>
    Public Sub Donate_Check(ByVal my_Days As Integer)
        Dim my_Mail As String = Config_Read("donateMail")
        If my_Mail = "" Then PRG_Donate = False : Exit Sub
        If PRG_Donate_Last_State <> "" And PRG_Donate_Last_State <> "E" And Now < PRG_Donate_Last_Check.AddDays(my_Days) Then Exit Sub
        Try
            Using my_WEBCLIENT As New Net.WebClient
                PRG_Donate_Last_State = my_WEBCLIENT.DownloadString(WEB_Site_URL & "donate.php?ID=" & Web.HttpUtility.UrlEncode(my_Mail)).Trim
            End Using
            PRG_Donate = (PRG_Donate_Last_State = "Y")
            PRG_Donate_Last_Check = Now
        Catch ex As Exception
            Update_LOG("ERROR [Donate_Check] " & ex.Message)
            PRG_Donate_Last_State = "E"
        End Try
    End Sub

End Module
