' A user control that shows a news line downloaded from a remote XML file as text scrolling
' through a label, with a context menu to stop or restart the scrolling and to open a "www"
' address found in the text. A timer tick starts a download thread that fetches and parses the
' file, and restarts the scroll thread only when the text has changed. The scroll thread shifts
' the label one character at a time and pushes each frame to the UI thread through Invoke. After
' each download the timer is started again on the UI thread.
Imports System.Threading


Public Class Prirovo_Banner
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Scroll thread; a new Thread object replaces this one each time scrolling restarts, because a
    ''' thread that has ended cannot be started again.
    ''' </summary>
    Public n_t As New Thread(AddressOf Scroll_News)
    ''' <summary>
    ''' Download thread; Scroll_News waits on it so that it reads News_Str only after a download has
    ''' finished.
    ''' </summary>
    Public th As New Thread(AddressOf Get_Read_News)
    Private Visit_URL As String = ""
    Private News_Str As String = ""
    ''' <summary>
    ''' Text from the latest download attempt; it is copied into News_Str only when it differs,
    ''' which avoids restarting the scroll for unchanged news.
    ''' </summary>
    Private Temp_News_Str As String = ""
    Private pApplication_Folder As String = ""
    Private Start_Disposing As Boolean
    Private pRemotePath As String = ""
    Private pScroll_State As String = "Running"

    Private pLabel_Value As String = ""
    Private Cursor_Type As Cursor

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#End Region

#Region " Get_Read_News "

    ''' <summary>
    ''' Acts only when objName is "Cursor": the cursor is stored in a field and then applied on the
    ''' UI thread.
    ''' </summary>
    Private Sub Set_Cursor_PropertyValue(ByVal objName As String, ByVal oCursor_Type As Cursor, Optional ByVal oStBar_List As String = "", Optional ByVal oParamName As String = "")

        Try
            If objName = "Cursor" Then
                Cursor_Type = oCursor_Type
                Me.Invoke(New MethodInvoker(AddressOf SetCursorValue))
            End If

        Catch ex As Exception
        End Try

    End Sub

    Private Sub SetCursorValue()
        Me.Cursor = Cursor_Type
    End Sub

    ''' <summary>
    ''' Invoke blocks until the UI thread has copied pLabel_Value, so the caller can safely
    ''' overwrite that field right after the call returns.
    ''' </summary>
    Private Sub Set_ThreadSafe_Value()

        Try
            If Start_Disposing = False Then
                Me.Invoke(New MethodInvoker(AddressOf Set_Value_lbl_News))
            End If

        Catch ex As Exception
        End Try

    End Sub

    Private Sub Set_Value_lbl_News()
        If Start_Disposing = False Then lbl_News_Str.Text = pLabel_Value
    End Sub

    ''' <summary>
    ''' The "visit website" item is added only when a "www" address was found. The menu is cleared
    ''' first so that items do not pile up when scrolling restarts.
    ''' </summary>
    Private Sub Set_Scroll_Menu()
        If Visit_URL <> "" Then
            If ContxtMenu_Banner.MenuItems.Count > 0 Then ContxtMenu_Banner.MenuItems.Clear()
            Me.ContxtMenu_Banner.MenuItems.Add("Διακοπή Κύλισης", AddressOf Me.Control_BannerScroll)
            Me.ContxtMenu_Banner.MenuItems.Add("Επίσκεψη Δικτυακού Τόπου", AddressOf Me.Control_BannerScroll)
        Else
            If ContxtMenu_Banner.MenuItems.Count > 0 Then ContxtMenu_Banner.MenuItems.Clear()
            Me.ContxtMenu_Banner.MenuItems.Add("Διακοπή Κύλισης", AddressOf Me.Control_BannerScroll)
        End If
    End Sub

    Private Sub Scroll_News()

        Dim ThreadMessage As String

        Dim count As Int32
        Dim current As Int32
        Dim Str_Len As Int32

        '-- Copy running News string to local thread variable
        ThreadMessage = News_Str

        ' Waits for a running download, so the message copied above may be the text from before
        ' the download.
        If Not (th.ThreadState = Threading.ThreadState.Stopped) Then
            th.Join()
        End If

        Try
            If InStr(ThreadMessage, "www") > 0 Then
                If InStr(Mid(ThreadMessage, InStr(ThreadMessage, "www")), " ") > 0 Then
                    Visit_URL = Mid(Mid(ThreadMessage, InStr(ThreadMessage, "www")), 1, InStr(Mid(ThreadMessage, InStr(ThreadMessage, "www")), " ") - 1)
                Else
                    Visit_URL = Mid(ThreadMessage, InStr(ThreadMessage, "www"))
                End If
            Else
                Visit_URL = ""
            End If

            Me.Invoke(New MethodInvoker(AddressOf Set_Scroll_Menu))

            pLabel_Value = ""
            Set_ThreadSafe_Value()
            pLabel_Value = Space(127)
            Set_ThreadSafe_Value()
            ' The label is given the 127 spaces, so Str_Len is 127.
            Str_Len = pLabel_Value.Length

            ' Each step drops the label's first character and appends the next message character,
            ' so the text enters from the right every 110 ms. The loop never ends by itself,
            ' because current is reset below; the thread stops only when it is aborted or an
            ' exception is swallowed.
            For current = 1 To ThreadMessage.Length
                pLabel_Value = Mid(pLabel_Value, 2) & Mid(ThreadMessage, current, 1)
                Set_ThreadSafe_Value()
                System.Threading.Thread.Sleep(110)

                ' At the last character, Str_Len more steps of blanks push the text fully out of
                ' the label. Setting current to 0 makes the Next statement restart the message at
                ' character 1. A message of n characters therefore cycles in (n + 127) × 110 ms.
                If current = ThreadMessage.Length Then
                    current = 0
                    For count = 1 To Str_Len
                        pLabel_Value = Mid(pLabel_Value, 2) & " "
                        Set_ThreadSafe_Value()
                        System.Threading.Thread.Sleep(110)
                    Next
                End If
            Next

        Catch ex As Exception
        End Try

    End Sub

    Private Sub Control_BannerScroll(ByVal sender As Object, ByVal s As System.EventArgs)

        Try
            If sender.text = "Διακοπή Κύλισης" Then
                n_t.Abort()
                n_t.Join()
                pScroll_State = "Stopped"
                If Visit_URL <> "" Then
                    ContxtMenu_Banner.MenuItems.Clear()
                    Me.ContxtMenu_Banner.MenuItems.Add("Έναρξη Κύλισης", AddressOf Me.Control_BannerScroll)
                    Me.ContxtMenu_Banner.MenuItems.Add("Επίσκεψη Δικτυακού Τόπου", AddressOf Me.Control_BannerScroll)
                Else
                    ContxtMenu_Banner.MenuItems.Clear()
                    Me.ContxtMenu_Banner.MenuItems.Add("Έναρξη Κύλισης", AddressOf Me.Control_BannerScroll)
                End If
            ElseIf sender.text = "Έναρξη Κύλισης" Then
                pScroll_State = "Running"
                n_t = New Thread(AddressOf Scroll_News)
                n_t.Start()
                ContxtMenu_Banner.MenuItems.Clear()
                Me.ContxtMenu_Banner.MenuItems.Add("Διακοπή Κύλισης", AddressOf Me.Control_BannerScroll)
            Else
                System.Diagnostics.Process.Start("http://" & Visit_URL)
            End If

        Catch ex As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα ελέγχου κύλισης." & vbNewLine & "[" & ex.Message & "]")
        End Try
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Download_News_PerHour()
    End Sub

    Public Sub Download_News_PerHour()

        ' Stopping the timer keeps ticks from starting overlapping downloads; Start_Timer
        ' re-enables it when this download ends.
        Timer1.Stop()

        th = New Thread(AddressOf Get_Read_News)
        th.Start()

    End Sub

    Public Sub Get_Read_News()

        Dim current As Int32
        Dim myWebClient As System.Net.WebClient = New System.Net.WebClient

        Dim Updated_Doc As Xml.XmlDocument
        Dim Updated_nodes As Xml.XmlNodeList
        Dim NodeString As String = ""

        Try
            '-- Create Directory /1032 to store the news file
            If Not System.IO.Directory.Exists(Application.StartupPath & "\1032") Then
                MkDir(Application.StartupPath & "\1032")
            End If

            '-- Download file Company_News.xml to directory /1032
            myWebClient.CachePolicy = New System.Net.Cache.HttpRequestCachePolicy(System.Net.Cache.HttpRequestCacheLevel.NoCacheNoStore)
            ' The URL is Banner_Remote_Path, then Banner_Application_Folder, then a fixed file
            ' path. The no-cache policy makes each hourly fetch reach the server instead of a
            ' cached copy.
            myWebClient.DownloadFile(pRemotePath & "/" & pApplication_Folder & "/Prirovo_News/Company_News.xml", Application.StartupPath & "\1032\Company_News.xml")

            '-- Read Company_News.xml file
            Updated_Doc = New Xml.XmlDocument
            ' With no resolver, external references in the XML are not fetched while loading.
            Updated_Doc.XmlResolver = Nothing
            Updated_Doc.Load(Application.StartupPath & "\1032\Company_News.xml")

            '-- Assign values for exported News string
            Updated_nodes = Updated_Doc.SelectNodes("/update/infos")
            ' Only the first /update/infos node is read, and only when its name attribute contains
            ' "COMPANY NEWS". The text of its first child, with line breaks turned into two
            ' spaces, becomes the candidate news.
            If Not Updated_nodes(0).Attributes.GetNamedItem("name") Is Nothing AndAlso InStr(Updated_nodes(0).Attributes.GetNamedItem("name").Value, "COMPANY NEWS") > 0 Then
                Temp_News_Str = Updated_nodes(0).ChildNodes.Item(0).InnerText.Replace(ChrW(13) & ChrW(10), "  ")
            End If

            System.IO.File.Delete(Application.StartupPath & "\1032\Company_News.xml")

        Catch ex As Exception
            ' Failure text is used only when no news has been shown yet. A 404 is detected from
            ' the exception message. Otherwise the current news is kept, so it is not restarted.
            If News_Str = "" Then
                If InStr(ex.Message, "(404) Not Found") > 0 Then
                    Temp_News_Str = Now.Date & "   - Αδύνατη Ανάγνωση ενημερωτικού αρχείου με 'Νέα Εταιρείας' - "
                Else
                    Temp_News_Str = Now.Date & "   - Αδύνατη Σύνδεση με Διαδίκτυο για έλεγχο 'Νέα Εταιρείας' - "
                End If
            Else
                Temp_News_Str = News_Str
            End If
        End Try

        Try
            ' The scroll thread is replaced only when the text has changed; a new thread is needed
            ' so that Scroll_News copies the new News_Str.
            If News_Str <> Temp_News_Str Then
                If n_t.ThreadState = Threading.ThreadState.Running Or n_t.ThreadState = Threading.ThreadState.WaitSleepJoin Then
                    n_t.Abort()
                    n_t.Join()
                    n_t.Interrupt()
                    pScroll_State = "Stopped"
                End If
                News_Str = Temp_News_Str
                n_t = New Thread(AddressOf Scroll_News)
                n_t.Start()
                pScroll_State = "Running"
            End If

        Catch ex As Exception

        End Try

        Try
            ' BeginInvoke runs Start_Timer on the UI thread without making this download thread
            ' wait for it.
            Me.BeginInvoke(New MethodInvoker(AddressOf Start_Timer))
        Catch ex As Exception
        End Try

    End Sub

    Private Sub Start_Timer()
        Timer1.Start()
    End Sub

    Public Property Banner_Application_Folder() As String
        Get
            ' Both branches return the stored folder unchanged.
            If pApplication_Folder = "" Then
                Return ""
            Else
                Return pApplication_Folder
            End If
        End Get
        Set(ByVal Value As String)
            pApplication_Folder = Value
        End Set
    End Property

    ''' <summary>
    ''' Interval of the Windows Forms timer in milliseconds, which sets how often the news is
    ''' downloaded again.
    ''' </summary>
    Public Property Banner_Timer_Interval() As Int32
        Get
            Return Timer1.Interval
        End Get
        Set(ByVal Value As Int32)
            Timer1.Interval = Value
        End Set
    End Property

    Public Property Banner_Remote_Path() As String
        Get
            Return pRemotePath
        End Get
        Set(ByVal Value As String)
            pRemotePath = Value
        End Set
    End Property

#End Region


End Class
