' Loads a Crystal Reports file, fills it with rows from a SQL query run through GetDataSet, and
' copies caller-supplied values into report parameters with matching names. Init shows the result
' in the form's viewer, while Print sends it straight to the printer and then releases it. Both
' methods strip one pair of surrounding single quotes from each parameter value before setting it.
' Errors reach the user as a message box and are not rethrown.
Imports CitizenServ.DAL.Globals
Imports CrystalDecisions.CrystalReports.Engine
Imports CitizenServ.Objects

Public Class frm_Print

#Region "Private Member Variables"
    ''' <summary>
    ''' Holds the query most recently passed to Init or Print.
    ''' </summary>
    Private SQL As String
#End Region

#Region "Initialization"
    Public Sub Init(ByVal sReport As String, ByVal sSQL As String, ByVal params As ArrayList)
        Dim cryRpt As ReportDocument = Nothing
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim i As Integer
            Dim p As Integer
            Dim ID As Integer
            SQL = sSQL
            ' The query runs before the report loads, so a query failure goes straight to the
            ' outer Catch.
            Dim ds As DataSet = GetDataSet(SQL)
            cryRpt = New ReportDocument
            ' --- Φορτώνουμε το Report το οποίο αποφασίστηκε
            cryRpt.Load(sReport)

            'Τροφοδοτούμε τα Submodules
            Dim dsSub As New DataSet
            If cryRpt.Subreports.Count > 0 Then
                For i = 0 To cryRpt.Subreports.Count - 1
                    Try
                        dsSub = New DataSet
                        ' Each subreport is filled from a table or view named after it, without
                        ' ".rpt": a subreport "Details.rpt" gets "select * from Details". A
                        ' failing subreport is skipped so the others still load.
                        dsSub = GetDataSet("select * from " + cryRpt.Subreports(i).Name.Replace(".rpt", ""))
                        cryRpt.Subreports(i).SetDataSource(dsSub.Tables(0))
                    Catch ex As Exception

                    End Try
                Next

            End If
            ' If the query returned no table, the report is closed and nothing is shown, without
            ' any message.
            If ds.Tables.Count < 1 Then
                cryRpt.Close()
                cryRpt.Dispose()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            ' --- Φορτώνουμε το DataSet στο cryRpt
            cryRpt.SetDataSource(ds.Tables(0))

            For i = 0 To params.Count - 1
                Dim param As ParamValue = CType(params(i), ParamValue)
                If param.Name = "@ID" Then
                    ' The "@ID" value loses its quotes and is converted to an integer; a
                    ' non-numeric value throws into the outer Catch, so no report is shown.
                    ID = CInt(param.Value.Replace("'", ""))
                End If
                For p = 0 To cryRpt.ParameterFields.Count - 1
                    If cryRpt.ParameterFields(p).Name = param.Name Then
                        ' "'ABC'" becomes "ABC". A lone "'" passes both checks, but Substring(1,
                        ' -1) throws, and the inner Try leaves the value unchanged.
                        If param.Value.Length > 0 AndAlso param.Value.Substring(0, 1) = "'" AndAlso param.Value.Substring(param.Value.Length - 1, 1) = "'" Then
                            Try
                                param.Value = param.Value.Substring(1, param.Value.Length - 2)
                            Catch ex As Exception
                            End Try
                        End If
                        ' A parameter that cannot be set is ignored so the remaining ones are
                        ' still applied.
                        Try
                            If param.Value = "NULL" Then
                                cryRpt.SetParameterValue(p, "NULL")
                            Else
                                cryRpt.SetParameterValue(p, param.Value)
                            End If
                        Catch ex As Exception

                        End Try

                    End If
                Next
            Next

            ' The report stays open on success because the viewer still renders it; it is disposed
            ' only in the Catch below.
            Me.CrystalReportViewer1.ReportSource = cryRpt

        Catch ex As Exception
            If cryRpt IsNot Nothing Then
                cryRpt.Close()
                cryRpt.Dispose()
            End If
            Me.Cursor = Cursors.Default
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την πρόσβαση στην Βάση Δεδομένων." & vbCrLf & "[" & ex.Message & "]", "Πρόβλημα...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Me.Cursor = Cursors.Default
    End Sub
#End Region

    ''' <summary>
    ''' Follows the same steps as Init, but it has no subreport feeding and no empty-result check,
    ''' and it prints instead of showing.
    ''' </summary>
    Public Sub Print(ByVal sReport As String, ByVal sSQL As String, ByVal params As ArrayList)
        Dim cryRpt As ReportDocument = Nothing
        Try
            Dim i As Integer
            Dim p As Integer
            SQL = sSQL
            Dim ds As DataSet = GetDataSet(SQL)
            cryRpt = New ReportDocument
            ' --- Φορτώνουμε το Report το οποίο αποφασίστηκε
            cryRpt.Load(sReport)
            ' --- Φορτώνουμε το DataSet στο cryRpt
            cryRpt.SetDataSource(ds)
            ' Ορίζουμε τις παραμέτρους
            For i = 0 To params.Count - 1
                Dim param As ParamValue = CType(params(i), ParamValue)
                For p = 0 To cryRpt.ParameterFields.Count - 1
                    If cryRpt.ParameterFields(p).Name = param.Name Then
                        If param.Value.Length > 0 AndAlso param.Value.Substring(0, 1) = "'" AndAlso param.Value.Substring(param.Value.Length - 1, 1) = "'" Then
                            Try
                                param.Value = param.Value.Substring(1, param.Value.Length - 2)
                            Catch ex As Exception
                            End Try
                        End If
                        Try
                            If param.Value = "NULL" Then
                                cryRpt.SetParameterValue(p, "NULL")
                            Else
                                cryRpt.SetParameterValue(p, param.Value)
                            End If
                        Catch ex As Exception

                        End Try

                    End If
                Next
            Next
            ' Prints one uncollated copy; start and end page 0 tell Crystal to print all pages.
            cryRpt.PrintToPrinter(1, False, 0, 0)
            Me.CrystalReportViewer1.Dispose()
        Catch ex As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την πρόσβαση στην Βάση Δεδομένων." & vbCrLf & "[" & ex.Message & "]", "Πρόβλημα...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' The report is released whether printing succeeded or failed.
            If cryRpt IsNot Nothing Then
                cryRpt.Close()
                cryRpt.Dispose()
            End If
        End Try
    End Sub
End Class
