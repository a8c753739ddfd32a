' On load, the form scans the "1032" folder under the startup path for XML update files and turns
' each file name into a date label. It sorts the files newest first and lists each file's update
' text in ListBox1 under a heading line. Print writes the list with a header to tmp.txt beside the
' executable and opens it with the system's handler, and closing the form deletes that file.
' Errors during loading or printing are shown in message boxes rather than raised.
Imports System.IO
Imports System.Xml
Public Class frm_View_App_Updates

    Private Sub frm_View_App_Updates_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sInfos As String = ""
        Dim dir_Updates As DirectoryInfo = New DirectoryInfo(Application.StartupPath & "\1032\")
        ' Holds one label/path pair while two columns of arrFiles are swapped.
        Dim tmpFInfo(1, 0) As String
        Dim arrFiles(,) As String
        Dim i, j, k As Integer
        Dim bSwap As Boolean
        Try
            ' Row 0 holds the display label and row 1 the full path, one column per XML file
            ' found.
            ReDim arrFiles(1, dir_Updates.GetFiles("*.xml").GetUpperBound(0))
            j = 1
            For Each fInfo As FileInfo In dir_Updates.GetFiles("*.xml")
                If fInfo.Name <> "Company_News.xml" Then
                    arrFiles(0, k) = fInfo.Name.Replace(fInfo.Extension, "").Replace("__", "  ").Replace("_", "/").Replace("@", ":")
                    arrFiles(1, k) = fInfo.FullName
                    k = k + 1
                End If
            Next
            'Reorder files
            bSwap = True
            ' Bubble sort repeated until a full pass makes no swap; swapping when the earlier date
            ' is smaller moves the newest update to column 0.
            While bSwap
                bSwap = False
                For i = 1 To arrFiles.GetUpperBound(1)
                    ' Parsing uses the current culture. A name that does not parse throws, and
                    ' loading ends with a message.
                    If Convert.ToDateTime(arrFiles(0, i - 1)) < Convert.ToDateTime(arrFiles(0, i)) Then
                        tmpFInfo(0, 0) = arrFiles(0, i - 1)
                        tmpFInfo(1, 0) = arrFiles(1, i - 1)
                        arrFiles(0, i - 1) = arrFiles(0, i)
                        arrFiles(1, i - 1) = arrFiles(1, i)
                        arrFiles(0, i) = tmpFInfo(0, 0)
                        arrFiles(1, i) = tmpFInfo(1, 0)
                        bSwap = True
                    End If
                Next
            End While

            For k = 0 To arrFiles.GetUpperBound(1)
                ' The unfilled slots sort last.
                If arrFiles(1, k) Is Nothing Then Exit For
                ' A failure in one file is reported with its label, and the loop continues with
                ' the next file.
                Try
                Dim doc As XmlDocument = New XmlDocument
                doc.Load(arrFiles(1, k))
                ' Only the first /update/infos node is read; its name attribute must contain
                ' "UPDATE INFORMATION", and the text of its first child is split on CRLF into one
                ' list line each, followed by a blank separator line.
                Dim nodeList As XmlNodeList = doc.SelectNodes("/update/infos")
                If Not nodeList(0).Attributes.GetNamedItem("name") Is Nothing Then
                    If InStr(nodeList(0).Attributes.GetNamedItem("name").Value, "UPDATE INFORMATION") > 0 Then
                        sInfos = nodeList(0).ChildNodes.Item(0).InnerText
                        ListBox1.Items.Add("------ Αναβάθμιση στις : " & arrFiles(0, k) & " ------")
                        Dim s() As String = Split(sInfos, Chr(13) & Chr(10))
                        For j = 0 To s.GetUpperBound(0)
                            ListBox1.Items.Add(s(j))
                        Next
                        ListBox1.Items.Add("")
                    End If
                End If
                Catch exFile As Exception
                    MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την ανάγνωση της αναβάθμισης " & arrFiles(0, k) & "." & vbCrLf _
                            & "[" & exFile.Message & "]", "Αναβαθμίσεις...")
                End Try
            Next
        Catch ex As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την ανάγνωση των αναβαθμίσεων." & vbCrLf _
                    & "[" & ex.Message & "]", "Αναβαθμίσεις...")
        End Try
    End Sub

    Private Sub ubt_OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ubt_OK.Click
        Me.Close()
    End Sub

    Private Sub ubt_Print_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ubt_Print.Click
        Dim printStreamWriter As StreamWriter = Nothing
        Dim i As Integer
        Try
            ' The file is overwritten on each print.
            printStreamWriter = New StreamWriter(Application.StartupPath & "\tmp.txt")
            For i = 0 To Me.ListBox1.Items.Count - 1
                ' The header, with the owner form's title and the current time, is written once
                ' before the first item, so an empty list produces an empty file.
                If i = 0 Then
                    printStreamWriter.WriteLine(Me.Owner.Text)
                    printStreamWriter.WriteLine()
                    printStreamWriter.WriteLine("--- Ιστορικό Αναβάθμισης Εφαρμογής  " & Now & " ---")
                    printStreamWriter.WriteLine()
                    printStreamWriter.WriteLine()
                    printStreamWriter.WriteLine()
                End If
                printStreamWriter.WriteLine(Me.ListBox1.Items.Item(i))
            Next
            ' Closing before Process.Start flushes the text for the opening program; the Close in
            ' Finally then has no further effect.
            printStreamWriter.Close()
            Process.Start(Application.StartupPath & "\tmp.txt")
        Catch ex As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την διαδικασία εκτύπωσης." & vbCrLf _
                    & "[" & ex.Message & "]", "Εκτύπωση...")
        Finally
            If Not printStreamWriter Is Nothing Then
                printStreamWriter.Close()
            End If
        End Try
    End Sub

    Private Sub frm_View_App_Updates_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Removes the print file so it does not remain after the form closes.
        If System.IO.File.Exists(Application.StartupPath & "\tmp.txt") Then
            System.IO.File.Delete(Application.StartupPath & "\tmp.txt")
        End If
    End Sub

End Class
