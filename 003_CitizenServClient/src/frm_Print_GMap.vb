' Shows work requests that have coordinates as markers on a GMap.NET map, and lets the user
' filter, open, and print them. Load_Markers runs a SQL query, picks an icon for each row from its
' status and dates, and refills the "top" overlay. ubt_Search_Click builds the WHERE additions
' from the form's check boxes, date pickers and ID box, then calls Load_Markers. A marker click
' stores the current view in cView, opens the edit form for that WorkID and then searches again; a
' non-empty cView tells Load_Markers to keep the view instead of refitting it. Printing captures
' the map as an image first and draws it from the PrintPage handler.
Imports GMap.NET
Imports GMap.NET.WindowsForms
Imports GMap.NET.WindowsForms.Markers
Imports CitizenServ.Objects
Imports CitizenServ.DAL

Public Class frm_Print_GMap
    Dim point_Lat As String = ""
    Dim point_Lng As String = ""
    Dim Point As PointLatLng

    ''' <summary>
    ''' Set to False when the user leaves through the exit button.
    ''' </summary>
    Public Ret As Boolean
    Public Ret_Point As PointLatLng
    Public Def_Zoom As Integer

    ''' <summary>
    ''' Overlay that holds every marker shown; it is registered under the id "top", which
    ''' ZoomAndCenterMarkers uses to find it.
    ''' </summary>
    Dim toop As GMapOverlay
    Dim sectors As GMapOverlay

    Dim currentMarker As GMapMarker
    Dim Rectangle_Marker As customMarkerWithRect
    Dim pMarker As customMarker

    ''' <summary>
    ''' Base query; it keeps only rows whose latitude and longitude are both non-null and non-empty,
    ''' because Load_Markers builds a PointLatLng from both columns. Every filter is appended to it
    ''' as an " and ..." clause.
    ''' </summary>
    Dim Select_Statement As String = "select " & CitizenServ.Objects.WorkRequest.Select_Statement & _
    " where T1.WLongtitude is not Null and T1.WLongtitude <> '' and T1.WLatitude is not Null and T1.WLatitude <> '' "

    ''' <summary>
    ''' Shown as the help button's tooltip on load.
    ''' </summary>
    Dim Help_Text As String = "--- Βοήθεια ---" & vbCrLf & _
    "01. Με κρατημένο το αριστερό κουμπί στο ποντίκι, μετακινούμε τον χάρτη." & vbCrLf & _
    "02. Με την ρόδα του ποντικιού κάνουμε Zoom(-/+) στον χάρτη." & vbCrLf & _
    "03. Μπορούμε να επιλέξουμε ένα σημείο για να διαχειριστούμε το Αίτημα."


    Dim tp As New System.Windows.Forms.ToolTip
    ''' <summary>
    ''' Map snapshot taken in ubt_Print_Click and read later by PrintImageHandler.
    ''' </summary>
    Dim curImage As Image = Nothing
    ''' <summary>
    ''' Empty means the next Load_Markers refits the map to its markers. MainMap_OnMarkerClick fills
    ''' it with the current view so that the search run after editing keeps that view; Load_Markers
    ''' then empties it again.
    ''' </summary>
    Dim cView As RectLatLng

    Sub Init_Point(ByVal p As PointLatLng)
        Point = p
    End Sub

    Private Sub frm_Print_GMap_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frm_GMap_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The date filters start with no value.
        dt_DateIn_From.BindableValue = Nothing
        dt_DateIn_To.BindableValue = Nothing

        ubt_Help.ToolTipText = Help_Text
        ' Caches are on and the mode is ServerAndCache, so tiles already fetched come from the
        ' cache while new ones still come from the server.
        GMaps.Instance.UseRouteCache = True
        GMaps.Instance.UseGeocoderCache = True
        GMaps.Instance.UsePlacemarkCache = True
        'Set server mode
        GMaps.Instance.Mode = AccessMode.ServerAndCache

        'Set MapType = RoadMap(Χάρτης Δρόμων)
        Me.MainMap.MapType = MapType.GoogleMap

        ' The mouse-wheel zoom stays within levels 3 to 18.
        Me.MainMap.MaxZoom = 18
        Me.MainMap.MinZoom = 3

        'Set Language = Ελληνικά
        GMaps.Instance.Language = "el"

        ' The "sectors" overlay is created but never added to the map; only "top" is displayed.
        toop = New GMapOverlay(Me.MainMap, "top")
        sectors = New GMapOverlay(Me.MainMap, "sectors")
        Me.MainMap.Overlays.Add(toop)

        Me.MainMap.DragButton = Windows.Forms.MouseButtons.Left
        ' The first load uses the base query with no filters and no pEdit_Closed flag, so the map
        ' fits itself to all markers.
        Load_Markers(Select_Statement)
        Me.MainMap.ReloadMap()
    End Sub

    ''' <summary>
    ''' pTipos "" adds every row; "inTime" adds only status 3 or 4 rows marked green; "outOfDate"
    ''' adds only those marked red. pEdit_Closed True keeps the current view and empties cView
    ''' instead of refitting.
    ''' </summary>
    Private Sub Load_Markers(ByVal sSQL As String, Optional ByVal pTipos As String = "", Optional ByVal pEdit_Closed As Boolean = False)
        Dim t_Img As Image
        Dim ret_Value As Integer

        Dim Imported As New DataSet
        Try
            Imported = Globals.GetDataSet(sSQL)
            ' Old markers are removed before the rows are read, so a query that finds nothing
            ' leaves only the default marker below.
            Me.toop.Markers.Clear()
            If Imported.Tables.Count > 0 Then
                If Imported.Tables(0).Rows.Count > 0 Then
                    For i As Integer = 0 To Imported.Tables(0).Rows.Count - 1
                        ' Statuses 1, 2 and 5 get one fixed icon and show up only when no pTipos
                        ' filter is set. Statuses 3 and 4 get a white, green or red icon, with
                        ' ret_Value 0, 1 or 2 driving the filter.
                        If Imported.Tables(0).Rows(i).Item("WStatusID") = 1 Then
                            Me.pMarker = New customMarker(New PointLatLng(Imported.Tables(0).Rows(i).Item("WLatitude"), Imported.Tables(0).Rows(i).Item("WLongtitude")), My.Resources.white)
                            Me.pMarker.TooltipMode = MarkerTooltipMode.Never
                            ' The tooltip holds the entry date, but it stays hidden until
                            ' chk_Show_Tooltips switches the mode.
                            Me.pMarker.ToolTipText = Imported.Tables(0).Rows(i).Item("WDatein")
                            ' The WorkID in Tag is what MainMap_OnMarkerClick passes to the edit
                            ' form.
                            Me.pMarker.Tag = Imported.Tables(0).Rows(i).Item("WorkID")
                            Me.pMarker.Size = New Size(25, 25)
                            If pTipos = "" Then Me.toop.Markers.Add(Me.pMarker)
                        ElseIf Imported.Tables(0).Rows(i).Item("WStatusID") = 2 Then
                            Me.pMarker = New customMarker(New PointLatLng(Imported.Tables(0).Rows(i).Item("WLatitude"), Imported.Tables(0).Rows(i).Item("WLongtitude")), My.Resources.white_get)
                            Me.pMarker.TooltipMode = MarkerTooltipMode.Never
                            Me.pMarker.ToolTipText = Imported.Tables(0).Rows(i).Item("WDatein")
                            Me.pMarker.Tag = Imported.Tables(0).Rows(i).Item("WorkID")
                            Me.pMarker.Size = New Size(25, 25)
                            If pTipos = "" Then Me.toop.Markers.Add(Me.pMarker)
                        ElseIf Imported.Tables(0).Rows(i).Item("WStatusID") = 3 Then
                            t_Img = Nothing
                            ret_Value = 0
                            ' For status 3, the planned end date is compared with today. Example:
                            ' a planned end of yesterday gives red_process and ret_Value 2, so the
                            ' marker is added for "outOfDate" or "" and dropped for "inTime". No
                            ' planned date gives white and shows only without a filter.
                            If Imported.Tables(0).Rows(i).Item("WProjectEndDate") Is DBNull.Value Then
                                t_Img = My.Resources.white_process
                                ret_Value = 0
                            ElseIf Imported.Tables(0).Rows(i).Item("WProjectEndDate") >= Now.Date Then
                                t_Img = My.Resources.green_process
                                ret_Value = 1
                            Else
                                t_Img = My.Resources.red_process
                                ret_Value = 2
                            End If

                            Me.pMarker = New customMarker(New PointLatLng(Imported.Tables(0).Rows(i).Item("WLatitude"), Imported.Tables(0).Rows(i).Item("WLongtitude")), t_Img)
                            Me.pMarker.TooltipMode = MarkerTooltipMode.Never
                            Me.pMarker.ToolTipText = Imported.Tables(0).Rows(i).Item("WDatein")
                            Me.pMarker.Tag = Imported.Tables(0).Rows(i).Item("WorkID")
                            Me.pMarker.Size = New Size(25, 25)
                            If ret_Value = 2 Then
                                If pTipos = "outOfDate" Or pTipos = "" Then Me.toop.Markers.Add(Me.pMarker)
                            ElseIf ret_Value = 1 Then
                                If pTipos = "inTime" Or pTipos = "" Then Me.toop.Markers.Add(Me.pMarker)
                            ElseIf ret_Value = 0 And pTipos = "" Then
                                Me.toop.Markers.Add(Me.pMarker)

                            End If
                        ElseIf Imported.Tables(0).Rows(i).Item("WStatusID") = 4 Then
                            t_Img = Nothing
                            ret_Value = 0
                            ' For status 4, a missing actual or planned end date gives white.
                            ' Otherwise the marker is green when the work finished on or before
                            ' the planned date and red when it finished after it.
                            If Imported.Tables(0).Rows(i).Item("WActualEndDate") Is DBNull.Value Then
                                t_Img = My.Resources.white_compl
                                ret_Value = 0
                            ElseIf Imported.Tables(0).Rows(i).Item("WProjectEndDate") Is DBNull.Value Then
                                t_Img = My.Resources.white_compl
                                ret_Value = 0
                            ElseIf (Imported.Tables(0).Rows(i).Item("WProjectEndDate") >= Imported.Tables(0).Rows(i).Item("WActualEndDate")) Then
                                t_Img = My.Resources.green_compl
                                ret_Value = 1
                            Else
                                t_Img = My.Resources.red_compl
                                ret_Value = 2
                            End If

                            Me.pMarker = New customMarker(New PointLatLng(Imported.Tables(0).Rows(i).Item("WLatitude"), Imported.Tables(0).Rows(i).Item("WLongtitude")), t_Img)
                            Me.pMarker.TooltipMode = MarkerTooltipMode.Never
                            Me.pMarker.ToolTipText = Imported.Tables(0).Rows(i).Item("WDatein")
                            Me.pMarker.Tag = Imported.Tables(0).Rows(i).Item("WorkID")
                            Me.pMarker.Size = New Size(25, 25)
                            If ret_Value = 2 Then
                                If pTipos = "outOfDate" Or pTipos = "" Then Me.toop.Markers.Add(Me.pMarker)
                            ElseIf ret_Value = 1 Then
                                If pTipos = "inTime" Or pTipos = "" Then Me.toop.Markers.Add(Me.pMarker)
                            ElseIf ret_Value = 0 And pTipos = "" Then
                                Me.toop.Markers.Add(Me.pMarker)
                            End If
                        ElseIf Imported.Tables(0).Rows(i).Item("WStatusID") = 5 Then
                            Me.pMarker = New customMarker(New PointLatLng(Imported.Tables(0).Rows(i).Item("WLatitude"), Imported.Tables(0).Rows(i).Item("WLongtitude")), My.Resources.white_delete)
                            Me.pMarker.TooltipMode = MarkerTooltipMode.Never
                            Me.pMarker.ToolTipText = Imported.Tables(0).Rows(i).Item("WDatein")
                            Me.pMarker.Tag = Imported.Tables(0).Rows(i).Item("WorkID")
                            Me.pMarker.Size = New Size(25, 25)
                            If pTipos = "" Then Me.toop.Markers.Add(Me.pMarker)
                        End If
                    Next
                    ' ZoomAndCenterMarkers fits the view to every marker in "top". The extra step
                    ' out by one zoom level leaves a margin around the outermost markers.
                    If pEdit_Closed = False Then
                        Me.MainMap.ZoomAndCenterMarkers("top")
                        Me.MainMap.Zoom -= 1
                    Else
                        cView = New RectLatLng()
                    End If
                Else
                    ' With no rows, a plain marker goes at a fixed default position at zoom 6. It
                    ' has no Tag, so clicking it does nothing.
                    Me.MainMap.CurrentPosition = New GMap.NET.PointLatLng(38.0564935, 23.7558453)
                    Me.currentMarker = New GMapMarker(Me.MainMap.CurrentPosition)
                    Me.toop.Markers.Add(Me.currentMarker)
                    Me.MainMap.Zoom = 6
                End If
            Else
                Me.MainMap.CurrentPosition = New GMap.NET.PointLatLng(38.0564935, 23.7558453)
                Me.currentMarker = New GMapMarker(Me.MainMap.CurrentPosition)
                Me.toop.Markers.Add(Me.currentMarker)
                Me.MainMap.Zoom = 6
            End If
        Catch ex As Exception
            ' Any failure, such as a query error or a null or non-numeric coordinate, ends the
            ' load and shows the message. Markers added before the failure stay on the map.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub ubt_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ubt_Exit.Click
        Me.Ret = False
        Me.Close()
    End Sub

    Private Sub MainMap_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MainMap.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub MainMap_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MainMap.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
        End If
    End Sub

    Private Sub MainMap_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MainMap.MouseEnter
        ' Focus lets the mouse wheel and the Escape handler reach the map as soon as the pointer
        ' enters it.
        Me.MainMap.Focus()
        If Me.MainMap.Cursor = Windows.Forms.Cursors.Hand Then
            Me.MainMap.Cursor = Windows.Forms.Cursors.Default
        End If
    End Sub

    Private Sub MainMap_OnMarkerClick(ByVal item As GMap.NET.WindowsForms.GMapMarker) Handles MainMap.OnMarkerClick
        ' An empty ID array and CurrentIndex -1 give the edit form no list to step through, so it
        ' handles only this one request.
        Dim ssearch(-1) As Integer
        If item.Tag Is Nothing Then
            Exit Sub
        End If
        ' Saving the view makes the refresh search after the dialog pass pEdit_Closed True, so the
        ' map does not jump away from where the user was working.
        cView = Me.MainMap.CurrentViewArea
        Dim frmE As frm_EditWorkRequest
        Dim dlg_Ret As DialogResult
        Try
            frmE = New frm_EditWorkRequest
            frmE.Preload_Data()
            frmE.CurrentIndex = -1
            frmE.IDs = ssearch
            frmE.InitData(item.Tag)
            Me.Cursor = Windows.Forms.Cursors.Default
            dlg_Ret = frmE.ShowDialog(Me)
            ' The search runs whatever the dialog result, so edits such as a status change show up
            ' as a new icon or a filtered-out marker.
            ubt_Search_Click(Nothing, Nothing)

            ' Moves the mouse pointer to the clicked marker's position, offset by 5 and 95 pixels.
            Windows.Forms.Cursor.Position = New Point(item.LocalPosition.X + 5, item.LocalPosition.Y + 95)
        Catch ex As Exception
            Me.Cursor = Windows.Forms.Cursors.Default
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την αναζήτηση στην Βάση Δεδομένων." & vbNewLine & "[" & ex.Message & "]", "Διόρθωση...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Together with OnTileLoadStart, this shows a wait cursor while tiles download.
    ''' </summary>
    Private Sub MainMap_OnTileLoadComplete(ByVal loaderId As Integer) Handles MainMap.OnTileLoadComplete
        Me.Cursor = Windows.Forms.Cursors.Default
    End Sub

    Private Sub MainMap_OnTileLoadStart(ByVal loaderId As Integer) Handles MainMap.OnTileLoadStart
        Me.Cursor = Windows.Forms.Cursors.WaitCursor
    End Sub

    Private Sub ubt_Refresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ubt_Refresh.Click
        Me.MainMap.ReloadMap()
    End Sub

    Private Sub ubt_Print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ubt_Print.Click
        Dim p As New System.Drawing.Printing.PrintDocument
        ' The snapshot is taken before the confirmation prompt, so it shows the map exactly as it
        ' was when Print was pressed.
        Me.curImage = Me.MainMap.ToImage

        If MessageBox.Show("Θέλετε να συνεχίσετε με την εκτύπωση του χάρτη;", "Εκτύπωση...", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            ' The page orientation follows the map's shape: landscape when the control is wider
            ' than it is tall.
            p.DefaultPageSettings.Landscape = Me.MainMap.Width > Me.MainMap.Height
            AddHandler p.PrintPage, AddressOf PrintImageHandler
            p.Print()
        End If
    End Sub

    ''' <summary>
    ''' Prints a single page: a bold title at the top, the snapshot 25 units below it, and a footer
    ''' with the current date and time just under the image.
    ''' </summary>
    Private Sub PrintImageHandler(ByVal sender As Object, ByVal ppeArgs As System.Drawing.Printing.PrintPageEventArgs)
        Dim g As Graphics = ppeArgs.Graphics
        If Me.curImage Is Nothing Then Exit Sub

        'Define and use a new Font.
        If Me.curImage.Width > Me.curImage.Height Then
            ' The title's horizontal offset is the image width divided by 2.7 for wide images or
            ' by 4 for tall ones, which places the title roughly in the middle.
            g.DrawString("Γεωγραφική Προβολή Αιτημάτων", New Font("Tahoma", 12, FontStyle.Bold), Brushes.Black, Me.curImage.Width / 2.7, 0)
        Else

            g.DrawString("Γεωγραφική Προβολή Αιτημάτων", New Font("Tahoma", 12, FontStyle.Bold), Brushes.Black, Me.curImage.Width / 4, 0)
        End If
        g.DrawImage(Me.curImage, 0, 25, Me.curImage.Width, Me.curImage.Height)


        g.DrawString("Prirovo Α.Ε. - Γραφείο Εξυπηρέτησης Πολίτη - " & Now, New Font("Tahoma", 8, FontStyle.Regular), Brushes.Black, 0, Me.curImage.Height + 25)
    End Sub

    Private Sub chk_Show_Tooltips_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_Show_Tooltips.CheckedChanged
        If chk_Show_Tooltips.Checked = True Then
            ' Changes only the markers in the overlay now. Load_Markers creates each new marker
            ' with Never, so a later search shows no tooltips until the box is toggled again.
            For i As Integer = 0 To Me.toop.Markers.Count - 1
                Me.toop.Markers(i).TooltipMode = MarkerTooltipMode.Always
            Next
        Else
            For i As Integer = 0 To Me.toop.Markers.Count - 1
                Me.toop.Markers(i).TooltipMode = MarkerTooltipMode.Never
            Next
        End If
    End Sub

    Private Sub ubt_Search_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ubt_Search.Click
        Dim Check_String As String = ""
        Dim Complete_String As String = ""
        ' Each checked status adds one OR term inside a group that the first term opens. Example:
        ' Wait and Process give " and (T1.WStatusID = 1  or T1.WStatusID = 3 ", and the ")" is
        ' added below. If no box is checked, there is no status clause at all.
        If chk_Wait.Checked = True Then Check_String = " and (T1.WStatusID = 1 "
        If chk_Get.Checked = True Then
            If Check_String <> "" Then
                Check_String += " or T1.WStatusID = 2 "
            Else
                Check_String = " and (T1.WStatusID = 2 "
            End If
        End If
        If chk_Process.Checked = True Then
            If Check_String <> "" Then
                Check_String += " or T1.WStatusID = 3 "
            Else
                Check_String = " and (T1.WStatusID = 3 "
            End If
        End If
        If chk_Compl.Checked = True Then
            If Check_String <> "" Then
                Check_String += " or T1.WStatusID = 4 "
            Else
                Check_String = " and (T1.WStatusID = 4 "
            End If
        End If
        If chk_Decline.Checked = True Then
            If Check_String <> "" Then
                Check_String += " or T1.WStatusID = 5 "
            Else
                Check_String = " and (T1.WStatusID = 5 "
            End If
        End If

        Complete_String = Me.Select_Statement & IIf(Check_String = "", "", Check_String & ")")

        Check_String = ""
        ' The From date is inclusive. The To date becomes "before the next day", so requests
        ' entered at any time on the To date still match.
        If dt_DateIn_From.BindableValue IsNot DBNull.Value Then
            Check_String = " and T1.WDateIn >= '" & Format(dt_DateIn_From.BindableValue, "yyyy-MM-dd") & "'"
        End If
        If dt_DateIn_To.BindableValue IsNot DBNull.Value Then
            Check_String += " and T1.WDateIn < '" & Format(CDate(dt_DateIn_To.BindableValue).AddDays(1), "yyyy-MM-dd") & "'"
        End If

        '=====================================================================
        'Αναζήτηση με Α/Α Αιτήματος...
        '=====================================================================
        If (txt_AA.Text.Replace("A", "").Replace("Α", "") <> "") Then
            Dim AA_ID As Long
            Long.TryParse(txt_AA.Text.Replace("A", "").Replace("Α", ""), AA_ID)
            Check_String += " and T1.WorkID = " & AA_ID
            '------------------------------------------------------------------------------             
        End If

        Complete_String += Check_String
        ' inTime wins if both date-status boxes are checked. The third argument is True only right
        ' after a marker edit, when cView holds the saved view.
        If chk_inTime.Checked = True Then
            Load_Markers(Complete_String, "inTime", IIf(cView.IsEmpty, False, True))
        ElseIf chk_outOfDate.Checked = True Then
            Load_Markers(Complete_String, "outOfDate", IIf(cView.IsEmpty, False, True))
        Else
            Load_Markers(Complete_String, , IIf(cView.IsEmpty, False, True))
        End If
    End Sub

    Private Sub chk_All_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_All.CheckedChanged
        If chk_All.Checked = True Then
            ' Wait and Decline are checked or cleared only while enabled, because inTime and
            ' outOfDate disable them.
            If chk_Wait.Enabled = True Then chk_Wait.Checked = True
            chk_Get.Checked = True
            chk_Process.Checked = True
            chk_Compl.Checked = True
            If chk_Decline.Enabled = True Then chk_Decline.Checked = True
        Else
            If chk_Wait.Enabled = True Then chk_Wait.Checked = False
            chk_Get.Checked = False
            chk_Process.Checked = False
            chk_Compl.Checked = False
            If chk_Decline.Enabled = True Then chk_Decline.Checked = False
        End If

    End Sub

    ''' <summary>
    ''' Clearing both boxes also runs their CheckedChanged handlers, which re-enable Wait and
    ''' Decline.
    ''' </summary>
    Private Sub ubt_Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ubt_Clear.Click
        chk_inTime.Checked = False
        chk_outOfDate.Checked = False
    End Sub

    Private Sub chk_inTime_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_inTime.CheckedChanged
        If chk_inTime.Checked Then
            ' Wait and Decline are disabled because statuses 1 and 5 never pass the inTime or
            ' outOfDate filter in Load_Markers.
            chk_Wait.Enabled = False
            chk_Decline.Enabled = False
        Else
            chk_Wait.Enabled = True
            chk_Decline.Enabled = True
        End If
    End Sub

    Private Sub chk_outOfDate_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_outOfDate.CheckedChanged
        If chk_outOfDate.Checked Then
            chk_Wait.Enabled = False
            chk_Decline.Enabled = False
        Else
            chk_Wait.Enabled = True
            chk_Decline.Enabled = True
        End If
    End Sub

    Private Sub txt_AA_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt_AA.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Handled stops the Enter key from being processed further and runs the same search as
            ' the button.
            e.Handled = True
            ubt_Search_Click(Nothing, Nothing)
        End If
    End Sub


    Private Sub ubt_Help_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ubt_Help.Click
        API.ShowHelp("print_gmap")
    End Sub
End Class
