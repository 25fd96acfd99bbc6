Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "17.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("DispoCalc_Management_Console.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property AlterChangeTrackingNotForReplication_sql() As String
            Get
                Return ResourceManager.GetString("AlterChangeTrackingNotForReplication_sql", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon.
        '''</summary>
        Friend ReadOnly Property connected0() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("connected0", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon.
        '''</summary>
        Friend ReadOnly Property connected1() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("connected1", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon.
        '''</summary>
        Friend ReadOnly Property connected1b() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("connected1b", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon.
        '''</summary>
        Friend ReadOnly Property connected1c() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("connected1c", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property DatabaseVersionExpectedMajor() As String
            Get
                Return ResourceManager.GetString("DatabaseVersionExpectedMajor", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property DatabaseVersionExpectedMinor() As String
            Get
                Return ResourceManager.GetString("DatabaseVersionExpectedMinor", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property DatabaseVersionExpectedRevision() As String
            Get
                Return ResourceManager.GetString("DatabaseVersionExpectedRevision", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property DisableChangeTracking() As String
            Get
                Return ResourceManager.GetString("DisableChangeTracking", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property DisableChangeTrackingTrigger() As String
            Get
                Return ResourceManager.GetString("DisableChangeTrackingTrigger", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property EnableChangeTracking() As String
            Get
                Return ResourceManager.GetString("EnableChangeTracking", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ico_16_ok_v3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ico_16_ok_v3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon.
        '''</summary>
        Friend ReadOnly Property ico_database() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("ico_database", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon.
        '''</summary>
        Friend ReadOnly Property ico_database_error() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("ico_database_error", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon.
        '''</summary>
        Friend ReadOnly Property ico_database_open() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("ico_database_open", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon.
        '''</summary>
        Friend ReadOnly Property ico_database_schema() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("ico_database_schema", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon.
        '''</summary>
        Friend ReadOnly Property ico_dispocalc_managementstudio() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("ico_dispocalc_managementstudio", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon.
        '''</summary>
        Friend ReadOnly Property ico_document_edit() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("ico_document_edit", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property MailEditorDocumentHTML() As String
            Get
                Return ResourceManager.GetString("MailEditorDocumentHTML", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon.
        '''</summary>
        Friend ReadOnly Property notconnected() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("notconnected", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon.
        '''</summary>
        Friend ReadOnly Property notebook_locked() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("notebook_locked", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_10x13_windows() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_10x13_windows", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_account_categories() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_account_categories", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_account_categories_options() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_account_categories_options", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_arrow_green_left() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_arrow_green_left", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_arrow_green_left1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_arrow_green_left1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_arrow_green_right() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_arrow_green_right", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_arrow_green_right1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_arrow_green_right1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_arrow_red_left() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_arrow_red_left", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_arrow_red_left1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_arrow_red_left1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_arrow_red_right() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_arrow_red_right", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_arrow_red_right1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_arrow_red_right1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_arrow1_left() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_arrow1_left", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_arrow1_right() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_arrow1_right", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_arrowblack_down() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_arrowblack_down", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_attachment() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_attachment", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_balloon() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_balloon", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_bank() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_bank", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_bill() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_bill", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_billing() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_billing", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_book_item() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_book_item", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_cal() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_cal", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_cal_medkit() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_cal_medkit", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_calok() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_calok", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_cancel() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_cancel", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_cancel1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_cancel1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_check() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_check", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_check_bw() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_check_bw", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_check_gray() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_check_gray", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_checkbox_checked() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_checkbox_checked", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_checkbox_unchecked() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_checkbox_unchecked", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_checkout_overlay() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_checkout_overlay", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_codesnippet() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_codesnippet", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_company() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_company", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_company_arrow1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_company_arrow1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_company_details() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_company_details", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_company_lock() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_company_lock", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_company_person() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_company_person", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_company_person_blue() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_company_person_blue", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_company_warn() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_company_warn", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_constant() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_constant", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_constant_disabled() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_constant_disabled", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_constant_info() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_constant_info", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_contact_company() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_contact_company", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_contact_person() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_contact_person", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_credit_note() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_credit_note", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_cross() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_cross", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_cross_gray() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_cross_gray", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_currency() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_currency", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_database() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_database", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_database_connections() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_database_connections", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_database_schema() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_database_schema", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_database_security() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_database_security", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_database1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_database1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_delete() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_delete", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_delete_small() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_delete_small", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_desktop() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_desktop", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_details() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_details", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_details_key() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_details_key", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_dispocloud() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_dispocloud", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_document() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_document", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_document_bundle() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_document_bundle", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_document_contact() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_document_contact", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_document_data() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_document_data", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_document_euro() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_document_euro", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_document_ok() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_document_ok", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_document_opportunity() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_document_opportunity", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_document_sign() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_document_sign", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_document_stop() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_document_stop", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_document_text() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_document_text", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_document_text1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_document_text1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_document_ticket() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_document_ticket", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_document_warn() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_document_warn", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_documents() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_documents", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_file_generic_small() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_file_generic_small", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_financial_report() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_financial_report", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_firstaid() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_firstaid", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_flag_bw() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_flag_bw", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_flag_red2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_flag_red2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_folder_book() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_folder_book", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_folder_box() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_folder_box", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_folder_closed() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_folder_closed", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_folder_Closed_blue() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_folder_Closed_blue", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_folder_closed_system1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_folder_closed_system1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_folder_details() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_folder_details", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_folder_item() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_folder_item", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_folder_product_list() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_folder_product_list", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_folders() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_folders", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_folders_man_blue() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_folders_man_blue", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_forecast() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_forecast", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_form() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_form", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_forward() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_forward", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_gantt() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_gantt", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_gears() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_gears", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_gears_calc() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_gears_calc", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_gears_info() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_gears_info", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_glyph_collapsed() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_glyph_collapsed", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_glyph_expanded() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_glyph_expanded", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_hand_yellow() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_hand_yellow", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_house_shortcut() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_house_shortcut", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_important() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_important", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_info1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_info1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_invoice() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_invoice", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_item() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_item", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_item_details() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_item_details", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_item_gray() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_item_gray", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_item_minus() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_item_minus", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_item_plus() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_item_plus", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_journal() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_journal", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_journal_warning() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_journal_warning", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_label() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_label", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_label_blue() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_label_blue", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_label_green() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_label_green", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_label_red() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_label_red", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_label_yellow() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_label_yellow", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_link() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_link", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_lock() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_lock", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_mail() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_mail", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_man_blue() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_man_blue", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_man_blue_details() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_man_blue_details", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_man_blue_edit() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_man_blue_edit", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_man_blue_greenball() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_man_blue_greenball", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_man_blue_warn() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_man_blue_warn", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_man_blue1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_man_blue1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_man_gray() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_man_gray", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_man_gray_checkout() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_man_gray_checkout", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_man_orange() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_man_orange", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_man_orange_add() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_man_orange_add", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_man_orange_checkout() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_man_orange_checkout", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_man_orange_details() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_man_orange_details", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_man_orange_edit() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_man_orange_edit", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_man_orange_greenball() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_man_orange_greenball", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_man_orange_import() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_man_orange_import", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_man_orange_ok() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_man_orange_ok", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_mobile() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_mobile", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_notenotok() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_notenotok", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_notenotok_details() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_notenotok_details", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_noteok() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_noteok", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_noteok_details() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_noteok_details", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_noteok2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_noteok2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_noteok2_details() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_noteok2_details", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_noteok2disable_details() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_noteok2disable_details", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_noteokdisable_details() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_noteokdisable_details", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_noteokdisabled() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_noteokdisabled", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_noteokdisabled2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_noteokdisabled2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_ok() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_ok", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_paper() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_paper", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_paper_blue() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_paper_blue", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_paper_blue_man_blue() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_paper_blue_man_blue", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_paper_in() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_paper_in", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_paper_man_blue() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_paper_man_blue", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_paper_out() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_paper_out", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_paper_workflow() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_paper_workflow", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_papers() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_papers", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_pdf() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_pdf", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_phone() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_phone", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_point_blue() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_point_blue", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_point_cyan() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_point_cyan", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_point_gray_dark() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_point_gray_dark", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_point_gray_dark1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_point_gray_dark1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_point_gray_light() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_point_gray_light", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_point_gray_light1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_point_gray_light1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_point_gray_medium() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_point_gray_medium", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_point_gray_medium1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_point_gray_medium1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_point_green2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_point_green2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_point_green21() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_point_green21", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_point_olive2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_point_olive2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_point_olive21() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_point_olive21", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_point_orange2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_point_orange2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_point_orange21() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_point_orange21", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_point_red2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_point_red2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_point_red21() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_point_red21", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_point_violett() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_point_violett", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_point_yellow2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_point_yellow2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_point_yellow21() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_point_yellow21", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_product_list() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_product_list", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_recipients_list() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_recipients_list", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_recipients_list_lock() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_recipients_list_lock", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_sales_order() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_sales_order", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_shortcut_overlay() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_shortcut_overlay", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_snippet() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_snippet", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_snippet_edit() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_snippet_edit", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_star_bw() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_star_bw", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_star_gray() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_star_gray", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_star_yellow() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_star_yellow", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_statement_edit() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_statement_edit", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_statement_hand_yellow() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_statement_hand_yellow", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_statement_person_red() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_statement_person_red", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_systemuser_manager() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_systemuser_manager", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_systemuser_manager_group() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_systemuser_manager_group", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_task_euro() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_task_euro", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_task_euro1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_task_euro1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_tick() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_tick", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_ticket() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_ticket", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_timesheet() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_timesheet", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_timesheet_delete() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_timesheet_delete", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_timesheet_edit() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_timesheet_edit", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_tools() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_tools", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_transparent() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_transparent", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_user_address() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_user_address", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_user_first() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_user_first", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_user_paper_plain() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_user_paper_plain", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_user_whitebg() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_user_whitebg", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_users() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_users", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_users_redgreen() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_users_redgreen", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_warning() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_warning", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_workflow() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_workflow", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_world_lock() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_world_lock", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_16_world_paper() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_world_paper", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_24_desktop() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_24_desktop", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_24_folder_product_list() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_24_folder_product_list", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_32_account_categories() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_32_account_categories", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_32_database() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_32_database", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_32_database_error() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_32_database_error", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_32_database_open() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_32_database_open", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_32_database_schema() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_32_database_schema", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_64_database() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_64_database", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property png_64_database_schema() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_64_database_schema", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property ProductDescription() As String
            Get
                Return ResourceManager.GetString("ProductDescription", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property ProductTitle() As String
            Get
                Return ResourceManager.GetString("ProductTitle", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property themes() As String
            Get
                Return ResourceManager.GetString("themes", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
