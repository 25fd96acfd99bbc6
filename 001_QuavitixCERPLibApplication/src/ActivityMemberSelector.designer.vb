<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ActivityMemberSelector
    Inherits System.Windows.Forms.UserControl

    'UserControl überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ActivityMemberSelector))
        Me.cmdSelect = New Janus.Windows.EditControls.UIButton()
        Me.ctxSelectMembers = New Janus.Windows.UI.CommandBars.UIContextMenu()
        Me.CommandManager = New Janus.Windows.UI.CommandBars.UICommandManager(Me.components)
        Me.BottomRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.select_user = New Janus.Windows.UI.CommandBars.UICommand("user")
        Me.select_applicant = New Janus.Windows.UI.CommandBars.UICommand("applicant")
        Me.select_staff = New Janus.Windows.UI.CommandBars.UICommand("staff")
        Me.contact = New Janus.Windows.UI.CommandBars.UICommand("contact")
        Me.externalmail = New Janus.Windows.UI.CommandBars.UICommand("externalmail")
        Me.opportunity = New Janus.Windows.UI.CommandBars.UICommand("opportunity")
        Me.offer = New Janus.Windows.UI.CommandBars.UICommand("offer")
        Me.job = New Janus.Windows.UI.CommandBars.UICommand("job")
        Me.mail_current = New Janus.Windows.UI.CommandBars.UICommand("mail_current")
        Me.mail_currentcontactperson = New Janus.Windows.UI.CommandBars.UICommand("mail_currentcontactperson")
        Me.mail = New Janus.Windows.UI.CommandBars.UICommand("mail")
        Me.invoicereceipt = New Janus.Windows.UI.CommandBars.UICommand("invoicereceipt")
        Me.vendor = New Janus.Windows.UI.CommandBars.UICommand("vendor")
        Me.article = New Janus.Windows.UI.CommandBars.UICommand("article")
        Me.organize = New Janus.Windows.UI.CommandBars.UICommand("organize")
        Me.ctxSelectEMails = New Janus.Windows.UI.CommandBars.UIContextMenu()
        Me.LeftRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.RightRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.TopRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.select_applicant1 = New Janus.Windows.UI.CommandBars.UICommand("applicant")
        Me.select_staff1 = New Janus.Windows.UI.CommandBars.UICommand("staff")
        Me.Separator3 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.contact1 = New Janus.Windows.UI.CommandBars.UICommand("contact")
        Me.opportunity1 = New Janus.Windows.UI.CommandBars.UICommand("opportunity")
        Me.offer1 = New Janus.Windows.UI.CommandBars.UICommand("offer")
        Me.job1 = New Janus.Windows.UI.CommandBars.UICommand("job")
        Me.Separator2 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.vendor1 = New Janus.Windows.UI.CommandBars.UICommand("vendor")
        Me.invoicereceipt1 = New Janus.Windows.UI.CommandBars.UICommand("invoicereceipt")
        Me.article1 = New Janus.Windows.UI.CommandBars.UICommand("article")
        Me.Separator4 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.select_user1 = New Janus.Windows.UI.CommandBars.UICommand("user")
        Me.Separator1 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.externalmail1 = New Janus.Windows.UI.CommandBars.UICommand("externalmail")
        Me.Separator5 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.organize1 = New Janus.Windows.UI.CommandBars.UICommand("organize")
        Me.lstMembers = New Quavitix.CERP.LibControls.CERPListView()
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        CType(Me.ctxSelectMembers, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CommandManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxSelectEMails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdSelect
        '
        Me.cmdSelect.ButtonStyle = Janus.Windows.EditControls.ButtonStyle.DropDown
        resources.ApplyResources(Me.cmdSelect, "cmdSelect")
        Me.cmdSelect.Name = "cmdSelect"
        Me.cmdSelect.VisualStyle = Janus.Windows.UI.VisualStyle.Standard
        '
        'ctxSelectMembers
        '
        Me.ctxSelectMembers.CommandManager = Me.CommandManager
        Me.ctxSelectMembers.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.select_applicant1, Me.select_staff1, Me.Separator3, Me.contact1, Me.opportunity1, Me.offer1, Me.job1, Me.Separator2, Me.vendor1, Me.invoicereceipt1, Me.article1, Me.Separator4, Me.select_user1, Me.Separator1, Me.externalmail1, Me.Separator5, Me.organize1})
        resources.ApplyResources(Me.ctxSelectMembers, "ctxSelectMembers")
        Me.ctxSelectMembers.UseThemes = Janus.Windows.UI.InheritableBoolean.True
        Me.ctxSelectMembers.VisualStyle = Janus.Windows.UI.VisualStyle.Standard
        '
        'CommandManager
        '
        Me.CommandManager.BottomRebar = Me.BottomRebar1
        Me.CommandManager.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.select_user, Me.select_applicant, Me.select_staff, Me.contact, Me.externalmail, Me.opportunity, Me.offer, Me.job, Me.mail_current, Me.mail_currentcontactperson, Me.mail, Me.invoicereceipt, Me.vendor, Me.article, Me.organize})
        Me.CommandManager.ContainerControl = Me
        Me.CommandManager.ContextMenus.AddRange(New Janus.Windows.UI.CommandBars.UIContextMenu() {Me.ctxSelectEMails, Me.ctxSelectMembers})
        Me.CommandManager.EditContextMenu.Key = resources.GetString("CommandManager.EditContextMenu.Key")
        Me.CommandManager.Id = New System.Guid("b7f2a966-4e17-4418-b4d2-c303e745579e")
        Me.CommandManager.LeftRebar = Me.LeftRebar1
        Me.CommandManager.RightRebar = Me.RightRebar1
        Me.CommandManager.TopRebar = Me.TopRebar1
        '
        'BottomRebar1
        '
        Me.BottomRebar1.CommandManager = Me.CommandManager
        resources.ApplyResources(Me.BottomRebar1, "BottomRebar1")
        Me.BottomRebar1.Name = "BottomRebar1"
        '
        'select_user
        '
        resources.ApplyResources(Me.select_user, "select_user")
        Me.select_user.Name = "select_user"
        '
        'select_applicant
        '
        resources.ApplyResources(Me.select_applicant, "select_applicant")
        Me.select_applicant.Name = "select_applicant"
        '
        'select_staff
        '
        resources.ApplyResources(Me.select_staff, "select_staff")
        Me.select_staff.Name = "select_staff"
        '
        'contact
        '
        resources.ApplyResources(Me.contact, "contact")
        Me.contact.Name = "contact"
        '
        'externalmail
        '
        resources.ApplyResources(Me.externalmail, "externalmail")
        Me.externalmail.Name = "externalmail"
        '
        'opportunity
        '
        resources.ApplyResources(Me.opportunity, "opportunity")
        Me.opportunity.Name = "opportunity"
        '
        'offer
        '
        resources.ApplyResources(Me.offer, "offer")
        Me.offer.Name = "offer"
        '
        'job
        '
        resources.ApplyResources(Me.job, "job")
        Me.job.Name = "job"
        '
        'mail_current
        '
        resources.ApplyResources(Me.mail_current, "mail_current")
        Me.mail_current.Name = "mail_current"
        '
        'mail_currentcontactperson
        '
        resources.ApplyResources(Me.mail_currentcontactperson, "mail_currentcontactperson")
        Me.mail_currentcontactperson.Name = "mail_currentcontactperson"
        '
        'mail
        '
        resources.ApplyResources(Me.mail, "mail")
        Me.mail.Name = "mail"
        '
        'invoicereceipt
        '
        resources.ApplyResources(Me.invoicereceipt, "invoicereceipt")
        Me.invoicereceipt.Name = "invoicereceipt"
        '
        'vendor
        '
        resources.ApplyResources(Me.vendor, "vendor")
        Me.vendor.Name = "vendor"
        '
        'article
        '
        resources.ApplyResources(Me.article, "article")
        Me.article.Name = "article"
        '
        'organize
        '
        resources.ApplyResources(Me.organize, "organize")
        Me.organize.Name = "organize"
        '
        'ctxSelectEMails
        '
        Me.ctxSelectEMails.CommandManager = Me.CommandManager
        resources.ApplyResources(Me.ctxSelectEMails, "ctxSelectEMails")
        '
        'LeftRebar1
        '
        Me.LeftRebar1.CommandManager = Me.CommandManager
        resources.ApplyResources(Me.LeftRebar1, "LeftRebar1")
        Me.LeftRebar1.Name = "LeftRebar1"
        '
        'RightRebar1
        '
        Me.RightRebar1.CommandManager = Me.CommandManager
        resources.ApplyResources(Me.RightRebar1, "RightRebar1")
        Me.RightRebar1.Name = "RightRebar1"
        '
        'TopRebar1
        '
        Me.TopRebar1.CommandManager = Me.CommandManager
        resources.ApplyResources(Me.TopRebar1, "TopRebar1")
        Me.TopRebar1.Name = "TopRebar1"
        '
        'select_applicant1
        '
        resources.ApplyResources(Me.select_applicant1, "select_applicant1")
        Me.select_applicant1.Name = "select_applicant1"
        '
        'select_staff1
        '
        resources.ApplyResources(Me.select_staff1, "select_staff1")
        Me.select_staff1.Name = "select_staff1"
        '
        'Separator3
        '
        Me.Separator3.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        resources.ApplyResources(Me.Separator3, "Separator3")
        Me.Separator3.Name = "Separator3"
        '
        'contact1
        '
        resources.ApplyResources(Me.contact1, "contact1")
        Me.contact1.Name = "contact1"
        '
        'opportunity1
        '
        resources.ApplyResources(Me.opportunity1, "opportunity1")
        Me.opportunity1.Name = "opportunity1"
        '
        'offer1
        '
        resources.ApplyResources(Me.offer1, "offer1")
        Me.offer1.Name = "offer1"
        '
        'job1
        '
        resources.ApplyResources(Me.job1, "job1")
        Me.job1.Name = "job1"
        '
        'Separator2
        '
        Me.Separator2.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        resources.ApplyResources(Me.Separator2, "Separator2")
        Me.Separator2.Name = "Separator2"
        '
        'vendor1
        '
        resources.ApplyResources(Me.vendor1, "vendor1")
        Me.vendor1.Name = "vendor1"
        '
        'invoicereceipt1
        '
        resources.ApplyResources(Me.invoicereceipt1, "invoicereceipt1")
        Me.invoicereceipt1.Name = "invoicereceipt1"
        '
        'article1
        '
        resources.ApplyResources(Me.article1, "article1")
        Me.article1.Name = "article1"
        '
        'Separator4
        '
        Me.Separator4.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        resources.ApplyResources(Me.Separator4, "Separator4")
        Me.Separator4.Name = "Separator4"
        '
        'select_user1
        '
        resources.ApplyResources(Me.select_user1, "select_user1")
        Me.select_user1.Name = "select_user1"
        '
        'Separator1
        '
        Me.Separator1.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        resources.ApplyResources(Me.Separator1, "Separator1")
        Me.Separator1.Name = "Separator1"
        '
        'externalmail1
        '
        resources.ApplyResources(Me.externalmail1, "externalmail1")
        Me.externalmail1.Name = "externalmail1"
        '
        'Separator5
        '
        Me.Separator5.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        resources.ApplyResources(Me.Separator5, "Separator5")
        Me.Separator5.Name = "Separator5"
        '
        'organize1
        '
        resources.ApplyResources(Me.organize1, "organize1")
        Me.organize1.Name = "organize1"
        '
        'lstMembers
        '
        resources.ApplyResources(Me.lstMembers, "lstMembers")
        Me.lstMembers.HideSelection = False
        Me.lstMembers.Items.AddRange(New System.Windows.Forms.ListViewItem() {CType(resources.GetObject("lstMembers.Items"), System.Windows.Forms.ListViewItem), CType(resources.GetObject("lstMembers.Items1"), System.Windows.Forms.ListViewItem), CType(resources.GetObject("lstMembers.Items2"), System.Windows.Forms.ListViewItem)})
        Me.lstMembers.MultiSelect = False
        Me.lstMembers.Name = "lstMembers"
        Me.lstMembers.Scrollable = False
        Me.lstMembers.ShowGroups = False
        Me.lstMembers.SmallImageList = Me.ImageList
        Me.lstMembers.TabStop = False
        Me.lstMembers.UseCompatibleStateImageBehavior = False
        Me.lstMembers.View = System.Windows.Forms.View.SmallIcon
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "user")
        Me.ImageList.Images.SetKeyName(1, "applicant")
        Me.ImageList.Images.SetKeyName(2, "staff")
        Me.ImageList.Images.SetKeyName(3, "contact")
        Me.ImageList.Images.SetKeyName(4, "externalmail")
        Me.ImageList.Images.SetKeyName(5, "externalphone")
        Me.ImageList.Images.SetKeyName(6, "opportunity")
        Me.ImageList.Images.SetKeyName(7, "job")
        Me.ImageList.Images.SetKeyName(8, "report")
        Me.ImageList.Images.SetKeyName(9, "article")
        Me.ImageList.Images.SetKeyName(10, "vendor")
        Me.ImageList.Images.SetKeyName(11, "vendorpersoncontact")
        Me.ImageList.Images.SetKeyName(12, "invoiceoutgoing")
        Me.ImageList.Images.SetKeyName(13, "invoicereceipt")
        Me.ImageList.Images.SetKeyName(14, "helpdeskticket")
        '
        'ActivityMemberSelector
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmdSelect)
        Me.Controls.Add(Me.lstMembers)
        Me.Controls.Add(Me.TopRebar1)
        Me.Name = "ActivityMemberSelector"
        CType(Me.ctxSelectMembers, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CommandManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxSelectEMails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents cmdSelect As Janus.Windows.EditControls.UIButton
    Public WithEvents lstMembers As Quavitix.CERP.LibControls.CERPListView
    Friend WithEvents CommandManager As Janus.Windows.UI.CommandBars.UICommandManager
    Friend WithEvents BottomRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents LeftRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents RightRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents TopRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Public WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents select_user As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents select_applicant As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents select_staff As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ctxSelectMembers As Janus.Windows.UI.CommandBars.UIContextMenu
    Friend WithEvents select_user1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents select_applicant1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents select_staff1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents contact As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents externalmail As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents contact1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator3 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents externalmail1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents opportunity As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents offer As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents job As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents opportunity1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents offer1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents job1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents mail_current As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents mail_currentcontactperson As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents mail As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ctxSelectEMails As Janus.Windows.UI.CommandBars.UIContextMenu
    Friend WithEvents invoicereceipt As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents vendor As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents article As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents vendor1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents invoicereceipt1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents article1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator4 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents organize As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator5 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents organize1 As Janus.Windows.UI.CommandBars.UICommand

End Class
