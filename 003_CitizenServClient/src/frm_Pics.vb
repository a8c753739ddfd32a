' Shows a window that hosts the Image_To_Base_And_Re control. If that control reports
' Params_Error, the window closes during Load. Escape and the Close button both close it, and the
' Closing handler saves the control's grid layout on the way out. The Help button opens the
' "digital_files" help topic.
Imports System.ComponentModel
Imports CitizenServ.Objects

Public Class frm_Pics
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#End Region
    Private Sub frm_Pics_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If

    End Sub

    Private Sub frm_Pics_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Closing here means the form never stays visible when the control's parameters are in
        ' error.
        If Me.Image_To_Base_And_Re.Params_Error Then
            Me.Close()
        End If
    End Sub

    Private Sub ubt_Help_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ubt_Help.Click
        API.ShowHelp("digital_files")
    End Sub

    Private Sub ubt_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ubt_Close.Click
        Me.Close()
    End Sub

    Private Sub frm_Pics_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Escape and the Close button both go through Close, so the layout is saved on either
        ' path.
        Me.Image_To_Base_And_Re.Save_Gridex_Layout()

    End Sub

End Class
