Namespace My.Resources

    Partial Public Class AdditionalStrings

        Public Shared ReadOnly Property one_shiftplan_could_not_be_created() As String
            Get
                Return ResourceManager.GetString("one_shiftplan_could_not_be_created", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property one_six_zero_percent_processed() As String
            Get
                Return ResourceManager.GetString("one_six_zero_percent_processed", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property one_two_zero_percent_processed() As String
            Get
                Return ResourceManager.GetString("one_two_zero_percent_processed", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property onetime() As String
            Get
                Return ResourceManager.GetString("onetime", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property only_account_if_performance_data_exists() As String
            Get
                Return ResourceManager.GetString("only_account_if_performance_data_exists", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property only_current_page() As String
            Get
                Return ResourceManager.GetString("only_current_page", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property only_external_agency_staff() As String
            Get
                Return ResourceManager.GetString("only_external_agency_staff", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property only_external_subcontractors_employees() As String
            Get
                Return ResourceManager.GetString("only_external_subcontractors_employees", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property only_horizontal_lines() As String
            Get
                Return ResourceManager.GetString("only_horizontal_lines", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property only_hotels() As String
            Get
                Return ResourceManager.GetString("only_hotels", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property only_internal_agency_staff() As String
            Get
                Return ResourceManager.GetString("only_internal_agency_staff", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property only_leads() As String
            Get
                Return ResourceManager.GetString("only_leads", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property only_locations() As String
            Get
                Return ResourceManager.GetString("only_locations", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property only_master_parts() As String
            Get
                Return ResourceManager.GetString("only_master_parts", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property only_own_persons() As String
            Get
                Return ResourceManager.GetString("only_own_persons", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property only_personal_leasing() As String
            Get
                Return ResourceManager.GetString("only_personal_leasing", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property only_personnel_leasing() As String
            Get
                Return ResourceManager.GetString("only_personnel_leasing", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property only_prospective_customers() As String
            Get
                Return ResourceManager.GetString("only_prospective_customers", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property only_selected_elements() As String
            Get
                Return ResourceManager.GetString("only_selected_elements", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property only_service_contract() As String
            Get
                Return ResourceManager.GetString("only_service_contract", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property only_single_dunning_document_per_client_invoice() As String
            Get
                Return ResourceManager.GetString("only_single_dunning_document_per_client_invoice", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property only_specific_pages() As String
            Get
                Return ResourceManager.GetString("only_specific_pages", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property only_subcontractors_employees() As String
            Get
                Return ResourceManager.GetString("only_subcontractors_employees", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property only_vertical_lines() As String
            Get
                Return ResourceManager.GetString("only_vertical_lines", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property open() As String
            Get
                Return ResourceManager.GetString("open", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property open_absence_planning() As String
            Get
                Return ResourceManager.GetString("open_absence_planning", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property open_applications() As String
            Get
                Return ResourceManager.GetString("open_applications", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property open_attachment() As String
            Get
                Return ResourceManager.GetString("open_attachment", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property open_client_company() As String
            Get
                Return ResourceManager.GetString("open_client_company", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property open_contact() As String
            Get
                Return ResourceManager.GetString("open_contact", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property open_day_schedule() As String
            Get
                Return ResourceManager.GetString("open_day_schedule", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property open_day_schedule_for_selected_date() As String
            Get
                Return ResourceManager.GetString("open_day_schedule_for_selected_date", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property open_document() As String
            Get
                Return ResourceManager.GetString("open_document", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property open_document_as_pdf() As String
            Get
                Return ResourceManager.GetString("open_document_as_pdf", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property open_element() As String
            Get
                Return ResourceManager.GetString("open_element", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property open_employee_absence_planning() As String
            Get
                Return ResourceManager.GetString("open_employee_absence_planning", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property open_employee_master_data() As String
            Get
                Return ResourceManager.GetString("open_employee_master_data", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property open_event_log() As String
            Get
                Return ResourceManager.GetString("open_event_log", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property open_file() As String
            Get
                Return ResourceManager.GetString("open_file", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property open_involved_elements() As String
            Get
                Return ResourceManager.GetString("open_involved_elements", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property open_job() As String
            Get
                Return ResourceManager.GetString("open_job", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property open_job_2d_schedule() As String
            Get
                Return ResourceManager.GetString("open_job_2d_schedule", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property open_logging_file() As String
            Get
                Return ResourceManager.GetString("open_logging_file", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property open_mails() As String
            Get
                Return ResourceManager.GetString("open_mails", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property open_master_data() As String
            Get
                Return ResourceManager.GetString("open_master_data", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property open_offers_from() As String
            Get
                Return ResourceManager.GetString("open_offers_from", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property open_order_master_data() As String
            Get
                Return ResourceManager.GetString("open_order_master_data", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property open_order_planning() As String
            Get
                Return ResourceManager.GetString("open_order_planning", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property open_parameter1() As String
            Get
                Return ResourceManager.GetString("open_parameter1", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property open_pdf() As String
            Get
                Return ResourceManager.GetString("open_pdf", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property open_program_file() As String
            Get
                Return ResourceManager.GetString("open_program_file", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property open_report() As String
            Get
                Return ResourceManager.GetString("open_report", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property open_sales_opportunities_of() As String
            Get
                Return ResourceManager.GetString("open_sales_opportunities_of", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property open_scheme_import_package() As String
            Get
                Return ResourceManager.GetString("open_scheme_import_package", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property open_service_control_manager() As String
            Get
                Return ResourceManager.GetString("open_service_control_manager", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property open_sum_gross() As String
            Get
                Return ResourceManager.GetString("open_sum_gross", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property open_sum_net() As String
            Get
                Return ResourceManager.GetString("open_sum_net", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property open_time_line_job() As String
            Get
                Return ResourceManager.GetString("open_time_line_job", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property open_time_recording() As String
            Get
                Return ResourceManager.GetString("open_time_recording", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property open_time_recording_this_calender_week() As String
            Get
                Return ResourceManager.GetString("open_time_recording_this_calender_week", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property open_time_recording_this_month() As String
            Get
                Return ResourceManager.GetString("open_time_recording_this_month", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property open_time_recording_this_week() As String
            Get
                Return ResourceManager.GetString("open_time_recording_this_week", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property open_value_gross() As String
            Get
                Return ResourceManager.GetString("open_value_gross", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property open_xml_file() As String
            Get
                Return ResourceManager.GetString("open_xml_file", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property open2() As String
            Get
                Return ResourceManager.GetString("open2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property opening_service_entry() As String
            Get
                Return ResourceManager.GetString("opening_service_entry", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property operation_begin() As String
            Get
                Return ResourceManager.GetString("operation_begin", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property operation_end() As String
            Get
                Return ResourceManager.GetString("operation_end", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property operation_has_been_completed() As String
            Get
                Return ResourceManager.GetString("operation_has_been_completed", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property operation_planning_type() As String
            Get
                Return ResourceManager.GetString("operation_planning_type", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property opportunities() As String
            Get
                Return ResourceManager.GetString("opportunities", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property opportunity() As String
            Get
                Return ResourceManager.GetString("opportunity", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property opportunity_number() As String
            Get
                Return ResourceManager.GetString("opportunity_number", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property opportunity_without_contact_message() As String
            Get
                Return ResourceManager.GetString("opportunity_without_contact_message", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Option_open_receipt_as_pdf() As String
            Get
                Return ResourceManager.GetString("Option_open_receipt_as_pdf", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Option_send_receipt_via_mail() As String
            Get
                Return ResourceManager.GetString("Option_send_receipt_via_mail", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Option_send_receipt_via_mail_info_text() As String
            Get
                Return ResourceManager.GetString("Option_send_receipt_via_mail_info_text", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Option_send_receipt_via_postal() As String
            Get
                Return ResourceManager.GetString("Option_send_receipt_via_postal", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Option_send_receipt_via_postal_info_text() As String
            Get
                Return ResourceManager.GetString("Option_send_receipt_via_postal_info_text", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property options() As String
            Get
                Return ResourceManager.GetString("options", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property order() As String
            Get
                Return ResourceManager.GetString("order", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property order_accounting() As String
            Get
                Return ResourceManager.GetString("order_accounting", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property order_any() As String
            Get
                Return ResourceManager.GetString("order_any", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property order_cleared() As String
            Get
                Return ResourceManager.GetString("order_cleared", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property order_date() As String
            Get
                Return ResourceManager.GetString("order_date", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property order_id() As String
            Get
                Return ResourceManager.GetString("order_id", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property order_id_2() As String
            Get
                Return ResourceManager.GetString("order_id_2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property order_number() As String
            Get
                Return ResourceManager.GetString("order_number", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property order_number_2() As String
            Get
                Return ResourceManager.GetString("order_number_2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property order_reference() As String
            Get
                Return ResourceManager.GetString("order_reference", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property order_type() As String
            Get
                Return ResourceManager.GetString("order_type", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property order_value() As String
            Get
                Return ResourceManager.GetString("order_value", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property order_will_be_finished_with_this_shift() As String
            Get
                Return ResourceManager.GetString("order_will_be_finished_with_this_shift", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property order_will_be_paused_with_this_shift() As String
            Get
                Return ResourceManager.GetString("order_will_be_paused_with_this_shift", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property order_will_ne_continued() As String
            Get
                Return ResourceManager.GetString("order_will_ne_continued", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property orderid() As String
            Get
                Return ResourceManager.GetString("orderid", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property orders_from() As String
            Get
                Return ResourceManager.GetString("orders_from", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Origin() As String
            Get
                Return ResourceManager.GetString("Origin", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property other() As String
            Get
                Return ResourceManager.GetString("other", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property other_bookings() As String
            Get
                Return ResourceManager.GetString("other_bookings", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property other_email_address() As String
            Get
                Return ResourceManager.GetString("other_email_address", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property other_info() As String
            Get
                Return ResourceManager.GetString("other_info", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property other_info_1() As String
            Get
                Return ResourceManager.GetString("other_info_1", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property other_info_2() As String
            Get
                Return ResourceManager.GetString("other_info_2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property other_person() As String
            Get
                Return ResourceManager.GetString("other_person", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property other_receivers() As String
            Get
                Return ResourceManager.GetString("other_receivers", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property other_sms_number() As String
            Get
                Return ResourceManager.GetString("other_sms_number", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property otherwise() As String
            Get
                Return ResourceManager.GetString("otherwise", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property outbox() As String
            Get
                Return ResourceManager.GetString("outbox", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property outgoing_call_option() As String
            Get
                Return ResourceManager.GetString("outgoing_call_option", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property outgoing_delivery() As String
            Get
                Return ResourceManager.GetString("outgoing_delivery", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property outgoing_goods() As String
            Get
                Return ResourceManager.GetString("outgoing_goods", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property outgoing_invoice_canceled() As String
            Get
                Return ResourceManager.GetString("outgoing_invoice_canceled", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property output() As String
            Get
                Return ResourceManager.GetString("output", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property outward_flight() As String
            Get
                Return ResourceManager.GetString("outward_flight", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property overall() As String
            Get
                Return ResourceManager.GetString("overall", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property overall_travel_state() As String
            Get
                Return ResourceManager.GetString("overall_travel_state", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property overdue() As String
            Get
                Return ResourceManager.GetString("overdue", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property overtime_bonus_day() As String
            Get
                Return ResourceManager.GetString("overtime_bonus_day", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property overtime_bonus_month() As String
            Get
                Return ResourceManager.GetString("overtime_bonus_month", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property overtime_bonus_week() As String
            Get
                Return ResourceManager.GetString("overtime_bonus_week", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Overview() As String
            Get
                Return ResourceManager.GetString("Overview", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property overview_personal_leasing() As String
            Get
                Return ResourceManager.GetString("overview_personal_leasing", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property own_activities() As String
            Get
                Return ResourceManager.GetString("own_activities", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property own_and_external_agency_staff() As String
            Get
                Return ResourceManager.GetString("own_and_external_agency_staff", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Own_and_external_subcontractors_employees() As String
            Get
                Return ResourceManager.GetString("Own_and_external_subcontractors_employees", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property own_company() As String
            Get
                Return ResourceManager.GetString("own_company", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property own_company_plural() As String
            Get
                Return ResourceManager.GetString("own_company_plural", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property own_employees() As String
            Get
                Return ResourceManager.GetString("own_employees", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property own_mails() As String
            Get
                Return ResourceManager.GetString("own_mails", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property own_number_range() As String
            Get
                Return ResourceManager.GetString("own_number_range", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property own_personal() As String
            Get
                Return ResourceManager.GetString("own_personal", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property own_personnel() As String
            Get
                Return ResourceManager.GetString("own_personnel", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property own_persons() As String
            Get
                Return ResourceManager.GetString("own_persons", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property own_sms() As String
            Get
                Return ResourceManager.GetString("own_sms", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property own_staff() As String
            Get
                Return ResourceManager.GetString("own_staff", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property own_vehicle() As String
            Get
                Return ResourceManager.GetString("own_vehicle", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property owner() As String
            Get
                Return ResourceManager.GetString("owner", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property owner1() As String
            Get
                Return ResourceManager.GetString("owner1", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property p_accounting_period_locked_successfully() As String
            Get
                Return ResourceManager.GetString("p_accounting_period_locked_successfully", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property p_Accounting_Template_not_found() As String
            Get
                Return ResourceManager.GetString("p_Accounting_Template_not_found", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property p_changed_workflow_state_from_p_to_p() As String
            Get
                Return ResourceManager.GetString("p_changed_workflow_state_from_p_to_p", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property p_contains_new_or_changed_travel_information_save_mail_question() As String
            Get
                Return ResourceManager.GetString("p_contains_new_or_changed_travel_information_save_mail_question", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property p_elements_are_shown() As String
            Get
                Return ResourceManager.GetString("p_elements_are_shown", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property p_email_was_stored_in_the_outbox() As String
            Get
                Return ResourceManager.GetString("p_email_was_stored_in_the_outbox", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property p_employees_applicants_were_found() As String
            Get
                Return ResourceManager.GetString("p_employees_applicants_were_found", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property p_file_could_not_be_opened() As String
            Get
                Return ResourceManager.GetString("p_file_could_not_be_opened", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property p_lc_available_p_invalid() As String
            Get
                Return ResourceManager.GetString("p_lc_available_p_invalid", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property p_leasing_contracts_available() As String
            Get
                Return ResourceManager.GetString("p_leasing_contracts_available", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property p_mails_were_created_and_stored_in_the_outbox() As String
            Get
                Return ResourceManager.GetString("p_mails_were_created_and_stored_in_the_outbox", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property p_p_request_matches_found() As String
            Get
                Return ResourceManager.GetString("p_p_request_matches_found", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property p_reports_must_be_processed() As String
            Get
                Return ResourceManager.GetString("p_reports_must_be_processed", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property p_schedules_found() As String
            Get
                Return ResourceManager.GetString("p_schedules_found", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property p_workflow_state_updated() As String
            Get
                Return ResourceManager.GetString("p_workflow_state_updated", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property p1_in_date_range_from_to() As String
            Get
                Return ResourceManager.GetString("p1_in_date_range_from_to", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property page() As String
            Get
                Return ResourceManager.GetString("page", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property paper() As String
            Get
                Return ResourceManager.GetString("paper", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property parameter_already_included() As String
            Get
                Return ResourceManager.GetString("parameter_already_included", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property parameter1_expires_in_20_days() As String
            Get
                Return ResourceManager.GetString("parameter1_expires_in_20_days", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property parameter1_expires_on() As String
            Get
                Return ResourceManager.GetString("parameter1_expires_on", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property parameter1_processed() As String
            Get
                Return ResourceManager.GetString("parameter1_processed", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property parent_company() As String
            Get
                Return ResourceManager.GetString("parent_company", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property part() As String
            Get
                Return ResourceManager.GetString("part", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property part_checked() As String
            Get
                Return ResourceManager.GetString("part_checked", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property part_checked_detailed_info() As String
            Get
                Return ResourceManager.GetString("part_checked_detailed_info", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property part_description() As String
            Get
                Return ResourceManager.GetString("part_description", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property part_error_range() As String
            Get
                Return ResourceManager.GetString("part_error_range", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property part_for_selected_client() As String
            Get
                Return ResourceManager.GetString("part_for_selected_client", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property part_group_service_group() As String
            Get
                Return ResourceManager.GetString("part_group_service_group", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property part_number() As String
            Get
                Return ResourceManager.GetString("part_number", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property part_number_short() As String
            Get
                Return ResourceManager.GetString("part_number_short", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property part_p_has_an_invalid_count_part_will_not_be_booked() As String
            Get
                Return ResourceManager.GetString("part_p_has_an_invalid_count_part_will_not_be_booked", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property part_posting() As String
            Get
                Return ResourceManager.GetString("part_posting", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property part_reworked() As String
            Get
                Return ResourceManager.GetString("part_reworked", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property part_reworked_detailed_info() As String
            Get
                Return ResourceManager.GetString("part_reworked_detailed_info", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property part_time_limited() As String
            Get
                Return ResourceManager.GetString("part_time_limited", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property part_time_unlimited() As String
            Get
                Return ResourceManager.GetString("part_time_unlimited", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property part_type() As String
            Get
                Return ResourceManager.GetString("part_type", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property part_with_stock() As String
            Get
                Return ResourceManager.GetString("part_with_stock", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property part_without_stock() As String
            Get
                Return ResourceManager.GetString("part_without_stock", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property part2() As String
            Get
                Return ResourceManager.GetString("part2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property participant_m_f() As String
            Get
                Return ResourceManager.GetString("participant_m_f", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property partner_received() As String
            Get
                Return ResourceManager.GetString("partner_received", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property partner_sent() As String
            Get
                Return ResourceManager.GetString("partner_sent", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property partnumber() As String
            Get
                Return ResourceManager.GetString("partnumber", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property parts() As String
            Get
                Return ResourceManager.GetString("parts", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property parts_count_okay() As String
            Get
                Return ResourceManager.GetString("parts_count_okay", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property parts_data_incomplete() As String
            Get
                Return ResourceManager.GetString("parts_data_incomplete", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property parts_final_report() As String
            Get
                Return ResourceManager.GetString("parts_final_report", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property parts_interim_report() As String
            Get
                Return ResourceManager.GetString("parts_interim_report", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property parts_list() As String
            Get
                Return ResourceManager.GetString("parts_list", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property parts_list_for_order() As String
            Get
                Return ResourceManager.GetString("parts_list_for_order", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property parts_of_report_locked_against_changes() As String
            Get
                Return ResourceManager.GetString("parts_of_report_locked_against_changes", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property parts_per_day_possible() As String
            Get
                Return ResourceManager.GetString("parts_per_day_possible", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property parts_per_day_required() As String
            Get
                Return ResourceManager.GetString("parts_per_day_required", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property parts_per_shift_possible() As String
            Get
                Return ResourceManager.GetString("parts_per_shift_possible", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property parts_per_shift_required() As String
            Get
                Return ResourceManager.GetString("parts_per_shift_required", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property parts_statistics_use_parts_per_million() As String
            Get
                Return ResourceManager.GetString("parts_statistics_use_parts_per_million", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property parts_with_max_count() As String
            Get
                Return ResourceManager.GetString("parts_with_max_count", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property parttime_limited() As String
            Get
                Return ResourceManager.GetString("parttime_limited", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property parttime_unlimited() As String
            Get
                Return ResourceManager.GetString("parttime_unlimited", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property passport_file() As String
            Get
                Return ResourceManager.GetString("passport_file", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property passport_number() As String
            Get
                Return ResourceManager.GetString("passport_number", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property passport_valid_until() As String
            Get
                Return ResourceManager.GetString("passport_valid_until", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property paused() As String
            Get
                Return ResourceManager.GetString("paused", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property pay_value() As String
            Get
                Return ResourceManager.GetString("pay_value", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property pay_without_discount() As String
            Get
                Return ResourceManager.GetString("pay_without_discount", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property payed() As String
            Get
                Return ResourceManager.GetString("payed", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property payee_account_number() As String
            Get
                Return ResourceManager.GetString("payee_account_number", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property payee_bank_id() As String
            Get
                Return ResourceManager.GetString("payee_bank_id", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property payee_BIC() As String
            Get
                Return ResourceManager.GetString("payee_BIC", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property payee_days() As String
            Get
                Return ResourceManager.GetString("payee_days", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property payee_iban() As String
            Get
                Return ResourceManager.GetString("payee_iban", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property payee_name() As String
            Get
                Return ResourceManager.GetString("payee_name", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property payee_text() As String
            Get
                Return ResourceManager.GetString("payee_text", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property payee_text_other() As String
            Get
                Return ResourceManager.GetString("payee_text_other", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property payee_text2() As String
            Get
                Return ResourceManager.GetString("payee_text2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property payee_text3() As String
            Get
                Return ResourceManager.GetString("payee_text3", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property payment() As String
            Get
                Return ResourceManager.GetString("payment", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property payment_amount() As String
            Get
                Return ResourceManager.GetString("payment_amount", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property payment_date() As String
            Get
                Return ResourceManager.GetString("payment_date", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property payment_day() As String
            Get
                Return ResourceManager.GetString("payment_day", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property payment_discount_can_be_given() As String
            Get
                Return ResourceManager.GetString("payment_discount_can_be_given", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property payment_real() As String
            Get
                Return ResourceManager.GetString("payment_real", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property payment_receipt() As String
            Get
                Return ResourceManager.GetString("payment_receipt", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property payment_target_one_day() As String
            Get
                Return ResourceManager.GetString("payment_target_one_day", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property payments() As String
            Get
                Return ResourceManager.GetString("payments", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property payout() As String
            Get
                Return ResourceManager.GetString("payout", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property payroll_accounting() As String
            Get
                Return ResourceManager.GetString("payroll_accounting", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property payroll_accounting_created() As String
            Get
                Return ResourceManager.GetString("payroll_accounting_created", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property payroll_assistant() As String
            Get
                Return ResourceManager.GetString("payroll_assistant", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property payroll_settings() As String
            Get
                Return ResourceManager.GetString("payroll_settings", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property PDF() As String
            Get
                Return ResourceManager.GetString("PDF", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property pdf_render() As String
            Get
                Return ResourceManager.GetString("pdf_render", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property pdf_render_fop() As String
            Get
                Return ResourceManager.GetString("pdf_render_fop", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property pdf_standard_template_name() As String
            Get
                Return ResourceManager.GetString("pdf_standard_template_name", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property pending() As String
            Get
                Return ResourceManager.GetString("pending", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property per_day() As String
            Get
                Return ResourceManager.GetString("per_day", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property per_day_of_travel() As String
            Get
                Return ResourceManager.GetString("per_day_of_travel", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property per_hour() As String
            Get
                Return ResourceManager.GetString("per_hour", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property per_kilometer_co_driver() As String
            Get
                Return ResourceManager.GetString("per_kilometer_co_driver", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property per_kilometer_company() As String
            Get
                Return ResourceManager.GetString("per_kilometer_company", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property per_kilometer_driver() As String
            Get
                Return ResourceManager.GetString("per_kilometer_driver", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property percent() As String
            Get
                Return ResourceManager.GetString("percent", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property percent_processed() As String
            Get
                Return ResourceManager.GetString("percent_processed", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property percentage_external_cost() As String
            Get
                Return ResourceManager.GetString("percentage_external_cost", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property percentage_on_hourly_rate() As String
            Get
                Return ResourceManager.GetString("percentage_on_hourly_rate", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property percentage_personnel_cost() As String
            Get
                Return ResourceManager.GetString("percentage_personnel_cost", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property percentage_surplus() As String
            Get
                Return ResourceManager.GetString("percentage_surplus", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property performance_data() As String
            Get
                Return ResourceManager.GetString("performance_data", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property performance_data_date() As String
            Get
                Return ResourceManager.GetString("performance_data_date", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property performance_data_date_range() As String
            Get
                Return ResourceManager.GetString("performance_data_date_range", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property performance_recording() As String
            Get
                Return ResourceManager.GetString("performance_recording", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
