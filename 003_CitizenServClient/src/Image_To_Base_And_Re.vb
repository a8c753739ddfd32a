' A user control that attaches files to one database record, identified by a record id and its
' table name, either by storing the file bytes in the table named by FT_TableName or by storing
' only the file's path. Init must be called first: it records the owning record, enables saving
' only when a connection opens, and triggers the tab handler, which queries the record's rows into
' the shared DataSet ds and hands them to LoadFirst. LoadFirst draws one thumbnail box per row in
' Panel1 and binds the same table to the grid. Each box keeps its row index in TabIndex and its
' Pic_ID in Tag, which the double-click preview (I_Print) and the hover handler (PBox_Cl, which
' feeds deletion) read back. Deleting writes to the database and then reruns the tab handler to
' redraw. The load handler reads application defaults that decide which save and scanner buttons
' appear, and restores a per-user grid layout that Save_Gridex_Layout writes back.
Imports System.IO
Imports System.Data.SqlClient
Imports CitizenServ.DAL
Imports CitizenServ.DAL.Globals
Imports CitizenServ.DAL.Load_Data
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices.Marshal
Imports System.Runtime.InteropServices
Imports CitizenServ.Objects
Imports CitizenServ.BLL

''' <summary>
''' The host sets FT_TableName and calls Init before any load, save or delete can work.
''' </summary>
Public Class Image_To_Base_And_Re
    Inherits System.Windows.Forms.UserControl

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Name of the table that holds the stored files; the FT_TableName property reads an empty
    ''' value back as Nothing.
    ''' </summary>
    Dim Tb_Name As String = ""
    Dim bm As Bitmap    'θα κρατησει την εικονατου επιλεγηθηκε για print
    ''' <summary>
    ''' Text form of the Tag of the box the pointer last hovered; "-1" marks a box whose stored path
    ''' was missing.
    ''' </summary>
    Dim Pic_ID As String = ""
    ''' <summary>
    ''' Text of the last hovered box; for path-based rows it holds the description and path lines
    ''' that Open_FilePath parses.
    ''' </summary>
    Dim Box_Text As String = ""
    ''' <summary>
    ''' Rec_ID and Table_Of_Rec identify the owning record; every insert writes them and the tab
    ''' handler filters on them.
    ''' </summary>
    Dim Rec_ID As Integer
    Dim Table_Of_Rec As String
    Dim Descr As String
    Dim File_Type As String
    ''' <summary>
    ''' Rows of the current query; row order matches the TabIndex given to each thumbnail, so boxes
    ''' and rows must be rebuilt together.
    ''' </summary>
    Dim ds As DataSet
    ''' <summary>
    ''' True while LoadFirst runs, so tab changes raised during its DoEvents calls return without
    ''' starting a second reload.
    ''' </summary>
    Dim Is_Loading As Boolean = False

    Dim currentPosition As Integer = 0
    ''' <summary>
    ''' Row count of the last query, shown in the status bar.
    ''' </summary>
    Dim intMax As Integer = 0

    ''' <summary>
    ''' Temp file written for an image preview; pp_Closing deletes it when the preview window
    ''' closes.
    ''' </summary>
    Dim Prevw_File As String = ""
    ''' <summary>
    ''' Thumbnail box that currently carries the highlighted border.
    ''' </summary>
    Dim Prev_Sender As Object
    ''' <summary>
    ''' Set by the load handler when required application defaults are missing, for the host to
    ''' check.
    ''' </summary>
    Public Params_Error As Boolean
    ''' <summary>
    ''' Grid column under the pointer at the last mouse-up, hidden by Hide_Column.
    ''' </summary>
    Dim colDropDown As Janus.Windows.GridEX.GridEXColumn
    ''' <summary>
    ''' Column count and column collection captured on load; Save_Gridex_Layout compares against
    ''' them to decide whether the saved layout still fits.
    ''' </summary>
    Dim OLD_No_GrideExColumns As Integer
    Dim OLD_RootTable As Janus.Windows.GridEX.GridEXColumnCollection

    ''' <summary>
    ''' Scanner settings read from application defaults; Scanner_ProccessName is learned from the
    ''' first scanner process this control starts, so later clicks can reuse it.
    ''' </summary>
    Dim AppScanner_Path As String = ""
    Dim Temp_ScannerFile As String = ""
    Dim Scanner_ProccessName As String = ""

    ''' <summary>
    ''' An unset or empty name reads back as Nothing, and since VB compares Nothing equal to an
    ''' empty string, the tab handler's empty-name guard catches both.
    ''' </summary>
    Public Property FT_TableName() As String
        Get
            If Tb_Name <> "" Then
                Return Tb_Name
            Else
                Return Nothing
            End If
        End Get
        Set(ByVal value As String)
            Tb_Name = value
        End Set
    End Property

    'Γεμίζει το Control για την Αποθήκευση του αρχείου
    Public Sub Init(ByVal ID As Integer, ByVal Name As String, ByVal Descr As String, ByVal HasVal As Boolean)
        ' ID is the owning record's id and Name its table name; HasVal tells whether files already
        ' exist for it.
        Rec_ID = ID                                      'id εγγραφης
        Table_Of_Rec = Name                              'Ονομα Table της εγγραφης 
        Me.Descr = Descr                                 'Περιγραφή προς αποθήκευση
        'Ελεγχος εαν η βαση ειναι εν λειτουργεια
        Try
            ' Opening a connection works as a reachability test: bt_SaveDB is enabled only if it
            ' succeeds, and the tab handler refuses to query while that button is disabled.
            Dim conn As SqlConnection = GetNewConnection
            bt_SaveDB.Enabled = True
            conn.Close()                               'βασει αυτου θα ενεργοποιησω το buttonsave
            conn.Dispose()
        Catch ex As Exception
            StBar.Text = ex.Message
        End Try
        ' With existing files the tab handler is run directly; otherwise selecting tab 1 raises
        ' the change event itself when the index actually changes.
        If HasVal Then
            TabControl1_SelectedIndexChanged(TabControl1, Nothing)  'Θα φορτωσουν Ηδη Αρχεια των εγγραφων
        Else
            TabControl1.SelectedIndex = 1
        End If

    End Sub

    'Η διαδικασία θα αποθηκεσει το αρχείο και τα απαρετητα πεδία στην βαση
    Private Sub SaveToDB()
        ' Nothing is saved without a table name and an existing chosen file; the whole file is
        ' then read into memory and inserted as one binary value.
        If Tb_Name Is Nothing Or TextBox1.Text = "" Or Not File.Exists(TextBox1.Text) Then Exit Sub   'ΕΛΕΓΧΟΣ εαν υπαρχει brouse
        Dim conn As SqlConnection = GetNewConnection
        Me.Cursor = Cursors.WaitCursor
        Dim fs As New FileStream(TextBox1.Text, FileMode.Open)                                        'Διαβάζει τον Δυαδικό 
        Dim br As BinaryReader = New BinaryReader(fs)                                        'αριθμό Bytes του αρχείου 
        Dim binImage() As Byte = Nothing
        binImage = br.ReadBytes(fs.Length)
        Dim cmd As New SqlClient.SqlCommand

        Dim cmd_Text As String = ""
        Try

            ' The table name is joined into the text because SQL parameters cannot name a table;
            ' the values go through parameters, and DateIn comes from the server clock via
            ' getdate().
            cmd_Text = _
                "INSERT INTO " & Tb_Name & " (RecID,TableName,Descr,BinFile,DateIn,File_Type)" & _
                " VALUES (" & _
                "@RecID,@TableName,@Descr,@BinFile,getdate(),@File_Type)"
            cmd = New SqlClient.SqlCommand(cmd_Text, conn)

            cmd.Parameters.AddWithValue("@RecID", Rec_ID)
            cmd.Parameters.AddWithValue("@TableName", Table_Of_Rec)
            ' The saved description is whatever is in txt_Name, which bt_Find_Click and the
            ' scanner button prefill with Descr.
            cmd.Parameters.AddWithValue("@Descr", txt_Name.Text)
            cmd.Parameters.AddWithValue("@BinFile", binImage)
            ' File_Type is the upper-case extension without the dot, e.g. "JPG" for photo.jpg, set
            ' when the file was chosen; LoadFirst later picks the icon from it.
            cmd.Parameters.AddWithValue("@File_Type", File_Type)

            cmd.ExecuteNonQuery()
            StBar.Text = "Το αρχείο αποθηκεύτηκε επιτυχώς"
            txt_Name.Text = ""                                          'Καθαριζει το αρχείο και περιγραφη εφόσον αποθηκευτει
            imgSave.Image = Nothing
        Catch ex As Exception
            StBar.Text = "Αποτυχία αποθήκευσης αρχείου..."
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την αποθήκευση." & vbCrLf _
                            & "[" & ex.Message & "]", "Αποθήκευση...", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            'ΔΙΑΘΕΣΕΙΣ ΑΝΤΙΚΕΙΜΕΝΩΝ
            fs.Close()                           'Eλευθερωση μνημης
            br.Close()
            cmd.Dispose()
            Me.Cursor = Cursors.Default
            conn.Close()
            conn.Dispose()
        End Try

    End Sub

    Private Function Thumbnailabort() As Boolean

    End Function

    ''' <summary>
    ''' Double-click handler for a thumbnail: sender is the box, its TabIndex is the row index in ds
    ''' and its Name (PDF, DOC or IMG) chooses how the file is shown.
    ''' </summary>
    Private Sub I_Print(ByVal sender As Object, ByVal e As System.EventArgs)

        'Διαβάζει από την βάση το δυαδικό και το εμφανίζει
        Dim binImage() As Byte
        Dim Load_Arhive As String = ""
        ' Rows with no File_Path carry the file bytes in BinFile; rows with a path are read from
        ' disk at that path.
        If ds.Tables(0).Rows(sender.tabindex)("File_Path") Is DBNull.Value Then
            binImage = ds.Tables(0).Rows(sender.tabindex)("BinFile")            'warning μετατροπης απο System.Object σε System.Byte[]
        Else
            Dim fs As New FileStream(ds.Tables(0).Rows(sender.tabindex)("File_Path"), FileMode.Open)                              'Διαβάζει τον Δυαδικό 
            Dim br As BinaryReader = New BinaryReader(fs)                                        'αριθμό Bytes του αρχείου 
            binImage = br.ReadBytes(fs.Length)
            fs.Close()
            br.Close()
        End If
        Dim memorystr As MemoryStream

        ' For images the Bitmap built from this stream keeps using it, so the stream is left open
        ' while bm is in use for printing.
        memorystr = New MemoryStream(binImage)
        Try
            If sender.name = "PDF" Then                                                 'ΕΛΕΓΧΟΣ ΕΑΝ ΕΙΝΑΙ PDF... ΑΝΑΛΟΓΑ...            
                ' Files held in the database are written to the Windows temp folder and opened
                ' with their associated program; stored paths are opened in place.
                If ds.Tables(0).Rows(sender.tabindex)("File_Path") Is DBNull.Value Then
                    ' Each PDF preview from the database gets its own temp name, so an open
                    ' viewer does not block the next one.
                    Load_Arhive = WinTemp_Folder & "\PPP_777_" & System.Guid.NewGuid().ToString("N") & ".pdf"
                    Dim aFile As New FileStream(Load_Arhive, FileMode.Create, FileAccess.Write)
                    aFile.Write(binImage, 0, binImage.Length)
                    aFile.Close()
                    System.Diagnostics.Process.Start(Load_Arhive)
                    Files_To_Delete.Rows.Add(Load_Arhive)
                Else
                    Load_Arhive = ds.Tables(0).Rows(sender.tabindex)("File_Path")
                    ' A stored path is launched only if its extension matches the row's File_Type,
                    ' so a record pointing to another kind of file is not opened.
                    If Path_Matches_Type(Load_Arhive, ds.Tables(0).Rows(sender.tabindex)("File_Type")) Then
                        System.Diagnostics.Process.Start(Load_Arhive)
                    End If
                End If

            ElseIf sender.name = "DOC" Then
                If ds.Tables(0).Rows(sender.tabindex)("File_Path") Is DBNull.Value Then
                    ' Unlike PDFs, every DOC preview reuses one fixed temp name, so each preview
                    ' overwrites the previous copy.
                    Load_Arhive = WinTemp_Folder & "\PPP_777.doc"
                    Dim bFile As New FileStream(Load_Arhive, FileMode.Create, FileAccess.Write)
                    bFile.Write(binImage, 0, binImage.Length)
                    bFile.Close()
                    System.Diagnostics.Process.Start(Load_Arhive)
                    Files_To_Delete.Rows.Add(Load_Arhive)
                Else
                    Load_Arhive = ds.Tables(0).Rows(sender.tabindex)("File_Path")
                    If Path_Matches_Type(Load_Arhive, ds.Tables(0).Rows(sender.tabindex)("File_Type")) Then
                        System.Diagnostics.Process.Start(Load_Arhive)
                    End If
                End If
            Else
                Prevw_File = ""
                If ds.Tables(0).Rows(sender.tabindex)("File_Path") Is DBNull.Value Then
                    ' Image rows: the bytes are written to a temp file named with the stored type,
                    ' e.g. PPP_777.JPG, and also decoded into bm, which pd_PrintPage draws.
                    Load_Arhive = WinTemp_Folder & "\PPP_777." & ds.Tables(0).Rows(sender.tabindex)("File_Type")
                    Dim cFile As New FileStream(Load_Arhive, FileMode.Create, FileAccess.Write)
                    cFile.Write(binImage, 0, binImage.Length)
                    cFile.Close()
                    bm = New Bitmap(memorystr)
                    Prevw_File = Load_Arhive
                    pd.DocumentName = Load_Arhive
                    ' Orientation follows the bitmap: a 1600x1200 scan prints landscape, a
                    ' 1200x1600 one portrait, and a square image stays portrait.
                    pd.DefaultPageSettings.Landscape = If(bm.Width > bm.Height, True, False)
                    pp.Document = pd
                    pp.WindowState = FormWindowState.Maximized
                    pp.Refresh()
                    ' ShowDialog blocks until the preview closes; pp_Closing then deletes
                    ' Prevw_File.
                    pp.ShowDialog()
                Else
                    Load_Arhive = ds.Tables(0).Rows(sender.tabindex)("File_Path")
                    If Path_Matches_Type(Load_Arhive, ds.Tables(0).Rows(sender.tabindex)("File_Type")) Then
                        System.Diagnostics.Process.Start(Load_Arhive)
                    End If
                End If

            End If

        Catch ex As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την Προεπισκόπιση." & vbCrLf _
                            & "[" & ex.Message & "]", "Προεπισκόπιση...", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try


    End Sub

    ''' <summary>
    ''' Compares a path's extension with a stored File_Type ignoring case and the leading dot, e.g.
    ''' "D:\docs\scan.PDF" with "pdf" gives True; a missing or empty type always gives False.
    ''' </summary>
    Private Function Path_Matches_Type(ByVal filePath As String, ByVal fileType As Object) As Boolean
        If fileType Is Nothing OrElse fileType Is DBNull.Value OrElse CStr(fileType) = "" Then Return False
        Return String.Equals(System.IO.Path.GetExtension(filePath).TrimStart("."c), CStr(fileType), StringComparison.OrdinalIgnoreCase)
    End Function


    ''' <summary>
    ''' Rebuilds the thumbnail panel from ds.Tables(0), after clearing any previous boxes so they do
    ''' not stack, and binds the same table to the grid; ds must already be filled by the tab
    ''' handler.
    ''' </summary>
    Private Sub LoadFirst()

        Dim i As Integer = 0                               'Βασικές Μεταβλήτές
        Dim pic As Image = Nothing
        Dim binImage() As Byte
        Dim memorystr As MemoryStream = Nothing
        Dim Y As Integer = 0
        Dim p As Integer = 5
        Dim imgWidht As Integer = 120
        Dim imgHeight As Integer = 150
        Dim xPos As Integer = 5
        Dim yPos As Integer
        Const Left_Margin As Integer = 5
        Const Top_Margin As Integer = 5
        Dim tips As New ToolTip()
        Dim Tool_Tip_Text As String = ""
        Dim Has_Error As Boolean
        ' Αν το panell εχει προειγουμως foto  θα ακυρωθούν
        If Panel1.Controls.Count > 0 Then Panel1.Controls.Clear()
        ' Set before the loop so tab changes raised by DoEvents return at once; Finally clears it
        ' even when loading fails.
        Is_Loading = True

        Try
            For i = 0 To ds.Tables(0).Rows.Count - 1
                Has_Error = False
                If ds.Tables(0).Rows(i)("File_Path") Is DBNull.Value Then
                    binImage = ds.Tables(0).Rows(i)("BinFile")                   'warning μετατραπης απο system.object στο system.byte[]
                Else
                    ' A stored path that no longer exists marks only this row as an error instead
                    ' of failing the whole load.
                    If File.Exists(ds.Tables(0).Rows(i)("File_Path")) Then
                        Dim fs As New FileStream(ds.Tables(0).Rows(i)("File_Path"), FileMode.Open, FileAccess.Read)     'Διαβάζει τον Δυαδικό 
                        Dim br As BinaryReader = New BinaryReader(fs)                                   'αριθμό Bytes του αρχείου 
                        binImage = br.ReadBytes(fs.Length)
                        fs.Close()
                        br.Close()
                    Else
                        Has_Error = True
                    End If

                End If

                ' DoEvents keeps the window responsive while many rows load.
                Windows.Forms.Application.DoEvents()
                'Dynamic Δημιουργία PictureBox
                PBox = New PictureBox
                ' Icon choice: a missing file uses image list slot 2, PDF slot 0, DOC slot 1,
                ' anything else is decoded from its bytes; the box Name set here is what I_Print
                ' branches on.
                If Has_Error Then
                    pic = ImageList1.Images(2)
                    PBox.Name = "Error"
                Else
                    If ds.Tables(0).Rows(i)("File_Type") = "PDF" Then
                        pic = ImageList1.Images(0)
                        PBox.Name = "PDF"
                    ElseIf ds.Tables(0).Rows(i)("File_Type") = "DOC" Then
                        pic = ImageList1.Images(1)
                        PBox.Name = "DOC"
                    Else
                        memorystr = New MemoryStream(binImage)
                        pic = Image.FromStream(memorystr)
                        PBox.Name = "IMG"
                    End If
                End If
                'Διαχείριση ΟΡΙΖΟΝΤΙΑΣ μετατόπισης
                If Y > 4 Then           'ΟΡΙΖΟΝΤΙΑ ΜΕΤΑΤΟΠΙΣΗ
                    ' Reached on the sixth box of a row: boxes step 114 pixels right (x = 5, 119,
                    ' 233, 347, 461), then x returns to 5 and the top moves down 120, from 5 to
                    ' 125.
                    xPos = Left_Margin                  ' Livel Left
                    p = p + 120                      ' AUξανει το κατακορυφο βημα
                    Y = 0
                End If

                If Has_Error Then
                    With PBox
                        .BorderStyle = BorderStyle.None
                        .SizeMode = PictureBoxSizeMode.CenterImage
                        ' Tag -1 marks a box without a readable file; the delete handler refuses a
                        ' hovered Pic_ID of -1, and no double-click handler is attached to it.
                        .Tag = -1
                        ' The box text is the missing path, which also becomes its tooltip.
                        .Text = ds.Tables(0).Rows(i)("File_Path")
                        tips.SetToolTip(PBox, .Text)
                        .Left = xPos
                        .Top = p
                        .Width = 104
                        .Height = 104
                        ' The icon or image is fitted inside the 104x104 box keeping its
                        ' proportions.
                        .Image = CalculateThumbnailSize(pic, Me.PBox.Width, Me.PBox.Height)
                        AddHandler PBox.MouseHover, AddressOf PBox_Cl
                        Panel1.Controls.Add(PBox)
                        .TabIndex = i
                        xPos = xPos + 114
                    End With
                Else
                    With PBox
                        .BorderStyle = BorderStyle.None
                        .SizeMode = PictureBoxSizeMode.CenterImage
                        ' Tag carries the row's Pic_ID, which hovering copies into Pic_ID for
                        ' deletion.
                        .Tag = ds.Tables(0).Rows(i)("Pic_ID")

                        ' Only path-based rows get the folder context menu, and only their text
                        ' carries the path line that Open_FilePath cuts out.
                        If Not ds.Tables(0).Rows(i)("File_Path") Is DBNull.Value Then
                            Tool_Tip_Text = "Περιγραφή : " & ds.Tables(0).Rows(i)("Descr") & vbCrLf & "Διαδρομή : " & ds.Tables(0).Rows(i)("File_Path")
                            PBox.ContextMenu = ContextMenu1
                            tips.SetToolTip(PBox, Tool_Tip_Text)
                        Else
                            PBox.ContextMenu = Nothing
                            Tool_Tip_Text = "Περιγραφή : " & ds.Tables(0).Rows(i)("Descr")
                            tips.SetToolTip(PBox, Tool_Tip_Text)
                        End If

                        .Text = Tool_Tip_Text
                        .Left = xPos
                        .Top = p
                        .Width = 104
                        .Height = 104
                        .Image = CalculateThumbnailSize(pic, Me.PBox.Width, Me.PBox.Height)
                        AddHandler PBox.DoubleClick, AddressOf I_Print
                        AddHandler PBox.MouseHover, AddressOf PBox_Cl
                        Panel1.Controls.Add(PBox)
                        ' TabIndex holds the row index i so I_Print can find the row again.
                        .TabIndex = i
                        xPos = xPos + 114
                    End With
                End If
                Windows.Forms.Application.DoEvents()
                ' pic can be disposed here because the box shows the separate thumbnail made from
                ' it.
                pic.Dispose()
                Y = Y + 1

            Next

            ' The grid shows the same rows as the panel, or nothing when the query returned no
            ' table or no rows.
            If ds.Tables.Count > 0 Then
                If ds.Tables(0).Rows.Count > 0 Then
                    GridEX1.DataSource = ds.Tables(0)
                Else
                    GridEX1.DataSource = Nothing
                End If
            Else
                GridEX1.DataSource = Nothing
            End If

            If Not memorystr Is Nothing Then memorystr.Close()

        Catch ex As Exception
            ' Errors go back to the tab handler, which reports them in a message box.
            Throw (ex)
        Finally
            Is_Loading = False
        End Try

    End Sub

    ''' <summary>
    ''' Scales Img to fit MaxWidth x MaxHeight keeping its aspect ratio, letting the relatively
    ''' larger side fill its limit. Example: 300x60 into 104x104: 300/104 ≈ 2.88 beats 60/104 ≈
    ''' 0.58, so the ratio is 5, width becomes 104 and height CInt(104/5) = 21; 60x300 gives 21x104.
    ''' Smaller images are enlarged, e.g. 52x26 becomes 104x52. Equal ratios take the height branch.
    ''' Failures are written to the console and return Nothing.
    ''' </summary>
    Private Function CalculateThumbnailSize(ByRef Img As Image, _
                ByVal MaxWidth As Integer, ByVal MaxHeight As Integer) As Image

        Dim thumbnail As Image

        Try
            If Img Is Nothing Then Return Nothing
            Dim tnWidth, tnHeight As Integer 'Αυτό θα Αφορούν τις Συντεταγμένες
            Dim aspectRatio As Single
            'Έλεγχος των αναλογιών του Πλάτους , Ύψους
            If Img.Width / MaxWidth > Img.Height / MaxHeight Then    'εαν το πλάτος της εικόνας διαιρεθεί με τον αριθμό της δωσμένης τιμής είναι σχεδόν ίσος ή μεγαλύτερος απο το ύψος διαιρεμένο με το ίδιο
                'Υπολογισμός Aspect Ratio
                'Σε αυτήν την περίπτωση το εύρος είναι μεγαλύτερο απο το ύψος της εικόνας
                aspectRatio = CSng(Img.Width / Img.Height)
                'Σύμφωνα με το παράδειγμα μας το εύρος είναι 300 και το ύψος 60
                'Άρα το εύρος / ύψος = 5
                tnWidth = Img.Width / (Img.Width / MaxWidth)
                '(με την προυπόθεση οτι  υπάρχει αριθμός που κατα οποιο το εύρος 300 συγκράται με το συγκεκρημένο 32 που είναι η αντίστοιχη ποσο-μετρία-θα βρειτε δικό σας αν πειραματιστειτε πάνω 
                'στον επομενο τύπο τnWidth (CSng(tnWidth / aspectRatio)
                '(το ύψος δύο εικόνων αποτελουνται σταθερό αριθμό αντίστοιχο των αναλογιών μεγεθυμμώσεως ή σμικρήνσεως της μιας ως προς την άλλη εαν διαιρέσω το συγκεκριμένο εύρος της εικόνας με το αντιστοιχας αρχικο του υπάρχει αριθμός που οταν το διαιρέσω το ύψος της εικόνας 60 
                'θα εχει αποτελεσμα 12
                tnHeight = CInt(tnWidth / aspectRatio)
            Else
                aspectRatio = CSng(Img.Height / Img.Width)
                ' Img.Height / (Img.Height / MaxHeight) comes back to MaxHeight, up to rounding.
                tnHeight = Img.Height / (Img.Height / MaxHeight)
                tnWidth = CInt(tnHeight / aspectRatio)
            End If
            ' GetThumbnailImage makes a new image, so the caller may dispose Img afterwards.
            thumbnail = Img.GetThumbnailImage(tnWidth, tnHeight, Nothing, Nothing)
        Catch errTn As Exception
            Console.WriteLine(errTn.Message)
            Return Nothing
        End Try
        Return thumbnail
    End Function


    ''' <summary>
    ''' Central reload: skipped while LoadFirst runs, on tab index 2, with no table name, or when
    ''' the database was unreachable at Init; otherwise it replaces ds with the record's rows and
    ''' redraws.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        If Is_Loading Then Exit Sub
        StBar.Text = ""
        If TabControl1.SelectedIndex = 2 Or FT_TableName = "" Then Exit Sub
        ' ds is replaced before the reachability check, so a skipped query leaves it as an empty
        ' DataSet with no tables.
        If Not ds Is Nothing Then
            ds.Dispose()
            ds = Nothing
        End If
        ds = New DataSet
        If Not bt_SaveDB.Enabled Then Exit Sub
        Dim conn As SqlConnection = GetNewConnection
        Dim sql As String
        Dim adapt As SqlClient.SqlDataAdapter
        Try
            ' Rec_ID is an Integer, so concatenating it adds only digits; the owning table name
            ' goes through a parameter, with Nothing sent as an empty string.
            sql = "SELECT * FROM " & FT_TableName & " WHERE RecID=" & Rec_ID & " AND TableName=@TableName"
            adapt = New SqlClient.SqlDataAdapter(sql, conn)
            adapt.SelectCommand.Parameters.AddWithValue("@TableName", If(Table_Of_Rec, ""))
            adapt.Fill(ds)
            intMax = ds.Tables(0).Rows.Count
            Pic_ID = ""

            'Δεν βρεθηκε εγγραφή.
            If ds.Tables(0).Rows.Count = 0 Then
                ' With no rows the panel and grid are emptied and delete is disabled; the Finally
                ' block still runs after Exit Sub.
                StBar.Text = "Δεν υπάρχουν εγγραφές"
                conn.Dispose()
                conn.Close()
                Panel1.Controls.Clear()  'Καθαριζει το παραθυρο
                GridEX1.DataSource = Nothing
                bt_Delete.Enabled = False
                Exit Sub
            End If


            ' Only tab 1 shows the count hint; on both tabs LoadFirst refills the panel and the
            ' grid.
            If TabControl1.SelectedIndex = 1 Then
                StBar.Text = "Πλήθος εγγραφών :  " & intMax & "  |    Με διπλό κλίκ στο αρχείο, γίνεται Προεπισκόπηση και Εκτύπωση."
            ElseIf TabControl1.SelectedIndex = 0 Then
                StBar.Text = ""

            End If
            bt_Delete.Enabled = True

            LoadFirst()                                                      'Καλειται η αντιστοιχη calback

        Catch ex As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την ανάγνωση από την βάση." & vbCrLf _
                            & "[" & ex.Message & "]", "Ανάγνωση εγγραφών...", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            conn.Dispose()
            conn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Scales bm to fill the page. PageBounds is in hundredths of an inch, so /100 gives inches and
    ''' times printer dpi gives dots: hh is page width, ww page height. The smaller fit factor wins,
    ''' and dividing the bitmap's dpi by it makes DrawImage, which sizes by image resolution, print
    ''' it that large. Example: 850x1100 at 600 dpi gives 5100x6600 dots; a 2000x1000 bitmap gets
    ''' factors 2.55 and 6.6, so dpi ≈ 235 and width ≈ 8.5 inches.
    ''' </summary>
    Private Sub pd_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles pd.PrintPage

        Dim w, h As Single
        Dim hh, ww, nh, nw As Integer
        Try
            h = e.PageBounds.Width / 100.0
            w = e.PageBounds.Height / 100.0

            hh = h * e.PageSettings.PrinterResolution.X
            ww = w * e.PageSettings.PrinterResolution.Y

            Dim nwidthfactor As Double = hh / bm.Width
            Dim nHeightfactor As Double = ww / bm.Height
            Dim factor As Double
            If nwidthfactor > nHeightfactor Then
                factor = nHeightfactor
            Else
                factor = nwidthfactor
            End If

            bm.SetResolution(e.PageSettings.PrinterResolution.X / factor, e.PageSettings.PrinterResolution.Y / factor)
            e.Graphics.DrawImage(bm, 0, 0)

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Removes the temp image written for the preview once the preview dialog closes.
    ''' </summary>
    Private Sub pp_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles pp.Closing
        File.Delete(Prevw_File)

    End Sub

    ''' <summary>
    ''' Lets the user pick a file, prefills description and File_Type, and previews images in
    ''' imgSave; saving happens later from TextBox1 through bt_SaveDB or the path-save button.
    ''' </summary>
    Private Sub bt_Find_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Find.Click

        'Επιλέγει για αποθήκευση στην βάση αρχείο
        Dim this_Open As New OpenFileDialog
        Dim File_Name As String
        Try
            this_Open.Multiselect = False
            this_Open.RestoreDirectory = True
            this_Open.CheckFileExists = True
            this_Open.CheckPathExists = True
            this_Open.Filter = "Files(*.BMP;*.JPG;*.GIF;*.TIFF;*.TIF;*.PDF;*.DOC)" & _
               "|*.BMP;*.JPG;*.GIF;*.TIFF;*.TIF;*.PDF;*.DOC|All files (*.*)|*.*"

            ' TextBox1 may hold the default folder set on load or a previous file path; it becomes
            ' the dialog's starting folder.
            If TextBox1.Text <> "" Then this_Open.InitialDirectory = TextBox1.Text
            If this_Open.ShowDialog = Windows.Forms.DialogResult.OK Then
                File_Name = this_Open.FileName
                txt_Name.Text = Descr
                TextBox1.Text = File_Name
                ' File_Type example: "C:\x\photo.jpeg" gives "JPEG".
                File_Type = UCase(System.IO.Path.GetExtension(File_Name).Replace(".", ""))


                Dim fs As New FileStream(File_Name, FileMode.Open)                           'Διαβάζει τον Δυαδικό 
                Dim br As BinaryReader = New BinaryReader(fs)                                'αριθμό Bytes του αρχείου 
                Try
                ' PDF and DOC files get no preview; other types are decoded into imgSave and the
                ' scroll bars are sized from the image.
                If File_Name.ToLower().EndsWith("pdf") OrElse File_Name.ToLower().EndsWith("doc") Then           'ΕΛΕΓΧΟΣ ΕΑΝ ΕΙΝΑΙ PDF
                Else
                    imgSave.Image = System.Drawing.Image.FromStream(New MemoryStream(br.ReadBytes(CInt(fs.Length))))
                    imgSave.Refresh()
                    ' DisplayScrollBars must run before SetScrollBarValues, which reads the bars'
                    ' Visible state to extend each range.
                    DisplayScrollBars()
                    SetScrollBarValues()   'OK
                End If
                Finally
                ' Closing in Finally keeps the chosen file unlocked for the later save even when
                ' decoding fails.
                br.Close()     ' ΕΛΕΥΘΕΡΩΣΗ ΔΕΣΜΕΥΜΕΝΗΣ ΜΝΗΜΗΣ ΓΙΑ ΣΥΓΧΡΟΝΟ ΑΝΟΙΓΜΑ ΠΕΡΔΙΣΜΕΝΟ ΑΡΧΕΙΟ
                fs.Close()     ' ΕΛΕΥΘΕΡΩΣΗ ΔΕΣΜΕΥΜΕΝΗΣ ΜΝΗΜΗΣ ΓΙΑ ΣΥΓΧΡΟΝΟ ΑΝΟΙΓΜΑ ΠΕΡΔΙΣΜΕΝΟ ΑΡΧΕΙΟ
                End Try
            End If

        Catch ex As Exception
            MessageBox.Show("Αδύνατο άνοιγμα αρχείου." & vbCrLf _
                        & "[" & ex.Message & "]", "Σφάλμα ανάγνωσης...", _
                        MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' On failure the path and description are cleared so a half-chosen file is not saved.
            txt_Name.Text = ""

            TextBox1.Text = ""
        End Try
    End Sub

    ''' <summary>
    ''' A bar is shown only when the image is larger than the box along that axis, allowing for the
    ''' other bar's thickness; imgSave.Image must already be set.
    ''' </summary>
    Public Sub DisplayScrollBars()

        ' Evaluate if ScrollBars are needed and set them to active.
        If imgSave.Width > imgSave.Image.Width - VScrollBar2.Width Then
            HScrollBar2.Visible = False
        Else
            HScrollBar2.Visible = True
        End If
        If imgSave.Height > imgSave.Image.Height - HScrollBar2.Height Then
            VScrollBar2.Visible = False
        Else
            VScrollBar2.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Draws the part of the image starting at the scroll values straight onto the box surface;
    ''' drawing through CreateGraphics is not kept, so a later repaint of imgSave shows the image
    ''' from its own origin again.
    ''' </summary>
    Private Sub HandleScroll(ByVal sender As Object, ByVal se As System.Windows.Forms.ScrollEventArgs) Handles VScrollBar2.Scroll, HScrollBar2.Scroll

        Using canvas As Graphics = imgSave.CreateGraphics

        canvas.DrawImage(imgSave.Image, _
            New Rectangle(0, 0, imgSave.Right - VScrollBar2.Width, imgSave.Bottom - HScrollBar2.Height), _
            New Rectangle(HScrollBar2.Value, VScrollBar2.Value, _
            imgSave.Right - VScrollBar2.Width, imgSave.Bottom - HScrollBar2.Height), _
            GraphicsUnit.Pixel)
        End Using

        imgSave.Update()

    End Sub

    ''' <summary>
    ''' Example: an 800 px image in a 300 px wide box gives HScrollBar2.Maximum 500, plus a vertical
    ''' bar width of, say, 17 = 517; LargeChange CInt(51.7) = 52, SmallChange CInt(25.85) = 26;
    ''' Maximum becomes 569, so the highest value a user can reach, Maximum − LargeChange + 1, is
    ''' 518. The vertical bar is set up the same way.
    ''' </summary>
    Public Sub SetScrollBarValues()
        ' Establish dimensions and settings of ScrollBars.
        VScrollBar2.Minimum = 0
        HScrollBar2.Minimum = 0

        ' Set the maximum range of the HScrollBar track to the width of
        ' the image minus the width of the viewing area.
        If imgSave.Image.Size.Width - imgSave.ClientSize.Width > 0 Then
            HScrollBar2.Maximum = imgSave.Image.Size.Width - imgSave.ClientSize.Width
        End If

        ' If the VScrollBar is visible, adjust the maximum of the
        ' horizontal scroll bar to account for the width of the
        ' VScrollBar.
        If VScrollBar2.Visible Then
            HScrollBar2.Maximum += VScrollBar2.Width

        End If

        ' Set the LargeChange property to 10% of the Maximum.
        HScrollBar2.LargeChange = CInt(HScrollBar2.Maximum / 10)
        HScrollBar2.SmallChange = CInt(HScrollBar2.Maximum / 20)

        ' Adjust the Maximum value to make the raw Maximum value
        ' attainable by user interaction.
        HScrollBar2.Maximum += HScrollBar2.LargeChange

        ' Set the maximum range of the VScrollBar track to the height of
        ' the image minus the height of the viewing area.
        If imgSave.Image.Size.Height - imgSave.ClientSize.Height > 0 Then
            VScrollBar2.Maximum = imgSave.Image.Size.Height - imgSave.ClientSize.Height
        End If

        ' If the HScrollBar is visible, adjust the maximum of the
        ' horizontal scroll bar to account for the height of the
        ' HScrollBar.
        If HScrollBar2.Visible Then
            VScrollBar2.Maximum += HScrollBar2.Height

        End If

        ' Set the LargeChange property to 10 percent of the Maximum.
        VScrollBar2.LargeChange = CInt(VScrollBar2.Maximum / 10)
        VScrollBar2.SmallChange = CInt(VScrollBar2.Maximum / 20)

        ' Set the Maximum value to make the raw Maximum value
        ' attainable by user interaction.
        VScrollBar2.Maximum += VScrollBar2.LargeChange
    End Sub

    Private Sub bt_Print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        I_Print(Nothing, Nothing)

    End Sub

    ''' <summary>
    ''' A disabled Find button means the scanner button has pointed TextBox1 at the scanner's temp
    ''' file; the controls are unlocked, File_Type is taken from that file and the scan is previewed
    ''' before saving.
    ''' </summary>
    Private Sub bt_SaveDB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_SaveDB.Click


        If Not bt_Find.Enabled Then
            bt_Find.Enabled = True
            TextBox1.Enabled = True
            txt_Name.Enabled = True
            ubt_Scanner_App.Enabled = True
            File_Type = UCase(System.IO.Path.GetExtension(TextBox1.Text).Replace(".", ""))


            Dim fs As New FileStream(TextBox1.Text, FileMode.Open)                           'Διαβάζει τον Δυαδικό 
            Dim br As BinaryReader = New BinaryReader(fs)                                'αριθμό Bytes του αρχείου 
            Try
            If TextBox1.Text.ToLower().EndsWith("pdf") OrElse TextBox1.Text.ToLower().EndsWith("doc") Then           'ΕΛΕΓΧΟΣ ΕΑΝ ΕΙΝΑΙ PDF
            Else
                imgSave.Image = System.Drawing.Image.FromStream(New MemoryStream(br.ReadBytes(CInt(fs.Length))))
                imgSave.Refresh()
                DisplayScrollBars()
                SetScrollBarValues()   'OK
            End If
            Catch ex As Exception
                MessageBox.Show("Αδύνατο άνοιγμα αρχείου." & vbCrLf _
                            & "[" & ex.Message & "]", "Σφάλμα ανάγνωσης...", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' If the scanned file cannot be decoded the save is skipped; Finally still closes
                ' the reader and stream.
                Exit Sub
            Finally
            br.Close()     ' ΕΛΕΥΘΕΡΩΣΗ ΔΕΣΜΕΥΜΕΝΗΣ ΜΝΗΜΗΣ ΓΙΑ ΣΥΓΧΡΟΝΟ ΑΝΟΙΓΜΑ ΠΕΡΔΙΣΜΕΝΟ ΑΡΧΕΙΟ
            fs.Close()     ' ΕΛΕΥΘΕΡΩΣΗ ΔΕΣΜΕΥΜΕΝΗΣ ΜΝΗΜΗΣ ΓΙΑ ΣΥΓΧΡΟΝΟ ΑΝΟΙΓΜΑ ΠΕΡΔΙΣΜΕΝΟ ΑΡΧΕΙΟ
            End Try

        End If


        ' SaveToDB runs for both the normal and the scanner route and checks the table name and
        ' file itself.
        SaveToDB()

    End Sub

    ''' <summary>
    ''' Shared by two buttons, told apart by sender name: the grid's delete button removes the
    ''' current grid row's Pic_ID, the other removes the thumbnail last hovered, as recorded by
    ''' PBox_Cl.
    ''' </summary>
    Private Sub bt_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Delete.Click, ubt_Del_GridEx.Click

        Dim conn As SqlConnection = GetNewConnection
        Dim cmd As New SqlClient.SqlCommand

        Try
            If sender.name = "ubt_Del_GridEx" Then

                ' No current grid row means there is nothing to delete.
                If GridEX1.GetRow Is Nothing Then Exit Sub

                If MessageBox.Show("Το αρχείο '" & GridEX1.GetRow.Cells("Descr").Text & "' θα διαγραφεί. Είστε σίγουροι;", "Επιβεβαίωση διαγραφής...", _
                                    MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then
                    cmd.Connection = conn
                    cmd.CommandText = "Delete " & FT_TableName & " where Pic_ID=@Pic_ID"
                    cmd.Parameters.AddWithValue("@Pic_ID", GridEX1.GetRow.Cells("Pic_ID").Text)
                    cmd.ExecuteNonQuery()

                    ' After the delete the tab handler requeries and redraws both the panel and
                    ' the grid.
                    TabControl1_SelectedIndexChanged(TabControl1, Nothing)                       'Καλειται η SaveToDB που επαναφορτώνει την εικόνα 
                End If

            Else

                ' The empty check must come first: comparing an empty string with -1 makes VB
                ' convert it to a number, which throws.
                If Pic_ID = "" Then Exit Sub

                ' "-1" is the Tag of a box whose file path was missing.
                If Pic_ID = -1 Then Exit Sub                                                  'ΑΝ ΔΕΝ ΥΠΑΡΧΕΙ ΕΓΓΡΑΦΗ

                ' Prev_Sender is the highlighted box, whose text names the file in the prompt.
                If MessageBox.Show("Το αρχείο '" & Prev_Sender.text & "' θα διαγραφεί. Είστε σίγουροι;", "Επιβεβαίωση διαγραφής...", _
                                   MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then
                    cmd.Connection = conn
                    cmd.CommandText = "Delete " & FT_TableName & " where Pic_ID=@Pic_ID"
                    cmd.Parameters.AddWithValue("@Pic_ID", Pic_ID)
                    cmd.ExecuteNonQuery()

                    TabControl1_SelectedIndexChanged(TabControl1, Nothing)                       'Καλειται η SaveToDB που επαναφορτώνει την εικόνα 
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την διαγραφή του αρχείου." & vbCrLf _
                        & "[" & ex.Message & "]", "Διαγραφή Αρχείου...", _
                        MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmd.Dispose()
            conn.Dispose()
            conn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Hover handler for every box: moves the border highlight to the hovered box and records its
    ''' Tag and text in Pic_ID and Box_Text for deletion and Open_FilePath; hovering the same box
    ''' again changes nothing.
    ''' </summary>
    Private Sub PBox_Cl(ByVal sender As Object, ByVal e As System.EventArgs)

        'Οταν περνα ο δεικτης πανω απο το συγκεκριμένο picture τότε αλλαζει το περιγραμμα

        If Not Prev_Sender Is Nothing AndAlso Panel1.Controls.Count > 1 AndAlso sender.tag <> Prev_Sender.tag Then Prev_Sender.BorderStyle = BorderStyle.None
        ' The Tag is stored as text, so an error box gives "-1".
        Pic_ID = sender.tag                                   'Παιρνω το id του picture πανω στο οποιο πατησα
        Box_Text = sender.text                                ' Και το κειμενο 
        If Not Prev_Sender Is Nothing Then
            If Prev_Sender.tag = sender.tag Then      'ΕΑΝ ΕΙΝΑΙ ΩΣ ΜΕΣΑ - οΤΑΝ ΚΑΝΩ ΑΝΑΦΟΡΑ ΣΤΟ ΙΔΙΟ PICTURE
                Exit Sub                              'ΔΕΝ ΚΑΝΕΙ REFRESH-
            End If
        End If
        sender.BorderStyle = BorderStyle.FixedSingle
        Prev_Sender = sender

    End Sub


    ''' <summary>
    ''' Path mode: inserts a row with File_Path instead of BinFile, so the file stays on disk and
    ''' LoadFirst, I_Print and the grid formatting read it from that path later; Dir returns an
    ''' empty string when the path matches no file.
    ''' </summary>
    Private Sub ubt_SaveFilePathDB_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ubt_SaveFilePathDB.Click

        If Tb_Name Is Nothing Or TextBox1.Text = "" Or Dir(TextBox1.Text) = "" Then Exit Sub
        Dim conn As SqlConnection = GetNewConnection
        Me.Cursor = Cursors.WaitCursor
        Dim cmd As New SqlClient.SqlCommand

        Dim cmd_Text As String = ""
        Try

            cmd_Text = _
                "INSERT INTO " & Tb_Name & " (RecID, TableName, Descr, DateIn, File_Type, File_Path)" & _
                " VALUES (" & _
                "@RecID, @TableName, @Descr, getdate(), @File_Type, @File_Path)"

            cmd = New SqlClient.SqlCommand(cmd_Text, conn)

            cmd.Parameters.AddWithValue("@RecID", Rec_ID)
            cmd.Parameters.AddWithValue("@TableName", Table_Of_Rec)
            cmd.Parameters.AddWithValue("@Descr", txt_Name.Text)

            cmd.Parameters.AddWithValue("@File_Type", File_Type)
            ' The path is stored exactly as typed; moving the file later makes LoadFirst show an
            ' error box and the grid mark the cell red.
            cmd.Parameters.AddWithValue("@File_Path", TextBox1.Text)

            cmd.ExecuteNonQuery()
            StBar.Text = "Το αρχείο αποθηκεύτηκε επιτυχώς"
            txt_Name.Text = ""                                          'Καθαριζει το αρχείο και περιγραφη εφόσον αποθηκευτει
            imgSave.Image = Nothing
        Catch ex As Exception
            StBar.Text = "Αποτυχία αποθήκευσης αρχείου..."
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την αποθήκευση." & vbCrLf _
                            & "[" & ex.Message & "]", "Αποθήκευση...", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            'ΔΙΑΘΕΣΕΙΣ ΑΝΤΙΚΕΙΜΕΝΩΝ
            cmd.Dispose()
            Me.Cursor = Cursors.Default
            conn.Close()
            conn.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Context menu action for path-based boxes: InStr finds the 1-based position of the path label
    ''' that LoadFirst wrote, and adding 11, that label's length, makes Mid start at the path
    ''' itself; GetDirectoryName then turns e.g. D:\f\a.pdf into D:\f, which Explorer opens if it
    ''' exists.
    ''' </summary>
    Private Sub Open_FilePath(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim folder_Path As String = ""
        folder_Path = Mid(Box_Text, InStr(Box_Text, "Διαδρομή : ") + 11)
        folder_Path = System.IO.Path.GetDirectoryName(folder_Path)

        If Directory.Exists(folder_Path) Then
            ' The folder is quoted so a path with spaces reaches Explorer as one argument.
            System.Diagnostics.Process.Start("explorer.exe", """" & folder_Path & """")
        End If
    End Sub

    ''' <summary>
    ''' Captures the grid's designed columns, restores the user's saved grid layout, orders the tabs
    ''' and reads the application defaults that choose between byte-saving and path-saving.
    ''' </summary>
    Private Sub Image_To_Base_And_Re_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim aa As Integer                                  'Γεμιζει με τις default τιμες
        Dim Defval As New DefaultValueCollection
        Dim Def_Path As String = ""
        'Gridex για την αποθηκευση των καταεναθσεων 
        OLD_No_GrideExColumns = GridEX1.Tables(0).Columns.Count
        OLD_RootTable = GridEX1.RootTable.Columns

        ' Layout file path: StartupPath\1032\<UserName>_SaveDigitalFiles.gxl; a file that fails to
        ' load is ignored and the designed layout stays.
        If Dir(Windows.Forms.Application.StartupPath & "\1032\" & CitizenServ.DAL.Globals.UserName & "_SaveDigitalFiles.gxl") <> "" Then
            Dim stream1 As Stream = File.OpenRead(Windows.Forms.Application.StartupPath & "\1032\" & CitizenServ.DAL.Globals.UserName & "_SaveDigitalFiles.gxl")
            Try
                GridEX1.LoadLayoutFile(stream1)
            Catch ex As Exception
            Finally
                stream1.Close()
            End Try

            ' When the saved layout hides the first column while still offering it in the field
            ' chooser, every such hidden column is taken out of the field chooser.
            If Not GridEX1.RootTable.Columns(0).Visible AndAlso GridEX1.RootTable.Columns(0).ShowInFieldChooser Then

                For aa = 0 To GridEX1.RootTable.Columns.Count - 1
                    If Not GridEX1.RootTable.Columns(aa).Visible AndAlso GridEX1.RootTable.Columns(aa).ShowInFieldChooser Then
                        GridEX1.RootTable.Columns(aa).ShowInFieldChooser = False
                    End If
                Next

            End If
        End If

        '*************************************************

        TabControl1.TabPages.Clear()
        ' Tab order fixes the indexes: TabPage3 is 0, TabPage2 is 1 and TabPage1 is 2; the tab
        ' handler skips index 2 and shows the count hint on index 1.
        TabControl1.TabPages.Add(TabPage3)
        TabControl1.TabPages.Add(TabPage2)
        TabControl1.TabPages.Add(TabPage1)

        ' One context menu is shared by all path-based boxes; its handler works on Box_Text of the
        ' last hovered box.
        ContextMenu1.MenuItems.Add("Άνοιγμα διαδρομής αρχείου", AddressOf Open_FilePath)

        Try
            Defval = LoadAllDefaultValueFromDb("", App_ID, "File_Save", "", -1) 'Αρχική Default Τιμη  default value για να αποφασίσει εαν θα εμφανίσει το κουμπι για σωσει κατευθείαν σε Βάση ή

            ' The first FilePath_Default value prefills TextBox1 and is also the folder for the
            ' scanner temp file.
            Def_Path = LoadAllDefaultValueFromDb("", App_ID, "FilePath_Default", "", -1)(0).DefValue
            Me.TextBox1.Text = Def_Path

            ' A true File_Save default selects byte storage with bt_SaveDB and reads the scanner
            ' settings; otherwise only the path-save button is shown.
            If Defval(0).DefValue = True Then
                Me.ubt_SaveFilePathDB.Visible = False
                Me.bt_SaveDB.Visible = True

                Defval = LoadAllDefaultValueFromDb("", App_ID, "Temp_ScannerFile", "", -1)
                If Defval.Count = 1 Then

                    ' Joins folder and file name with exactly one backslash, e.g. "D:\Scans" or
                    ' "D:\Scans\" with "scan.jpg" both give "D:\Scans\scan.jpg".
                    Temp_ScannerFile = IIf(TextBox1.Text.EndsWith("\"), TextBox1.Text & Defval(0).DefValue, TextBox1.Text & "\" & Defval(0).DefValue)

                    'Check Scanner Path 
                    Defval = LoadAllDefaultValueFromDb("", App_ID, "AppScanner_Path", "", -1)
                    ' The scanner button appears only when exactly one scanner path default
                    ' exists, and only after exactly one temp file name was found.
                    If Defval.Count = 1 Then
                        AppScanner_Path = Defval(0).DefValue
                        Me.ubt_Scanner_App.Visible = True

                    End If
                End If
            Else
                Me.ubt_SaveFilePathDB.Visible = True     'Δινω την διαδροιμή του File σε FilePath
                Me.bt_SaveDB.Visible = False
            End If

        Catch ex As Exception

            ' A missing default shows up as an index error from the (0) lookups; the user is told
            ' to check the settings and Params_Error is raised for the host, while other errors
            ' are ignored here.
            If InStr(ex.Message, "Index was out of range") > 0 Then
                MessageBox.Show("Παρακαλώ ελέγξτε τις ρυθμίσεις για τα Ηλεκτρονικά Αρχεία." & vbCrLf & "(Μενού : Εργαλεία --> Ρυθμίσεις Εφαρμογής --> Παράμετροι --> Εφαρμογής)", "Διάβασμα Παραμέτρων...", _
                        MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Params_Error = True

            End If

        End Try

    End Sub

    ''' <summary>
    ''' Runs per grid row: a stored path that no longer exists gets a bold black-on-red cell and a
    ''' status warning; rows stored as bytes have an empty path and are left alone.
    ''' </summary>
    Private Sub GridEX1_FormattingRow(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles GridEX1.FormattingRow

        'Εαν δεν υπαρχει το File... δεν μπορει να διαβαστεί 
        'σημειωνουμε την Εγγραφή ως λαθος με στο path κοκκινο
        If e.Row.Cells("File_Path").Text <> "" Then
            If Not IO.File.Exists(e.Row.Cells("File_Path").Text) Then
                Dim FormatStyle As New Janus.Windows.GridEX.GridEXFormatStyle()
                FormatStyle.FontBold = Janus.Windows.GridEX.TriState.True
                FormatStyle.ForeColor = Color.Black
                FormatStyle.BackColor = Color.Red
                e.Row.Cells("File_Path").FormatStyle = FormatStyle
                StBar.Text = "Υπάρχουν Αρχεία με μη έγκυρη διαδρομή"
            End If
        End If

    End Sub

    ''' <summary>
    ''' Hides the column recorded by GridEX1_MouseUp.
    ''' </summary>
    Private Sub Hide_Column(ByVal sender As System.Object, ByVal s As System.EventArgs)

        colDropDown.Visible = False
    End Sub

    Private Sub GridEX1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GridEX1.MouseUp
        colDropDown = GridEX1.ColumnFromPoint(e.X, e.Y)
    End Sub

    ''' <summary>
    ''' Saves the user's grid layout only when the columns still match those captured on load, by
    ''' count and by DataMember position by position; any difference deletes the layout file so the
    ''' next load starts from the designed columns. All errors are ignored.
    ''' </summary>
    Public Sub Save_Gridex_Layout()
        Dim aa As Integer
        Dim Has_Changes As Boolean                 'Απλός έλεγχος για να διαπιστώσει αν η στήλη που προσθέτηθηκε 
        Try
            If GridEX1.RootTable.Columns.Count = OLD_RootTable.Count Then
                For aa = 0 To OLD_RootTable.Count - 1
                    If GridEX1.RootTable.Columns(aa).DataMember <> OLD_RootTable(aa).DataMember Then
                        Has_Changes = True
                    End If
                Next

                If Has_Changes Then
                    File.Delete(Windows.Forms.Application.StartupPath & "\1032\" & CitizenServ.DAL.Globals.UserName & "_SaveDigitalFiles.gxl")
                Else
                    Dim aStream As Stream = File.Create(Windows.Forms.Application.StartupPath _
                    & "\1032\" & CitizenServ.DAL.Globals.UserName & "_SaveDigitalFiles.gxl")
                    GridEX1.SaveLayoutFile(aStream)
                    aStream.Flush() 'cleaning the contents of the buffer
                    aStream.Close()
                End If

            Else
                File.Delete(Windows.Forms.Application.StartupPath & "\1032\" & CitizenServ.DAL.Globals.UserName & "_SaveDigitalFiles.gxl")
            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Windows API call used to raise the already running scanner window.
    ''' </summary>
    Private Declare Function BringWindowToTop Lib "user32" (ByVal hwnd As IntPtr) As Boolean

    ''' <summary>
    ''' Starts the scanner program, or raises it if exactly one process with the remembered name
    ''' runs, then points TextBox1 at the scanner temp file and locks the file inputs;
    ''' bt_SaveDB_Click unlocks them when saving.
    ''' </summary>
    Private Sub ubt_Scanner_App_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ubt_Scanner_App.Click
        Dim processengine As New System.Diagnostics.Process
        Dim Is_Running As Boolean = False

        Try
            If Scanner_ProccessName <> "" Then
                ' Scanner_ProccessName is empty until this control has started the scanner once,
                ' so the first click always starts a new process.
                If System.Diagnostics.Process.GetProcessesByName(Scanner_ProccessName).Length = 1 Then
                    processengine = System.Diagnostics.Process.GetProcessesByName(Scanner_ProccessName)(0)
                    BringWindowToTop(processengine.MainWindowHandle)
                    Is_Running = True
                End If

            End If

            'Εαν προυπάρχει ... κανε το foucus με API

            If Not Is_Running Then
            processengine = Process.Start(AppScanner_Path)
            Scanner_ProccessName = processengine.ProcessName
            End If
            ' Nothing here waits for the scanner; the file at Temp_ScannerFile is read only when
            ' save is clicked.
            TextBox1.Text = Temp_ScannerFile
            txt_Name.Text = Descr
            bt_Find.Enabled = False
            TextBox1.Enabled = False
            txt_Name.Enabled = False
            ubt_Scanner_App.Enabled = False
        Catch ex As Exception
            MessageBox.Show("Αδύνατη εκτέλεση εφαρμογής Scanner." & vbCrLf & vbCrLf _
                 & "[" & ex.Message & "]", "Εκκίνηση εφαρμογής Scanner...", _
                 MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

End Class
