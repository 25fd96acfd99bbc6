' The strongly typed resources of this part: the images of Resources.resx, the strings of
' GlobalStrings.resx and the mail document of HTMLEditor4Mail_Resources.resx.
Namespace My.Resources

    <Global.Microsoft.VisualBasic.HideModuleName()> _
    Friend Module Resources
        Private m_resourcemanager As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If m_resourcemanager Is Nothing Then m_resourcemanager = New Global.System.Resources.ResourceManager("Quavitix.Resources", GetType(Resources).Assembly)
                Return m_resourcemanager
            End Get
        End Property

        Friend ReadOnly Property ico_16_led_off() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ico_16_led_off"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ico_16_led_on() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ico_16_led_on"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property png_16_arrowblack_down() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("png_16_arrowblack_down"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property png_16_cancel() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("png_16_cancel"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property png_16_database() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("png_16_database"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property png_16_delete() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("png_16_delete"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property png_16_filter() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("png_16_filter"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property png_16_info1() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("png_16_info1"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property png_16_info2() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("png_16_info2"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property png_16_lock() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("png_16_lock"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property png_16_ok() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("png_16_ok"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property png_16_play_green() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("png_16_play_green"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property png_16_star_gray() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("png_16_star_gray"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property png_16_star_yellow() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("png_16_star_yellow"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property png_16_stop() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("png_16_stop"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property png_16_warning() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("png_16_warning"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property png_nouser_82x107() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("png_nouser_82x107"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property splash_background_1() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("splash_background_1"), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module

    Friend Class GlobalStrings
        Private Shared m_resourcemanager As Global.System.Resources.ResourceManager

        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If m_resourcemanager Is Nothing Then m_resourcemanager = New Global.System.Resources.ResourceManager("Quavitix.GlobalStrings", GetType(GlobalStrings).Assembly)
                Return m_resourcemanager
            End Get
        End Property

        Friend Shared ReadOnly Property Cancel() As String
            Get
                Return ResourceManager.GetString("Cancel")
            End Get
        End Property

        Friend Shared ReadOnly Property country() As String
            Get
                Return ResourceManager.GetString("country")
            End Get
        End Property

        Friend Shared ReadOnly Property country_code() As String
            Get
                Return ResourceManager.GetString("country_code")
            End Get
        End Property

        Friend Shared ReadOnly Property emptygridinfo() As String
            Get
                Return ResourceManager.GetString("emptygridinfo")
            End Get
        End Property

        Friend Shared ReadOnly Property groupbyboxinfo() As String
            Get
                Return ResourceManager.GetString("groupbyboxinfo")
            End Get
        End Property

        Friend Shared ReadOnly Property html_template() As String
            Get
                Return ResourceManager.GetString("html_template")
            End Get
        End Property

        Friend Shared ReadOnly Property loading_data() As String
            Get
                Return ResourceManager.GetString("loading_data")
            End Get
        End Property

        Friend Shared ReadOnly Property loading_data1() As String
            Get
                Return ResourceManager.GetString("loading_data1")
            End Get
        End Property

        Friend Shared ReadOnly Property no_name() As String
            Get
                Return ResourceManager.GetString("no_name")
            End Get
        End Property

        Friend Shared ReadOnly Property no_notifycallback_method_has_set_for_object_picker_operation() As String
            Get
                Return ResourceManager.GetString("no_notifycallback_method_has_set_for_object_picker_operation")
            End Get
        End Property

        Friend Shared ReadOnly Property no_objects_displayed_this_view() As String
            Get
                Return ResourceManager.GetString("no_objects_displayed_this_view")
            End Get
        End Property

        Friend Shared ReadOnly Property none() As String
            Get
                Return ResourceManager.GetString("none")
            End Get
        End Property

        Friend Shared ReadOnly Property open_item() As String
            Get
                Return ResourceManager.GetString("open_item")
            End Get
        End Property

        Friend Shared ReadOnly Property remove_item() As String
            Get
                Return ResourceManager.GetString("remove_item")
            End Get
        End Property

        Friend Shared ReadOnly Property select_item() As String
            Get
                Return ResourceManager.GetString("select_item")
            End Get
        End Property

        Friend Shared ReadOnly Property select_string() As String
            Get
                Return ResourceManager.GetString("select_string")
            End Get
        End Property

        Friend Shared ReadOnly Property today() As String
            Get
                Return ResourceManager.GetString("today")
            End Get
        End Property

        Friend Shared ReadOnly Property unknown() As String
            Get
                Return ResourceManager.GetString("unknown")
            End Get
        End Property
    End Class

    Friend Class HTMLEditor4Mail_Resources
        Private Shared m_resourcemanager As Global.System.Resources.ResourceManager

        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If m_resourcemanager Is Nothing Then m_resourcemanager = New Global.System.Resources.ResourceManager("Quavitix.HTMLEditor4Mail_Resources", GetType(HTMLEditor4Mail_Resources).Assembly)
                Return m_resourcemanager
            End Get
        End Property

        Friend Shared ReadOnly Property HTMLDocument4Mail_Mso1() As String
            Get
                Return ResourceManager.GetString("HTMLDocument4Mail_Mso1")
            End Get
        End Property
    End Class
End Namespace
