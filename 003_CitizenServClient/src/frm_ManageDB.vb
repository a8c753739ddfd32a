' Defines the form that holds a tab control, checkboxes, progress bars, buttons, labels and user
' name and password text boxes, along with a DataSet and state fields for its work. The
' constructor builds the controls and then makes sure the form opens at normal size. Dispose
' releases the designer's component container before handing off to the base form.
Imports CitizenServ.Objects
Imports CitizenServ.Business
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports Janus.Windows.GridEX
Imports System.Data.OleDb
Imports Microsoft.Win32
Imports System.Threading
Partial Public Class frm_ManageDB
    Inherits System.Windows.Forms.Form

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods with Handles clauses receive these controls' events, and the fields
    ''' stay Nothing until InitializeComponent assigns them.
    ''' </summary>
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Lbl_Comp As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents UiGroupBox1 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents grpbox_chk As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents chk_FK As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Ind As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Cons As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_V As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_RV As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_Rep As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ProgressBar2 As System.Windows.Forms.ProgressBar
    Friend WithEvents lbl_App_Base As System.Windows.Forms.Label
    Friend WithEvents lbl_MDB_Base As System.Windows.Forms.Label
    Friend WithEvents lbl_Reconst_Info As System.Windows.Forms.Label
    Friend WithEvents ubt_Reconstr As Janus.Windows.EditControls.UIButton
    Friend WithEvents ubt_Update As Janus.Windows.EditControls.UIButton
    Friend WithEvents ubt_SQL_Save As Janus.Windows.EditControls.UIButton
    Friend WithEvents ubt_Check_SQLConn As Janus.Windows.EditControls.UIButton
    Friend WithEvents lbl_Status_SQL As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Updates_No As System.Windows.Forms.Label
    Friend WithEvents lbl_Curr_Ver As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Info As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txt_Passwd As System.Windows.Forms.TextBox
    Friend WithEvents txt_UserName As System.Windows.Forms.TextBox

    ''' <summary>
    ''' The DataSet is created with each form instance, so it starts empty rather than Nothing.
    ''' </summary>
    Private ds As New DataSet


#Region "Constructeur"
    Private i, j As Integer
    Private Curr_S_ID As Integer
    Private f_Reconstruct, f_UpDate As Boolean
    ''' <summary>
    ''' These strings start as an empty string rather than Nothing, so string comparisons or
    ''' concatenation on them cannot fail before their first assignment.
    ''' </summary>
    Private Bak_Path As String = ""
    Private Str_State As String = ""
    Private oCursor As Cursor
    Private pVisible As Boolean
    Private Work_State As String = ""
    Private Button_Enabled As Boolean
    Private TabPage_Name As String = ""

    Public Sub New()
        InitializeComponent()
        ' This runs after InitializeComponent because that call applies the designer's
        ' WindowState, so an earlier check would see only the default. A maximized setting is
        ' replaced by a normal window centred on the owner.
        If WindowState = FormWindowState.Maximized Then
            StartPosition = FormStartPosition.CenterParent
            WindowState = FormWindowState.Normal
        End If
    End Sub
#End Region
#Region "Declaration de variable"
    ''' <summary>
    ''' These hold references to worker threads, so the form can keep track of work that runs off
    ''' the UI thread.
    ''' </summary>
    Private BackUp_DB_Thread As Thread
    Private Restore_DB_Thread As Thread
#End Region

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit dispose and not during finalization.
        ' The base call always runs so the form's own window and controls are freed.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
