Option Strict On
Option Explicit On


Namespace My.Resources

    Partial Public Class AdditionalStrings

        Public Shared ReadOnly Property unknown_superior_item() As String
            Get
                Return ResourceManager.GetString("unknown_superior_item", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property unknown_table() As String
            Get
                Return ResourceManager.GetString("unknown_table", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property unknown_type() As String
            Get
                Return ResourceManager.GetString("unknown_type", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property unkown_appointment_type() As String
            Get
                Return ResourceManager.GetString("unkown_appointment_type", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property unlimited() As String
            Get
                Return ResourceManager.GetString("unlimited", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property unlimited_in_brakets() As String
            Get
                Return ResourceManager.GetString("unlimited_in_brakets", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property unlimited2() As String
            Get
                Return ResourceManager.GetString("unlimited2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property unnamed() As String
            Get
                Return ResourceManager.GetString("unnamed", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property unread_messages() As String
            Get
                Return ResourceManager.GetString("unread_messages", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property unspecified() As String
            Get
                Return ResourceManager.GetString("unspecified", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property until_string() As String
            Get
                Return ResourceManager.GetString("until_string", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property update_document() As String
            Get
                Return ResourceManager.GetString("update_document", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property update_recurrences_warning_message() As String
            Get
                Return ResourceManager.GetString("update_recurrences_warning_message", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property updates() As String
            Get
                Return ResourceManager.GetString("updates", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property use() As String
            Get
                Return ResourceManager.GetString("use", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property use_automatic_job_number_range() As String
            Get
                Return ResourceManager.GetString("use_automatic_job_number_range", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property use_automatic_numbers_for_contacts() As String
            Get
                Return ResourceManager.GetString("use_automatic_numbers_for_contacts", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property use_dialog_for_entering_new_part_number() As String
            Get
                Return ResourceManager.GetString("use_dialog_for_entering_new_part_number", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property use_employee_name_in_line_heading_on_shift_planning() As String
            Get
                Return ResourceManager.GetString("use_employee_name_in_line_heading_on_shift_planning", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property use_extended_assistent_for_reporting_storage() As String
            Get
                Return ResourceManager.GetString("use_extended_assistent_for_reporting_storage", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property use_filter_for_choosing_dialogs_company_contacts() As String
            Get
                Return ResourceManager.GetString("use_filter_for_choosing_dialogs_company_contacts", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property use_filter_for_choosing_dialogs_person_contacts() As String
            Get
                Return ResourceManager.GetString("use_filter_for_choosing_dialogs_person_contacts", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property use_in_personnel_leasing_contracts_parts_test_instructions_also() As String
            Get
                Return ResourceManager.GetString("use_in_personnel_leasing_contracts_parts_test_instructions_also", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property use_part_variation_devider() As String
            Get
                Return ResourceManager.GetString("use_part_variation_devider", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property use_schedule_template() As String
            Get
                Return ResourceManager.GetString("use_schedule_template", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property use_user_defined_colors_for_shift_planning() As String
            Get
                Return ResourceManager.GetString("use_user_defined_colors_for_shift_planning", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property used() As String
            Get
                Return ResourceManager.GetString("used", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property used_since() As String
            Get
                Return ResourceManager.GetString("used_since", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property used_unscheduled() As String
            Get
                Return ResourceManager.GetString("used_unscheduled", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property used_without_planning() As String
            Get
                Return ResourceManager.GetString("used_without_planning", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property used2() As String
            Get
                Return ResourceManager.GetString("used2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property user() As String
            Get
                Return ResourceManager.GetString("user", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property user_defined_article_field_1() As String
            Get
                Return ResourceManager.GetString("user_defined_article_field_1", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property user_defined_article_field_2() As String
            Get
                Return ResourceManager.GetString("user_defined_article_field_2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property user_defined_article_field_3() As String
            Get
                Return ResourceManager.GetString("user_defined_article_field_3", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property user_defined_article_field_4() As String
            Get
                Return ResourceManager.GetString("user_defined_article_field_4", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property user_defined_article_field_5() As String
            Get
                Return ResourceManager.GetString("user_defined_article_field_5", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property user_defined_article_field_6() As String
            Get
                Return ResourceManager.GetString("user_defined_article_field_6", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property user_interface() As String
            Get
                Return ResourceManager.GetString("user_interface", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property user_interface_language() As String
            Get
                Return ResourceManager.GetString("user_interface_language", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property user_interface_style() As String
            Get
                Return ResourceManager.GetString("user_interface_style", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property user_is_connected_from() As String
            Get
                Return ResourceManager.GetString("user_is_connected_from", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property user_last_change() As String
            Get
                Return ResourceManager.GetString("user_last_change", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property user_login() As String
            Get
                Return ResourceManager.GetString("user_login", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property user_object_cannot_be_opened() As String
            Get
                Return ResourceManager.GetString("user_object_cannot_be_opened", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property user_phone() As String
            Get
                Return ResourceManager.GetString("user_phone", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property user_set_workflow_state_to() As String
            Get
                Return ResourceManager.GetString("user_set_workflow_state_to", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property user_specific_settings() As String
            Get
                Return ResourceManager.GetString("user_specific_settings", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property user2() As String
            Get
                Return ResourceManager.GetString("user2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property userdefined_article_fields() As String
            Get
                Return ResourceManager.GetString("userdefined_article_fields", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property vacation() As String
            Get
                Return ResourceManager.GetString("vacation", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property vacation_bonus() As String
            Get
                Return ResourceManager.GetString("vacation_bonus", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property vacation_booking_days() As String
            Get
                Return ResourceManager.GetString("vacation_booking_days", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property vacation_day_bookings_from_away_times_can_not_be_edited_manually() As String
            Get
                Return ResourceManager.GetString("vacation_day_bookings_from_away_times_can_not_be_edited_manually", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property vacation_day_bookings_from_contract_end_can_not_be_edited_manually() As String
            Get
                Return ResourceManager.GetString("vacation_day_bookings_from_contract_end_can_not_be_edited_manually", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property vacation_days() As String
            Get
                Return ResourceManager.GetString("vacation_days", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property vacation_days_booking() As String
            Get
                Return ResourceManager.GetString("vacation_days_booking", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property vacation_days_from_contract_terminations_cannot_be_removed_here() As String
            Get
                Return ResourceManager.GetString("vacation_days_from_contract_terminations_cannot_be_removed_here", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property vacation_days_per_year() As String
            Get
                Return ResourceManager.GetString("vacation_days_per_year", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property vacation_days_remaining() As String
            Get
                Return ResourceManager.GetString("vacation_days_remaining", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property vacation_entitlement() As String
            Get
                Return ResourceManager.GetString("vacation_entitlement", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property vacation_taken() As String
            Get
                Return ResourceManager.GetString("vacation_taken", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property vacation_taken_monthly() As String
            Get
                Return ResourceManager.GetString("vacation_taken_monthly", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property vacation_taken_yearly() As String
            Get
                Return ResourceManager.GetString("vacation_taken_yearly", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property valid() As String
            Get
                Return ResourceManager.GetString("valid", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property valid_from() As String
            Get
                Return ResourceManager.GetString("valid_from", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property valid_since() As String
            Get
                Return ResourceManager.GetString("valid_since", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property valid_to() As String
            Get
                Return ResourceManager.GetString("valid_to", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property valid_votes() As String
            Get
                Return ResourceManager.GetString("valid_votes", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property value() As String
            Get
                Return ResourceManager.GetString("value", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property value_can_not_be_changed_line_already_accounted() As String
            Get
                Return ResourceManager.GetString("value_can_not_be_changed_line_already_accounted", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property value_can_not_be_changed_line_wont_be_accounted() As String
            Get
                Return ResourceManager.GetString("value_can_not_be_changed_line_wont_be_accounted", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property value_could_not_be_changed() As String
            Get
                Return ResourceManager.GetString("value_could_not_be_changed", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property value_could_not_be_changed_due_to_access_rights() As String
            Get
                Return ResourceManager.GetString("value_could_not_be_changed_due_to_access_rights", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property value_gross() As String
            Get
                Return ResourceManager.GetString("value_gross", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property value_net() As String
            Get
                Return ResourceManager.GetString("value_net", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property value1() As String
            Get
                Return ResourceManager.GetString("value1", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property value2() As String
            Get
                Return ResourceManager.GetString("value2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property variant_string() As String
            Get
                Return ResourceManager.GetString("variant_string", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property vat_pretax_short() As String
            Get
                Return ResourceManager.GetString("vat_pretax_short", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property vat_sales_tax() As String
            Get
                Return ResourceManager.GetString("vat_sales_tax", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property vat_set() As String
            Get
                Return ResourceManager.GetString("vat_set", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property vat_short() As String
            Get
                Return ResourceManager.GetString("vat_short", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property vat_with_brackets() As String
            Get
                Return ResourceManager.GetString("vat_with_brackets", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property vendor() As String
            Get
                Return ResourceManager.GetString("vendor", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property vendor_code() As String
            Get
                Return ResourceManager.GetString("vendor_code", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property vendor_management() As String
            Get
                Return ResourceManager.GetString("vendor_management", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property vendor_name() As String
            Get
                Return ResourceManager.GetString("vendor_name", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property vendor_nr() As String
            Get
                Return ResourceManager.GetString("vendor_nr", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property vendor_number() As String
            Get
                Return ResourceManager.GetString("vendor_number", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property vendor_number_shortcut() As String
            Get
                Return ResourceManager.GetString("vendor_number_shortcut", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property vendor_with_id_p_could_not_be_found() As String
            Get
                Return ResourceManager.GetString("vendor_with_id_p_could_not_be_found", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property verbosity() As String
            Get
                Return ResourceManager.GetString("verbosity", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property version() As String
            Get
                Return ResourceManager.GetString("version", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property view_entry() As String
            Get
                Return ResourceManager.GetString("view_entry", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property visa() As String
            Get
                Return ResourceManager.GetString("visa", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property visa_documents() As String
            Get
                Return ResourceManager.GetString("visa_documents", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property visa_state() As String
            Get
                Return ResourceManager.GetString("visa_state", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property visafile() As String
            Get
                Return ResourceManager.GetString("visafile", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property visastate_active() As String
            Get
                Return ResourceManager.GetString("visastate_active", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property visastate_expiration_date_exceeded() As String
            Get
                Return ResourceManager.GetString("visastate_expiration_date_exceeded", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property visastate_expired() As String
            Get
                Return ResourceManager.GetString("visastate_expired", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property visastate_last_exit_overrun() As String
            Get
                Return ResourceManager.GetString("visastate_last_exit_overrun", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property visastate_visa_inactive() As String
            Get
                Return ResourceManager.GetString("visastate_visa_inactive", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property visastate_visa_without_state() As String
            Get
                Return ResourceManager.GetString("visastate_visa_without_state", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property visit_days() As String
            Get
                Return ResourceManager.GetString("visit_days", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property visited_days() As String
            Get
                Return ResourceManager.GetString("visited_days", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property vma_monthly_partial() As String
            Get
                Return ResourceManager.GetString("vma_monthly_partial", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property vma_per_working_day() As String
            Get
                Return ResourceManager.GetString("vma_per_working_day", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property volume_axhausted() As String
            Get
                Return ResourceManager.GetString("volume_axhausted", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property wage_general() As String
            Get
                Return ResourceManager.GetString("wage_general", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property wage_performance() As String
            Get
                Return ResourceManager.GetString("wage_performance", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property wage_performance_personnel_position() As String
            Get
                Return ResourceManager.GetString("wage_performance_personnel_position", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property wage_productive() As String
            Get
                Return ResourceManager.GetString("wage_productive", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property wage_real() As String
            Get
                Return ResourceManager.GetString("wage_real", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property wage_services() As String
            Get
                Return ResourceManager.GetString("wage_services", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property wage_type() As String
            Get
                Return ResourceManager.GetString("wage_type", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property waiting() As String
            Get
                Return ResourceManager.GetString("waiting", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property waiting_connection() As String
            Get
                Return ResourceManager.GetString("waiting_connection", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property waiting_dialing() As String
            Get
                Return ResourceManager.GetString("waiting_dialing", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property waiting_on_return() As String
            Get
                Return ResourceManager.GetString("waiting_on_return", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property want_to_close_object_without_field_entries() As String
            Get
                Return ResourceManager.GetString("want_to_close_object_without_field_entries", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property warn_if_addin_load_fails() As String
            Get
                Return ResourceManager.GetString("warn_if_addin_load_fails", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property warn_invoice() As String
            Get
                Return ResourceManager.GetString("warn_invoice", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Warn_on_absence_if_planned() As String
            Get
                Return ResourceManager.GetString("Warn_on_absence_if_planned", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Warn_on_automatic_number_failed_offer() As String
            Get
                Return ResourceManager.GetString("Warn_on_automatic_number_failed_offer", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property warn_on_automatic_number_fails() As String
            Get
                Return ResourceManager.GetString("warn_on_automatic_number_fails", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property warning() As String
            Get
                Return ResourceManager.GetString("warning", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property warning_additional_timerecording_for_employee() As String
            Get
                Return ResourceManager.GetString("warning_additional_timerecording_for_employee", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property warning_dialog_change_pricelist_text() As String
            Get
                Return ResourceManager.GetString("warning_dialog_change_pricelist_text", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property warning_dialog_change_pricelist_title() As String
            Get
                Return ResourceManager.GetString("warning_dialog_change_pricelist_title", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Warning_dont_change_these_settings_dispocalc_may_not_work_anymore() As String
            Get
                Return ResourceManager.GetString("Warning_dont_change_these_settings_dispocalc_may_not_work_anymore", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Warning_exclamation_mark() As String
            Get
                Return ResourceManager.GetString("Warning_exclamation_mark", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property warning_last_used_invoice_number_will_not_be_reused() As String
            Get
                Return ResourceManager.GetString("warning_last_used_invoice_number_will_not_be_reused", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property warning_max_worktime_exceeded() As String
            Get
                Return ResourceManager.GetString("warning_max_worktime_exceeded", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property warning_message_cant_change_to_net() As String
            Get
                Return ResourceManager.GetString("warning_message_cant_change_to_net", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property warning_message_split_accounting_available() As String
            Get
                Return ResourceManager.GetString("warning_message_split_accounting_available", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property warning1() As String
            Get
                Return ResourceManager.GetString("warning1", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property was_carried_out() As String
            Get
                Return ResourceManager.GetString("was_carried_out", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property was_returned() As String
            Get
                Return ResourceManager.GetString("was_returned", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property way_sum_flat() As String
            Get
                Return ResourceManager.GetString("way_sum_flat", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property way_time_flat() As String
            Get
                Return ResourceManager.GetString("way_time_flat", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property web() As String
            Get
                Return ResourceManager.GetString("web", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property web1() As String
            Get
                Return ResourceManager.GetString("web1", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property web2() As String
            Get
                Return ResourceManager.GetString("web2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property website() As String
            Get
                Return ResourceManager.GetString("website", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property website_2() As String
            Get
                Return ResourceManager.GetString("website_2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property wedesday_short() As String
            Get
                Return ResourceManager.GetString("wedesday_short", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property wednesday_shortcut() As String
            Get
                Return ResourceManager.GetString("wednesday_shortcut", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property weekend() As String
            Get
                Return ResourceManager.GetString("weekend", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property weekly_until_last_cw() As String
            Get
                Return ResourceManager.GetString("weekly_until_last_cw", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property weekly_working_hours() As String
            Get
                Return ResourceManager.GetString("weekly_working_hours", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property welcome() As String
            Get
                Return ResourceManager.GetString("welcome", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property welcome_to_application() As String
            Get
                Return ResourceManager.GetString("welcome_to_application", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property what_do_you_want_to_do_with_new_document() As String
            Get
                Return ResourceManager.GetString("what_do_you_want_to_do_with_new_document", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property when_executing_the_command_defined_for_this_shortcut() As String
            Get
                Return ResourceManager.GetString("when_executing_the_command_defined_for_this_shortcut", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property while_importing_the_license_file() As String
            Get
                Return ResourceManager.GetString("while_importing_the_license_file", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property whole_lines() As String
            Get
                Return ResourceManager.GetString("whole_lines", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property wil_take_some_time_please_be_patient() As String
            Get
                Return ResourceManager.GetString("wil_take_some_time_please_be_patient", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property will_be_assigned_automatically() As String
            Get
                Return ResourceManager.GetString("will_be_assigned_automatically", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property WinAccountingChangeInvoiceNr_inovice_number_already_taken() As String
            Get
                Return ResourceManager.GetString("WinAccountingChangeInvoiceNr_inovice_number_already_taken", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property WinAccountingJournalEntrySplit_amount_splits_is_higher_than_accounting() As String
            Get
                Return ResourceManager.GetString("WinAccountingJournalEntrySplit_amount_splits_is_higher_than_accounting", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property WinAccountingJournalEntrySplit_split_must_have_at_least_two_accountings() As String
            Get
                Return ResourceManager.GetString("WinAccountingJournalEntrySplit_split_must_have_at_least_two_accountings", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property WinAccountingReportCompareWizard_step_one_welcome() As String
            Get
                Return ResourceManager.GetString("WinAccountingReportCompareWizard_step_one_welcome", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property WinApplicant_GetProperty_Unbekannt() As String
            Get
                Return ResourceManager.GetString("WinApplicant_GetProperty_Unbekannt", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property WinContact_do_you_want_to_remove_this_base_order() As String
            Get
                Return ResourceManager.GetString("WinContact_do_you_want_to_remove_this_base_order", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property WinContact_no_client_email_for_invoicing() As String
            Get
                Return ResourceManager.GetString("WinContact_no_client_email_for_invoicing", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property WinContact_switcht_to_outbox_to_view_and_send_emails() As String
            Get
                Return ResourceManager.GetString("WinContact_switcht_to_outbox_to_view_and_send_emails", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property window_size() As String
            Get
                Return ResourceManager.GetString("window_size", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property winjob_currently_automatic_job_numbers_are_disabled_would_you_like_to_enable_automatic_job_numbers_question() As String
            Get
                Return ResourceManager.GetString("winjob_currently_automatic_job_numbers_are_disabled_would_you_like_to_enable_auto" &
                        "matic_job_numbers_question", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property winjob_currently_automatic_job_numbers_are_enabled_would_you_like_to_disable_automatic_job_numbers_question() As String
            Get
                Return ResourceManager.GetString("winjob_currently_automatic_job_numbers_are_enabled_would_you_like_to_disable_autom" &
                        "atic_job_numbers_question", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property winjob_for_this_travel_schedule_block_data_are_already_available_would_you_like_to_remove_anyway_question() As String
            Get
                Return ResourceManager.GetString("winjob_for_this_travel_schedule_block_data_are_already_available_would_you_like_t" &
                        "o_remove_anyway_question", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property WinMain_dow_you_want_to_close_appname() As String
            Get
                Return ResourceManager.GetString("WinMain_dow_you_want_to_close_appname", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property WinMain_outbox_contains_unsent_objects() As String
            Get
                Return ResourceManager.GetString("WinMain_outbox_contains_unsent_objects", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property WinMain_the_outbox_contains_p_unsent_objects() As String
            Get
                Return ResourceManager.GetString("WinMain_the_outbox_contains_p_unsent_objects", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property WinObjectDocumentsMail_documents_to_send() As String
            Get
                Return ResourceManager.GetString("WinObjectDocumentsMail_documents_to_send", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property WinObjectDocumentsManager_delete_template() As String
            Get
                Return ResourceManager.GetString("WinObjectDocumentsManager_delete_template", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property WinObjectDocumentsManager_file_could_not_be_renamed() As String
            Get
                Return ResourceManager.GetString("WinObjectDocumentsManager_file_could_not_be_renamed", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property WinObjectDocumentsManager_question_delete_template() As String
            Get
                Return ResourceManager.GetString("WinObjectDocumentsManager_question_delete_template", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property WinObjectDocumentsManager_template_could_not_be_opened() As String
            Get
                Return ResourceManager.GetString("WinObjectDocumentsManager_template_could_not_be_opened", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property WinObjectDocumentsManager_template_settings_could_not_be_changed() As String
            Get
                Return ResourceManager.GetString("WinObjectDocumentsManager_template_settings_could_not_be_changed", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property WinPersonalMatchingServiceResults_matching_message() As String
            Get
                Return ResourceManager.GetString("WinPersonalMatchingServiceResults_matching_message", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property WinReportWorktime_an_away_time_for_this_day_already_exists() As String
            Get
                Return ResourceManager.GetString("WinReportWorktime_an_away_time_for_this_day_already_exists", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property WinReportWorktime_do_you_want_to_remove_this_report_row_all_data_for_this_row_will_be_lost() As String
            Get
                Return ResourceManager.GetString("WinReportWorktime_do_you_want_to_remove_this_report_row_all_data_for_this_row_will" &
                        "_be_lost", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property WinReportWorktime_invalid_date_range() As String
            Get
                Return ResourceManager.GetString("WinReportWorktime_invalid_date_range", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property WinStaf_contract_informations_already_exist_you_cannot_assign_a_different_company() As String
            Get
                Return ResourceManager.GetString("WinStaf_contract_informations_already_exist_you_cannot_assign_a_different_company", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property WinStaff_booked_vacation_days_from_away_times_cannot_be_removed() As String
            Get
                Return ResourceManager.GetString("WinStaff_booked_vacation_days_from_away_times_cannot_be_removed", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property WinStaff_details_of_staff_apprenticeship_can_only_be_seen_in_the_staff_contract() As String
            Get
                Return ResourceManager.GetString("WinStaff_details_of_staff_apprenticeship_can_only_be_seen_in_the_staff_contract", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property WinStaff_do_you_want_to_remove_this_medical_preexamination() As String
            Get
                Return ResourceManager.GetString("WinStaff_do_you_want_to_remove_this_medical_preexamination", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property WinStaff_do_you_want_to_remove_this_project_leader_entry() As String
            Get
                Return ResourceManager.GetString("WinStaff_do_you_want_to_remove_this_project_leader_entry", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property WinStaff_if_you_remove_this_item_car_plate_informations_may_get_lost_do_you_want_to_proceed() As String
            Get
                Return ResourceManager.GetString("WinStaff_if_you_remove_this_item_car_plate_informations_may_get_lost_do_you_want_t" &
                        "o_proceed", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property WinStaff_if_you_remove_this_item_stemp_number_informations_may_get_lost_do_you_want_to_proceed() As String
            Get
                Return ResourceManager.GetString("WinStaff_if_you_remove_this_item_stemp_number_informations_may_get_lost_do_you_want" &
                        "_to_proceed", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property WinStaff_if_you_remove_this_position_extra_services_may_be_calculated_not_correctly_do_you_want_to_proceed() As String
            Get
                Return ResourceManager.GetString("WinStaff_if_you_remove_this_position_extra_services_may_be_calculated_not_correctl" &
                        "y_do_you_want_to_proceed", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property WinStaff_if_you_rmove_this_item_the_material_stock_will_change_do_you_want_to_proceed() As String
            Get
                Return ResourceManager.GetString("WinStaff_if_you_rmove_this_item_the_material_stock_will_change_do_you_want_to_proce" &
                        "ed", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property WinStaff_please_select_a_ressource_you_want_to_return_on_p1() As String
            Get
                Return ResourceManager.GetString("WinStaff_please_select_a_ressource_you_want_to_return_on_p1", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property WinStaffContract_calculate_weekly_working_days() As String
            Get
                Return ResourceManager.GetString("WinStaffContract_calculate_weekly_working_days", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property WinTool_check_invalid_not_ok() As String
            Get
                Return ResourceManager.GetString("WinTool_check_invalid_not_ok", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property WinTool_check_invalid_passed() As String
            Get
                Return ResourceManager.GetString("WinTool_check_invalid_passed", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property WinTool_check_invalid_passes_soon_30_d() As String
            Get
                Return ResourceManager.GetString("WinTool_check_invalid_passes_soon_30_d", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property WinTool_would_you_like_to_delete_the_current_ressource_check() As String
            Get
                Return ResourceManager.GetString("WinTool_would_you_like_to_delete_the_current_ressource_check", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property WinVendor_incoming_vendor_number_already_exists_duplicate_numbers_should_be_avoided() As String
            Get
                Return ResourceManager.GetString("WinVendor_incoming_vendor_number_already_exists_duplicate_numbers_should_be_avoided", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property with_variants() As String
            Get
                Return ResourceManager.GetString("with_variants", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property withdrawel_by_person() As String
            Get
                Return ResourceManager.GetString("withdrawel_by_person", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property without() As String
            Get
                Return ResourceManager.GetString("without", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property without_class_not_accounted() As String
            Get
                Return ResourceManager.GetString("without_class_not_accounted", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property without_FL() As String
            Get
                Return ResourceManager.GetString("without_FL", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property without_hourly_time_recording() As String
            Get
                Return ResourceManager.GetString("without_hourly_time_recording", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property without_job() As String
            Get
                Return ResourceManager.GetString("without_job", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property without_monthly_hours_no_payroll_can_be_performed() As String
            Get
                Return ResourceManager.GetString("without_monthly_hours_no_payroll_can_be_performed", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property without_order() As String
            Get
                Return ResourceManager.GetString("without_order", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property without_target_working_hours_no_calculation_can_be_performed() As String
            Get
                Return ResourceManager.GetString("without_target_working_hours_no_calculation_can_be_performed", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property without_weekly_hours_monthly_hours_can_not_be_calculated() As String
            Get
                Return ResourceManager.GetString("without_weekly_hours_monthly_hours_can_not_be_calculated", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
