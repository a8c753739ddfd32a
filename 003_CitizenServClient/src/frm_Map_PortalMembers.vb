''' <summary>
''' Sets up access to an external portal-members table: a linked server, a login on it, and a view
''' over the table. The linked-server step fills in the server name and enables the login inputs,
''' and the login step disables them again on success. The view step builds a SELECT from the column
''' names typed by the user and replaces `dbo.Link_PortalMembers` with it. It then saves every field
''' as a default value, and the Load handler reads those defaults back to prefill the form. Each
''' database action opens its own connection, and its Finally block closes and disposes it.
''' </summary>
Public Class frm_Map_PortalMembers

#Region "Create Link Server"

    ''' <summary>
    ''' Runs `sp_addlinkedserver` with the typed server name and the selected provider. A result
    ''' equal to zero counts as success, and any other result is shown in brackets in the failure
    ''' message.
    ''' </summary>
    Private Sub ubt_Create_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ubt_Create.Click
        Dim local_write As SqlClient.SqlCommand
        ' The connection is local to this handler, and the Finally block below closes it if it is
        ' not already closed, then disposes it.
        Dim local_connection As SqlClient.SqlConnection = DAL.Globals.GetNewConnection() 'WRITE
        local_write = Nothing
        Dim str As String = ""
        Try
            Me.Cursor = Cursors.WaitCursor()
            local_write = New SqlClient.SqlCommand("EXEC sp_addlinkedserver @server, @srvproduct", local_connection)
            local_write.Parameters.AddWithValue("@server", txt_ServerName.Text)
            ' Prefixing with `""` turns a Nothing `SelectedValue` into an empty string, so the
            ' parameter is never given a null object.
            local_write.Parameters.AddWithValue("@srvproduct", "" & cmb_Provider.SelectedValue)
            str = local_write.ExecuteScalar()
            Me.Cursor = Cursors.Default
            ' Only this zero result unlocks the login section. After an exception, or a nonzero
            ' result, the login inputs keep whatever enabled state they had.
            If str = 0 Then
                MessageBox.Show("Ο Linked Server δημιουργήθηκε επιτυχώς.", "Link Server...", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' Copies the new server name into the login section so that
                ' `ubt_CreateLogIn_Click` targets the server just created.
                txt_Log_ServName.Text = txt_ServerName.Text
                txt_Log_LocalUser.Enabled = True
                txt_Log_RemotePassword.Enabled = True
                txt_Log_RemoteUser.Enabled = True
                ubt_CreateLogIn.Enabled = True
            Else
                MessageBox.Show("Αποτυχία Δημιουργίας Linked Server." & vbNewLine & vbNewLine & "[" & str & "]", "Link Server...", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception
            ' The cursor is reset here and also after a normal call, because the Finally block
            ' does not touch it.
            Me.Cursor = Cursors.Default
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την δημιουργία του Linked Server." & vbNewLine & vbNewLine & "[" & ex.Message & "]", "Link Server...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If Not local_write Is Nothing Then local_write.Dispose()
            If Not local_connection Is Nothing Then
                If Not local_connection.State = ConnectionState.Closed Then local_connection.Close()
                local_connection.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Runs `sp_addlinkedsrvlogin` for the server shown in `txt_Log_ServName`, mapping an optional
    ''' local login to optional remote credentials. On success it disables the login inputs again.
    ''' </summary>
    Private Sub ubt_CreateLogIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ubt_CreateLogIn.Click
        Dim local_write As SqlClient.SqlCommand
        Dim local_connection As SqlClient.SqlConnection = DAL.Globals.GetNewConnection() 'WRITE
        local_write = Nothing
        Dim str As String = ""
        Dim local_user As Object
        Dim remote_pass As Object
        Dim remote_user As Object
        Dim str_Execute As String
        Try
            Me.Cursor = Cursors.WaitCursor()
            ' Each empty text box becomes `DBNull.Value`, so the procedure receives SQL NULL
            ' rather than an empty string. For example, an empty local user maps the login for all
            ' local logins instead of a login named "".
            If txt_Log_LocalUser.Text = "" Then
                local_user = DBNull.Value
            Else
                local_user = txt_Log_LocalUser.Text
            End If
            If txt_Log_RemoteUser.Text = "" Then
                remote_user = DBNull.Value
            Else
                remote_user = txt_Log_RemoteUser.Text
            End If
            If txt_Log_RemotePassword.Text = "" Then
                remote_pass = DBNull.Value
            Else
                remote_pass = txt_Log_RemotePassword.Text
            End If
            str_Execute = "EXEC sp_addlinkedsrvlogin @rmtsrvname, "
            ' The literal second argument is the procedure's `useself` flag. It is 'true' only
            ' when both remote user and password are empty, so the local login's own credentials
            ' are used. If either one is filled in, it is 'false' and the remote pair is sent.
            If remote_user Is DBNull.Value AndAlso remote_pass Is DBNull.Value Then
                str_Execute &= "'true', @locallogin, @rmtuser, @rmtpassword"
            Else
                str_Execute &= "'false', @locallogin, @rmtuser, @rmtpassword"
            End If
            local_write = New SqlClient.SqlCommand(str_Execute, local_connection)
            local_write.Parameters.AddWithValue("@rmtsrvname", txt_Log_ServName.Text)
            local_write.Parameters.AddWithValue("@locallogin", local_user)
            local_write.Parameters.AddWithValue("@rmtuser", remote_user)
            local_write.Parameters.AddWithValue("@rmtpassword", remote_pass)
            ' The result is judged exactly like the linked-server step: zero means success, and
            ' anything else is echoed in the error message.
            str = local_write.ExecuteScalar()
            Me.Cursor = Cursors.Default
            If str = 0 Then
                MessageBox.Show("Το Log In δημιουργήθηκε επιτυχώς.", "Log In...", MessageBoxButtons.OK, MessageBoxIcon.Information)
                txt_Log_LocalUser.Enabled = False
                txt_Log_RemotePassword.Enabled = False
                txt_Log_RemoteUser.Enabled = False
                ubt_CreateLogIn.Enabled = False
            Else
                MessageBox.Show("Αποτυχία Δημιουργίας Log In." & vbNewLine & vbNewLine & "[" & str & "]", "Log In...", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την δημιουργία του Log In στον Linked Server " & txt_Log_ServName.Text & "." & vbNewLine & vbNewLine & "[" & ex.Message & "]", "Log In...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If Not local_write Is Nothing Then local_write.Dispose()
            If Not local_connection Is Nothing Then
                If Not local_connection.State = ConnectionState.Closed Then local_connection.Close()
                local_connection.Dispose()
            End If
        End Try
    End Sub

#End Region

#Region "Create View for Portal Members"

    ''' <summary>
    ''' Closes the form without creating anything or saving any default values.
    ''' </summary>
    Private Sub UiButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UiButton2.Click
        Me.Close()
    End Sub

    ' δημιουργία view:
    Private Sub ubt_CreateView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ubt_CreateView.Click
        Dim local_write As SqlClient.SqlCommand
        Dim local_connection As SqlClient.SqlConnection = DAL.Globals.GetNewConnection() 'WRITE
        local_write = Nothing
        Dim str As String = ""
        Dim ID_f As String
        Dim Mail_f As String
        Dim DateIn_f As String = ""
        Dim FirstName_f As String = ""
        Dim LastName_f As String
        Dim City_f As String
        Dim Dim_Gender As String
        Dim isCitizen_f As String
        Dim DB_f As String
        Dim Web_f As String = ""
        Dim temp_cr_view As String = ""
        Dim Str_cr_view As String = ""

        ' Database and table names are required before anything runs. Exiting here happens before
        ' the Try, so the form stays open for correction.
        If txt_TableName.Text = "" Or txt_DBName.Text = "" Then
            MessageBox.Show("Πρέπει να δώσετε τιμές σε 'Όνομα Βάσης' και 'Όνομα Πίνακα'.")
            Exit Sub
        End If

        Try
            Me.Cursor = Cursors.WaitCursor()

            ' Field variables left unassigned stay Nothing, and VB's `&` treats Nothing as an
            ' empty string. Empty inputs therefore simply drop out of the concatenation below.
            If txt_ID.Text <> "" Then
                ' ID is the only fragment without a leading comma, because it comes first in the
                ' select list.
                ID_f = QuoteIdentifier(txt_ID.Text) & " as EDUserID"
            End If
            If txt_Mail.Text <> "" Then
                Mail_f = ", " & QuoteIdentifier(txt_Mail.Text) & " as U_Email"
            End If
            If txt_DateIn.Text <> "" Then
                DateIn_f = ", " & QuoteIdentifier(txt_DateIn.Text) & " as U_DateIn"
            End If
            If txt_First.Text <> "" Then
                FirstName_f = ", " & QuoteIdentifier(txt_First.Text) & " as U_FirstName"
            End If
            If txt_Last.Text <> "" Then
                LastName_f = ", " & QuoteIdentifier(txt_Last.Text) & " as U_LastName"
            End If
            If txt_Merida.Text <> "" Then
                City_f = ", " & QuoteIdentifier(txt_Merida.Text) & " as Dim_Merida"
            End If
            If txt_Melos.Text <> "" Then
                Dim_Gender = ", " & QuoteIdentifier(txt_Melos.Text) & " as Dim_AA"
            End If
            If txt_isCitizen.Text <> "" Then
                isCitizen_f = ", " & QuoteIdentifier(txt_isCitizen.Text) & " as U_isCitizen"
            End If
            If txt_WRequest.Text <> "" Then
                Web_f = ", " & QuoteIdentifier(txt_WRequest.Text) & " as U_bWRequest"
            End If

            ' create view:
            temp_cr_view = ID_f & Mail_f & DateIn_f & FirstName_f & LastName_f & City_f & Dim_Gender & isCitizen_f & Web_f
            ' With every column box empty there is nothing to select. The Exit Sub runs the
            ' Finally block, but it skips the final `Close`, so the user can fill in fields.
            If temp_cr_view = "" Then
                Me.Cursor = Cursors.Default
                MessageBox.Show("Πρέπει να δώσετε τιμές στα πεδία.")
                Exit Sub
            End If
            ' When ID is empty, the list starts with the Mail fragment's comma. For example, ",
            ' [Email] as U_Email" becomes " [Email] as U_Email" after `Mid(…, 2)` strips the first
            ' character.
            If temp_cr_view.StartsWith(",") Then
                temp_cr_view = Mid(temp_cr_view, 2)
            End If

            ' Worked example with ID "UserId", Mail "Email", database "Portal", table "Members"
            ' and no linked server: "select [UserId] as EDUserID,  [Email] as U_Email from
            ' [Portal].dbo.[Members]".
            temp_cr_view = "select " & temp_cr_view & " from "

            ' A linked server adds a fourth name part, giving, for instance,
            ' [SRV].[Portal].dbo.[Members]. In both branches the schema is fixed to dbo.
            If txt_LinkServer.Text <> "" Then
                DB_f = QuoteIdentifier(txt_LinkServer.Text) & "." & QuoteIdentifier(txt_DBName.Text) & ".dbo." & QuoteIdentifier(txt_TableName.Text)
            Else
                DB_f = QuoteIdentifier(txt_DBName.Text) & ".dbo." & QuoteIdentifier(txt_TableName.Text)
            End If

            temp_cr_view = temp_cr_view & DB_f
            ' Drops the view only if it already exists as a view, so the CREATE below cannot fail
            ' with a duplicate name. This runs as its own command because SQL Server requires
            ' CREATE VIEW to be the first statement in its batch.
            local_write = New SqlClient.SqlCommand("if exists (select * from dbo.sysobjects where id = object_id(N'[dbo].[Link_PortalMembers]') and OBJECTPROPERTY(id, N'IsView') = 1)" & vbCrLf & "drop view [dbo].[Link_PortalMembers] ", local_connection)
            local_write.ExecuteNonQuery()

            ' The view always gets the same name, so each run replaces the previous mapping
            ' entirely.
            temp_cr_view = "CREATE VIEW dbo.Link_PortalMembers AS " & vbCrLf & temp_cr_view

            local_write = New SqlClient.SqlCommand(temp_cr_view, local_connection)
            local_write.ExecuteNonQuery()

            MessageBox.Show("Επιτυχής δημιουργία View.")

            ' συγχρονισμός πεδίων με Portal Members - Αποθήκευση στις Αρχικοποιημένες Τιμές:
            Try
                ' Empty text boxes are saved as empty strings. The Load handler ignores empty
                ' values, so those fields come back blank.
                DAL.Globals.SetDefaultValue(DAL.Globals.App_ID, "Portal_ID", "" & txt_ID.Text)
                DAL.Globals.SetDefaultValue(DAL.Globals.App_ID, "Portal_Mail", "" & txt_Mail.Text)
                DAL.Globals.SetDefaultValue(DAL.Globals.App_ID, "Portal_DateIn", "" & txt_DateIn.Text)
                DAL.Globals.SetDefaultValue(DAL.Globals.App_ID, "Portal_FirstName", "" & txt_First.Text)
                DAL.Globals.SetDefaultValue(DAL.Globals.App_ID, "Portal_LastName", "" & txt_Last.Text)
                DAL.Globals.SetDefaultValue(DAL.Globals.App_ID, "Portal_Merida", "" & txt_Merida.Text)
                DAL.Globals.SetDefaultValue(DAL.Globals.App_ID, "Portal_Melos", "" & txt_Melos.Text)
                DAL.Globals.SetDefaultValue(DAL.Globals.App_ID, "Portal_isCitizen", "" & txt_isCitizen.Text)
                DAL.Globals.SetDefaultValue(DAL.Globals.App_ID, "Portal_WRequest", "" & txt_WRequest.Text)
                DAL.Globals.SetDefaultValue(DAL.Globals.App_ID, "Portal_DB", "" & txt_DBName.Text)
                DAL.Globals.SetDefaultValue(DAL.Globals.App_ID, "Portal_TableName", "" & txt_TableName.Text)
                ' An empty linked-server value is what makes the Load handler default to the
                ' in-database option next time.
                DAL.Globals.SetDefaultValue(DAL.Globals.App_ID, "Portal_LinkServer", "" & txt_LinkServer.Text)
            Catch ex As Exception
                MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την αποθήκευση των τιμών των πεδίων.", "Αποθήκευση Τιμών Πεδίων...", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Catch ex As Exception
            ' This handler reports failures of the drop, of the CREATE, and of building the
            ' statement. Execution then continues past the Try, so the form still closes.
            Me.Cursor = Cursors.Default
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την δημιουργία της View." & vbNewLine & vbNewLine & "[" & ex.Message & "]", "Log In...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If Not local_write Is Nothing Then local_write.Dispose()
            If Not local_connection Is Nothing Then
                If Not local_connection.State = ConnectionState.Closed Then local_connection.Close()
                local_connection.Dispose()
            End If
        End Try
        ' Reached after success and after a caught exception, so the form closes in both cases. It
        ' is not reached after the two validation exits above.
        Me.Cursor = Cursors.Default
        Me.Close()
    End Sub

    ''' <summary>
    ''' Wraps a name in square brackets and doubles any `]` inside it, so a name containing brackets
    ''' stays one identifier. For example, a]b becomes [a]]b].
    ''' </summary>
    Private Shared Function QuoteIdentifier(ByVal name As String) As String
        Return "[" & name.Replace("]", "]]") & "]"
    End Function

    ''' <summary>
    ''' Selects the first provider, then prefills each input from its saved default value. Finally
    ''' it chooses the in-database or linked-server layout.
    ''' </summary>
    Private Sub frm_Map_PortalMembers_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cmb_Provider.SelectedIndex = 0
        ' συγχρονισμός πεδίων με Portal Members:
        ' Αφου διαβαστούν οι Αρχικοποιημένες Τιμές
        Dim list_DefValues As CitizenServ.Objects.DefaultValueCollection
        ' ΑΡΙΘΜΟΣ ΑΙΤΗΣΗΣ
        list_DefValues = DAL.Load_Data.LoadAllDefaultValueFromDb("", DAL.Globals.App_ID, "Portal_ID", "", -1)
        ' A saved value is applied only when the lookup returns exactly one entry and that entry
        ' is not empty. Otherwise the text box keeps its designer value. Every block below follows
        ' the same rule.
        If list_DefValues.Count = 1 Then
            If list_DefValues.Item(0).DefValue <> "" Then
                txt_ID.Text = list_DefValues.Item(0).DefValue
            End If
        End If

        'Email
        list_DefValues = DAL.Load_Data.LoadAllDefaultValueFromDb("", DAL.Globals.App_ID, "Portal_Mail", "", -1)
        If list_DefValues.Count = 1 Then
            If list_DefValues.Item(0).DefValue <> "" Then
                txt_Mail.Text = list_DefValues.Item(0).DefValue
            End If
        End If

        'DateIn
        list_DefValues = DAL.Load_Data.LoadAllDefaultValueFromDb("", DAL.Globals.App_ID, "Portal_DateIn", "", -1)
        If list_DefValues.Count = 1 Then
            If list_DefValues.Item(0).DefValue <> "" Then
                txt_DateIn.Text = list_DefValues.Item(0).DefValue
            End If
        End If

        'FirstName
        list_DefValues = DAL.Load_Data.LoadAllDefaultValueFromDb("", DAL.Globals.App_ID, "Portal_FirstName", "", -1)
        If list_DefValues.Count = 1 Then
            If list_DefValues.Item(0).DefValue <> "" Then
                txt_First.Text = list_DefValues.Item(0).DefValue
            End If
        End If
        'LastName
        list_DefValues = DAL.Load_Data.LoadAllDefaultValueFromDb("", DAL.Globals.App_ID, "Portal_LastName", "", -1)
        If list_DefValues.Count = 1 Then
            If list_DefValues.Item(0).DefValue <> "" Then
                txt_Last.Text = list_DefValues.Item(0).DefValue
            End If
        End If

        'Merida
        list_DefValues = DAL.Load_Data.LoadAllDefaultValueFromDb("", DAL.Globals.App_ID, "Portal_Merida", "", -1)
        If list_DefValues.Count = 1 Then
            If list_DefValues.Item(0).DefValue <> "" Then
                txt_Merida.Text = list_DefValues.Item(0).DefValue
            End If
        End If

        'Melos
        list_DefValues = DAL.Load_Data.LoadAllDefaultValueFromDb("", DAL.Globals.App_ID, "Portal_Melos", "", -1)
        If list_DefValues.Count = 1 Then
            If list_DefValues.Item(0).DefValue <> "" Then
                txt_Melos.Text = list_DefValues.Item(0).DefValue
            End If
        End If

        'isCitizen
        list_DefValues = DAL.Load_Data.LoadAllDefaultValueFromDb("", DAL.Globals.App_ID, "Portal_isCitizen", "", -1)
        If list_DefValues.Count = 1 Then
            If list_DefValues.Item(0).DefValue <> "" Then
                txt_isCitizen.Text = list_DefValues.Item(0).DefValue
            End If
        End If

        'WRequest
        list_DefValues = DAL.Load_Data.LoadAllDefaultValueFromDb("", DAL.Globals.App_ID, "Portal_WRequest", "", -1)
        If list_DefValues.Count = 1 Then
            If list_DefValues.Item(0).DefValue <> "" Then
                txt_WRequest.Text = list_DefValues.Item(0).DefValue
            End If
        End If

        ' load DB Name from Default Value:
        list_DefValues = DAL.Load_Data.LoadAllDefaultValueFromDb("", DAL.Globals.App_ID, "Portal_DB", "", -1)
        If list_DefValues.Count = 1 Then
            If list_DefValues.Item(0).DefValue <> "" Then
                txt_DBName.Text = list_DefValues.Item(0).DefValue
            End If
        End If

        ' load Table Name from Default Value.
        list_DefValues = DAL.Load_Data.LoadAllDefaultValueFromDb("", DAL.Globals.App_ID, "Portal_TableName", "", -1)
        If list_DefValues.Count = 1 Then
            If list_DefValues.Item(0).DefValue <> "" Then
                txt_TableName.Text = list_DefValues.Item(0).DefValue
            End If
        End If

        ' load Link Server Name from Default Value.
        list_DefValues = DAL.Load_Data.LoadAllDefaultValueFromDb("", DAL.Globals.App_ID, "Portal_LinkServer", "", -1)
        If list_DefValues.Count = 1 Then
            If list_DefValues.Item(0).DefValue <> "" Then
                txt_LinkServer.Text = list_DefValues.Item(0).DefValue
            End If
        End If

        ' With no saved linked server, the in-database option is selected and the linked-server
        ' group is hidden. When a linked server is present, the radio buttons keep their designer
        ' state.
        If txt_LinkServer.Text = "" Then
            rdb_InDB.Checked = True
            rdb_OutofDB.Checked = False
            UiGroupBox1.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' This handler and the one below set the same group box from opposite radio buttons, so either
    ''' change event leaves the linked-server group shown exactly when "out of DB" is selected.
    ''' </summary>
    Private Sub rdb_InDB_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdb_InDB.CheckedChanged
        If rdb_InDB.Checked = True Then
            UiGroupBox1.Visible = False
        Else
            UiGroupBox1.Visible = True
        End If
    End Sub

    Private Sub rdb_OutofDB_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdb_OutofDB.CheckedChanged
        If rdb_OutofDB.Checked = True Then
            UiGroupBox1.Visible = True
        Else
            UiGroupBox1.Visible = False
        End If
    End Sub

#End Region

#Region "Help"
    Private Sub ubt_Help_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ubt_Help.Click
        ' Opens the help topic registered under the key "map_portalmembers".
        API.ShowHelp("map_portalmembers")
    End Sub
#End Region

End Class
