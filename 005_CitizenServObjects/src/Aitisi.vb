''' <summary>
''' Holds one request row and its lookup descriptions from joined tables as a serializable object
''' behind the IAitisi interface. The shared Select_Statement supplies the column list and FROM
''' clause, each selected column has a matching private Object field, and a public Object property
''' reads and writes that field. Setters store whatever they get unchanged, so a bad value only
''' shows up when read. Getters return Nothing for an unset field and otherwise convert to Date,
''' Integer or String. Date getters and most Integer getters turn conversion failures into Nothing,
''' while String getters and two Integer getters let them reach the caller.
''' </summary>
<Serializable()> _
Public Class Aitisi
	Implements CitizenServ.Interfaces.IAitisi

	''' <summary>
	''' The text starts with a column rather than the SELECT keyword and ends with a space after the
	''' last join, so a caller puts SELECT (plus any TOP or DISTINCT) in front and can append WHERE
	''' or ORDER BY straight after. Every join is a left outer join, so a request with a missing or
	''' unmatched lookup ID still comes back, with that table's columns null.
	''' </summary>
	Public Shared Select_Statement As String = " T1.AitisiID, " & _
	"T1.AParalaviID, " & _
	"T1.AEidosID, " & _
	"T1.AStatusID, " & _
	"T1.WRespID, " & _
	"T1.WUserID, " & _
	"T1.AText, " & _
	"T1.ADateIn, " & _
	"T1.ADateReceived, " & _
	"T1.AProjectEndDate, " & _
	"T1.AActualEndDate, " & _
	"T1.AProtok, " & _
	"T1.AComment, " & _
	"T1.ACommentInt, " & _
	"T1.ReceiveSource_ID, " & _
	"T1.AStartDate, " & _
	"T1.F_ID, " & _
	"T1.SF_ID, " & _
	"T1.AA_Arxeiou, " & _
	"T1.WDeptID, " & _
	"T2.AParalaviDescr, " & _
	"T2.AParalaviCost, " & _
	"T3.ACatID, " & _
	"T3.AEidosDescr, " & _
	"T4.ACatDescr, " & _
	"T5.WStatusName, " & _
	"T6.WRespName, " & _
	"T6.WRespTel, " & _
	"T6.WRespEmail, " & _
	"T7.WDeptName, " & _
	"T8.U_FirstName, " & _
	"T8.U_LastName, " & _
	"T8.U_EMail, " & _
	"T8.U_isCitizen, " & _
	"T8.U_bWRequest, " & _
	"T8.U_DateIn, " & _
	"T9.RS_Descr, " & _
	"T10.F_Descr, " & _
	"T11.SF_Descr, " & _
	"T12.WDeptName as Aitisi_WDeptName " & _
	"FROM Aitisi as T1 " & _
	"left outer join Aitisi_Paralavi as T2 on T1.AParalaviID = T2.AParalaviID " & _
	"left outer join Aitisi_Eidos as T3 on T1.AEidosID = T3.AEidosID " & _
 "left outer join Aitisi_Categ as T4 on T3.ACatID = T4.ACatID " & _
"left outer join WorkStatus as T5 on T1.AStatusID = T5.WStatusID " & _
"left outer join WResponsible as T6 on T1.WRespID = T6.WRespID " & _
"left outer join WDept as T7 on T6.WDeptID = T7.WDeptID " & _
"left outer join Link_PortalMembers as T8 on T1.WUserID = T8.EDUserID " & _
"left outer join ReceiveSource as T9 on T1.ReceiveSource_ID = T9.RS_ID " & _
"left outer join Folder as T10 on T1.F_ID = T10.F_ID " & _
"left outer join SubFolder as T11 on T1.SF_ID = T11.SF_ID " & _
"left outer join WDept as T12 on T1.WDeptID = T12.WDeptID "


	Public Length As Integer = 20

	''' <summary>
	''' Names the base table that Select_Statement reads as T1.
	''' </summary>
	Public Table_Name As String = "Aitisi"

    #Region " Member Variables "

    ''' <summary>
    ''' Fields from here through f_WDeptID hold the request table's own columns (T1). They are typed
    ''' Object so they can hold whatever a reader supplies until a getter converts them.
    ''' </summary>
    Private f_AitisiID As Object

    Private f_AParalaviID As Object

    Private f_AEidosID As Object

    Private f_AStatusID As Object

    ''' <summary>
    ''' Its join to WResponsible brings in WRespName, WRespTel and WRespEmail, and, through that
    ''' person's own department, WDeptName.
    ''' </summary>
    Private f_WRespID As Object

    ''' <summary>
    ''' Matched in the query against Link_PortalMembers.EDUserID, which supplies the U_ columns.
    ''' </summary>
    Private f_WUserID As Object

    Private f_AText As Object

    Private f_ADateIn As Object

    Private f_ADateReceived As Object

    Private f_AProjectEndDate As Object

    Private f_AActualEndDate As Object

    Private f_AProtok As Object

    Private f_AComment As Object

    Private f_ACommentInt As Object

    Private f_ReceiveSource_ID As Object

    Private f_AStartDate As Object

	Private f_F_ID As Object

	Private f_SF_ID As Object

	Private f_AA_Arxeiou As Object

    ''' <summary>
    ''' The request's own department, joined separately from the responsible person's department;
    ''' see f_Aitisi_WDeptName.
    ''' </summary>
    Private f_WDeptID As Object

	''' <summary>
	''' Fields from here on receive columns of the joined lookup tables, which the left joins leave
	''' null when no lookup row matches.
	''' </summary>
	Private f_AParalaviDescr As Object

    Private f_AParalaviCost As Object

    Private f_AEidosDescr As Object

    Private f_ACatDescr As Object

    ''' <summary>
    ''' Comes from the kind table T3, not from the request row, so the category is reached through
    ''' AEidosID, and a request with no matching kind has no category either.
    ''' </summary>
    Private f_ACatID As Object


    Private f_WStatusName As Object

    Private f_WRespName As Object

    Private f_WRespTel As Object

    Private f_WRespEmail As Object

    ''' <summary>
    ''' Department of the responsible person (T7, joined on T6.WDeptID), which can differ from the
    ''' request's own department.
    ''' </summary>
    Private f_WDeptName As Object

    Private f_U_FirstName As Object

    Private f_U_LastName As Object

    Private f_U_isCitizen As Object

    Private f_U_bWRequest As Object

    Private f_U_EMail As Object

    Private f_U_DateIn As Object

    Private f_RS_Descr As Object

	Private f_F_Descr As Object

	Private f_SF_Descr As Object

	''' <summary>
	''' Department name joined through the request's own WDeptID (T12). The query aliases it because
	''' WDept is also joined as T7, and both would otherwise yield a column named WDeptName.
	''' </summary>
	Private f_Aitisi_WDeptName As Object
#End Region

    ''' <summary>
    ''' Returns a boxed Date or Nothing. The Try turns any failed conversion, for example a database
    ''' null or text that is not a date, into Nothing instead of an exception.
    ''' </summary>
    Public Property AActualEndDate() As Object Implements CitizenServ.Interfaces.IAitisi.AActualEndDate

        Get

            Try
                If f_AActualEndDate Is Nothing Then
                    Return Nothing
                End If
                Return CType(f_AActualEndDate, Date)
            Catch ex As Exception
                ' Because the property is typed Object, Return Nothing here yields a null
                ' reference, not the zero Date value.
                Return Nothing
            End Try

        End Get
        Set(ByVal value As Object)
            ' Stores the value as given. Conversion happens only on read, so an invalid value is
            ' kept and later reads back as Nothing.
            f_AActualEndDate = value
        End Set
    End Property

    ''' <summary>
    ''' String getter with no Try: Nothing passes through, other values go through VB string
    ''' conversion, and any conversion failure reaches the caller.
    ''' </summary>
    Public Property ACatDescr() As Object Implements CitizenServ.Interfaces.IAitisi.ACatDescr

        Get

            If f_ACatDescr Is Nothing Then
                Return Nothing
            End If
            Return CType(f_ACatDescr, String)

        End Get
        Set(ByVal value As Object)
            f_ACatDescr = value
        End Set
    End Property

    Public Property AComment() As Object Implements CitizenServ.Interfaces.IAitisi.AComment

        Get

            If f_AComment Is Nothing Then
                Return Nothing
            End If
            Return CType(f_AComment, String)

        End Get
        Set(ByVal value As Object)
            f_AComment = value
        End Set
    End Property

    Public Property ACommentInt() As Object Implements CitizenServ.Interfaces.IAitisi.ACommentInt

        Get

            If f_ACommentInt Is Nothing Then
                Return Nothing
            End If
            Return CType(f_ACommentInt, String)

        End Get
        Set(ByVal value As Object)
            f_ACommentInt = value
        End Set
    End Property

    Public Property ADateIn() As Object Implements CitizenServ.Interfaces.IAitisi.ADateIn

        Get

            Try
                If f_ADateIn Is Nothing Then
                    Return Nothing
                End If
                ' A String field is parsed by the VB conversion here; if parsing fails, the Catch
                ' below returns Nothing.
                Return CType(f_ADateIn, Date)
            Catch ex As Exception
                Return Nothing
            End Try

        End Get
        Set(ByVal value As Object)
            f_ADateIn = value
        End Set
    End Property

    Public Property ADateReceived() As Object Implements CitizenServ.Interfaces.IAitisi.ADateReceived

        Get

            Try
                If f_ADateReceived Is Nothing Then
                    Return Nothing
                End If
                Return CType(f_ADateReceived, Date)
            Catch ex As Exception
                Return Nothing
            End Try

        End Get
        Set(ByVal value As Object)
            f_ADateReceived = value
        End Set
    End Property

    ''' <summary>
    ''' Comes from T3, the same joined row that supplies ACatID.
    ''' </summary>
    Public Property AEidosDescr() As Object Implements CitizenServ.Interfaces.IAitisi.AEidosDescr

        Get

            If f_AEidosDescr Is Nothing Then
                Return Nothing
            End If
            Return CType(f_AEidosDescr, String)

        End Get
        Set(ByVal value As Object)
            f_AEidosDescr = value
        End Set
    End Property

    Public Property AEidosID() As Object Implements CitizenServ.Interfaces.IAitisi.AEidosID

        Get

            Try
                If f_AEidosID Is Nothing Then
                    Return Nothing
                End If
                Return CType(f_AEidosID, Integer)
            Catch ex As Exception
                Return Nothing
            End Try

        End Get
        Set(ByVal value As Object)
            f_AEidosID = value
        End Set
    End Property

    ''' <summary>
    ''' Shows the Integer pattern shared by the ID getters. A field holding the text "12" returns
    ''' boxed 12, and a Double 3.7 rounds to 4. Text like "abc" makes CType throw, so the Catch
    ''' returns Nothing.
    ''' </summary>
    Public Property AitisiID() As Object Implements CitizenServ.Interfaces.IAitisi.AitisiID

        Get

            Try
                If f_AitisiID Is Nothing Then
                    Return Nothing
                End If
                Return CType(f_AitisiID, Integer)
            Catch ex As Exception
                ' Callers cannot tell an unset ID from an unconvertible one, because both read
                ' back as Nothing.
                Return Nothing
            End Try

        End Get
        Set(ByVal value As Object)
            f_AitisiID = value
        End Set
    End Property

    ''' <summary>
    ''' Converted to String rather than to a number, so a numeric cost read from T2 comes back in
    ''' text form and callers must parse it before doing arithmetic.
    ''' </summary>
    Public Property AParalaviCost() As Object Implements CitizenServ.Interfaces.IAitisi.AParalaviCost

        Get

            If f_AParalaviCost Is Nothing Then
                Return Nothing
            End If
            Return CType(f_AParalaviCost, String)

        End Get
        Set(ByVal value As Object)
            f_AParalaviCost = value
        End Set
    End Property

    Public Property AParalaviDescr() As Object Implements CitizenServ.Interfaces.IAitisi.AParalaviDescr

        Get

            If f_AParalaviDescr Is Nothing Then
                Return Nothing
            End If
            Return CType(f_AParalaviDescr, String)

        End Get
        Set(ByVal value As Object)
            f_AParalaviDescr = value
        End Set
    End Property

    Public Property AParalaviID() As Object Implements CitizenServ.Interfaces.IAitisi.AParalaviID

        Get

            Try
                If f_AParalaviID Is Nothing Then
                    Return Nothing
                End If
                Return CType(f_AParalaviID, Integer)
            Catch ex As Exception
                Return Nothing
            End Try

        End Get
        Set(ByVal value As Object)
            f_AParalaviID = value
        End Set
    End Property

    Public Property AProjectEndDate() As Object Implements CitizenServ.Interfaces.IAitisi.AProjectEndDate

        Get

            Try
                If f_AProjectEndDate Is Nothing Then
                    Return Nothing
                End If
                Return CType(f_AProjectEndDate, Date)
            Catch ex As Exception
                Return Nothing
            End Try

        End Get
        Set(ByVal value As Object)
            f_AProjectEndDate = value
        End Set
    End Property

    Public Property AProtok() As Object Implements CitizenServ.Interfaces.IAitisi.AProtok

        Get

            Try
                If f_AProtok Is Nothing Then
                    Return Nothing
                End If
                Return CType(f_AProtok, Integer)
            Catch ex As Exception
                Return Nothing
            End Try

        End Get
        Set(ByVal value As Object)
            f_AProtok = value
        End Set
    End Property

    ''' <summary>
    ''' Resolved to WStatusName through WorkStatus, joined on T5.WStatusID.
    ''' </summary>
    Public Property AStatusID() As Object Implements CitizenServ.Interfaces.IAitisi.AStatusID

        Get

            Try
                If f_AStatusID Is Nothing Then
                    Return Nothing
                End If
                Return CType(f_AStatusID, Integer)
            Catch ex As Exception
                Return Nothing
            End Try

        End Get
        Set(ByVal value As Object)
            f_AStatusID = value
        End Set
    End Property

    Public Property AText() As Object Implements CitizenServ.Interfaces.IAitisi.AText

        Get

            If f_AText Is Nothing Then
                Return Nothing
            End If
            Return CType(f_AText, String)

        End Get
        Set(ByVal value As Object)
            f_AText = value
        End Set
    End Property

    ''' <summary>
    ''' Unlike the other Integer getters there is no Try here, so a value that cannot convert, such
    ''' as non-numeric text, throws to the caller. A Boolean field converts the VB way: True gives
    ''' -1 and False gives 0.
    ''' </summary>
    Public Property U_bWRequest() As Object Implements CitizenServ.Interfaces.IAitisi.U_bWRequest

        Get

            If f_U_bWRequest Is Nothing Then
                Return Nothing
            End If
            Return CType(f_U_bWRequest, Integer)

        End Get
        Set(ByVal value As Object)
            f_U_bWRequest = value
        End Set
    End Property

    Public Property U_FirstName() As Object Implements CitizenServ.Interfaces.IAitisi.U_FirstName

        Get

            If f_U_FirstName Is Nothing Then
                Return Nothing
            End If
            Return CType(f_U_FirstName, String)

        End Get
        Set(ByVal value As Object)
            f_U_FirstName = value
        End Set
    End Property

    ''' <summary>
    ''' Same unguarded conversion as U_bWRequest, including True reading back as -1.
    ''' </summary>
    Public Property U_isCitizen() As Object Implements CitizenServ.Interfaces.IAitisi.U_isCitizen

        Get

            If f_U_isCitizen Is Nothing Then
                Return Nothing
            End If
            Return CType(f_U_isCitizen, Integer)

        End Get
        Set(ByVal value As Object)
            f_U_isCitizen = value
        End Set
    End Property

    Public Property U_LastName() As Object Implements CitizenServ.Interfaces.IAitisi.U_LastName

        Get

            If f_U_LastName Is Nothing Then
                Return Nothing
            End If
            Return CType(f_U_LastName, String)

        End Get
        Set(ByVal value As Object)
            f_U_LastName = value
        End Set
    End Property

    ''' <summary>
    ''' Filled from T7, the responsible person's department; the request's own department name is in
    ''' Aitisi_WDeptName.
    ''' </summary>
    Public Property WDeptName() As Object Implements CitizenServ.Interfaces.IAitisi.WDeptName

        Get

            If f_WDeptName Is Nothing Then
                Return Nothing
            End If
            Return CType(f_WDeptName, String)

        End Get
        Set(ByVal value As Object)
            f_WDeptName = value
        End Set
    End Property

    Public Property WRespID() As Object Implements CitizenServ.Interfaces.IAitisi.WRespID

        Get

            Try
                If f_WRespID Is Nothing Then
                    Return Nothing
                End If
                Return CType(f_WRespID, Integer)
            Catch ex As Exception
                Return Nothing
            End Try

        End Get
        Set(ByVal value As Object)
            f_WRespID = value
        End Set
    End Property

    Public Property WRespName() As Object Implements CitizenServ.Interfaces.IAitisi.WRespName

        Get

            If f_WRespName Is Nothing Then
                Return Nothing
            End If
            Return CType(f_WRespName, String)

        End Get
        Set(ByVal value As Object)
            f_WRespName = value
        End Set
    End Property

    Public Property WRespTel() As Object Implements CitizenServ.Interfaces.IAitisi.WRespTel

        Get

            If f_WRespTel Is Nothing Then
                Return Nothing
            End If
            Return CType(f_WRespTel, String)

        End Get
        Set(ByVal value As Object)
            f_WRespTel = value
        End Set
    End Property

    Public Property WStatusName() As Object Implements CitizenServ.Interfaces.IAitisi.WStatusName

        Get

            If f_WStatusName Is Nothing Then
                Return Nothing
            End If
            Return CType(f_WStatusName, String)

        End Get
        Set(ByVal value As Object)
            f_WStatusName = value
        End Set
    End Property

    Public Property WUserID() As Object Implements CitizenServ.Interfaces.IAitisi.WUserID

        Get

            Try
                If f_WUserID Is Nothing Then
                    Return Nothing
                End If
                Return CType(f_WUserID, Integer)
            Catch ex As Exception
                Return Nothing
            End Try

        End Get
        Set(ByVal value As Object)
            f_WUserID = value
        End Set
    End Property

    ''' <summary>
    ''' Setting this changes only this object's field. The query derives it from the kind, so after
    ''' an assignment it can disagree with AEidosID.
    ''' </summary>
    Public Property ACatID() As Object Implements CitizenServ.Interfaces.IAitisi.ACatID

        Get

            Try
                If f_ACatID Is Nothing Then
                    Return Nothing
                End If
                Return CType(f_ACatID, Integer)
            Catch ex As Exception
                Return Nothing
            End Try

        End Get
        Set(ByVal value As Object)
            f_ACatID = value
        End Set
    End Property

    Public Property ReceiveSource_ID() As Object Implements CitizenServ.Interfaces.IAitisi.ReceiveSource_ID

        Get

            Try
                If f_ReceiveSource_ID Is Nothing Then
                    Return Nothing
                End If
                Return CType(f_ReceiveSource_ID, Integer)
            Catch ex As Exception
                Return Nothing
            End Try

        End Get
        Set(ByVal value As Object)
            f_ReceiveSource_ID = value
        End Set
    End Property

    Public Property RS_Descr() As Object Implements CitizenServ.Interfaces.IAitisi.RS_Descr

        Get

            If f_RS_Descr Is Nothing Then
                Return Nothing
            End If
            Return CType(f_RS_Descr, String)

        End Get
        Set(ByVal value As Object)
            f_RS_Descr = value
        End Set
    End Property

    Public Property U_EMail() As Object Implements CitizenServ.Interfaces.IAitisi.U_EMail

        Get

            If f_U_EMail Is Nothing Then
                Return Nothing
            End If
            Return CType(f_U_EMail, String)

        End Get
        Set(ByVal value As Object)
            f_U_EMail = value
        End Set
    End Property

    Public Property WRespEmail() As Object Implements CitizenServ.Interfaces.IAitisi.WRespEmail

        Get

            If f_WRespEmail Is Nothing Then
                Return Nothing
            End If
            Return CType(f_WRespEmail, String)

        End Get
        Set(ByVal value As Object)
            f_WRespEmail = value
        End Set
    End Property

    Public Property AStartDate() As Object Implements CitizenServ.Interfaces.IAitisi.AStartDate

        Get

            Try
                If f_AStartDate Is Nothing Then
                    Return Nothing
                End If
                Return CType(f_AStartDate, Date)
            Catch ex As Exception
                Return Nothing
            End Try

        End Get
        Set(ByVal value As Object)
            f_AStartDate = value
        End Set
    End Property

    ''' <summary>
    ''' Date from the linked portal member row, not from the request; a null from an unmatched
    ''' member join fails conversion and reads as Nothing.
    ''' </summary>
    Public Property U_DateIn() As Object Implements CitizenServ.Interfaces.IAitisi.U_DateIn

        Get

            Try
                If f_U_DateIn Is Nothing Then
                    Return Nothing
                End If
                Return CType(f_U_DateIn, Date)
            Catch ex As Exception
                Return Nothing
            End Try

        End Get
        Set(ByVal value As Object)
            f_U_DateIn = value
        End Set
    End Property

	Public Property F_Descr() As Object Implements CitizenServ.Interfaces.IAitisi.F_Descr

		Get

			If f_F_Descr Is Nothing Then
				Return Nothing
			End If
			Return CType(f_F_Descr, String)

		End Get
		Set(ByVal value As Object)
			f_F_Descr = value
		End Set
	End Property

	Public Property F_ID() As Object Implements CitizenServ.Interfaces.IAitisi.F_ID

		Get

			Try
				If f_F_ID Is Nothing Then
					Return Nothing
				End If
				Return CType(f_F_ID, Integer)
			Catch ex As Exception
				Return Nothing
			End Try

		End Get
		Set(ByVal value As Object)
			f_F_ID = value
		End Set
	End Property

	Public Property SF_Descr() As Object Implements CitizenServ.Interfaces.IAitisi.SF_Descr

		Get

			If f_SF_Descr Is Nothing Then
				Return Nothing
			End If
			Return CType(f_SF_Descr, String)

		End Get
		Set(ByVal value As Object)
			f_SF_Descr = value
		End Set
	End Property

	''' <summary>
	''' Folder and subfolder IDs are separate columns on the request. The query joins SubFolder on
	''' T1.SF_ID alone, so SF_Descr does not check that the subfolder belongs to F_ID's folder.
	''' </summary>
	Public Property SF_ID() As Object Implements CitizenServ.Interfaces.IAitisi.SF_ID

		Get

			Try
				If f_SF_ID Is Nothing Then
					Return Nothing
				End If
				Return CType(f_SF_ID, Integer)
			Catch ex As Exception
				Return Nothing
			End Try

		End Get
		Set(ByVal value As Object)
			f_SF_ID = value
		End Set
	End Property


	''' <summary>
	''' Integer-converted like the IDs, so a non-numeric value reads as Nothing.
	''' </summary>
	Public Property AA_Arxeiou() As Object Implements CitizenServ.Interfaces.IAitisi.AA_Arxeiou

		Get

			Try
				If f_AA_Arxeiou Is Nothing Then
					Return Nothing
				End If
				Return CType(f_AA_Arxeiou, Integer)
			Catch ex As Exception
				Return Nothing
			End Try

		End Get
		Set(ByVal value As Object)
			f_AA_Arxeiou = value
		End Set
	End Property

	Public Property Aitisi_WDeptName() As Object Implements CitizenServ.Interfaces.IAitisi.Aitisi_WDeptName

		Get

			If f_Aitisi_WDeptName Is Nothing Then
				Return Nothing
			End If
			Return CType(f_Aitisi_WDeptName, String)

		End Get
		Set(ByVal value As Object)
			f_Aitisi_WDeptName = value
		End Set
	End Property


''' <summary>
''' Setting this does not update Aitisi_WDeptName; the two only match as read by the query.
''' </summary>
Public Property WDeptID() As Object Implements CitizenServ.Interfaces.IAitisi.WDeptID

		Get

			Try
				If f_WDeptID Is Nothing Then
					Return Nothing
				End If
				Return CType(f_WDeptID, Integer)
			Catch ex As Exception
				Return Nothing
			End Try

		End Get
		Set(ByVal value As Object)
			f_WDeptID = value
		End Set
	End Property


    ''' <summary>
    ''' Assigns Nothing to every property through its setter. Each setter stores directly and Object
    ''' fields already start as Nothing, so the new object is in the same state as with no
    ''' assignments, and every getter returns Nothing.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        AActualEndDate = Nothing
        ACatDescr = Nothing
        ACatID = Nothing
        AComment = Nothing
        ACommentInt = Nothing
        ADateIn = Nothing
        ADateReceived = Nothing
        AEidosDescr = Nothing
        AEidosID = Nothing
        AitisiID = Nothing
        AParalaviCost = Nothing
        AParalaviDescr = Nothing
        AParalaviID = Nothing
        AProjectEndDate = Nothing
        AProtok = Nothing
        AStatusID = Nothing
        AText = Nothing
        U_bWRequest = Nothing
        U_FirstName = Nothing
        U_isCitizen = Nothing
        U_LastName = Nothing
        WDeptName = Nothing
        WRespID = Nothing
        WRespName = Nothing
        WRespTel = Nothing
        WStatusName = Nothing
        WUserID = Nothing
        ReceiveSource_ID = Nothing
        RS_Descr = Nothing
        U_EMail = Nothing
        WRespEmail = Nothing
        AStartDate = Nothing
        U_DateIn = Nothing
		F_ID = Nothing
		SF_ID = Nothing
		F_Descr = Nothing
		SF_Descr = Nothing
		AA_Arxeiou = Nothing
		WDeptID = Nothing
		Aitisi_WDeptName = Nothing

    End Sub

End Class
