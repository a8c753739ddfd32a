''' <summary>
''' The municipality parameters, the single row of Torlafen_Ota_Params, with the descriptions of its Ota and DD. The caller supplies the leading SELECT.
''' </summary>
<Serializable()> _
Public Class Ota_Params
    Implements CitizenServ.Interfaces.IOTA_Params

    ''' <summary>
    ''' T1 is Torlafen_Ota_Params, T2 is Torlafen_Ota matched on OTA_ID=OtaID, and T3 is Torlafen_DD
    ''' matched on OTA_DD_ID=DDID. Both joins are LEFT OUTER, so the parameters row comes back even
    ''' when its OTA_ID or OTA_DD_ID matches nothing, and then OtaDescr or DDDescr is NULL. The ten
    ''' columns follow the property order, but TorlafenKeys has no column here.
    ''' </summary>
    Public Shared SelectStatement As String = "T1.OTA_IsDimos, T1.OTA_Text, T1.OTA_Name, T1.OTA_Name_Gen, T1.OTA_Nomarxia, T1.OTA_Perifereia, T1.OTA_DD_ID, T1.OTA_ID, T2.OtaDescr, T3.DDDescr FROM Torlafen_Ota_Params T1 LEFT OUTER JOIN Torlafen_Ota T2 ON T1.OTA_ID=T2.OtaID LEFT OUTER JOIN Torlafen_DD T3 ON T1.OTA_DD_ID=T3.DDID"
    ''' <summary>
    ''' Nothing in any field means the value is absent; each getter returns Nothing in that case,
    ''' not a default.
    ''' </summary>
    Private f_Ota_IsDimos As Object
    ''' <summary>
    ''' The interface member is spelled Ota_IsDImos_IsNull. VB identifiers are case-insensitive, so
    ''' this still binds to it.
    ''' </summary>
    Public ReadOnly Property Ota_IsDimos_IsNull() As Boolean Implements CitizenServ.Interfaces.IOTA_Params.Ota_IsDImos_IsNull
        Get
            Return f_Ota_IsDimos Is Nothing
        End Get
    End Property
    Public Property Ota_IsDimos() As Object Implements CitizenServ.Interfaces.IOTA_Params.Ota_IsDimos
        Get
            If Ota_IsDimos_IsNull Then
                Return Nothing
            Else
                ' A stored number converts to False only when it is 0; a value that is neither
                ' Boolean, number nor "True"/"False" text throws here.
                Return CType(f_Ota_IsDimos, Boolean)
            End If
        End Get
        Set(ByVal Value As Object)
            ' Stored unchecked; a DBNull.Value stored here is not Nothing, so Ota_IsDimos_IsNull
            ' stays False and the getter above throws.
            f_Ota_IsDimos = Value
        End Set
    End Property
    Private f_Ota_Text As Object
    Public ReadOnly Property Ota_Text_IsNull() As Boolean Implements CitizenServ.Interfaces.IOTA_Params.Ota_Text_IsNull
        Get
            Return f_Ota_Text Is Nothing
        End Get
    End Property
    Public Property Ota_Text() As Object Implements CitizenServ.Interfaces.IOTA_Params.Ota_Text
        Get
            If Ota_Text_IsNull Then
                Return Nothing
            Else
                ' Ota_Text and the name, nomarxia and perifereia properties below are text columns
                ' of the parameters row itself, not lookups. CType to String returns a stored
                ' number as its text.
                Return CType(f_Ota_Text, String)
            End If
        End Get
        Set(ByVal Value As Object)
            f_Ota_Text = Value
        End Set
    End Property
    Private f_Ota_Name As Object
    Public ReadOnly Property Ota_Name_IsNull() As Boolean Implements CitizenServ.Interfaces.IOTA_Params.Ota_Name_IsNull
        Get
            Return f_Ota_Name Is Nothing
        End Get
    End Property
    Public Property Ota_Name() As Object Implements CitizenServ.Interfaces.IOTA_Params.Ota_Name
        Get
            If Ota_Name_IsNull Then
                Return Nothing
            Else
                Return CType(f_Ota_Name, String)
            End If
        End Get
        Set(ByVal Value As Object)
            f_Ota_Name = Value
        End Set
    End Property
    Private f_Ota_Name_Gen As Object
    Public ReadOnly Property Ota_Name_Gen_IsNull() As Boolean Implements CitizenServ.Interfaces.IOTA_Params.Ota_Name_Gen_IsNull
        Get
            Return f_Ota_Name_Gen Is Nothing
        End Get
    End Property
    Public Property Ota_Name_Gen() As Object Implements CitizenServ.Interfaces.IOTA_Params.Ota_Name_Gen
        Get
            If Ota_Name_Gen_IsNull Then
                Return Nothing
            Else
                ' Ota_Name_Gen is read from its own OTA_Name_Gen column, not derived from
                ' Ota_Name.
                Return CType(f_Ota_Name_Gen, String)
            End If
        End Get
        Set(ByVal Value As Object)
            f_Ota_Name_Gen = Value
        End Set
    End Property
    Private f_Ota_Nomarxia As Object
    Public ReadOnly Property Ota_Nomarxia_IsNull() As Boolean Implements CitizenServ.Interfaces.IOTA_Params.Ota_Nomarxia_IsNull
        Get
            Return f_Ota_Nomarxia Is Nothing
        End Get
    End Property
    Public Property Ota_Nomarxia() As Object Implements CitizenServ.Interfaces.IOTA_Params.Ota_Nomarxia
        Get
            If Ota_Nomarxia_IsNull Then
                Return Nothing
            Else
                Return CType(f_Ota_Nomarxia, String)
            End If
        End Get
        Set(ByVal Value As Object)
            f_Ota_Nomarxia = Value
        End Set
    End Property
    Private f_Ota_Perifereia As Object
    Public ReadOnly Property Ota_Perifereia_IsNull() As Boolean Implements CitizenServ.Interfaces.IOTA_Params.Ota_Perifereia_IsNull
        Get
            Return f_Ota_Perifereia Is Nothing
        End Get
    End Property
    Public Property Ota_Perifereia() As Object Implements CitizenServ.Interfaces.IOTA_Params.Ota_Perifereia
        Get
            If Ota_Perifereia_IsNull Then
                Return Nothing
            Else
                Return CType(f_Ota_Perifereia, String)
            End If
        End Get
        Set(ByVal Value As Object)
            f_Ota_Perifereia = Value
        End Set
    End Property
    ''' <summary>
    ''' Ota_DD_ID is the key that the T3 join matches against Torlafen_DD.DDID to fill OtaDDDescr.
    ''' </summary>
    Private f_Ota_DD_ID As Object
    Public ReadOnly Property Ota_DD_ID_IsNull() As Boolean Implements CitizenServ.Interfaces.IOTA_Params.Ota_DD_ID_IsNull
        Get
            Return f_Ota_DD_ID Is Nothing
        End Get
    End Property
    Public Property Ota_DD_ID() As Object Implements CitizenServ.Interfaces.IOTA_Params.Ota_DD_ID
        Get
            If Ota_DD_ID_IsNull Then
                Return Nothing
            Else
                ' CType to Long rounds a fractional value to the nearest even integer and throws
                ' for DBNull.Value or non-numeric text.
                Return CType(f_Ota_DD_ID, Long)
            End If
        End Get
        Set(ByVal Value As Object)
            f_Ota_DD_ID = Value
        End Set
    End Property
    ''' <summary>
    ''' Ota_ID is the key that the T2 join matches against Torlafen_Ota.OtaID to fill OtaDescr.
    ''' Ota_IsDimos above is a separate column of the parameters row, not the joined municipality's
    ''' IsDimos.
    ''' </summary>
    Private f_Ota_ID As Object
    Public ReadOnly Property Ota_ID_IsNull() As Boolean Implements CitizenServ.Interfaces.IOTA_Params.Ota_ID_IsNull
        Get
            Return f_Ota_ID Is Nothing
        End Get
    End Property
    Public Property Ota_ID() As Object Implements CitizenServ.Interfaces.IOTA_Params.Ota_ID
        Get
            If Ota_ID_IsNull Then
                Return Nothing
            Else
                Return CType(f_Ota_ID, Long)
            End If
        End Get
        Set(ByVal Value As Object)
            f_Ota_ID = Value
        End Set
    End Property
    ''' <summary>
    ''' TorlafenKeys has no column in SelectStatement, so it is not filled by a row read through
    ''' that statement; its value has to be set separately.
    ''' </summary>
    Private f_TorlafenKeys As Object
    Public ReadOnly Property TorlafenKeys_IsNull() As Boolean Implements CitizenServ.Interfaces.IOTA_Params.TorlafenKeys_IsNull
        Get
            Return f_TorlafenKeys Is Nothing
        End Get
    End Property
    Public Property TorlafenKeys() As Object Implements CitizenServ.Interfaces.IOTA_Params.TorlafenKeys
        Get
            If TorlafenKeys_IsNull Then
                Return Nothing
            Else
                ' Returned as text like the other string fields; it stays Nothing until something
                ' assigns it.
                Return CType(f_TorlafenKeys, String)
            End If
        End Get
        Set(ByVal Value As Object)
            f_TorlafenKeys = Value
        End Set
    End Property
    ''' <summary>
    ''' Filled from T2.OtaDescr through the LEFT OUTER JOIN, so it is missing whenever OTA_ID
    ''' matches no Torlafen_Ota row.
    ''' </summary>
    Private f_OtaDescr As Object
    Public ReadOnly Property OtaDescr_IsNull() As Boolean Implements CitizenServ.Interfaces.IOTA_Params.OtaDescr_IsNull
        Get
            Return f_OtaDescr Is Nothing
        End Get
    End Property
    Public Property OtaDescr() As Object Implements CitizenServ.Interfaces.IOTA_Params.OtaDescr
        Get
            If OtaDescr_IsNull Then
                Return Nothing
            Else
                Return CType(f_OtaDescr, String)
            End If
        End Get
        Set(ByVal Value As Object)
            f_OtaDescr = Value
        End Set
    End Property
    ''' <summary>
    ''' The property is named OtaDDDescr, but its source is the joined T3.DDDescr column. It is
    ''' missing when OTA_DD_ID matches no Torlafen_DD row.
    ''' </summary>
    Private f_OtaDDDescr As Object
    Public ReadOnly Property OtaDDDescr_IsNull() As Boolean Implements CitizenServ.Interfaces.IOTA_Params.OtaDDDescr_IsNull
        Get
            Return f_OtaDDDescr Is Nothing
        End Get
    End Property
    Public Property OtaDDDescr() As Object Implements CitizenServ.Interfaces.IOTA_Params.OtaDDDescr
        Get
            If OtaDDDescr_IsNull Then
                Return Nothing
            Else
                Return CType(f_OtaDDDescr, String)
            End If
        End Get
        Set(ByVal Value As Object)
            f_OtaDDDescr = Value
        End Set
    End Property
End Class
