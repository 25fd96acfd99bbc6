Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "17.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Quavitix.TORNEVEL.LibApplication.Resources", GetType(Resources).Assembly)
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
        Friend ReadOnly Property BaseWebLicenseActivatorURL() As String
            Get
                Return ResourceManager.GetString("BaseWebLicenseActivatorURL", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a System.Drawing.Bitmap similar to (Bitmap).
        '''</summary>
        Friend ReadOnly Property ico_16_ok_v3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ico_16_ok_v3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a System.Drawing.Bitmap similar to (Bitmap).
        '''</summary>
        Friend ReadOnly Property ico_16_stop() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ico_16_stop", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a System.Drawing.Bitmap similar to (Bitmap).
        '''</summary>
        Friend ReadOnly Property ico_16_tolerated_v3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ico_16_tolerated_v3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property ico_16_warning() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("ico_16_warning", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property ico_tornevel() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("ico_tornevel", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        Friend ReadOnly Property ico_cerp() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("ico_cerp", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property ico_exit() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("ico_exit", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property ico_save() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("ico_save", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property ico_save_revert() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("ico_save_revert", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property ico_save_tick() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("ico_save_tick", resourceCulture)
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
        '''  Looks up a System.Drawing.Bitmap similar to (Bitmap).
        '''</summary>
        Friend ReadOnly Property png_10x13_windows() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_10x13_windows", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a System.Drawing.Bitmap similar to (Bitmap).
        '''</summary>
        Friend ReadOnly Property png_16_attachment() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_attachment", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a System.Drawing.Bitmap similar to (Bitmap).
        '''</summary>
        Friend ReadOnly Property png_16_balloon() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_balloon", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a System.Drawing.Bitmap similar to (Bitmap).
        '''</summary>
        Friend ReadOnly Property png_16_cal() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_cal", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a System.Drawing.Bitmap similar to (Bitmap).
        '''</summary>
        Friend ReadOnly Property png_16_cal_truck() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_cal_truck", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a System.Drawing.Bitmap similar to (Bitmap).
        '''</summary>
        Friend ReadOnly Property png_16_calok() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_calok", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a System.Drawing.Bitmap similar to (Bitmap).
        '''</summary>
        Friend ReadOnly Property png_16_cancel() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_cancel", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a System.Drawing.Bitmap similar to (Bitmap).
        '''</summary>
        Friend ReadOnly Property png_16_check() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_check", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a System.Drawing.Bitmap similar to (Bitmap).
        '''</summary>
        Friend ReadOnly Property png_16_check_bw() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_check_bw", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a System.Drawing.Bitmap similar to (Bitmap).
        '''</summary>
        Friend ReadOnly Property png_16_checkout_overlay() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_checkout_overlay", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a System.Drawing.Bitmap similar to (Bitmap).
        '''</summary>
        Friend ReadOnly Property png_16_circular() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_circular", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a System.Drawing.Bitmap similar to (Bitmap).
        '''</summary>
        Friend ReadOnly Property png_16_codesnippet() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_codesnippet", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a System.Drawing.Bitmap similar to (Bitmap).
        '''</summary>
        Friend ReadOnly Property png_16_database_security() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_database_security", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a System.Drawing.Bitmap similar to (Bitmap).
        '''</summary>
        Friend ReadOnly Property png_16_document_text() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_document_text", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a System.Drawing.Bitmap similar to (Bitmap).
        '''</summary>
        Friend ReadOnly Property png_16_document_text1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_document_text1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a System.Drawing.Bitmap similar to (Bitmap).
        '''</summary>
        Friend ReadOnly Property png_16_file_generic_small() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_file_generic_small", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a System.Drawing.Bitmap similar to (Bitmap).
        '''</summary>
        Friend ReadOnly Property png_16_file_pdf() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_file_pdf", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a System.Drawing.Bitmap similar to (Bitmap).
        '''</summary>
        Friend ReadOnly Property png_16_file_zip() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_file_zip", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a System.Drawing.Bitmap similar to (Bitmap).
        '''</summary>
        Friend ReadOnly Property png_16_flag_bw() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_flag_bw", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a System.Drawing.Bitmap similar to (Bitmap).
        '''</summary>
        Friend ReadOnly Property png_16_folder_closed() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_folder_closed", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a System.Drawing.Bitmap similar to (Bitmap).
        '''</summary>
        Friend ReadOnly Property png_16_folder_closed_system1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_folder_closed_system1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a System.Drawing.Bitmap similar to (Bitmap).
        '''</summary>
        Friend ReadOnly Property png_16_folder_new() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_folder_new", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a System.Drawing.Bitmap similar to (Bitmap).
        '''</summary>
        Friend ReadOnly Property png_16_folders() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_folders", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a System.Drawing.Bitmap similar to (Bitmap).
        '''</summary>
        Friend ReadOnly Property png_16_journal() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_journal", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a System.Drawing.Bitmap similar to (Bitmap).
        '''</summary>
        Friend ReadOnly Property png_16_mail() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_mail", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a System.Drawing.Bitmap similar to (Bitmap).
        '''</summary>
        Friend ReadOnly Property png_16_mobile() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_mobile", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a System.Drawing.Bitmap similar to (Bitmap).
        '''</summary>
        Friend ReadOnly Property png_16_news() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_news", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a System.Drawing.Bitmap similar to (Bitmap).
        '''</summary>
        Friend ReadOnly Property png_16_notebook() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_notebook", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a System.Drawing.Bitmap similar to (Bitmap).
        '''</summary>
        Friend ReadOnly Property png_16_ok() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_ok", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a System.Drawing.Bitmap similar to (Bitmap).
        '''</summary>
        Friend ReadOnly Property png_16_ok_v3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_ok_v3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a System.Drawing.Bitmap similar to (Bitmap).
        '''</summary>
        Friend ReadOnly Property png_16_paper_man_blue() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_paper_man_blue", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a System.Drawing.Bitmap similar to (Bitmap).
        '''</summary>
        Friend ReadOnly Property png_16_phone() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_phone", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a System.Drawing.Bitmap similar to (Bitmap).
        '''</summary>
        Friend ReadOnly Property png_16_shortcut_overlay() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_shortcut_overlay", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a System.Drawing.Bitmap similar to (Bitmap).
        '''</summary>
        Friend ReadOnly Property png_16_star_gray() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_star_gray", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a System.Drawing.Bitmap similar to (Bitmap).
        '''</summary>
        Friend ReadOnly Property png_16_star_yellow() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_star_yellow", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a System.Drawing.Bitmap similar to (Bitmap).
        '''</summary>
        Friend ReadOnly Property png_16_stop() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_stop", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a System.Drawing.Bitmap similar to (Bitmap).
        '''</summary>
        Friend ReadOnly Property png_16_systemuser_manager() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_systemuser_manager", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a System.Drawing.Bitmap similar to (Bitmap).
        '''</summary>
        Friend ReadOnly Property png_16_systemuser_manager_group() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_systemuser_manager_group", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a System.Drawing.Bitmap similar to (Bitmap).
        '''</summary>
        Friend ReadOnly Property png_16_task() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_task", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a System.Drawing.Bitmap similar to (Bitmap).
        '''</summary>
        Friend ReadOnly Property png_16_view_details() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_view_details", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a System.Drawing.Bitmap similar to (Bitmap).
        '''</summary>
        Friend ReadOnly Property png_16_view_icons_large() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_view_icons_large", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a System.Drawing.Bitmap similar to (Bitmap).
        '''</summary>
        Friend ReadOnly Property png_16_view_icons_small() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_view_icons_small", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a System.Drawing.Bitmap similar to (Bitmap).
        '''</summary>
        Friend ReadOnly Property png_16_view_list() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_view_list", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a System.Drawing.Bitmap similar to (Bitmap).
        '''</summary>
        Friend ReadOnly Property png_16_view_smallicons() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_view_smallicons", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a System.Drawing.Bitmap similar to (Bitmap).
        '''</summary>
        Friend ReadOnly Property png_16_warning() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_warning", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a System.Drawing.Bitmap similar to (Bitmap).
        '''</summary>
        Friend ReadOnly Property png_16_workflow() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_16_workflow", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a System.Drawing.Bitmap similar to (Bitmap).
        '''</summary>
        Friend ReadOnly Property png_32_files() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_32_files", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a System.Drawing.Bitmap similar to (Bitmap).
        '''</summary>
        Friend ReadOnly Property png_32_folder() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_32_folder", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a System.Drawing.Bitmap similar to (Bitmap).
        '''</summary>
        Friend ReadOnly Property png_32_workflow() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_32_workflow", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a System.Drawing.Bitmap similar to (Bitmap).
        '''</summary>
        Friend ReadOnly Property png_64_file() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_64_file", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a System.Drawing.Bitmap similar to (Bitmap).
        '''</summary>
        Friend ReadOnly Property png_64_folder() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_64_folder", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a System.Drawing.Bitmap similar to (Bitmap).
        '''</summary>
        Friend ReadOnly Property png_nouser_82x107() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("png_nouser_82x107", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property PublicKeyActivation() As String
            Get
                Return ResourceManager.GetString("PublicKeyActivation", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
