<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class WinUser
    Inherits Quavitix.CERP.LibSystem.CERPWindowOffice2016ExDialog_OKCancel

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents UiTab1 As Janus.Windows.UI.Tab.UITab
    Friend WithEvents TabPageCommon As Janus.Windows.UI.Tab.UITabPage
    Friend WithEvents txtUserPosition As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtUserTitle As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtUserName As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtUserNameFirst As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CerpLine3D1 As Quavitix.CERP.LibControls.CERPLine3D
    Friend WithEvents EditBox10txtUserMailDisplayName As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtUserMail As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtUserCellPhone As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtUserFax As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtUserPhone As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtUserNameShort As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TabPageRoles As Janus.Windows.UI.Tab.UITabPage
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents gridRoles As Quavitix.CERP.LibControls.CERPGridEX
    Friend WithEvents cmdRemoveRole As Janus.Windows.EditControls.UIButton
    Friend WithEvents cmdAddrole As Janus.Windows.EditControls.UIButton
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents lblUserSystemName As System.Windows.Forms.Label
    Friend WithEvents TabPageRights As Janus.Windows.UI.Tab.UITabPage
    Friend WithEvents CerpLine3D2 As Quavitix.CERP.LibControls.CERPLine3D
    Friend WithEvents chkRightsCanBeClerk As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkRightsEditSchedule As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkRightsEditOwnCompanies As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkRightsEditForeignCompanies As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkRightsDelete As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents TabPageCostCenters As Janus.Windows.UI.Tab.UITabPage
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents gridCostCenters As Quavitix.CERP.LibControls.CERPGridEX
    Friend WithEvents cmdRemoveCostCenter As Janus.Windows.EditControls.UIButton
    Friend WithEvents cmdAddCostCenter As Janus.Windows.EditControls.UIButton
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents chkSalesIsSalesPerson As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkRightsCanDiscardInvoicesOutgoing As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents linkRightsDeleteDetailed As System.Windows.Forms.LinkLabel
    Friend WithEvents chkRightsDeleteGDPRVendor As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkRightsDeleteGDPRCRM As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkRightsDeleteGDPRStaff As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkRightsDeleteGDPRApplicants As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkEditAccountingRange As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkIsInaktiv As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents cmbRightsActivitiesAppointments As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents UiTabPage1 As Janus.Windows.UI.Tab.UITabPage
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents cmbRightsActivitiesSocialPosts As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents cmbRightsActivitiesCirculars As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents cmbRightsActivitiesAnnouncements As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents cmbRightsActivitiesSMS As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents cmbRightsActivitiesEMails As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents cmbRightsActivitiesPhoneCalls As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents cmbRightsActivitiesNotes As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents cmbRightsActivitiesTasks As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents cmbRightsActivitiesAppointmentsGarage As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents cmdColorPicker As Janus.Windows.EditControls.UIColorButton
    Friend WithEvents CerpLine3D4 As Quavitix.CERP.LibControls.CERPLine3D
    Friend WithEvents CerpLine3D3 As Quavitix.CERP.LibControls.CERPLine3D
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents UiTabPage2 As Janus.Windows.UI.Tab.UITabPage
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents CerpPanel1 As Quavitix.CERP.LibControls.CERPPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents chkPolicyJobDontShowPrices As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkPolicyReportDisableUnvalidateWhenValidated As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkPolicyJobLimitEditToPersons As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkPolicyReportDisableEditWhenValidated As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkPolicyJobDisableContactChange As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkPolicyOpportunityDisableOpen As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkPolicyJobLimitEditRequirements As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkPolicyContactDisableOpenPerson As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkPolicyContactDisableOpenCompany As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkPolicyContactLimitedEditCode As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkRightsCanSeeStaffBirthdaysFull As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkRightsCanSeeStaffBirthdays As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkRightsAdminMessages As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents CerpLine3D5 As Quavitix.CERP.LibControls.CERPLine3D
    Friend WithEvents chkPolicyStaffForeignextDisableCreate As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents chkPolicyAccountingDisableStaff As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents chkPolicyStaffDisableCreate As Janus.Windows.EditControls.UICheckBox

    Private m_iscolorupdating As Boolean

    Private Property UserData As Quavitix.CERP.LibDatabase.Sql.CERPSqlDataObject

    Private Property Database As Quavitix.CERP.LibDatabase.Sql.CERPSqlDatabase

End Class
