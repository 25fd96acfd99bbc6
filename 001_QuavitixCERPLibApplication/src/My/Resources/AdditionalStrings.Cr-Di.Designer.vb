Namespace My.Resources

    Partial Public Class AdditionalStrings

        Public Shared ReadOnly Property credit_cards() As String
            Get
                Return ResourceManager.GetString("credit_cards", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property credit_credits() As String
            Get
                Return ResourceManager.GetString("credit_credits", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property credit_items() As String
            Get
                Return ResourceManager.GetString("credit_items", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property credit_split() As String
            Get
                Return ResourceManager.GetString("credit_split", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property creditor_id() As String
            Get
                Return ResourceManager.GetString("creditor_id", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property creditors() As String
            Get
                Return ResourceManager.GetString("creditors", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property credits() As String
            Get
                Return ResourceManager.GetString("credits", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property critical() As String
            Get
                Return ResourceManager.GetString("critical", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property critical_error() As String
            Get
                Return ResourceManager.GetString("critical_error", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property critical_error_warning() As String
            Get
                Return ResourceManager.GetString("critical_error_warning", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property critical_error_warning_information() As String
            Get
                Return ResourceManager.GetString("critical_error_warning_information", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property crm_and_sales() As String
            Get
                Return ResourceManager.GetString("crm_and_sales", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property currency_format() As String
            Get
                Return ResourceManager.GetString("currency_format", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property currency_symbol() As String
            Get
                Return ResourceManager.GetString("currency_symbol", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property current() As String
            Get
                Return ResourceManager.GetString("current", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property current_balance() As String
            Get
                Return ResourceManager.GetString("current_balance", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property current_document() As String
            Get
                Return ResourceManager.GetString("current_document", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property current_infos_for_main_window() As String
            Get
                Return ResourceManager.GetString("current_infos_for_main_window", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property current_job_customer_invoice() As String
            Get
                Return ResourceManager.GetString("current_job_customer_invoice", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property current_job_customer_partial_invoice() As String
            Get
                Return ResourceManager.GetString("current_job_customer_partial_invoice", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property current_job_progress_report() As String
            Get
                Return ResourceManager.GetString("current_job_progress_report", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property current_job_staff_accounting() As String
            Get
                Return ResourceManager.GetString("current_job_staff_accounting", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property current_jobs() As String
            Get
                Return ResourceManager.GetString("current_jobs", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property current_logging_file() As String
            Get
                Return ResourceManager.GetString("current_logging_file", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property current_object() As String
            Get
                Return ResourceManager.GetString("current_object", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property current_orders() As String
            Get
                Return ResourceManager.GetString("current_orders", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property current_owner() As String
            Get
                Return ResourceManager.GetString("current_owner", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property current_schedule_view_of_the_day() As String
            Get
                Return ResourceManager.GetString("current_schedule_view_of_the_day", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property current_string() As String
            Get
                Return ResourceManager.GetString("current_string", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property current_year() As String
            Get
                Return ResourceManager.GetString("current_year", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property currently_missing() As String
            Get
                Return ResourceManager.GetString("currently_missing", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property currently_no_invoice_can_be_generated_for_this_level_create_a_preview_invoice() As String
            Get
                Return ResourceManager.GetString("currently_no_invoice_can_be_generated_for_this_level_create_a_preview_invoice", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property currently_not_employed() As String
            Get
                Return ResourceManager.GetString("currently_not_employed", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property currently_not_leased() As String
            Get
                Return ResourceManager.GetString("currently_not_leased", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property custom_date_format_ddd_dd_MM_yyyy() As String
            Get
                Return ResourceManager.GetString("custom_date_format_ddd_dd_MM_yyyy", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property custom_value() As String
            Get
                Return ResourceManager.GetString("custom_value", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property customer() As String
            Get
                Return ResourceManager.GetString("customer", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property customer_accounting_office() As String
            Get
                Return ResourceManager.GetString("customer_accounting_office", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property customer_break_time_greater_than_total_working_time() As String
            Get
                Return ResourceManager.GetString("customer_break_time_greater_than_total_working_time", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property customer_cards() As String
            Get
                Return ResourceManager.GetString("customer_cards", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property customer_contact() As String
            Get
                Return ResourceManager.GetString("customer_contact", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property customer_contact_mobile() As String
            Get
                Return ResourceManager.GetString("customer_contact_mobile", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property customer_contact_name() As String
            Get
                Return ResourceManager.GetString("customer_contact_name", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property customer_contact_work_place() As String
            Get
                Return ResourceManager.GetString("customer_contact_work_place", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property customer_invoice_manual() As String
            Get
                Return ResourceManager.GetString("customer_invoice_manual", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property customer_invoice_manual_accounting_office() As String
            Get
                Return ResourceManager.GetString("customer_invoice_manual_accounting_office", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property customer_number_shortcut() As String
            Get
                Return ResourceManager.GetString("customer_number_shortcut", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property customer_reference_number() As String
            Get
                Return ResourceManager.GetString("customer_reference_number", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property customer_specifications() As String
            Get
                Return ResourceManager.GetString("customer_specifications", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property customers_only() As String
            Get
                Return ResourceManager.GetString("customers_only", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property customize_current_dashboard() As String
            Get
                Return ResourceManager.GetString("customize_current_dashboard", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property cvs() As String
            Get
                Return ResourceManager.GetString("cvs", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property daily_km_rate() As String
            Get
                Return ResourceManager.GetString("daily_km_rate", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property daily_planning() As String
            Get
                Return ResourceManager.GetString("daily_planning", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property daily_planning_emails() As String
            Get
                Return ResourceManager.GetString("daily_planning_emails", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property daily_planning_overview() As String
            Get
                Return ResourceManager.GetString("daily_planning_overview", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property daily_rate() As String
            Get
                Return ResourceManager.GetString("daily_rate", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property daily_rate_for_leave_booking() As String
            Get
                Return ResourceManager.GetString("daily_rate_for_leave_booking", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property daily_report() As String
            Get
                Return ResourceManager.GetString("daily_report", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property dashboard() As String
            Get
                Return ResourceManager.GetString("dashboard", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property dashboard_style() As String
            Get
                Return ResourceManager.GetString("dashboard_style", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property data_modem() As String
            Get
                Return ResourceManager.GetString("data_modem", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property data_period_double_point_() As String
            Get
                Return ResourceManager.GetString("data_period_double_point ", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property data_records_could_not_be_imported() As String
            Get
                Return ResourceManager.GetString("data_records_could_not_be_imported", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property data_table() As String
            Get
                Return ResourceManager.GetString("data_table", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property data_table_string() As String
            Get
                Return ResourceManager.GetString("data_table_string", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property data_transfer() As String
            Get
                Return ResourceManager.GetString("data_transfer", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property database_connection_settings() As String
            Get
                Return ResourceManager.GetString("database_connection_settings", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property database_name() As String
            Get
                Return ResourceManager.GetString("database_name", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property database_not_available() As String
            Get
                Return ResourceManager.GetString("database_not_available", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property database_recovery_has_been_completed() As String
            Get
                Return ResourceManager.GetString("database_recovery_has_been_completed", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property database_scheme_is_updated() As String
            Get
                Return ResourceManager.GetString("database_scheme_is_updated", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property database_server() As String
            Get
                Return ResourceManager.GetString("database_server", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property database_transfer_tool_v1_1_2014_Quavitix_IT_Solutions() As String
            Get
                Return ResourceManager.GetString("database_transfer_tool_v1_1_2014_Quavitix_IT_Solutions", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property database_version_conflict() As String
            Get
                Return ResourceManager.GetString("database_version_conflict", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property database_versions_check() As String
            Get
                Return ResourceManager.GetString("database_versions_check", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property database_was_transferred_to_quavitix() As String
            Get
                Return ResourceManager.GetString("database_was_transferred_to_quavitix", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property datatype_not_supported() As String
            Get
                Return ResourceManager.GetString("datatype_not_supported", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property date_and_time_of_the_test() As String
            Get
                Return ResourceManager.GetString("date_and_time_of_the_test", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property date_due() As String
            Get
                Return ResourceManager.GetString("date_due", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property date_expiration() As String
            Get
                Return ResourceManager.GetString("date_expiration", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property date_for_this_contract_change_must_lay_after_p() As String
            Get
                Return ResourceManager.GetString("date_for_this_contract_change_must_lay_after_p", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property date_from() As String
            Get
                Return ResourceManager.GetString("date_from", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property date_incoming() As String
            Get
                Return ResourceManager.GetString("date_incoming", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property date_of_operation() As String
            Get
                Return ResourceManager.GetString("date_of_operation", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property date_of_payment() As String
            Get
                Return ResourceManager.GetString("date_of_payment", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property date_of_payment_not_available() As String
            Get
                Return ResourceManager.GetString("date_of_payment_not_available", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property date_of_receipt() As String
            Get
                Return ResourceManager.GetString("date_of_receipt", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property date_p_already_has_a_revision() As String
            Get
                Return ResourceManager.GetString("date_p_already_has_a_revision", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property date_range() As String
            Get
                Return ResourceManager.GetString("date_range", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property date_range_2() As String
            Get
                Return ResourceManager.GetString("date_range_2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property date_range_from_to() As String
            Get
                Return ResourceManager.GetString("date_range_from_to", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property date_receipt() As String
            Get
                Return ResourceManager.GetString("date_receipt", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property date_send() As String
            Get
                Return ResourceManager.GetString("date_send", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property date_start() As String
            Get
                Return ResourceManager.GetString("date_start", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property date_string() As String
            Get
                Return ResourceManager.GetString("date_string", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property date_time() As String
            Get
                Return ResourceManager.GetString("date_time", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property date_time1() As String
            Get
                Return ResourceManager.GetString("date_time1", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property date_to() As String
            Get
                Return ResourceManager.GetString("date_to", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property date_until() As String
            Get
                Return ResourceManager.GetString("date_until", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property datev_lodas_interface() As String
            Get
                Return ResourceManager.GetString("datev_lodas_interface", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property datev_lodas_not_configured() As String
            Get
                Return ResourceManager.GetString("datev_lodas_not_configured", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property DATEV_settings() As String
            Get
                Return ResourceManager.GetString("DATEV_settings", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property datum_date() As String
            Get
                Return ResourceManager.GetString("datum_date", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property day() As String
            Get
                Return ResourceManager.GetString("day", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property day_after_tomorrow() As String
            Get
                Return ResourceManager.GetString("day_after_tomorrow", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property day_of_travel() As String
            Get
                Return ResourceManager.GetString("day_of_travel", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property day_upper_case() As String
            Get
                Return ResourceManager.GetString("day_upper_case", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property day_with_operation() As String
            Get
                Return ResourceManager.GetString("day_with_operation", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property days() As String
            Get
                Return ResourceManager.GetString("days", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property days_due() As String
            Get
                Return ResourceManager.GetString("days_due", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property days_of_illness() As String
            Get
                Return ResourceManager.GetString("days_of_illness", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property days_remaining() As String
            Get
                Return ResourceManager.GetString("days_remaining", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property days_to_follow_up() As String
            Get
                Return ResourceManager.GetString("days_to_follow_up", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property days_with_jobs() As String
            Get
                Return ResourceManager.GetString("days_with_jobs", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property days_with_operation() As String
            Get
                Return ResourceManager.GetString("days_with_operation", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property days_with_recreational_compensation_azk() As String
            Get
                Return ResourceManager.GetString("days_with_recreational_compensation_azk", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property days_years() As String
            Get
                Return ResourceManager.GetString("days_years", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property days1() As String
            Get
                Return ResourceManager.GetString("days1", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property deactivate_auto_number() As String
            Get
                Return ResourceManager.GetString("deactivate_auto_number", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property deactivate_vat_combobox() As String
            Get
                Return ResourceManager.GetString("deactivate_vat_combobox", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property deactivated() As String
            Get
                Return ResourceManager.GetString("deactivated", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property deadline() As String
            Get
                Return ResourceManager.GetString("deadline", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property deadline_end() As String
            Get
                Return ResourceManager.GetString("deadline_end", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property dear_female() As String
            Get
                Return ResourceManager.GetString("dear_female", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property dear_ladies_and_gentlemen() As String
            Get
                Return ResourceManager.GetString("dear_ladies_and_gentlemen", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property dear_male() As String
            Get
                Return ResourceManager.GetString("dear_male", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property debit() As String
            Get
                Return ResourceManager.GetString("debit", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property debit_split() As String
            Get
                Return ResourceManager.GetString("debit_split", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property debit_working_days() As String
            Get
                Return ResourceManager.GetString("debit_working_days", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property debtors() As String
            Get
                Return ResourceManager.GetString("debtors", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property december() As String
            Get
                Return ResourceManager.GetString("december", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property decimal_two_digits() As String
            Get
                Return ResourceManager.GetString("decimal_two_digits", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property declined() As String
            Get
                Return ResourceManager.GetString("declined", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property default_company() As String
            Get
                Return ResourceManager.GetString("default_company", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property default_from_accounting_office() As String
            Get
                Return ResourceManager.GetString("default_from_accounting_office", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property default_from_vendor() As String
            Get
                Return ResourceManager.GetString("default_from_vendor", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property default_language_for_jobs() As String
            Get
                Return ResourceManager.GetString("default_language_for_jobs", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property default_location() As String
            Get
                Return ResourceManager.GetString("default_location", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property default_personnel_leasing() As String
            Get
                Return ResourceManager.GetString("default_personnel_leasing", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property default_specification_for_job_type() As String
            Get
                Return ResourceManager.GetString("default_specification_for_job_type", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property default_stock() As String
            Get
                Return ResourceManager.GetString("default_stock", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property default_string() As String
            Get
                Return ResourceManager.GetString("default_string", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property default_target_news() As String
            Get
                Return ResourceManager.GetString("default_target_news", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property default_three_shift_part_check() As String
            Get
                Return ResourceManager.GetString("default_three_shift_part_check", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property default_view() As String
            Get
                Return ResourceManager.GetString("default_view", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property defect_characteristics() As String
            Get
                Return ResourceManager.GetString("defect_characteristics", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property defect_characteristics_not_found_create_new() As String
            Get
                Return ResourceManager.GetString("defect_characteristics_not_found_create_new", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property degree_of_disability() As String
            Get
                Return ResourceManager.GetString("degree_of_disability", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property delete() As String
            Get
                Return ResourceManager.GetString("delete", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property delete_accounting() As String
            Get
                Return ResourceManager.GetString("delete_accounting", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property delete_accounting_not_possible_other_documents_exist() As String
            Get
                Return ResourceManager.GetString("delete_accounting_not_possible_other_documents_exist", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property delete_addresses() As String
            Get
                Return ResourceManager.GetString("delete_addresses", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property delete_article() As String
            Get
                Return ResourceManager.GetString("delete_article", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property delete_attachment_warning_text() As String
            Get
                Return ResourceManager.GetString("delete_attachment_warning_text", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property delete_current_dashboard() As String
            Get
                Return ResourceManager.GetString("delete_current_dashboard", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property delete_document() As String
            Get
                Return ResourceManager.GetString("delete_document", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property delete_element() As String
            Get
                Return ResourceManager.GetString("delete_element", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property delete_entry() As String
            Get
                Return ResourceManager.GetString("delete_entry", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property delete_flag() As String
            Get
                Return ResourceManager.GetString("delete_flag", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property delete_invoice() As String
            Get
                Return ResourceManager.GetString("delete_invoice", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property delete_invoice_status_will_change_message() As String
            Get
                Return ResourceManager.GetString("delete_invoice_status_will_change_message", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property delete_lock() As String
            Get
                Return ResourceManager.GetString("delete_lock", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property delete_mark() As String
            Get
                Return ResourceManager.GetString("delete_mark", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property delete_notes() As String
            Get
                Return ResourceManager.GetString("delete_notes", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property delete_offers() As String
            Get
                Return ResourceManager.GetString("delete_offers", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property delete_opportunities() As String
            Get
                Return ResourceManager.GetString("delete_opportunities", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property delete_order() As String
            Get
                Return ResourceManager.GetString("delete_order", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property delete_parameter1() As String
            Get
                Return ResourceManager.GetString("delete_parameter1", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property delete_payroll_accounting() As String
            Get
                Return ResourceManager.GetString("delete_payroll_accounting", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property delete_permanently() As String
            Get
                Return ResourceManager.GetString("delete_permanently", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property delete_personnel_requestion() As String
            Get
                Return ResourceManager.GetString("delete_personnel_requestion", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property delete_position() As String
            Get
                Return ResourceManager.GetString("delete_position", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property delete_project_task() As String
            Get
                Return ResourceManager.GetString("delete_project_task", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property delete_qualification_template() As String
            Get
                Return ResourceManager.GetString("delete_qualification_template", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property delete_task() As String
            Get
                Return ResourceManager.GetString("delete_task", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property delete_template() As String
            Get
                Return ResourceManager.GetString("delete_template", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property delete_this_calculation_with_all_data() As String
            Get
                Return ResourceManager.GetString("delete_this_calculation_with_all_data", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property delete_this_invoice() As String
            Get
                Return ResourceManager.GetString("delete_this_invoice", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property delete_this_item() As String
            Get
                Return ResourceManager.GetString("delete_this_item", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property deleted_from() As String
            Get
                Return ResourceManager.GetString("deleted_from", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property deleted_when() As String
            Get
                Return ResourceManager.GetString("deleted_when", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property deleting_markings() As String
            Get
                Return ResourceManager.GetString("deleting_markings", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property delimiter_comma_space() As String
            Get
                Return ResourceManager.GetString("delimiter_comma_space", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property delimiter_dot() As String
            Get
                Return ResourceManager.GetString("delimiter_dot", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property delivery_date() As String
            Get
                Return ResourceManager.GetString("delivery_date", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property delivery_date_2() As String
            Get
                Return ResourceManager.GetString("delivery_date_2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property delivery_date_3() As String
            Get
                Return ResourceManager.GetString("delivery_date_3", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property delivery_note() As String
            Get
                Return ResourceManager.GetString("delivery_note", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Delivery_Note_Change_Client_Warning() As String
            Get
                Return ResourceManager.GetString("Delivery_Note_Change_Client_Warning", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property delivery_note_date() As String
            Get
                Return ResourceManager.GetString("delivery_note_date", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Delivery_Note_Incoming() As String
            Get
                Return ResourceManager.GetString("Delivery_Note_Incoming", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Delivery_Note_Outgoing() As String
            Get
                Return ResourceManager.GetString("Delivery_Note_Outgoing", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property delivery_service_date() As String
            Get
                Return ResourceManager.GetString("delivery_service_date", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property deliverydate_end() As String
            Get
                Return ResourceManager.GetString("deliverydate_end", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property deliverydate_start() As String
            Get
                Return ResourceManager.GetString("deliverydate_start", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property department() As String
            Get
                Return ResourceManager.GetString("department", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property department_of() As String
            Get
                Return ResourceManager.GetString("department_of", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property department_short() As String
            Get
                Return ResourceManager.GetString("department_short", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property departure() As String
            Get
                Return ResourceManager.GetString("departure", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property departure_airport() As String
            Get
                Return ResourceManager.GetString("departure_airport", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property depot() As String
            Get
                Return ResourceManager.GetString("depot", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property deputy() As String
            Get
                Return ResourceManager.GetString("deputy", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property derecognition() As String
            Get
                Return ResourceManager.GetString("derecognition", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property describes_a_report() As String
            Get
                Return ResourceManager.GetString("describes_a_report", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property description() As String
            Get
                Return ResourceManager.GetString("description", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property detail_description() As String
            Get
                Return ResourceManager.GetString("detail_description", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property detail_level() As String
            Get
                Return ResourceManager.GetString("detail_level", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property detail_level_of_the_invoice() As String
            Get
                Return ResourceManager.GetString("detail_level_of_the_invoice", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property detail_name() As String
            Get
                Return ResourceManager.GetString("detail_name", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property detailed_1() As String
            Get
                Return ResourceManager.GetString("detailed_1", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property detailed_2() As String
            Get
                Return ResourceManager.GetString("detailed_2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property detailed_3() As String
            Get
                Return ResourceManager.GetString("detailed_3", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property detailed_4() As String
            Get
                Return ResourceManager.GetString("detailed_4", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property details() As String
            Get
                Return ResourceManager.GetString("details", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property details_next() As String
            Get
                Return ResourceManager.GetString("details_next", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property details_previous() As String
            Get
                Return ResourceManager.GetString("details_previous", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property details_to_education_and_apprenticeship() As String
            Get
                Return ResourceManager.GetString("details_to_education_and_apprenticeship", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property diagnostic_settings() As String
            Get
                Return ResourceManager.GetString("diagnostic_settings", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property dial_number() As String
            Get
                Return ResourceManager.GetString("dial_number", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property difference_bonus() As String
            Get
                Return ResourceManager.GetString("difference_bonus", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property digit() As String
            Get
                Return ResourceManager.GetString("digit", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property digital_data() As String
            Get
                Return ResourceManager.GetString("digital_data", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property direct_as_other_worker() As String
            Get
                Return ResourceManager.GetString("direct_as_other_worker", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property direct_booking() As String
            Get
                Return ResourceManager.GetString("direct_booking", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property direct_call() As String
            Get
                Return ResourceManager.GetString("direct_call", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property direct_temporary_worker_at_other_lenders() As String
            Get
                Return ResourceManager.GetString("direct_temporary_worker_at_other_lenders", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property directsql_add_on_module() As String
            Get
                Return ResourceManager.GetString("directsql_add_on_module", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property disable_direct_inheritance_time_account() As String
            Get
                Return ResourceManager.GetString("disable_direct_inheritance_time_account", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property disable_direct_inheritance_time_break() As String
            Get
                Return ResourceManager.GetString("disable_direct_inheritance_time_break", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property disable_direct_inheritance_time_travel() As String
            Get
                Return ResourceManager.GetString("disable_direct_inheritance_time_travel", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property disable_direct_inheritance_travel_time() As String
            Get
                Return ResourceManager.GetString("disable_direct_inheritance_travel_time", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Discard_invoice_message_persons_and_value_will_not_be_reset() As String
            Get
                Return ResourceManager.GetString("Discard_invoice_message_persons_and_value_will_not_be_reset", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property discontinuous() As String
            Get
                Return ResourceManager.GetString("discontinuous", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property discount() As String
            Get
                Return ResourceManager.GetString("discount", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property discount_position() As String
            Get
                Return ResourceManager.GetString("discount_position", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property disease_days() As String
            Get
                Return ResourceManager.GetString("disease_days", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property dismiss() As String
            Get
                Return ResourceManager.GetString("dismiss", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property dispatcher_shortcut() As String
            Get
                Return ResourceManager.GetString("dispatcher_shortcut", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property display_change_reason_in_contract_list() As String
            Get
                Return ResourceManager.GetString("display_change_reason_in_contract_list", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property display_feedback_button_in_ribbon() As String
            Get
                Return ResourceManager.GetString("display_feedback_button_in_ribbon", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property display_widget_shadowed_only_modern_style() As String
            Get
                Return ResourceManager.GetString("display_widget_shadowed_only_modern_style", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property dispocalc() As String
            Get
                Return ResourceManager.GetString("dispocalc", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property dispocalc_application() As String
            Get
                Return ResourceManager.GetString("dispocalc_application", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property dispocalc_database() As String
            Get
                Return ResourceManager.GetString("dispocalc_database", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property dispocalc_qualification_matrix_editor() As String
            Get
                Return ResourceManager.GetString("dispocalc_qualification_matrix_editor", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property dispocalc_time_import() As String
            Get
                Return ResourceManager.GetString("dispocalc_time_import", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property dispocalc_xml_format() As String
            Get
                Return ResourceManager.GetString("dispocalc_xml_format", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property dispocloud_diagnostics() As String
            Get
                Return ResourceManager.GetString("dispocloud_diagnostics", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property disposable_costs() As String
            Get
                Return ResourceManager.GetString("disposable_costs", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property dispotime_time_recording() As String
            Get
                Return ResourceManager.GetString("dispotime_time_recording", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property distance() As String
            Get
                Return ResourceManager.GetString("distance", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property distance_determination() As String
            Get
                Return ResourceManager.GetString("distance_determination", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property distance_km() As String
            Get
                Return ResourceManager.GetString("distance_km", resourceCulture)
            End Get
        End Property

    End Class

End Namespace
