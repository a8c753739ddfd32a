' A Windows Forms control for entering an address: road, number, zip, city, nomos and country,
' plus an optional map point. Pressing Enter in the road, city or nomos box, or clicking the road
' button, opens frm_LookUpAddrRoad. The street, city, nomos and zip chosen there are copied back
' through the properties. The map button either centres frm_GMap on the stored coordinates or
' geocodes the typed address. A confirmed point goes through Set_Point into f_Lat and f_Lng, and
' then GMap_Select is raised.
Imports GMap.NET

Public Class TorlafenSelectAddress_Zip_GoogleMap

    Public f_AddrRoad
    Public f_AddrNo
    Public f_AddrZip
    Public f_AddrCity
    Public f_AddrNomos
    Public f_AddrCountry
    ''' <summary>
    ''' Coordinates are kept as text, and an empty value means no point is known; Set_Point and the
    ''' map button both test for this.
    ''' </summary>
    Public f_Lat As String = ""
    Public f_Lng As String = ""
    Dim tp As New ToolTip

    Public Event GMap_Select()
    ''' <summary>
    ''' This stays empty until Picture_Visible is set to Yes, which stores "-1". While it is empty,
    ''' Set_Point decides the picture's visibility itself.
    ''' </summary>
    Dim Picture_Vis As String = ""

    Public Enum Picture_State
        Null = 0
        Yes = -1
        No = 0
    End Enum


    ''' <summary>
    ''' Getting converts PictureBox1.Visible to the enum: True gives Yes (-1) and False gives 0.
    ''' Setting Yes also fills Picture_Vis, after which Set_Point no longer changes the picture or
    ''' the button text. Setting No or Null, which are both 0, only hides the picture.
    ''' </summary>
    Public Property Picture_Visible As Picture_State
        Get
            Return PictureBox1.Visible
        End Get
        Set(value As Picture_State)
            PictureBox1.Visible = value
            If value = Picture_State.Null Then
            Else
                Picture_Vis = value
            End If
        End Set
    End Property

    Public Property AddrRoad() As String
        Get
            Return cmb_AddrRoad.Text
        End Get
        Set(ByVal value As String)
            ' This is a rough count of the characters that fit, at about 8 pixels each plus 6. A
            ' 160-pixel box gives 26, so a 30-character road gets a tooltip with the full text,
            ' while a shorter one clears it.
            Dim len As Int32 = CInt(cmb_AddrRoad.TextBox.Width / 8 + 6)
            cmb_AddrRoad.Text = value
            If Not value Is Nothing Then
                If Not value = "" And len < value.Length Then
                    tp.SetToolTip(cmb_AddrRoad.TextBox, value)
                Else
                    ' RemoveAll clears every tooltip held by tp, and here tp only holds the road
                    ' box's tooltip.
                    tp.RemoveAll()
                End If
            Else
                tp.RemoveAll()
            End If
        End Set
    End Property

    Public Property [ReadOnly]() As Boolean
        Get
            Return cmb_AddrRoad.ReadOnly
        End Get
        Set(ByVal value As Boolean)
            cmb_AddrRoad.ReadOnly = value
            ' Disabling the button stops the lookup from opening by click, and the ReadOnly check
            ' in the button handler also covers the Enter-key paths.
            cmb_AddrRoad.ButtonEnabled = Not value
            txt_AddrCity.ReadOnly = value
            txt_AddrNo.ReadOnly = value
            txt_AddrCountry.ReadOnly = value
            txt_AddrNomos.ReadOnly = value
            txt_AddrZip.ReadOnly = value
            If value Then
                cmb_AddrRoad.BackColor = Drawing.SystemColors.Control
            Else
                cmb_AddrRoad.BackColor = Drawing.SystemColors.Window
            End If
        End Set
    End Property

    Public Property AddrNo() As String
        Get
            Return txt_AddrNo.Text
        End Get
        Set(ByVal value As String)
            txt_AddrNo.Text = value
        End Set
    End Property

    Public Property AddrCity() As String
        Get
            Return txt_AddrCity.Text
        End Get
        Set(ByVal value As String)
            txt_AddrCity.Text = value
        End Set
    End Property

    Public Property AddrNomos() As String
        Get
            Return txt_AddrNomos.Text
        End Get
        Set(ByVal value As String)
            txt_AddrNomos.Text = value
        End Set
    End Property

    Public Property AddrCountry() As String
        Get
            Return txt_AddrCountry.Text
        End Get
        Set(ByVal value As String)
            txt_AddrCountry.Text = value
        End Set
    End Property

    Public Property AddrZip() As String
        Get
            Return txt_AddrZip.Text
        End Get
        Set(ByVal value As String)
            txt_AddrZip.Text = value
        End Set
    End Property

    Private Sub cmb_AddrRoad_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_AddrRoad.ButtonClick
        If cmb_AddrRoad.ReadOnly = True Then
            Exit Sub
        End If

        ' The lookup starts from whatever road, city and nomos are typed. On OK, its street, city,
        ' nomos and zip replace the fields and the country is cleared.
        Dim xControlFind As New frm_LookUpAddrRoad
        xControlFind.Init(cmb_AddrRoad.Text, txt_AddrCity.Text, txt_AddrNomos.Text)
        xControlFind.ShowDialog(ParentForm)
        If xControlFind.DialogResult = Windows.Forms.DialogResult.OK Then
            AddrRoad = xControlFind.retStreet
            AddrCity = xControlFind.retCity
            AddrNomos = xControlFind.retNomos
            AddrCountry = ""
            AddrZip = xControlFind.retZip
            cmb_AddrRoad.SelectAll()
            cmb_AddrRoad.Focus()
        End If
        ' A form shown with ShowDialog is not disposed when it closes, so it is released here.
        xControlFind.Dispose()
    End Sub

    Private Sub cmb_AddrRoad_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmb_AddrRoad.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            ' The button handler ignores its arguments, so passing Nothing is enough.
            cmb_AddrRoad_ButtonClick(Nothing, Nothing)
        End If
    End Sub

    Private Sub cmb_AddrRoad_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmb_AddrRoad.KeyPress
        ' This swallows the carriage-return character that follows the Enter KeyDown, so it does
        ' not reach the control.
        If e.KeyChar = ChrW(13) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txt_AddrCity_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt_AddrCity.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            cmb_AddrRoad_ButtonClick(Nothing, Nothing)
        End If
    End Sub

    Private Sub txt_AddrNomos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt_AddrNomos.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            cmb_AddrRoad_ButtonClick(Nothing, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' The point is stored as text. Unless Picture_Visible was set to Yes, the picture is shown
    ''' with the "view point" caption when both values are non-empty, and hidden with the "find
    ''' point" caption otherwise.
    ''' </summary>
    Public Sub Set_Point(ByVal Lat As String, ByVal Lng As String)
        f_Lat = Lat
        f_Lng = Lng
        If Picture_Vis = "" Then
            If Not f_Lat = "" And Not f_Lng = "" Then
                PictureBox1.Visible = True
                ubt_ViewInMap.Text = "Προβολή Σημείου"
            Else
                PictureBox1.Visible = False
                ubt_ViewInMap.Text = "Εύρεση Σημείου"
            End If
        End If
    End Sub

    Private Sub ubt_ViewInMap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ubt_ViewInMap.Click
        Dim xGMapForm As New CitizenServ.Client.frm_GMap

        '*********** Βήμα 1ο, εαν υπάρχει γεωγρ. σημείο - αποστολή στο xGMapForm
        Dim fPos As New PointLatLng

        Dim TU As PointLatLng

        Dim SH As GeoCoderStatusCode = -1
        Dim fAddress As String = ""
        Try
            ' Stored coordinates take priority over the typed address. A value that CDbl cannot
            ' parse throws, the exception is swallowed below, and fPos is left empty.
            If Not f_Lat = "" And Not f_Lng = "" Then
                fPos.Lat = CDbl(f_Lat)
                fPos.Lng = CDbl(f_Lng)
                xGMapForm.Def_Zoom = 16
            Else
                ' This builds "road, city zip, Greece". For example, road "Ermou", city "Athens"
                ' and zip "105 63" give "Ermou, Athens 10563, Greece". The number, nomos and
                ' country fields are not used.
                If Not AddrZip = "" Then
                    fAddress &= AddrZip.Replace(" ", "") & ", "
                End If
                If fAddress = "" Then
                    If Not AddrCity = "" Then
                        fAddress &= AddrCity & ", "
                    End If
                Else
                    If Not AddrCity = "" Then
                        fAddress = AddrCity & " " & fAddress
                    End If
                End If
                If Not AddrRoad = "" Then
                    fAddress = AddrRoad & ", " & fAddress
                End If
                fAddress = RTrim(LTrim(fAddress & "Greece"))
                ' If every field is empty, only "Greece" remains, so the geocoder is skipped and
                ' fPos stays empty.
                If Not fAddress = "Greece" Then
                    fPos = GMap.NET.GMaps.Instance.GetLatLngFromGeocoder(fAddress, SH)
                End If
            End If
        Catch ex As Exception
        End Try

        ' If no coordinates were obtained above, fPos is still empty and control goes to the
        ' fallback branch.
        If (Not fPos.IsEmpty) Then
            xGMapForm.Def_Zoom = 16
            xGMapForm.Init_Point(fPos)
            xGMapForm.ShowDialog()
            If xGMapForm.Ret = True Then
                ' The returned Double coordinates are converted to text for Set_Point, and
                ' GMap_Select lets the host read f_Lat and f_Lng.
                Set_Point(xGMapForm.Ret_Point.Lat, xGMapForm.Ret_Point.Lng)
                RaiseEvent GMap_Select()
            End If
        Else
            MessageBox.Show("Αδύνατη εύρεση διεύθυνσης.", "Αναζήτηση σε Χάρτη...", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' A fixed fallback centre is shown at a wide zoom of 5, so the user can still pick a
            ' point by hand.
            TU.Lat = 38.0564935
            TU.Lng = 23.7558453
            xGMapForm.Def_Zoom = 5
            xGMapForm.Init_Point(TU)
            xGMapForm.ShowDialog()
            If xGMapForm.Ret = True Then
                Set_Point(xGMapForm.Ret_Point.Lat, xGMapForm.Ret_Point.Lng)
                RaiseEvent GMap_Select()
            End If
        End If
        xGMapForm.Dispose()
    End Sub

End Class
