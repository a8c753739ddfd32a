' Lets the user choose default values for seven protocol fields (directorate, status, service,
' department, folder, subfolder and key) and stores them per application through SetDefaultValue.
' On load, Load_Data binds the lookup combo boxes from SQL Server tables read over Prot_ConString.
' The stored defaults for App_ID are then applied on top of those lists. The subfolder list
' depends on the selected folder and is refilled whenever the folder changes. The department list
' is narrowed to the selected service each time its combo box gets focus. Save writes all seven
' selected values and closes the form.
Imports CitizenServ.DAL

Public Class frm_Default_Settings

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        If Me.WindowState = FormWindowState.Maximized Then
            Me.StartPosition = FormStartPosition.CenterParent
            Me.WindowState = FormWindowState.Normal
        End If
    End Sub

    Private Sub frm_Default_Settings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The same check repeats at load time, so a window state changed after construction is
        ' also reset before the form is shown.
        If Me.WindowState = FormWindowState.Maximized Then
            Me.StartPosition = FormStartPosition.CenterParent
            Me.WindowState = FormWindowState.Normal
        End If

        ' The lists must be bound before the defaults below are applied, because SelectedValue can
        ' only select an ID that is already in the bound list.
        Me.Load_Data()

        Dim DefAdfm As CitizenServ.Objects.DefaultValueCollection
        ' A default is applied only when exactly one stored record matches and its value is
        ' numeric. Otherwise the combo box keeps whatever binding selected first.
        DefAdfm = DAL.Load_Data.LoadAllDefaultValueFromDb("", App_ID, "Prot_Dieyth", "", -1)
        If DefAdfm.Count = 1 Then
            If IsNumeric(DefAdfm.Item(0).DefValue) = True Then Me.cmb_Dieyth.SelectedValue = DefAdfm.Item(0).DefValue
        End If
        DefAdfm = DAL.Load_Data.LoadAllDefaultValueFromDb("", App_ID, "Prot_Status", "", -1)
        If DefAdfm.Count = 1 Then
            If IsNumeric(DefAdfm.Item(0).DefValue) = True Then Me.cmb_Status.SelectedValue = DefAdfm.Item(0).DefValue
        End If
        DefAdfm = DAL.Load_Data.LoadAllDefaultValueFromDb("", App_ID, "Prot_Ypiresia", "", -1)
        If DefAdfm.Count = 1 Then
            If IsNumeric(DefAdfm.Item(0).DefValue) = True Then Me.cmb_Service.SelectedValue = DefAdfm.Item(0).DefValue
        End If
        DefAdfm = DAL.Load_Data.LoadAllDefaultValueFromDb("", App_ID, "Prot_Department", "", -1)
        If DefAdfm.Count = 1 Then
            If IsNumeric(DefAdfm.Item(0).DefValue) = True Then Me.cmb_Dep.SelectedValue = DefAdfm.Item(0).DefValue
        End If
        ' The folder default is applied before the subfolder default. The folder change reloads
        ' cmb_SubFolder for that folder, so the stored subfolder ID is looked up in the matching
        ' list.
        DefAdfm = DAL.Load_Data.LoadAllDefaultValueFromDb("", App_ID, "Prot_Folder", "", -1)
        If DefAdfm.Count = 1 Then
            If IsNumeric(DefAdfm.Item(0).DefValue) = True Then Me.cmb_Folder.SelectedValue = DefAdfm.Item(0).DefValue
        End If
        DefAdfm = DAL.Load_Data.LoadAllDefaultValueFromDb("", App_ID, "Prot_SubFolder", "", -1)
        If DefAdfm.Count = 1 Then
            If IsNumeric(DefAdfm.Item(0).DefValue) = True Then Me.cmb_SubFolder.SelectedValue = DefAdfm.Item(0).DefValue
        End If
        DefAdfm = DAL.Load_Data.LoadAllDefaultValueFromDb("", App_ID, "Prot_Key", "", -1)
        If DefAdfm.Count = 1 Then
            If IsNumeric(DefAdfm.Item(0).DefValue) = True Then Me.cmb_Key.SelectedValue = DefAdfm.Item(0).DefValue
        End If
    End Sub

    ''' <summary>
    ''' Binds six of the combo boxes from their lookup tables over one shared connection.
    ''' cmb_SubFolder is not queried here; it is filled by the folder change handler when cmb_Folder
    ''' is bound.
    ''' </summary>
    Private Sub Load_Data()

        Dim mycn As New SqlClient.SqlConnection(Prot_ConString)
        Dim mydata As SqlClient.SqlDataAdapter = Nothing
        Dim myds As New DataSet

        ' Label6 only signals a missing protocol connection. The queries below are still
        ' attempted.
        If Prot_Connected = False Then
            Label6.Visible = True
        End If

        Try
            mycn.Open()

            mydata = New SqlClient.SqlDataAdapter("select D_ID, D_Descr from Prot_Dieyth", mycn)
            mydata.Fill(myds)
            ' An empty table leaves the combo box unbound rather than bound to zero rows.
            If myds.Tables.Count > 0 Then
                If myds.Tables(0).Rows.Count > 0 Then

                    Me.cmb_Dieyth.DataSource = myds.Tables(0)
                    Me.cmb_Dieyth.DisplayMember = "D_Descr"
                    Me.cmb_Dieyth.ValueMember = "D_ID"

                End If
            End If

            myds = New DataSet
            mydata = New SqlClient.SqlDataAdapter("select S_ID, S_Descr from Prot_Status", mycn)
            mydata.Fill(myds)
            If myds.Tables.Count > 0 Then
                If myds.Tables(0).Rows.Count > 0 Then

                    Me.cmb_Status.DataSource = myds.Tables(0)
                    Me.cmb_Status.DisplayMember = "S_Descr"
                    Me.cmb_Status.ValueMember = "S_ID"

                End If
            End If

            myds = New DataSet
            mydata = New SqlClient.SqlDataAdapter("select Y_ID, Y_Descr from Prot_Ypiresia", mycn)
            mydata.Fill(myds)
            If myds.Tables.Count > 0 Then
                If myds.Tables(0).Rows.Count > 0 Then

                    Me.cmb_Service.DataSource = myds.Tables(0)
                    Me.cmb_Service.DisplayMember = "Y_Descr"
                    Me.cmb_Service.ValueMember = "Y_ID"

                End If
            End If

            myds = New DataSet
            mydata = New SqlClient.SqlDataAdapter("select Dep_ID, Dep_Descr from Prot_Department", mycn)
            mydata.Fill(myds)
            If myds.Tables.Count > 0 Then
                If myds.Tables(0).Rows.Count > 0 Then

                    Me.cmb_Dep.DataSource = myds.Tables(0)
                    Me.cmb_Dep.DisplayMember = "Dep_Descr"
                    Me.cmb_Dep.ValueMember = "Dep_ID"

                End If
            End If

            myds = New DataSet
            mydata = New SqlClient.SqlDataAdapter("select F_ID, F_Descr from Prot_Folder", mycn)
            mydata.Fill(myds)
            If myds.Tables.Count > 0 Then
                If myds.Tables(0).Rows.Count > 0 Then

                    ' ValueMember is set before DataSource. When binding raises
                    ' SelectedValueChanged, the subfolder handler then reads an F_ID rather than a
                    ' row object.
                    Me.cmb_Folder.ValueMember = "F_ID"
                    Me.cmb_Folder.DataSource = myds.Tables(0)
                    Me.cmb_Folder.DisplayMember = "F_Descr"

                End If
            End If

            myds = New DataSet
            mydata = New SqlClient.SqlDataAdapter("select K_ID, K_Descr from Prot_Key", mycn)
            mydata.Fill(myds)
            If myds.Tables.Count > 0 Then
                If myds.Tables(0).Rows.Count > 0 Then

                    Me.cmb_Key.DataSource = myds.Tables(0)
                    Me.cmb_Key.DisplayMember = "K_Descr"
                    Me.cmb_Key.ValueMember = "K_ID"

                End If
            End If
        Catch ex As Exception
        Finally
            ' Only the last adapter created is still referenced here. The connection is closed if
            ' it is open and then disposed.
            If mydata IsNot Nothing Then mydata.Dispose()
            If mycn IsNot Nothing Then
                If mycn.State <> ConnectionState.Closed Then mycn.Close()
                mycn.Dispose()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Saves the seven selections in a fixed order, then shows a confirmation and closes the form.
    ''' If one SetDefaultValue call throws, the later ones are skipped, earlier ones stay saved, and
    ''' the form stays open with the error text shown.
    ''' </summary>
    Private Sub bt_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Save.Click

        Try
            ' Concatenating with "" turns an unselected combo box (Nothing) into an empty string,
            ' so a value is still written for that key.
            SetDefaultValue(App_ID, "Prot_Dieyth", "" & Me.cmb_Dieyth.SelectedValue)
            SetDefaultValue(App_ID, "Prot_Status", "" & Me.cmb_Status.SelectedValue)
            SetDefaultValue(App_ID, "Prot_Ypiresia", "" & Me.cmb_Service.SelectedValue)
            SetDefaultValue(App_ID, "Prot_Department", "" & Me.cmb_Dep.SelectedValue)
            SetDefaultValue(App_ID, "Prot_Folder", "" & Me.cmb_Folder.SelectedValue)
            SetDefaultValue(App_ID, "Prot_SubFolder", "" & Me.cmb_SubFolder.SelectedValue)
            SetDefaultValue(App_ID, "Prot_Key", "" & Me.cmb_Key.SelectedValue)
            MessageBox.Show("Τα στοιχεία αποθηκεύτηκαν επιτυχώς.", "Αποθήκευση...", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Close()
        Catch ex As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την αποθήκευση." + vbCrLf + vbCrLf + "[" + ex.Message + "]", "Αποθήκευση...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub frm_Default_Settings_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' F1 opens the help topic "Config_App", and Escape closes the form without saving,
            ' like Cancel.
            ShowHelp("Config_App")
        ElseIf e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub bt_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Cancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each time the department combo box gains focus, its list is re-queried for the currently
    ''' selected service. If that service has no departments, all departments are shown instead.
    ''' Nothing happens while Prot_Connected is False.
    ''' </summary>
    Private Sub cmb_Dep_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb_Dep.Enter

        ' The current department is captured before rebinding, because replacing DataSource resets
        ' the selection.
        Dim prevDep As Object = Me.cmb_Dep.SelectedValue

        Dim mycn As New SqlClient.SqlConnection(Prot_ConString)
        Dim mydata As SqlClient.SqlDataAdapter = Nothing
        Dim myds As New DataSet

        If Prot_Connected = True Then

            Try
                mycn.Open()
                myds = New DataSet
                mydata = New SqlClient.SqlDataAdapter("select Dep_ID, Dep_Descr from Prot_Department where Y_ID = @Y_ID", mycn)
                ' The parameter takes cmb_Service.SelectedValue, so the filter follows whatever
                ' service is selected at the moment of entry.
                mydata.SelectCommand.Parameters.AddWithValue("@Y_ID", Me.cmb_Service.SelectedValue)
                mydata.Fill(myds)
                If myds.Tables.Count > 0 Then
                    If myds.Tables(0).Rows.Count > 0 Then

                        Me.cmb_Dep.DataSource = myds.Tables(0)
                        Me.cmb_Dep.DisplayMember = "Dep_Descr"
                        Me.cmb_Dep.ValueMember = "Dep_ID"
                        RestoreDep(prevDep)
                    Else
                        myds = New DataSet
                        mydata = New SqlClient.SqlDataAdapter("select Dep_ID, Dep_Descr from Prot_Department", mycn)
                        mydata.Fill(myds)
                        If myds.Tables.Count > 0 Then
                            If myds.Tables(0).Rows.Count > 0 Then

                                Me.cmb_Dep.DataSource = myds.Tables(0)
                                Me.cmb_Dep.DisplayMember = "Dep_Descr"
                                Me.cmb_Dep.ValueMember = "Dep_ID"
                                RestoreDep(prevDep)

                            Else
                                ' The fallback list is also empty, so the combo box is cleared.
                                Me.cmb_Dep.DataSource = Nothing
                            End If
                        Else
                            Me.cmb_Dep.DataSource = Nothing
                        End If
                    End If
                Else
                    Me.cmb_Dep.DataSource = Nothing
                End If
            Catch ex As Exception
                ' On any database error the department list is cleared rather than left stale.
                Me.cmb_Dep.DataSource = Nothing
            Finally
                If mydata IsNot Nothing Then mydata.Dispose()
                If mycn IsNot Nothing Then
                    If mycn.State <> ConnectionState.Closed Then mycn.Close()
                    mycn.Dispose()
                End If
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Reselects the department that was chosen before a rebind. If prevDep is Nothing, the
    ''' selection binding produced is kept.
    ''' </summary>
    Private Sub RestoreDep(ByVal prevDep As Object)
        If prevDep Is Nothing Then Exit Sub
        Me.cmb_Dep.SelectedValue = prevDep
        ' When the old ID is not in the new list, the first item is selected. For example, with
        ' prevDep 7 and a filtered list holding IDs 3 and 4, SelectedIndex is -1 after the
        ' assignment, so the item with ID 3 becomes selected.
        If Me.cmb_Dep.SelectedIndex = -1 AndAlso Me.cmb_Dep.Items.Count > 0 Then Me.cmb_Dep.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Refills cmb_SubFolder with the subfolders of the selected folder. This handler also fires
    ''' during binding in Load_Data, which is how the subfolder list first gets filled.
    ''' </summary>
    Private Sub cmb_Folder_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb_Folder.SelectedValueChanged

        Dim mycn As New SqlClient.SqlConnection(Prot_ConString)
        Dim mydata As SqlClient.SqlDataAdapter = Nothing
        Dim myds As New DataSet

        If Prot_Connected = True Then

            Try
                mycn.Open()
                myds = New DataSet
                mydata = New SqlClient.SqlDataAdapter("select SF_ID, SF_Descr from Prot_SubFolder where F_ID = @F_ID", mycn)
                mydata.SelectCommand.Parameters.AddWithValue("@F_ID", Me.cmb_Folder.SelectedValue)
                mydata.Fill(myds)
                If myds.Tables.Count > 0 Then
                    ' If the folder has no subfolders, or the query fails, the previously bound
                    ' subfolder list stays in place.
                    If myds.Tables(0).Rows.Count > 0 Then

                        Me.cmb_SubFolder.DataSource = myds.Tables(0)
                        Me.cmb_SubFolder.DisplayMember = "SF_Descr"
                        Me.cmb_SubFolder.ValueMember = "SF_ID"

                    End If
                End If
            Catch ex As Exception
            Finally
                If mydata IsNot Nothing Then mydata.Dispose()
                If mycn IsNot Nothing Then
                    If mycn.State <> ConnectionState.Closed Then mycn.Close()
                    mycn.Dispose()
                End If
            End Try
        End If

    End Sub

End Class
