Option Strict On
Option Explicit On

Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        Public ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("Quavitix.CERP.LibSystem.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Public Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property

        Public ReadOnly Property LogExceptionUrl() As String
            Get
                Return ResourceManager.GetString("LogExceptionUrl", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ProductShortName() As String
            Get
                Return ResourceManager.GetString("ProductShortName", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property gadget_help() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("gadget_help", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Public ReadOnly Property ico_16_led_off() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ico_16_led_off", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Public ReadOnly Property ico_16_led_on() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ico_16_led_on", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Public ReadOnly Property win_critical() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("win_critical", resourceCulture), System.Drawing.Icon)
            End Get
        End Property

        Public ReadOnly Property win_information() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("win_information", resourceCulture), System.Drawing.Icon)
            End Get
        End Property

        Public ReadOnly Property win_question() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("win_question", resourceCulture), System.Drawing.Icon)
            End Get
        End Property

        Public ReadOnly Property win_warning() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("win_warning", resourceCulture), System.Drawing.Icon)
            End Get
        End Property
    End Module

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Public Class GlobalStrings

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        Public Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("Quavitix.CERP.LibSystem.GlobalStrings", GetType(GlobalStrings).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Public Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property

        Public Shared ReadOnly Property active_window() As String
            Get
                Return ResourceManager.GetString("active_window", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property an_error_occurred_when_attempting_send_error_report_to_quavitix() As String
            Get
                Return ResourceManager.GetString("an_error_occurred_when_attempting_send_error_report_to_quavitix", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property campaign() As String
            Get
                Return ResourceManager.GetString("campaign", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property caption_readonly_text() As String
            Get
                Return ResourceManager.GetString("caption_readonly_text", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property current_thread() As String
            Get
                Return ResourceManager.GetString("current_thread", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property emptygridinfo() As String
            Get
                Return ResourceManager.GetString("emptygridinfo", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property exception_occurred_in_module() As String
            Get
                Return ResourceManager.GetString("exception_occurred_in_module", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property exception_was_caused_following_internal_exception() As String
            Get
                Return ResourceManager.GetString("exception_was_caused_following_internal_exception", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property file() As String
            Get
                Return ResourceManager.GetString("file", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property handler() As String
            Get
                Return ResourceManager.GetString("handler", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property html_template() As String
            Get
                Return ResourceManager.GetString("html_template", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property insert_schortcut_caps() As String
            Get
                Return ResourceManager.GetString("insert_schortcut_caps", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property loading_data1() As String
            Get
                Return ResourceManager.GetString("loading_data1", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property method_call_list() As String
            Get
                Return ResourceManager.GetString("method_call_list", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_active_window() As String
            Get
                Return ResourceManager.GetString("no_active_window", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_category() As String
            Get
                Return ResourceManager.GetString("no_category", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_name() As String
            Get
                Return ResourceManager.GetString("no_name", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_notifycallback_method_has_set_for_object_picker_operation() As String
            Get
                Return ResourceManager.GetString("no_notifycallback_method_has_set_for_object_picker_operation", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property open_item() As String
            Get
                Return ResourceManager.GetString("open_item", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property remove_item() As String
            Get
                Return ResourceManager.GetString("remove_item", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property select_item() As String
            Get
                Return ResourceManager.GetString("select_item", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property select_string() As String
            Get
                Return ResourceManager.GetString("select_string", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property send_bug_report() As String
            Get
                Return ResourceManager.GetString("send_bug_report", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property send_bug_report_comment() As String
            Get
                Return ResourceManager.GetString("send_bug_report_comment", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property source() As String
            Get
                Return ResourceManager.GetString("source", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property stack_trace_not_available() As String
            Get
                Return ResourceManager.GetString("stack_trace_not_available", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property stack_trace_not_available_exception_was_generated() As String
            Get
                Return ResourceManager.GetString("stack_trace_not_available_exception_was_generated", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property the_error_message_is() As String
            Get
                Return ResourceManager.GetString("the_error_message_is", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property the_error_message_the_server_is() As String
            Get
                Return ResourceManager.GetString("the_error_message_the_server_is", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property this_error_was_sent_to_quavitix() As String
            Get
                Return ResourceManager.GetString("this_error_was_sent_to_quavitix", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property unfortunately_an_unexpected_error_occurred() As String
            Get
                Return ResourceManager.GetString("unfortunately_an_unexpected_error_occurred", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property unknown() As String
            Get
                Return ResourceManager.GetString("unknown", resourceCulture)
            End Get
        End Property
    End Class

End Namespace
