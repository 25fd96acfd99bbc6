Option Strict On
Option Explicit On

Imports System

Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    Partial Public Class AdditionalStrings

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        Public Shared ReadOnly Property wizard_cant_be_started_check_selection_of_correct_vendor_for_this_invoice() As String
            Get
                Return ResourceManager.GetString("wizard_cant_be_started_check_selection_of_correct_vendor_for_this_invoice", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property work() As String
            Get
                Return ResourceManager.GetString("work", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property work_begin() As String
            Get
                Return ResourceManager.GetString("work_begin", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property work_characterisitcs() As String
            Get
                Return ResourceManager.GetString("work_characterisitcs", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property work_contract_short() As String
            Get
                Return ResourceManager.GetString("work_contract_short", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property work_end() As String
            Get
                Return ResourceManager.GetString("work_end", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property work_in_progress_from() As String
            Get
                Return ResourceManager.GetString("work_in_progress_from", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property work_part_holiday_bonus() As String
            Get
                Return ResourceManager.GetString("work_part_holiday_bonus", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property work_part_night_bonus() As String
            Get
                Return ResourceManager.GetString("work_part_night_bonus", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property work_part_saturday_bonus() As String
            Get
                Return ResourceManager.GetString("work_part_saturday_bonus", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property work_part_sunday_bonus() As String
            Get
                Return ResourceManager.GetString("work_part_sunday_bonus", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property work_piece() As String
            Get
                Return ResourceManager.GetString("work_piece", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property work_piece_with_variants() As String
            Get
                Return ResourceManager.GetString("work_piece_with_variants", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property work_place_mobile() As String
            Get
                Return ResourceManager.GetString("work_place_mobile", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property work_place_phone() As String
            Get
                Return ResourceManager.GetString("work_place_phone", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property work_report_date_in_future_text() As String
            Get
                Return ResourceManager.GetString("work_report_date_in_future_text", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property work_time_account() As String
            Get
                Return ResourceManager.GetString("work_time_account", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property work_time_account_start_p_target_p_month_p_end_p() As String
            Get
                Return ResourceManager.GetString("work_time_account_start_p_target_p_month_p_end_p", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property worked_hours() As String
            Get
                Return ResourceManager.GetString("worked_hours", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property worker_leasing() As String
            Get
                Return ResourceManager.GetString("worker_leasing", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property workflow_state() As String
            Get
                Return ResourceManager.GetString("workflow_state", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property workflow_state_date() As String
            Get
                Return ResourceManager.GetString("workflow_state_date", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property workflow_state_name() As String
            Get
                Return ResourceManager.GetString("workflow_state_name", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property workflow_state_source() As String
            Get
                Return ResourceManager.GetString("workflow_state_source", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property workflow_state_text() As String
            Get
                Return ResourceManager.GetString("workflow_state_text", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property working() As String
            Get
                Return ResourceManager.GetString("working", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property working_material() As String
            Get
                Return ResourceManager.GetString("working_material", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property working_part_check_rework() As String
            Get
                Return ResourceManager.GetString("working_part_check_rework", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property working_report() As String
            Get
                Return ResourceManager.GetString("working_report", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property working_reports() As String
            Get
                Return ResourceManager.GetString("working_reports", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property working_time() As String
            Get
                Return ResourceManager.GetString("working_time", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property working_time_net() As String
            Get
                Return ResourceManager.GetString("working_time_net", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property working_time_only() As String
            Get
                Return ResourceManager.GetString("working_time_only", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property workplace() As String
            Get
                Return ResourceManager.GetString("workplace", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property workplace_description() As String
            Get
                Return ResourceManager.GetString("workplace_description", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property workstation_description_of() As String
            Get
                Return ResourceManager.GetString("workstation_description_of", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property worktime() As String
            Get
                Return ResourceManager.GetString("worktime", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property world_clock() As String
            Get
                Return ResourceManager.GetString("world_clock", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property worst_result() As String
            Get
                Return ResourceManager.GetString("worst_result", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property worst_survey() As String
            Get
                Return ResourceManager.GetString("worst_survey", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property would_you_like_to_continue() As String
            Get
                Return ResourceManager.GetString("would_you_like_to_continue", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property would_you_like_to_create_this_document() As String
            Get
                Return ResourceManager.GetString("would_you_like_to_create_this_document", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property would_you_like_to_create_this_documents() As String
            Get
                Return ResourceManager.GetString("would_you_like_to_create_this_documents", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property would_you_like_to_delete_qualification_template() As String
            Get
                Return ResourceManager.GetString("would_you_like_to_delete_qualification_template", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property would_you_like_to_delete_this_object_permanently() As String
            Get
                Return ResourceManager.GetString("would_you_like_to_delete_this_object_permanently", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property would_you_like_to_open_the_file_now() As String
            Get
                Return ResourceManager.GetString("would_you_like_to_open_the_file_now", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property would_you_like_to_open_this_file_now() As String
            Get
                Return ResourceManager.GetString("would_you_like_to_open_this_file_now", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property would_you_like_to_remove_the_part_client_assignment() As String
            Get
                Return ResourceManager.GetString("would_you_like_to_remove_the_part_client_assignment", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property would_you_like_to_remove_the_selected_project_tasks() As String
            Get
                Return ResourceManager.GetString("would_you_like_to_remove_the_selected_project_tasks", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property would_you_like_to_remove_this_billing_position() As String
            Get
                Return ResourceManager.GetString("would_you_like_to_remove_this_billing_position", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property would_you_like_to_remove_this_part() As String
            Get
                Return ResourceManager.GetString("would_you_like_to_remove_this_part", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property would_you_like_to_remove_this_part_from_this_calculation() As String
            Get
                Return ResourceManager.GetString("would_you_like_to_remove_this_part_from_this_calculation", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property would_you_like_to_remove_this_person() As String
            Get
                Return ResourceManager.GetString("would_you_like_to_remove_this_person", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property would_you_like_to_remove_this_person_from_this_calculation() As String
            Get
                Return ResourceManager.GetString("would_you_like_to_remove_this_person_from_this_calculation", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property would_you_like_to_remove_this_project_task() As String
            Get
                Return ResourceManager.GetString("would_you_like_to_remove_this_project_task", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property would_you_like_to_remove_this_test_instruction() As String
            Get
                Return ResourceManager.GetString("would_you_like_to_remove_this_test_instruction", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property would_you_like_to_remove_this_textposition() As String
            Get
                Return ResourceManager.GetString("would_you_like_to_remove_this_textposition", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property would_you_like_to_save() As String
            Get
                Return ResourceManager.GetString("would_you_like_to_save", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Wrong_Invoice_Type_detected_message() As String
            Get
                Return ResourceManager.GetString("Wrong_Invoice_Type_detected_message", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property wrong_invoice_version_automatic_cancellation_not_supported() As String
            Get
                Return ResourceManager.GetString("wrong_invoice_version_automatic_cancellation_not_supported", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property x_part_should_be_assigned() As String
            Get
                Return ResourceManager.GetString("x_part_should_be_assigned", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property xml_data_of_invoice() As String
            Get
                Return ResourceManager.GetString("xml_data_of_invoice", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property xml_file_output_of_a_Bill() As String
            Get
                Return ResourceManager.GetString("xml_file_output_of_a_Bill", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property xml_manager() As String
            Get
                Return ResourceManager.GetString("xml_manager", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property xml_worksheet() As String
            Get
                Return ResourceManager.GetString("xml_worksheet", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property year_upper_case() As String
            Get
                Return ResourceManager.GetString("year_upper_case", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property yearly_balance() As String
            Get
                Return ResourceManager.GetString("yearly_balance", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property years() As String
            Get
                Return ResourceManager.GetString("years", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property yes() As String
            Get
                Return ResourceManager.GetString("yes", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property yes_no() As String
            Get
                Return ResourceManager.GetString("yes_no", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property yes_no_with_additional_text() As String
            Get
                Return ResourceManager.GetString("yes_no_with_additional_text", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property yes_upper_case() As String
            Get
                Return ResourceManager.GetString("yes_upper_case", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property yesterday() As String
            Get
                Return ResourceManager.GetString("yesterday", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property you_have_not_selected_a_payroll_level() As String
            Get
                Return ResourceManager.GetString("you_have_not_selected_a_payroll_level", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property your_job_schedule_from_to() As String
            Get
                Return ResourceManager.GetString("your_job_schedule_from_to", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property z_z_currently_missing() As String
            Get
                Return ResourceManager.GetString("z_z_currently_missing", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property zeitstundenkonto_buchung() As String
            Get
                Return ResourceManager.GetString("zeitstundenkonto_buchung", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property zip_code_2() As String
            Get
                Return ResourceManager.GetString("zip_code_2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property zip_code_private() As String
            Get
                Return ResourceManager.GetString("zip_code_private", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property zipcode() As String
            Get
                Return ResourceManager.GetString("zipcode", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property zipcode_1() As String
            Get
                Return ResourceManager.GetString("zipcode_1", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property zipcode_2() As String
            Get
                Return ResourceManager.GetString("zipcode_2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property zipcode_business() As String
            Get
                Return ResourceManager.GetString("zipcode_business", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property zipcode_from() As String
            Get
                Return ResourceManager.GetString("zipcode_from", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property zipcode_private() As String
            Get
                Return ResourceManager.GetString("zipcode_private", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property zipcode_to() As String
            Get
                Return ResourceManager.GetString("zipcode_to", resourceCulture)
            End Get
        End Property
    End Class

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "16.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Class GlobalStrings

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Friend Sub New()
            MyBase.New
        End Sub

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Quavitix.CERP.LibApplication.GlobalStrings", GetType(GlobalStrings).Assembly)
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
        Public Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property

        Public Shared ReadOnly Property activitiy_type_name_added_or_changed() As String
            Get
                Return ResourceManager.GetString("activitiy_type_name_added_or_changed", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property activity() As String
            Get
                Return ResourceManager.GetString("activity", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property activity_appointment() As String
            Get
                Return ResourceManager.GetString("activity_appointment", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property activity_email() As String
            Get
                Return ResourceManager.GetString("activity_email", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property activity_email_outbound() As String
            Get
                Return ResourceManager.GetString("activity_email_outbound", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property activity_note() As String
            Get
                Return ResourceManager.GetString("activity_note", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property activity_phone_call() As String
            Get
                Return ResourceManager.GetString("activity_phone_call", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property activity_sms() As String
            Get
                Return ResourceManager.GetString("activity_sms", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property activity_task() As String
            Get
                Return ResourceManager.GetString("activity_task", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property activity_type_can_not_have_a_meber_od_type() As String
            Get
                Return ResourceManager.GetString("activity_type_can_not_have_a_meber_od_type", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property activity_type_not_available() As String
            Get
                Return ResourceManager.GetString("activity_type_not_available", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property activity_type_not_implemented() As String
            Get
                Return ResourceManager.GetString("activity_type_not_implemented", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property activity_type_parameter_can_not_be_created() As String
            Get
                Return ResourceManager.GetString("activity_type_parameter_can_not_be_created", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property activity_unknown() As String
            Get
                Return ResourceManager.GetString("activity_unknown", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property activity_with_title_added_changed_for() As String
            Get
                Return ResourceManager.GetString("activity_with_title_added_changed_for", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property add_attachment() As String
            Get
                Return ResourceManager.GetString("add_attachment", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property all_items() As String
            Get
                Return ResourceManager.GetString("all_items", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property and_string() As String
            Get
                Return ResourceManager.GetString("and_string", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property announcement() As String
            Get
                Return ResourceManager.GetString("announcement", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property attachments_parameter() As String
            Get
                Return ResourceManager.GetString("attachments_parameter", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property begin() As String
            Get
                Return ResourceManager.GetString("begin", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property caption_readonly_text() As String
            Get
                Return ResourceManager.GetString("caption_readonly_text", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property category() As String
            Get
                Return ResourceManager.GetString("category", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property change_category() As String
            Get
                Return ResourceManager.GetString("change_category", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property circular() As String
            Get
                Return ResourceManager.GetString("circular", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property close() As String
            Get
                Return ResourceManager.GetString("close", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property close_string() As String
            Get
                Return ResourceManager.GetString("close_string", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property comment_entry() As String
            Get
                Return ResourceManager.GetString("comment_entry", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property completed() As String
            Get
                Return ResourceManager.GetString("completed", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property completed_without_valid_status() As String
            Get
                Return ResourceManager.GetString("completed_without_valid_status", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property concerns() As String
            Get
                Return ResourceManager.GetString("concerns", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property confirm_and_close() As String
            Get
                Return ResourceManager.GetString("confirm_and_close", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property confirmations_p1_of_p2() As String
            Get
                Return ResourceManager.GetString("confirmations_p1_of_p2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property confirmed() As String
            Get
                Return ResourceManager.GetString("confirmed", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property created() As String
            Get
                Return ResourceManager.GetString("created", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property created_by_on_at_parameter() As String
            Get
                Return ResourceManager.GetString("created_by_on_at_parameter", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property date_Format_dd_MM_yy() As String
            Get
                Return ResourceManager.GetString("date_Format_dd_MM_yy", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property date_format_dd_MM_yy_HH_mm() As String
            Get
                Return ResourceManager.GetString("date_format_dd_MM_yy_HH_mm", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property date_format_dd_MM_yyyy_HH_mm() As String
            Get
                Return ResourceManager.GetString("date_format_dd_MM_yyyy_HH_mm", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property date_Format_HH_mm() As String
            Get
                Return ResourceManager.GetString("date_Format_HH_mm", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property date_string() As String
            Get
                Return ResourceManager.GetString("date_string", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property day_after_tomorrow() As String
            Get
                Return ResourceManager.GetString("day_after_tomorrow", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property do_you_want_to_remove_this_entry() As String
            Get
                Return ResourceManager.GetString("do_you_want_to_remove_this_entry", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property document() As String
            Get
                Return ResourceManager.GetString("document", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property draft_not_sent() As String
            Get
                Return ResourceManager.GetString("draft_not_sent", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property due() As String
            Get
                Return ResourceManager.GetString("due", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property due_to() As String
            Get
                Return ResourceManager.GetString("due_to", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property email_could_not_be_send() As String
            Get
                Return ResourceManager.GetString("email_could_not_be_send", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property email_inbound() As String
            Get
                Return ResourceManager.GetString("email_inbound", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property end_date() As String
            Get
                Return ResourceManager.GetString("end_date", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property fax() As String
            Get
                Return ResourceManager.GetString("fax", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property field() As String
            Get
                Return ResourceManager.GetString("field", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property file_chooser_all_files() As String
            Get
                Return ResourceManager.GetString("file_chooser_all_files", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property file_folder() As String
            Get
                Return ResourceManager.GetString("file_folder", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property find_plural() As String
            Get
                Return ResourceManager.GetString("find_plural", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property find_singular() As String
            Get
                Return ResourceManager.GetString("find_singular", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property finished() As String
            Get
                Return ResourceManager.GetString("finished", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property first_assign_this_activity_to_an_object_in_the_related_to_field_before_selecting_a_parent_activity() As String
            Get
                Return ResourceManager.GetString("first_assign_this_activity_to_an_object_in_the_related_to_field_before_selecting_a_parent" & _
                        "_activity", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property garage_appointment() As String
            Get
                Return ResourceManager.GetString("garage_appointment", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property has_assigned_you_new_responsible_activity() As String
            Get
                Return ResourceManager.GetString("has_assigned_you_new_responsible_activity", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property in_the_past() As String
            Get
                Return ResourceManager.GetString("in_the_past", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property inbound() As String
            Get
                Return ResourceManager.GetString("inbound", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property incoming_call() As String
            Get
                Return ResourceManager.GetString("incoming_call", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property invalid_attachmend_mode_selected() As String
            Get
                Return ResourceManager.GetString("invalid_attachmend_mode_selected", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property just_now() As String
            Get
                Return ResourceManager.GetString("just_now", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property later() As String
            Get
                Return ResourceManager.GetString("later", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property mark_as_entry() As String
            Get
                Return ResourceManager.GetString("mark_as_entry", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property mark_this_entry_no_longer_as_interesting() As String
            Get
                Return ResourceManager.GetString("mark_this_entry_no_longer_as_interesting", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property message_already_sent() As String
            Get
                Return ResourceManager.GetString("message_already_sent", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property next_week() As String
            Get
                Return ResourceManager.GetString("next_week", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_callback_necessary() As String
            Get
                Return ResourceManager.GetString("no_callback_necessary", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_message() As String
            Get
                Return ResourceManager.GetString("no_message", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_name_brackets() As String
            Get
                Return ResourceManager.GetString("no_name_brackets", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_statement() As String
            Get
                Return ResourceManager.GetString("no_statement", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_templates_available() As String
            Get
                Return ResourceManager.GetString("no_templates_available", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_text_blocks_available() As String
            Get
                Return ResourceManager.GetString("no_text_blocks_available", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_user() As String
            Get
                Return ResourceManager.GetString("no_user", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_valid_sender() As String
            Get
                Return ResourceManager.GetString("no_valid_sender", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property not_available() As String
            Get
                Return ResourceManager.GetString("not_available", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property only_a_few_pages() As String
            Get
                Return ResourceManager.GetString("only_a_few_pages", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property only_current_page() As String
            Get
                Return ResourceManager.GetString("only_current_page", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property only_selected_items() As String
            Get
                Return ResourceManager.GetString("only_selected_items", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property open() As String
            Get
                Return ResourceManager.GetString("open", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property open_in_progress() As String
            Get
                Return ResourceManager.GetString("open_in_progress", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property open_overdue() As String
            Get
                Return ResourceManager.GetString("open_overdue", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property open_planned() As String
            Get
                Return ResourceManager.GetString("open_planned", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property optional_participant() As String
            Get
                Return ResourceManager.GetString("optional_participant", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property others() As String
            Get
                Return ResourceManager.GetString("others", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property outgoing_call() As String
            Get
                Return ResourceManager.GetString("outgoing_call", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property overdue() As String
            Get
                Return ResourceManager.GetString("overdue", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property owner() As String
            Get
                Return ResourceManager.GetString("owner", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property p_hours_ago() As String
            Get
                Return ResourceManager.GetString("p_hours_ago", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property p_minutes_ago() As String
            Get
                Return ResourceManager.GetString("p_minutes_ago", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property participant() As String
            Get
                Return ResourceManager.GetString("participant", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property phone_call_note() As String
            Get
                Return ResourceManager.GetString("phone_call_note", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property received_an_activity() As String
            Get
                Return ResourceManager.GetString("received_an_activity", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property received_on_p1_at_p1_o_clock() As String
            Get
                Return ResourceManager.GetString("received_on_p1_at_p1_o_clock", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Recipient() As String
            Get
                Return ResourceManager.GetString("Recipient", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property referred_to() As String
            Get
                Return ResourceManager.GetString("referred_to", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property regarding() As String
            Get
                Return ResourceManager.GetString("regarding", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property remove_entry() As String
            Get
                Return ResourceManager.GetString("remove_entry", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property required_participant() As String
            Get
                Return ResourceManager.GetString("required_participant", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property responsible() As String
            Get
                Return ResourceManager.GetString("responsible", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property save_and_close() As String
            Get
                Return ResourceManager.GetString("save_and_close", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property save_before_closing_warning() As String
            Get
                Return ResourceManager.GetString("save_before_closing_warning", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property search_this_pc() As String
            Get
                Return ResourceManager.GetString("search_this_pc", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property select_superordinate_activity() As String
            Get
                Return ResourceManager.GetString("select_superordinate_activity", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property sender() As String
            Get
                Return ResourceManager.GetString("sender", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property sender_has_no_valid_email() As String
            Get
                Return ResourceManager.GetString("sender_has_no_valid_email", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property sender_is_not_valid_select_valid_sender() As String
            Get
                Return ResourceManager.GetString("sender_is_not_valid_select_valid_sender", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property sent() As String
            Get
                Return ResourceManager.GetString("sent", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property sent_external() As String
            Get
                Return ResourceManager.GetString("sent_external", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property several_different_file_types() As String
            Get
                Return ResourceManager.GetString("several_different_file_types", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property several_files() As String
            Get
                Return ResourceManager.GetString("several_files", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property share_news() As String
            Get
                Return ResourceManager.GetString("share_news", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property share_news_with_your_colleagues() As String
            Get
                Return ResourceManager.GetString("share_news_with_your_colleagues", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property social_post() As String
            Get
                Return ResourceManager.GetString("social_post", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property some_settings_could_not_be_saved() As String
            Get
                Return ResourceManager.GetString("some_settings_could_not_be_saved", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property start_date() As String
            Get
                Return ResourceManager.GetString("start_date", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property subject() As String
            Get
                Return ResourceManager.GetString("subject", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property subscriber() As String
            Get
                Return ResourceManager.GetString("subscriber", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property system_message() As String
            Get
                Return ResourceManager.GetString("system_message", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TasksHelper_GridInitialize_Status() As String
            Get
                Return ResourceManager.GetString("TasksHelper_GridInitialize_Status", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property the_activity_has_to_be_saved_in_order_to_performe_this_action() As String
            Get
                Return ResourceManager.GetString("the_activity_has_to_be_saved_in_order_to_performe_this_action", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property the_activity_p1_has_returned_no_printable_document() As String
            Get
                Return ResourceManager.GetString("the_activity_p1_has_returned_no_printable_document", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property the_application_has_to_be_restarted_for_the_settings_to_take_effect() As String
            Get
                Return ResourceManager.GetString("the_application_has_to_be_restarted_for_the_settings_to_take_effect", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property the_command_p_is_no_implemented() As String
            Get
                Return ResourceManager.GetString("the_command_p_is_no_implemented", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property there_are_no_superordinate_activities_assigned() As String
            Get
                Return ResourceManager.GetString("there_are_no_superordinate_activities_assigned", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property this_interesting() As String
            Get
                Return ResourceManager.GetString("this_interesting", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property this_is_a_system_activity_no_edit_possible() As String
            Get
                Return ResourceManager.GetString("this_is_a_system_activity_no_edit_possible", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property this_message_has_not_yet_been_sent() As String
            Get
                Return ResourceManager.GetString("this_message_has_not_yet_been_sent", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property this_message_was_sent_by_external_application() As String
            Get
                Return ResourceManager.GetString("this_message_was_sent_by_external_application", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property this_week() As String
            Get
                Return ResourceManager.GetString("this_week", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property to_select_this_category_the_activity_has_to_be_saved() As String
            Get
                Return ResourceManager.GetString("to_select_this_category_the_activity_has_to_be_saved", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property today() As String
            Get
                Return ResourceManager.GetString("today", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property tomorrow() As String
            Get
                Return ResourceManager.GetString("tomorrow", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property type() As String
            Get
                Return ResourceManager.GetString("type", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property unconfirmed() As String
            Get
                Return ResourceManager.GetString("unconfirmed", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property unknown() As String
            Get
                Return ResourceManager.GetString("unknown", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property upcoming() As String
            Get
                Return ResourceManager.GetString("upcoming", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property wait_for_callback() As String
            Get
                Return ResourceManager.GetString("wait_for_callback", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property wait_for_sending() As String
            Get
                Return ResourceManager.GetString("wait_for_sending", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property was_hold_back() As String
            Get
                Return ResourceManager.GetString("was_hold_back", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property workflow() As String
            Get
                Return ResourceManager.GetString("workflow", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property would_you_like_to_save_this_activity() As String
            Get
                Return ResourceManager.GetString("would_you_like_to_save_this_activity", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property yesterday() As String
            Get
                Return ResourceManager.GetString("yesterday", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property you_do_not_have_access_to_the_parent_activity() As String
            Get
                Return ResourceManager.GetString("you_do_not_have_access_to_the_parent_activity", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
