Imports GMap.NET
Imports GMap.NET.WindowsForms

''' <summary>
''' Picks the map point of an address (TorlafenSelectAddress_Zip_GoogleMap): it opens on the point
''' given to Init_Point at Def_Zoom, the map is dragged until the place is at its centre, where the
''' marker follows, and "Επιβεβαίωση Θέσης" returns it in Ret_Point with Ret set.
''' </summary>
Public Class frm_GMap

    Public Ret As Boolean
    Public Ret_Point As PointLatLng
    Public Def_Zoom As Integer
    Dim toop As GMapOverlay

    Sub Init_Point(ByVal p As PointLatLng)
        Ret_Point = p
    End Sub

    Private Sub frm_GMap_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MainMap.MapType = MapType.GoogleMap
        Me.MainMap.MaxZoom = 18
        Me.MainMap.MinZoom = 3
        Me.MainMap.DragButton = Windows.Forms.MouseButtons.Left
        toop = New GMapOverlay(Me.MainMap, "top")
        Me.MainMap.Overlays.Add(toop)
        Me.MainMap.CurrentPosition = Ret_Point
        Me.MainMap.Zoom = Def_Zoom
        Show_Point()
    End Sub

    Private Sub Show_Point()
        toop.Markers.Clear()
        toop.Markers.Add(New GMapMarker(Ret_Point))
        lbl_Point.Text = Ret_Point.Lat & " , " & Ret_Point.Lng
    End Sub

    Private Sub MainMap_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MainMap.MouseUp
        Ret_Point = Me.MainMap.CurrentPosition
        Show_Point()
    End Sub

    Private Sub ubt_Confirm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ubt_Confirm.Click
        Me.Ret = True
        Me.Close()
    End Sub

    Private Sub ubt_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ubt_Exit.Click
        Me.Ret = False
        Me.Close()
    End Sub

    Private Sub frm_GMap_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

End Class
