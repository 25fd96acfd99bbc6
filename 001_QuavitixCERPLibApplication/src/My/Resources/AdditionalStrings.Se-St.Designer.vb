Namespace My.Resources

    Partial Public Class AdditionalStrings

        Public Shared ReadOnly Property select_an_account_for_current_accounting() As String
            Get
                Return ResourceManager.GetString("select_an_account_for_current_accounting", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property select_article_wage_performance() As String
            Get
                Return ResourceManager.GetString("select_article_wage_performance", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property select_base_contract() As String
            Get
                Return ResourceManager.GetString("select_base_contract", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property select_client() As String
            Get
                Return ResourceManager.GetString("select_client", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property select_companies_and_contacts_for_accounting_department() As String
            Get
                Return ResourceManager.GetString("select_companies_and_contacts_for_accounting_department", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property select_companies_and_contacts_for_location() As String
            Get
                Return ResourceManager.GetString("select_companies_and_contacts_for_location", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property select_contact_person() As String
            Get
                Return ResourceManager.GetString("select_contact_person", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property select_contact_person_for_accounting_office() As String
            Get
                Return ResourceManager.GetString("select_contact_person_for_accounting_office", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property select_contact_person_for_operation_site() As String
            Get
                Return ResourceManager.GetString("select_contact_person_for_operation_site", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property select_contact_person_from_customer() As String
            Get
                Return ResourceManager.GetString("select_contact_person_from_customer", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property select_cost_centers() As String
            Get
                Return ResourceManager.GetString("select_cost_centers", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property select_cost_unit() As String
            Get
                Return ResourceManager.GetString("select_cost_unit", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property select_customer() As String
            Get
                Return ResourceManager.GetString("select_customer", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property select_deputy_for_this_person() As String
            Get
                Return ResourceManager.GetString("select_deputy_for_this_person", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property select_desired_appointment() As String
            Get
                Return ResourceManager.GetString("select_desired_appointment", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property select_email_recipients() As String
            Get
                Return ResourceManager.GetString("select_email_recipients", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property select_file() As String
            Get
                Return ResourceManager.GetString("select_file", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property select_health_insurance() As String
            Get
                Return ResourceManager.GetString("select_health_insurance", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property select_hotel() As String
            Get
                Return ResourceManager.GetString("select_hotel", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property select_job_coordinator() As String
            Get
                Return ResourceManager.GetString("select_job_coordinator", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property select_link() As String
            Get
                Return ResourceManager.GetString("select_link", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property select_loan_group() As String
            Get
                Return ResourceManager.GetString("select_loan_group", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property select_location() As String
            Get
                Return ResourceManager.GetString("select_location", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property select_one_or_more_participating_inspectors_who_can_appear_as_responsible_persons_on_the_test_report() As String
            Get
                Return ResourceManager.GetString("select_one_or_more_participating_inspectors_who_can_appear_as_responsible_persons_on" &
                        "_the_test_report", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property select_operation_site() As String
            Get
                Return ResourceManager.GetString("select_operation_site", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property select_parameter1() As String
            Get
                Return ResourceManager.GetString("select_parameter1", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property select_period_to_send() As String
            Get
                Return ResourceManager.GetString("select_period_to_send", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property select_phone_number() As String
            Get
                Return ResourceManager.GetString("select_phone_number", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property select_product_group() As String
            Get
                Return ResourceManager.GetString("select_product_group", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property select_qualification_profile() As String
            Get
                Return ResourceManager.GetString("select_qualification_profile", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property select_recipient() As String
            Get
                Return ResourceManager.GetString("select_recipient", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property select_sms_recipients() As String
            Get
                Return ResourceManager.GetString("select_sms_recipients", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property select_sql_server() As String
            Get
                Return ResourceManager.GetString("select_sql_server", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property select_staff() As String
            Get
                Return ResourceManager.GetString("select_staff", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property select_staff_applicant() As String
            Get
                Return ResourceManager.GetString("select_staff_applicant", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property select_target() As String
            Get
                Return ResourceManager.GetString("select_target", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property select_tax_office() As String
            Get
                Return ResourceManager.GetString("select_tax_office", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property select_template() As String
            Get
                Return ResourceManager.GetString("select_template", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property select_the_publishing_path_of_dispocalc() As String
            Get
                Return ResourceManager.GetString("select_the_publishing_path_of_dispocalc", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property select_wage_performance() As String
            Get
                Return ResourceManager.GetString("select_wage_performance", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property select_workplace() As String
            Get
                Return ResourceManager.GetString("select_workplace", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property selected() As String
            Get
                Return ResourceManager.GetString("selected", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property selected_contacts() As String
            Get
                Return ResourceManager.GetString("selected_contacts", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property selected_job() As String
            Get
                Return ResourceManager.GetString("selected_job", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property selected_jobs_customer_invoice() As String
            Get
                Return ResourceManager.GetString("selected_jobs_customer_invoice", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property selected_jobs_customer_partial_invoice() As String
            Get
                Return ResourceManager.GetString("selected_jobs_customer_partial_invoice", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property selected_vendor_is_no_staffvendor_or_has_no_external_staff() As String
            Get
                Return ResourceManager.GetString("selected_vendor_is_no_staffvendor_or_has_no_external_staff", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property send_CC() As String
            Get
                Return ResourceManager.GetString("send_CC", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property send_daily_planning() As String
            Get
                Return ResourceManager.GetString("send_daily_planning", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property send_email_or_sms() As String
            Get
                Return ResourceManager.GetString("send_email_or_sms", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property send_invoice() As String
            Get
                Return ResourceManager.GetString("send_invoice", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property send_invoice_via_mail() As String
            Get
                Return ResourceManager.GetString("send_invoice_via_mail", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Send_receipt_via_mail() As String
            Get
                Return ResourceManager.GetString("Send_receipt_via_mail", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Send_receipt_via_mail_info_text() As String
            Get
                Return ResourceManager.GetString("Send_receipt_via_mail_info_text", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Send_receipt_via_mail_info_text_2() As String
            Get
                Return ResourceManager.GetString("Send_receipt_via_mail_info_text_2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property send_report_to_redi() As String
            Get
                Return ResourceManager.GetString("send_report_to_redi", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property send_reports() As String
            Get
                Return ResourceManager.GetString("send_reports", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property send_status_mails_to_self() As String
            Get
                Return ResourceManager.GetString("send_status_mails_to_self", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property send_to() As String
            Get
                Return ResourceManager.GetString("send_to", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property send_to_CC() As String
            Get
                Return ResourceManager.GetString("send_to_CC", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property send_to_short() As String
            Get
                Return ResourceManager.GetString("send_to_short", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property sent() As String
            Get
                Return ResourceManager.GetString("sent", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property sent_cc() As String
            Get
                Return ResourceManager.GetString("sent_cc", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property sent_message() As String
            Get
                Return ResourceManager.GetString("sent_message", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property sent_on() As String
            Get
                Return ResourceManager.GetString("sent_on", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property sent_to() As String
            Get
                Return ResourceManager.GetString("sent_to", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property september() As String
            Get
                Return ResourceManager.GetString("september", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property serial_number() As String
            Get
                Return ResourceManager.GetString("serial_number", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property serie() As String
            Get
                Return ResourceManager.GetString("serie", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property series_monthly_next_date() As String
            Get
                Return ResourceManager.GetString("series_monthly_next_date", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property series_next_date_p() As String
            Get
                Return ResourceManager.GetString("series_next_date_p", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property series_same_type() As String
            Get
                Return ResourceManager.GetString("series_same_type", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property series_type_monthly() As String
            Get
                Return ResourceManager.GetString("series_type_monthly", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property series_type_weekly() As String
            Get
                Return ResourceManager.GetString("series_type_weekly", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property series_weekly_next_date() As String
            Get
                Return ResourceManager.GetString("series_weekly_next_date", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property series_yearly() As String
            Get
                Return ResourceManager.GetString("series_yearly", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property series_yearly_next_date() As String
            Get
                Return ResourceManager.GetString("series_yearly_next_date", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property server_not_available() As String
            Get
                Return ResourceManager.GetString("server_not_available", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property service_contract() As String
            Get
                Return ResourceManager.GetString("service_contract", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property service_contract_2() As String
            Get
                Return ResourceManager.GetString("service_contract_2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property service_contract_job_project() As String
            Get
                Return ResourceManager.GetString("service_contract_job_project", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property service_order() As String
            Get
                Return ResourceManager.GetString("service_order", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property service_position() As String
            Get
                Return ResourceManager.GetString("service_position", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property service_positions() As String
            Get
                Return ResourceManager.GetString("service_positions", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property service_provision() As String
            Get
                Return ResourceManager.GetString("service_provision", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property set_dunning_level_and_print_dunning() As String
            Get
                Return ResourceManager.GetString("set_dunning_level_and_print_dunning", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property set_dunning_level_no_dunning_level() As String
            Get
                Return ResourceManager.GetString("set_dunning_level_no_dunning_level", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property set_upgrade_options() As String
            Get
                Return ResourceManager.GetString("set_upgrade_options", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property settings_for_the_series_are_faulty() As String
            Get
                Return ResourceManager.GetString("settings_for_the_series_are_faulty", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property settings_used() As String
            Get
                Return ResourceManager.GetString("settings_used", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property settled() As String
            Get
                Return ResourceManager.GetString("settled", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property settlement_the_service_objects_of_the_current_settlement_are_stored_in_the_database_as() As String
            Get
                Return ResourceManager.GetString("settlement_the_service_objects_of_the_current_settlement_are_stored_in_the_database_as", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property several_days_could_not_be_altered_because_they_are_in_an_invalid_area() As String
            Get
                Return ResourceManager.GetString("several_days_could_not_be_altered_because_they_are_in_an_invalid_area", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property several_reports_for_this_person() As String
            Get
                Return ResourceManager.GetString("several_reports_for_this_person", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property several_ressources_selected() As String
            Get
                Return ResourceManager.GetString("several_ressources_selected", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property share_news() As String
            Get
                Return ResourceManager.GetString("share_news", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property she_can_no_be_deleted() As String
            Get
                Return ResourceManager.GetString("she_can_no_be_deleted", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property shift() As String
            Get
                Return ResourceManager.GetString("shift", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property shift_1() As String
            Get
                Return ResourceManager.GetString("shift_1", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property shift_2() As String
            Get
                Return ResourceManager.GetString("shift_2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property shift_number() As String
            Get
                Return ResourceManager.GetString("shift_number", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property shift_plans_could_not_be_created() As String
            Get
                Return ResourceManager.GetString("shift_plans_could_not_be_created", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property shift_schedule() As String
            Get
                Return ResourceManager.GetString("shift_schedule", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property shift_schedule_code() As String
            Get
                Return ResourceManager.GetString("shift_schedule_code", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property shift_schedule_for() As String
            Get
                Return ResourceManager.GetString("shift_schedule_for", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property shift_successful_unlocked() As String
            Get
                Return ResourceManager.GetString("shift_successful_unlocked", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property shiftplans_for() As String
            Get
                Return ResourceManager.GetString("shiftplans_for", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property short_message_preview() As String
            Get
                Return ResourceManager.GetString("short_message_preview", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property short_message_SMS() As String
            Get
                Return ResourceManager.GetString("short_message_SMS", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property short_note() As String
            Get
                Return ResourceManager.GetString("short_note", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property short_rental() As String
            Get
                Return ResourceManager.GetString("short_rental", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property shortcut() As String
            Get
                Return ResourceManager.GetString("shortcut", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property should_the_marked_object_be_deleted() As String
            Get
                Return ResourceManager.GetString("should_the_marked_object_be_deleted", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property should_the_marked_objects_be_deleted() As String
            Get
                Return ResourceManager.GetString("should_the_marked_objects_be_deleted", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property show_accountings() As String
            Get
                Return ResourceManager.GetString("show_accountings", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property show_all_elements() As String
            Get
                Return ResourceManager.GetString("show_all_elements", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property show_birthdays_external_employee() As String
            Get
                Return ResourceManager.GetString("show_birthdays_external_employee", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property show_clerk_full_name() As String
            Get
                Return ResourceManager.GetString("show_clerk_full_name", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property show_confirmation_for_clipboard_copy() As String
            Get
                Return ResourceManager.GetString("show_confirmation_for_clipboard_copy", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property show_dialog_on_incomplete_number() As String
            Get
                Return ResourceManager.GetString("show_dialog_on_incomplete_number", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property show_elements_following() As String
            Get
                Return ResourceManager.GetString("show_elements_following", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property show_group() As String
            Get
                Return ResourceManager.GetString("show_group", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property show_important_events_for_external_employees() As String
            Get
                Return ResourceManager.GetString("show_important_events_for_external_employees", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property show_inspecter_in_sum_block() As String
            Get
                Return ResourceManager.GetString("show_inspecter_in_sum_block", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property show_job_inspecter_in_position_list() As String
            Get
                Return ResourceManager.GetString("show_job_inspecter_in_position_list", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property show_memory_usage_in_status_bar() As String
            Get
                Return ResourceManager.GetString("show_memory_usage_in_status_bar", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property show_my_elements() As String
            Get
                Return ResourceManager.GetString("show_my_elements", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property show_nearly_overdue_invoices() As String
            Get
                Return ResourceManager.GetString("show_nearly_overdue_invoices", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property show_note() As String
            Get
                Return ResourceManager.GetString("show_note", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property show_performance_block() As String
            Get
                Return ResourceManager.GetString("show_performance_block", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property show_properties_of_planning_after_setting() As String
            Get
                Return ResourceManager.GetString("show_properties_of_planning_after_setting", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property show_report_heading_in_report_windows() As String
            Get
                Return ResourceManager.GetString("show_report_heading_in_report_windows", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property show_shortcut_in_contactname() As String
            Get
                Return ResourceManager.GetString("show_shortcut_in_contactname", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property show_updown_button_in_date_fields() As String
            Get
                Return ResourceManager.GetString("show_updown_button_in_date_fields", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property show_warning_if_part_max_count_excess_or_near_treshhold() As String
            Get
                Return ResourceManager.GetString("show_warning_if_part_max_count_excess_or_near_treshhold", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property signatory_date() As String
            Get
                Return ResourceManager.GetString("signatory_date", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property signatory_person() As String
            Get
                Return ResourceManager.GetString("signatory_person", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property signature() As String
            Get
                Return ResourceManager.GetString("signature", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property since() As String
            Get
                Return ResourceManager.GetString("since", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property single_contact() As String
            Get
                Return ResourceManager.GetString("single_contact", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property single_order_this_job() As String
            Get
                Return ResourceManager.GetString("single_order_this_job", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property single_price() As String
            Get
                Return ResourceManager.GetString("single_price", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property single_recording_daily_recording() As String
            Get
                Return ResourceManager.GetString("single_recording_daily_recording", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property single_string() As String
            Get
                Return ResourceManager.GetString("single_string", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property single_user_license() As String
            Get
                Return ResourceManager.GetString("single_user_license", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property single_value() As String
            Get
                Return ResourceManager.GetString("single_value", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property single_value_price() As String
            Get
                Return ResourceManager.GetString("single_value_price", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property size() As String
            Get
                Return ResourceManager.GetString("size", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property skill() As String
            Get
                Return ResourceManager.GetString("skill", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property skill_datatype_grade() As String
            Get
                Return ResourceManager.GetString("skill_datatype_grade", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property skill_datatype_level_1_3() As String
            Get
                Return ResourceManager.GetString("skill_datatype_level_1_3", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property skill_datatype_yes_no_text() As String
            Get
                Return ResourceManager.GetString("skill_datatype_yes_no_text", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property skill_name() As String
            Get
                Return ResourceManager.GetString("skill_name", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property skills_matrix() As String
            Get
                Return ResourceManager.GetString("skills_matrix", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property sms() As String
            Get
                Return ResourceManager.GetString("sms", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property sms_number() As String
            Get
                Return ResourceManager.GetString("sms_number", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property sms_outgoing() As String
            Get
                Return ResourceManager.GetString("sms_outgoing", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property social_security_number() As String
            Get
                Return ResourceManager.GetString("social_security_number", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property source() As String
            Get
                Return ResourceManager.GetString("source", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property source_file() As String
            Get
                Return ResourceManager.GetString("source_file", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property spanish() As String
            Get
                Return ResourceManager.GetString("spanish", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property special_list() As String
            Get
                Return ResourceManager.GetString("special_list", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property special_part_shift_p() As String
            Get
                Return ResourceManager.GetString("special_part_shift_p", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property special_payment() As String
            Get
                Return ResourceManager.GetString("special_payment", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property special_surcharges() As String
            Get
                Return ResourceManager.GetString("special_surcharges", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property specify_the_destination_of_the_backup() As String
            Get
                Return ResourceManager.GetString("specify_the_destination_of_the_backup", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property specify_the_settings_for_this_settlement() As String
            Get
                Return ResourceManager.GetString("specify_the_settings_for_this_settlement", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property specify_the_source_of_the_backup() As String
            Get
                Return ResourceManager.GetString("specify_the_source_of_the_backup", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property split() As String
            Get
                Return ResourceManager.GetString("split", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property split_accountings() As String
            Get
                Return ResourceManager.GetString("split_accountings", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property sql_login_unsupported_no_access_to_database() As String
            Get
                Return ResourceManager.GetString("sql_login_unsupported_no_access_to_database", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property stack_performance_recording() As String
            Get
                Return ResourceManager.GetString("stack_performance_recording", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property staff() As String
            Get
                Return ResourceManager.GetString("staff", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property staff_accounting() As String
            Get
                Return ResourceManager.GetString("staff_accounting", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property staff_applicant() As String
            Get
                Return ResourceManager.GetString("staff_applicant", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property staff_birthday() As String
            Get
                Return ResourceManager.GetString("staff_birthday", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property staff_birthday2() As String
            Get
                Return ResourceManager.GetString("staff_birthday2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property staff_birthplace() As String
            Get
                Return ResourceManager.GetString("staff_birthplace", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property staff_citizenship() As String
            Get
                Return ResourceManager.GetString("staff_citizenship", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property staff_city() As String
            Get
                Return ResourceManager.GetString("staff_city", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property staff_firstname() As String
            Get
                Return ResourceManager.GetString("staff_firstname", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property staff_flat_rate() As String
            Get
                Return ResourceManager.GetString("staff_flat_rate", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property staff_id() As String
            Get
                Return ResourceManager.GetString("staff_id", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property staff_infos() As String
            Get
                Return ResourceManager.GetString("staff_infos", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property staff_lastname() As String
            Get
                Return ResourceManager.GetString("staff_lastname", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property staff_leasing() As String
            Get
                Return ResourceManager.GetString("staff_leasing", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property staff_list() As String
            Get
                Return ResourceManager.GetString("staff_list", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property staff_list_current_value() As String
            Get
                Return ResourceManager.GetString("staff_list_current_value", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property staff_names() As String
            Get
                Return ResourceManager.GetString("staff_names", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Staff_Not_In_Revision_Or_PersonGroup() As String
            Get
                Return ResourceManager.GetString("Staff_Not_In_Revision_Or_PersonGroup", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property staff_profile() As String
            Get
                Return ResourceManager.GetString("staff_profile", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property staff_street() As String
            Get
                Return ResourceManager.GetString("staff_street", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property staff_title() As String
            Get
                Return ResourceManager.GetString("staff_title", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property staff_zipcode() As String
            Get
                Return ResourceManager.GetString("staff_zipcode", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property stamp_code_prefix() As String
            Get
                Return ResourceManager.GetString("stamp_code_prefix", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property stamp_number() As String
            Get
                Return ResourceManager.GetString("stamp_number", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Stamp_numbers() As String
            Get
                Return ResourceManager.GetString("Stamp_numbers", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property standard_currency_culture() As String
            Get
                Return ResourceManager.GetString("standard_currency_culture", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property standard_email_1() As String
            Get
                Return ResourceManager.GetString("standard_email_1", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property standard_email_2() As String
            Get
                Return ResourceManager.GetString("standard_email_2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property standard_from_accounting_office() As String
            Get
                Return ResourceManager.GetString("standard_from_accounting_office", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property standard_from_material_group() As String
            Get
                Return ResourceManager.GetString("standard_from_material_group", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property standard_qualificationmatrix() As String
            Get
                Return ResourceManager.GetString("standard_qualificationmatrix", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property standby() As String
            Get
                Return ResourceManager.GetString("standby", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property standby_no_operation() As String
            Get
                Return ResourceManager.GetString("standby_no_operation", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property standby_time() As String
            Get
                Return ResourceManager.GetString("standby_time", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property start() As String
            Get
                Return ResourceManager.GetString("start", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property start_accounting() As String
            Get
                Return ResourceManager.GetString("start_accounting", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property start_assistent_with_active_contact_recording() As String
            Get
                Return ResourceManager.GetString("start_assistent_with_active_contact_recording", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property start_assistent_with_templates() As String
            Get
                Return ResourceManager.GetString("start_assistent_with_templates", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property start_assistent_without_division() As String
            Get
                Return ResourceManager.GetString("start_assistent_without_division", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property start_balance() As String
            Get
                Return ResourceManager.GetString("start_balance", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property start_checking_the_reports() As String
            Get
                Return ResourceManager.GetString("start_checking_the_reports", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property start_date() As String
            Get
                Return ResourceManager.GetString("start_date", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property start_date_1900() As String
            Get
                Return ResourceManager.GetString("start_date_1900", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property start_dunning() As String
            Get
                Return ResourceManager.GetString("start_dunning", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property start_job_assistent_with_active_contact_recording() As String
            Get
                Return ResourceManager.GetString("start_job_assistent_with_active_contact_recording", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property start_job_assistent_with_templates() As String
            Get
                Return ResourceManager.GetString("start_job_assistent_with_templates", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property start_of_contract() As String
            Get
                Return ResourceManager.GetString("start_of_contract", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property start_time() As String
            Get
                Return ResourceManager.GetString("start_time", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property start_workspace() As String
            Get
                Return ResourceManager.GetString("start_workspace", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property start1() As String
            Get
                Return ResourceManager.GetString("start1", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Start2() As String
            Get
                Return ResourceManager.GetString("Start2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property started_today() As String
            Get
                Return ResourceManager.GetString("started_today", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property starts_on() As String
            Get
                Return ResourceManager.GetString("starts_on", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property state() As String
            Get
                Return ResourceManager.GetString("state", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property state_2() As String
            Get
                Return ResourceManager.GetString("state_2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property state_assigned() As String
            Get
                Return ResourceManager.GetString("state_assigned", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property state_employed_in_the_future() As String
            Get
                Return ResourceManager.GetString("state_employed_in_the_future", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property state_employed_in_the_past() As String
            Get
                Return ResourceManager.GetString("state_employed_in_the_past", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property state_locked() As String
            Get
                Return ResourceManager.GetString("state_locked", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property state_occupied() As String
            Get
                Return ResourceManager.GetString("state_occupied", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property state_of_booking() As String
            Get
                Return ResourceManager.GetString("state_of_booking", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property state_of_employment() As String
            Get
                Return ResourceManager.GetString("state_of_employment", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property statistic() As String
            Get
                Return ResourceManager.GetString("statistic", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property statistic_base() As String
            Get
                Return ResourceManager.GetString("statistic_base", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property statistic_center() As String
            Get
                Return ResourceManager.GetString("statistic_center", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property statistic_module_could_not_find_user_interface() As String
            Get
                Return ResourceManager.GetString("statistic_module_could_not_find_user_interface", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property statistics_module_employee_performance_reports_utilization() As String
            Get
                Return ResourceManager.GetString("statistics_module_employee_performance_reports_utilization", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property statistics_module_employee_satisfaction() As String
            Get
                Return ResourceManager.GetString("statistics_module_employee_satisfaction", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property StatisticSalesFunnel_generated_leads_clients() As String
            Get
                Return ResourceManager.GetString("StatisticSalesFunnel_generated_leads_clients", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property StatisticSalesFunnel_job_pipeline_count() As String
            Get
                Return ResourceManager.GetString("StatisticSalesFunnel_job_pipeline_count", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property StatisticSalesFunnel_job_pipeline_sales() As String
            Get
                Return ResourceManager.GetString("StatisticSalesFunnel_job_pipeline_sales", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property StatisticSalesJobResidual_description() As String
            Get
                Return ResourceManager.GetString("StatisticSalesJobResidual_description", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property StatisticSalesJobResidual_name() As String
            Get
                Return ResourceManager.GetString("StatisticSalesJobResidual_name", resourceCulture)
            End Get
        End Property

    End Class
End Namespace
