<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Main
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Main))
        Me.MenuStrip = New System.Windows.Forms.MenuStrip
        Me.FileMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_Aitiseis = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_Pistop = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.mnu_PortalMembers = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator
        Me.mnu_LogOff = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_Exit = New System.Windows.Forms.ToolStripMenuItem
        Me.ParamMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_WorkSource = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_WorkType = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_Aitisi_Categ = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_Aitisi_Eidos = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_Aitisi_Paralavi = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.mnu_WDept = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_WResponsible = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.mnu_Folders = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_SubFolders = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_Torlafen_Argies = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_Torlafen_Signatures = New System.Windows.Forms.ToolStripMenuItem
        Me.ReportMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_Reports = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_Print_GMap = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_Admin = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_GeneralAdmin = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_Users = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_Roles = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_Actions = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.mnu_ManageReports = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator
        Me.mnu_Manage_DigitalFiles = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator
        Me.mnu_MapPortalMembers = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.mnu_ManageDB = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_ = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_DefValues = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_Default_Settings = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_AppUpdate = New System.Windows.Forms.ToolStripMenuItem
        Me.WindowsMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.CascadeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TileVerticalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TileHorizontalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.mnu_CloseAll = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_Contents = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_App_Info = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_ConnectionInfo = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.NewToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.OpenToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.PrintToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.PrintPreviewToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.HelpToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.StatusStrip = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.Prirovo_Banner1 = New CitizenServ.Client.Prirovo_Banner
        Me.MenuStrip.SuspendLayout()
        Me.ToolStrip.SuspendLayout()
        Me.StatusStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip
        '
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileMenu, Me.ParamMenu, Me.ReportMenu, Me.mnu_Admin, Me.WindowsMenu, Me.HelpMenu})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.MdiWindowListItem = Me.WindowsMenu
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Size = New System.Drawing.Size(632, 24)
        Me.MenuStrip.TabIndex = 5
        Me.MenuStrip.Text = "MenuStrip"
        '
        'FileMenu
        '
        Me.FileMenu.CheckOnClick = True
        Me.FileMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_Aitiseis, Me.mnu_Pistop, Me.ToolStripSeparator5, Me.mnu_PortalMembers, Me.ToolStripSeparator11, Me.mnu_LogOff, Me.mnu_Exit})
        Me.FileMenu.ImageTransparentColor = System.Drawing.SystemColors.ActiveBorder
        Me.FileMenu.Name = "FileMenu"
        Me.FileMenu.Size = New System.Drawing.Size(51, 20)
        Me.FileMenu.Text = "&Αρχεία"
        '
        'mnu_Aitiseis
        '
        Me.mnu_Aitiseis.Name = "mnu_Aitiseis"
        Me.mnu_Aitiseis.Size = New System.Drawing.Size(195, 22)
        Me.mnu_Aitiseis.Text = "Αιτήματα"
        '
        'mnu_Pistop
        '
        Me.mnu_Pistop.Name = "mnu_Pistop"
        Me.mnu_Pistop.Size = New System.Drawing.Size(195, 22)
        Me.mnu_Pistop.Text = "Πιστοποιητικά"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(192, 6)
        '
        'mnu_PortalMembers
        '
        Me.mnu_PortalMembers.Name = "mnu_PortalMembers"
        Me.mnu_PortalMembers.Size = New System.Drawing.Size(195, 22)
        Me.mnu_PortalMembers.Text = "Μέλη"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(192, 6)
        '
        'mnu_LogOff
        '
        Me.mnu_LogOff.Name = "mnu_LogOff"
        Me.mnu_LogOff.Size = New System.Drawing.Size(195, 22)
        Me.mnu_LogOff.Text = "Αποσύνδεση Χρήστη..."
        '
        'mnu_Exit
        '
        Me.mnu_Exit.Name = "mnu_Exit"
        Me.mnu_Exit.Size = New System.Drawing.Size(195, 22)
        Me.mnu_Exit.Text = "Έ&ξοδος"
        '
        'ParamMenu
        '
        Me.ParamMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_WorkSource, Me.mnu_WorkType, Me.mnu_Aitisi_Categ, Me.mnu_Aitisi_Eidos, Me.mnu_Aitisi_Paralavi, Me.ToolStripSeparator4, Me.mnu_WDept, Me.mnu_WResponsible, Me.ToolStripSeparator6, Me.mnu_Folders, Me.mnu_SubFolders, Me.mnu_Torlafen_Argies, Me.mnu_Torlafen_Signatures})
        Me.ParamMenu.Name = "ParamMenu"
        Me.ParamMenu.Size = New System.Drawing.Size(74, 20)
        Me.ParamMenu.Text = "&Παράμετροι"
        '
        'mnu_WorkSource
        '
        Me.mnu_WorkSource.Name = "mnu_WorkSource"
        Me.mnu_WorkSource.Size = New System.Drawing.Size(214, 22)
        Me.mnu_WorkSource.Text = "Κατηγορίες Αιτημάτων"
        '
        'mnu_WorkType
        '
        Me.mnu_WorkType.Name = "mnu_WorkType"
        Me.mnu_WorkType.Size = New System.Drawing.Size(214, 22)
        Me.mnu_WorkType.Text = "Τύποι Αιτημάτων"
        '
        'mnu_Aitisi_Categ
        '
        Me.mnu_Aitisi_Categ.Name = "mnu_Aitisi_Categ"
        Me.mnu_Aitisi_Categ.Size = New System.Drawing.Size(214, 22)
        Me.mnu_Aitisi_Categ.Text = "Κατηγορίες Πιστοποιητικών"
        '
        'mnu_Aitisi_Eidos
        '
        Me.mnu_Aitisi_Eidos.Name = "mnu_Aitisi_Eidos"
        Me.mnu_Aitisi_Eidos.Size = New System.Drawing.Size(214, 22)
        Me.mnu_Aitisi_Eidos.Text = "Είδη Πιστοποιητικών"
        '
        'mnu_Aitisi_Paralavi
        '
        Me.mnu_Aitisi_Paralavi.Name = "mnu_Aitisi_Paralavi"
        Me.mnu_Aitisi_Paralavi.Size = New System.Drawing.Size(214, 22)
        Me.mnu_Aitisi_Paralavi.Text = "Τρόποι Παραλαβής"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(211, 6)
        '
        'mnu_WDept
        '
        Me.mnu_WDept.Name = "mnu_WDept"
        Me.mnu_WDept.Size = New System.Drawing.Size(214, 22)
        Me.mnu_WDept.Text = "Υπηρεσίες"
        '
        'mnu_WResponsible
        '
        Me.mnu_WResponsible.Name = "mnu_WResponsible"
        Me.mnu_WResponsible.Size = New System.Drawing.Size(214, 22)
        Me.mnu_WResponsible.Text = "Υπεύθυνοι (Προσωπικό)"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(211, 6)
        '
        'mnu_Folders
        '
        Me.mnu_Folders.Name = "mnu_Folders"
        Me.mnu_Folders.Size = New System.Drawing.Size(214, 22)
        Me.mnu_Folders.Text = "Φάκελοι"
        '
        'mnu_SubFolders
        '
        Me.mnu_SubFolders.Name = "mnu_SubFolders"
        Me.mnu_SubFolders.Size = New System.Drawing.Size(214, 22)
        Me.mnu_SubFolders.Text = "Υποφάκελοι"
        '
        'mnu_Torlafen_Argies
        '
        Me.mnu_Torlafen_Argies.Name = "mnu_Torlafen_Argies"
        Me.mnu_Torlafen_Argies.Size = New System.Drawing.Size(214, 22)
        Me.mnu_Torlafen_Argies.Text = "Αργίες"
        '
        'mnu_Torlafen_Signatures
        '
        Me.mnu_Torlafen_Signatures.Name = "mnu_Torlafen_Signatures"
        Me.mnu_Torlafen_Signatures.Size = New System.Drawing.Size(214, 22)
        Me.mnu_Torlafen_Signatures.Text = "Φόρμες Υπογραφών"
        '
        'ReportMenu
        '
        Me.ReportMenu.CheckOnClick = True
        Me.ReportMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_Reports, Me.mnu_Print_GMap})
        Me.ReportMenu.Name = "ReportMenu"
        Me.ReportMenu.Size = New System.Drawing.Size(74, 20)
        Me.ReportMenu.Text = "&Εκτυπώσεις"
        '
        'mnu_Reports
        '
        Me.mnu_Reports.Name = "mnu_Reports"
        Me.mnu_Reports.Size = New System.Drawing.Size(190, 22)
        Me.mnu_Reports.Text = "Επιλογή Εκτύπωσης"
        '
        'mnu_Print_GMap
        '
        Me.mnu_Print_GMap.Name = "mnu_Print_GMap"
        Me.mnu_Print_GMap.Size = New System.Drawing.Size(190, 22)
        Me.mnu_Print_GMap.Text = "Γεωγραφική Προβολή"
        '
        'mnu_Admin
        '
        Me.mnu_Admin.CheckOnClick = True
        Me.mnu_Admin.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_GeneralAdmin, Me.mnu_, Me.mnu_AppUpdate})
        Me.mnu_Admin.Name = "mnu_Admin"
        Me.mnu_Admin.Size = New System.Drawing.Size(62, 20)
        Me.mnu_Admin.Text = "Ε&ργαλεία"
        '
        'mnu_GeneralAdmin
        '
        Me.mnu_GeneralAdmin.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_Users, Me.mnu_Roles, Me.mnu_Actions, Me.ToolStripSeparator8, Me.mnu_ManageReports, Me.ToolStripSeparator9, Me.mnu_Manage_DigitalFiles, Me.ToolStripSeparator10, Me.mnu_MapPortalMembers, Me.ToolStripSeparator7, Me.mnu_ManageDB})
        Me.mnu_GeneralAdmin.Name = "mnu_GeneralAdmin"
        Me.mnu_GeneralAdmin.Size = New System.Drawing.Size(274, 22)
        Me.mnu_GeneralAdmin.Text = "&Διαχείριση"
        '
        'mnu_Users
        '
        Me.mnu_Users.Name = "mnu_Users"
        Me.mnu_Users.Size = New System.Drawing.Size(219, 22)
        Me.mnu_Users.Text = "Χρήστες"
        '
        'mnu_Roles
        '
        Me.mnu_Roles.Name = "mnu_Roles"
        Me.mnu_Roles.Size = New System.Drawing.Size(219, 22)
        Me.mnu_Roles.Text = "Ρόλοι"
        '
        'mnu_Actions
        '
        Me.mnu_Actions.Name = "mnu_Actions"
        Me.mnu_Actions.Size = New System.Drawing.Size(219, 22)
        Me.mnu_Actions.Text = "Ενέργειες"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(216, 6)
        '
        'mnu_ManageReports
        '
        Me.mnu_ManageReports.Name = "mnu_ManageReports"
        Me.mnu_ManageReports.Size = New System.Drawing.Size(219, 22)
        Me.mnu_ManageReports.Text = "Εκτυπώσεις"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(216, 6)
        Me.ToolStripSeparator9.Visible = False
        '
        'mnu_Manage_DigitalFiles
        '
        Me.mnu_Manage_DigitalFiles.Name = "mnu_Manage_DigitalFiles"
        Me.mnu_Manage_DigitalFiles.Size = New System.Drawing.Size(219, 22)
        Me.mnu_Manage_DigitalFiles.Text = "Ηλεκτρονικά Αρχεία"
        Me.mnu_Manage_DigitalFiles.Visible = False
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(216, 6)
        '
        'mnu_MapPortalMembers
        '
        Me.mnu_MapPortalMembers.Name = "mnu_MapPortalMembers"
        Me.mnu_MapPortalMembers.Size = New System.Drawing.Size(219, 22)
        Me.mnu_MapPortalMembers.Text = "Απεικόνιση Πίνακα Χρηστών"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(216, 6)
        '
        'mnu_ManageDB
        '
        Me.mnu_ManageDB.Name = "mnu_ManageDB"
        Me.mnu_ManageDB.Size = New System.Drawing.Size(219, 22)
        Me.mnu_ManageDB.Text = "Διαχείριση ΒΔ..."
        '
        'mnu_
        '
        Me.mnu_.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_DefValues, Me.mnu_Default_Settings})
        Me.mnu_.Name = "mnu_"
        Me.mnu_.Size = New System.Drawing.Size(274, 22)
        Me.mnu_.Text = "&Ρυθμίσεις Εφαρμογής"
        '
        'mnu_DefValues
        '
        Me.mnu_DefValues.Name = "mnu_DefValues"
        Me.mnu_DefValues.Size = New System.Drawing.Size(188, 22)
        Me.mnu_DefValues.Text = "Παράμετροι"
        '
        'mnu_Default_Settings
        '
        Me.mnu_Default_Settings.Name = "mnu_Default_Settings"
        Me.mnu_Default_Settings.Size = New System.Drawing.Size(188, 22)
        Me.mnu_Default_Settings.Text = "Προεπιλεγμένες Τιμές"
        '
        'mnu_AppUpdate
        '
        Me.mnu_AppUpdate.Name = "mnu_AppUpdate"
        Me.mnu_AppUpdate.Size = New System.Drawing.Size(274, 22)
        Me.mnu_AppUpdate.Text = "&Έλεγχος για Αναβάθμιση Εφαρμογής..."
        '
        'WindowsMenu
        '
        Me.WindowsMenu.CheckOnClick = True
        Me.WindowsMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CascadeToolStripMenuItem, Me.TileVerticalToolStripMenuItem, Me.TileHorizontalToolStripMenuItem, Me.ToolStripSeparator3, Me.mnu_CloseAll})
        Me.WindowsMenu.Name = "WindowsMenu"
        Me.WindowsMenu.Size = New System.Drawing.Size(62, 20)
        Me.WindowsMenu.Text = "&Προβολή"
        '
        'CascadeToolStripMenuItem
        '
        Me.CascadeToolStripMenuItem.Name = "CascadeToolStripMenuItem"
        Me.CascadeToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.CascadeToolStripMenuItem.Text = "Προβολή Διαδοχική"
        '
        'TileVerticalToolStripMenuItem
        '
        Me.TileVerticalToolStripMenuItem.Name = "TileVerticalToolStripMenuItem"
        Me.TileVerticalToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.TileVerticalToolStripMenuItem.Text = "Προβολή Κάθετη"
        '
        'TileHorizontalToolStripMenuItem
        '
        Me.TileHorizontalToolStripMenuItem.Name = "TileHorizontalToolStripMenuItem"
        Me.TileHorizontalToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.TileHorizontalToolStripMenuItem.Text = "Προβολή Οριζόντια"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(175, 6)
        '
        'mnu_CloseAll
        '
        Me.mnu_CloseAll.Name = "mnu_CloseAll"
        Me.mnu_CloseAll.Size = New System.Drawing.Size(178, 22)
        Me.mnu_CloseAll.Text = "Κλείσιμο Όλων"
        '
        'HelpMenu
        '
        Me.HelpMenu.CheckOnClick = True
        Me.HelpMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_Contents, Me.mnu_App_Info, Me.mnu_ConnectionInfo})
        Me.HelpMenu.Name = "HelpMenu"
        Me.HelpMenu.Size = New System.Drawing.Size(56, 20)
        Me.HelpMenu.Text = "&Βοήθεια"
        '
        'mnu_Contents
        '
        Me.mnu_Contents.Name = "mnu_Contents"
        Me.mnu_Contents.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.mnu_Contents.Size = New System.Drawing.Size(268, 22)
        Me.mnu_Contents.Text = "&Περιεχόμενα ..."
        '
        'mnu_App_Info
        '
        Me.mnu_App_Info.Name = "mnu_App_Info"
        Me.mnu_App_Info.Size = New System.Drawing.Size(268, 22)
        Me.mnu_App_Info.Text = "&Πληροφορίες Προγράμματος"
        '
        'mnu_ConnectionInfo
        '
        Me.mnu_ConnectionInfo.Name = "mnu_ConnectionInfo"
        Me.mnu_ConnectionInfo.Size = New System.Drawing.Size(268, 22)
        Me.mnu_ConnectionInfo.Text = "Πληροφορίες Σύνδεσης με SQL Server"
        '
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripButton, Me.OpenToolStripButton, Me.SaveToolStripButton, Me.ToolStripSeparator1, Me.PrintToolStripButton, Me.PrintPreviewToolStripButton, Me.ToolStripSeparator2, Me.HelpToolStripButton})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(632, 25)
        Me.ToolStrip.TabIndex = 6
        Me.ToolStrip.Text = "ToolStrip"
        Me.ToolStrip.Visible = False
        '
        'NewToolStripButton
        '
        Me.NewToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.NewToolStripButton.Image = CType(resources.GetObject("NewToolStripButton.Image"), System.Drawing.Image)
        Me.NewToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.NewToolStripButton.Name = "NewToolStripButton"
        Me.NewToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.NewToolStripButton.Text = "New"
        '
        'OpenToolStripButton
        '
        Me.OpenToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.OpenToolStripButton.Image = CType(resources.GetObject("OpenToolStripButton.Image"), System.Drawing.Image)
        Me.OpenToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.OpenToolStripButton.Name = "OpenToolStripButton"
        Me.OpenToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.OpenToolStripButton.Text = "Open"
        '
        'SaveToolStripButton
        '
        Me.SaveToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SaveToolStripButton.Image = CType(resources.GetObject("SaveToolStripButton.Image"), System.Drawing.Image)
        Me.SaveToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.SaveToolStripButton.Name = "SaveToolStripButton"
        Me.SaveToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.SaveToolStripButton.Text = "Save"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'PrintToolStripButton
        '
        Me.PrintToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PrintToolStripButton.Image = CType(resources.GetObject("PrintToolStripButton.Image"), System.Drawing.Image)
        Me.PrintToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.PrintToolStripButton.Name = "PrintToolStripButton"
        Me.PrintToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.PrintToolStripButton.Text = "Print"
        '
        'PrintPreviewToolStripButton
        '
        Me.PrintPreviewToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PrintPreviewToolStripButton.Image = CType(resources.GetObject("PrintPreviewToolStripButton.Image"), System.Drawing.Image)
        Me.PrintPreviewToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.PrintPreviewToolStripButton.Name = "PrintPreviewToolStripButton"
        Me.PrintPreviewToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.PrintPreviewToolStripButton.Text = "Print Preview"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'HelpToolStripButton
        '
        Me.HelpToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.HelpToolStripButton.Image = CType(resources.GetObject("HelpToolStripButton.Image"), System.Drawing.Image)
        Me.HelpToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.HelpToolStripButton.Name = "HelpToolStripButton"
        Me.HelpToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.HelpToolStripButton.Text = "Help"
        '
        'StatusStrip
        '
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 431)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Size = New System.Drawing.Size(632, 22)
        Me.StatusStrip.TabIndex = 7
        '
        'ToolStripStatusLabel
        '
        Me.ToolStripStatusLabel.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.ToolStripStatusLabel.Name = "ToolStripStatusLabel"
        Me.ToolStripStatusLabel.Size = New System.Drawing.Size(4, 17)
        '
        'Prirovo_Banner1
        '
        Me.Prirovo_Banner1.BackColor = System.Drawing.SystemColors.Control
        Me.Prirovo_Banner1.Banner_Application_Folder = "CitizenServ_Client"
        Me.Prirovo_Banner1.Banner_Remote_Path = "http://updates.example/DotNet_Updates"
        Me.Prirovo_Banner1.Banner_Timer_Interval = 3600000
        Me.Prirovo_Banner1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Prirovo_Banner1.Location = New System.Drawing.Point(0, 24)
        Me.Prirovo_Banner1.Name = "Prirovo_Banner1"
        Me.Prirovo_Banner1.Size = New System.Drawing.Size(632, 57)
        Me.Prirovo_Banner1.TabIndex = 9
        '
        'frm_Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(632, 453)
        Me.Controls.Add(Me.Prirovo_Banner1)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.MenuStrip)
        Me.Controls.Add(Me.StatusStrip)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip
        Me.Name = "frm_Main"
        Me.Text = "Γραφείο Εξυπηρέτησης Πολίτη"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents mnu_Contents As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_App_Info As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_CloseAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WindowsMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CascadeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TileVerticalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TileHorizontalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_GeneralAdmin As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintPreviewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents ToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents PrintToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents NewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents OpenToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnu_Exit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FileMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents ParamMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ReportMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_Reports As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_Admin As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_ConnectionInfo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_ As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_AppUpdate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_LogOff As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_Torlafen_Signatures As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_Torlafen_Argies As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_Users As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_Roles As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_Actions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnu_ManageReports As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnu_Manage_DigitalFiles As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnu_ManageDB As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_DefValues As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_Default_Settings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Prirovo_Banner1 As Prirovo_Banner
    Friend WithEvents mnu_Aitiseis As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_Pistop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_Folders As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_SubFolders As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnu_Aitisi_Categ As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_WorkType As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_WorkSource As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_Aitisi_Eidos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_Aitisi_Paralavi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnu_WDept As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_WResponsible As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_MapPortalMembers As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnu_PortalMembers As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnu_Print_GMap As System.Windows.Forms.ToolStripMenuItem

End Class
