Imports CitizenServ.DAL

''' <summary>
''' Asks for a password and closes when Enter is pressed, returning DialogResult OK on an exact
''' match with an appSettings value and Cancel otherwise. Globals.Do_Trace picks the key:
''' "Query_Passwd_Trace" while tracing, "Query_Passwd" when not.
''' </summary>
Public Class frm_QueryPasswd
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        If Me.WindowState = System.Windows.Forms.FormWindowState.Maximized Then
            ' A form designed maximized opens at normal size, centred on its parent.
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
            Me.WindowState = System.Windows.Forms.FormWindowState.Normal
        End If

    End Sub

    Private Sub txt_passwd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt_passwd.KeyDown
        If (e.KeyCode = Windows.Forms.Keys.Enter) Then

            If (Globals.Do_Trace) Then

                ' String.Equals compares ordinally, so case and spacing must match exactly.
                If (String.Equals(Me.txt_passwd.Text, System.Configuration.ConfigurationManager.AppSettings("Query_Passwd_Trace"))) Then
                    Me.DialogResult = DialogResult.OK
                Else
                    Me.DialogResult = DialogResult.Cancel
                End If

                Me.Close()
            Else

                If (String.Equals(Me.txt_passwd.Text, System.Configuration.ConfigurationManager.AppSettings("Query_Passwd"))) Then
                    Me.DialogResult = DialogResult.OK
                Else
                    Me.DialogResult = DialogResult.Cancel
                End If

                Me.Close()
            End If
        End If
    End Sub
End Class
