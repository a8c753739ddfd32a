' Applies save and delete rules for portal member accounts held in PortalMembers, and decides
' whether the members list can be shown. Save_Data requires a user name and a password. It updates
' when EDUserID is set, and otherwise inserts only after isDuplicate, which signals a clash by
' throwing rather than by returning True. Check_Constraint likewise throws when the user still has
' rows in Aitisi or WorkRequest. Manage_PortalMembers checks that the Link_PortalMembers view
' exists, then reads the Portal_LinkServer default value to choose its result.
Imports CitizenServ.Objects
Imports CitizenServ.DAL

Public Class BR_PortalMembers

#Region " Member Methods "

    Public Shared Function Save_Data(ByVal obj_Data As PortalMembers) As Integer

        Dim arc As New ArrayList()
        Dim error_msg As String = ""

        If obj_Data.U_Name Is Nothing Or obj_Data.U_Name = "" Then
            arc.Add("Το πεδίο 'Όνομα Χρήστη' δεν μπορεί να είναι κενό.")
        End If
        ' Both fields are always checked, so a form with neither filled yields two lines in one
        ' exception.
        If obj_Data.U_Pass Is Nothing Or obj_Data.U_Pass = "" Then
            arc.Add("Το πεδίο 'Κωδικός Χρήστη' δεν μπορεί να είναι κενό.")
        End If

        If arc.Count > 0 Then
            Dim i As Integer
            For i = 0 To arc.Count - 1
                error_msg = error_msg & vbCrLf & arc(i)
            Next
            Throw New System.ApplicationException(error_msg)
        End If

        Dim rtn As Integer
        Try
            If Not obj_Data.EDUserID Is Nothing Then
                Provide_Data.UpdateSqlPortalMembers(obj_Data)
            Else
                Try
                    If Not isDuplicate(obj_Data) Then
                        rtn = Provide_Data.AddSqlPortalMembers(obj_Data)
                    End If
                Catch ex As Exception
                    ' A duplicate never reaches the insert, because isDuplicate throws. That
                    ' exception is rethrown here as a new ApplicationException that carries only
                    ' its message.
                    Throw New System.ApplicationException(ex.Message)
                End Try
            End If
        Catch ex As Exception
            Throw ex
        End Try
        ' rtn stays 0 on the update path.
        Return rtn
    End Function

    Public Shared Function isDuplicate(ByVal o As PortalMembers) As Boolean
        Dim ds As New DataSet
        ' E-mail is checked before user name, so when both clash only the e-mail message is
        ' raised. No collation is given, so matching follows the column's own collation.
        ds = GetDataSet("select 1 as ch from PortalMembers where U_EMail = '" & Replace(o.U_EMail & "", "'", "''") & "'")
        If ds.Tables.Count > 0 Then
            If ds.Tables(0).Rows.Count > 0 Then
                If ds.Tables(0).Rows(0)("ch") = 1 Then
                    Throw New System.ApplicationException("Υπάρχει χρήστης με το ίδιο E-Mail.")
                End If
            End If
        End If
        ds = New DataSet
        ds = GetDataSet("select 1 as ch from PortalMembers where U_Name = '" & Replace(o.U_Name & "", "'", "''") & "'")
        If ds.Tables.Count > 0 Then
            If ds.Tables(0).Rows.Count > 0 Then
                If ds.Tables(0).Rows(0)("ch") = 1 Then
                    Throw New System.ApplicationException("Υπάρχει χρήστης με το ίδιο 'Όνομα Χρήστη'.")
                End If
            End If
        End If
        ' Reaching here means neither query found a row, so the method never returns True.
        Return False
    End Function

    Public Shared Function Check_Constraint(ByVal pID As String) As Boolean
        Dim ds As New DataSet
        ' pID is quote-escaped the same way. The certificates check in Aitisi runs first, so its
        ' message wins when both tables reference the user.
        ds = GetDataSet("select 1 as ch, * from Aitisi where WUserID = '" & Replace(pID, "'", "''") & "'")
        If ds.Tables.Count > 0 Then
            If ds.Tables(0).Rows.Count > 0 Then
                If ds.Tables(0).Rows(0)("ch") = 1 Then
                    Throw New System.ApplicationException("Ο χρήστης έχει Πιστοποιητικά, τα οποία πρέπει να διαγράψετε.")
                End If
            End If
        End If
        ds = New DataSet
        ds = GetDataSet("select 1 as ch, * from WorkRequest where WUserID = '" & Replace(pID, "'", "''") & "'")
        If ds.Tables.Count > 0 Then
            If ds.Tables(0).Rows.Count > 0 Then
                If ds.Tables(0).Rows(0)("ch") = 1 Then
                    Throw New System.ApplicationException("Ο χρήστης έχει Αιτήματα, τα οποία πρέπει να διαγράψετε.")
                End If
            End If
        End If
        ' False means the user has no dependent rows; a dependent row surfaces only as an
        ' exception.
        Return False
    End Function

    Public Shared Function Manage_PortalMembers() As Boolean
        Dim ds As New DataSet
        Try
            ' max(1) over no rows still returns one row with NULL, so fo is DBNull when the view
            ' is missing and 1 when it exists.
            ds = GetDataSet("select max(1) as fo from sysobjects where [name] = 'Link_PortalMembers' and OBJECTPROPERTY(id, N'IsView') = 1")
            If ds.Tables.Count > 0 Then
                If ds.Tables(0).Rows.Count > 0 Then
                    If ds.Tables(0).Rows(0)("fo") Is DBNull.Value Then
                        Throw New System.ApplicationException("Πρέπει να δημιουργήσετε την View των Χρηστών για την προβολή των δεδομένων." & vbCrLf & "[Μενού : Εργαλεία --> Διαχείριση --> Απεικόνιση Πίνακα Χρηστών]")
                    ElseIf ds.Tables(0).Rows(0)("fo") = 1 Then
                        ' Loads the default values keyed "Portal_LinkServer" for the current
                        ' application.
                        Dim col As DefaultValueCollection = Load_Data.LoadAllDefaultValueFromDb("", CitizenServ.DAL.Globals.App_ID, "Portal_LinkServer", "", -1)
                        ' Exactly one entry with a null or empty value gives True, and one entry
                        ' with any other value gives False. Zero entries, or several, give True.
                        If col.Count = 1 Then
                            If col(0).DefValue Is DBNull.Value Then
                                Return True
                            ElseIf col(0).DefValue = "" Then
                                Return True
                            End If
                            Return False
                        Else
                            Return True
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            ' The missing-view exception raised above is also caught here and rethrown with the
            ' same message, as is any query or load failure.
            Throw New System.ApplicationException(ex.Message)
        End Try
    End Function

#End Region

End Class
