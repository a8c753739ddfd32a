' Holds one report-parameter record in untyped fields and exposes it in two ways: through
' properties that convert on read, and through Item and Value, which pair a column name with its
' value at the same index from 0 to 6. Length gives that count and Table_Name the table, so a
' caller can walk Item(i) and Value(i) for each i below Length. SelectStatement holds the matching
' read-query tail. Each getter checks its _IsNull property first and converts only a field that is
' not Nothing, so reading a missing value returns Nothing rather than failing.
Imports CitizenServ.Interfaces
Imports System

''' <summary>
''' Data object for one Torlafen_Report_Parameters row. Every property is typed Object so a missing
''' column can be held as Nothing, and the matching _IsNull property reports that state.
''' </summary>
<Serializable()> Public Class ReportParameter
    Implements IReportParameter

    ''' <summary>
    ''' Maps an index to a column name. The order here (ReportID, ParameterID, SQLQuery, ...)
    ''' differs from the column order in SelectStatement, so these indices are not SELECT ordinals.
    ''' An index outside 0 to 6 throws IndexOutOfRangeException.
    ''' </summary>
    Public Function Item(ByVal i As Integer) As String Implements IReportParameter.Item
        Dim arrValue(6, 1) As String
            arrValue(0, 1) = "ReportID"
            arrValue(1, 1) = "ParameterID"
            arrValue(2, 1) = "SQLQuery"
            arrValue(3, 1) = "Caption"
            arrValue(4, 1) = "Name"
            arrValue(5, 1) = "ParameterType"
            arrValue(6, 1) = "Sequence"
            Return arrValue(i, 1)
    End Function

    ''' <summary>
    ''' Returns the property at the same index as Item, converted to String. For example, ReportID
    ''' 12 gives "12", and an unset property gives Nothing.
    ''' </summary>
    Public Function Value(ByVal i As Integer) As String Implements IReportParameter.Value
        Dim arrValue(6, 1) As String
            arrValue(0, 1) = ReportID
            arrValue(1, 1) = ParameterID
            arrValue(2, 1) = SQLQuery
            arrValue(3, 1) = Caption
            arrValue(4, 1) = Name
            arrValue(5, 1) = ParameterType
            arrValue(6, 1) = Sequence
            Return arrValue(i, 1)
    End Function


    ''' <summary>
    ''' Column list and FROM clause only, with a leading space and no SELECT keyword. Every column
    ''' depends on the alias T1.
    ''' </summary>
    Public Shared SelectStatement As String = " T1.ParameterID, T1.ReportID, T1.Caption, T1.Name, T1.ParameterType, T1.SQLQuery, T1.Sequence FROM Torlafen_Report_Parameters T1"
    ''' <summary>
    ''' Equals the number of indices that Item and Value accept.
    ''' </summary>
    Public Length As Integer = 7
    Public Table_Name As String = "Torlafen_Report_Parameters"


    Private f_ReportID As Object
    Public Property ReportID() As Object Implements IReportParameter.ReportID
        Get
            If ReportID_IsNull Then
                Return Nothing
            Else
                ' Only Nothing counts as null. A stored DBNull.Value or non-numeric text passes
                ' the check and makes this cast throw InvalidCastException, while numeric text
                ' such as "7" converts to 7.
                Return CType(f_ReportID, Integer)
            End If
        End Get
        Set(ByVal Value As Object)
            ' The setter stores the value unconverted, so a wrong type shows up only on the next
            ' read.
            f_ReportID = Value
        End Set
    End Property
    Public ReadOnly Property ReportID_IsNull() As Boolean Implements IReportParameter.ReportID_IsNull
        Get
            Return f_ReportID Is Nothing
        End Get
    End Property

    Private f_ParameterID As Object
    Public Property ParameterID() As Object Implements IReportParameter.ParameterID
        Get
            If ParameterID_IsNull Then
                Return Nothing
            Else
                Return CType(f_ParameterID, Integer)
            End If
        End Get
        Set(ByVal Value As Object)
            f_ParameterID = Value
        End Set
    End Property
    Public ReadOnly Property ParameterID_IsNull() As Boolean Implements IReportParameter.ParameterID_IsNull
        Get
            Return f_ParameterID Is Nothing
        End Get
    End Property

    Private f_Caption As Object
    Public Property Caption() As Object Implements IReportParameter.Caption
        Get
            If Caption_IsNull Then
                Return Nothing
            Else
                Return CType(f_Caption, String)
            End If
        End Get
        Set(ByVal Value As Object)
            f_Caption = Value
        End Set
    End Property
    Public ReadOnly Property Caption_IsNull() As Boolean Implements IReportParameter.Caption_IsNull
        Get
            Return f_Caption Is Nothing
        End Get
    End Property

    Private f_Name As Object
    Public Property Name() As Object Implements IReportParameter.Name
        Get
            If Name_IsNull Then
                Return Nothing
            Else
                Return CType(f_Name, String)
            End If
        End Get
        Set(ByVal Value As Object)
            f_Name = Value
        End Set
    End Property
    Public ReadOnly Property Name_IsNull() As Boolean Implements IReportParameter.Name_IsNull
        Get
            Return f_Name Is Nothing
        End Get
    End Property

    Private f_ParameterType As Object
    Public Property ParameterType() As Object Implements IReportParameter.ParameterType
        Get
            If ParameterType_IsNull Then
                Return Nothing
            Else
                Return CType(f_ParameterType, String)
            End If
        End Get
        Set(ByVal Value As Object)
            f_ParameterType = Value
        End Set
    End Property
    Public ReadOnly Property ParameterType_IsNull() As Boolean Implements IReportParameter.ParameterType_IsNull
        Get
            Return f_ParameterType Is Nothing
        End Get
    End Property

    Private f_SQLQuery As Object
    Public Property SQLQuery() As Object Implements IReportParameter.SQLQuery
        Get
            If SQLQuery_IsNull Then
                Return Nothing
            Else
                Return CType(f_SQLQuery, String)
            End If
        End Get
        Set(ByVal Value As Object)
            f_SQLQuery = Value
        End Set
    End Property
    Public ReadOnly Property SQLQuery_IsNull() As Boolean Implements IReportParameter.SQLQuery_IsNull
        Get
            Return f_SQLQuery Is Nothing
        End Get
    End Property

    Private f_Sequence As Object
    Public Property Sequence() As Object Implements IReportParameter.Sequence
        Get
            If Sequence_IsNull Then
                Return Nothing
            Else
                ' Sequence is read as Integer, like the two IDs. The other four properties are
                ' read as String.
                Return CType(f_Sequence, Integer)
            End If
        End Get
        Set(ByVal Value As Object)
            f_Sequence = Value
        End Set
    End Property
    Public ReadOnly Property Sequence_IsNull() As Boolean Implements IReportParameter.Sequence_IsNull
        Get
            Return f_Sequence Is Nothing
        End Get
    End Property

    ''' <summary>
    ''' Leaves every field Nothing, so each _IsNull property reads True until a setter assigns a
    ''' value.
    ''' </summary>
    Public Sub New()
        Caption = Nothing
        Name = Nothing
        ParameterID = Nothing
        ParameterType = Nothing
        ReportID = Nothing
        Sequence = Nothing
        SQLQuery = Nothing
    End Sub

End Class
