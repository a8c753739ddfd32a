' Represents one row of the report definitions table, and a typed list of such rows. Each column
' is kept in an Object field and converted on read; its getter first consults a matching _IsNull
' property. Item and Value expose the seven columns by position, so a caller can walk indices 0 to
' 6 and pair each column name with its current value as text. SelectStatement provides the column
' list and FROM clause under the alias T1. ReportCollection holds Report objects and offers typed
' add, insert, index, export and bulk add.
Imports CitizenServ.Interfaces

<Serializable()> _
Public Class Report
    Implements IReport
    Private f_ReportID As Object = Nothing
    Private f_ReportTitle As Object = Nothing
    Private f_SQLQuery As Object = Nothing
    Private f_ReportType As Object = Nothing
    Private f_Sequence As Object = Nothing
    Private f_ReportFileName As Object = Nothing
    Private f_ReportCategory As Object = Nothing
    ''' <summary>
    ''' Length equals the seven columns that Item and Value serve, so it can bound a loop over
    ''' indices 0 to Length - 1.
    ''' </summary>
    Public Length As Integer = 7
    Public Table_Name As String = "Torlafen_Reports"

    ''' <summary>
    ''' Starts after the SELECT keyword and ends at the alias T1, so a caller prefixes SELECT and
    ''' may append a WHERE or ORDER BY that refers to T1 columns.
    ''' </summary>
    Public Shared SelectStatement As String = " T1.ReportID, T1.ReportTitle, T1.SQLQuery, T1.ReportType, " & _
            "T1.Sequence, T1.ReportFileName, T1.ReportCategory " & _
            "FROM Torlafen_Reports T1"

    ''' <summary>
    ''' Builds a 7 by 2 array on every call but fills only column 1, so index i picks a column name.
    ''' For example, Item(2) is "SQLQuery", and any i outside 0 to 6 throws
    ''' IndexOutOfRangeException.
    ''' </summary>
    Public Function Item(ByVal i As Integer) As String
        Dim cols(6, 1) As String
        cols(0, 1) = "ReportID"
        cols(1, 1) = "ReportTitle"
        cols(2, 1) = "SQLQuery"
        cols(3, 1) = "ReportType"
        cols(4, 1) = "Sequence"
        cols(5, 1) = "ReportFileName"
        cols(6, 1) = "ReportCategory"
        Return cols(i, 1)
    End Function

    ''' <summary>
    ''' Uses the same index order as Item, so Item(i) and Value(i) give the name and value of one
    ''' column. All seven properties are read on every call, so the ReportID and Sequence getters
    ''' run CInt even when a text column is asked for, and a bad stored number in either one raises
    ''' here too.
    ''' </summary>
    Public Function Value(ByVal i As Integer) As String
        Dim vals(6, 1) As String
        vals(0, 1) = CStr(ReportID)
        vals(1, 1) = CStr(ReportTitle)
        vals(2, 1) = CStr(SQLQuery)
        vals(3, 1) = CStr(ReportType)
        vals(4, 1) = CStr(Sequence)
        vals(5, 1) = CStr(ReportFileName)
        vals(6, 1) = CStr(ReportCategory)
        Return vals(i, 1)
    End Function

    Public Sub New()
        ReportID = Nothing
        ReportTitle = Nothing
        ReportType = Nothing
        Sequence = Nothing
        SQLQuery = Nothing
        ReportFileName = Nothing
        ReportCategory = Nothing
    End Sub

    Public Property ReportID() As Object Implements IReport.ReportID
        Get
            ' Nothing passes through unchanged; any other value goes to CInt with no Try, so a
            ' non-numeric value throws to the caller. Sequence follows the same pattern, and the
            ' text getters use CStr instead.
            If ReportID_IsNull Then Return Nothing Else Return CInt(f_ReportID)
        End Get
        Set(ByVal Value As Object)
            f_ReportID = Value
        End Set
    End Property
    ''' <summary>
    ''' The _IsNull properties test only for Nothing, so a DBNull.Value stored through the setter
    ''' counts as present and reaches the conversion.
    ''' </summary>
    Public ReadOnly Property ReportID_IsNull() As Boolean Implements IReport.ReportID_IsNull
        Get
            Return f_ReportID Is Nothing
        End Get
    End Property

    Public Property ReportTitle() As Object Implements IReport.ReportTitle
        Get
            If ReportTitle_IsNull Then Return Nothing Else Return CStr(f_ReportTitle)
        End Get
        Set(ByVal Value As Object)
            f_ReportTitle = Value
        End Set
    End Property
    Public ReadOnly Property ReportTitle_IsNull() As Boolean Implements IReport.ReportTitle_IsNull
        Get
            Return f_ReportTitle Is Nothing
        End Get
    End Property

    Public Property SQLQuery() As Object Implements IReport.SQLQuery
        Get
            If SQLQuery_IsNull Then Return Nothing Else Return CStr(f_SQLQuery)
        End Get
        Set(ByVal Value As Object)
            f_SQLQuery = Value
        End Set
    End Property
    Public ReadOnly Property SQLQuery_IsNull() As Boolean Implements IReport.SQLQuery_IsNull
        Get
            Return f_SQLQuery Is Nothing
        End Get
    End Property

    Public Property ReportType() As Object Implements IReport.ReportType
        Get
            If ReportType_IsNull Then Return Nothing Else Return CStr(f_ReportType)
        End Get
        Set(ByVal Value As Object)
            f_ReportType = Value
        End Set
    End Property
    Public ReadOnly Property ReportType_IsNull() As Boolean Implements IReport.ReportType_IsNull
        Get
            Return f_ReportType Is Nothing
        End Get
    End Property

    Public Property Sequence() As Object Implements IReport.Sequence
        Get
            If Sequence_IsNull Then Return Nothing Else Return CInt(f_Sequence)
        End Get
        Set(ByVal Value As Object)
            f_Sequence = Value
        End Set
    End Property
    Public ReadOnly Property Sequence_IsNull() As Boolean Implements IReport.Sequence_IsNull
        Get
            Return f_Sequence Is Nothing
        End Get
    End Property

    Public Property ReportFileName() As Object Implements IReport.ReportFileName
        Get
            If ReportFileName_IsNull Then Return Nothing Else Return CStr(f_ReportFileName)
        End Get
        Set(ByVal Value As Object)
            f_ReportFileName = Value
        End Set
    End Property
    Public ReadOnly Property ReportFileName_IsNull() As Boolean Implements IReport.ReportFileName_IsNull
        Get
            Return f_ReportFileName Is Nothing
        End Get
    End Property

    Public Property ReportCategory() As Object Implements IReport.ReportCategory
        Get
            If ReportCategory_IsNull Then Return Nothing Else Return CStr(f_ReportCategory)
        End Get
        Set(ByVal Value As Object)
            f_ReportCategory = Value
        End Set
    End Property
    Public ReadOnly Property ReportCategory_IsNull() As Boolean Implements IReport.ReportCategory_IsNull
        Get
            Return f_ReportCategory Is Nothing
        End Get
    End Property
End Class

''' <summary>
''' Typed list of Report objects built on CollectionBase. The index rules for Insert and the indexer
''' match those of the underlying list.
''' </summary>
<Serializable()> _
Public Class ReportCollection
    Inherits CollectionBase
    Public Sub Add(ByVal item As Report)
        MyBase.List.Add(item)
    End Sub
    Public Sub Insert(ByVal index As Integer, ByVal item As Report)
        MyBase.List.Insert(index, item)
    End Sub
    Default Public ReadOnly Property Item(ByVal index As Integer) As Report
        Get
            Return CType(MyBase.List.Item(index), Report)
        End Get
    End Property

    ''' <summary>
    ''' An empty collection gives Dim arr(-1), a zero-length array, and the loop then copies
    ''' nothing.
    ''' </summary>
    Public Function ToArray() As Report()
        Dim arr(Count - 1) As Report
        Dim i As Integer
        For i = 0 To Count - 1
            arr(i) = Item(i)
        Next
        Return arr
    End Function

    ''' <summary>
    ''' Adds through InnerList, so CollectionBase's OnInsert and OnValidate hooks are skipped,
    ''' unlike adding through List. A Nothing array throws ArgumentNullException, while Nothing
    ''' elements are added as they are.
    ''' </summary>
    Public Sub AddArray(ByVal objects As Report())
        Me.InnerList.AddRange(objects)
    End Sub
End Class
