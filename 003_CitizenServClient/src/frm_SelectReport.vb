Imports CitizenServ.Objects
Imports CitizenServ.DAL
Imports System.IO
Imports System.Reflection
Imports System.Text.RegularExpressions

''' <summary>
''' Lets the user pick a stored report, fill in its parameters and then preview or print it.
''' Choosing a report type loads the matching reports into grd_Reports, and each change of the
''' selected report rebuilds grd_Parameters from that report's parameter definitions as one editable
''' row backed by dsParams. The preview and print handlers read that row back and turn each value
''' into a SQL literal according to its parameter type. They substitute each literal into the
''' report's query text and pass the query, the name/value list and the report file to frm_Print.
''' dsParams and params must stay in step, because both handlers walk params by index and look up
''' the value column by the same name.
''' </summary>
Public Class frm_SelectReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Single table named "Parameters" holding exactly one row, with one column per parameter; the
    ''' grid edits this row and the print handlers read it back.
    ''' </summary>
    Private dsParams As DataSet
    ''' <summary>
    ''' Parameter definitions of the currently selected report, reloaded by LoadParameters and
    ''' walked in the same order by both print handlers.
    ''' </summary>
    Private params As ReportParameterCollection

    Private Sub frm_SelectReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadReportTypes()
    End Sub

    Private Sub LoadReportTypes()
        ' hardcode one "GENERAL" report type for the moment
        cmb_ReportType.Items.Add(New Janus.Windows.EditControls.UIComboBoxItem("Γενικά", "GENERAL"))
        ' Setting the index raises SelectedValueChanged, which runs LoadReports, so the report
        ' list is filled on load without a direct call.
        cmb_ReportType.SelectedIndex = 0
    End Sub

    Private Sub LoadReports()

        grd_Reports.DataSource = Nothing

        Dim coll As ReportCollection = Load_Data.LoadAllReportsFromDb("", "", CStr(cmb_ReportType.SelectedValue), "", -1)

        grd_Reports.DataSource = coll.ToArray()

        grd_Parameters.DataSource = Nothing

        ' Calls the selection handler directly so the parameters of whichever row is current after
        ' rebinding get loaded; with no rows the handler exits early and the parameter grid stays
        ' empty.
        grd_Reports_SelectionChanged(Nothing, Nothing)

    End Sub

    Private Function ReplaceParam(ByVal sSQL As String, ByVal sName As String, ByVal o As Object) As String
        ' The lookahead stops a name matching the start of a longer one, so "@Date" is not
        ' replaced inside "@DateTo". Doubling "$" keeps a value such as 'a$1' literal instead of
        ' being read as a group reference in the replacement.
        Return Regex.Replace(sSQL, Regex.Escape(sName) & "(?!\w)", CStr(o).Replace("$", "$$"))
    End Function

    Private Sub cmb_ReportType_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_ReportType.SelectedValueChanged
        LoadReports()
    End Sub

    Private Sub LoadParameters(ByVal o As Report)

        Dim sDefValue As String = ""
        Dim sDefTitle As String = ""
        Dim col As Janus.Windows.GridEX.GridEXColumn

        Dim ds As DataSet = Nothing

        grd_Parameters.DataSource = Nothing
        grd_Parameters.BackColor = Color.DarkGray
        grd_Parameters.CardCaptionPrefix = "Κριτήρια Αναζήτησης"
        ' Clearing the structure and creating a fresh root table makes column indices start at 0
        ' again, so the index check on the hidden "@ID" column below lines up with i.
        grd_Parameters.ClearStructure()
        grd_Parameters.RootTable = New Janus.Windows.GridEX.GridEXTable()

        Me.dsParams = New DataSet()
        Me.dsParams.Tables.Add(New DataTable("Parameters"))
        Me.params = DAL.Load_Data.LoadAllReportParametersFromDb("", o.ReportID, "", "", "", "", -1)

        Dim i As Integer
        For i = 0 To Me.params.Count - 1

            Dim dcol As DataColumn

            With params.Item(i)
                dcol = New DataColumn(.Name)
                dcol.Caption = .Caption

                ' NUMBER stays a String column so the user can type freely; it is converted only
                ' when printing. Types not listed here, including DATETIME, keep the DataColumn
                ' default type of String.
                Select Case ("" & .ParameterType).ToUpper()
                    Case "STRING"
                        dcol.DataType = GetType(String)
                    Case "NUMBER"
                        dcol.DataType = GetType(String)
                    Case "BOOLEAN"
                        dcol.DataType = GetType(Integer)
                        ' Starts the flag at 0 so a new row shows the first list entry; the print
                        ' handlers also turn DBNull into 0.
                        dcol.DefaultValue = 0
                    Case "DATE"
                        dcol.DataType = GetType(DateTime)
                End Select

            End With

            Me.dsParams.Tables(0).Columns.Add(dcol)

            col = New Janus.Windows.GridEX.GridEXColumn()
            col.Key = params.Item(i).Name
            ' DataMember must equal the DataColumn name for the grid cell to bind to the value in
            ' dsParams.
            col.DataMember = params.Item(i).Name
            col.Caption = params.Item(i).Caption
            col.ColumnType = Janus.Windows.GridEX.ColumnType.Text
            col.EditType = Janus.Windows.GridEX.EditType.TextBox
            If CStr(Me.params.Item(i).ParameterType).ToUpper = "DATE" Then
                col.EditType = Janus.Windows.GridEX.EditType.CalendarCombo
            End If

            If CStr(Me.params.Item(i).ParameterType).ToUpper = "BOOLEAN" Then
                col.EditType = Janus.Windows.GridEX.EditType.MultiColumnCombo
                col.HasValueList = True
                col.LimitToList = True

                col.ValueList.Add(New Janus.Windows.GridEX.GridEXValueListItem(0, "ΟΧΙ"))
                col.ValueList.Add(New Janus.Windows.GridEX.GridEXValueListItem(1, "ΝΑΙ"))
            End If

            ' A parameter with its own query gets a drop-down built from the result, taking column
            ' 0 as the stored value and column 1 as the shown text. LimitToList is False, so
            ' values outside the list can still be typed.
            If "" & params.Item(i).SQLQuery <> "" Then
                Try
                    ds = Globals.GetDataSet(params.Item(i).SQLQuery)
                    col.EditType = Janus.Windows.GridEX.EditType.MultiColumnCombo
                    col.HasValueList = True
                    col.LimitToList = False

                    ' For signature lists, the application's configured default signature is put
                    ' first and used as the column default.
                    If Not InStr(params.Item(i).SQLQuery, "Torlafen_Signatures") = 0 Then
                        ' Get the default signature (those from Torlafen_Signatures table)
                        Dim defaults As DefaultValueCollection = Load_Data.LoadAllDefaultValueFromDb("", Globals.App_ID, "signature", "", -1)
                        ' The default is applied only when exactly one "signature" default exists
                        ' and it is numeric; otherwise the list is built from the query rows
                        ' alone.
                        If defaults.Count = 1 Then
                            If IsNumeric(defaults(0).DefValue) Then
                                Dim sig As Torlafen_Signatures = Load_Data.LoadTorlafen_SignaturesFromDb(defaults(0).DefValue)
                                sDefValue = sig.S_Text
                                sDefTitle = sig.S_Title

                                ' This default reaches the row because the row is created only
                                ' after every column has been added.
                                dcol.DefaultValue = sDefValue
                                col.ValueList.Add(New Janus.Windows.GridEX.GridEXValueListItem(sDefValue, "" & sDefTitle))
                            End If
                        End If

                        ' Query rows are added after the default. A row whose title equals the
                        ' default title is skipped so it is not listed twice, and rows with a null
                        ' title get empty display text.
                        For j As Integer = 0 To ds.Tables(0).Rows.Count - 1
                            If ds.Tables(0).Rows(j).Item(1) Is DBNull.Value Then
                                col.ValueList.Add(New Janus.Windows.GridEX.GridEXValueListItem(ds.Tables(0).Rows(j).Item(0), ""))
                            ElseIf ds.Tables(0).Rows(j).Item(1) <> sDefTitle Then
                                col.ValueList.Add(New Janus.Windows.GridEX.GridEXValueListItem(ds.Tables(0).Rows(j).Item(0), "" & ds.Tables(0).Rows(j).Item(1)))
                            End If
                        Next j
                    Else
                        For j As Integer = 0 To ds.Tables(0).Rows.Count - 1
                            col.ValueList.Add(New Janus.Windows.GridEX.GridEXValueListItem(ds.Tables(0).Rows(j).Item(0), "" & ds.Tables(0).Rows(j).Item(1)))
                        Next j
                    End If
                Catch ex As Exception
                    ' A failing lookup query only shows a message; the loop goes on and the column
                    ' is still added with whatever edit settings were applied before the failure.
                    MessageBox.Show("Πρόβλημα ανάκτησης τιμών για την παράμετρο " & params.Item(i).Caption)
                End Try
            End If

            grd_Parameters.RootTable.Columns.Add(col)

            ' An ID parameter stays in the table and is still substituted into the SQL, but its
            ' column is hidden from the user.
            If grd_Parameters.RootTable.Columns.Item(i).Key = "@ID" Or grd_Parameters.RootTable.Columns.Item(i).Key = "@id" Or grd_Parameters.RootTable.Columns.Item(i).Key = "@Id" Then
                grd_Parameters.RootTable.Columns.Item(i).Visible = False
            End If

        Next i

        ' The one row that holds all parameter values; every later read uses Rows(0).
        Dim dr As DataRow = Me.dsParams.Tables(0).NewRow()
        Me.dsParams.Tables(0).Rows.Add(dr)
        grd_Parameters.DataSource = Me.dsParams.Tables(0)

    End Sub

    Private Sub bt_PrintPre_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_PrintPre.Click

        ' Commits any cell still being edited into dsParams before the values are read.
        grd_Parameters.UpdateData()

        Dim Row As Janus.Windows.GridEX.GridEXRow = grd_Reports.GetRow
        If Row Is Nothing Then Exit Sub
        ' The grid is bound to an array of Report objects, so the row's DataRow is the Report
        ' itself.
        Dim r As Report = Row.DataRow

        Dim sSQL As String = r.SQLQuery
        Dim ps As ArrayList = New ArrayList()

        Try
            Me.Cursor = Cursors.WaitCursor
            bt_PrintPre.Enabled = False

            Dim i As Integer
            For i = 0 To Me.params.Count - 1
                ' Values are looked up by column name, which is the parameter name set in
                ' LoadParameters.
                Dim o As Object = Me.dsParams.Tables(0).Rows(0).Item(Me.params.Item(i).Name)

                Select Case ("" & Me.params.Item(i).ParameterType).ToUpper()
                    Case "STRING"
                        ' Quotes are doubled and "*" becomes "%", so O'Br* gives 'O''Br%'. An
                        ' empty or null value gives "''", which is then replaced by NULL.
                        o = "'" & ("" & o).Replace("'", "''").Replace("*", "%") & "'"
                        If o = "''" Then
                            o = "NULL"
                        End If
                    Case "NUMBER"
                        If TypeOf o Is DBNull Then
                            o = "NULL"
                        Else
                            Try
                                Dim sd As Decimal = Convert.ToDecimal(o)
                                ' Decimal.ToString uses the current culture, so a comma decimal
                                ' separator is turned into a dot: 12,5 becomes 12.5. Text that
                                ' cannot be converted becomes NULL.
                                o = sd.ToString().Replace(",", ".")
                            Catch ex As Exception
                                o = "NULL"
                            End Try

                        End If
                    Case "DATE"
                        If TypeOf o Is DBNull Then
                            ' An empty date becomes an open bound. Captions containing "Από" or
                            ' "From" get 1900-01-01, and every other caption, with or without
                            ' "Έως", gets 3000-01-01.
                            If InStr(1, Me.params.Item(i).Caption, "Από") > 0 Or InStr(1, Me.params.Item(i).Caption, "From") > 0 Then
                                ' Day and month are both 1, so the culture's day/month order does
                                ' not change the parsed date.
                                o = "'" & Convert.ToDateTime("1-1-1900").ToString("yyyy-MM-dd") & "'"
                            ElseIf InStr(1, Me.params.Item(i).Caption, "Έως") > 0 Then
                                o = "'" & Convert.ToDateTime("1-1-3000").ToString("yyyy-MM-dd") & "'"
                            Else
                                o = "'" & Convert.ToDateTime("1-1-3000").ToString("yyyy-MM-dd") & "'"
                            End If
                        Else
                            Try
                                o = "'" & Convert.ToDateTime(o).ToString("yyyy-MM-dd") & "'"
                            Catch ex As Exception
                                o = "NULL"
                            End Try
                        End If
                    ' DATETIME values arrive as typed text, since their column stays a String.
                    ' Empty values get the same caption-based bounds as DATE, with a 00:00 time.
                    Case "DATETIME"
                        If TypeOf o Is DBNull Then
                            If InStr(1, Me.params.Item(i).Caption, "Από") > 0 Or InStr(1, Me.params.Item(i).Caption, "From") > 0 Then
                                o = "'" & Convert.ToDateTime("1-1-1900 00:00").ToString("yyyy-MM-dd HH:mm") & "'"
                            ElseIf InStr(1, Me.params.Item(i).Caption, "Έως") > 0 Then
                                o = "'" & Convert.ToDateTime("1-1-3000 00:00").ToString("yyyy-MM-dd HH:mm") & "'"
                            Else
                                o = "'" & Convert.ToDateTime("1-1-3000 00:00").ToString("yyyy-MM-dd HH:mm") & "'"
                            End If
                        Else
                            Try
                                o = "'" & Convert.ToDateTime(o).ToString("yyyy-MM-dd HH:mm") & "'"
                            Catch ex As Exception
                                o = "NULL"
                            End Try
                        End If
                    Case "BOOLEAN"
                        If TypeOf o Is DBNull Then
                            ' Empty flags become 0; a set flag is passed through as the 0 or 1
                            ' from the value list.
                            o = "0"
                        Else
                            Try
                                o = o
                            Catch ex As Exception
                                o = "0"
                            End Try
                        End If
                    ' Other types are substituted into the query exactly as stored in the row.
                    Case Else
                End Select

                ' Each parameter is replaced in turn in the text already changed by the earlier
                ' ones, so every occurrence of its name in the query is substituted.
                sSQL = ReplaceParam(sSQL, Me.params.Item(i).Name, o)

                Dim pv As New ParamValue()
                pv.Name = Me.params.Item(i).Name
                ' The list receives the formatted literal, such as the quoted string or NULL, not
                ' the raw cell value.
                pv.Value = o
                ps.Add(pv)
            Next i


            Dim appPath As String = IO.Path.GetDirectoryName([Assembly].GetExecutingAssembly.Location)
            Dim report As New frm_Print()
            ' The report file is looked up in a Reports folder next to the running assembly. Init
            ' receives the already substituted SQL together with the parameter list, and the form
            ' is then shown as an MDI child for preview.
            report.Init(appPath + "\Reports\" & r.ReportFileName, sSQL, ps)
            report.MdiParent = Me.MdiParent
            report.Show()
            Me.Cursor = Cursors.Default
            bt_PrintPre.Enabled = True

        Catch ex As Exception
            ' Cursor and button are restored on failure as well, so the form stays usable after an
            ' error message.
            Me.Cursor = Cursors.Default
            bt_PrintPre.Enabled = True
            MessageBox.Show("Παρουσιάστηκε πρόβλημα στην εκτύπωση." + ControlChars.CrLf + ControlChars.CrLf + ex.Message)
        End Try

    End Sub

    Private Sub grd_Reports_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grd_Reports.SelectionChanged
        Dim Row As Janus.Windows.GridEX.GridEXRow = grd_Reports.GetRow
        If Row Is Nothing Then Exit Sub

        grd_Parameters.DataSource = Nothing

        Dim r As Report = Row.DataRow
        LoadParameters(r)
    End Sub

    ' ***************************************************************
    ' Shortcuts for grd_Reports
    ' ***************************************************************
    Private Sub grd_Reports_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grd_Reports.KeyDown

        ' F1 opens the "SelectReports" help topic and Escape closes the form; the same keys are
        ' handled on the combo and on the form.
        If e.KeyCode = Keys.F1 Then
            API.ShowHelp("SelectReports")
        ElseIf e.KeyCode = Keys.Escape Then
            Me.Close()
        End If

    End Sub

    Private Sub cmb_ReportType_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmb_ReportType.KeyDown

        If e.KeyCode = Keys.F1 Then
            API.ShowHelp("SelectReports")
        ElseIf e.KeyCode = Keys.Escape Then
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Builds the SQL and parameter list exactly as the preview handler does, but sends them
    ''' straight to frm_Print.Print without showing a window.
    ''' </summary>
    Private Sub bt_Print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Print.Click

        grd_Parameters.UpdateData()

        Dim Row As Janus.Windows.GridEX.GridEXRow = grd_Reports.GetRow
        If Row Is Nothing Then Exit Sub
        Dim r As Report = Row.DataRow

        Dim sSQL As String = r.SQLQuery
        Dim ps As ArrayList = New ArrayList()

        Try
            Me.Cursor = Cursors.WaitCursor
            bt_Print.Enabled = False

            Dim i As Integer
            For i = 0 To Me.params.Count - 1
                Dim o As Object = Me.dsParams.Tables(0).Rows(0).Item(Me.params.Item(i).Name)

                Select Case ("" & Me.params.Item(i).ParameterType).ToUpper()
                    Case "STRING"
                        o = "'" & ("" & o).Replace("'", "''").Replace("*", "%") & "'"
                        If o = "''" Then
                            o = "NULL"
                        End If
                    Case "NUMBER"
                        If TypeOf o Is DBNull Then
                            o = "NULL"
                        Else
                            Try
                                Dim sd As Decimal = Convert.ToDecimal(o)
                                o = sd.ToString().Replace(",", ".")
                            Catch ex As Exception
                                o = "NULL"
                            End Try

                        End If
                    Case "DATE"
                        If TypeOf o Is DBNull Then
                            If InStr(1, Me.params.Item(i).Caption, "Από") > 0 Or InStr(1, Me.params.Item(i).Caption, "From") > 0 Then
                                o = "'" & Convert.ToDateTime("1-1-1900").ToString("yyyy-MM-dd") & "'"
                            ElseIf InStr(1, Me.params.Item(i).Caption, "Έως") > 0 Then
                                o = "'" & Convert.ToDateTime("1-1-3000").ToString("yyyy-MM-dd") & "'"
                            Else
                                o = "'" & Convert.ToDateTime("1-1-3000").ToString("yyyy-MM-dd") & "'"
                            End If
                        Else
                            Try
                                o = "'" & Convert.ToDateTime(o).ToString("yyyy-MM-dd") & "'"
                            Catch ex As Exception
                                o = "NULL"
                            End Try
                        End If
                    Case "DATETIME"
                        If TypeOf o Is DBNull Then
                            If InStr(1, Me.params.Item(i).Caption, "Από") > 0 Or InStr(1, Me.params.Item(i).Caption, "From") > 0 Then
                                o = "'" & Convert.ToDateTime("1-1-1900 00:00").ToString("yyyy-MM-dd HH:mm") & "'"
                            ElseIf InStr(1, Me.params.Item(i).Caption, "Έως") > 0 Then
                                o = "'" & Convert.ToDateTime("1-1-3000 00:00").ToString("yyyy-MM-dd HH:mm") & "'"
                            Else
                                o = "'" & Convert.ToDateTime("1-1-3000 00:00").ToString("yyyy-MM-dd HH:mm") & "'"
                            End If
                        Else
                            Try
                                o = "'" & Convert.ToDateTime(o).ToString("yyyy-MM-dd HH:mm") & "'"
                            Catch ex As Exception
                                o = "NULL"
                            End Try
                        End If
                    Case "BOOLEAN"
                        If TypeOf o Is DBNull Then
                            o = "0"
                        Else
                            Try
                                o = o
                            Catch ex As Exception
                                o = "0"
                            End Try
                        End If
                    Case Else
                End Select

                sSQL = ReplaceParam(sSQL, Me.params.Item(i).Name, o)

                Dim pv As New ParamValue()
                pv.Name = Me.params.Item(i).Name
                pv.Value = o
                ps.Add(pv)
            Next i

            Dim appPath As String = IO.Path.GetDirectoryName([Assembly].GetExecutingAssembly.Location)
            Dim report As New frm_Print()
            ' The frm_Print instance is used only for this call and is never shown.
            report.Print(appPath + "\Reports\" & r.ReportFileName, sSQL, ps)
            Me.Cursor = Cursors.Default
            bt_Print.Enabled = True

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            bt_Print.Enabled = True
            MessageBox.Show("Παρουσιάστηκε πρόβλημα στην εκτύπωση." + ControlChars.CrLf + ControlChars.CrLf + ex.Message)
        End Try

    End Sub

    ' ***************************************************************
    ' Shortcuts for frm_SelectReport
    ' ***************************************************************
    Private Sub frm_SelectReport_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.F1 Then
            API.ShowHelp("SelectReports")
        ElseIf e.KeyCode = Keys.Escape Then
            Me.Close()
        End If

    End Sub

    Private Sub cmb_ReportType_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmb_ReportType.KeyPress
        ' Swallows every typed character so the report type can only be changed from its list;
        ' KeyDown still fires, so F1 and Escape keep working.
        e.Handled = True
    End Sub
End Class
