' Defines two GMap.NET markers that draw a caller-supplied image at a map point, one plain and one
' outlined by a red rectangle.
Imports GMap.NET
Imports GMap.NET.WindowsForms
Class customMarker
    Inherits GMapMarker
    Dim img As System.Drawing.Image

    Public Sub New(ByVal p As PointLatLng, Optional ByVal pPath As System.Drawing.Image = Nothing)
        MyBase.New(p)
        img = pPath
    End Sub

    Public Overrides Sub OnRender(ByVal g As System.Drawing.Graphics)
        ' Offsets the image 15 pixels left and 30 up, so with LocalPosition (100, 200) its
        ' top-left lands at (85, 170); the constructor's image must be set, since its size is read
        ' here.
        g.DrawImageUnscaledAndClipped(img, New System.Drawing.Rectangle(LocalPosition.X - 15, LocalPosition.Y - 30, img.Width, img.Height))
    End Sub
End Class

Class customMarkerWithRect
    Inherits GMapMarker
    Dim img As Image

    Public Sub New(ByVal p As PointLatLng, Optional ByVal pPath As System.Drawing.Image = Nothing)
        MyBase.New(p)
        img = pPath
    End Sub

    Public Overrides Sub OnRender(ByVal g As System.Drawing.Graphics)

        ' The 5-pixel red border is drawn first, so the image then covers the inner part of the
        ' border.
        Using mRectBorder As System.Drawing.Pen = New System.Drawing.Pen(System.Drawing.Color.Red, 5)
        g.DrawRectangle(mRectBorder, New System.Drawing.Rectangle(LocalPosition.X - 15, LocalPosition.Y - 30, img.Width, img.Height))
        End Using
        g.DrawImageUnscaledAndClipped(img, New System.Drawing.Rectangle(LocalPosition.X - 15, LocalPosition.Y - 30, img.Width, img.Height))

    End Sub
End Class
