''' <summary>
''' Row object for a Torlafen_Ota record with the descriptions of its Nomos and Nomarxia. The caller supplies the leading SELECT.
''' </summary>
<Serializable()> _
Public Class Ota
    Implements CitizenServ.Interfaces.IOta

    ''' <summary>
    ''' The columns come in the same order as the properties below. Both joins are LEFT OUTER, so
    ''' every Torlafen_Ota row is returned even when NomosID or NomarxID has no match. Such a row
    ''' has NULL NomosDescr or NomarxDescr, and those must be stored as Nothing for the matching
    ''' _IsNull property to report it.
    ''' </summary>
    Public Shared SelectStatement As String = "T1.OtaID, T1.IsDimos, T1.OtaDescr, T1.NomosID, T1.NomarxID, T1.OtaPopul, T1.IsSpecialLix, T1.Kod_Eklog, T2.NomosDescr, T3.NomarxDescr FROM Torlafen_Ota T1 LEFT OUTER JOIN Torlafen_Nomos T2 ON T1.NomosID=T2.NomosID LEFT OUTER JOIN Torlafen_Nomarxia T3 ON T1.NomarxID=T3.NomarxID"
    ''' <summary>
    ''' As in the other row objects, Nothing in the field means the column had no value;
    ''' OtaID_IsNull reports exactly that.
    ''' </summary>
    Private f_OtaID As Object
    Public ReadOnly Property OtaID_IsNull() As Boolean Implements CitizenServ.Interfaces.IOta.OtaID_IsNull
        Get
            Return f_OtaID Is Nothing
        End Get
    End Property
    Public Property OtaID() As Object Implements CitizenServ.Interfaces.IOta.OtaID
        Get
            If OtaID_IsNull Then
                Return Nothing
            Else
                ' Conversion happens on read. DBNull.Value is not Nothing, so it passes the
                ' _IsNull test and CType to Long throws here.
                Return CType(f_OtaID, Long)
            End If
        End Get
        Set(ByVal Value As Object)
            ' Stored unchecked; an unconvertible value is only detected by the getter.
            f_OtaID = Value
        End Set
    End Property
    ''' <summary>
    ''' IsDimos is a flag kept as Object, so a row can hold True, False or no value at all.
    ''' </summary>
    Private f_IsDimos As Object
    Public ReadOnly Property IsDimos_IsNull() As Boolean Implements CitizenServ.Interfaces.IOta.IsDimos_IsNull
        Get
            Return f_IsDimos Is Nothing
        End Get
    End Property
    Public Property IsDimos() As Object Implements CitizenServ.Interfaces.IOta.IsDimos
        Get
            If IsDimos_IsNull Then
                Return Nothing
            Else
                ' CType to Boolean accepts a Boolean, a number (0 gives False, 1 or any other
                ' nonzero gives True) or the strings "True"/"False"; anything else throws when
                ' read.
                Return CType(f_IsDimos, Boolean)
            End If
        End Get
        Set(ByVal Value As Object)
            f_IsDimos = Value
        End Set
    End Property
    Private f_OtaDescr As Object
    Public ReadOnly Property OtaDescr_IsNull() As Boolean Implements CitizenServ.Interfaces.IOta.OtaDescr_IsNull
        Get
            Return f_OtaDescr Is Nothing
        End Get
    End Property
    Public Property OtaDescr() As Object Implements CitizenServ.Interfaces.IOta.OtaDescr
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
    ''' NomosID is the key that the first LEFT OUTER JOIN matches against Torlafen_Nomos.NomosID to
    ''' fill NomosDescr.
    ''' </summary>
    Private f_NomosID As Object
    Public ReadOnly Property NomosID_IsNull() As Boolean Implements CitizenServ.Interfaces.IOta.NomosID_IsNull
        Get
            Return f_NomosID Is Nothing
        End Get
    End Property
    Public Property NomosID() As Object Implements CitizenServ.Interfaces.IOta.NomosID
        Get
            If NomosID_IsNull Then
                Return Nothing
            Else
                Return CType(f_NomosID, Long)
            End If
        End Get
        Set(ByVal Value As Object)
            f_NomosID = Value
        End Set
    End Property
    ''' <summary>
    ''' NomarxID is the key that the second LEFT OUTER JOIN matches against
    ''' Torlafen_Nomarxia.NomarxID to fill NomarxDescr.
    ''' </summary>
    Private f_NomarxID As Object
    Public ReadOnly Property NomarxID_IsNull() As Boolean Implements CitizenServ.Interfaces.IOta.NomarxID_IsNull
        Get
            Return f_NomarxID Is Nothing
        End Get
    End Property
    Public Property NomarxID() As Object Implements CitizenServ.Interfaces.IOta.NomarxID
        Get
            If NomarxID_IsNull Then
                Return Nothing
            Else
                Return CType(f_NomarxID, Long)
            End If
        End Get
        Set(ByVal Value As Object)
            f_NomarxID = Value
        End Set
    End Property
    Private f_OtaPopul As Object
    Public ReadOnly Property OtaPopul_IsNull() As Boolean Implements CitizenServ.Interfaces.IOta.OtaPopul_IsNull
        Get
            Return f_OtaPopul Is Nothing
        End Get
    End Property
    Public Property OtaPopul() As Object Implements CitizenServ.Interfaces.IOta.OtaPopul
        Get
            If OtaPopul_IsNull Then
                Return Nothing
            Else
                ' CType to Long rounds a fractional value to the nearest even integer, so a stored
                ' 2.5 reads back as 2 and 3.5 as 4.
                Return CType(f_OtaPopul, Long)
            End If
        End Get
        Set(ByVal Value As Object)
            f_OtaPopul = Value
        End Set
    End Property
    Private f_IsSpecialLix As Object
    Public ReadOnly Property IsSpecialLix_IsNull() As Boolean Implements CitizenServ.Interfaces.IOta.IsSpecialLix_IsNull
        Get
            Return f_IsSpecialLix Is Nothing
        End Get
    End Property
    Public Property IsSpecialLix() As Object Implements CitizenServ.Interfaces.IOta.IsSpecialLix
        Get
            If IsSpecialLix_IsNull Then
                Return Nothing
            Else
                ' Converted the same way as IsDimos: a number reads as False only when it is 0.
                Return CType(f_IsSpecialLix, Boolean)
            End If
        End Get
        Set(ByVal Value As Object)
            f_IsSpecialLix = Value
        End Set
    End Property
    Private f_Kod_Eklog As Object
    Public ReadOnly Property Kod_Eklog_IsNull() As Boolean Implements CitizenServ.Interfaces.IOta.Kod_Eklog_IsNull
        Get
            Return f_Kod_Eklog Is Nothing
        End Get
    End Property
    Public Property Kod_Eklog() As Object Implements CitizenServ.Interfaces.IOta.Kod_Eklog
        Get
            If Kod_Eklog_IsNull Then
                Return Nothing
            Else
                ' CType to String also accepts a number, so a stored 12 reads back as "12"; the
                ' value is returned as text whatever type was stored.
                Return CType(f_Kod_Eklog, String)
            End If
        End Get
        Set(ByVal Value As Object)
            f_Kod_Eklog = Value
        End Set
    End Property
    ''' <summary>
    ''' Comes from T2 through the LEFT OUTER JOIN, so it can be missing even when NomosID is set, if
    ''' no Torlafen_Nomos row matches.
    ''' </summary>
    Private f_NomosDescr As Object
    Public ReadOnly Property NomosDescr_IsNull() As Boolean Implements CitizenServ.Interfaces.IOta.NomosDescr_IsNull
        Get
            Return f_NomosDescr Is Nothing
        End Get
    End Property
    Public Property NomosDescr() As Object Implements CitizenServ.Interfaces.IOta.NomosDescr
        Get
            If NomosDescr_IsNull Then
                Return Nothing
            Else
                Return CType(f_NomosDescr, String)
            End If
        End Get
        Set(ByVal Value As Object)
            f_NomosDescr = Value
        End Set
    End Property
    ''' <summary>
    ''' Comes from T3 through the LEFT OUTER JOIN, so it can be missing even when NomarxID is set,
    ''' if no Torlafen_Nomarxia row matches.
    ''' </summary>
    Private f_NomarxDescr As Object
    Public ReadOnly Property NomarxDescr_IsNull() As Boolean Implements CitizenServ.Interfaces.IOta.NomarxDescr_IsNull
        Get
            Return f_NomarxDescr Is Nothing
        End Get
    End Property
    Public Property NomarxDescr() As Object Implements CitizenServ.Interfaces.IOta.NomarxDescr
        Get
            If NomarxDescr_IsNull Then
                Return Nothing
            Else
                Return CType(f_NomarxDescr, String)
            End If
        End Get
        Set(ByVal Value As Object)
            f_NomarxDescr = Value
        End Set
    End Property
End Class
